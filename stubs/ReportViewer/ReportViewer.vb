' Stand-in for the Microsoft.Reporting.WinForms ReportViewer control, which can't be had here. It
' renders no report layout: it reads the report definition (.rdlc) named by LocalReport.ReportPath
' and shows, under the report's name and parameter values, each table of the definition as a grid
' of its data source's rows. It knows this plain subset of the definition:
'   Report/ReportParameters/ReportParameter[@Name]/DataType      declared parameters
'   Report/DataSets/DataSet[@Name]/Fields/Field[@Name]             the columns shown
'   Report/Body/ReportItems/Tablix                                 a table over a data set:
'       DataSetName, Group (an expression: one heading per value), Visibility/Hidden (rows hidden),
'       Header[@Field] (the columns shown, with heading expressions; else all Fields), Subreport
'       (run per group or per row; Visibility/Hidden skips it),
'       Action/Drillthrough/ReportName + Parameters/Parameter[@Name]/Value (a link column per row)
'   Report/Body/ReportItems/Subreport/ReportName + Parameters     a subreport run once
' Expressions are text or =Fields!Name.Value, =Parameters!Name.Value, =Not Parameters!Name.Value.
' Subreports get their data through LocalReport.SubreportProcessing; a row's link raises
' Drillthrough and shows the target report, and Back returns to the report before it.

