' Reads OEM-branded display strings (company name, product name and abbreviated product name) from
' a native library by numeric resource ID. Each public getter calls CXOemGetString with a
' 100-character buffer and turns any exception into an empty string, so callers never see a load
' or lookup failure. CXOemGetString picks the 32-bit or 64-bit native binding from the bitness of
' the running process, because a native DLL must match the process it is loaded into.
Imports System.Runtime.InteropServices
Imports System.Text

Class CXOem
    ' These values come from the CxOem.h file.  
    ' And we use CxOemLoadString() function to get the string data.
    Private Const IDS_DISPLAY_PRODUCT_NAME As Integer = 170
    Private Const IDS_DISPLAY_COMPANY_NAME As Integer = 171
    Private Const IDS_REGISTRY_PRODUCT_NAME As Integer = 175
    Private Const IDS_REGISTRY_COMPANY_NAME As Integer = 176
    Private Const IDS_PRODUCT_NAME_ABBREV As Integer = 180


    ''' <summary>
    ''' Any failure, such as the native library or its entry point not being found, yields an empty
    ''' string instead of propagating.
    ''' </summary>
    Friend Shared Function GetOemCompanyDisplayName() As String
        Dim tmp As String

        Try
            tmp = CXOemGetString(IDS_DISPLAY_COMPANY_NAME, 100)
        Catch ex As Exception
            tmp = ""
        End Try

        Return tmp
    End Function
    Friend Shared Function GetOemPlatformDisplayName() As String
        Dim tmp As String

        Try
            tmp = CXOemGetString(IDS_DISPLAY_PRODUCT_NAME, 100)
        Catch ex As Exception
            tmp = ""
        End Try

        Return tmp
    End Function
    Friend Shared Function GetOemPlatformDisplayNameAbbreviated() As String
        Dim tmp As String

        Try
            tmp = CXOemGetString(IDS_PRODUCT_NAME_ABBREV, 100)
        Catch ex As Exception
            tmp = ""
        End Try

        Return tmp
    End Function

    Friend Shared Function CXOemGetString(ByVal ResourceID As UInteger, ByVal MaxSize As Short) As String
        ' Capacity is never below 16: a MaxSize of 100 gives 100, while a MaxSize of 0 or a
        ' negative one still gives 16.
        Dim tmp As New StringBuilder(Math.Max(CInt(MaxSize), 16))

        Dim ret As Integer

        ' Both bindings call the same entry point name, so only the library name differs between
        ' the two branches.
        If Environment.Is64BitProcess Then
            ret = CXOem64.CXOemGetString(ResourceID, MaxSize, tmp)
        Else
            ret = CXOem32.CXOemGetString(ResourceID, MaxSize, tmp)
        End If

        ' Whatever the native call left in the buffer is returned regardless of ret; if it wrote
        ' nothing, the result is an empty string.
        Return tmp.ToString()
    End Function


    Private Class CXOem32
        ''' <summary>
        ''' ExactSpelling stops the runtime from also trying A/W-suffixed names, and the
        ''' StringBuilder is marshaled as a writable ANSI buffer that the native side fills.
        ''' </summary>
        <DllImport("AT_OEM", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> _
        Private Shared Function CxOemLoadString(ByVal nResourceID As UInteger, ByVal nMaxSize As Short, ByVal buf As StringBuilder) As Integer
        End Function

        Public Shared Function CXOemGetString(ByVal nResourceID As UInteger, ByVal nMaxSize As Short, ByVal buf As StringBuilder) As Integer
            Dim ret As Integer

            ret = CxOemLoadString(nResourceID, nMaxSize, buf)

            Return ret
        End Function
    End Class

    Private Class CXOem64
        <DllImport("AT_OEM64", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> _
        Private Shared Function CxOemLoadString(ByVal nResourceID As UInteger, ByVal nMaxSize As Short, ByVal buf As StringBuilder) As Integer
        End Function

        Public Shared Function CXOemGetString(ByVal nResourceID As UInteger, ByVal nMaxSize As Short, ByVal buf As StringBuilder) As Integer
            Dim ret As Integer

            ret = CxOemLoadString(nResourceID, nMaxSize, buf)

            Return ret
        End Function
    End Class
End Class
