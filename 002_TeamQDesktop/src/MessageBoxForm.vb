''' <summary>
''' A message dialog whose caller sets the icon, caption, button set, text and whether a "disable"
''' checkbox is offered through properties, which are read only in the Load and Shown handlers and
''' so must be set before the form is shown. Load applies the caption and text, grows the label and
''' form to fit the text, and hides the checkbox. Shown then picks the icon image and matching
''' system sound, turns Button1 to Button3 into the chosen button set with their DialogResult
''' values, and reveals the checkbox when allowed. After the dialog closes, the caller reads
''' DisableMessage to learn the checkbox state.
''' </summary>
Public Class MessageBoxForm
    Enum MessageIconConstants
        Information = 0
        Warning = 1
        Question = 2
        Exception = 3
    End Enum
    ''' <summary>
    ''' OkOnly uses Button3 alone, the two-button sets use Button2 and Button3, and YesNoCancel uses
    ''' all three buttons.
    ''' </summary>
    Enum MessageButtonConstants
        OkOnly = 0
        OkCancel = 1
        RetryCancel = 2
        YesNo = 3
        YesNoCancel = 4
    End Enum

    Private m_MessageIcon As MessageIconConstants
    Private m_MessageCaption As String
    Private m_MessageButtons As MessageButtonConstants
    Private m_MessageText As String
    Private m_MessageAllowDisable As Boolean

    Public Property MessageIcon As MessageIconConstants
        Get
            Return m_MessageIcon
        End Get
        Set(value As MessageIconConstants)
            m_MessageIcon = value
        End Set
    End Property
    Public Property MessageCaption As String
        Get
            Return m_MessageCaption
        End Get
        Set(value As String)
            m_MessageCaption = value
        End Set
    End Property
    Public Property MessageButtons As MessageButtonConstants
        Get
            Return m_MessageButtons
        End Get
        Set(value As MessageButtonConstants)
            m_MessageButtons = value
        End Set
    End Property
    Public Property MessageText As String
        Get
            Return m_MessageText
        End Get
        Set(value As String)
            m_MessageText = value
        End Set
    End Property
    Public Property MessageAllowDisable As Boolean
        Get
            Return m_MessageAllowDisable
        End Get
        Set(value As Boolean)
            m_MessageAllowDisable = value
        End Set
    End Property
    ''' <summary>
    ''' The checkbox is read live rather than copied, so this is meaningful after the form closes as
    ''' long as the form object is still referenced. Unless MessageAllowDisable was set, the
    ''' checkbox stays hidden and disabled, so the user cannot change it.
    ''' </summary>
    Public ReadOnly Property DisableMessage As Boolean
        Get
            Return CheckBoxDisableMessage.Checked
        End Get
    End Property

    Private Sub MessageForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = m_MessageCaption
        LabelMessageText.Text = m_MessageText
        Dim originalHeight = LabelMessageText.Height
        Dim originalWidth = LabelMessageText.Width
        ' The text is measured against a proposed 400 by 200 area, and the form only ever grows by
        ' the label's increase. For example, a 300 by 40 label whose preferred size is 380 by 70
        ' becomes 380 by 70, and the form grows 80 wide and 30 tall. A smaller preferred size
        ' leaves both unchanged.
        Dim newSize = LabelMessageText.GetPreferredSize(New Size(400, 200))
        If newSize.Height > originalHeight Then
            Dim heightDifference = newSize.Height - originalHeight
            LabelMessageText.Height = newSize.Height
            Height += heightDifference
        End If
        If newSize.Width > originalWidth Then
            Dim widthDifference = newSize.Width - originalWidth
            LabelMessageText.Width = newSize.Width
            Width += widthDifference
        End If
        ' The checkbox is hidden and disabled on every load; Shown re-enables it only when
        ' MessageAllowDisable is True.
        With CheckBoxDisableMessage
            .Enabled = False
            .Visible = False
        End With

        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
    End Sub

    Private Sub MessageForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' An icon value outside the four named constants matches no case, leaving the designer
        ' image in place and playing no sound.
        Select Case m_MessageIcon
            Case MessageIconConstants.Exception
                PictureBoxMessageIcon.Image = My.Resources.MessageException
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Hand)
            Case MessageIconConstants.Information
                PictureBoxMessageIcon.Image = My.Resources.MessageInformation
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Asterisk)
            Case MessageIconConstants.Question
                PictureBoxMessageIcon.Image = My.Resources.MessageQuestion
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Question)
            Case MessageIconConstants.Warning
                PictureBoxMessageIcon.Image = My.Resources.MessageWarning
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Exclamation)
        End Select
        ' Enter triggers the button assigned to AcceptButton, and Esc triggers the one assigned to
        ' CancelButton. Each case sets Visible on every button it relies on. OkOnly assigns no
        ' CancelButton, so Esc is not wired to its OK button here.
        Select Case m_MessageButtons
            Case MessageButtonConstants.OkOnly
                Button1.Visible = False
                Button2.Visible = False
                With Button3
                    .Text = "&OK"
                    .Visible = True
                    .DialogResult = DialogResult.OK
                End With
                AcceptButton = Button3
            Case MessageButtonConstants.OkCancel
                Button1.Visible = False
                With Button2
                    .Text = "&OK"
                    .Visible = True
                    .DialogResult = DialogResult.OK
                End With
                AcceptButton = Button2
                With Button3
                    .Text = "&Cancel"
                    .Visible = True
                    .DialogResult = DialogResult.Cancel
                End With
                CancelButton = Button3
            Case MessageButtonConstants.RetryCancel
                Button1.Visible = False
                With Button2
                    .Text = "&Retry"
                    .Visible = True
                    .DialogResult = DialogResult.Retry
                End With
                AcceptButton = Button2
                With Button3
                    .Text = "&Cancel"
                    .Visible = True
                    .DialogResult = DialogResult.Cancel
                End With
                CancelButton = Button3
            Case MessageButtonConstants.YesNo
                Button1.Visible = False
                With Button2
                    .Text = "&Yes"
                    .Visible = True
                    .DialogResult = DialogResult.Yes
                End With
                AcceptButton = Button2
                With Button3
                    .Text = "&No"
                    .Visible = True
                    .DialogResult = DialogResult.No
                End With
                CancelButton = Button3
            ' In this set, the No button is neither the accept nor the cancel button, so it is
            ' reached only by click or its mnemonic, while Esc gives Cancel.
            Case MessageButtonConstants.YesNoCancel
                With Button1
                    .Text = "&Yes"
                    .Visible = True
                    .DialogResult = DialogResult.Yes
                End With
                AcceptButton = Button1
                With Button2
                    .Text = "&No"
                    .Visible = True
                    .DialogResult = DialogResult.No
                End With
                With Button3
                    .Text = "&Cancel"
                    .Visible = True
                    .DialogResult = DialogResult.Cancel
                End With
                CancelButton = Button3
        End Select
        ' This check runs after the buttons are set up. When it is False, the checkbox keeps the
        ' hidden, disabled state set in Load.
        If m_MessageAllowDisable Then
            With CheckBoxDisableMessage
                .Enabled = True
                .Visible = True
            End With
        End If
    End Sub
End Class
