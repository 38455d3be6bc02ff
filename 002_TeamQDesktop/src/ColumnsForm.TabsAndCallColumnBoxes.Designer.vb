Partial Class ColumnsForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBoxColumnTeamID As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxColumnTeamID As TextBox
    Friend WithEvents TabControlColumns As TabControl
    Friend WithEvents TabPageColumnsCallQueue As TabPage
    Friend WithEvents TabPageColumnsAgentStatus As TabPage
    Friend WithEvents TextBoxColumnStartTime As TextBox
    Friend WithEvents chkColumnStartTime As CheckBox
    Friend WithEvents TextBoxColumnCallbackNumber As TextBox
    Friend WithEvents CheckBoxColumnCallbackNumber As CheckBox
    Friend WithEvents TextBoxColumnIdentification As TextBox
    Friend WithEvents CheckBoxColumnIdentification As CheckBox
    Friend WithEvents TextBoxColumnSelection As TextBox
    Friend WithEvents CheckBoxColumnSelection As CheckBox
    Friend WithEvents TextBoxColumnUser1 As TextBox
    Friend WithEvents CheckBoxColumnUser1 As CheckBox
    Friend WithEvents TextBoxColumnANI As TextBox
    Friend WithEvents CheckBoxColumnANI As CheckBox
    Friend WithEvents TextBoxColumnAgentName As TextBox
    Friend WithEvents CheckBoxColumnAgentName As CheckBox
    Friend WithEvents TextBoxColumnAgentID As TextBox
    Friend WithEvents CheckBoxColumnAgentID As CheckBox
    Friend WithEvents TextBoxColumnDuration As TextBox
    Friend WithEvents CheckBoxColumnDuration As CheckBox
    Friend WithEvents TextBoxColumnStatus As TextBox
    Friend WithEvents CheckBoxColumnStatus As CheckBox
    Friend WithEvents TextBoxColumnTeamName As TextBox
    Friend WithEvents CheckBoxColumnTeamName As CheckBox
    Friend WithEvents TextBoxColumnUser0 As TextBox
    Friend WithEvents CheckBoxColumnUser0 As CheckBox
    Friend WithEvents TextBoxColumnUser9 As TextBox
    Friend WithEvents CheckBoxColumnUser9 As CheckBox
    Friend WithEvents TextBoxColumnUser8 As TextBox
    Friend WithEvents CheckBoxColumnUser8 As CheckBox
    Friend WithEvents TextBoxColumnUser7 As TextBox
    Friend WithEvents CheckBoxColumnUser7 As CheckBox
    Friend WithEvents TextBoxColumnUser6 As TextBox
    Friend WithEvents CheckBoxColumnUser6 As CheckBox
    Friend WithEvents TextBoxColumnUser5 As TextBox
    Friend WithEvents CheckBoxColumnUser5 As CheckBox
    Friend WithEvents TextBoxColumnUser4 As TextBox
    Friend WithEvents CheckBoxColumnUser4 As CheckBox
    Friend WithEvents TextBoxColumnUser3 As TextBox
    Friend WithEvents CheckBoxColumnUser3 As CheckBox
End Class
