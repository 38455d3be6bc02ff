Partial Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBoxHoldingMenuPlayASA As CheckBox
    Friend WithEvents TableLayoutPanelHoldingMenuPrompt As TableLayoutPanel
    Friend WithEvents LabelHoldingMenuPrompt As Label
    Friend WithEvents TextBoxHoldingMenuPrompt As TextBox
    Friend WithEvents TableLayoutPanelHoldingMenuEnabled As TableLayoutPanel
    Friend WithEvents LabelHoldingMenuEnabled As Label
    Friend WithEvents CheckBoxHoldingMenuEnabled As CheckBox
    Friend WithEvents TableLayoutPanelHoldingMenuPlayPosition As TableLayoutPanel
    Friend WithEvents LabelHoldingMenuPlayPosition As Label
    Friend WithEvents CheckBoxHoldingMenuPlayPosition As CheckBox
    Friend WithEvents PanelHoldingMenuOptions As Panel
    Friend WithEvents GroupBoxHoldingMenuOptions As GroupBox
    Friend WithEvents CheckBoxHoldingMenuOptionExit As CheckBox
    Friend WithEvents CheckBoxHoldingMenuOptionCallback As CheckBox
    Friend WithEvents CheckBoxHoldingMenuOptionMessage As CheckBox
    Friend WithEvents CheckBoxHoldingMenuOptionQueue As CheckBox
    Friend WithEvents TableLayoutPanelHoldingMenuQueueOnTimeout As TableLayoutPanel
    Friend WithEvents LabelHoldingMenuQueueOnTimeout As Label
    Friend WithEvents CheckBoxHoldingMenuQueueOnTimeout As CheckBox
    Friend WithEvents TableLayoutPanelPromptInterval As TableLayoutPanel
    Friend WithEvents LabelPromptInterval As Label
    Friend WithEvents TableLayoutPanelPromptCount As TableLayoutPanel
    Friend WithEvents LabelPromptCount As Label
    Friend WithEvents TableLayoutPanelGreetingPhrase As TableLayoutPanel
    Friend WithEvents LabelGreetingPhrase As Label
    Friend WithEvents TextBoxGreetingPhrase As TextBox
    Friend WithEvents GroupBoxInitialMenu As GroupBox
    Friend WithEvents TableLayoutPanelInitialMenu As TableLayoutPanel
    Friend WithEvents TableLayoutPanelInitialMenuPlayASA As TableLayoutPanel
    Friend WithEvents LabelInitialMenuPlayASA As Label
    Friend WithEvents CheckBoxInitialMenuPlayASA As CheckBox
    Friend WithEvents TableLayoutPanelInitialMenuPrompt As TableLayoutPanel
    Friend WithEvents LabelInitialMenuPrompt As Label
    Friend WithEvents TextBoxInitialMenuPrompt As TextBox
    Friend WithEvents TableLayoutPanelInitialMenuEnabled As TableLayoutPanel
    Friend WithEvents LabelInitialMenuEnabled As Label
    Friend WithEvents CheckBoxInitialMenuEnabled As CheckBox
    Friend WithEvents TableLayoutPanelInitialMenuPlayPosition As TableLayoutPanel
    Friend WithEvents LabelInitialMenuPlayPosition As Label
End Class
