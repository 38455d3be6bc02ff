Option Strict On
Option Explicit On

Namespace My.Resources

    ' The strongly-typed strings of GlobalStrings.resx (words MakeCallForm lists and parses).
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class GlobalStrings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("TeamQDesktop.GlobalStrings", GetType(GlobalStrings).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property NoAnswer() As String
            Get
                Return ResourceManager.GetString("NoAnswer")
            End Get
        End Property

        Friend Shared ReadOnly Property BusySignal() As String
            Get
                Return ResourceManager.GetString("BusySignal")
            End Get
        End Property

        Friend Shared ReadOnly Property WrongNumber() As String
            Get
                Return ResourceManager.GetString("WrongNumber")
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidNumber() As String
            Get
                Return ResourceManager.GetString("InvalidNumber")
            End Get
        End Property

        Friend Shared ReadOnly Property Minutes() As String
            Get
                Return ResourceManager.GetString("Minutes")
            End Get
        End Property

        Friend Shared ReadOnly Property Hour() As String
            Get
                Return ResourceManager.GetString("Hour")
            End Get
        End Property

        Friend Shared ReadOnly Property Hours() As String
            Get
                Return ResourceManager.GetString("Hours")
            End Get
        End Property

        Friend Shared ReadOnly Property Day() As String
            Get
                Return ResourceManager.GetString("Day")
            End Get
        End Property

        Friend Shared ReadOnly Property Days() As String
            Get
                Return ResourceManager.GetString("Days")
            End Get
        End Property

        Friend Shared ReadOnly Property Week() As String
            Get
                Return ResourceManager.GetString("Week")
            End Get
        End Property

        Friend Shared ReadOnly Property Weeks() As String
            Get
                Return ResourceManager.GetString("Weeks")
            End Get
        End Property
    End Class
End Namespace
