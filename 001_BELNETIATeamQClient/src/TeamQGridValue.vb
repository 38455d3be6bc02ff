' Represents a grid cell value: display text plus a list of TeamQGridValueLink entries, converting
' implicitly to and from String. ToXml builds a TeamQGridValue element with a DisplayValue child
' and a Links child, asking each link for its own XML and parsing that string back into an
' element. LoadXml reads that same shape back, replacing the display text and all links. The Links
' property also carries XmlSerializer attributes.
Imports System.Xml.Serialization
Public Class TeamQGridValue

#Region " Private Declarations "

    Private m_displayValue As String
    Private m_menuLinks As List(Of TeamQGridValueLink)

#End Region
#Region " Public Properties "

    Public Property DisplayValue() As String
        Get
            Return Me.m_displayValue
        End Get
        Set(ByVal value As String)
            Me.m_displayValue = value
        End Set
    End Property

    <XmlArray("Links"), XmlArrayItem("TeamQGridValueLink")>
    Public Property Links() As List(Of TeamQGridValueLink)
        Get
            Return Me.m_menuLinks
        End Get
        Set(ByVal value As List(Of TeamQGridValueLink))
            Me.m_menuLinks = value
        End Set
    End Property

    Public ReadOnly Property Length As Integer
        Get
            ' Needs a display value; the String constructor and the setter both accept Nothing,
            ' and in that case this throws NullReferenceException.
            Return Me.m_displayValue.Length
        End Get
    End Property

#End Region
#Region " Public Functions "

#Region " toXml Function "

    Public Function ToXml(Optional ByVal enableFormatting As Boolean = False) As String
        Dim rvElement As XElement
        Dim xLinks As XElement
        Dim xLink As TeamQGridValueLink
        'create elements for the specified namespace.
        Dim NS As XNamespace = XNamespace.Get("")
        'TeamQGridValue Name
        Dim TeamQGridValueName As XName = NS + "TeamQGridValue"
        ''TeamQGridValue Elements
        Dim ElementDisplayValue As XName = NS + "DisplayValue"
        Dim ElementLinks As XName = NS + "Links"
        'Create a document to follow
        'With its root element
        rvElement = New XElement(TeamQGridValueName)
        With rvElement
            ' A Nothing display value is written as an empty DisplayValue element.
            .Add(New XElement(ElementDisplayValue, Me.m_displayValue))
            'Create the empty group of menu links.
            .Add(New XElement(ElementLinks))
        End With
        'Add the group of Menu items, iterating through any existing items.
        xLinks = rvElement.Elements(ElementLinks)(0)
        For Each xLink In Me.m_menuLinks
            ' Each link's XML string is parsed into a new element and appended, so the link's own
            ' element layout is kept unchanged.
            xLinks.Add(XElement.Parse(xLink.ToXml()))
        Next
        ' True gives indented output, anything else a single line.
        If enableFormatting = True Then
            Return rvElement.ToString(SaveOptions.None)
        End If
        Return rvElement.ToString(SaveOptions.DisableFormatting)
    End Function

#End Region
#Region " loadXml Sub "

    Public Sub LoadXml(ByVal xml As String)
        Dim xLink As TeamQGridValueLink
        'create elements for the specified namespace.
        Dim NS As XNamespace = XNamespace.Get("")
        'TeamQGridValue Elements
        Dim ElementDisplayValue As XName = NS + "DisplayValue"
        Dim ElementLinks As XName = NS + "Links"
        'TeamQGridValueLink Name
        Dim TeamQGridValueLinkName As XName = NS + "TeamQGridValueLink"
        ''TeamQGridValueLink Elements
        Dim ElementName As XName = NS + "Name"
        Dim ElementFileName As XName = NS + "FileName"
        Dim ElementArguments As XName = NS + "Arguments"
        Dim ElementToolTip As XName = NS + "ToolTip"
        Dim ElementColorName As XName = NS + "ColorName"
        Dim ElementUnderline As XName = NS + "Underline"
        'Load the top-level element.
        Dim document As XElement = XElement.Parse(xml)
        'DisplayValue
        Try
            ' If DisplayValue is missing, the Visual Basic Value property of the empty sequence
            ' returns Nothing, and that is stored; the Catch resets to an empty string only when
            ' reading throws.
            Me.m_displayValue = CStr(document.Elements(ElementDisplayValue).Value)
        Catch ex As Exception
            Me.m_displayValue = ""
        End Try
        'Fill the menu-links.
        Me.m_menuLinks.Clear()
        ' Reads TeamQGridValueLink children under every Links element; a missing child such as
        ' ToolTip leaves that property Nothing.
        For Each xItem As XElement In From L In document.Elements(ElementLinks).Elements(TeamQGridValueLinkName) Select L
            xLink = New TeamQGridValueLink
            With xLink
                .Name = xItem.Elements(ElementName).Value
                .FileName = xItem.Elements(ElementFileName).Value
                .Arguments = xItem.Elements(ElementArguments).Value
                .ToolTip = xItem.Elements(ElementToolTip).Value
                .ColorName = xItem.Elements(ElementColorName).Value
                ' An absent or empty Underline means False. Otherwise CBool converts the text, for
                ' example "true" as ToXml writes it becomes True; text CBool cannot convert throws
                ' and ends the load.
                If String.IsNullOrEmpty(xItem.Elements(ElementUnderline).Value) = True Then
                    .Underline = False
                Else
                    .Underline = CBool(xItem.Elements(ElementUnderline).Value)
                End If
            End With
            Me.m_menuLinks.Add(xLink)
        Next
    End Sub

#End Region
#Region " ToString Function "

    ''' <summary>
    ''' The grid shows the display text, not the links.
    ''' </summary>
    Public Overrides Function toString() As String
        Return Me.m_displayValue
    End Function

#End Region
#Region " Shared Operators "

    ''' <summary>
    ''' A plain string becomes a value with no links.
    ''' </summary>
    Public Shared Widening Operator CType(ByVal value As String) As TeamQGridValue
        Return New TeamQGridValue(value)
    End Operator

    ''' <summary>
    ''' The value must not be Nothing, or reading DisplayValue throws.
    ''' </summary>
    Public Shared Widening Operator CType(ByVal value As TeamQGridValue) As String
        Return value.DisplayValue
    End Operator

#End Region

#End Region
#Region " Constructors "

    Public Sub New()
        Me.m_displayValue = ""
        Me.m_menuLinks = New List(Of TeamQGridValueLink)
    End Sub

    Public Sub New(ByVal DisplayValue As String)
        Me.m_displayValue = DisplayValue
        Me.m_menuLinks = New List(Of TeamQGridValueLink)
    End Sub

    ''' <summary>
    ''' Copies the caller's entries into a new list, so later adds or removes on the caller's list
    ''' do not change this value; the link objects themselves are shared.
    ''' </summary>
    Public Sub New(ByVal DisplayValue As String, ByVal Links As List(Of TeamQGridValueLink))
        Me.m_displayValue = DisplayValue
        Me.m_menuLinks = New List(Of TeamQGridValueLink)
        If Links IsNot Nothing Then
            Me.m_menuLinks.AddRange(Links)
        End If
    End Sub

#End Region

End Class
