' Stand-in for the Microsoft.Reporting.WinForms report control library, which can't be had here: the
' types the reports program uses, with only the members it calls. See ReportViewer.vb for what the
' control shows.

Namespace Microsoft.Reporting.WinForms

    Public Enum DisplayMode
        Normal
        PrintLayout
    End Enum

    ''' <summary>A named data source of a report: a DataTable, a BindingSource or another list.</summary>
    Public Class ReportDataSource
        Public Sub New(name As String, dataSourceValue As Object)
            Me.Name = name
            Me.Value = dataSourceValue
        End Sub
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class ReportDataSourceCollection
        Inherits Collection(Of ReportDataSource)
        Default Public Overloads ReadOnly Property Item(name As String) As ReportDataSource
            Get
                Return Me.FirstOrDefault(Function(d) String.Equals(d.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ''' <summary>A parameter value handed to a report; every value is kept as text.</summary>
    Public Class ReportParameter
        Public Sub New(name As String, value As String)
            Me.Name = name
            Values.Add(value)
        End Sub
        Public Property Name As String
        Public ReadOnly Property Values As New StringCollection
    End Class

    ''' <summary>A parameter as the report declares it, with its current values.</summary>
    Public Class ReportParameterInfo
        Friend Sub New(name As String, values As IList(Of String))
            Me.Name = name
            Me.Values = values
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property Values As IList(Of String)
    End Class

    Public Class ReportParameterInfoCollection
        Inherits ReadOnlyCollection(Of ReportParameterInfo)
        Friend Sub New(list As IList(Of ReportParameterInfo))
            MyBase.New(list)
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As ReportParameterInfo
            Get
                Return Me.FirstOrDefault(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class SubreportProcessingEventArgs
        Inherits EventArgs
        Friend Sub New(reportPath As String, parameters As ReportParameterInfoCollection)
            Me.ReportPath = reportPath
            Me.Parameters = parameters
        End Sub
        ''' <summary>The subreport's name as the parent report names it.</summary>
        Public ReadOnly Property ReportPath As String
        Public ReadOnly Property Parameters As ReportParameterInfoCollection
        Public ReadOnly Property DataSources As New ReportDataSourceCollection
    End Class

    Public Delegate Sub SubreportProcessingEventHandler(sender As Object, e As SubreportProcessingEventArgs)

    Public Class DrillthroughEventArgs
        Inherits CancelEventArgs
        Friend Sub New(reportPath As String, report As LocalReport)
            Me.ReportPath = reportPath
            Me.Report = report
        End Sub
        Public ReadOnly Property ReportPath As String
        Public ReadOnly Property Report As LocalReport
    End Class

    Public Class BackEventArgs
        Inherits CancelEventArgs
        Friend Sub New(parentReport As LocalReport)
            Me.ParentReport = parentReport
        End Sub
        ''' <summary>The report shown again after Back.</summary>
        Public ReadOnly Property ParentReport As LocalReport
    End Class

    Public Class HyperlinkEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class Warning
        Friend Sub New(message As String)
            Me.Message = message
        End Sub
        Public ReadOnly Property Message As String
    End Class

    Public Class RenderingCompleteEventArgs
        Inherits EventArgs
        Friend Sub New(exception As Exception, warnings As IList(Of Warning))
            Me.Exception = exception
            Me.Warnings = warnings
        End Sub
        Public ReadOnly Property Exception As Exception
        Public ReadOnly Property Warnings As IList(Of Warning)
    End Class

    Public Class ReportErrorEventArgs
        Inherits EventArgs
        Friend Sub New(exception As Exception)
            Me.Exception = exception
        End Sub
        Public ReadOnly Property Exception As Exception
    End Class

    ''' <summary>
    ''' A report definition (ReportPath, a .rdlc file) with its data sources and parameter values.
    ''' </summary>
    Public Class LocalReport
        Private ReadOnly _parameters As New Dictionary(Of String, ReportParameter)(StringComparer.OrdinalIgnoreCase)
        Private _drillthroughName As String

        Public Sub New()
        End Sub

        Friend Sub New(drillthroughName As String, drillthroughParameters As IList(Of ReportParameter), reportPath As String)
            _drillthroughName = drillthroughName
            Me.ReportPath = reportPath
            Me.OriginalParametersToDrillthrough = New ReadOnlyCollection(Of ReportParameter)(drillthroughParameters)
            For Each p As ReportParameter In drillthroughParameters
                _parameters(p.Name) = p
            Next
        End Sub

        Public Property ReportPath As String
        Public ReadOnly Property DataSources As New ReportDataSourceCollection
        Public Property ShowDetailedSubreportMessages As Boolean
        Public ReadOnly Property OriginalParametersToDrillthrough As IList(Of ReportParameter) = New ReadOnlyCollection(Of ReportParameter)(New List(Of ReportParameter))

        Public ReadOnly Property IsDrillthroughReport As Boolean
            Get
                Return _drillthroughName IsNot Nothing
            End Get
        End Property

        ''' <summary>The report's name: the drillthrough target, else the file name of ReportPath.</summary>
        Friend ReadOnly Property DisplayNameForUse As String
            Get
                If _drillthroughName IsNot Nothing Then Return _drillthroughName
                Return IO.Path.GetFileNameWithoutExtension(If(ReportPath, "").Replace("\"c, "/"c).Split("/"c).Last())
            End Get
        End Property

        Public Event SubreportProcessing As SubreportProcessingEventHandler

        ''' <summary>
        ''' Any parameter name is stored without checking it against the ReportParameters of the
        ''' report definition, unlike the real LocalReport, which rejects a parameter the report
        ''' does not declare.
        ''' </summary>
        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            For Each p As ReportParameter In parameters
                _parameters(p.Name) = p
            Next
        End Sub

        ''' <summary>The first value of a parameter that was set, or Nothing.</summary>
        Friend Function ParameterValue(name As String) As String
            Dim p As ReportParameter = Nothing
            If _parameters.TryGetValue(name, p) AndAlso p.Values.Count > 0 Then Return p.Values(0)
            Return Nothing
        End Function

        Friend Sub OnSubreportProcessing(e As SubreportProcessingEventArgs)
            RaiseEvent SubreportProcessing(Me, e)
        End Sub
    End Class

End Namespace
