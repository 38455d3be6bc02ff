Public Class CallNotesTests

    ' The desktop writes notes with TeamQCallNotes.ToXml and the reports read the same XML back.
    <Fact>
    Public Sub NotesSurviveARoundTripThroughXml()
        Dim owner As Guid = Guid.NewGuid()
        Dim notes As New TeamQCallNotes()
        notes.Notes.Add(New TeamQCallNote("Caller wants a refund", owner, "Admin Agent"))
        notes.Notes.Add(New TeamQCallNote("Call back <after> 5 & ask for Jo"))

        Dim copy As New TeamQCallNotes(notes.ToXml())

        Assert.Equal(2, copy.Notes.Count)
        Assert.Equal("Caller wants a refund", copy.Notes(0).NoteText)
        Assert.Equal(owner, copy.Notes(0).Owner)
        Assert.Equal("Admin Agent", copy.Notes(0).OwnerName)
        Assert.Equal(notes.Notes(0).NoteGuid, copy.Notes(0).NoteGuid)
        Assert.Equal("Call back <after> 5 & ask for Jo", copy.LastNote.NoteText)
        Assert.Equal(notes.Notes(1).Created.ToString("u"), copy.Notes(1).Created.ToString("u"))
    End Sub

    ' Without attributes each loaded note gets a Guid of its own and no owner.
    <Fact>
    Public Sub RemovedAttributesGiveNewGuidsAndNoOwner()
        Dim notes As New TeamQCallNotes()
        notes.Notes.Add(New TeamQCallNote("x", Guid.NewGuid(), "A"))

        Dim copy As New TeamQCallNotes(notes.ToXml(False, True))

        Assert.NotEqual(notes.Notes(0).NoteGuid, copy.Notes(0).NoteGuid)
        Assert.Equal(Guid.Empty, copy.Notes(0).Owner)
    End Sub

    ' Invalid XML throws and leaves the notes that were there.
    <Fact>
    Public Sub InvalidXmlKeepsTheCurrentNotes()
        Dim notes As New TeamQCallNotes()
        notes.Notes.Add(New TeamQCallNote("kept"))
        Assert.ThrowsAny(Of Xml.XmlException)(Sub() notes.LoadXml("<CallNotes><CallNote>"))
        Assert.Equal("kept", notes.LastNote.NoteText)
    End Sub

    ' A line longer than MaxLength is cut to MaxLength in all, "..." included.
    <Fact>
    Public Sub ALongNoteLineIsCutToMaxLength()
        Dim note As New TeamQCallNote("Caller wants a refund for the last two orders")
        Assert.Equal(note.ToLongString().Substring(0, 17) & "...", note.ToLongString(20))
    End Sub
End Class
