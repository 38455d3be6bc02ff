''' <summary>
''' Describes one link shown for a grid value: display name, file name, arguments, tooltip, color
''' name and an underline flag. ToXml writes these as a TeamQGridValueLink element, the shape
''' TeamQGridValue.LoadXml reads back and the element TeamQGridValue.ToXml nests under Links.
''' FileName acts as the string form of a link: ToString returns it, and the string conversions read
''' and write it.
''' </summary>
Public Class TeamQGridValueLink

#Region " Private Declarations "

    ''' <summary>
    ''' The string fields start as Nothing so ToXml can tell an unset value, with no element
    ''' written, from an empty one.
    ''' </summary>
    Private m_name As String = Nothing
    Private m_fileName As String = Nothing
    Private m_arguments As String = Nothing
    Private m_toolTip As String = Nothing
    Private m_colorName As String = Nothing
    Private m_underline As Boolean = False

#End Region
#Region " Public Properties "

    Public Property Name() As String
        Get
            Return Me.m_name
        End Get
        Set(ByVal value As String)
            Me.m_name = value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return Me.m_fileName
        End Get
        Set(ByVal value As String)
            Me.m_fileName = value
        End Set
    End Property

    Public Property Arguments() As String
        Get
            Return Me.m_arguments
        End Get
        Set(ByVal value As String)
            Me.m_arguments = value
        End Set
    End Property

    Public Property ToolTip() As String
        Get
            Return Me.m_toolTip
        End Get
        Set(ByVal value As String)
            Me.m_toolTip = value
        End Set
    End Property

    Public Property ColorName() As String
        Get
            Return Me.m_colorName
        End Get
        Set(ByVal value As String)
            Me.m_colorName = value
        End Set
    End Property

    Public Property Underline() As Boolean
        Get
            Return Me.m_underline
        End Get
        Set(ByVal value As Boolean)
            Me.m_underline = value
        End Set
    End Property

#End Region
#Region " Public Functions "

#Region " ToXml Function "

    Public Function ToXml(Optional ByVal enableFormatting As Boolean = False) As String
        Dim rvGridLinks As XElement = Nothing
        'create elements for the specified namespace.
        Dim NS As XNamespace = XNamespace.Get("")
        'TeamQGridValueLink Name
        Dim TeamQGridValueLinkName As XName = NS + "TeamQGridValueLink"
        ''TeamQGridValueLink Elements
        Dim ElementName As XName = NS + "Name"
        Dim ElementFileName As XName = NS + "FileName"
        Dim ElementArguments As XName = NS + "Arguments"
        Dim ElementToolTip As XName = NS + "ToolTip"
        Dim ElementColorName As XName = NS + "ColorName"
        Dim ElementUnderline As XName = NS + "Underline"
        'Create a document to follow
        'With its root element
        rvGridLinks = New XElement(TeamQGridValueLinkName)
        rvGridLinks.Add("")
        With rvGridLinks
            ' Each string property has three outcomes. Nothing writes no element; an empty string
            ' writes an empty element; text writes the element with that text. For example, Name
            ' "" writes an empty Name element that LoadXml reads back as "", while Name Nothing
            ' writes none and LoadXml reads Nothing.
            If Me.m_name IsNot Nothing Then
                If Me.m_name.Length > 0 Then
                    .Add(New XElement(ElementName, Me.m_name))
                Else
                    .Add(New XElement(ElementName))
                End If
            End If
            If Me.m_fileName IsNot Nothing Then
                If Me.m_fileName.Length > 0 Then
                    .Add(New XElement(ElementFileName, Me.m_fileName))
                Else
                    .Add(New XElement(ElementFileName))
                End If
            End If
            If Me.m_arguments IsNot Nothing Then
                If Me.m_arguments.Length > 0 Then
                    .Add(New XElement(ElementArguments, Me.m_arguments))
                Else
                    .Add(New XElement(ElementArguments))
                End If
            End If
            If Me.m_toolTip IsNot Nothing Then
                If Me.m_toolTip.Length > 0 Then
                    .Add(New XElement(ElementToolTip, Me.m_toolTip))
                Else
                    .Add(New XElement(ElementToolTip))
                End If
            End If
            If Me.m_colorName IsNot Nothing Then
                If Me.m_colorName.Length > 0 Then
                    .Add(New XElement(ElementColorName, Me.m_colorName))
                Else
                    .Add(New XElement(ElementColorName))
                End If
            End If
            ' Always written; LINQ to XML renders the Boolean as "true" or "false", which CBool in
            ' LoadXml converts back.
            .Add(New XElement(ElementUnderline, Me.m_underline))
        End With
        ' True gives indented output, anything else a single line.
        If enableFormatting = True Then
            Return rvGridLinks.ToString(SaveOptions.None)
        End If
        Return rvGridLinks.ToString(SaveOptions.DisableFormatting)
    End Function

#End Region
#Region " ToString Function "

    ''' <summary>
    ''' Returns Nothing when no file name was set.
    ''' </summary>
    Public Overrides Function toString() As String
        Return Me.m_fileName
    End Function

#End Region
#Region " Shared Operators "

    ''' <summary>
    ''' A plain string becomes a link with only FileName set.
    ''' </summary>
    Public Shared Widening Operator CType(ByVal value As String) As TeamQGridValueLink
        Return New TeamQGridValueLink(value)
    End Operator

    ''' <summary>
    ''' The link must not be Nothing, or reading FileName throws.
    ''' </summary>
    Public Shared Widening Operator CType(ByVal value As TeamQGridValueLink) As String
        Return value.FileName
    End Operator

#End Region

#End Region
#Region " Constructors "

    ''' <summary>
    ''' Leaves every string Nothing and Underline False, so ToXml writes only the Underline element.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal FileName As String)
        Me.m_fileName = FileName
    End Sub

    Public Sub New(ByVal FileName As String, ByVal Arguments As String)
        Me.m_fileName = FileName
        Me.m_arguments = Arguments
    End Sub

    ''' <summary>
    ''' FileName comes first and Name last, unlike the order the properties are declared in.
    ''' </summary>
    Public Sub New(ByVal FileName As String, ByVal Arguments As String, ByVal Name As String)
        Me.m_name = Name
        Me.m_fileName = FileName
        Me.m_arguments = Arguments
    End Sub

#End Region

End Class
