Option Strict Off
Option Explicit On

Partial Public Class ReportsDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub TeamStatusStatisticsRowChangeEventHandler(ByVal sender As Object, ByVal e As TeamStatusStatisticsRowChangeEvent)
    
End Class
