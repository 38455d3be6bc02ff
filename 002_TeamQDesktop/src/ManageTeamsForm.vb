<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ManageTeamsForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region " Private constants & variables "

  'Form level database resources:
  ' m_TeamsFormDataSet - the data set of datatables in use in this form (typed data set).
  ' m_TeamsBindingSource - the binding source between the Teams datatable and Teams datagridview.
  ' m_TeamsDataAdapter - data access adapter for Teams table in the TeamQ database.
  ' m_TeamsDataTable - data associated with the data adapter, the Teams table.
  ' m_MembersBindingSource - the binding source between the Team_Users datatable and Team Users datagridview.
  ' m_MembersDataAdapter - data access adapter for Team_Users table in the TeamQ database. 
  ' m_MembersDataTable - data associated with the data adapter, table of team members (users).
  ' m_CodeAssignmentsBindingSource - the binding source between the Membership_Codes (membership) datatable and code assignments datagridview.
  ' m_CodeAssignmentsDataAdapter - data access adapter for Membership_Codes (membership) table in the TeamQ database. 
  ' m_CodeAssignmentsDataTable - data associated with the data adapter, the Membership_Codes table.
  ' m_AgentsDataAdapter - a temporary local data access adapter used to obtain users for a selected group to be displayed for team membership assignment.
  ' m_AgentsDataTable - data associated with the data adapter, table of users.

  Private m_TeamsFormDataSet As DataSet
  Private m_TeamsBindingSource As BindingSource

  ''' <summary>
  ''' WithEvents lets Handles clauses bind to this adapter and table. Assigning a new instance to
  ''' the field detaches the handlers from the old object and attaches them to the new one, so
  ''' replace the field rather than hold a second reference.
  ''' </summary>
  Private WithEvents m_TeamsDataAdapter As SqlClient.SqlDataAdapter
  Private WithEvents m_TeamsDataTable As DataTable

  Private m_MembersBindingSource As BindingSource

  Private WithEvents m_MembersDataAdapter As SqlClient.SqlDataAdapter
  Private WithEvents m_MembersDataTable As DataTable

  ''' <summary>
  ''' Not WithEvents, so no Handles clause can attach to the agents adapter or table.
  ''' </summary>
  Private m_AgentsDataAdapter As SqlClient.SqlDataAdapter
  Private m_AgentsDataTable As DataTable

  Private m_CodeAssignmentsBindingSource As BindingSource
  Private WithEvents m_CodeAssignmentsDataAdapter As SqlClient.SqlDataAdapter
  Private WithEvents m_CodeAssignmentsDataTable As DataTable

  ''' <summary>
  ''' Not WithEvents either; the codes adapter and table raise no events into this form.
  ''' </summary>
  Private m_CodesDataAdapter As SqlClient.SqlDataAdapter
  Private m_CodesDataTable As DataTable

  Private m_FormToolTips As ToolTip
  Private m_FormHelpProvider As HelpProvider = Nothing
  Private m_ConnectionString As String = ""
  Private m_SupervisorGUID As System.Guid = New System.Guid
  Private m_sqlAssemblyVersion11011 As Version = New Version(1, 1, 0, 11) ' V1.1.0.11 release 11/11/23 first versioned release.
  Private m_sqlAssemblyInstalledVersion As Version  'initialised when the form loads.

  ''' <summary>
  ''' Nothing until assigned, so any member reading settings must not run before that assignment.
  ''' </summary>
  Private m_systemSettings As BELNETIA.TeamQClient.TeamQSystemSettings = Nothing

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control is used: every WithEvents control field is
    ''' Nothing until then, and Handles clauses attach only as each field is assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if disposing the designer components
        ' throws, so the window handle and controls are still released.
        Try
            ' disposing is False when called from the finalizer, where other managed objects must
            ' not be touched. components stays Nothing when the designer added no component that
            ' needs disposing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
