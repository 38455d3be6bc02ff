Option Strict On
''' <summary>
''' Configurable message dialog. Set the properties before showing it: Load applies the caption and
''' text, and Shown applies the icon, sound and buttons.
''' </summary>
Public Class MessageBoxForm
    ''' <summary>
    ''' The values are fixed explicitly, but Shown chooses an image by member, so the numbers only
    ''' matter to callers that store or cast them.
    ''' </summary>
    Public Enum MessageIconConstants
        Information = 0
        Warning = 1
        Question = 2
        Exception = 3
    End Enum
    ''' <summary>
    ''' Each member selects a button layout in Shown, and the last button in each name always goes
    ''' on Button3. For example, YesNo puts Yes on Button2 and No on Button3.
    ''' </summary>
    Public Enum MessageButtonConstants
        OkOnly = 0
        OkCancel = 1
        RetryCancel = 2
        YesNo = 3
        YesNoCancel = 4
    End Enum

#Region "Windows Form Properties"
    ''' <summary>
    ''' Enum fields start at zero, so a dialog whose icon is never set shows Information and plays
    ''' the Asterisk sound.
    ''' </summary>
    Private m_MessageIcon As MessageIconConstants
    ''' <summary>
    ''' Caption and text are read only once, in Load. Setting them after the form has loaded changes
    ''' the stored value but not the display.
    ''' </summary>
    Private m_MessageCaption As String
    ''' <summary>
    ''' Defaults to OkOnly (value 0) when never set. Buttons are applied only in Shown, so later
    ''' assignments have no visible effect.
    ''' </summary>
    Private m_MessageButtons As MessageButtonConstants
    Private m_MessageText As String

#End Region 'Windows Form Properties

#Region "Properties"

    Public Property MessageIcon() As MessageIconConstants
        Get
            Return m_MessageIcon
        End Get
        Set(ByVal Value As MessageIconConstants)
            m_MessageIcon = Value
        End Set
    End Property
    Public Property MessageCaption() As String
        Get
            Return m_MessageCaption
        End Get
        Set(ByVal Value As String)
            m_MessageCaption = Value
        End Set
    End Property
    Public Property MessageButtons() As MessageButtonConstants
        Get
            Return m_MessageButtons
        End Get
        Set(ByVal Value As MessageButtonConstants)
            m_MessageButtons = Value
        End Set
    End Property
    Public Property MessageText() As String
        Get
            Return m_MessageText
        End Get
        Set(ByVal Value As String)
            m_MessageText = Value
        End Set
    End Property

#End Region 'Properties

