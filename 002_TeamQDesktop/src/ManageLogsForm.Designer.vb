<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageLogsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DataGridViewCallLog As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonExport As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    Friend WithEvents ButtonResetCallLogFilter As System.Windows.Forms.Button
    Friend WithEvents ProgressBarExport As System.Windows.Forms.ProgressBar
    Friend WithEvents ButtonPurge As System.Windows.Forms.Button
    Friend WithEvents LabelCallLogRecordCount As System.Windows.Forms.Label
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button
    Friend WithEvents TabControlLogs As System.Windows.Forms.TabControl
    Friend WithEvents TabPageCallLog As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAgentLog As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewAgentLog As System.Windows.Forms.DataGridView
    Friend WithEvents LabelAgentLogRecordCount As System.Windows.Forms.Label
    Friend WithEvents ButtonResetAgentLogFilter As System.Windows.Forms.Button
    Friend WithEvents LabelCallLogDateRangeSummary As System.Windows.Forms.Label
    Friend WithEvents LabelAgentLogDateRangeSummary As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelCallStatus As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxCallStatus As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCallStatus As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelAgentID As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxAgentID As System.Windows.Forms.ComboBox
    Friend WithEvents LabelAgentID As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelTeamID As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxTeamID As System.Windows.Forms.ComboBox
    Friend WithEvents LabelTeamID As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelDateRange As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelDateRange As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCallLogDateRange As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripCallLog As System.Windows.Forms.ToolStrip
    Friend WithEvents PanelCallLogToolStrip As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanelResetCallLogFilter As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanelAgentLogDateRange As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelAgentLogDateRange As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAgentLogDateRange As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanelAgentLogTeamID As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxAgentLogTeamID As System.Windows.Forms.ComboBox
    Friend WithEvents LabelAgentLogTeamID As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelAgentLogAgentID As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxAgentLogAgentID As System.Windows.Forms.ComboBox
    Friend WithEvents LabelAgentLogAgentID As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelAgentStatus As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxAgentStatus As System.Windows.Forms.ComboBox
    Friend WithEvents LabelAgentStatus As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelResetAgentLogFilter As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelAgentLogToolStrip As System.Windows.Forms.Panel
    Friend WithEvents ToolStripAgentLog As System.Windows.Forms.ToolStrip
    Friend WithEvents TableLayoutPanelQueueID As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxQueueID As System.Windows.Forms.ComboBox
    Friend WithEvents LabelQueueID As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelAgentLogQueueID As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxAgentLogQueueID As System.Windows.Forms.ComboBox
    Friend WithEvents LabelAgentLogQueueID As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelCallType As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxCallType As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCallType As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelAgentCallType As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxAgentCallType As System.Windows.Forms.ComboBox
    Friend WithEvents LabelAgentCallType As System.Windows.Forms.Label
    Friend WithEvents TabPageQueueLog As System.Windows.Forms.TabPage
    Friend WithEvents PanelQueueLogToolStrip As System.Windows.Forms.Panel
    Friend WithEvents ToolStripQueueLog As System.Windows.Forms.ToolStrip
    Friend WithEvents LabelQueueLogDateRangeSummary As System.Windows.Forms.Label
    Friend WithEvents DataGridViewQueueLog As System.Windows.Forms.DataGridView
    Friend WithEvents LabelQueueLogRecordCount As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelQueueLogCallEndStatus As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxQueueLogCallEndStatus As System.Windows.Forms.ComboBox
    Friend WithEvents LabelQueueLogCallEndStatus As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelQueueLogAgentID As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxQueueLogAgentID As System.Windows.Forms.ComboBox
    Friend WithEvents LabelQueueLogAgentID As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelQueueLogTeamID As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelQueueLogTeamID As System.Windows.Forms.Label
    Friend WithEvents ComboBoxQueueLogTeamID As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanelQueueLogDateRange As TableLayoutPanel
    Friend WithEvents LabelQueueLogDateRange As Label
    Friend WithEvents ComboBoxQueueLogDateRange As ComboBox
    Friend WithEvents TableLayoutPanelQueueLogQueueID As TableLayoutPanel
    Friend WithEvents ComboBoxQueueLogQueueID As ComboBox
    Friend WithEvents LabelQueueLogQueueID As Label
    Friend WithEvents TableLayoutPanelResetQueueLogFilter As TableLayoutPanel
    Friend WithEvents ButtonResetQueueLogFilter As Button
End Class
