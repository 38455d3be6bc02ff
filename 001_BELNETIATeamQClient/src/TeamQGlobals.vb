''' <summary>
''' Shared constants and registry readers for the client. Every reader starts at
''' HKLM\SOFTWARE\BELNETIA and returns an empty string when a key it needs is missing.
''' </summary>
Public Module TeamQGlobals
#Region " Constants "
    ''' <summary>
    ''' -1 is the marker for "no value" in the call, custom status and status reason fields.
    ''' </summary>
    Public Const CALLID_NONE As Integer = -1
    Public Const CUSTOM_STATUS_NONE As Integer = -1
    Public Const STATUS_REASON_NONE As Integer = -1
#End Region
#Region " Friend Constants "
    Friend Const ERR_HANGUP As Integer = &H4243 ' Hangup/Disconnect encountered.
    Friend Const SPROC_RETURN_SUCCESS As Integer = 0
    Friend Const REC_TEMP_ELEMENT_NAME As String = "TempObjectID"
    Friend Const TAG_NUMBER As String = "#"
    Friend Const TAG_TTS_BEG As String = "["
    Friend Const TAG_TTS_END As String = "]"
#End Region
#Region " Friend Functions "

    ''' <summary>
    ''' Returns the registered remote folder for the IVR.
    ''' </summary>
    ''' <returns>A string value that contains the formatted UCConnect path used by remote services and utilities, stored in the registry, based on the registered aliased drive and corporate base directory, or an empty string if it cannot be determined.</returns>
    Friend Function GetIVRRemoteBaseFolder() As String
        Dim rvBaseDir As String = ""
        ' Open the root folder key
        Dim rkRoot As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\BELNETIA")
        If rkRoot IsNot Nothing Then
            ' Check for registered redirection...
            Dim vpRedirectionName As String = rkRoot.GetValue("REDIRECT COMPANY", "BELNETIA").ToString()
            Dim rkCompany As Microsoft.Win32.RegistryKey
            ' The comparison ignores case, so "belnetia" also reuses the root key instead of
            ' opening it a second time.
            If vpRedirectionName.Equals("BELNETIA", StringComparison.OrdinalIgnoreCase) Then
                rkCompany = rkRoot
            Else
                rkCompany = _
                   Microsoft.Win32.Registry.LocalMachine.OpenSubKey _
                   ("SOFTWARE\" & vpRedirectionName)
            End If
            If rkCompany IsNot Nothing Then
                Dim rvProductName As String = _
                   rkCompany.GetValue("REDIRECT PRODUCT IVR", "Automated Agent").ToString()
                Dim rkProduct As Microsoft.Win32.RegistryKey = rkCompany.OpenSubKey(rvProductName)
                If rkProduct IsNot Nothing Then
                    Dim rkProductEnv As Microsoft.Win32.RegistryKey = rkProduct.OpenSubKey("ENVIRONMENT")
                    If rkProductEnv IsNot Nothing Then
                        ' Load each component of the path separately...
                        ' H:
                        Dim aliasDrive As String = rkProductEnv.GetValue("Alias Drive", "").ToString().TrimEnd("\"c)
                        ' \cx\
                        Dim corpBaseDir As String = rkProductEnv.GetValue("CX_BASE_DIR", "\CX").ToString().TrimStart("\"c)
                        ' Put together the base directory path...
                        If Not (String.IsNullOrEmpty(aliasDrive)) Then
                            Dim corpBasePath As String = System.IO.Path.Combine(String.Format("{0}\", aliasDrive), corpBaseDir)
                            ' Example: "H:\" and "\CX" give "H:\CX", then "H:\CX\UCConnect".
                            rvBaseDir = System.IO.Path.Combine(corpBasePath, "UCConnect")
                        End If
                        rkProductEnv.Close()
                    End If
                    rkProduct.Close()
                End If
                rkCompany.Close()
            End If
            rkRoot.Close()
        End If
        Return rvBaseDir
    End Function

    ''' <summary>
    ''' Returns the registered remote IVR server name.
    ''' </summary>
    ''' <returns>A string value that contains the registered name of the IVR server from the registry.</returns>
    Friend Function GetIVRRemoteServerName() As String
        Dim rvServerName As String = ""
        ' Open the root folder key
        Dim rkRoot As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\BELNETIA")
        If rkRoot IsNot Nothing Then
            ' Check for registered redirection...
            Dim vpRedirectionName As String = rkRoot.GetValue("REDIRECT COMPANY", "BELNETIA").ToString()
            Dim rkCompany As Microsoft.Win32.RegistryKey
            If vpRedirectionName.Equals("BELNETIA", StringComparison.OrdinalIgnoreCase) Then
                rkCompany = rkRoot
            Else
                rkCompany = _
                   Microsoft.Win32.Registry.LocalMachine.OpenSubKey _
                   ("SOFTWARE\" & vpRedirectionName)
            End If
            If rkCompany IsNot Nothing Then
                Dim rvProductName As String = _
                   rkCompany.GetValue("REDIRECT PRODUCT IVR", "Automated Agent").ToString()
                Dim rkProduct As Microsoft.Win32.RegistryKey = rkCompany.OpenSubKey(rvProductName)
                If rkProduct IsNot Nothing Then
                    ' The server name is read from the Configuration subkey, not ENVIRONMENT. It
                    ' is empty if any key on the way is missing.
                    Dim rkProductConfig As Microsoft.Win32.RegistryKey = rkProduct.OpenSubKey("Configuration")
                    If rkProductConfig IsNot Nothing Then
                        rvServerName = rkProductConfig.GetValue("IVR Server Machine Name", "").ToString()
                        rkProductConfig.Close()
                    End If
                    rkProduct.Close()
                End If
                rkCompany.Close()
            End If
            rkRoot.Close()
        End If
        Return rvServerName
    End Function

    ''' <summary>
    ''' Returns the registered local folder for the IVR.
    ''' </summary>
    ''' <returns>A string value that contains the formatted UCConnect path used by services and utilities, stored in the registry, based on the system base drive and corporate base directory, or an empty string if it cannot be determined.</returns>
    Friend Function GetIVRBaseFolder() As String
        Dim rvBaseDir As String = ""
        ' Open the root folder key
        Dim rkRoot As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\BELNETIA")
        If rkRoot IsNot Nothing Then
            ' Check for registered redirection...
            Dim vpRedirectionName As String = rkRoot.GetValue("REDIRECT COMPANY", "BELNETIA").ToString()
            Dim rkCompany As Microsoft.Win32.RegistryKey
            If vpRedirectionName.Equals("BELNETIA", StringComparison.OrdinalIgnoreCase) Then
                rkCompany = rkRoot
            Else
                rkCompany = _
                   Microsoft.Win32.Registry.LocalMachine.OpenSubKey _
                   ("SOFTWARE\" & vpRedirectionName)
            End If
            If rkCompany IsNot Nothing Then
                Dim rvProductName As String = _
                   rkCompany.GetValue("REDIRECT PRODUCT IVR", "Automated Agent").ToString()
                Dim rkProduct As Microsoft.Win32.RegistryKey = rkCompany.OpenSubKey(rvProductName)
                If rkProduct IsNot Nothing Then
                    Dim rkProductEnv As Microsoft.Win32.RegistryKey = rkProduct.OpenSubKey("ENVIRONMENT")
                    If rkProductEnv IsNot Nothing Then
                        ' Load each component of the path separately...
                        ' C:
                        Dim baseDrive As String = rkProductEnv.GetValue("CX_BASE_DRV", "C:").ToString().TrimEnd("\"c)
                        ' \cx\
                        Dim corpBaseDir As String = rkProductEnv.GetValue("CX_BASE_DIR", "\CX").ToString().TrimStart("\"c)
                        ' Put together the base directory path...
                        Dim corpBasePath As String = System.IO.Path.Combine(String.Format("{0}\", baseDrive), corpBaseDir)
                        rvBaseDir = System.IO.Path.Combine(corpBasePath, "UCConnect")
                        rkProductEnv.Close()
                    End If
                    rkProduct.Close()
                End If
                rkCompany.Close()
            End If
            rkRoot.Close()
        End If
        Return rvBaseDir
    End Function

#End Region
#Region " Friend Registry Functions "

    ''' <summary>
    ''' Returns the registered company name.
    ''' </summary>
    ''' <returns>A string value that contains the registered company name from the registry or an empty string.</returns>
    Friend Function GetRegisteredCompanyName() As String
        Dim sCompanyName As String = ""
        Dim rkLocalMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim rkSoftware As Microsoft.Win32.RegistryKey = rkLocalMachine.OpenSubKey("SOFTWARE\BELNETIA")
        If rkSoftware IsNot Nothing Then
            ' Lookup order is server, then script, then client. An empty value counts as unset and
            ' moves on to the next one.
            Dim sCompanyValue As String = rkSoftware.GetValue("REDIRECT COMPANY TEAMQ SERVER", "").ToString
            If String.IsNullOrEmpty(sCompanyValue) Then
                sCompanyValue = rkSoftware.GetValue("REDIRECT COMPANY TEAMQ SCRIPT", "").ToString
            End If
            If String.IsNullOrEmpty(sCompanyValue) Then
                ' Only the client lookup has a default, so BELNETIA comes back when none of the
                ' three values exists.
                sCompanyValue = rkSoftware.GetValue("REDIRECT COMPANY TEAMQ CLIENT", "BELNETIA").ToString
            End If
            sCompanyName = sCompanyValue
            rkSoftware.Close()
        End If
        Return sCompanyName
    End Function

    ''' <summary>
    ''' Returns the registered platform name.
    ''' </summary>
    ''' <returns>A string value that contains the name of the registered product platform from the registry or an empty string.</returns>
    Friend Function GetRegisteredPlatformName() As String
        Dim sPlatformName As String = ""
        Dim rkLocalMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim rkSoftware As Microsoft.Win32.RegistryKey = rkLocalMachine.OpenSubKey("SOFTWARE\BELNETIA")
        If rkSoftware IsNot Nothing Then
            Dim sPlatformValue As String = rkSoftware.GetValue("REDIRECT PRODUCT", "CX").ToString
            sPlatformName = sPlatformValue
            rkSoftware.Close()
        End If
        Return sPlatformName
    End Function

    ''' <summary>
    ''' Returns the registered product name.
    ''' </summary>
    ''' <returns>A string value that contains the name of the registered product from the registry or an empty string.</returns>
    Friend Function GetRegisteredProductName() As String
        Dim sProductName As String = ""
        Dim rkLocalMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim rkSoftware As Microsoft.Win32.RegistryKey = rkLocalMachine.OpenSubKey("SOFTWARE\BELNETIA")
        If rkSoftware IsNot Nothing Then
            Dim sProductValue As String = rkSoftware.GetValue("REDIRECT PRODUCT TEAMQ SERVER", "").ToString
            If String.IsNullOrEmpty(sProductValue) Then
                sProductValue = rkSoftware.GetValue("REDIRECT PRODUCT TEAMQ SCRIPT", "").ToString
            End If
            If String.IsNullOrEmpty(sProductValue) Then
                sProductValue = rkSoftware.GetValue("REDIRECT PRODUCT TEAMQ CLIENT", "TeamQ").ToString
            End If
            ' Example: "TeamQ Desktop Client" gives "TeamQ". An empty value splits to one empty
            ' part, so index 0 always exists.
            Dim rvParts As String() = sProductValue.Split(New Char() {" "c})
            sProductName = rvParts(0) 'Only take the first part of the product name.
            rkSoftware.Close()
        End If
        Return sProductName
    End Function

    ''' <summary>
    ''' Returns the registered product version number.
    ''' </summary>
    ''' <returns>A string value that contains the version number of the registered product from the registry or a throw-away-value of "x.xx.xxx".</returns>
    Friend Function GetRegisteredProductVersion() As String
        ' Same server, script, client order as the company and product names. The result is empty
        ' when no product has a VERSION key.
        Dim sProductVersion As String = prvGetRegisteredProductVersion("TEAMQ SERVER")
        If String.IsNullOrEmpty(sProductVersion) Then
            sProductVersion = prvGetRegisteredProductVersion("TEAMQ SCRIPT")
        End If
        If String.IsNullOrEmpty(sProductVersion) Then
            sProductVersion = prvGetRegisteredProductVersion("TEAMQ CLIENT")
        End If
        Return sProductVersion
    End Function

    ''' <summary>
    ''' Returns the registered company name.
    ''' </summary>
    ''' <returns>A string value that contains the registered company name from the registry or a default value of "BELNETIA".</returns>
    Friend Function GetRegisteredScriptCompanyName() As String
        Dim sCompanyName As String = ""
        Dim rkLocalMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim rkSoftware As Microsoft.Win32.RegistryKey = rkLocalMachine.OpenSubKey("SOFTWARE\BELNETIA")
        If rkSoftware IsNot Nothing Then
            ' Unlike GetRegisteredCompanyName, this reads only the script value and does not fall
            ' back to the server or client values.
            Dim sCompanyValue As String = rkSoftware.GetValue("REDIRECT COMPANY TEAMQ SCRIPT", "BELNETIA").ToString
            sCompanyName = sCompanyValue
            rkSoftware.Close()
        End If
        Return sCompanyName
    End Function

    ''' <summary>
    ''' Returns the full registered client product name.
    ''' </summary>
    ''' <returns>A string value that contains the full product name of the registered client product from the registry or a default value of "TeamQ Desktop Client".</returns>
    Friend Function GetRegisteredClientProductFullName() As String
        Dim sProductName As String = ""
        Dim rkLocalMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim rkSoftware As Microsoft.Win32.RegistryKey = rkLocalMachine.OpenSubKey("SOFTWARE\BELNETIA")
        If rkSoftware IsNot Nothing Then
            Dim sProductValue As String = rkSoftware.GetValue("REDIRECT PRODUCT TEAMQ CLIENT", "TeamQ Desktop Client").ToString
            sProductName = sProductValue
            rkSoftware.Close()
        End If
        Return sProductName
    End Function

    ''' <summary>
    ''' Returns the full registered server product name.
    ''' </summary>
    ''' <returns>A string value that contains the full product name of the registered server product from the registry or a default value of "TeamQ Server".</returns>
    Friend Function GetRegisteredServerProductFullName() As String
        Dim sProductName As String = ""
        Dim rkLocalMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim rkSoftware As Microsoft.Win32.RegistryKey = rkLocalMachine.OpenSubKey("SOFTWARE\BELNETIA")
        If rkSoftware IsNot Nothing Then
            Dim sProductValue As String = rkSoftware.GetValue("REDIRECT PRODUCT TEAMQ SERVER", "TeamQ Server").ToString
            sProductName = sProductValue
            rkSoftware.Close()
        End If
        Return sProductName
    End Function

    ''' <summary>
    ''' Returns the full registered scripting product name.
    ''' </summary>
    ''' <returns>A string value that contains the full product name of the registered scripting product from the registry or a default value of "TeamQ Script".</returns>
    Friend Function GetRegisteredScriptProductFullName() As String
        Dim sProductName As String = ""
        Dim rkLocalMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim rkSoftware As Microsoft.Win32.RegistryKey = rkLocalMachine.OpenSubKey("SOFTWARE\BELNETIA")
        If rkSoftware IsNot Nothing Then
            Dim sProductValue As String = rkSoftware.GetValue("REDIRECT PRODUCT TEAMQ SCRIPT", "TeamQ Script").ToString
            sProductName = sProductValue
            rkSoftware.Close()
        End If
        Return sProductName
    End Function

    ''' <summary>
    ''' Returns the registered client product version number.
    ''' </summary>
    ''' <returns>A string value that contains the version number of the registered client product from the registry or a throw-away-value of "x.xx.xxx".</returns>
    Friend Function GetRegisteredClientProductVersion() As String
        GetRegisteredClientProductVersion = prvGetRegisteredProductVersion("TEAMQ CLIENT")
    End Function

    ''' <summary>
    ''' Returns the registered server product version number.
    ''' </summary>
    ''' <returns>A string value that contains the version number of the registered server product from the registry or a throw-away-value of "x.xx.xxx".</returns>
    Friend Function GetRegisteredServerProductVersion() As String
        GetRegisteredServerProductVersion = prvGetRegisteredProductVersion("TEAMQ SERVER")
    End Function

    ''' <summary>
    ''' Returns the registered scripting product version number.
    ''' </summary>
    ''' <returns>A string value that contains the version number of the registered scripting product from the registry or a default value of "x.xx.xxx" if not found.</returns>
    Friend Function GetRegisteredScriptProductVersion() As String
        GetRegisteredScriptProductVersion = prvGetRegisteredProductVersion("TEAMQ SCRIPT")
    End Function

    ''' <summary>
    ''' Returns the registered version number of the specified TeamQ product designation.
    ''' </summary>
    ''' <param name="ProductDesignation">A required String value that designates the TeamQ product to return. The following values are supported: TEAMQ SERVER, TEAMQ SCRIPT, TEAMQ CLIENT.</param>
    ''' <returns>A string value that contains the version number of the specified product from the registry or a throw-away-value of "x.xx.xxx".</returns>
    Private Function prvGetRegisteredProductVersion(ByVal ProductDesignation As String) As String
        Dim sProductVersion As String = ""
        ' This reads the designation-specific redirects, not the plain REDIRECT COMPANY and
        ' REDIRECT PRODUCT IVR values used by the IVR readers.
        Dim rkProduct As Microsoft.Win32.RegistryKey = prvOpenProductRegistryKey(ProductDesignation, False)
        If rkProduct IsNot Nothing Then
            Dim rkVersion As Microsoft.Win32.RegistryKey = rkProduct.OpenSubKey("VERSION")
            If rkVersion IsNot Nothing Then
                ' The placeholders apply only when VERSION exists but lacks these values, giving
                ' "X.XX.XXX". A missing product or VERSION key gives an empty string.
                Dim sVersion As String = rkVersion.GetValue("Version", "X.XX").ToString
                Dim sBuild As String = rkVersion.GetValue("Build", "XXX").ToString
                Dim sOEM As String = rkVersion.GetValue("OEM Version", "").ToString
                If String.IsNullOrEmpty(sOEM) Then
                    ' Example: Version "5.10" and Build "123" give "5.10.123". Adding OEM Version
                    ' "7.0" gives "7.0 (5.10.123)".
                    sProductVersion = String.Format("{0}.{1}", sVersion, sBuild)
                Else
                    sProductVersion = String.Format("{0} ({1}.{2})", sOEM, sVersion, sBuild)
                End If
                rkVersion.Close()
            End If
            rkProduct.Close()
        End If
        Return sProductVersion
    End Function

