' Lets the queue management form be configured and its tables read from outside, and runs the
' form's open, show, resize and close events. Load sets up tooltips and help, then fills every
' data table through its prv initializer. It puts all the tables into the single DataSet
' m_QueuesFormDataSet, initializes the tab controls, turns on event handlers and forces the detail
' panes to match the current queue row. On closing, that shared DataSet is checked for pending
' changes so the user can save, reject or cancel. Shown focuses the queue grid and computes Max
' Wait Time, and the resize events hold the input panels' layout until a drag ends.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.Data.SqlClient
Imports System.Reflection
Imports TeamQDesktop.ClientFormGlobals
Imports VB = Microsoft.VisualBasic

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    'Data table for Phrase Catalog

    'Data and DataAdapter for MusicLists

    'Data and DataAdapter for MusicListItems

    'Data and DataAdapter for SpeechItems

    'Data and DataAdapter for InputItems

    'Data and DataAdapter for ActionLists

    'Data and DataAdapter for ActionListItems

    'Data and DataAdapter for MenuItems

    'Data and DataAdapter for SelectionItems

    'Data and DataAdapter for MenuSelectionItems

#End Region  'Declarations

#Region "Form Properties"

    '* PROPERTY DatabaseConnectionString
    Friend Property DatabaseConnectionString() As String
        Get
            ' Assigning to the property name sets the getter's return value in VB, so this returns
            ' the stored connection string.
            DatabaseConnectionString = m_ConnectionString
        End Get

        Set(ByVal Value As String)

            ' The value is stored exactly as given, with no validation, so empty or Nothing is
            ' accepted here.
            m_ConnectionString = Value

        End Set
    End Property

    ''' <summary>
    ''' Returns the form's own table object rather than a copy, so row edits made through it are
    ''' tracked by m_QueuesFormDataSet once Load has added the table there.
    ''' </summary>
    Public ReadOnly Property ActionListsDataTable() As DataTable
        Get
            Return m_ActionListsDataTable
        End Get
    End Property

    Public ReadOnly Property ActionListItemsDataTable() As DataTable
        Get
            Return m_ActionListItemsDataTable
        End Get
    End Property

    Public ReadOnly Property InputItemsDataTable() As DataTable
        Get
            Return m_InputItemsDataTable
        End Get
    End Property

    Public ReadOnly Property PhraseCatalogDataTable() As DataTable
        Get
            Return m_PhraseCatalogDataTable
        End Get
    End Property

    Public ReadOnly Property SpeechItemsDataTable() As DataTable
        Get
            Return m_SpeechItemsDataTable
        End Get
    End Property

    Public ReadOnly Property MenuItemsDataTable() As DataTable
        Get
            Return m_MenuItemsDataTable
        End Get
    End Property

    Public ReadOnly Property MenuSelectionItemsDataTable() As DataTable
        Get
            Return m_MenuSelectionItemsDataTable
        End Get
    End Property

    Public ReadOnly Property SelectionItemsDataTable() As DataTable
        Get
            Return m_SelectionItemsDataTable
        End Get
    End Property

    '* PROPERTY SupervisorAgentGUID
    Public Property SupervisorAgentGUID() As Guid
        Get
            ' Same pattern as DatabaseConnectionString: the Guid is stored and returned unchanged,
            ' and the setter does no checking.
            SupervisorAgentGUID = m_SupervisorGUID
        End Get

        Set(ByVal Value As Guid)

            m_SupervisorGUID = Value

        End Set
    End Property

#End Region 'Form Properties

