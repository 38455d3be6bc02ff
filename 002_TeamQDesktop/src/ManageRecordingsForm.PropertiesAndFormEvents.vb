' Backs the call-recordings management form with caller-supplied settings and handles its load and
' close events. The settings are plain properties over backing fields. Load sets the window title,
' icon, minimum size and context help, and starts the media player. It also keeps the data buttons
' and player controls unusable until later code enables them. On closing, unsaved dataset edits
' can be saved, discarded or used to cancel the close. The purge of temporary media files runs
' only if the close goes ahead, and user settings are then written once the form has closed.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Char
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Reflection
Imports BELNETIA.TeamQClient
Imports AxWMPLib
Imports WMPLib

Partial Public Class ManageRecordingsForm
   Inherits System.Windows.Forms.Form

#Region "Call Recording Controls"

#End Region

#Region "Main Menu Controls"
#End Region


   ''' <summary>
   ''' WithEvents lets methods in the class attach to this adapter's events through Handles clauses.
   ''' </summary>
   Private WithEvents m_CallRecDataAdapter As System.Data.SqlClient.SqlDataAdapter
   Private WithEvents MediaPlayer As AxWMPLib.AxWindowsMediaPlayer

#Region "Properties/Settings Loaded at Startup...Saved w/o Reloading in Code-Behind"
   ''' <summary>
   ''' These four properties only read and write their backing fields, with no checks, so any value
   ''' the caller assigns is kept as given.
   ''' </summary>
   Friend Property DatabaseConnectionString As String
      Get
         Return m_ConnectionString
      End Get
      Set(value As String)
         m_ConnectionString = value
      End Set
   End Property

   Friend Property UserIsAdministrator As Boolean
      Get
         Return m_UserIsAdministrator
      End Get
      Set(value As Boolean)
         m_UserIsAdministrator = value
      End Set
   End Property

   Friend Property SupervisorAgentGUID As Guid
      Get
         Return m_SupervisorGuid
      End Get
      Set(value As Guid)
         m_SupervisorGuid = value
      End Set
   End Property

   Friend Property UserSecurityCode As String
      Get
         Return m_UserSecurityCode
      End Get
      Set(value As String)
         m_UserSecurityCode = value
      End Set
   End Property

#End Region

   ''' <summary>
   ''' Runs only after FormClosing has let the close go ahead, so a cancelled close never saves
   ''' settings here.
   ''' </summary>
   Private Sub ManageRecordingsForm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      'Save any user settings that may have changed
      With My.Settings
         .Save()  'Save settings to the config file
         .Reload()   'And reload in case there is more than one instance that could have updated settings file
      End With
   End Sub

   Private Sub ManageRecordingsForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod().Name &
         " Reason=" & e.CloseReason.ToString)

      ' The Nothing check covers a form closed before any recording data set exists; HasChanges is
      ' true only when edits are pending.
      If Not m_CallRecFormDataSet Is Nothing AndAlso m_CallRecFormDataSet.HasChanges Then
         ' Raises the form so the question dialog, centred on it, appears over the form it refers
         ' to.
         Me.BringToFront()

         Select Case ClientFormGlobals.MessageDialog("Save changes to database?",
                                                        Me.Text,
                                                        MessageBoxForm.MessageButtonConstants.YesNoCancel,
                                                        MessageBoxForm.MessageIconConstants.Question,
                                                        FormStartPosition.CenterParent, False)
            Case System.Windows.Forms.DialogResult.Yes
               prvSaveRecordingsData()
               ' A save that leaves row errors keeps the form open so the edits are not lost;
               ' answering No falls through and closes without saving.
               If m_CallRecFormDataSet.HasErrors Then e.Cancel = True
            Case System.Windows.Forms.DialogResult.Cancel
               e.Cancel = True
         End Select
      End If

      ' Purging only on a close that proceeds keeps the local media files while the form stays
      ' open.
      If e.Cancel = False Then
         If My.Settings.CallRecsPurgeTemp Then _deleteLocalMediaFiles()
      End If
   End Sub

   Private Sub ManageRecordingsForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
      'Apply common application settings to Form instance
      With Me
         .Text = "Manage Call Recordings"
         .Icon = My.Resources.CM_Recs
         .MinimumSize = New Size(595, 265)
      End With

#Region "Setup Tooltips and HelpProvider"
      m_FormToolTips = New ToolTip()
      m_FormHelpProvider = New HelpProvider With {
         .HelpNamespace = "TeamQDesktop.chm"}
      With m_FormHelpProvider
         ' With TopicId, F1 on the form opens the help file at the topic whose ID is the keyword
         ' set next, rather than running a keyword search.
         .SetHelpNavigator(Me, HelpNavigator.TopicId)
         .SetHelpKeyword(Me, "1570")
         .SetShowHelp(Me, True)
      End With
#End Region

      _mediaPlayerInitialize()

      'Disable controls until database is polled for data
      TableLayoutPanelDataButtons.Enabled = False
      ' The data buttons are hidden as well as disabled, so they do not show at all before data
      ' arrives.
      TableLayoutPanelDataButtons.Visible = False

      'Disable Player Controls until a call rec is selected
      TableLayoutPanelPlayer.Enabled = False

      FileSaveAsToolStripMenuItem.Enabled = False

      'Format and size each main button
      prvConfigureCallRecToolStrip()

      '--Setup Call Recording Grid Controls--
      'Format DataGrid  
      prvConfigureCallRecGrid()
      ClientFormGlobals.RaiseDirtyOnCheckBoxClick(DataGridViewCallRecordings)

      'Set the previous date range to a Date Range of Today
      m_PriorCallRecDateRangeIndex = 0   'Today
   End Sub

End Class
