Partial Class ManageLogsForm
    Inherits System.Windows.Forms.Form

End Class