#Region "Windows Form Events"

    ''' <summary>
    ''' The caption and text are copied into the controls before measuring, because GetPreferredSize
    ''' sizes the label for the text it holds at that moment.
    ''' </summary>
    Private Sub MessageForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = m_MessageCaption
        Me.LabelMessageText.Text = m_MessageText
        ' Grow the Form to fit the Message Text:
        Dim PreviousLabelHeight As Integer
        ' The designer sizes are saved before any change, so each growth amount is measured
        ' against the original label and not against a size already adjusted.
        PreviousLabelHeight = Me.LabelMessageText.Height
        Dim PreviousLabelWidth As Integer
        PreviousLabelWidth = Me.LabelMessageText.Width
        Dim PreferredSize As Size
        ' The label and form only grow, never shrink. For example, with the designer label at
        ' 300x61, a preferred size of 380x90 makes the label 380x90. The form then grows 80 wider
        ' and 29 taller. The buttons are anchored bottom-right, so they move with the growth.
        PreferredSize = Me.LabelMessageText.GetPreferredSize(New System.Drawing.Size(400, 200))
        ' Height and width are checked separately, so a long single line can widen the form
        ' without making it taller, and the reverse.
        If PreferredSize.Height > PreviousLabelHeight Then
            Dim AddToFormHeight As Integer
            AddToFormHeight = PreferredSize.Height - PreviousLabelHeight
            Me.LabelMessageText.Height = PreferredSize.Height
            ' The form grows by the same amount as the label, which keeps the margins around the
            ' label unchanged. Nothing here limits the result to 400x200.
            Me.Height = Me.Height + AddToFormHeight
        End If
        If PreferredSize.Width > PreviousLabelWidth Then
            Dim AddToFormWidth As Integer
            AddToFormWidth = PreferredSize.Width - PreviousLabelWidth
            Me.LabelMessageText.Width = PreferredSize.Width
            Me.Width = Me.Width + AddToFormWidth
        End If
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ShowInTaskbar = False
    End Sub

    ''' <summary>
    ''' Shown runs after the form is already on screen, so the Load sizing never takes the icon or
    ''' the button layout into account.
    ''' </summary>
    Private Sub MessageForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' The image is set on Shown, after sizing in Load. A value outside these cases shows no
        ' image and plays no sound.
        Select Case m_MessageIcon
            Case MessageIconConstants.Exception
                ' Each branch pairs a project resource image with a system sound that fits it.
                PictureBoxMessageIcon.Image = My.Resources.MessageException
                My.Computer.Audio.PlaySystemSound( _
                  Media.SystemSounds.Hand)
            Case MessageIconConstants.Information
                PictureBoxMessageIcon.Image = My.Resources.MessageInformation
                My.Computer.Audio.PlaySystemSound( _
                  Media.SystemSounds.Asterisk)
            Case MessageIconConstants.Question
                PictureBoxMessageIcon.Image = My.Resources.MessageQuestion
                My.Computer.Audio.PlaySystemSound( _
                  Media.SystemSounds.Question)
            Case MessageIconConstants.Warning
                PictureBoxMessageIcon.Image = My.Resources.MessageWarning
                My.Computer.Audio.PlaySystemSound( _
                  Media.SystemSounds.Exclamation)
        End Select
        ' MessageButtons
        Select Case m_MessageButtons
            ' Buttons that are not used are only hidden. Their designer positions, and any
            ' DialogResult they already had, stay as they are.
            Case MessageButtonConstants.OkOnly
                Me.Button1.Visible = False
                Me.Button2.Visible = False
                With Me.Button3
                    .Text = "&OK"
                    .Visible = True
                    ' Because the button has a DialogResult, clicking it closes the modal dialog
                    ' and ShowDialog returns that value.
                    .DialogResult = DialogResult.OK
                End With
                ' No CancelButton here, so Esc does nothing. Closing from the title bar still
                ' returns Cancel.
                AcceptButton = Me.Button3
            Case MessageButtonConstants.OkCancel
                Me.Button1.Visible = False
                With Me.Button2
                    .Text = "&OK"
                    .Visible = True
                    .DialogResult = DialogResult.OK
                End With
                ' Pressing Enter clicks Button2, so the dialog returns OK.
                AcceptButton = Me.Button2
                With Me.Button3
                    .Text = "&Cancel"
                    .Visible = True
                    .DialogResult = DialogResult.Cancel
                End With
                ' Pressing Esc clicks Button3, so the dialog returns Cancel, the same value as
                ' closing from the title bar.
                CancelButton = Me.Button3
            Case MessageButtonConstants.RetryCancel
                Me.Button1.Visible = False
                With Me.Button2
                    .Text = "&Retry"
                    .Visible = True
                    .DialogResult = DialogResult.Retry
                End With
                ' Enter chooses Retry, so a caller that loops while the result is Retry repeats
                ' its action when Enter is pressed.
                AcceptButton = Me.Button2
                With Me.Button3
                    .Text = "&Cancel"
                    .Visible = True
                    .DialogResult = DialogResult.Cancel
                End With
                CancelButton = Me.Button3
            Case MessageButtonConstants.YesNo
                Me.Button1.Visible = False
                With Me.Button2
                    .Text = "&Yes"
                    .Visible = True
                    .DialogResult = DialogResult.Yes
                End With
                AcceptButton = Me.Button2
                With Me.Button3
                    .Text = "&No"
                    .Visible = True
                    .DialogResult = DialogResult.No
                End With
                ' In this set, Esc returns No and not Cancel, because the No button serves as the
                ' cancel button.
                CancelButton = Me.Button3
            ' Only this set uses all three buttons, and Enter selects Yes.
            Case MessageButtonConstants.YesNoCancel
                With Me.Button1
                    .Text = "&Yes"
                    .Visible = True
                    .DialogResult = DialogResult.Yes
                End With
                AcceptButton = Me.Button1
                With Me.Button2
                    .Text = "&No"
                    .Visible = True
                    .DialogResult = DialogResult.No
                End With
                With Me.Button3
                    .Text = "&Cancel"
                    .Visible = True
                    .DialogResult = DialogResult.Cancel
                End With
                ' Esc returns Cancel. No can be chosen only by clicking it or with its access key,
                ' Alt+N.
                CancelButton = Me.Button3
        End Select
    End Sub

#End Region 'Windows Form Events

End Class
