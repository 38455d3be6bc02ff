Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ManageRecordingsForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The designer creates these fields and assigns them in InitializeComponent. Declaring them
    ''' WithEvents lets handlers attach through Handles clauses, and reassigning a field moves those
    ''' handlers to the new object.
    ''' </summary>
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel As ToolStripStatusLabel
    Friend WithEvents TableLayoutPanelMain As TableLayoutPanel
    Friend WithEvents ToolStripCallRecordings As ToolStrip
    Friend WithEvents TableLayoutPanelDateRange As TableLayoutPanel
    Friend WithEvents LabelDateRange As Label
    Friend WithEvents ComboBoxCallRecDateRange As ComboBox
    Friend WithEvents TableLayoutPanelCallType As TableLayoutPanel
    Friend WithEvents ComboBoxCallType As ComboBox
    Friend WithEvents LabelCallType As Label
    Friend WithEvents TableLayoutPanelAgentID As TableLayoutPanel
    Friend WithEvents ComboBoxAgentID As ComboBox
    Friend WithEvents LabelAgentID As Label
    Friend WithEvents TableLayoutPanelTeamID As TableLayoutPanel
    Friend WithEvents ComboBoxTeamID As ComboBox
    Friend WithEvents LabelTeamID As Label
    Friend WithEvents TableLayoutPanelQueueID As TableLayoutPanel
    Friend WithEvents ComboBoxQueueID As ComboBox
    Friend WithEvents LabelQueueID As Label
    Friend WithEvents TableLayoutPanelResetCallRecFilter As TableLayoutPanel
    Friend WithEvents ButtonResetCallRecFilter As Button
    Friend WithEvents DataGridViewCallRecordings As DataGridView
    Friend WithEvents LabelDateRangeSummary As Label
    Friend WithEvents LabelRecordCount As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PanelCallRecordingToolStrip As Panel
    Friend WithEvents TableLayoutPanelDataButtons As TableLayoutPanel
    Friend WithEvents TableLayoutPanelFormButtons As TableLayoutPanel
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents ButtonRefresh As Button
    Friend WithEvents ButtonClose As Button
    Friend WithEvents ButtonAccept As Button
    Friend WithEvents ButtonReject As Button
    Friend WithEvents FileSaveAsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents FileExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FileOptionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OptionShowUnsavedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OptionCleanUpOnExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TableLayoutPanelPlayer As TableLayoutPanel
    Friend WithEvents LabelMediaLength As Label
    Friend WithEvents LabelMediaPosition As Label
    Friend WithEvents TimerMediaPlaying As Timer
    Friend WithEvents PercentUpDownPlayRate As PercentUpDown
    Friend WithEvents LabelMediaRate As Label

    'Default file name for "Save As" operations.
    Private Const DEFAULT_SAVE_FILE_NAME_TEMPLATE As String = "CallID-@CallID_@CallStartTime"

    'SQL Server connection
    Private m_SqlConnection As SqlConnection

    'Database connection string
    Private m_ConnectionString As String = ""

    'Watch for administrator status
    Private m_UserIsAdministrator As Boolean = False
    Private m_UserSecurityCode As String = ""

    'User GUID
    Private m_SupervisorGuid As Guid = Nothing

    'Friendly reference to the form tooltip object.
    Private m_FormToolTips As ToolTip

    'Friendly reference to the form help provider object.
    Private m_FormHelpProvider As HelpProvider = Nothing

    '################################################
    ' DataGridView Data objects
    '################################################

    'Data objects for the Call Recording DataGridView object.
    Private m_CallRecFormDataSet As DataSet
    Private m_CallRecDataTable As DataTable
    Private m_CallRecBindingSource As BindingSource
    Private m_CallRecMinDateCommand As SqlCommand
    Private m_CallRecMaxDateCommand As SqlCommand

    '################################################
    ' Date range reference objects
    '################################################

    'First and last days of Call Recording data.
    Private m_CallRecMinDate As Date
    ''' <summary>
    ''' Until assigned, this holds Date.MinValue (1 January 0001), not a real data date.
    ''' </summary>
    Private m_CallRecMaxDate As Date

    'First and last days of the Call Recording date range filter
    Private m_CallRecStartDate As Date
    ''' <summary>
    ''' This is also Date.MinValue until a date range is applied.
    ''' </summary>
    Private m_CallRecEndDate As Date

    'Prior Call Recording DateRange Value
    Private m_PriorCallRecDateRangeIndex As Integer

    '################################################
    ' Audio file and player reference objects
    '################################################

    'Media player base path
    Private m_LocalAudioStoreBasePath As String

    'Media that has no player.
    Private m_NoPlayerMediaList As List(Of String)

    ''' <summary>
    ''' InitializeComponent must run first. Until it does, every WithEvents control field is
    ''' Nothing, and any code touching a control would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form release its handle and controls even if disposing
        ' the component container throws.
        Try
            ' Components are disposed only on an explicit Dispose call, not from the finalizer,
            ' where managed objects may already be gone. The container stays Nothing when the
            ' designer has added no non-visual components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
