''' <summary>
''' The user32 window functions the main window uses to find its place in the z-order of the
''' desktop's top-level windows.
''' </summary>
Friend NotInheritable Class Win32Functions

    Friend Declare Function GetTopWindow Lib "user32" (ByVal hWnd As IntPtr) As IntPtr
    Friend Declare Function GetWindow Lib "user32" (ByVal hWnd As IntPtr, ByVal uCmd As UInteger) As IntPtr
    Friend Declare Function IsWindowVisible Lib "user32" (ByVal hWnd As IntPtr) As Boolean
    Friend Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hWnd As IntPtr, ByVal lpString As String, ByVal nMaxCount As Integer) As Integer

End Class
