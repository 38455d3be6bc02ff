''' <summary>
''' The choice lists of SettingsForm. Each value is the ClientFormGlobals setting value of the same
''' meaning, which the notifications read back from My.Settings.
''' </summary>
Friend NotInheritable Class TeamQDesktopForm

    Friend Enum DisplayMessagesFlags As Integer
        ShowNone = ClientFormGlobals.NotifyShowMessageSettings.ShowNever
        ShowMinimized = ClientFormGlobals.NotifyShowMessageSettings.ShowWhenMinimized
        ShowAll = ClientFormGlobals.NotifyShowMessageSettings.ShowAlways
    End Enum

    Friend Enum PlaySoundFlags As Integer
        UseNone = ClientFormGlobals.NotifyPlaySoundSettings.PlayNo
        UseAll = ClientFormGlobals.NotifyPlaySoundSettings.PlayYes
        UseUnconnected = ClientFormGlobals.NotifyPlaySoundSettings.PlayUnlessConnected
    End Enum

    Friend Enum NotifyOptions As Integer
        ActionNone = ClientFormGlobals.NotifyWindowActionSettings.None
        ActionShow = ClientFormGlobals.NotifyWindowActionSettings.Activate
        ActionFlash = ClientFormGlobals.NotifyWindowActionSettings.Flash
        ActionShowUnconnected = ClientFormGlobals.NotifyWindowActionSettings.ActivateUnlessConnected
        ActionFlashUnconnected = ClientFormGlobals.NotifyWindowActionSettings.FlashUnlessConnected
    End Enum

    ''' <summary>The setting EnableXPVisualStyles is True for XPVisualStyles.</summary>
    Friend Enum VisualStyleType As Integer
        XPVisualStyles = 0
        ClassicApplicationStyles = 1
    End Enum

End Class
