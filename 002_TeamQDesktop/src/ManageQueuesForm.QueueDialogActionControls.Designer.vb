Partial Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBoxInitialMenuPlayPosition As CheckBox
    Friend WithEvents PanelInitialMenuOptions As Panel
    Friend WithEvents GroupBoxInitialMenuOptions As GroupBox
    Friend WithEvents CheckBoxInitialMenuOptionExit As CheckBox
    Friend WithEvents CheckBoxInitialMenuOptionCallback As CheckBox
    Friend WithEvents CheckBoxInitialMenuOptionMessage As CheckBox
    Friend WithEvents CheckBoxInitialMenuOptionQueue As CheckBox
    Friend WithEvents TableLayoutPanelInitialMenuQueueOnTimeout As TableLayoutPanel
    Friend WithEvents LabelInitialMenuQueueOnTimeout As Label
    Friend WithEvents CheckBoxInitialMenuQueueOnTimeout As CheckBox
    Friend WithEvents TableLayoutPanelNoticePhrase As TableLayoutPanel
    Friend WithEvents LabelNoticePhrase As Label
    Friend WithEvents TextBoxNoticePhrase As TextBox
    Friend WithEvents CheckBoxGreetingPhraseNoDialOver As CheckBox
    Friend WithEvents CheckBoxNoticePhraseNoDialOver As CheckBox
    Friend WithEvents TableLayoutPanelNoAgentsAction As TableLayoutPanel
    Friend WithEvents LabelNoAgentsAction As Label
    Friend WithEvents ComboBoxNoAgentsAction As ComboBox
    Friend WithEvents TextBoxNoAgentsActionParameter As TextBox
    Friend WithEvents TextBoxMaxWaitActionParameter As TextBox
    Friend WithEvents ButtonSelectGreetingPhrase As Button
    Friend WithEvents ButtonSelectNoticePhrase As Button
    Friend WithEvents ButtonSelectHoldingMenuPrompt As Button
    Friend WithEvents ButtonSelectInitialMenuPrompt As Button
    Friend WithEvents TableLayoutPanelHoldingMenuSizing As TableLayoutPanel
    Friend WithEvents LabelHoldingMenuSizing As Label
    Friend WithEvents TableLayoutPanelInitialMenuSizing As TableLayoutPanel
    Friend WithEvents LabelInitialMenuSizing As Label
    Friend WithEvents TableLayoutPanelQueueDialogSizing As TableLayoutPanel
    Friend WithEvents LabelQueueDialogSizing As Label
    Friend WithEvents NumericUpDownPromptCount As NumericUpDown
    Friend WithEvents NumericUpDownPromptInterval As NumericUpDown
    Friend WithEvents TextBoxMaxCallsActionParameter As TextBox
    Friend WithEvents TableLayoutPanelMaxCallsAction As TableLayoutPanel
    Friend WithEvents LabelMaxCallsAction As Label
End Class
