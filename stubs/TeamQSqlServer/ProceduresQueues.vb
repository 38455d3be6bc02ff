' Stand-in of the TeamQ SQL Server for this machine: the queue editor's procedures (Manage Queues window)
' and the queue configuration the script API reads as XML (GetQueueSettings, GetActionList).
Partial Public Class Procedures

    Private Shared Function QueueArgs(c As ProcCall) As Object()
        Return {Gd(c, "@QueueGUID"), Str(c, "@QueueID"), Str(c, "@QueueName"), Gd(c, "@PrimaryTeam"), Num(c, "@CallPriority"),
                Num(c, "@PromptInterval"), Num(c, "@PromptCount"), Gd(c, "@QueueActionList"), Gd(c, "@NoAgentsActionList"),
                Gd(c, "@MaxWaitActionList"), Gd(c, "@OverflowTeam"), Num(c, "@OverflowMode"), Num(c, "@OverflowWaitSeconds"),
                Num(c, "@OverflowCallsWaiting"), V(c, "@OverflowPriority"), Num(c, "@TTSEnabled"), Num(c, "@TTSLanguageID"),
                Num(c, "@TTSChannelWait"), Gd(c, "@HoldMusicList"), Num(c, "@PromptOnHold"), Num(c, "@MaxCallsWaiting"),
                Gd(c, "@MaxCallsActionList")}
    End Function

    Private Const QueueCols As String = "GUID, QueueID, QueueName, PrimaryTeam, CallPriority, PromptInterval, PromptCount, QueueActionList, " &
        "NoAgentsActionList, MaxWaitActionList, OverflowTeam, OverflowMode, OverflowWaitSeconds, OverflowCallsWaiting, OverflowPriority, " &
        "TTSEnabled, TTSLanguageID, TTSChannelWait, HoldMusicList, PromptOnHold, MaxCallsWaiting, MaxCallsActionList"

    Public Shared Function CreateQueue(c As ProcCall) As Integer
        c.Exec("INSERT INTO Queues (" & QueueCols & ") VALUES (" & Marks(22, 1) & ")", QueueArgs(c))
        Return 0
    End Function

    Public Shared Function UpdateQueue(c As ProcCall) As Integer
        Dim sets = String.Join(", ", QueueCols.Split(","c).Skip(1).Select(Function(col, i) col.Trim() & " = ?" & (i + 2)))
        Return If(c.Exec("UPDATE Queues SET " & sets & " WHERE GUID = ?1", QueueArgs(c)) > 0, 0, 1)
    End Function

    Public Shared Function DeleteQueue(c As ProcCall) As Integer
        c.Exec("DELETE FROM QueueSpeechSettings WHERE QueueGuid = ?1", Gd(c, "@QueueGUID"))
        Return If(c.Exec("DELETE FROM Queues WHERE GUID = ?1", Gd(c, "@QueueGUID")) > 0, 0, 1)
    End Function

    ' @QueueGuid carries the speech settings row's GUID.
    Public Shared Function UpdateQueueSpeechSettings(c As ProcCall) As Integer
        Dim cols = {"CallbackConfirmed", "ConfirmPrompt", "EstimatedWaitTime", "HoldForAgent", "EntryTimeout", "InvalidEntry",
                    "PositionInQueue", "TransferIntro", "YouEntered", "YouSelected", "ChoiceTimeout", "InvalidChoice", "NoAgents"}
        Dim args As New List(Of Object) From {Gd(c, "@QueueGuid")}
        args.AddRange(cols.Select(Function(col) Gd(c, "@" & col)))
        Dim sets = String.Join(", ", cols.Select(Function(col, i) col & " = ?" & (i + 2)))
        Return If(c.Exec("UPDATE QueueSpeechSettings SET " & sets & " WHERE GUID = ?1 OR QueueGuid = ?1", args.ToArray()) > 0, 0, 1)
    End Function

    ' -- speech items --
    Public Shared Function CreateSpeechItem(c As ProcCall) As Integer
        c.Exec("INSERT INTO QueueSpeechItems (GUID, PhraseGuid, NoDialOver, UseTTS, Tag) VALUES (?1, ?2, ?3, ?4, ?5)",
               Gd(c, "@ItemGuid"), Gd(c, "@PhraseGuid"), Num(c, "@NoDialOver") <> 0, Num(c, "@UseTTS") <> 0, Str(c, "@Tag"))
        Return 0
    End Function

    Public Shared Function UpdateSpeechItem(c As ProcCall) As Integer
        Return If(c.Exec("UPDATE QueueSpeechItems SET PhraseGuid = ?2, NoDialOver = ?3, UseTTS = ?4, Tag = ?5 WHERE GUID = ?1",
                         Gd(c, "@ItemGuid"), Gd(c, "@PhraseGuid"), Num(c, "@NoDialOver") <> 0, Num(c, "@UseTTS") <> 0, Str(c, "@Tag")) > 0, 0, 1)
    End Function

    Public Shared Function DeleteSpeechItem(c As ProcCall) As Integer
        Return If(c.Exec("DELETE FROM QueueSpeechItems WHERE GUID = ?1", Gd(c, "@ItemGuid")) > 0, 0, 1)
    End Function

    ' -- music list items: each one plays through a speech item of its own --
    Public Shared Function CreateMusicListItem(c As ProcCall) As Integer
        Dim speech = Guid.NewGuid()
        c.Exec("INSERT INTO QueueSpeechItems (GUID, PhraseGuid, NoDialOver, UseTTS) VALUES (?1, ?2, ?3, ?4)",
               speech, Gd(c, "@PhraseGuid"), Num(c, "@NoDialOver") <> 0, Num(c, "@UseTTS") <> 0)
        c.Exec("INSERT INTO QueueMusicListItems (GUID, MusicListGuid, ListItem, SpeechItem) VALUES (?1, ?2, ?3, ?4)",
               Gd(c, "@ItemGuid"), Gd(c, "@MusicListGuid"), Num(c, "@ListItem"), speech)
        Return 0
    End Function

    Public Shared Function UpdateMusicListItem(c As ProcCall) As Integer
        Dim item = Row(c, "SELECT * FROM QueueMusicListItems WHERE GUID = ?1", Gd(c, "@ItemGuid"))
        If item Is Nothing Then Return 1
        Dim speech = F(item, "SpeechItem")
        If speech Is Nothing OrElse c.Scalar("SELECT GUID FROM QueueSpeechItems WHERE GUID = ?1", speech) Is Nothing Then
            speech = Guid.NewGuid()
            c.Exec("INSERT INTO QueueSpeechItems (GUID) VALUES (?1)", speech)
        End If
        c.Exec("UPDATE QueueSpeechItems SET PhraseGuid = ?2, NoDialOver = ?3, UseTTS = ?4 WHERE GUID = ?1",
               speech, Gd(c, "@PhraseGuid"), Num(c, "@NoDialOver") <> 0, Num(c, "@UseTTS") <> 0)
        c.Exec("UPDATE QueueMusicListItems SET MusicListGuid = ?2, ListItem = ?3, SpeechItem = ?4 WHERE GUID = ?1",
               item("GUID"), Gd(c, "@MusicListGuid"), Num(c, "@ListItem"), speech)
        Return 0
    End Function

    Public Shared Function DeleteMusicListItem(c As ProcCall) As Integer
        c.Exec("DELETE FROM QueueSpeechItems WHERE GUID = (SELECT SpeechItem FROM QueueMusicListItems WHERE GUID = ?1)", Gd(c, "@ItemGuid"))
        Return If(c.Exec("DELETE FROM QueueMusicListItems WHERE GUID = ?1", Gd(c, "@ItemGuid")) > 0, 0, 1)
    End Function

    ' -- menu items of a selection input: the menu item points (ActionGuid) at its selection item --
    Private Shared Function SaveSelection(c As ProcCall, actionGuid As Object) As Object
        If Num(c, "@ActionType") <> 11 Then Return actionGuid   ' TeamQActionTypes.SetSelection
        If actionGuid Is Nothing Then actionGuid = Guid.NewGuid()
        c.Exec("INSERT OR REPLACE INTO QueueInputSelectionItems (GUID, Phrase, DisplayTag, Priority) VALUES (?1, ?2, ?3, ?4)",
               actionGuid, Gd(c, "@Phrase"), Str(c, "@DisplayTag"), Num(c, "@Priority"))
        Return actionGuid
    End Function

    Public Shared Function CreateMenuSelectionItem(c As ProcCall) As Integer
        Dim action = SaveSelection(c, Gd(c, "@ActionGuid"))
        c.Exec("INSERT INTO QueueInputMenuItems (GUID, InputGuid, KeyItem, KeyName, ActionType, ActionGuid, ActionParameter) " &
               "VALUES (?1, ?2, ?3, ?4, ?5, ?6, ?7)", Gd(c, "@ItemGuid"), Gd(c, "@InputGuid"), Num(c, "@KeyItem"), Str(c, "@KeyName"),
               Num(c, "@ActionType"), action, Str(c, "@ActionParameter"))
        Return 0
    End Function

    Public Shared Function UpdateMenuSelectionItem(c As ProcCall) As Integer
        Dim action = SaveSelection(c, Gd(c, "@ActionGuid"))
        Return If(c.Exec("UPDATE QueueInputMenuItems SET ActionType = ?2, ActionGuid = ?3, ActionParameter = ?4 WHERE GUID = ?1",
                         Gd(c, "@ItemGuid"), Num(c, "@ActionType"), action, Str(c, "@ActionParameter")) > 0, 0, 1)
    End Function

    ' -- configuration XML for the script API (the library's XmlSerializer shapes of TeamQQueue and
    ' TeamQActionList); nested action lists follow down to @ActionListDepth levels --
    Private Shared Function El(name As String, value As Object) As XElement
        If value Is Nothing Then Return Nothing
        If TypeOf value Is Boolean Then value = If(CBool(value), "true", "false")
        Return New XElement(name, value.ToString())
    End Function

    Private Shared Function ActionListXml(c As ProcCall, g As Object, depth As Integer) As XElement
        Dim list = Row(c, "SELECT * FROM QueueActionLists WHERE GUID = ?1", g)
        If list Is Nothing OrElse depth <= 0 Then Return Nothing
        Dim items As New XElement("TeamQActionListItems")
        For Each it As DataRow In c.Query("SELECT * FROM QueueActionListItems WHERE ActionListGuid = ?1 ORDER BY ListItem", g).Rows
            Dim x = New XElement("TeamQActionListItem", New XAttribute("Guid", it("GUID")), El("ListItem", F(it, "ListItem")),
                                 El("ActionType", If(F(it, "ActionType"), 0)), El("ActionGuid", If(F(it, "ActionGuid"), Guid.Empty)),
                                 El("ActionParameter", F(it, "ActionParameter")))
            If CInt(If(F(it, "ActionType"), 0)) = 1 Then x.Add(ActionListXml(c, F(it, "ActionGuid"), depth - 1))
            items.Add(x)
        Next
        Return New XElement("TeamQActionList", New XAttribute("Guid", list("GUID")), El("Name", F(list, "Name")),
                            El("Description", F(list, "Description")), items)
    End Function

    Private Shared Function TeamXml(c As ProcCall, name As String, g As Object) As XElement
        Dim t = Row(c, "SELECT * FROM Teams WHERE GUID = ?1", g)
        If t Is Nothing Then Return Nothing
        Return New XElement(name, New XElement("TeamQTeam", New XAttribute("Guid", t("GUID")), El("TeamID", t("TeamID")),
                                                 El("TeamName", F(t, "TeamName")), El("TeamMailbox", F(t, "TeamMailbox"))))
    End Function

    Private Shared Function ListXml(c As ProcCall, name As String, g As Object, depth As Integer) As XElement
        Dim x = ActionListXml(c, g, depth)
        Return If(x Is Nothing, Nothing, New XElement(name, x))
    End Function

    Public Shared Function GetActionList(c As ProcCall) As Integer
        Dim x = ActionListXml(c, Gd(c, "@ActionListGuid"), Num(c, "@ActionListDepth", 5))
        Dim t As New DataTable()
        t.Columns.Add("ActionList", GetType(String))
        If x IsNot Nothing Then t.Rows.Add(x.ToString(SaveOptions.DisableFormatting))
        c.Results.Add(t)
        Return 0
    End Function

    Public Shared Function GetQueueSettings(c As ProcCall) As Integer
        Dim q = Row(c, "SELECT * FROM Queues WHERE QueueID = ?1", Str(c, "@QueueID"))
        Dim depth = Num(c, "@ActionListDepth", 5)
        Dim t As New DataTable()
        t.Columns.Add("Queue", GetType(String))
        If q IsNot Nothing Then
            Dim music = Row(c, "SELECT * FROM QueueMusicLists WHERE GUID = ?1", F(q, "HoldMusicList"))
            Dim x = New XElement("TeamQQueue", New XAttribute("Guid", q("GUID")), El("QueueID", q("QueueID")), El("QueueName", F(q, "QueueName")),
                TeamXml(c, "PrimaryTeam", F(q, "PrimaryTeam")), El("CallPriority", F(q, "CallPriority")),
                El("PromptInterval", F(q, "PromptInterval")), El("PromptCount", F(q, "PromptCount")),
                ListXml(c, "QueueActionList", F(q, "QueueActionList"), depth), ListXml(c, "NoAgentsActionList", F(q, "NoAgentsActionList"), depth),
                ListXml(c, "MaxWaitActionList", F(q, "MaxWaitActionList"), depth), TeamXml(c, "OverflowTeam", F(q, "OverflowTeam")),
                El("OverflowMode", F(q, "OverflowMode")), El("OverflowWaitSeconds", F(q, "OverflowWaitSeconds")),
                El("OverflowCallsWaiting", F(q, "OverflowCallsWaiting")), El("OverflowPriority", F(q, "OverflowPriority")),
                El("TTSEnabled", CInt(If(F(q, "TTSEnabled"), 0)) <> 0), El("TTSLanguageID", F(q, "TTSLanguageID")),
                El("TTSChannelWait", F(q, "TTSChannelWait")), El("PromptOnHold", CInt(If(F(q, "PromptOnHold"), 0)) <> 0),
                If(music Is Nothing, Nothing, New XElement("HoldMusicList", New XElement("TeamQMusicList", New XAttribute("Guid", music("GUID")),
                    El("MusicListID", F(music, "MusicListID")), El("MusicListName", F(music, "MusicListName")),
                    El("PlayMode", If(F(music, "PlayMode"), 0)), El("FillMode", If(F(music, "FillMode"), 0))))),
                El("MaxCallsWaiting", F(q, "MaxCallsWaiting")), ListXml(c, "MaxCallsActionList", F(q, "MaxCallsActionList"), depth))
            t.Rows.Add(x.ToString(SaveOptions.DisableFormatting))
        End If
        c.Results.Add(t)
        Return 0
    End Function
End Class
