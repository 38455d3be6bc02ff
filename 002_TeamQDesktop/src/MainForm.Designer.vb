Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPageCalls As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAgents As System.Windows.Forms.TabPage
    Friend WithEvents TabPageCallbacks As System.Windows.Forms.TabPage
    Friend WithEvents FileExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewCalls As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewAgents As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewCallbacks As System.Windows.Forms.DataGridView
    Friend WithEvents FileLogonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileLogoffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CallToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridRefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ViewCallQueueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewAgentStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewCallbackQueueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewSignedOutAgentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CallTakeCallToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CallMessageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CallHoldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CallRedirectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CallHangUpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusNextCallToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusPauseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CallsContextMenuStrip As ContextMenuStrip
    Friend WithEvents AgentsContextMenuStrip As ContextMenuStrip
    Friend WithEvents AgentsContextMenuForceSignoutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabelItemCount As ToolStripStatusLabel
    Friend WithEvents FileToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ViewToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ViewColumnsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CallsContextMenuTakeCallToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CallsContextMenuHoldToolStripMenuItem As ToolStripMenuItem
End Class
