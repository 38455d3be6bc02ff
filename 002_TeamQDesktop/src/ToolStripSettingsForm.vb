''' <summary>
''' A modal dialog for editing one toolstrip's appearance: style, small or large icons, display
''' style and text/icon placement. The constructor stores a copy of the caller's settings. Load
''' fills four combo boxes and preselects them from that copy. From then on, each combo box's
''' selection handler writes its chosen Id straight into m_Settings, which the Settings property
''' hands back. The display-style handler also enables the placement box only when icons and text
''' are both shown.
''' </summary>
Public Class ToolStripSettingsForm
    Public Structure ToolStripSettings
        Public Property Style As Integer
        Public Property ImageSize As System.Drawing.Size
        Public Property DisplayStyle As System.Windows.Forms.ToolStripItemDisplayStyle
        Public Property TextImageRelation As System.Windows.Forms.TextImageRelation
    End Structure

#Region " Private Members "
    Private m_FormHelpProvider As HelpProvider
    Private m_SizeSmall As System.Drawing.Size
    Private m_SizeLarge As System.Drawing.Size
    ''' <summary>
    ''' This is a value-type copy, so edits made here never reach the caller's variable until the
    ''' caller reads Settings back.
    ''' </summary>
    Private m_Settings As ToolStripSettings

    ''' <summary>
    ''' Each list entry pairs a caption with an Id. Name and Id are properties rather than fields
    ''' because the combo boxes bind to them through DisplayMember and ValueMember by name.
    ''' </summary>
    Private Structure ComboBoxListItem
        Sub New(name As String, id As Integer)
            Me.m_Name = name
            Me.m_ID = id
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return m_Name
            End Get
        End Property

        Public Property Id As Integer
            Get
                Return m_ID
            End Get
            Set(value As Integer)
                m_ID = value
            End Set
        End Property

        Private m_Name As String
        Private m_ID As Integer
    End Structure
#End Region

    ''' <summary>
    ''' Opens the dialog on a copy of a toolstrip's settings; the title names the toolstrip. The two
    ''' image sizes are the Small and Large choices.
    ''' </summary>
    Public Sub New(settings As ToolStripSettings, title As String)
        InitializeComponent()
        m_Settings = settings
        m_SizeSmall = New System.Drawing.Size(16, 16)
        m_SizeLarge = New System.Drawing.Size(32, 32)
        ' The caller's title goes in front of the caption set in the designer, giving for example
        ' "Main ToolStrip" followed by that caption.
        Text = title & " " & Text
    End Sub

#Region "Public Properties"
    ''' <summary>
    ''' Because ToolStripSettings is a Structure, the getter returns a snapshot of the current
    ''' selections, so changing the returned value does not alter the dialog.
    ''' </summary>
    Public Property Settings As ToolStripSettings
        Get
            Return m_Settings
        End Get
        Set(value As ToolStripSettings)
            m_Settings = value
        End Set
    End Property

