Partial Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------
    '   Dropdown for action when Max Calls is reached
    '----------------------------------------------------------    
    Friend WithEvents ComboBoxMaxCallsAction As System.Windows.Forms.ComboBox

    '----------------------------------------------------------
    '   Phrases tab table and labels
    '----------------------------------------------------------
    Friend WithEvents TableLayoutPanelPhrases As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelPhraseCallbackConfirmed As System.Windows.Forms.Label
    Friend WithEvents LabelPhraseConfirmInput As System.Windows.Forms.Label
    Friend WithEvents LabelPhraseHoldForAgent As System.Windows.Forms.Label
    Friend WithEvents LabelPhraseEntryTimeout As System.Windows.Forms.Label
    Friend WithEvents LabelPhraseInvalidEntry As System.Windows.Forms.Label
    Friend WithEvents LabelPhraseChoiceTimeout As System.Windows.Forms.Label
    Friend WithEvents LabelPhraseTransferIntro As System.Windows.Forms.Label
    Friend WithEvents LabelPhraseQueuePositionIntro As System.Windows.Forms.Label
    Friend WithEvents LabelPhraseWaitTimeIntro As System.Windows.Forms.Label
    Friend WithEvents LabelPhraseYouEntered As System.Windows.Forms.Label
    Friend WithEvents LabelPhraseYouSelected As System.Windows.Forms.Label

    '----------------------------------------------------------
    '   Phrases tab textboxes and select buttons
    '----------------------------------------------------------
    Friend WithEvents TextBoxPhraseTransferIntro As TextBox
    Friend WithEvents ButtonSelectPhraseTransferIntro As System.Windows.Forms.Button
    Friend WithEvents TextBoxPhraseWaitTimeIntro As TextBox
    Friend WithEvents TextBoxPhraseYouEntered As TextBox
    Friend WithEvents TextBoxPhraseYouSelected As TextBox
    Friend WithEvents TextBoxPhraseQueuePositionIntro As TextBox
    Friend WithEvents TextBoxPhraseChoiceTimeout As TextBox
    Friend WithEvents TextBoxPhraseInvalidEntry As TextBox
    Friend WithEvents TextBoxPhraseEntryTimeout As TextBox
    Friend WithEvents TextBoxPhraseHoldForAgent As TextBox
    Friend WithEvents TextBoxPhraseConfirmInput As TextBox
    Friend WithEvents TextBoxPhraseCallbackConfirmed As TextBox
    Friend WithEvents ButtonSelectPhraseWaitTimeIntro As System.Windows.Forms.Button
    Friend WithEvents ButtonSelectPhraseYouEntered As System.Windows.Forms.Button
    Friend WithEvents ButtonSelectPhraseYouSelected As System.Windows.Forms.Button
    Friend WithEvents ButtonSelectPhraseQueuePositionIntro As System.Windows.Forms.Button
    Friend WithEvents ButtonSelectPhraseChoiceTimeout As System.Windows.Forms.Button
    Friend WithEvents ButtonSelectPhraseInvalidEntry As System.Windows.Forms.Button
    Friend WithEvents ButtonSelectPhraseEntryTimeout As System.Windows.Forms.Button
    Friend WithEvents ButtonSelectPhraseHoldForAgent As System.Windows.Forms.Button
    Friend WithEvents ButtonSelectPhraseConfirmInput As System.Windows.Forms.Button
    Friend WithEvents ButtonSelectPhraseCallbackConfirmed As System.Windows.Forms.Button
    Friend WithEvents LabelPhraseInvalidChoice As System.Windows.Forms.Label
    Friend WithEvents TextBoxPhraseInvalidChoice As TextBox
End Class
