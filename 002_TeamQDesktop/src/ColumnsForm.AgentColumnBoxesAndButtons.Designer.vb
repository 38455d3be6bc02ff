Partial Class ColumnsForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBoxColumnUser2 As TextBox
    Friend WithEvents CheckBoxColumnUser2 As CheckBox
    Friend WithEvents TextBoxColumnAgentStartTime As TextBox
    Friend WithEvents CheckBoxColumnAgentStartTime As CheckBox
    Friend WithEvents TextBoxColumnAgentAgentName As TextBox
    Friend WithEvents CheckBoxColumnAgentAgentName As CheckBox
    Friend WithEvents TextBoxColumnAgentAgentPhone As TextBox
    Friend WithEvents CheckBoxColumnAgentAgentPhone As CheckBox
    Friend WithEvents TextBoxColumnAgentAgentID As TextBox
    Friend WithEvents CheckBoxColumnAgentAgentID As CheckBox
    Friend WithEvents TextBoxColumnAgentDuration As TextBox
    Friend WithEvents CheckBoxColumnAgentDuration As CheckBox
    Friend WithEvents TextBoxColumnAgentStatus As TextBox
    Friend WithEvents CheckBoxColumnAgentStatus As CheckBox
    Friend WithEvents ButtonOK As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents TextBoxColumnDestination As TextBox
    Friend WithEvents CheckBoxColumnDestination As CheckBox
    Friend WithEvents TextBoxColumnStatusDuration As TextBox
    Friend WithEvents CheckBoxColumnStatusDuration As CheckBox
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents TextBoxColumnDNIS As TextBox
    Friend WithEvents CheckBoxColumnDNIS As CheckBox
    Friend WithEvents TextBoxColumnNotes As TextBox
    Friend WithEvents CheckBoxColumnNotes As CheckBox
    Friend WithEvents TextBoxColumnPriority As TextBox
    Friend WithEvents CheckBoxColumnPriority As CheckBox
    Friend WithEvents TextBoxColumnAgentBusyReason As TextBox
    Friend WithEvents CheckBoxColumnAgentBusyReason As CheckBox
    Friend WithEvents TextBoxColumnAgentBusyCode As TextBox
    Friend WithEvents CheckBoxColumnAgentBusyCode As CheckBox
    Friend WithEvents TextBoxColumnQueueName As TextBox
    Friend WithEvents CheckBoxColumnQueueName As CheckBox
    Friend WithEvents TextBoxColumnQueueID As TextBox
    Friend WithEvents CheckBoxColumnQueueID As CheckBox
    Friend WithEvents TableLayoutPanelCallQueueColumns As TableLayoutPanel
    Friend WithEvents CheckBoxColumnCallType As CheckBox
    Friend WithEvents TextBoxColumnCallType As TextBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents CheckBoxColumnCallRecStatus As CheckBox
    Friend WithEvents TextBoxColumnCallRecStatus As TextBox
End Class
