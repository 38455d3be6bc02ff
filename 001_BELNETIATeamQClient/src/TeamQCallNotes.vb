Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Xml
Imports System.Globalization
Imports System.Xml.Linq

''' <summary>
''' Represents a note added to a CallRecord.
''' </summary>
Public Class TeamQCallNote
    ''' <summary>
    ''' Used by ToLongString when no format is given: a 12-hour time with AM/PM and no date,
    ''' such as "02:05 PM".
    ''' </summary>
    Private Const DEFAULT_DATETIME_FORMAT As String = "hh:mm tt"

    ''' <summary>
    ''' Nothing here is Guid.Empty, and for the DateTime field DateTime.MinValue; ToXml treats
    ''' those values as unset and leaves them out.
    ''' </summary>
    Private _noteGuid As Guid = Nothing
    Private _noteDateTime As DateTime = Nothing
    Private _noteOwner As Guid = Nothing
    Private _noteOwnerName As String = Nothing
    Private _noteText As String = Nothing

    ''' <summary>
    ''' The Guid of this note.
    ''' </summary>
    ''' <value>A Guid.</value>
    ''' <returns>A Guid.</returns>
    ''' <remarks></remarks>
    <Xml.Serialization.XmlAttribute("Guid")>
    Public Overridable Property NoteGuid As Guid
        Get
            Return _noteGuid
        End Get
        Set(value As Guid)
            _noteGuid = value
        End Set
    End Property

    ''' <summary>
    ''' The DateTime the note was added, in UTC.
    ''' </summary>
    ''' <value>A DateTime in UTC.</value>
    ''' <returns>A DateTime in UTC.</returns>
    ''' <remarks></remarks>
    Public Property Created As DateTime
        Get
            Return _noteDateTime
        End Get
        Set(value As DateTime)
            _noteDateTime = value
        End Set
    End Property

    ''' <summary>
    ''' The Guid of the owner of the note.
    ''' </summary>
    ''' <value>A Guid.</value>
    ''' <returns>A Guid.</returns>
    ''' <remarks></remarks>
    <Xml.Serialization.XmlAttribute("Owner")>
    Public Property Owner As Guid
        Get
            Return _noteOwner
        End Get
        Set(value As Guid)
            _noteOwner = value
        End Set
    End Property

    ''' <summary>
    ''' The name of the owner of the note.
    ''' </summary>
    ''' <value>A String.</value>
    ''' <returns>A String.</returns>
    ''' <remarks></remarks>
    Public Property OwnerName As String
        Get
            Return _noteOwnerName
        End Get
        Set(value As String)
            _noteOwnerName = value
        End Set
    End Property

    ''' <summary>
    ''' The text of the note.
    ''' </summary>
    ''' <value>A String.</value>
    ''' <returns>A String.</returns>
    ''' <remarks></remarks>
    Public Property NoteText As String
        Get
            Return _noteText
        End Get
        Set(value As String)
            _noteText = value
        End Set
    End Property

    ''' <summary>
    ''' Serializes the CallNote to an Xml string, with or without formatting.
    ''' </summary>
    ''' <param name="enableFormatting">A value indicating if the Xml string will be indented, with each element, including the root, starting on a new line.</param>
    ''' <returns>A String.</returns>
    ''' <remarks></remarks>
    Public Function ToXml(Optional enableFormatting As Boolean = False) As String
        Dim root As XElement
        Dim noteXml As XElement

        ' The empty namespace, so every element name is written without a namespace.
        Dim nsPrefix As XNamespace = XNamespace.Get("")

        Dim nCallNote As XName = nsPrefix.GetName("CallNote")
        Dim nOwnerName As XName = nsPrefix.GetName("OwnerName")
        Dim nCreated As XName = nsPrefix.GetName("Created")
        Dim nNoteText As XName = nsPrefix.GetName("NoteText")

        noteXml = New XElement(nCallNote)
        ' Adding an empty string makes the element non-empty, so a note with no fields is
        ' written as an open and close tag pair rather than a self-closing tag.
        noteXml.Add("")
        root = noteXml

        ' Guid.Empty on either Guid leaves its attribute out; LoadXml then keeps the Guid its
        ' new note generated, and Owner stays Guid.Empty.
        If _noteGuid <> Nothing Then
            root.SetAttributeValue("Guid", _noteGuid.ToString())
        End If
        If _noteOwner <> Nothing Then
            root.SetAttributeValue("Owner", _noteOwner.ToString())
        End If
        ' Nothing leaves the element out, while an empty string writes an empty element;
        ' LoadXml reads both as String.Empty, so Nothing does not survive a round trip.
        If _noteOwnerName IsNot Nothing Then
            If _noteOwnerName.Length > 0 Then
                root.Add(
                    New XElement(nOwnerName, _noteOwnerName)
                )
            Else
                root.Add(
                    New XElement(nOwnerName)
                )
            End If
        End If
        ' DateTime.MinValue leaves Created out. The "u" format is "yyyy-MM-dd HH:mm:ssZ" and
        ' appends Z without converting, so the field must already hold UTC.
        If _noteDateTime <> Nothing Then
            root.Add(
                New XElement(nCreated, _noteDateTime.ToString("u"))
            )
        End If
        ' Same rule as OwnerName: Nothing leaves the element out, an empty string writes it
        ' empty.
        If _noteText IsNot Nothing Then
            If _noteText.Length > 0 Then
                root.Add(
                    New XElement(nNoteText, _noteText)
                )
            Else
                root.Add(
                    New XElement(nNoteText)
                )
            End If
        End If

        If enableFormatting Then
            Return root.ToString(SaveOptions.None)
        Else
            Return root.ToString(SaveOptions.DisableFormatting)
        End If
    End Function

    ''' <summary>
    ''' Converts the CallNote to a long String.
    ''' </summary>
    ''' <param name="MaxLength">The maximum size of the String.</param>
    ''' <returns>A String.</returns>
    ''' <remarks></remarks>
    Public Function ToLongString(Optional MaxLength As Integer = 0, Optional DateTimeFormat As String = "") As String
        ' Nothing or empty falls back to the default; any other value is used as a DateTime
        ' format string.
        If String.IsNullOrEmpty(DateTimeFormat) Then
            DateTimeFormat = DEFAULT_DATETIME_FORMAT
        End If

        ' Zero means no limit. A longer line keeps MaxLength - 3 characters and adds "...", so
        ' it ends up MaxLength long: with MaxLength 10, a 20-character line becomes 7
        ' characters plus "...", 10 in all. A MaxLength of 3 or less simply cuts the line.
        ' A negative MaxLength makes Substring throw.
        If MaxLength <> 0 Then
            Dim tempString As String
            ' ToLocalTime treats the stored value as UTC, as the constructors and LoadXml set
            ' it, and shows it in the machine's time zone.
            tempString = String.Format("{0} - {1}", _noteDateTime.ToLocalTime().ToString(DateTimeFormat), _noteText)
            If tempString.Length > MaxLength Then
                If MaxLength <= 3 Then Return tempString.Substring(0, MaxLength)
                Return tempString.Substring(0, MaxLength - 3) & "..."
            Else
                Return tempString
            End If
        Else
            Return String.Format("{0} - {1}", _noteDateTime.ToLocalTime().ToString(DateTimeFormat), _noteText)
        End If
    End Function

    ''' <summary>
    ''' Converts the CallNote to a String.
    ''' </summary>
    ''' <returns>A String.</returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        ' Only the text, without time or owner; may be Nothing.
        Return _noteText
    End Function

    ''' <summary>
    ''' Defines an implicit conversion from a String to a CallNote.
    ''' </summary>
    ''' <param name="value">The string value to be converted.</param>
    ''' <remarks></remarks>
    Public Shared Widening Operator CType(value As String) As TeamQCallNote
        ' Each conversion creates a new note with a fresh Guid and the current UTC time.
        Return New TeamQCallNote(value)
    End Operator

    ''' <summary>
    ''' Defines an implicit conversion from a CallNote to a String.
    ''' </summary>
    ''' <param name="value">The CallNote to be converted.</param>
    ''' <remarks></remarks>
    Public Shared Widening Operator CType(value As TeamQCallNote) As String
        ' Passing Nothing throws NullReferenceException rather than returning Nothing.
        Return value._noteText
    End Operator

    ''' <summary>
    ''' Creates a new CallNote.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Every note, including those built by LoadXml and the string conversion, starts with
        ' a new Guid and the current time in UTC.
        Me._noteGuid = Guid.NewGuid
        Me._noteDateTime = Now.ToUniversalTime()
    End Sub

    ''' <summary>
    ''' Creates a new CallNote.
    ''' </summary>
    ''' <param name="NoteText">The text of the CallNote.</param>
    ''' <remarks></remarks>
    Public Sub New(NoteText As String)
        Me.New()
        Me._noteText = NoteText
    End Sub

    ''' <summary>
    ''' Creates a new CallNote.
    ''' </summary>
    ''' <param name="NoteText">The text of the CallNote.</param>
    ''' <param name="Owner">The Guid of the user adding the CallNote.</param>
    ''' <remarks></remarks>
    Public Sub New(NoteText As String, Owner As Guid)
        Me.New()
        Me._noteText = NoteText
        Me._noteOwner = Owner
    End Sub

    ''' <summary>
    ''' Creates a new CallNote.
    ''' </summary>
    ''' <param name="NoteText">The text of the CallNote.</param>
    ''' <param name="Owner">The Guid of the user adding the CallNote.</param>
    ''' <param name="OwnerName">The name of the user adding the CallNote.</param>
    ''' <remarks></remarks>
    Public Sub New(NoteText As String, Owner As Guid, OwnerName As String)
        Me.New()
        Me._noteText = NoteText
        Me._noteOwner = Owner
        Me._noteOwnerName = OwnerName
    End Sub

End Class

''' <summary>
''' Represents the collection of notes added to a call.
''' </summary>
Public Class TeamQCallNotes
    Implements IDisposable

    ''' <summary>
    ''' Becomes Nothing after Dispose or when Notes is set to Nothing; members that read it then
    ''' throw NullReferenceException.
    ''' </summary>
    Private _notes As List(Of TeamQCallNote)

    Public ReadOnly Property LastNote As TeamQCallNote
        Get
            ' Nothing when there are no notes, rather than throwing.
            If _notes.Count = 0 Then Return Nothing
            Return _notes(_notes.Count - 1)
        End Get
    End Property

    ''' <summary>
    ''' A List(Of TeamQCallNote) object representing the CallNotes.
    ''' </summary>
    ''' <value>A List(Of TeamQCallNote) object.</value>
    ''' <returns>A List(Of TeamQCallNote) object.</returns>
    ''' <remarks></remarks>
    <Xml.Serialization.XmlArrayItem("CallNote")>
    <Xml.Serialization.XmlArray("Notes")>
    Public Property Notes As List(Of TeamQCallNote)
        Get
            ' Returns the live list, so changes made through it change this collection and its
            ' XML.
            Return _notes
        End Get
        Set(value As List(Of TeamQCallNote))
            _notes = value
        End Set
    End Property

    ''' <summary>
    ''' Serializes the Notes to an Xml string.
    ''' </summary>
    ''' <returns>A String.</returns>
    ''' <remarks></remarks>
    Public Function ToXml() As String
        Return ToXml(False, False)
    End Function

    ''' <summary>
    ''' Serializes the Notes to an Xml string.
    ''' </summary>
    ''' <param name="enableFormatting">A value indicating if the Xml string will be indented, with each element, including the root, starting on a new line.</param>
    ''' <returns>A String.</returns>
    ''' <remarks></remarks>
    Public Function ToXml(enableFormatting As Boolean) As String
        Return ToXml(enableFormatting, False)
    End Function

    ''' <summary>
    ''' Serializes the Notes to an Xml string.
    ''' </summary>
    ''' <param name="enableFormatting">A value indicating if the Xml string will be indented, with each element, including the root, starting on a new line.</param>
    ''' <param name="removeAttributes">A value indicating if attributes should be removed.</param>
    ''' <returns>A String.</returns>
    ''' <remarks></remarks>
    Public Function ToXml(enableFormatting As Boolean, removeAttributes As Boolean) As String
        Dim root As XElement
        Dim noteXml As XElement

        Dim nsPrefix As XNamespace = XNamespace.Get("")
        Dim nCallNotes As XName = nsPrefix.GetName("CallNotes")

        root = New XElement(nCallNotes)
        ' Same empty-string step as in TeamQCallNote.ToXml: with no notes the result is an
        ' open and close CallNotes tag pair.
        root.Add("")
        For Each _note In _notes
            ' Each note is written unformatted and parsed back so it can be added as an
            ' element; indentation is applied once to the whole tree below.
            noteXml = XElement.Parse(_note.ToXml(False))
            If removeAttributes Then
                ' Drops Guid and Owner; loading such XML gives each note a newly generated
                ' Guid and an empty Owner.
                noteXml.RemoveAttributes()
            End If
            root.Add(noteXml)
        Next

        If enableFormatting Then
            Return root.ToString(SaveOptions.None)
        Else
            Return root.ToString(SaveOptions.DisableFormatting)
        End If
    End Function

    ''' <summary>
    ''' Populates this TeamQCallNotes object with data from an Xml string.
    ''' </summary>
    ''' <param name="xml">A String containing the Xml to load.</param>
    ''' <remarks></remarks>
    Public Sub LoadXml(xml As String)
        Dim nsPrefix As XNamespace = XNamespace.Get("")
        Dim nCallNote As XName = nsPrefix.GetName("CallNote")
        Dim nCreated As XName = nsPrefix.GetName("Created")
        Dim nOwnerName As XName = nsPrefix.GetName("OwnerName")
        Dim nNoteText As XName = nsPrefix.GetName("NoteText")

        Dim xDoc As XElement
        Dim trace As TeamQCallNote
        Dim xmlElement As XElement
        Dim xmlElements As IEnumerable(Of XElement)
        Dim callAttrib As XAttribute

        ' Parsing comes before the list is cleared, so invalid XML throws and leaves the
        ' current notes untouched.
        xDoc = XElement.Parse(xml)
        _notes.Clear()

        ' Only direct CallNote children are read; the root's name is not checked and other
        ' children are ignored.
        xmlElements = xDoc.Elements(nCallNote).Select(Function(N As XElement) N)

        For Each xmlElement In xmlElements
            trace = New TeamQCallNote
            With trace
                If xmlElement.HasAttributes Then
                    callAttrib = xmlElement.Attribute("Guid")
                    If callAttrib IsNot Nothing Then
                        ' A malformed Guid throws FormatException here; notes read before it
                        ' stay in the list and the rest are not loaded.
                        .NoteGuid = New Guid(callAttrib.Value)
                    End If
                    callAttrib = xmlElement.Attribute("Owner")
                    If callAttrib IsNot Nothing Then
                        .Owner = New Guid(callAttrib.Value)
                    End If
                End If
                ' A value with a zone, such as the Z written by ToXml, is converted to UTC; a
                ' value without one is taken as local time and converted.
                Dim dts As DateTimeStyles = DateTimeStyles.AdjustToUniversal Or DateTimeStyles.AssumeLocal
                ' Value on the element sequence returns Nothing when the element is missing,
                ' so a missing and an empty Created are handled alike.
                If Not String.IsNullOrEmpty(xmlElement.Elements(nCreated).Value) Then
                    ' Unparseable text leaves Created as DateTime.MinValue, which ToXml then
                    ' leaves out; parsing uses the application culture.
                    If Not DateTime.TryParse(xmlElement.Elements(nCreated).Value, My.Application.Culture, dts, .Created) Then
                        .Created = Nothing
                    End If
                Else
                    ' Reset explicitly, because the constructor stamped the note with the
                    ' current time.
                    .Created = Nothing
                End If
                ' Missing or empty elements both become String.Empty, never Nothing.
                If String.IsNullOrEmpty(xmlElement.Elements(nOwnerName).Value) Then
                    .OwnerName = String.Empty
                Else
                    .OwnerName = xmlElement.Elements(nOwnerName).Value
                End If
                If String.IsNullOrEmpty(xmlElement.Elements(nNoteText).Value) Then
                    .NoteText = String.Empty
                Else
                    .NoteText = xmlElement.Elements(nNoteText).Value
                End If
            End With
            _notes.Add(trace)
        Next
    End Sub

    ''' <summary>
    ''' Serializes the collection of CallNotes to a long String.
    ''' </summary>
    ''' <param name="MaxLength"></param>
    ''' <returns>A String.</returns>
    ''' <remarks></remarks>
    Public Function ToLongString(Optional MaxLength As Integer = 0, Optional DateTimeFormat As String = "") As String
        Dim sb As New StringBuilder

        ' MaxLength and DateTimeFormat apply to each note separately, one note per line.
        For Each _note In _notes
            sb.AppendLine(_note.ToLongString(MaxLength, DateTimeFormat))
        Next

        ToLongString = sb.ToString()
    End Function

    ''' <summary>
    ''' Converts the collection to a String.
    ''' </summary>
    ''' <returns>A String.</returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        Dim sb As New StringBuilder

        For Each _note In _notes
            sb.AppendLine(_note.ToString())
        Next

        ToString = sb.ToString()
    End Function

    ''' <summary>
    ''' Defines an implicit conversion from a Xml string to a TeamQCallNotes.
    ''' </summary>
    ''' <param name="value">The string value to be converted.</param>
    ''' <remarks></remarks>
    Public Shared Widening Operator CType(value As String) As TeamQCallNotes
        ' The string must be XML in the form ToXml writes; invalid XML throws XmlException.
        Return New TeamQCallNotes(value)
    End Operator

    ''' <summary>
    ''' Initializes a new TeamQCallNotes object.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        _notes = New List(Of TeamQCallNote)
    End Sub

    ''' <summary>
    ''' Initializes a new TeamQCallNotes object.
    ''' </summary>
    ''' <param name="NotesXml">A String expressing the Notes as Xml.</param>
    ''' <remarks></remarks>
    Public Sub New(NotesXml As String)
        Me.New()
        LoadXml(NotesXml)
    End Sub

    ''' <summary>
    ''' Initializes a new TeamQCallNotes object.
    ''' </summary>
    ''' <param name="Notes">A List(Of TeamQCallNote).</param>
    ''' <remarks></remarks>
    Public Sub New(Notes As List(Of TeamQCallNote))
        Me.New()
        If Notes IsNot Nothing Then
            ' Copies the references into this object's own list, so later changes to the
            ' passed list do not affect it, though the note objects are shared. A Nothing list
            ' gives an empty collection.
            _notes.AddRange(Notes)
        End If
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' After this, _notes is Nothing and the object cannot be used again.
                _notes.Clear()
                _notes = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
