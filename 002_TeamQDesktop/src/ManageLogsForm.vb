Partial Public Class ManageLogsForm

    Private m_SqlConnection As SqlClient.SqlConnection                 ' SQL Connection used to execute commands

    ''' <summary>
    ''' The call, agent and queue logs each keep a matching set of binding source, commands and
    ''' table, but only the call log has a second data command.
    ''' </summary>
    Private m_CallLogBindingSource As System.Windows.Forms.BindingSource   ' DataGridView Call Log binding control
    Private m_CallLogDataCommand As SqlClient.SqlCommand                    ' The db command used to pull information from the server Call Log
    Private m_CallLogDataCommand0 As SqlClient.SqlCommand                    ' The db command used to pull information from the server Call Log
    Private m_CallLogMinDateCommand As SqlClient.SqlCommand                    ' The db command used to pull information from the server Call Log
    Private m_CallLogMaxDateCommand As SqlClient.SqlCommand                    ' The db command used to pull information from the server Call Log
    Private m_CallLogDataTable As DataTable                             ' DataTable to bind the DataGridView to

    Private m_AgentLogBindingSource As System.Windows.Forms.BindingSource   ' DataGridView Agent Log binding control
    Private m_AgentLogDataCommand As SqlClient.SqlCommand                    ' The db command used to pull information from the server Agent Log
    Private m_AgentLogMinDateCommand As SqlClient.SqlCommand                    ' The db command used to pull information from the server Agent Log
    Private m_AgentLogMaxDateCommand As SqlClient.SqlCommand                    ' The db command used to pull information from the server Agent Log
    Private m_AgentLogDataTable As DataTable                             ' DataTable to bind the DataGridView to

    Private m_QueueLogBindingSource As System.Windows.Forms.BindingSource   ' DataGridView Queue Log binding control
    Private m_QueueLogDataCommand As SqlClient.SqlCommand                    ' The db command used to pull information from the server Queue Log
    Private m_QueueLogMinDateCommand As SqlClient.SqlCommand                    ' The db command used to pull information from the server Queue Log
    Private m_QueueLogMaxDateCommand As SqlClient.SqlCommand                    ' The db command used to pull information from the server Queue Log
    Private m_QueueLogDataTable As DataTable                             ' DataTable to bind the DataGridView to

    Private m_FormToolTips As ToolTip
    Private m_FormHelpProvider As HelpProvider = Nothing                 ' Help provider pointer
    Private m_ConnectionString As String = ""                           ' String used to connect to the server
    Private m_UserIsAdministrator As Boolean = False                      ' User is an admin 

    ''' <summary>
    ''' Until assigned, each Date field holds Date.MinValue, not Nothing, so an unset date cannot be
    ''' found with a null check.
    ''' </summary>
    Private m_CallLogMinDate As Date                                      ' The minimum date in the call log.
    Private m_CallLogMaxDate As Date                                      ' The maximum date in the call log.
    Private m_CallLogStartDate As Date                                      ' The start date of the rows in the call log.
    Private m_CallLogEndDate As Date                                      ' The end date represents the first date NOT to be part of the range selected in the call log.

    Private m_AgentLogMinDate As Date                                      ' The minimum date in the Agent log.
    Private m_AgentLogMaxDate As Date                                      ' The maximum date in the Agent log.
    Private m_AgentLogStartDate As Date                                      ' The start date of the rows in the Agent log.
    Private m_AgentLogEndDate As Date                                      ' The end date represents the first date NOT to be part of the range selected in the Agent log.

    Private m_QueueLogMinDate As Date                                      ' The minimum date in the Queue log.
    Private m_QueueLogMaxDate As Date                                      ' The maximum date in the Queue log.
    Private m_QueueLogStartDate As Date                                      ' The start date of the rows in the Queue log.
    Private m_QueueLogEndDate As Date                                      ' The end date represents the first date NOT to be part of the range selected in the Queue log.

    Private m_SupervisorGuid As Guid = New Guid  ' This is the idSupervisor from tblSupervisors if this user is a Team Supervaisor. If the user is an admin it is an Empty GUID

    Private m_PriorCallLogDateRangeIndex As Integer                       ' Prior Call Log Date Range Index
    Private m_PriorAgentLogDateRangeIndex As Integer                      ' Prior Agent Log Date Range Index
    Private m_PriorQueueLogDateRangeIndex As Integer                       ' Prior Queue Log Date Range Index

    ''' <summary>
    ''' Only the call and queue logs keep a prior selected row index; the agent log has no such
    ''' field.
    ''' </summary>
    Private m_PriorCallLogSelectedRowIndex As Integer                      ' Prior Call Log Selected Row Index
    Private m_PriorQueueLogSelectedRowIndex As Integer                      ' Prior Queue Log Selected Row Index

    ''' <summary>
    ''' Only the designer controls are built here; no connection, command or query is set up by the
    ''' constructor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
