' An exception in a window's event handler fails the test that pumps the window, instead of opening a modal
' box that waits for a click under Xvfb: Mono's ThreadExceptionDialog, or the desktop's unhandled-exception
' box, which Mono's My.Application hooks to Application.ThreadException as soon as it exists. The handler
' replaces those already there (Mono keeps the event in the field ThreadException); one added later runs after
' it and is never reached.
Public Module WindowErrors
    Private ReadOnly m_fail As Threading.ThreadExceptionEventHandler = Sub(sender, e) ExceptionDispatchInfo.Capture(e.Exception).Throw()

    Public Sub FailTheTest()
        GetType(Application).GetField("ThreadException", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, m_fail)
    End Sub
End Module
