''' <summary>
''' Parameter label constants. Each label starts with a caret, and User0 to User9 are ten numbered
''' slots.
''' </summary>
Public Class TeamQParameterLabels
    ''' <summary>
    ''' The string values drop the Data or Input suffix from the member names, so "^CalledParty" is
    ''' what gets matched. Being Const, each value is copied into calling assemblies, which must be
    ''' recompiled after a change.
    ''' </summary>
    Public Const CalledPartyData As String = "^CalledParty"
    Public Const CallingPartyData As String = "^CallingParty"
    Public Const CallPriority As String = "^CallPriority"
    Public Const QueueID As String = "^QueueID"
    Public Const TeamID As String = "^TeamID"
    Public Const CallbackNumberInput As String = "^CallbackNumber"
    Public Const IdentificationInput As String = "^Identification"
    Public Const SelectionInput As String = "^Selection"
    ''' <summary>
    ''' User0Input to User9Input differ only in the final digit, so "^User" plus a slot number from
    ''' 0 to 9 gives the same strings.
    ''' </summary>
    Public Const User0Input As String = "^User0"
    Public Const User1Input As String = "^User1"
    Public Const User2Input As String = "^User2"
    Public Const User3Input As String = "^User3"
    Public Const User4Input As String = "^User4"
    Public Const User5Input As String = "^User5"
    Public Const User6Input As String = "^User6"
    Public Const User7Input As String = "^User7"
    Public Const User8Input As String = "^User8"
    Public Const User9Input As String = "^User9"
End Class
