''' <summary>
''' Holds the CX XML requests as XElement templates written with Visual Basic XML literals, plus
''' logon-type strings and UInt32 codes named as errors. Each template's root element names one
''' operation, and its child elements are slots, mostly empty, for a caller to fill. Apart from both
''' logon templates and the version request, every template carries SessionID and SessionInstanceID,
''' so those can only be completed once a session's identifiers are known. Each field is one shared
''' instance built when the module initializes, so values written into it are seen by later users
''' unless the element is copied first.
''' </summary>
Module CXAPIFunctionDeclarations
    ''' <summary>
    ''' UserID, Password and LogonType start blank, while AuthType is preset to 0. LogonType takes
    ''' text, which matches the String constants CX_LOGON_TYPE_MAILBOX and CX_LOGON_TYPE_ADMIN
    ''' declared below.
    ''' </summary>
    Friend CX_LOGON As XElement = <CXLogon>
                                      <UserID></UserID>
                                      <Password></Password>
                                      <LogonType></LogonType>
                                      <AuthType>0</AuthType>
                                      <RemoteAuthServer></RemoteAuthServer>
                                  </CXLogon>

    ''' <summary>
    ''' Differs from CX_LOGON in having no UserID or Password elements and AuthType preset to 1. The
    ''' embedded expression writes CX_LOGON_TYPE_ADMIN into LogonType at initialization; because
    ''' that name is a Const, its value is fixed at compile time and usable even though it is
    ''' declared further down.
    ''' </summary>
    Friend CX_LOGON_WINDOWS As XElement = <CXLogon>
                                              <LogonType><%= CX_LOGON_TYPE_ADMIN %></LogonType>
                                              <AuthType>1</AuthType>
                                              <RemoteAuthServer></RemoteAuthServer>
                                          </CXLogon>

    ''' <summary>
    ''' Carries only the session pair, the same two identifiers that every session-bound template
    ''' below repeats.
    ''' </summary>
    Friend CX_LOGOFF As XElement = <CXLogoff>
                                       <SessionID></SessionID>
                                       <SessionInstanceID></SessionInstanceID>
                                   </CXLogoff>

    ''' <summary>
    ''' FeatureNum is the one slot beyond the session pair.
    ''' </summary>
    Friend CX_GET_FEATURE_INFO As XElement = <CXGetFeatureKeyInfo>
                                                 <SessionID></SessionID>
                                                 <SessionInstanceID></SessionInstanceID>
                                                 <FeatureNum></FeatureNum>
                                             </CXGetFeatureKeyInfo>

    ''' <summary>
    ''' The only template with no child elements, so it needs no session and nothing filled in
    ''' before use.
    ''' </summary>
    Friend CX_GET_VERSION As XElement = <CXGetVersionInfo></CXGetVersionInfo>

    Friend CX_MAILBOX_DEFAULTS As XElement = <CXMailboxDefaults>
                                                 <SessionID></SessionID>
                                                 <SessionInstanceID></SessionInstanceID>
                                             </CXMailboxDefaults>

    ''' <summary>
    ''' MBID is also a slot in CXLM_LINE_ATTACH, so the same mailbox identifier can feed both
    ''' requests.
    ''' </summary>
    Friend CX_MB_GET As XElement = <CXMBGet>
                                       <SessionID></SessionID>
                                       <SessionInstanceID></SessionInstanceID>
                                       <MBID></MBID>
                                   </CXMBGet>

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

    ''' <summary>
    ''' Phone is shared by this template, CXLM_LINE_ATTACH, CXLM_LINE_TRANSFER_SUPPORTED and
    ''' CX_TRANSFER_START; the codes at the end of the module are named for phone numbers failing
    ''' dial plan or permissions.
    ''' </summary>
    Friend CX_DIALPLAN_VALIDATE As XElement = <CXDialPlanValidate>
                                                  <SessionID></SessionID>
                                                  <SessionInstanceID></SessionInstanceID>
                                                  <Phone></Phone>
                                              </CXDialPlanValidate>

    ''' <summary>
    ''' ObjectID links this template with CX_OBJECT_DOWNLOAD, CXLM_LINE_JOIN_RECORDING_START and
    ''' CXLM_OBJECT_CLOSE, so one identifier threads through them.
    ''' </summary>
    Friend CX_OBJECT_OPEN As XElement = <CXObjectOpen>
                                            <SessionID></SessionID>
                                            <SessionInstanceID></SessionInstanceID>
                                            <ObjectID></ObjectID>
                                            <RecordingTypeID></RecordingTypeID>
                                        </CXObjectOpen>

    ''' <summary>
    ''' The range is given as a start and a length, not a start and an end; read as their names say,
    ''' StartPosByte 1000 with LengthBytes 500 covers offsets 1000 through 1499.
    ''' </summary>
    Friend CX_OBJECT_DOWNLOAD As XElement = <CXObjectDownload>
                                                <SessionID></SessionID>
                                                <SessionInstanceID></SessionInstanceID>
                                                <ObjectID></ObjectID>
                                                <StartPosByte></StartPosByte>
                                                <LengthBytes></LengthBytes>
                                            </CXObjectDownload>

    Friend CXLM_LINE_ATTACH As XElement = <CXLMLineAttach>
                                              <SessionID></SessionID>
                                              <SessionInstanceID></SessionInstanceID>
                                              <Phone></Phone>
                                              <MBID></MBID>
                                          </CXLMLineAttach>

    ''' <summary>
    ''' Unlike CXLM_LINE_ATTACH, detaching takes no Phone or MBID, only the session pair.
    ''' </summary>
    Friend CXLM_LINE_DETACH As XElement = <CXLMLineDetach>
                                              <SessionID></SessionID>
                                              <SessionInstanceID></SessionInstanceID>
                                          </CXLMLineDetach>

    ''' <summary>
    ''' JoinAuthKeyPartner is the only extra slot; CXLM_LINE_JOIN_AUTH_KEY_GET below has no key slot
    ''' of its own.
    ''' </summary>
    Friend CXLM_LINE_JOIN As XElement = <CXLMLineJoin>
                                            <SessionID></SessionID>
                                            <SessionInstanceID></SessionInstanceID>
                                            <JoinAuthKeyPartner></JoinAuthKeyPartner>
                                        </CXLMLineJoin>

    Friend CXLM_LINE_UNJOIN As XElement = <CXLMLineUnjoin>
                                              <SessionID></SessionID>
                                              <SessionInstanceID></SessionInstanceID>
                                          </CXLMLineUnjoin>

    ''' <summary>
    ''' Timeout has no preset value or unit here, so whatever a caller writes is sent as text.
    ''' </summary>
    Friend CXLM_LINE_JOIN_WAIT As XElement = <CXLMLineJoinWait>
                                                 <SessionID></SessionID>
                                                 <SessionInstanceID></SessionInstanceID>
                                                 <Timeout></Timeout>
                                             </CXLMLineJoinWait>

    ''' <summary>
    ''' Starting takes an ObjectID, while CXLM_LINE_JOIN_RECORDING_STOP below carries only the
    ''' session pair.
    ''' </summary>
    Friend CXLM_LINE_JOIN_RECORDING_START As XElement = <CXLMLineJoinRecordingStart>
                                                            <SessionID></SessionID>
                                                            <SessionInstanceID></SessionInstanceID>
                                                            <ObjectID></ObjectID>
                                                        </CXLMLineJoinRecordingStart>

    Friend CXLM_LINE_JOIN_RECORDING_STOP As XElement = <CXLMLineJoinRecordingStop>
                                                           <SessionID></SessionID>
                                                           <SessionInstanceID></SessionInstanceID>
                                                       </CXLMLineJoinRecordingStop>

    Friend CXLM_LINE_JOIN_AUTH_KEY_GET As XElement = <CXLMLineJoinAuthKeyGet>
                                                         <SessionID></SessionID>
                                                         <SessionInstanceID></SessionInstanceID>
                                                     </CXLMLineJoinAuthKeyGet>

    Friend CXLM_LINE_TRANSFER_SUPPORTED As XElement = <CXLMLineTransferSupportedGet>
                                                          <SessionID></SessionID>
                                                          <SessionInstanceID></SessionInstanceID>
                                                          <Phone></Phone>
                                                      </CXLMLineTransferSupportedGet>

    Friend CXLM_OBJECT_CLOSE As XElement = <CXLMObjectClose>
                                               <SessionID></SessionID>
                                               <SessionInstanceID></SessionInstanceID>
                                               <ObjectID></ObjectID>
                                           </CXLMObjectClose>

    ''' <summary>
    ''' Has no ObjectID slot, unlike CXLM_OBJECT_CLOSE, which needs one.
    ''' </summary>
    Friend CXLM_OBJECT_CREATE As XElement = <CXLMObjectCreate>
                                                <SessionID></SessionID>
                                                <SessionInstanceID></SessionInstanceID>
                                            </CXLMObjectCreate>

    ''' <summary>
    ''' The field uses the CX_ prefix, but its root element is CXLMLineTransferStart. TransferType
    ''' and RingCount are preset to 5 and go out as-is unless overwritten, and because the element
    ''' is shared, overwriting them changes these presets for every later user.
    ''' </summary>
    Friend CX_TRANSFER_START As XElement = <CXLMLineTransferStart>
                                               <SessionID></SessionID>
                                               <SessionInstanceID></SessionInstanceID>
                                               <Phone></Phone>
                                               <TransferType>5</TransferType>
                                               <RingCount>5</RingCount>
                                           </CXLMLineTransferStart>

    ''' <summary>
    ''' Root element is CXLMLineTransferEnd; TransferAction is preset to 2 and shares the same rule
    ''' as the start template: changing it in place changes it for all later users.
    ''' </summary>
    Friend CX_TRANSFER_END As XElement = <CXLMLineTransferEnd>
                                             <SessionID></SessionID>
                                             <SessionInstanceID></SessionInstanceID>
                                             <TransferAction>2</TransferAction>
                                         </CXLMLineTransferEnd>

    ''' <summary>
    ''' Held as strings rather than numbers so they can be placed directly as element text, as
    ''' CX_LOGON_WINDOWS does with its embedded expression.
    ''' </summary>
    Friend Const CX_LOGON_TYPE_MAILBOX As String = "11"
    Friend Const CX_LOGON_TYPE_ADMIN As String = "8"

    ''' <summary>
    ''' Typed UInt32 so they compare without conversion against unsigned codes. The LM-prefixed pair
    ''' and the DATA-prefixed pair (4400 and 4401, next to each other) are grouped by name prefix.
    ''' </summary>
    Friend Const CXXML_LM_ERROR_LINE_NOT_CONNECTED As UInt32 = 5306
    Friend Const CXXML_LM_ERROR_NOT_POSSIBLE As UInt32 = 5319
    Friend Const CXXML_DATA_ERROR_PHONE_NUMBER_FAILED_PERMISSIONS As UInt32 = 4401
    Friend Const CXXML_DATA_ERROR_PHONE_NUMBER_FAILED_DIAL_PLAN As UInt32 = 4400
End Module
