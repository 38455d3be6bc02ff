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

    ' Only the queue's row: the editor deletes its lists and speech settings itself.
    Public Shared Function DeleteQueue(c As ProcCall) As Integer
        Return If(c.Exec("DELETE FROM Queues WHERE GUID = ?1", Gd(c, "@QueueGUID")) > 0, 0, 1)
    End Function

    Private Shared ReadOnly SpeechCols As String() = {"CallbackConfirmed", "ConfirmPrompt", "EstimatedWaitTime", "HoldForAgent", "EntryTimeout",
        "InvalidEntry", "PositionInQueue", "TransferIntro", "YouEntered", "YouSelected", "ChoiceTimeout", "InvalidChoice", "NoAgents"}

    ' @QueueGuid carries the speech settings row's GUID.
    Public Shared Function UpdateQueueSpeechSettings(c As ProcCall) As Integer
        Dim cols = SpeechCols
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

    ' -- menu items of a selection input: the menu item points (ActionGuid) at its selection item, unless
    ' ActionGuid names an action list, speech item or input item --
    Private Shared Function SaveSelection(c As ProcCall, actionGuid As Object) As Object
        If actionGuid Is Nothing OrElse c.Scalar("SELECT 1 FROM QueueActionLists WHERE GUID = ?1 UNION SELECT 1 FROM QueueSpeechItems WHERE GUID = ?1 " &
                                                 "UNION SELECT 1 FROM QueueInputItems WHERE GUID = ?1", actionGuid) IsNot Nothing Then Return actionGuid
        c.Exec("INSERT OR REPLACE INTO QueueInputSelectionItems (GUID, Phrase, DisplayTag, Priority) VALUES (?1, ?2, NULLIF(?3, ''), ?4)",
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
    ' TeamQActionList). What an item's ActionGuid names is looked up by table; nested action lists and
    ' inputs go down @ActionListDepth levels and stop at one already on the path --
    Private Shared Function El(name As String, value As Object) As XElement
        If value Is Nothing Then Return Nothing
        If TypeOf value Is Boolean Then value = If(CBool(value), "true", "false")
        Return New XElement(name, value.ToString())
    End Function

    Private Shared Function Wrap(name As String, x As XElement) As XElement
        Return If(x Is Nothing, Nothing, New XElement(name, x))
    End Function

    Private Shared Function Bool(r As DataRow, col As String) As Boolean
        Return F(r, col) IsNot Nothing AndAlso CBool(F(r, col))
    End Function

    ' A stored TeamQGridValue (XML text) as an element.
    Private Shared Function GridElement(v As Object) As XElement
        If v Is Nothing OrElse v.ToString().Trim() = "" Then Return Nothing
        Try
            Return XElement.Parse(v.ToString())
        Catch ex As Xml.XmlException
            Return Nothing
        End Try
    End Function

    Private Shared Function PhraseXml(c As ProcCall, g As Object) As XElement
        Dim p = Row(c, "SELECT * FROM QueuePhraseCatalog WHERE GUID = ?1", g)
        If p Is Nothing Then Return Nothing
        Return New XElement("TeamQPhraseItem", New XAttribute("Guid", p("GUID")), El("PhraseName", F(p, "PhraseName")),
                            El("Description", F(p, "Description")), El("IsSentence", Bool(p, "IsSentence")))
    End Function

    Private Shared Function SpeechXml(c As ProcCall, g As Object) As XElement
        Dim s = Row(c, "SELECT * FROM QueueSpeechItems WHERE GUID = ?1", g)
        If s Is Nothing Then Return Nothing
        Return New XElement("TeamQSpeechItem", New XAttribute("Guid", s("GUID")), PhraseXml(c, F(s, "PhraseGuid")),
                            El("NoDialOver", Bool(s, "NoDialOver")), El("Tag", F(s, "Tag")), El("UseTTS", Bool(s, "UseTTS")))
    End Function

    Private Shared Function SelectionXml(c As ProcCall, g As Object) As XElement
        Dim s = Row(c, "SELECT * FROM QueueInputSelectionItems WHERE GUID = ?1", g)
        If s Is Nothing Then Return Nothing
        Return New XElement("TeamQInputSelectionItem", New XAttribute("Guid", s("GUID")), Wrap("Phrase", PhraseXml(c, F(s, "Phrase"))),
                            Wrap("DisplayTag", GridElement(F(s, "DisplayTag"))), El("Priority", If(F(s, "Priority"), 0)))
    End Function

    ' The action list, speech item or input item that g names (depth = levels left for it).
    Private Shared Function TargetXml(c As ProcCall, g As Object, depth As Integer, path As List(Of String)) As XElement
        If g Is Nothing Then Return Nothing
        Return If(ActionListXml(c, g, depth, path), If(SpeechXml(c, g), InputXml(c, g, depth, path)))
    End Function

    Private Shared Function ActionListXml(c As ProcCall, g As Object, depth As Integer, path As List(Of String)) As XElement
        If g Is Nothing OrElse depth <= 0 OrElse path.Contains(g.ToString()) Then Return Nothing
        Dim list = Row(c, "SELECT * FROM QueueActionLists WHERE GUID = ?1", g)
        If list Is Nothing Then Return Nothing
        Dim inner = path.Append(g.ToString()).ToList()
        Dim items As New XElement("TeamQActionListItems")
        For Each it As DataRow In c.Query("SELECT * FROM QueueActionListItems WHERE ActionListGuid = ?1 ORDER BY ListItem", g).Rows
            items.Add(New XElement("TeamQActionListItem", New XAttribute("Guid", it("GUID")), El("ListItem", If(F(it, "ListItem"), 0)),
                                   El("ActionType", If(F(it, "ActionType"), 0)), El("ActionGuid", If(F(it, "ActionGuid"), Guid.Empty)),
                                   El("ActionParameter", F(it, "ActionParameter")), TargetXml(c, F(it, "ActionGuid"), depth - 1, inner)))
        Next
        Return New XElement("TeamQActionList", New XAttribute("Guid", list("GUID")), El("Name", F(list, "Name")),
                            El("Description", F(list, "Description")), items)
    End Function

    Private Shared Function InputXml(c As ProcCall, g As Object, depth As Integer, path As List(Of String)) As XElement
        If g Is Nothing OrElse depth <= 0 OrElse path.Contains(g.ToString()) Then Return Nothing
        Dim n = Row(c, "SELECT * FROM QueueInputItems WHERE GUID = ?1", g)
        If n Is Nothing Then Return Nothing
        Dim inner = path.Append(g.ToString()).ToList()
        Dim menu As New XElement("TeamQInputMenuItems")
        For Each m As DataRow In c.Query("SELECT * FROM QueueInputMenuItems WHERE InputGuid = ?1 ORDER BY KeyItem", g).Rows
            Dim target = F(m, "ActionGuid")
            menu.Add(New XElement("TeamQInputMenuItem", New XAttribute("Guid", m("GUID")), El("KeyItem", If(F(m, "KeyItem"), 0)),
                                  El("KeyName", F(m, "KeyName")), El("ActionType", If(F(m, "ActionType"), 0)), El("ActionGuid", If(target, Guid.Empty)),
                                  El("ActionParameter", F(m, "ActionParameter")), If(TargetXml(c, target, depth - 1, inner), SelectionXml(c, target))))
        Next
        Return New XElement("TeamQInputItem", New XAttribute("Guid", n("GUID")), El("ItemID", F(n, "ItemID")),
            El("ItemDescription", F(n, "ItemDescription")), El("InputType", F(n, "InputType")), El("InputMode", F(n, "InputMode")),
            El("InputDigitCount", F(n, "InputDigitCount")), Wrap("Prompt", SpeechXml(c, F(n, "Prompt"))),
            Wrap("ConfirmPrompt", SpeechXml(c, F(n, "ConfirmPrompt"))), El("Timeout", F(n, "Timeout")), El("Retries", F(n, "Retries")),
            El("ExitDigit", F(n, "ExitDigit")), El("CancelDigit", F(n, "CancelDigit")), El("ValidationTemplate", F(n, "ValidationTemplate")),
            Wrap("DisplayTag", GridElement(F(n, "DisplayTag"))), Wrap("TimeoutActions", ActionListXml(c, F(n, "TimeoutActions"), depth - 1, inner)),
            Wrap("InvalidActions", ActionListXml(c, F(n, "InvalidActions"), depth - 1, inner)), menu)
    End Function

    Private Shared Function TeamXml(c As ProcCall, name As String, g As Object) As XElement
        Dim t = Row(c, "SELECT * FROM Teams WHERE GUID = ?1", g)
        If t Is Nothing Then Return Nothing
        Return New XElement(name, New XElement("TeamQTeam", New XAttribute("Guid", t("GUID")), El("TeamID", t("TeamID")),
                                                 El("TeamName", F(t, "TeamName")), El("TeamMailbox", F(t, "TeamMailbox"))))
    End Function

    Private Shared Function MusicXml(c As ProcCall, g As Object) As XElement
        Dim m = Row(c, "SELECT * FROM QueueMusicLists WHERE GUID = ?1", g)
        If m Is Nothing Then Return Nothing
        Dim items As New XElement("TeamQMusicListItems")
        For Each it As DataRow In c.Query("SELECT * FROM QueueMusicListItems WHERE MusicListGuid = ?1 ORDER BY ListItem", g).Rows
            items.Add(New XElement("TeamQMusicListItem", New XAttribute("Guid", it("GUID")), El("ListItem", If(F(it, "ListItem"), 0)),
                                   SpeechXml(c, F(it, "SpeechItem"))))
        Next
        Return New XElement("TeamQMusicList", New XAttribute("Guid", m("GUID")), El("MusicListID", F(m, "MusicListID")),
                            El("MusicListName", F(m, "MusicListName")), El("PlayMode", If(F(m, "PlayMode"), 0)),
                            El("FillMode", If(F(m, "FillMode"), 0)), items)
    End Function

    Private Shared Function SpeechSettingsXml(c As ProcCall, queueGuid As Object) As XElement
        Dim s = Row(c, "SELECT * FROM QueueSpeechSettings WHERE QueueGuid = ?1", queueGuid)
        If s Is Nothing Then Return Nothing
        Dim x = New XElement("TeamQSpeechSettings", New XAttribute("Guid", s("GUID")))
        For Each col In SpeechCols
            x.Add(Wrap(col, SpeechXml(c, F(s, col))))
        Next
        Return x
    End Function

    Private Shared Function XmlResult(c As ProcCall, name As String, x As XElement) As Integer
        Dim t As New DataTable()
        t.Columns.Add(name, GetType(XElement))   ' sent as an XML column (read with GetSqlXml)
        If x IsNot Nothing Then t.Rows.Add(x)
        c.Results.Add(t)
        Return 0
    End Function

    Public Shared Function GetActionList(c As ProcCall) As Integer
        Return XmlResult(c, "ActionList", ActionListXml(c, Gd(c, "@ActionListGuid"), Num(c, "@ActionListDepth", 5), New List(Of String)))
    End Function

    Public Shared Function GetQueueSettings(c As ProcCall) As Integer
        Dim q = Row(c, "SELECT * FROM Queues WHERE QueueID = ?1", Str(c, "@QueueID"))
        If q Is Nothing Then Return XmlResult(c, "Queue", Nothing)
        Dim depth = Num(c, "@ActionListDepth", 5), none As New List(Of String)
        Return XmlResult(c, "Queue", New XElement("TeamQQueue", New XAttribute("Guid", q("GUID")), El("QueueID", q("QueueID")),
            El("QueueName", F(q, "QueueName")), TeamXml(c, "PrimaryTeam", F(q, "PrimaryTeam")), El("CallPriority", F(q, "CallPriority")),
            El("PromptInterval", F(q, "PromptInterval")), El("PromptCount", F(q, "PromptCount")),
            Wrap("QueueActionList", ActionListXml(c, F(q, "QueueActionList"), depth, none)),
            Wrap("NoAgentsActionList", ActionListXml(c, F(q, "NoAgentsActionList"), depth, none)),
            Wrap("MaxWaitActionList", ActionListXml(c, F(q, "MaxWaitActionList"), depth, none)), TeamXml(c, "OverflowTeam", F(q, "OverflowTeam")),
            El("OverflowMode", F(q, "OverflowMode")), El("OverflowWaitSeconds", F(q, "OverflowWaitSeconds")),
            El("OverflowCallsWaiting", F(q, "OverflowCallsWaiting")), El("OverflowPriority", F(q, "OverflowPriority")),
            El("TTSEnabled", Bool(q, "TTSEnabled")), El("TTSLanguageID", F(q, "TTSLanguageID")), El("TTSChannelWait", F(q, "TTSChannelWait")),
            El("PromptOnHold", Bool(q, "PromptOnHold")), Wrap("HoldMusicList", MusicXml(c, F(q, "HoldMusicList"))),
            SpeechSettingsXml(c, q("GUID")), El("MaxCallsWaiting", F(q, "MaxCallsWaiting")),
            Wrap("MaxCallsActionList", ActionListXml(c, F(q, "MaxCallsActionList"), depth, none))))
    End Function
End Class
