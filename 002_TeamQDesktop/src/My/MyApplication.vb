' Handles application-wide events. At startup, visual styles are enabled only when the settings
' flag, OS support and the user's preference all allow it. An unhandled exception is written to
' the event log and trace, and then the user chooses whether to close or continue.
Namespace My
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            If My.Settings.EnableXPVisualStyles AndAlso VisualStyles.VisualStyleInformation.IsSupportedByOS AndAlso VisualStyles.VisualStyleInformation.IsEnabledByUser Then
                My.Application.EnableVisualStyles = True
                System.Windows.Forms.Application.EnableVisualStyles()
            Else
                My.Application.EnableVisualStyles = False
            End If
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Dim msg As String = String.Format("Unhandled Exception: {0}", e.Exception.Message)

            ' Exit is set first so that the application still closes if the dialog below cannot be
            ' shown.
            e.ExitApplication = True

            ' Each reporting step has its own Try, so a failure in one, such as an event log
            ' write, neither skips the later steps nor throws from inside the handler.
            Try
                TeamQDesktop.TeamQTrace.LogEvent(msg & vbCrLf & vbCrLf & e.Exception.StackTrace, EventLogEntryType.Error)
            Catch ex As Exception
            End Try

            Try
                TeamQDesktop.TeamQTrace.TraceError(msg, -1)
            Catch ex As Exception
            End Try

            Try
                ' Yes leaves ExitApplication True and closes the application; No clears it so
                ' execution resumes past the error.
                If MessageBox.Show(msg & vbCrLf & vbCrLf & "You may exit the application or choose to continue. If you click 'No' the application will ignore the error and attempt to continue. If you click 'Yes' the application will close immediately." & vbCrLf & vbCrLf & "Close the application?", "Unhandled Exception", MessageBoxButtons.YesNo, MessageBoxIcon.Hand) = DialogResult.No Then
                    e.ExitApplication = False
                End If
            Catch ex As Exception
            End Try
        End Sub

    End Class
End Namespace