#Region "  TeamQ Server Configuration  "

    Friend Function GetRegisteredDatabaseServerName() As String
        Dim sDBServerName As String = ""
        Dim rkRoot As Microsoft.Win32.RegistryKey = prvOpenProductRegistryKey("TEAMQ SERVER", False)
        If rkRoot IsNot Nothing Then
            ' DB SERVER NAME is a value on the product key itself, not in a subkey.
            sDBServerName = rkRoot.GetValue("DB SERVER NAME", "").ToString()
            rkRoot.Close()
        End If
        Return sDBServerName
    End Function

    Friend Sub RegisterDatabaseServerName(ByVal DatabaseServerName As String)
        ' The key is opened writable so SetValue can succeed. If the key cannot be opened, nothing
        ' is written and no error is raised.
        Dim rkProduct As Microsoft.Win32.RegistryKey = prvOpenProductRegistryKey("TEAMQ SERVER", True)
        If rkProduct IsNot Nothing Then
            ' DatabaseServerName must not be Nothing, because RegistryKey.SetValue rejects a null
            ' value.
            rkProduct.SetValue("DB SERVER NAME", DatabaseServerName)
            rkProduct.Close()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' OpenWritable is passed to every OpenSubKey along the path, so the returned key can be
    ''' written to when requested.
    ''' </summary>
    Private Function prvOpenProductRegistryKey(ByVal ProductDesignation As String, ByVal OpenWritable As Boolean) As Microsoft.Win32.RegistryKey
        'Note: this function returns nothing if the called registry key cannot be opened.
        Dim rvRegKey As Microsoft.Win32.RegistryKey = Nothing
        ' Open the root folder key
        Dim rkRoot As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\BELNETIA", OpenWritable)
        If rkRoot IsNot Nothing Then
            ' Check for registered redirection...
            Dim vpRedirectionName As String = rkRoot.GetValue(String.Format("REDIRECT COMPANY {0}", ProductDesignation.ToUpper), "BELNETIA").ToString()
            Dim rkCompany As Microsoft.Win32.RegistryKey
            If vpRedirectionName.Equals("BELNETIA", StringComparison.OrdinalIgnoreCase) Then
                rkCompany = rkRoot
            Else
                rkCompany = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & vpRedirectionName, OpenWritable)
            End If
            If rkCompany IsNot Nothing Then
                ' There is no default product name here. If the value is missing, Nothing is
                ' returned rather than a guessed key.
                Dim rvProductName As String = rkCompany.GetValue(String.Format("REDIRECT PRODUCT {0}", ProductDesignation.ToUpper), "").ToString()
                If Not String.IsNullOrEmpty(rvProductName) Then
                    rvRegKey = rkCompany.OpenSubKey(rvProductName, OpenWritable)
                End If
                rkCompany.Close()
            End If
            rkRoot.Close()
        End If
        Return rvRegKey
    End Function

#End Region
End Module
