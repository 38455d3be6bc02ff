#Region "Imports"

Imports System
Imports System.Security
Imports System.Threading
Imports System.Reflection
Imports System.Runtime.InteropServices

Imports BELNETIA.TeamQClient

#End Region 'Imports

Module ClientFormGlobals

#Region "SHQueryUserNotificationState Enum "

    ''' <summary>
    ''' Enumerates the user notification states returned by SHQueryUserNotificationState.
    ''' </summary>
    Public Enum UserNotificationStates
        ''' <summary>
        ''' Values start at 1 to match the native QUERY_USER_NOTIFICATION_STATE values, so they must
        ''' not be renumbered.
        ''' </summary>
        UserNotPresent = 1
        UserBusy = 2
        UserRunningD3DFullScreen = 3
        UserPresentationMode = 4
        UserAcceptsNotifications = 5
        UserQuietTime = 6
        UserRunningStoreApp = 7
    End Enum

#End Region 'SHQueryUserNotificationState Enum 

#Region "Constants used in grids"

    ''' <summary>
    ''' Column heading for call team id.
    ''' </summary>
    Friend Const COL_CALL_TEAM_ID As String = "TeamID"
    ''' <summary>
    ''' Grid column names. Several differ from the matching DATA_COL_ names (AgentStatus versus
    ''' Status, for example), so the two sets are not interchangeable.
    ''' </summary>
    Friend Const COL_CALL_CALLBACK As String = "CallbackNumber"
    Friend Const COL_CALL_IDENTIFICATION As String = "Identification"
    Friend Const COL_CALL_SELECTION As String = "Selection"
    Friend Const COL_CALL_ANI As String = "ANI"
    Friend Const COL_CALL_DNIS As String = "DNIS"
    Friend Const COL_CALL_STATUS As String = "Status"
    Friend Const COL_CALL_STATUS_DURATION As String = "StatusDuration"
    Friend Const COL_CALL_START_TIME As String = "CallStartTime"
    Friend Const COL_CALL_TYPE As String = "CallType"
    Friend Const COL_CALL_DURATION As String = "Duration"
    Friend Const COL_CALL_AGENT_ID As String = "AssignedAgentID"
    Friend Const COL_CALL_AGENT_NAME As String = "AssignedAgentName"
    Friend Const COL_CALL_TRANSFER_TYPE As String = "TransferType"
    Friend Const COL_CALL_DESTINATION As String = "Destination"
    Friend Const COL_CALL_TEAM_NAME As String = "TeamName"
    Friend Const COL_CALL_TEAM_MAILBOX As String = "TeamMailbox"
    Friend Const COL_CALL_USER_0 As String = "UserF0"
    Friend Const COL_CALL_USER_1 As String = "UserF1"
    Friend Const COL_CALL_USER_2 As String = "UserF2"
    Friend Const COL_CALL_USER_3 As String = "UserF3"
    Friend Const COL_CALL_USER_4 As String = "UserF4"
    Friend Const COL_CALL_USER_5 As String = "UserF5"
    Friend Const COL_CALL_USER_6 As String = "UserF6"
    Friend Const COL_CALL_USER_7 As String = "UserF7"
    Friend Const COL_CALL_USER_8 As String = "UserF8"
    Friend Const COL_CALL_USER_9 As String = "UserF9"
    Friend Const COL_CALL_ID As String = "CallID"
    Friend Const COL_CALL_GUID As String = "GUID"
    Friend Const COL_CALL_NOTIFY_THRESHOLD As String = "NotifyThreshold"
    Friend Const COL_CALL_ALLOW_MESSAGE As String = "AllowMessage"
    Friend Const COL_CALL_ALLOW_HOLD As String = "AllowHold"
    Friend Const COL_CALL_ALLOW_REDIRECT As String = "AllowRedirect"
    Friend Const COL_CALL_PRIORITY As String = "Priority"
    Friend Const COL_CALL_NOTES As String = "CallNotes"
    Friend Const COL_CALL_CALLBACK_DELAY As String = "DefaultCallbackDelay"
    Friend Const COL_CALL_REC_MODE As String = "CallRecMode"
    Friend Const COL_CALL_REC_STATUS As String = "CallRecStatus"
    Friend Const COL_NAME_CALL_STATUS As String = COL_CALL_STATUS
    Friend Const COL_NAME_CALL_DURATION As String = COL_CALL_DURATION
    Friend Const COL_NAME_CALL_NOTIFY_THRESHOLD As String = COL_CALL_NOTIFY_THRESHOLD
    Friend Const COL_NAME_AGENT_STATUS_CODE As String = COL_AGENT_STATUS

    Friend Const COL_AGENT_ID As String = "AgentID"
    Friend Const COL_AGENT_NAME As String = "AgentName"
    Friend Const COL_AGENT_PHONE As String = "AgentPhone"
    Friend Const COL_AGENT_STATUS As String = "AgentStatus"
    Friend Const COL_AGENT_DURATION As String = "AgentStatusDuration"
    Friend Const COL_AGENT_STATUS_START As String = "AgentStatusStart"
    Friend Const COL_AGENT_CALL_ID As String = "AgentConnectedCallID"
    Friend Const COL_AGENT_GUID As String = "GUID"
    Friend Const COL_AGENT_BUSY_CODE As String = "BusyCode"
    Friend Const COL_AGENT_BUSY_REASON As String = "BusyReason"
    Friend Const COL_AGENT_ALLOW_IDLE As String = "AllowIdle"
    Friend Const COL_AGENT_ALLOW_PENDING As String = "AllowPending"

    ''' <summary>
    ''' COL_TEAM_ID has the same text as COL_CALL_TEAM_ID, and many tables share "GUID".
    ''' </summary>
    Friend Const COL_TEAM_ID As String = "TeamID"
    Friend Const COL_TEAM_MAILBOX As String = "TeamMailbox" 'NO LONGER BEING USED - ITS PROPERTY OF THE QUEUE
    Friend Const COL_TEAM_NOTIFY_THRESHOLD As String = "NotifyThreshold" 'NO LONGER BEING USED
    Friend Const COL_TEAM_FORCED_THRESHOLD As String = "ForcedThreshold" 'NO LONGER BEING USED
    Friend Const COL_TEAM_WRAPUP_THRESHOLD As String = "WrapupThreshold" 'NO LONGER BEING USED
    Friend Const COL_TEAM_BLEND_CALLBACKS As String = "BlendCallbacks" 'NO LONGER BEING USED

    Friend Const COL_QUEUE_ID As String = "QueueID"
    Friend Const COL_QUEUE_NAME As String = "QueueName"

    Friend Const DATA_COL_AGENT_ID As String = "AgentID"
    Friend Const DATA_COL_AGENT_NAME As String = "AgentName"
    Friend Const DATA_COL_AGENT_STATUS As String = "Status"
    Friend Const DATA_COL_AGENT_STATUS_START As String = "StatusStartTime"
    Friend Const DATA_COL_AGENT_CALL_ID As String = "ConnectedCallID"
    Friend Const DATA_COL_AGENT_GUID As String = "GUID"
    Friend Const DATA_COL_AGENT_BUSY_CODE As String = "BusyCode"
    Friend Const DATA_COL_AGENT_BUSY_REASON As String = "Description"

    Friend Const DATA_COL_TEAM_ID As String = "TeamID"
    Friend Const DATA_COL_TEAM_GUID As String = "GUID"
    Friend Const DATA_COL_TEAM_NAME As String = "TeamName"

    Friend Const DATA_COL_CALL_ID As String = "CallID"
    Friend Const DATA_COL_CALL_STATUS As String = "Status"
    Friend Const DATA_COL_CALL_PRIOR_STATUS As String = "PriorStatus"
    Friend Const DATA_COL_CALL_STATUS_START As String = "StatusStartTime"
    Friend Const DATA_COL_CALL_START_TIME As String = "StartTime"
    Friend Const DATA_COL_CALL_TRANSFER_TYPE As String = "TransferType"
    Friend Const DATA_COL_CALL_NOTIFY_THRESHOLD As String = "NotifyThreshold"
    Friend Const DATA_COL_CALL_FORCED_THRESHOLD As String = "ForcedThreshold"
    Friend Const DATA_COL_CALL_WRAPUP_THRESHOLD As String = "WrapupThreshold"
    Friend Const DATA_COL_CALL_TYPE As String = "CallType"
    Friend Const DATA_COL_CALL_REC_STATUS As String = "CallRecStatus"
    Friend Const DATA_COL_CALL_REC_MODE As String = "CallRecMode"
    Friend Const DATA_COL_CALLBACK As String = "CallbackNumber"
    Friend Const DATA_COL_DNIS As String = "DNIS"
    Friend Const DATA_COL_ANI As String = "ANI"
    Friend Const DATA_COL_PRIORITY As String = "Priority"
    Friend Const DATA_COL_IDENTIFICATION As String = "Identification"
    Friend Const DATA_COL_SELECTION As String = "Selection"

    Friend Const DATA_COL_USER_0 As String = "F0"
    Friend Const DATA_COL_USER_1 As String = "F1"
    Friend Const DATA_COL_USER_2 As String = "F2"
    Friend Const DATA_COL_USER_3 As String = "F3"
    Friend Const DATA_COL_USER_4 As String = "F4"
    Friend Const DATA_COL_USER_5 As String = "F5"
    Friend Const DATA_COL_USER_6 As String = "F6"
    Friend Const DATA_COL_USER_7 As String = "F7"
    Friend Const DATA_COL_USER_8 As String = "F8"
    Friend Const DATA_COL_USER_9 As String = "F9"

    Friend Const DATA_COL_QUEUE_ID As String = "QueueID"
    Friend Const DATA_COL_QUEUE_GUID As String = "GUID"
    Friend Const DATA_COL_QUEUE_NAME As String = "QueueName"

    Friend Const DATA_COL_GUID As String = "GUID"

    Friend Const DATA_COL_TEAMBUSYCODES_BUSYCODE_GUID As String = "BusyCodeGuid"
    Friend Const DATA_COL_TEAMBUSYCODES_TEAM_GUID As String = "TeamGuid"

    Friend Const DATA_COL_BUSYCODES_GUID As String = "GUID"
    Friend Const DATA_COL_BUSYCODES_CODE As String = "Code"
    Friend Const DATA_COL_BUSYCODES_DESCR As String = "Description"
    Friend Const DATA_COL_BUSYCODES_ENABLED As String = "Enabled"

#End Region 'Constants used in grids

#Region "Programmatic Help Locations"

    Public Const HELP_NAMESPACE As String = "TeamQDesktop.chm"

    ''' <summary>
    ''' Help topic IDs are strings grouped by hundreds per menu; the dialog topics are in the 2000
    ''' range.
    ''' </summary>
    Public Const IDH_START_PAGE As String = "1000"
    Public Const IDH_MENU_OVERVIEW As String = "1001"

    Public Const IDH_FILE_CONNECT As String = "1100"
    Public Const IDH_FILE_LOGON As String = "1110"
    Public Const IDH_FILE_LOGOFF As String = "1120"
    Public Const IDH_FILE_SETTINGS As String = "1130"

    Public Const IDH_VIEW_CALL_QUEUE As String = "1200"
    Public Const IDH_VIEW_AGENT_STATUS As String = "1210"
    Public Const IDH_VIEW_ALL_AGENTS As String = "1220"
    Public Const IDH_VIEW_ALL_GROUPS As String = "1230"
    Public Const IDH_VIEW_MEMBERSHIPS As String = "1240"
    Public Const IDH_VIEW_TOOLSTRIP As String = "1250"
    Public Const IDH_VIEW_COLUMNS As String = "1260"

    Public Const IDH_STATUS_NEXTCALL As String = "1300"
    Public Const IDH_STATUS_PAUSE As String = "1310"

    Public Const IDH_CALL_TAKECALL As String = "1400"
    Public Const IDH_CALL_MESSAGE As String = "1410"
    Public Const IDH_CALL_HOLD As String = "1420"
    Public Const IDH_CALL_REDIRECT As String = "1430"
    Public Const IDH_CALL_HANGUP As String = "1440"

    Public Const IDH_MANAGE_AGENTS As String = "1500"
    Public Const IDH_MANAGE_GROUPS As String = "1510"
    Public Const IDH_MANAGE_USERS As String = "1520"
    Public Const IDH_MANAGE_LOGS As String = "1530"
    Public Const IDH_MANAGE_CODES As String = "1540"
    Public Const IDH_MANAGE_QUEUES As String = "1560"
    Public Const IDH_MANAGE_RECORDINGS As String = "1570"

    Public Const IDH_STRIP_OVERVIEW As String = "1600"
    Public Const IDH_STRIP_CONFIGURE As String = "1610"

    Public Const IDH_DLG_EDITUSER As String = "2010" 'dlgEditUser
    Public Const IDH_DLG_LOGON As String = "2020" 'dlgLogon
    Public Const IDH_DLG_PURGECALLLOG As String = "2030" 'dlgPurge - removed
    Public Const IDH_DLG_REDIRECT As String = "2040" 'dlgRedirect - removed
    Public Const IDH_DLG_SETTINGS As String = "2050" 'dlgSettings
    Public Const IDH_DLG_TAKEMESSAGE As String = "2060" 'dlgTakeMessage
    Public Const IDH_DLG_CHANGEPASSWORD As String = "2070" 'dlgUserPassword
    Public Const IDH_DLG_PURGEAGENTLOG As String = "2080" 'frmPurgeAgentSessionLog - removed
    Public Const IDH_DLG_MAKECALL As String = "2090" 'frmMakecall
    Public Const IDH_DLG_PURGEQUEUELOG As String = "2100" 'frmPurgeQueueLog - eliminated
    Public Const IDH_DLG_CALLNOTES As String = "2110" 'dlgCallNotes
#End Region 'Programmatic Help Locations

#Region "Show Enums"

    Public Enum NotifyWindowActionSettings As Integer
        None = 0
        Activate = 1
        Flash = 2
        ActivateUnlessConnected = 3
        FlashUnlessConnected = 4
        Always = Activate
        FlashTaskbar = Flash
        WhenAvailable = ActivateUnlessConnected
        WhenPaused = ActivateUnlessConnected
        FlashWhenAvailable = FlashUnlessConnected
        FlashWhenPaused = FlashUnlessConnected
    End Enum

    Public Enum NotifyPlaySoundSettings As Integer
        PlayNo = 0
        PlayYes = 1
        PlayUnlessConnected = 2
        EverytTime = PlayYes
        WhenAvailable = PlayUnlessConnected
    End Enum

    Public Enum NotifyShowMessageSettings As Integer
        ShowNever = 0
        ShowWhenMinimized = 1
        ShowAlways = 2
        WhenMinimized = ShowWhenMinimized
        Always = ShowAlways
    End Enum

#End Region 'Show Enums

#Region "Structure for comboboxes"
    ''' <summary>
    ''' Structure for storing a string - intger value in a combobox list.
    ''' </summary>
    Friend Structure ComboBoxListItem
        Private m_Name As String
        Private m_ID As Integer

        Public Sub New(ByVal name As String, ByVal id As Integer)
            m_Name = name
            m_ID = id
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

        Public ReadOnly Property Id() As Integer
            Get
                Return m_ID
            End Get
        End Property

        ''' <summary>
        ''' ToString returns the name because ComboBox displays an item's ToString.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return m_Name
        End Function
    End Structure
#End Region 'Structure for comboboxes

    ''' <summary>
    ''' Structure for storing a name - value pair in a combobox list.
    ''' </summary>
    Friend Structure ComboBoxListItem2(Of D, V)
        Private m_Name As D
        Private m_ID As V

        Public Sub New(ByVal name As D, ByVal id As V)
            m_Name = name
            m_ID = id
        End Sub

        Public ReadOnly Property Name() As D
            Get
                Return m_Name
            End Get
        End Property

        Public ReadOnly Property Id() As V
            Get
                Return m_ID
            End Get
        End Property

        Public Overrides Function ToString() As String
            ' m_Name must not be Nothing when D is a reference type, or ToString throws. A
            ' default-constructed instance has Nothing here.
            Return m_Name.ToString
        End Function
    End Structure

#Region "String Helpers"

    ''' <summary>
    ''' Returns only the digits contained in the given string.
    ''' </summary>
    Public Function ToDigits(ByVal str As String) As String
        ' Null, empty or whitespace input returns an empty string rather than throwing.
        If (String.IsNullOrWhiteSpace(str)) Then
            Return String.Empty
        End If
        ' Every character that is not a digit is dropped, so "(555) 123-4567" becomes
        ' "5551234567". \d also matches digits from other scripts.
        Dim nonDigits As New System.Text.RegularExpressions.Regex("[^\d]")
        Return nonDigits.Replace(str, String.Empty)
    End Function

    ''' <summary>
    ''' Splits a data filter into its clauses on " And ", ignoring any " And " inside a quoted value.
    ''' </summary>
    Friend Function SplitFilterClauses(ByVal Filter As String) As List(Of String)
        Return System.Text.RegularExpressions.Regex.Split(Filter, " And (?=(?:[^']*'[^']*')*[^']*$)").ToList
    End Function

#End Region 'String Helpers

#Region "DataGrid Scroll-Bar Helpers"

    ''' <summary>
    ''' Turns double buffering of a DataGridView on or off.
    ''' </summary>
    Public Sub DoubleBuffered(ByVal dgv As DataGridView, ByVal setting As Boolean)
        Dim dgvType As Type = dgv.GetType()
        ' DataGridView.DoubleBuffered is protected, so it can only be set through reflection with
        ' NonPublic.
        Dim bufferProperty As PropertyInfo = dgvType.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        bufferProperty.SetValue(dgv, setting, Nothing)
    End Sub

    ''' <summary>
    ''' FLASHWINDOWINFO Flags
    ''' </summary>
    Public Enum FlashWindowFlags
        [Stop] = &H0 'FLASHW_STOP
        Caption = &H1 'FLASHW_CAPTION
        Tray = &H2 'FLASHW_TRAY
        All = &H3 'FLASHW_ALL
        Timer = &H4 'FLASHW_TIMER
        ''' <summary>
        ''' &amp;HC is Timer (&amp;H4) combined with the stop-on-foreground bit (&amp;H8). All
        ''' (&amp;H3) is Caption or Tray.
        ''' </summary>
        TimerUntilForeground = &HC 'FLASHW_TIMERNOFOREGROUND
        TimerNoForeground = TimerUntilForeground
    End Enum

    Private Declare Function FlashWindowEx Lib "user32" (ByVal pfwi As FLASHWINFO) As Boolean

    ''' <summary>
    ''' Field order and sizes must match the native FLASHWINFO: cbSize, hwnd, dwFlags, uCount,
    ''' dwTimeout. It is a class, so passing it ByVal hands FlashWindowEx a pointer to these fields.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Class FLASHWINFO
        Public Size As Integer
        Public Hwnd As IntPtr
        Public Flags As FlashWindowFlags
        Public Count As Integer
        Public TimeOut As Integer

        ''' <summary>
        ''' A count of 0 with Timer flags keeps flashing until Stop is sent, or with
        ''' TimerUntilForeground until the window comes to the front. A timeout of 0 uses the cursor
        ''' blink rate.
        ''' </summary>
        Public Sub New(ByVal hwnd As IntPtr, ByVal flags As FlashWindowFlags)
            Me.New(hwnd, flags, 0, 0)
        End Sub

        Public Sub New(ByVal hwnd As IntPtr, ByVal flags As FlashWindowFlags, ByVal count As Integer)
            Me.New(hwnd, flags, count, 0)
        End Sub

        Public Sub New(ByVal hwnd As IntPtr, ByVal flags As FlashWindowFlags, ByVal count As Integer, ByVal timeout As Integer)
            With Me
                ' FlashWindowEx reads cbSize to check the structure, so Size must equal the
                ' marshalled size.
                .Size = Marshal.SizeOf(GetType(FLASHWINFO))
                .Hwnd = hwnd
                .Flags = flags
                .Count = count
                .TimeOut = timeout
            End With
        End Sub

    End Class


    Private Declare Function LockWindowUpdate Lib "user32" (ByVal hWndLock As IntPtr) As Boolean

    Sub SuspendUpdates(ByVal control As Control)
        ' Only one window in the system can be locked at a time. Each SuspendUpdates needs a
        ' matching ResumeUpdates, and reading Handle creates the control's handle if it has none
        ' yet.
        LockWindowUpdate(control.Handle)
    End Sub
    Sub ResumeUpdates(ByVal control As Control)
        ' Passing IntPtr.Zero unlocks whichever window is locked, so the control argument is not
        ' used here.
        LockWindowUpdate(IntPtr.Zero)
    End Sub

    Sub FlashWindowIcon(ByVal hwnd As IntPtr, ByVal flags As FlashWindowFlags, ByVal count As Integer, ByVal timeout As Integer)
        Dim flashInfo As New FLASHWINFO(hwnd, flags, count, timeout)
        FlashWindowEx(flashInfo)
    End Sub

#End Region 'DataGrid Scroll-Bar Helpers

#Region "Private Helper Functions"

    ''' <summary>
    ''' Disable everything but numeric keyboard entry.
    ''' </summary>
    Friend Sub NumericTextBoxKeyDownHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        TeamQTrace.TraceDebug([MethodBase].GetCurrentMethod.Name & " Key " & e.KeyCode.ToString())

        Select Case e.KeyCode
            ' Key ranges rely on contiguous key codes, 96-105 for the keypad and 48-57 for the top
            ' row.
            Case Keys.NumPad0 To Keys.NumPad9
                ' Numeric keypad keys are always allowed
            Case Keys.D0 To Keys.D9
                ' Numeric keys
                If (e.Shift) Then
                    ' Supress shift key
                    e.SuppressKeyPress = True
                    e.Handled = True
                End If
            ' Navigation keys fall through with no action, which leaves them allowed.
            Case _
                Keys.Home, _
                Keys.End, _
                Keys.Left, _
                Keys.Right, _
                Keys.Insert

            ' Period, minus and the keypad equivalents are allowed so decimal and negative values
            ' can be typed.
            Case Keys.OemPeriod, Keys.OemMinus, Keys.Subtract, Keys.Decimal
                ' Decimal key
                If (e.Shift) Then
                    ' Supress shift key
                    e.SuppressKeyPress = True
                    e.Handled = True
                End If
            Case Keys.Delete, Keys.Back
                ' Text is set late-bound, so sender must have a writable Text property.
                If (e.Control()) Then
                    ' To clear all digits
                    sender.Text = ""
                    e.SuppressKeyPress = True
                    e.Handled = True
                End If
            Case Keys.X, Keys.C, Keys.V
                ' X, C and V pass only with Ctrl so that cut, copy and paste keep working.
                If (Not e.Control) Then
                    ' Do not allow letters
                    e.SuppressKeyPress = True
                    e.Handled = True
                End If
            ' Everything not listed above is blocked, including other letters and Enter.
            Case Else
                ' Do not allow every thing else
                e.SuppressKeyPress = True
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Mono's DataGridView also commits a new row that the user only moved through, so the
    ''' table's ColumnChanging check never saw its blank key. The manage windows' RowUpdating
    ''' handlers call this first: such a row gets the window's own "cannot be blank" error, as an
    ''' edit would have given it, and is not sent; the save reports it like any failed row.
    ''' </summary>
    Friend Function SkipBlankNewRow(ByVal e As Data.Common.RowUpdatingEventArgs, ByVal keyColumn As String) As Boolean
        If e.Row.RowState <> DataRowState.Added OrElse e.Row(keyColumn).ToString <> "" Then Return False
        e.Row.RowError = keyColumn & " cannot be blank"
        e.Status = UpdateStatus.SkipCurrentRow
        Return True
    End Function

    ''' <summary>
    ''' Mono's grid deletes the selected rows on Delete without raising UserDeletingRow, so a
    ''' window's KeyDown handler calls this first: it runs the window's own UserDeletingRow checks
    ''' on each selected row and unselects a refused row. Windows' grid raises the event itself, so
    ''' there nothing is done here. The current cell is cleared so that Mono's grid does not move it
    ''' onto the new-row placeholder as its row goes, which starts a blank row. Returns True when
    ''' rows were checked. A grid with no checks of its own passes Nothing for userDeletingRow.
    ''' </summary>
    Friend Function CheckRowsDeletedByKey(ByVal grid As DataGridView, ByVal e As KeyEventArgs, ByVal userDeletingRow As DataGridViewRowCancelEventHandler) As Boolean
        If Type.GetType("Mono.Runtime") Is Nothing Then Return False
        Dim rows = grid.SelectedRows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
        If e.KeyCode <> Keys.Delete OrElse Not grid.AllowUserToDeleteRows OrElse rows.Count = 0 Then Return False
        grid.CurrentCell = Nothing
        ' Mono's grid raises no CellClick for a row header, so the windows' row-header branch has
        ' not left the edit-on-enter mode: as the rows go, the grid would open an editor on the row
        ' it moves to, and the next Accept would commit it blank.
        grid.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        For Each row In rows
            Dim deleting As New DataGridViewRowCancelEventArgs(row)
            If userDeletingRow IsNot Nothing Then userDeletingRow(grid, deleting)
            row.Selected = Not deleting.Cancel
        Next
        Return True
    End Function

    ''' <summary>
    ''' True when a row of the binding source other than row already holds value in column, for
    ''' the windows' duplicate checks. The row's own value is no duplicate: Mono's grid writes a
    ''' cell back unchanged when it leaves it.
    ''' </summary>
    Friend Function OtherRowHolds(ByVal source As BindingSource, ByVal column As String, ByVal value As Object, ByVal row As DataRow) As Boolean
        Dim index = source.Find(column, value)
        Return index > -1 AndAlso DirectCast(source(index), DataRowView).Row IsNot row
    End Function

    ''' <summary>
    ''' Mono's grid, as the user enters its new row, removes that row while its cell is current,
    ''' which ends its own new-row state, so it adds a second list row at once: the first is
    ''' committed blank, and the grid keeps its new-row state and a row without data, so the next
    ''' add is lost. A manage window calls this once for each grid it binds to a binding source
    ''' through which users add rows. Under Mono, once the grid has added, the rows it added
    ''' besides the last, and a row it added that the user left untouched (for another row or out
    ''' of the grid), are dropped, the last is committed, the grid's new-row state is ended and its
    ''' rows are built again from the list, with the current cell on that row, which the user then
    ''' fills in. Windows' grid adds one row and cancels it when left untouched, so there nothing is
    ''' done. setButtonStates is the window's routine that works out its buttons from the rows'
    ''' changes and errors.
    ''' </summary>
    Friend Sub KeepOneNewRow(ByVal grid As DataGridView, ByVal setButtonStates As MethodInvoker)
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        Dim source = DirectCast(grid.DataSource, BindingSource)
        Dim added As New List(Of DataRowView)
        Dim fresh As DataRowView = Nothing
        Dim values As Object() = Nothing
        Dim queued As Boolean
        Dim busy As Boolean
        Dim picked As DataRowView = Nothing
        Dim untouched = Function() fresh IsNot Nothing AndAlso fresh.Row.RowState = DataRowState.Added AndAlso fresh.Row.ItemArray.SequenceEqual(values)
        Dim rebuild As Action(Of Boolean) =
            Sub(leaving As Boolean)
                queued = False
                busy = True
                Dim column = If(grid.CurrentCell Is Nothing, 0, grid.CurrentCell.ColumnIndex)
                Dim focused = grid.ContainsFocus
                Dim hasAdded = added.Count > 0
                Dim keep = If(hasAdded, added.Last(), If(picked, If(leaving, Nothing, TryCast(source.Current, DataRowView))))
                Dim drop = added.Take(added.Count - 1).ToList()
                If fresh IsNot keep AndAlso untouched() Then drop.Add(fresh)
                added.Clear()
                ' The added row is committed before the editor goes: where the grid added it alone
                ' (in a window opened with several rows), CancelEdit would drop it and add another.
                source.EndEdit()
                If grid.IsCurrentCellInEditMode Then grid.CancelEdit()
                GetType(DataGridView).GetField("new_row_editing", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(grid, False)
                grid.CurrentCell = Nothing
                drop.ForEach(Sub(r) r.Row.Delete())
                ' Without the new row, the grid's Clear removes every row before they are built.
                Dim allowAdd = grid.AllowUserToAddRows
                grid.AllowUserToAddRows = False
                source.ResetBindings(False)
                grid.AllowUserToAddRows = allowAdd
                Dim index = If(keep Is Nothing, -1, source.IndexOf(keep))
                If index >= 0 Then grid.CurrentCell = grid(column, index)
                If picked IsNot Nothing AndAlso index >= 0 Then grid.Rows(index).Selected = True
                picked = Nothing
                If hasAdded AndAlso index >= 0 Then
                    ' As the added row becomes current, Mono's binding manager writes the window's
                    ' bound controls into it, which runs the window's column checks on a row that
                    ' is not filled in yet.
                    If keep.Row.HasErrors Then
                        keep.Row.ClearErrors()
                        setButtonStates()
                    End If
                    fresh = keep
                    values = keep.Row.ItemArray
                End If
                ' The editor that had the focus is gone, so the grid takes it back for the typing.
                If focused AndAlso Not leaving Then grid.Focus()
                busy = False
            End Sub
        Dim queue = Sub()
                          If queued Then Return
                          queued = True
                          grid.BeginInvoke(rebuild, False)
                      End Sub
        AddHandler source.AddingNew, Sub() queue()
        AddHandler source.ListChanged,
            Sub(sender As Object, e As ListChangedEventArgs)
                If busy OrElse e.ListChangedType <> ListChangedType.ItemAdded OrElse e.NewIndex < 0 OrElse e.NewIndex >= source.Count Then Return
                Dim row = TryCast(source(e.NewIndex), DataRowView)
                If row IsNot Nothing AndAlso row.IsNew AndAlso Not added.Contains(row) Then added.Add(row)
            End Sub
        ' No cell the grid moves to while its rows are built again opens an editor, whose value
        ' it would commit as it moves on.
        AddHandler grid.CellBeginEdit, Sub(sender As Object, e As DataGridViewCellCancelEventArgs) e.Cancel = e.Cancel OrElse busy
        AddHandler source.CurrentChanged,
            Sub()
                If Not busy AndAlso source.Current IsNot fresh AndAlso untouched() Then queue()
            End Sub
        ' A row header click selects its row but leaves Mono's grid on its current row, where Windows'
        ' grid moves to the clicked row and so leaves an added row: an untouched added row is dropped
        ' for the row selected alone, which becomes current and stays selected (for the Delete key).
        AddHandler grid.SelectionChanged,
            Sub()
                Dim rows = grid.SelectedRows.Cast(Of DataGridViewRow)().Where(Function(r) r.Index < source.Count).ToList()
                If busy OrElse queued OrElse rows.Count <> 1 OrElse Not untouched() Then Return
                picked = TryCast(source(rows(0).Index), DataRowView)
                If picked Is fresh Then picked = Nothing Else queue()
            End Sub
        ' Nor does a row header click take the focus from a button, as Windows' grid does (Mono's
        ' grid raises no CellClick for it, so the windows' row-header branch does not run): the
        ' grid takes it, so that the Delete key reaches it.
        AddHandler grid.MouseDown, Sub(sender As Object, e As MouseEventArgs) If grid.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.RowHeader Then grid.Focus()
        ' Leaving the grid, for a button for example, leaves the added row too.
        AddHandler grid.Leave,
            Sub()
                If Not busy AndAlso Not queued AndAlso untouched() Then rebuild(True)
            End Sub
    End Sub

    ''' <summary>
    ''' Mono's grid, when RejectChanges removes the added row its current cell is on, moves the
    ''' cell onto the new-row placeholder, which starts a blank row that the window's reload then
    ''' trips over; with several added rows it moves the cell onto the next one and opens an editor
    ''' there, whose row goes next. A window's Reject calls this for its grids before RejectChanges:
    ''' under Mono their current cells are cleared, as the Delete key's checks do, and again as
    ''' each row goes, and no editor opens until the Reject is done; Windows' grid needs nothing.
    ''' The busy codes and teams windows call it too before they filter their grids anew.
    ''' </summary>
    Friend Sub LeaveRowsBeforeReject(ByVal ParamArray grids As DataGridView())
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        For Each grid In grids
            grid.CurrentCell = Nothing
            Dim source = TryCast(grid.DataSource, BindingSource)
            If source Is Nothing Then Continue For
            Dim noEditor As DataGridViewCellCancelEventHandler = Sub(sender As Object, e As DataGridViewCellCancelEventArgs) e.Cancel = True
            Dim leave As ListChangedEventHandler = Sub(sender As Object, e As ListChangedEventArgs) If e.ListChangedType = ListChangedType.ItemDeleted Then grid.CurrentCell = Nothing
            AddHandler grid.CellBeginEdit, noEditor
            AddHandler source.ListChanged, leave
            grid.BeginInvoke(Sub()
                                 RemoveHandler grid.CellBeginEdit, noEditor
                                 RemoveHandler source.ListChanged, leave
                             End Sub)
        Next
    End Sub

    ''' <summary>
    ''' Mono's grid never marks its current cell dirty: a click on a check box cell ticks it in the
    ''' cell's edit but raises no CurrentCellDirtyStateChanged (IsCurrentCellDirty stays False; its
    ''' NotifyCurrentCellDirty only repaints the cell), so the windows' handlers of that event, which
    ''' turn Accept and Reject on or commit the cell, did not run, and the tick reached the row only
    ''' as the row was left. A window calls this once with its grids that hold check box cells: under
    ''' Mono, a click that ticks such a cell raises the event with the cell marked dirty while the
    ''' handlers run, as Windows' grid does (Mono's grid reads the mark nowhere else, so it is
    ''' cleared after); Accept's EndEdit then commits the tick, and Reject takes it back with the
    ''' other changes. Windows' grid raises the event itself.
    ''' </summary>
    Friend Sub RaiseDirtyOnCheckBoxClick(ByVal ParamArray grids As DataGridView())
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        Dim dirty = GetType(DataGridView).GetField("isCurrentCellDirty", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim raise = GetType(DataGridView).GetMethod("OnCurrentCellDirtyStateChanged", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim clicked As DataGridViewCellEventHandler =
            Sub(sender As Object, e As DataGridViewCellEventArgs)
                Dim grid = DirectCast(sender, DataGridView)
                If Not TypeOf grid.CurrentCell Is DataGridViewCheckBoxCell OrElse Not grid.IsCurrentCellInEditMode Then Return
                dirty.SetValue(grid, True)
                raise.Invoke(grid, {EventArgs.Empty})
                dirty.SetValue(grid, False)
            End Sub
        For Each grid In grids
            AddHandler grid.CellContentClick, clicked
        Next
    End Sub

    ''' <summary>
    ''' Mono's grid writes a cell's value back when its editor is left without an edit, and its
    ''' binding manager writes a window's bound controls back into the current row, so a row counts
    ''' as changed though it holds the values it was loaded with: the status reads changes pending,
    ''' Accept writes the row again and Close asks to save. A window calls this once for each table
    ''' it edits through a grid: under Mono, a changed row whose values all equal its original ones,
    ''' and that has no error, is taken back to unchanged. Windows' grid writes nothing back.
    ''' </summary>
    Friend Sub IgnoreUnchangedEdits(ByVal table As DataTable)
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        AddHandler table.RowChanged,
            Sub(sender As Object, e As DataRowChangeEventArgs)
                If e.Action <> DataRowAction.Change OrElse e.Row.RowState <> DataRowState.Modified OrElse e.Row.HasErrors Then Return
                If table.Columns.Cast(Of DataColumn)().All(Function(c) Equals(e.Row(c, DataRowVersion.Original), e.Row(c))) Then e.Row.AcceptChanges()
            End Sub
    End Sub

    ''' <summary>
    ''' Mono's combo box cell opens its editor on the list's first item instead of the cell's value,
    ''' so a click into the cell and out writes that item over the value. A window calls this once
    ''' for each grid with combo box cells: under Mono the editor is set to the cell's value once it
    ''' is shown. Windows' editor opens on the cell's value itself.
    ''' </summary>
    Friend Sub KeepComboCellValues(ByVal grid As DataGridView)
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        AddHandler grid.EditingControlShowing,
            Sub(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
                Dim combo = TryCast(e.Control, ComboBox)
                Dim value = grid.CurrentCell.Value
                ' The grid sets the editor's text after this event, so the value follows it.
                If combo IsNot Nothing Then grid.BeginInvoke(Sub() If grid.EditingControl Is combo Then combo.SelectedValue = value)
            End Sub
    End Sub

    ''' <summary>
    ''' Mono's combo box cell commits the chosen item's shown name instead of its value, which an
    ''' integer column refuses with a Data Error. A window's DataError handler calls this first:
    ''' under Mono the chosen item's value is stored instead, as Windows' cell does, and True is
    ''' returned, so no error is shown.
    ''' </summary>
    Friend Function StoreComboCellChoice(ByVal grid As DataGridView, ByVal e As DataGridViewDataErrorEventArgs) As Boolean
        Dim combo = TryCast(grid.EditingControl, ComboBox)
        If Type.GetType("Mono.Runtime") Is Nothing OrElse combo Is Nothing OrElse combo.SelectedValue Is Nothing Then Return False
        grid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = combo.SelectedValue
        Return True
    End Function

    ''' <summary>
    ''' DataSet.HasChanges for the manage windows. Mono's grids and bound controls write values
    ''' back unchanged (a cell as the user leaves it, a combo box as its row becomes current, a
    ''' text box its blank over DBNull as the window closes), which marks the row Modified with
    ''' nothing changed, so a window showed changes pending and asked to save them. Under Mono
    ''' such a row counts as no change. Windows' controls write back only what the user changed,
    ''' so there this is HasChanges.
    ''' </summary>
    Friend Function HasChangesMade(ByVal dataSet As DataSet) As Boolean
        If Type.GetType("Mono.Runtime") Is Nothing Then Return dataSet.HasChanges()
        For Each table As DataTable In dataSet.Tables
            Dim columns = table.Columns.Cast(Of DataColumn)()
            If table.Rows.Cast(Of DataRow)().Any(Function(r) r.RowState = DataRowState.Added OrElse r.RowState = DataRowState.Deleted OrElse
                (r.RowState = DataRowState.Modified AndAlso columns.Any(Function(c) Not r(c, DataRowVersion.Original).Equals(r(c)) AndAlso
                    Not (IsDBNull(r(c, DataRowVersion.Original)) AndAlso "".Equals(r(c)))))) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Wrapper around the MessageBoxForm class used to present messages.
    ''' </summary>
    ''' <param name="MessageText">The message.</param>
    ''' <param name="MessageCaption">The caption.</param>
    ''' <param name="MessageButtons">Which buttons to show (default is OK only).</param>
    ''' <param name="MessageIcon">Which icon to show (default is Information).</param>
    ''' <param name="MessagePosition">Where to show the dialog (default is center parent).</param>
    ''' <param name="MessageAllowDisable">Allow the user to disable this (and subsequent) message</param>
    ''' <remarks>Only exposes the more commonly used parts of the MessageBoxForm class.</remarks>
    Friend Function MessageDialog(ByVal MessageText As String, ByVal MessageCaption As String, _
            Optional ByVal MessageButtons As MessageBoxForm.MessageButtonConstants = MessageBoxForm.MessageButtonConstants.OkOnly, _
            Optional ByVal MessageIcon As MessageBoxForm.MessageIconConstants = MessageBoxForm.MessageIconConstants.Information, _
            Optional ByVal MessagePosition As FormStartPosition = Windows.Forms.FormStartPosition.CenterParent, _
            Optional ByVal MessageAllowDisable As Boolean = False _
        ) As DialogResult

        Dim result As DialogResult

        TeamQTrace.TraceDebug([MethodBase].GetCurrentMethod.Name)
        ' MessageText must not be Nothing, because Replace would throw before any dialog is shown.
        TeamQTrace.TraceEvent("Dialog: " & MessageText.Replace(vbCrLf, " "))

        ' Retry/Cancel disables don't make since as Retry usually implies that the condition causing the
        ' problem needs to be addressed by the user between attempts - which is not possible if messages are disabled.
        If (MessageAllowDisable _
                AndAlso MessageButtons = MessageBoxForm.MessageButtonConstants.RetryCancel) Then
            ' Retry implies the user fixes something between attempts, so RetryCancel dialogs can
            ' never be suppressed.
            MessageAllowDisable = False
        End If

        ' If we've disabled this message return OK/YES - callers should handle appropriately adding
        If (MessageAllowDisable _
                AndAlso (";" & My.Settings.DisabledMessages).Contains(";" & MessageCaption & ";")) Then
            TeamQTrace.TraceDebug(String.Format("Dialog '{0}' has been previously disabled.", MessageCaption))
            ' A suppressed dialog returns the affirmative answer, OK for OkOnly/OkCancel and Yes
            ' for YesNo/YesNoCancel. That is the answer the user gave when disabling it.
            Select Case MessageButtons
                Case MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageButtonConstants.OkCancel
                    result = DialogResult.OK
                Case MessageBoxForm.MessageButtonConstants.YesNo, MessageBoxForm.MessageButtonConstants.YesNoCancel
                    result = DialogResult.Yes
                Case MessageBoxForm.MessageButtonConstants.RetryCancel
                    Exit Select
            End Select
        Else
            Using Dialog As MessageBoxForm = New MessageBoxForm()
                ' Populate the dialog screen
                With Dialog
                    .ShowInTaskbar = False
                    .StartPosition = MessagePosition
                    .MessageText = MessageText
                    .MessageIcon = MessageIcon
                    .MessageButtons = MessageButtons
                    .MessageCaption = MessageCaption
                    .MessageAllowDisable = MessageAllowDisable
                End With
                ' Show the dialog
                result = Dialog.ShowDialog
                ' Check if the user wanted to disable this message
                If (Dialog.DisableMessage) Then
                    ' Only apply disable on Yes and Ok
                    If (result = DialogResult.Yes OrElse result = DialogResult.OK) Then
                        ' DisabledMessages is a single setting holding captions each followed by
                        ' ';'. Save persists it, so the choice survives restarts.
                        My.Settings.DisabledMessages += String.Format("{0};", MessageCaption)
                        My.Settings.Save()
                    End If
                End If
            End Using
        End If

        TeamQTrace.TraceDebug([MethodBase].GetCurrentMethod.Name & " Return=" & result.ToString())

        ' Return the result
        Return result

    End Function

    ''' <summary>
    ''' Returns an HRESULT; State is valid only when the result is 0 (S_OK).
    ''' </summary>
    Declare Function SHQueryUserNotificationState Lib "shell32.dll" (ByRef State As UserNotificationStates) As Integer

    ''' <summary>
    ''' Code to adjust the width of the combobox depending on its contents.
    ''' </summary>
    ''' <param name="targetComboBox">Combo Box to be resized.</param>
    ''' <returns>Difference in width between before and after.</returns>
    Friend Function AdjustComboBoxWidth(ByVal targetComboBox As ComboBox) As Integer

        ' Width only grows: starting from the current width means it never shrinks. An empty list
        ' or short items return 0.
        Dim newWidth As Integer = targetComboBox.Width
        Dim tempWidth As Integer
        Dim objLabel As Object

        tempWidth = 0
        For Each objLabel In targetComboBox.Items
            ' The scroll bar width leaves room for the drop-down's scroll bar. With a width of 100
            ' and the longest item measuring 120 plus a 17 pixel bar, the width becomes 137 and 37
            ' is returned.
            tempWidth = TextRenderer.MeasureText(objLabel.ToString(), targetComboBox.Font).Width + SystemInformation.VerticalScrollBarWidth
            If (newWidth < tempWidth) Then
                newWidth = tempWidth
            End If
        Next

        AdjustComboBoxWidth = newWidth - targetComboBox.Width
        targetComboBox.Width = newWidth

    End Function

#End Region 'Private Helper Functions

#Region "Company Name Helper"
    ''' <summary>
    ''' Returns the company display name.
    ''' </summary>
    Friend Function GetCompanyName() As String
        Dim company As String = ""
        Try
            company = CXOem.GetOemCompanyDisplayName
            ' An empty OEM name falls back to the assembly company name. So does any exception
            ' from the lookup.
            If (String.IsNullOrEmpty(company)) Then
                company = My.Application.Info.CompanyName
            End If
        Catch ex As Exception
            TeamQTrace.TraceError("GetCompanyName() Unable to read registry. " & ex.Message)
            company = My.Application.Info.CompanyName
        End Try
        Return company
    End Function
#End Region
#Region "Product Name Helper"
    ''' <summary>
    ''' Returns the short product name.
    ''' </summary>
    Friend Function GetProductName() As String
        Dim prdName As String = ""
        Try
            ' Pull Product name from TeamQ DLL.
            ' If there is none then use built in Product Name
            prdName = TeamQGlobals.GetRegisteredClientProductFullName
            If (String.IsNullOrEmpty(prdName)) Then
                prdName = "TeamQ"
            Else
                ' Having the platform name in the product name string
                ' presents problems when concatenating strings, so
                ' just grab the first portion of the string.
                prdName = prdName.Split(" "c)(0)
            End If
            ' Also reached when the split left an empty first word, not just when the lookup
            ' returned nothing.
            If (String.IsNullOrEmpty(prdName)) Then
                prdName = My.Application.Info.ProductName
            End If
        Catch ex As Exception
            TeamQTrace.TraceError("ProductName() Unable to read registry. " & ex.Message)
            prdName = My.Application.Info.ProductName
        End Try
        Return prdName
    End Function

    Friend Function GetProductFullName() As String
        Dim prdName As String = ""
        Try
            ' Pull Product name from TeamQ DLL.
            ' If there is none then use built in Product Name
            prdName = TeamQGlobals.GetRegisteredClientProductFullName
            ' With no registered name, the full name falls back to the assembly Description rather
            ' than ProductName.
            If (String.IsNullOrEmpty(prdName)) Then
                prdName = My.Application.Info.Description
            End If
        Catch ex As Exception
            TeamQTrace.TraceError("ProductName() Unable to read registry. " & ex.Message)
            prdName = My.Application.Info.ProductName
        End Try
        Return prdName
    End Function

#End Region
#Region "Product Version Helper"
    Friend Function GetProductVersion() As String
        Dim prdVersion As String = ""
        Try
            prdVersion = TeamQGlobals.GetRegisteredClientProductVersion
            If (String.IsNullOrEmpty(prdVersion)) Then
                prdVersion = Diagnostics.FileVersionInfo.GetVersionInfo( _
                                System.Reflection.Assembly.GetExecutingAssembly.Location).FileVersion

            End If
        Catch ex As Exception
            TeamQTrace.TraceError("ProductVersion() Unable to read registry. " & ex.Message)
            prdVersion = Diagnostics.FileVersionInfo.GetVersionInfo( _
                                System.Reflection.Assembly.GetExecutingAssembly.Location).FileVersion
        End Try
        Return prdVersion
    End Function
#End Region

#Region "Platform Name Helper"

    ''' <summary>
    ''' Returns the abbreviated platform display name.
    ''' </summary>
    Friend Function GetPlatformName() As String
        Dim pltName As String = ""
        Try
            ' No fallback applies here: on failure the result is an empty string.
            pltName = CXOem.GetOemPlatformDisplayNameAbbreviated
        Catch ex As Exception
            TeamQTrace.TraceError("ProductName() Unable to read platform display name. " & ex.Message)
        End Try
        Return pltName
    End Function

    Friend Function GetPlatformFullName() As String
        Dim pltName As String = ""
        Try
            pltName = CXOem.GetOemPlatformDisplayName
        Catch ex As Exception
            TeamQTrace.TraceError("ProductName() Unable to read platform display name. " & ex.Message)
        End Try
        Return pltName
    End Function


#End Region

#Region "Semaphore Classes"

    ''' <summary>
    ''' CSemaphoreVerbose uses verbose tracing to expose underlying methods. 
    ''' </summary>
    Friend Class CSemaphoreVerbose
        Private Const CLASS_NAME As String = "CSemaphore"
        Private _sem As CSemaphore

        ''' <summary>
        ''' Open must run before Wait, Release or Close. Until then _sem is Nothing and those calls
        ''' throw NullReferenceException.
        ''' </summary>
        Friend Sub Open(ByVal SemaphoreName As String)
            TeamQTrace.TraceVerbose(CLASS_NAME & "." & [MethodBase].GetCurrentMethod.Name)
            _sem = New CSemaphore
            _sem.Open(SemaphoreName)
        End Sub

        Friend Function Wait(ByVal WaitMilliseconds As Integer) As Boolean
            TeamQTrace.TraceVerbose(CLASS_NAME & "." & [MethodBase].GetCurrentMethod.Name)
            Return _sem.Wait(WaitMilliseconds)
        End Function

        Friend Sub Release()
            TeamQTrace.TraceVerbose(CLASS_NAME & "." & [MethodBase].GetCurrentMethod.Name)
            _sem.Release()
        End Sub

        Friend Sub Close()
            TeamQTrace.TraceVerbose(CLASS_NAME & "." & [MethodBase].GetCurrentMethod.Name)
            _sem.Close()
        End Sub

    End Class
#End Region 'Semaphore Classes

#Region "Link Handlers"

    ''' <summary>
    ''' Handle documentlink clicks by starting the linked document or program.
    ''' </summary>
    Friend Sub LinkToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        TeamQTrace.TraceDebug([MethodBase].GetCurrentMethod.Name)

        ' This cast is outside the Try: a sender other than a ToolStripMenuItem throws to the
        ' caller. A Tag of the wrong type is caught below and shown as a link error.
        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        If (menuItem.Tag IsNot Nothing) Then
            Try

                Dim documentLink As TeamQGridValueLink = CType(menuItem.Tag, TeamQGridValueLink)
                TeamQTrace.TraceVerbose([MethodBase].GetCurrentMethod.Name _
                    & " Link = '" & documentLink.FileName & "' (Args='" & documentLink.Arguments & "')")

                ' Using disposes only the Process object; the started program keeps running.
                Using LinkProcess As New Process
                    With LinkProcess
                        .StartInfo.FileName = documentLink.FileName
                        .StartInfo.Arguments = documentLink.Arguments
                    End With
                    ' Start returns False when the request was handed to an already running
                    ' process. That is why both outcomes are traced as success.
                    If (LinkProcess.Start()) Then
                        TeamQTrace.TraceVerbose([MethodBase].GetCurrentMethod.Name _
                            & " Started process " & LinkProcess.ProcessName & "(" & LinkProcess.Id.ToString & ")")
                    Else
                        TeamQTrace.TraceVerbose([MethodBase].GetCurrentMethod.Name & " Used existing process")
                    End If
                End Using

            Catch ex As Exception
                TeamQTrace.TraceError([MethodBase].GetCurrentMethod.Name & " " & ex.Message)
                MessageBox.Show(String.Format("Unable to execute link. {0}.", ex.Message), "Link Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If 'If (menuItem.Tag IsNot Nothing) Then
    End Sub 'LinkToolStripMenuItem_Click

#End Region 'Link Handlers

End Module
