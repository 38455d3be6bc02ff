Partial Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBoxTTSSettings As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanelTTSSettings As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanelTTSChannelWait As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelTTSChannelWait As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelTTSEnabled As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelTTSEnabled As System.Windows.Forms.Label
    Friend WithEvents CheckBoxTTSEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanelTTSLanguageID As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelTTSLanguageID As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTTSLanguageID As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanelPrimaryTeamName As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelPrimaryTeamName As System.Windows.Forms.Label
    Friend WithEvents TabPagePhraseCatalog As System.Windows.Forms.TabPage
    Friend WithEvents LabelPrimaryTeamNameValue As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelOverflowTeamName As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelOverflowTeamNameValue As System.Windows.Forms.Label
    Friend WithEvents LabelOverflowTeamName As System.Windows.Forms.Label
    Friend WithEvents PanelPhraseCatalog As Panel
    Friend WithEvents DataGridViewPhraseCatalog As DataGridView
    Friend WithEvents NumericUpDownOverflowWaitTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownOverflowCallsWaiting As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownOverflowPriority As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownTTSChannelWait As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxRestrictions As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanelRestrictions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelMaxCallsWaiting As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownMaxCallsWaiting As System.Windows.Forms.NumericUpDown
    Friend WithEvents PanelRestrictions As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxMaxCallsWaiting As System.Windows.Forms.CheckBox
    Friend WithEvents LabelRestrictionsSettingLableSizing As System.Windows.Forms.Label
    Friend WithEvents LabelMaxWaitTime As System.Windows.Forms.Label
    Friend WithEvents LabelMaxWaitTimeValue As System.Windows.Forms.Label

End Class