Namespace Microsoft.Reporting.WinForms

    Public Class ReportViewer
        Inherits UserControl

        Private _current As New LocalReport
        Private ReadOnly _history As New Stack(Of LocalReport)
        Private ReadOnly _back As New Button With {.Text = "< Back", .AutoSize = True, .Visible = False}
        Private ReadOnly _title As New Label With {.AutoSize = True, .Padding = New Padding(4, 6, 4, 4)}
        Private ReadOnly _body As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True, .BackColor = Color.White}

        Public Event Back(sender As Object, e As BackEventArgs)
        Public Event Drillthrough(sender As Object, e As DrillthroughEventArgs)
        Public Event Hyperlink(sender As Object, e As HyperlinkEventArgs)
        Public Event RenderingBegin(sender As Object, e As CancelEventArgs)
        Public Event RenderingComplete(sender As Object, e As RenderingCompleteEventArgs)
        Public Event ReportError(sender As Object, e As ReportErrorEventArgs)

        ''' <summary>Everything a table or subreport needs while it is shown.</summary>
        Private Class RenderContext
            Public Report As LocalReport
            Public Definition As XElement
            Public Folder As String
            Public Sources As ReportDataSourceCollection
            Public Params As Func(Of String, String)
            Public Indent As Integer
        End Class

        Public Sub New()
            Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
            bar.Controls.AddRange(New Control() {_back, _title})
            Me.Controls.Add(_body)
            Me.Controls.Add(bar)
            AddHandler _back.Click, Sub() GoBack()
        End Sub

        ''' <summary>The report shown: the top-level one, or the drillthrough report opened from it.</summary>
        Public ReadOnly Property LocalReport As LocalReport
            Get
                Return _current
            End Get
        End Property

        Public Property DocumentMapWidth As Integer
        Public ReadOnly Property DisplayMode As DisplayMode = DisplayMode.Normal

        ''' <summary>Shows the report again with its current data and parameters.</summary>
        Public Sub RefreshReport()
            Render()
        End Sub

        ''' <summary>Text shown in the body, for a look at the report without the screen.</summary>
        Public Function GetText() As String
            Dim lines As New List(Of String) From {_title.Text}
            For Each c As Control In _body.Controls
                If TypeOf c Is DataGridView Then
                    lines.Add(String.Join(" | ", CType(c, DataGridView).Columns.Cast(Of DataGridViewColumn).Select(Function(x) x.HeaderText)))
                    For Each r As DataGridViewRow In CType(c, DataGridView).Rows
                        lines.Add(String.Join(" | ", r.Cells.Cast(Of DataGridViewCell).Select(Function(x) CStr(x.FormattedValue))))
                    Next
                Else
                    lines.Add(c.Text)
                End If
            Next
            Return String.Join(Environment.NewLine, lines)
        End Function

        ''' <summary>Opens the drillthrough target of a row's link, as a click on it does.</summary>
        Public Sub PerformDrillthrough(reportName As String, rowIndex As Integer)
            For Each grid As DataGridView In _body.Controls.OfType(Of DataGridView)()
                If grid.Columns.Cast(Of DataGridViewColumn).Any(Function(c) c.DataPropertyName = "->" & reportName) Then
                    Dim tag = CType(grid.Tag, Tuple(Of List(Of DataRow), List(Of XElement), RenderContext))
                    DoDrillthrough(tag.Item2.First(Function(a) Target(a) = reportName), tag.Item1(rowIndex), tag.Item3)
                    Return
                End If
            Next
            Throw New ArgumentException("No drillthrough link to " & reportName)
        End Sub

        Public Sub PerformBack()
            GoBack()
        End Sub

        Private Sub Render()
            Dim begin As New CancelEventArgs
            RaiseEvent RenderingBegin(Me, begin)
            If begin.Cancel Then Return
            Dim failure As Exception = Nothing
            _body.SuspendLayout()
            For Each c As Control In _body.Controls.Cast(Of Control).ToList()
                c.Dispose()
            Next
            _back.Visible = _history.Count > 0
            Try
                Dim path As String = ResolvePath(_current.ReportPath)
                Dim definition As XElement = XDocument.Load(path).Root
                Dim report As LocalReport = _current
                Dim values = From p In Elems(Elem(definition, "ReportParameters"), "ReportParameter")
                             Let v = report.ParameterValue(p.@Name)
                             Where Not String.IsNullOrEmpty(v) Select p.@Name & "=" & v
                _title.Text = report.DisplayNameForUse & "    " & String.Join(", ", values)
                RenderItems(Elem(Elem(definition, "Body"), "ReportItems"), New RenderContext With {
                    .Report = report, .Definition = definition, .Folder = IO.Path.GetDirectoryName(path),
                    .Sources = report.DataSources, .Params = AddressOf report.ParameterValue})
            Catch ex As Exception
                failure = ex
                RaiseEvent ReportError(Me, New ReportErrorEventArgs(ex))
                AddLabel("An error occurred during local report processing. " & ex.Message, 0, Color.DarkRed)
            End Try
            _body.ResumeLayout()
            RaiseEvent RenderingComplete(Me, New RenderingCompleteEventArgs(failure, New List(Of Warning)))
        End Sub

        Private Sub RenderItems(items As XElement, ctx As RenderContext)
            For Each item As XElement In Elems(items, Nothing)
                Select Case item.Name.LocalName
                    Case "Tablix"
                        RenderTablix(item, ctx)
                    Case "Subreport"
                        RenderSubreport(item, Nothing, ctx)
                    Case "Textbox"
                        AddLabel(CStr(Eval(Elem(item, "Value")?.Value, Nothing, ctx)), ctx.Indent, Color.Black)
                End Select
            Next
        End Sub

        Private Sub RenderTablix(tablix As XElement, ctx As RenderContext)
            Dim dataSetName As String = Elem(tablix, "DataSetName").Value
            Dim source As ReportDataSource = ctx.Sources(dataSetName)
            If source Is Nothing Then Throw New InvalidOperationException($"A data source instance has not been supplied for the data source '{dataSetName}'.")
            Dim rows As List(Of DataRow) = RowsOf(source.Value)
            Dim hidden As Boolean = CBool(If(Eval(Elem(Elem(tablix, "Visibility"), "Hidden")?.Value, Nothing, ctx), False))
            Dim subreports = Elems(tablix, "Subreport").ToList()
            Dim group As String = Elem(tablix, "Group")?.Value
            AddLabel($"{dataSetName}: {rows.Count} row(s)" & If(hidden AndAlso rows.Count > 0, " (details not expanded)", ""), ctx.Indent, Color.DimGray)
            If group IsNot Nothing Then
                For Each g In rows.GroupBy(Function(r) CStr(Eval(group, r, ctx)))
                    AddLabel(group.TrimStart("="c).Replace("Fields!", "").Replace(".Value", "") & ": " & g.Key, ctx.Indent, Color.Navy)
                    For Each s As XElement In subreports
                        RenderSubreport(s, g.First(), ctx)
                    Next
                    If Not hidden Then AddGrid(tablix, g.ToList(), ctx)
                Next
            Else
                If Not hidden AndAlso rows.Count > 0 Then AddGrid(tablix, rows, ctx)
                If subreports.Count > 0 Then
                    For Each r As DataRow In rows
                        AddLabel(String.Join("  ", FieldNames(dataSetName, ctx).Take(4).Where(Function(f) r.Table.Columns.Contains(f)).Select(Function(f) f & ": " & CStr(If(IsDBNull(r(f)), "", r(f))))), ctx.Indent, Color.Navy)
                        For Each s As XElement In subreports
                            RenderSubreport(s, r, ctx)
                        Next
                    Next
                End If
            End If
        End Sub

        Private Sub RenderSubreport(subreport As XElement, row As DataRow, ctx As RenderContext)
            If CBool(If(Eval(Elem(Elem(subreport, "Visibility"), "Hidden")?.Value, row, ctx), False)) Then Return
            Dim name As String = Elem(subreport, "ReportName").Value
            Dim given As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each p As XElement In Elems(Elem(subreport, "Parameters"), "Parameter")
                given(p.@Name) = ToText(Eval(Elem(p, "Value")?.Value, row, ctx))
            Next
            Try
                Dim path As String = IO.Path.Combine(ctx.Folder, name & ".rdlc")
                Dim definition As XElement = XDocument.Load(path).Root
                Dim infos As New List(Of ReportParameterInfo)
                For Each p As XElement In Elems(Elem(definition, "ReportParameters"), "ReportParameter")
                    Dim v As String = Nothing
                    given.TryGetValue(p.@Name, v)
                    infos.Add(New ReportParameterInfo(p.@Name, Elem(p, "DataType")?.Value, New List(Of String) From {v}))
                Next
                Dim e As New SubreportProcessingEventArgs(name, New ReportParameterInfoCollection(infos))
                ctx.Report.OnSubreportProcessing(e)
                RenderItems(Elem(Elem(definition, "Body"), "ReportItems"), New RenderContext With {
                    .Report = ctx.Report, .Definition = definition, .Folder = ctx.Folder, .Sources = e.DataSources,
                    .Params = Function(n) If(given.ContainsKey(n), given(n), Nothing), .Indent = ctx.Indent + 1})
            Catch ex As Exception
                AddLabel("Error: Subreport could not be shown." & If(ctx.Report.ShowDetailedSubreportMessages, " " & ex.Message, ""), ctx.Indent + 1, Color.DarkRed)
            End Try
        End Sub

        Private Sub AddGrid(tablix As XElement, rows As List(Of DataRow), ctx As RenderContext)
            Dim dataSetName As String = Elem(tablix, "DataSetName").Value
            Dim shown As New DataTable
            Dim headers = Elems(tablix, "Header").ToList()
            Dim fields = If(headers.Count > 0, headers.Select(Function(h) h.@Field), FieldNames(dataSetName, ctx)).Where(Function(f) rows(0).Table.Columns.Contains(f)).ToList()
            For Each f As String In fields
                Dim header As XElement = headers.FirstOrDefault(Function(h) h.@Field = f)
                Dim caption As String = If(header Is Nothing, Nothing, CStr(Eval(header.Value, Nothing, ctx)))
                shown.Columns.Add(f).Caption = If(String.IsNullOrEmpty(caption), f, caption)
            Next
            ' A drillthrough action is a column of links that show the target report's name.
            Dim actions = Elems(tablix, "Action").ToList()
            For Each a As XElement In actions
                shown.Columns.Add("->" & Target(a)).Caption = ""
            Next
            For Each r As DataRow In rows
                shown.Rows.Add(fields.Select(Function(f) ToText(r(f))).Concat(actions.Select(Function(a) Target(a))).ToArray())
            Next
            Dim grid As New DataGridView With {.ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False,
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells, .BackgroundColor = Color.White,
                .Margin = New Padding(4 + 20 * ctx.Indent, 2, 4, 6)}
            grid.Tag = Tuple.Create(rows, actions, ctx)
            _body.Controls.Add(grid)
            grid.DataSource = shown
            For Each c As DataGridViewColumn In grid.Columns
                c.HeaderText = shown.Columns(c.DataPropertyName).Caption
                If c.DataPropertyName.StartsWith("->") Then c.DefaultCellStyle = New DataGridViewCellStyle With {.ForeColor = Color.Blue, .Font = New Font(grid.Font, FontStyle.Underline)}
            Next
            grid.Width = Math.Max(200, Me.ClientSize.Width - 40 - 20 * ctx.Indent)
            grid.Height = Math.Min(360, grid.ColumnHeadersHeight + rows.Count * grid.RowTemplate.Height + SystemInformation.HorizontalScrollBarHeight + 4)
            AddHandler grid.CellClick,
                Sub(sender, e)
                    If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso grid.Columns(e.ColumnIndex).DataPropertyName.StartsWith("->") Then
                        DoDrillthrough(actions.First(Function(a) "->" & Target(a) = grid.Columns(e.ColumnIndex).DataPropertyName), rows(e.RowIndex), ctx)
                    End If
                End Sub
        End Sub

        Private Sub DoDrillthrough(action As XElement, row As DataRow, ctx As RenderContext)
            Dim name As String = Target(action)
            Dim parameters As New List(Of ReportParameter)
            For Each p As XElement In Elems(Elem(Elem(action, "Drillthrough"), "Parameters"), "Parameter")
                parameters.Add(New ReportParameter(p.@Name, ToText(Eval(Elem(p, "Value")?.Value, row, ctx))))
            Next
            Dim report As New LocalReport(name, parameters, IO.Path.Combine(ctx.Folder, name & ".rdlc")) With {.ShowDetailedSubreportMessages = _current.ShowDetailedSubreportMessages}
            Dim e As New DrillthroughEventArgs(name, report)
            Try
                RaiseEvent Drillthrough(Me, e)
            Catch ex As Exception
                RaiseEvent ReportError(Me, New ReportErrorEventArgs(ex))
                MessageBox.Show(ex.Message, name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
            If e.Cancel Then Return
            _history.Push(_current)
            _current = report
            Render()
        End Sub

        Private Sub GoBack()
            If _history.Count = 0 Then Return
            Dim e As New BackEventArgs(_history.Peek())
            RaiseEvent Back(Me, e)
            If e.Cancel Then Return
            _current = _history.Pop()
            Render()
        End Sub

        Private Function FieldNames(dataSetName As String, ctx As RenderContext) As IEnumerable(Of String)
            Dim ds As XElement = Elems(Elem(ctx.Definition, "DataSets"), "DataSet").FirstOrDefault(Function(d) d.@Name = dataSetName)
            Return Elems(Elem(ds, "Fields"), "Field").Select(Function(f) If(Elem(f, "DataField")?.Value, f.@Name)).ToList()
        End Function

        ''' <summary>The value of an expression: text, or a field of the row, or a parameter.</summary>
        Private Shared Function Eval(expression As String, row As DataRow, ctx As RenderContext) As Object
            If expression Is Nothing Then Return Nothing
            Dim text As String = expression.Trim()
            If Not text.StartsWith("=") Then Return text
            Dim m As Match = Regex.Match(text, "^=\s*(Not\s+)?(Fields|Parameters)!(\w+)\.Value$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New NotSupportedException("Expression not supported by this viewer: " & text)
            Dim value As Object
            If m.Groups(2).Value.Equals("Fields", StringComparison.OrdinalIgnoreCase) Then
                value = If(row Is Nothing OrElse Not row.Table.Columns.Contains(m.Groups(3).Value) OrElse IsDBNull(row(m.Groups(3).Value)), Nothing, row(m.Groups(3).Value))
            Else
                value = ctx.Params(m.Groups(3).Value)
            End If
            If m.Groups(1).Success Then Return Not CBool(If(value, False))
            Return value
        End Function

        Private Shared Function ToText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            Return value.ToString()
        End Function

        Private Shared Function RowsOf(value As Object) As List(Of DataRow)
            If TypeOf value Is DataTable Then Return CType(value, DataTable).DefaultView.Cast(Of DataRowView).Select(Function(v) v.Row).ToList()
            If TypeOf value Is BindingSource Then Return CType(value, BindingSource).List.Cast(Of DataRowView).Select(Function(v) v.Row).ToList()
            If TypeOf value Is DataView Then Return CType(value, DataView).Cast(Of DataRowView).Select(Function(v) v.Row).ToList()
            Throw New NotSupportedException("Data source type not supported by this viewer: " & value?.GetType().Name)
        End Function

        Private Shared Function Target(action As XElement) As String
            Return Elem(Elem(action, "Drillthrough"), "ReportName").Value
        End Function

        Private Shared Function Elem(parent As XElement, name As String) As XElement
            Return Elems(parent, name).FirstOrDefault()
        End Function

        Private Shared Function Elems(parent As XElement, name As String) As IEnumerable(Of XElement)
            If parent Is Nothing Then Return Enumerable.Empty(Of XElement)()
            Return parent.Elements().Where(Function(e) name Is Nothing OrElse e.Name.LocalName = name)
        End Function

        ''' <summary>A relative path is looked for in the current folder, then beside the program.</summary>
        Private Shared Function ResolvePath(reportPath As String) As String
            If String.IsNullOrEmpty(reportPath) Then Throw New InvalidOperationException("The report definition for report has not been specified.")
            Dim path As String = reportPath.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not File.Exists(path) AndAlso Not IO.Path.IsPathRooted(path) Then path = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, path)
            If Not File.Exists(path) Then Throw New FileNotFoundException("Could not find file '" & reportPath & "'.")
            Return IO.Path.GetFullPath(path)
        End Function

        Private Sub AddLabel(text As String, indent As Integer, color As Color)
            _body.Controls.Add(New Label With {.Text = text, .AutoSize = True, .ForeColor = color, .Margin = New Padding(4 + 20 * indent, 4, 4, 2)})
        End Sub
    End Class

End Namespace