#End Region

    Private Sub ToolStripSettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        m_FormHelpProvider = New HelpProvider()
        With m_FormHelpProvider
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "1610") ' ToolStrip Settings
            .SetShowHelp(Me, True)
        End With
        ' Binding a filled list selects its first item, and the selection handlers write that into
        ' m_Settings, so the combo boxes are preselected from a copy taken before.
        Dim initialSettings As ToolStripSettings = m_Settings
        '' populate ComboBoxStyle
        With ComboBoxStyle
            Dim list As New System.Collections.ArrayList
            With list
                .Add(New ComboBoxListItem("Standard", 0))
                .Add(New ComboBoxListItem("Classic", 1))
            End With
            .DataSource = list
            .DisplayMember = "Name"
            .ValueMember = "Id"
            ' Each Id equals a Style value, so the stored Style picks its entry directly.
            .SelectedValue = initialSettings.Style
        End With

        '' populate ComboBoxSize
        With ComboBoxSize
            Dim list As New System.Collections.ArrayList
            With list
                .Add(New ComboBoxListItem("Small", 0))
                .Add(New ComboBoxListItem("Large", 1))
            End With
            .DataSource = list
            .DisplayMember = "Name"
            .ValueMember = "Id"
            ' Size equality compares both width and height, so only exactly 16x16 counts as Small.
            ' Any other size, such as 24x24, selects Large, and the size handler then rewrites
            ' ImageSize as 32x32.
            If initialSettings.ImageSize = m_SizeSmall Then
                .SelectedValue = 0
            Else
                .SelectedValue = 1
            End If
        End With

        '' populate ComboBoxDisplayStyle
        With ComboBoxDisplayStyle
            Dim list As New System.Collections.ArrayList
            With list
                .Add(New ComboBoxListItem("Icon and Text", 3))
                .Add(New ComboBoxListItem("Icon Only", 2))
                .Add(New ComboBoxListItem("Text Only", 1))
            End With
            .DataSource = list
            .DisplayMember = "Name"
            .ValueMember = "Id"
            ' Converting the enum gives its underlying integer, which matches the Ids:
            ' ImageAndText is 3, Image is 2 and Text is 1.
            .SelectedValue = Convert.ToInt32(initialSettings.DisplayStyle)
        End With

        '' populate ComboBoxImageTextRelation
        With ComboBoxImageTextRelation
            Dim list As New System.Collections.ArrayList
            With list
                ' These Ids are the TextImageRelation values ImageBeforeText (4), TextBeforeImage
                ' (8), TextAboveImage (2) and ImageAboveText (1), so the caption's "Icon"
                ' corresponds to Image.
                .Add(New ComboBoxListItem("Text After Icon", 4))
                .Add(New ComboBoxListItem("Text Before Icon", 8))
                .Add(New ComboBoxListItem("Text Above Icon", 2))
                .Add(New ComboBoxListItem("Text Below Icon", 1))
            End With
            .DataSource = list
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .SelectedValue = Convert.ToInt32(initialSettings.TextImageRelation)
        End With
    End Sub

    Private Sub ToolStripSettingsForm_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        ' Cancelling stops the caption Help button from switching to its what's-this cursor, and
        ' the same topic as the F1 help provider opens instead.
        e.Cancel = True
        ' users clicked the Help button in the form's caption bar
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "1610") ' ToolStrip Settings
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' Closing leaves m_Settings holding whatever the combo boxes last selected.
        Me.Close()
    End Sub

    Private Sub ComboBoxStyle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxStyle.SelectedIndexChanged
        ' SelectedItem is typed Object, so Name is resolved by late binding at run time.
        TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Text=" & ComboBoxStyle.SelectedItem.Name)
        m_Settings.Style = CType(ComboBoxStyle.SelectedItem, ComboBoxListItem).Id
    End Sub

    Private Sub ComboBoxSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxSize.SelectedIndexChanged
        TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Text=" & ComboBoxSize.SelectedItem.Name)
        ' Only Ids 0 and 1 exist in this list, and any other Id leaves ImageSize unchanged.
        Select Case CType(ComboBoxSize.SelectedItem, ComboBoxListItem).Id
            Case 0
                m_Settings.ImageSize = m_SizeSmall
            Case 1
                m_Settings.ImageSize = m_SizeLarge
        End Select
    End Sub

    Private Sub ComboBoxDisplayStyle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxDisplayStyle.SelectedIndexChanged
        TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Text=" & ComboBoxDisplayStyle.SelectedItem.Name)
        ' The Id is stored as a ToolStripItemDisplayStyle value. Comparing it against ImageAndText
        ' decides whether placement matters, because text/icon relation only affects items that
        ' show both.
        m_Settings.DisplayStyle = CType(ComboBoxDisplayStyle.SelectedItem, ComboBoxListItem).Id
        If m_Settings.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText Then
            ComboBoxImageTextRelation.Enabled = True
        Else
            ComboBoxImageTextRelation.Enabled = False
        End If
    End Sub

    Private Sub ComboBoxImageTextRelation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxImageTextRelation.SelectedIndexChanged
        TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Text=" & ComboBoxImageTextRelation.SelectedItem.Name)
        ' The Id is stored as the matching TextImageRelation value. With the list above, choosing
        ' "Text Below Icon" gives 1, which is ImageAboveText.
        m_Settings.TextImageRelation = CType(ComboBoxImageTextRelation.SelectedItem, ComboBoxListItem).Id
    End Sub
End Class
