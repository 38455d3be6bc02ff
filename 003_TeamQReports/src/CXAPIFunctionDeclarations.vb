''' <summary>
''' Each template is a single shared XElement held in a field that is not ReadOnly. A value written
''' into one stays there for every later request built from it, unless the element is copied first.
''' </summary>
Module CXAPIFunctionDeclarations

    ''' <summary>
    ''' Logon type codes are strings because they go into the XML as element text.
    ''' </summary>
    Friend Const CX_LOGON_TYPE_ADMIN As String = "8"
    Friend Const CX_LOGON_TYPE_MAILBOX As String = "11"

    ' ========================================================================================================
    ' The following XElement declarations are definitions for all the CX/TeamQ APIs that are accessed via 
    ' the XML interface. I thought here was a preferable place to put these definitions, as opposed to 
    ' being embedded or hard-coded into the API methods themselves, as that would pollute the code and make
    ' maintenance difficult.
    ' ========================================================================================================

    ' Declare the 'LOGON' function. This takes the Node Manager's password as a parameter.
    Friend CX_LOGON As XElement = <CXLogon>
                                      <UserID></UserID>
                                      <Password></Password>
                                      <LogonType></LogonType>
                                      <AuthType>0</AuthType>
                                      <RemoteAuthServer></RemoteAuthServer>
                                  </CXLogon>

    ''' <summary>
    ''' The Windows logon sends no UserID or Password and sets AuthType to 1, where the password
    ''' logon above sends 0. LogonType is fixed to the admin code when the module initialises.
    ''' </summary>
    Friend CX_LOGON_WINDOWS As XElement = <CXLogon>
                                              <LogonType><%= CX_LOGON_TYPE_ADMIN %></LogonType>
                                              <AuthType>1</AuthType>
                                              <RemoteAuthServer></RemoteAuthServer>
                                          </CXLogon>

    ' Declare the 'LOGOFF' function.
    Friend CX_LOGOFF As XElement = <CXLogoff>
                                       <SessionID></SessionID>
                                       <SessionInstanceID></SessionInstanceID>
                                   </CXLogoff>

    ' Declare the 'Get Feature Info' function.
    Friend CX_GET_FEATURE_INFO As XElement = <CXGetFeatureKeyInfo>
                                                 <SessionID></SessionID>
                                                 <SessionInstanceID></SessionInstanceID>
                                                 <FeatureNum></FeatureNum>
                                             </CXGetFeatureKeyInfo>

    ''' <summary>
    ''' This is the only template without SessionID and SessionInstanceID, so building it needs no
    ''' session values.
    ''' </summary>
    Friend CX_GET_VERSION As XElement = <CXGetVersionInfo></CXGetVersionInfo>

    Friend CX_MAILBOX_DEFAULTS As XElement = <CXMailboxDefaults>
                                                 <SessionID></SessionID>
                                                 <SessionInstanceID></SessionInstanceID>
                                             </CXMailboxDefaults>

    Friend CX_MB_GET As XElement = <CXMBGet>
                                       <SessionID></SessionID>
                                       <SessionInstanceID></SessionInstanceID>
                                       <MBID></MBID>
                                   </CXMBGet>

    ' Declare the 'Get Management Data' function.
    Friend CX_GET_MGMT_DATA As XElement = <CXGetMgmtData>
                                              <SessionID></SessionID>
                                              <SessionInstanceID></SessionInstanceID>
                                          </CXGetMgmtData>

    Friend CX_GET_LINE_STATUS As XElement = <CXGetLineStatus>
                                                <SessionID></SessionID>
                                                <SessionInstanceID></SessionInstanceID>
                                            </CXGetLineStatus>

    Friend CX_GET_NODE_LIST As XElement = <CXNodeListGet>
                                              <SessionID></SessionID>
                                              <SessionInstanceID></SessionInstanceID>
                                          </CXNodeListGet>

End Module