#Region "Events - Form"

    '* EVENT ManageQueuesForm_FormClosing
    '* Invoked when the form is closing, prior to unloading the form and its class module
    Private Sub ManageQueuesForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        TeamQTrace.TraceEvent($"{MethodBase.GetCurrentMethod().Name} Reason={e.CloseReason.ToString}")

        ' The DataSet can be Nothing here if Load failed before building it, because Load's error
        ' path calls Me.Close and so raises this event; the check prevents a null reference.
        If m_QueuesFormDataSet IsNot Nothing Then
            If ClientFormGlobals.HasChangesMade(m_QueuesFormDataSet) Then

                'Prompt to save changes
                Me.BringToFront()
                Dim SaveResponse As DialogResult

                ' HasErrors is true when any row in any table carries an error. Saving is then not
                ' offered, so the only choices are to discard all edits and close (Yes) or to keep
                ' the form open (No).
                If m_QueuesFormDataSet.HasErrors Then
                    SaveResponse = ClientFormGlobals.MessageDialog("Data contains errors. Reject changes and close?", Me.Text,
                        MessageBoxForm.MessageButtonConstants.YesNo, MessageBoxForm.MessageIconConstants.Question,
                        FormStartPosition.CenterParent, False)

                    Select Case SaveResponse
                        Case DialogResult.Yes
                            prvRejectDataChanges()
                        Case DialogResult.No
                            e.Cancel = True
                    End Select
                Else
                    ' Yes saves and then rechecks HasErrors, keeping the form open if any row
                    ' carries an error after the attempt. Cancel keeps the form open. No falls
                    ' through to Case Else, so the form closes without saving or rejecting.
                    SaveResponse = ClientFormGlobals.MessageDialog("Save changes to database?", Me.Text,
                        MessageBoxForm.MessageButtonConstants.YesNoCancel, MessageBoxForm.MessageIconConstants.Question,
                        FormStartPosition.CenterParent, False)

                    Select Case SaveResponse
                        Case Windows.Forms.DialogResult.Yes
                            prvAcceptDataChanges(True)
                            If m_QueuesFormDataSet.HasErrors Then e.Cancel = True
                        Case Windows.Forms.DialogResult.Cancel
                            e.Cancel = True
                        Case Else
                    End Select


                End If
            End If
        End If

    End Sub

    '* EVENT ManageQueuesForm_Load
    '* Invoked when the form is being loaded
    Private Sub ManageQueuesForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod.Name)

        Me.Text = "Manage Queues"
        Me.Icon = My.Resources.CM_Callers

        'Initialize this form's tool tips
        m_FormToolTips = New ToolTip

        With m_FormToolTips
            .SetToolTip(Me.LabelMaxCallsWaiting,
                    "Maximum number of calls waiting in queue. Additional calls will be subject to the 'Max Calls Action' on the Queue Dialog tab.")
            .SetToolTip(Me.LabelMaxWaitTime,
                "Max Wait Time is calculated using the Timeout Interval and Menu Iterations settings, and adjusted based on Overflow settings.")
            .SetToolTip(Me.LabelMaxWaitTimeValue,
                "Max Wait Time is calculated using the Timeout Interval and Menu Iterations settings, and adjusted based on Overflow settings.")
            .SetToolTip(Me.LabelOverflowCallsWaiting,
                    "Direct calls to the overflow team based on the number of calls waiting in queue.")
            .SetToolTip(Me.LabelOverflowNoAgents,
                "Direct calls to the overflow team if there are no agents taking calls in the primary team.")
            .SetToolTip(Me.LabelOverflowPriority,
                    "Priority to assign to calls directed to the overflow team.")
            .SetToolTip(Me.LabelOverflowWaitTime,
                    "Direct calls to the overflow team based on wait time.")
            .SetToolTip(Me.LabelTTSChannelWait,
                "Maximum number of seconds to wait for a TTS channel to become available.")
            .SetToolTip(Me.LabelHoldAudioFillMode,
                "Action to take in the event the hold phrase is shorter than the prompt interval timeout.")
            .SetToolTip(Me.LabelHoldAudioPlayMode,
                "Method for resuming list playback when callers choose to remain in queue.")
            .SetToolTip(Me.CheckBoxHoldAudioResumePlay,
                "Whether to resume playing the same audio phrase at the point playback was terminated.")
            .SetToolTip(Me.CheckBoxOverflowNoAgents, "Whether to overflow if no agents are available in the primary team.")
            .SetToolTip(Me.CheckBoxOverflowCallsWaiting,
                    "Whether to overflow when the number of calls waiting in queue exceeds the given value.")
            .SetToolTip(Me.CheckBoxOverflowPriority,
                    "Whether to set the call priority to the given value when redirecting calls to the overflow team.")
            .SetToolTip(Me.CheckBoxOverflowWaitTime,
                    "Whether to overflow at the next timeout when the wait time for a call exceeds the given number of seconds.")
            .SetToolTip(Me.LabelPrimaryTeamName, "Primary team name")
            .SetToolTip(Me.LabelOverflowTeamName, "Overflow team name")
            .SetToolTip(Me.LabelTTSEnabled, "Whether TTS is enabled for use when speaking queue phrases.")
            .SetToolTip(Me.LabelTTSLanguageID, "TTS language to use.")
            .SetToolTip(Me.LabelHoldAudioPhraseList, "Hold audio phrase list")

        End With

        Me.ToolStripStatusLabel.Text = ""

        ' Stops the user shrinking the form below 505 by 325 pixels.
        Me.MinimumSize = New Size(505, 325)

        'Set up this form's help provider
        m_FormHelpProvider = New HelpProvider()

        With m_FormHelpProvider
            ' With these settings, pressing F1 on the form opens the compiled help file at the
            ' topic whose ID is given as the keyword.
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "1560")
            .SetShowHelp(Me, True)
        End With

        ' Any exception during setup disables the Accept, Refresh and Reject buttons, shows the
        ' message and closes the form, so a half-initialized form is never left in use.
        Try

            'Initialize the name auto-complete source 
            m_phraseNamesAutoCompleteSource = New AutoCompleteStringCollection()

            'Initialize the teams data table before it is ever accessed in the page load code
            prvInitializeTeamsDataTable()

            'Initialize the Queues data grid
            prvInitializeQueuesGrid()

            'Initialize the Phrase Catalog data grid
            prvInitializePhraseCatalogGrid()

            'Initialize the section data for the other tabs
            prvInitializeSpeechSettingsData()
            ' Every table must be created here, before the DataSet is built. Adding a Nothing
            ' table throws ArgumentNullException, and adding a table that already belongs to
            ' another DataSet throws ArgumentException.
            prvInitializeActionListsData()
            prvInitializeActionListItemsData()
            prvInitializeMusicListsData()
            prvInitializeMusicListItemsData()
            prvInitializeSpeechItemsData()
            prvInitializeInputItemsData()
            prvInitializeMenuItemsData()
            prvInitializeSelectionItemsData()
            prvInitializeMenuSelectionItemsData()

            ' Holding all tables in one DataSet lets the closing handler test changes and errors
            ' across every tab with a single object.
            m_QueuesFormDataSet = New DataSet()
            With m_QueuesFormDataSet.Tables
                .Add(m_QueuesDataTable)
                .Add(m_PhraseCatalogDataTable)
                .Add(m_SpeechSettingsDataTable)
                .Add(m_TeamsDataTable)
                .Add(m_ActionListsDataTable)
                .Add(m_ActionListItemsDataTable)
                .Add(m_MusicListsDataTable)
                .Add(m_MusicListItemsDataTable)
                .Add(m_SpeechItemsDataTable)
                .Add(m_InputItemsDataTable)
                .Add(m_MenuItemsDataTable)
                .Add(m_SelectionItemsDataTable)
                .Add(m_MenuSelectionItemsDataTable)
            End With

            ' The control initializers run only after the DataSet holds every table, so any
            ' control bound here can find its table.
            prvInitializeSettingsControls()
            prvInitializePhrasesControls()
            prvInitializeQueueDialogControls()
            prvInitializeStandardInputControls()

            ' Event handlers are turned on only after all tables and controls exist. The direct
            ' call to the current-changed handler that follows then fills the detail areas for
            ' whichever queue row is current, because no real position change has happened yet to
            ' trigger it.
            prvEnableEventHandlers(True)

            'Force the initial update of the the detail items
            m_QueuesBindingSource_CurrentChanged(m_QueuesBindingSource, New EventArgs())

            prvSetButtonStates()

            TeamQTrace.TraceDebug($"{MethodBase.GetCurrentMethod.Name} Exit")

        Catch ex As Exception
            TeamQTrace.TraceError($"{MethodBase.GetCurrentMethod.Name} {ex.Message}", -1)
            Me.ButtonAccept.Enabled = False
            Me.ButtonRefresh.Enabled = False
            Me.ButtonReject.Enabled = False

            ClientFormGlobals.MessageDialog(ex.Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly,
                MessageBoxForm.MessageIconConstants.Exception, FormStartPosition.CenterParent, False)
            ' Closing from inside Load raises FormClosing, which copes with m_QueuesFormDataSet
            ' still being Nothing.
            Me.Close()
        End Try

    End Sub

    '* EVENT ManageQueuesForm_Shown
    '* Invoked when the form is first displayed.
    Private Sub ManageQueuesForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod.Name)

        With Me.DataGridViewQueues
            ' With zero queue rows CurrentRow is Nothing, so the focus, edit-mode and selection
            ' steps are skipped entirely. EditOnKeystrokeOrF2 means a cell enters edit mode only
            ' when the user types or presses F2, and EndEdit commits any edit already open before
            ' the row is selected.
            If m_QueuesDataTable.Rows.Count > 0 Then
                .Focus()
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .EndEdit()
                .CurrentRow.Selected = True
            End If
        End With
        ' With CausesValidation off, clicking Reject or the button panel does not first validate
        ' the control that is losing focus. This lets the user discard input that would otherwise
        ' fail validation and keep focus trapped.
        Me.TableLayoutPanelDataButtons.CausesValidation = False
        Me.ButtonReject.CausesValidation = False

        'Set Max Wait Time value
        prvUpdateMaxWaitTime()

        TeamQTrace.TraceDebug($"{MethodBase.GetCurrentMethod.Name} Exit")

    End Sub

    '* EVENT ManageQueuesForm_ResizeBegin
    Private Sub ManageQueuesForm_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin

        ' Layout of the two input panels is suspended for the whole drag, so they are not
        ' rearranged at every intermediate size. The null checks cover a resize that starts before
        ' the panels exist.
        If Me.TableLayoutPanelCustomInput IsNot Nothing Then
            Me.TableLayoutPanelCustomInput.SuspendLayout()
        End If
        If Me.TableLayoutPanelStandardInput IsNot Nothing Then
            Me.TableLayoutPanelStandardInput.SuspendLayout()
        End If

    End Sub

    '* EVENT ManageQueuesForm_ResizeEnd
    Private Sub ManageQueuesForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

        ' ResumeLayout(True) applies the layout deferred since ResizeBegin in one pass at the
        ' final size that is traced here.
        TeamQTrace.TraceVerbose($"{MethodBase.GetCurrentMethod.Name} Height={Me.Height.ToString} Width={Me.Width.ToString}")

        If Me.TableLayoutPanelCustomInput IsNot Nothing Then
            Me.TableLayoutPanelCustomInput.ResumeLayout(True)

        End If
        If Me.TableLayoutPanelStandardInput IsNot Nothing Then
            Me.TableLayoutPanelStandardInput.ResumeLayout(True)

        End If

    End Sub

#End Region 'Events - Form

#Region "Events - m_QueuesBindingSource"

    '* EVENT m_QueuesBindingSource_AddingNew
    Private Sub m_QueuesBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles m_QueuesBindingSource.AddingNew

        ' Only traces. Leaving e.NewObject unset lets the binding source create the new queue row
        ' in its default way.
        TeamQTrace.TraceVerbose($"{MethodBase.GetCurrentMethod.Name}")

    End Sub

#End Region 'Events - m_QueuesBindingSource

End Class
