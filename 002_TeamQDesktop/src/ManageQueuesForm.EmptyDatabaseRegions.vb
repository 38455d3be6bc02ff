Imports System.Data.SqlClient

Partial Public Class ManageQueuesForm

#Region " Database "
#Region " Queues "
#End Region

#Region " Speech Settings (tts) "
#End Region

#Region " Phrase Catalog "
#End Region
#End Region

End Class
