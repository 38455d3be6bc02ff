' Stand-in for the Microsoft.Reporting.WinForms ReportViewer control, which can't be had here. It
' renders no report layout: it reads the report definition (.rdlc, RDL 2016/01) named by
' LocalReport.ReportPath and shows, under the report's name and parameter values, each Tablix of the
' report's body as a grid of its data set's rows. It reads these parts of the definition:
'   ReportParameters/ReportParameter[@Name]                       the parameters shown and handed on
'   DataSets/DataSet[@Name]/Fields/Field[@Name]/DataField         the column a field reads
'   ReportSections/ReportSection/Body/ReportItems/Tablix          a table over its DataSetName:
'       each TablixBody/TablixRows row belongs to a leaf TablixMember of TablixRowHierarchy. Rows
'       outside any group head the columns; a Group with GroupExpressions splits the rows into
'       groups, and its own rows are shown once per group (a Textbox as the group's heading); the
'       Details group (a Group without GroupExpressions) holds the detail row, one Textbox a column,
'       hidden while its Visibility/Hidden is true. A Textbox with ActionInfo/Actions/Action/
'       Drillthrough (ReportName, Parameters) is a column of links. A Subreport (ReportName,
'       Parameters, Visibility/Hidden) runs once per group, or once per row within Details.
' A Textbox shows its TextRuns' values. Expressions are text, =Fields!Name.Value,
' =Parameters!Name.Value, =Not Parameters!Name.Value and =IIf(IsNothing(x), "text", y).
' Subreports get their data through LocalReport.SubreportProcessing; a link raises Drillthrough and
' shows the target report, and Back returns to the report before it.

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
        ''' <summary>
        ''' This stub never raises Hyperlink, while the real control raises it when a hyperlink in
        ''' the report is clicked.
        ''' </summary>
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
            Public Fields As IDictionary(Of String, String)
        End Class

        ''' <summary>The Textboxes and Subreports of a Tablix, by the scope of the row each stands in.</summary>
        Private Class TablixLayout
            Public DataSetName As String
            Public Headers As New List(Of XElement)
            Public GroupExpressions As New List(Of String)
            Public GroupLabels As New List(Of XElement)
            Public GroupSubreports As New List(Of XElement)
            Public DetailCells As New List(Of XElement)
            Public DetailHidden As String
            Public RowSubreports As New List(Of XElement)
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

        ''' <summary>
        ''' The width is only stored here because this stub draws no document map; in the real
        ''' control it sets the width of the document map pane.
        ''' </summary>
        Public Property DocumentMapWidth As Integer
        Public ReadOnly Property DisplayMode As DisplayMode = DisplayMode.Normal

        ''' <summary>Shows the report again with its current data and parameters.</summary>
        Public Sub RefreshReport()
            ' In this stub the report renders on the calling thread, so RenderingBegin,
            ' ReportError and RenderingComplete have all fired before RefreshReport returns. The
            ' real control processes the report in the background and raises RenderingComplete
            ' later.
            Render()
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
                RenderItems(definition, New RenderContext With {
                    .Report = report, .Definition = definition, .Folder = IO.Path.GetDirectoryName(path),
                    .Sources = report.DataSources, .Params = AddressOf report.ParameterValue})
            Catch ex As Exception
                failure = ex
                RaiseEvent ReportError(Me, New ReportErrorEventArgs(ex))
                AddLabel("An error occurred during local report processing. " & ex.Message, 0, Color.DarkRed)
            End Try
            _body.ResumeLayout()
            ' In this stub Warnings is always an empty list, unlike the real control, which passes
            ' on the warnings raised while the report is processed.
            RaiseEvent RenderingComplete(Me, New RenderingCompleteEventArgs(failure, New List(Of Warning)))
        End Sub

        Private Sub RenderItems(definition As XElement, ctx As RenderContext)
            Dim items As XElement = Elem(Elem(Elem(Elem(definition, "ReportSections"), "ReportSection"), "Body"), "ReportItems")
            For Each tablix As XElement In Elems(items, "Tablix")
                RenderTablix(ReadTablix(tablix), ctx)
            Next
        End Sub

        ''' <summary>Sorts the body rows by the leaf member of the row hierarchy each belongs to.</summary>
        Private Shared Function ReadTablix(tablix As XElement) As TablixLayout
            Dim layout As New TablixLayout With {.DataSetName = Elem(tablix, "DataSetName").Value}
            Dim leaves As New List(Of Tuple(Of Boolean, XElement))
            For Each m As XElement In Elems(Elem(Elem(tablix, "TablixRowHierarchy"), "TablixMembers"), "TablixMember")
                Walk(m, False, Nothing, leaves, layout)
            Next
            Dim rows As List(Of XElement) = Elems(Elem(Elem(tablix, "TablixBody"), "TablixRows"), "TablixRow").ToList()
            For i As Integer = 0 To Math.Min(rows.Count, leaves.Count) - 1
                Dim grouped As Boolean = leaves(i).Item1
                Dim details As XElement = leaves(i).Item2
                If details IsNot Nothing Then layout.DetailHidden = Elem(Elem(details, "Visibility"), "Hidden")?.Value
                For Each cell As XElement In Elems(Elem(rows(i), "TablixCells"), "TablixCell")
                    Dim item As XElement = Elems(Elem(cell, "CellContents"), Nothing).FirstOrDefault(Function(x) x.Name.LocalName = "Textbox" OrElse x.Name.LocalName = "Subreport")
                    If item Is Nothing Then Continue For
                    If item.Name.LocalName = "Subreport" Then
                        If details IsNot Nothing Then layout.RowSubreports.Add(item) Else layout.GroupSubreports.Add(item)
                    ElseIf details IsNot Nothing Then
                        layout.DetailCells.Add(item)
                    ElseIf grouped Then
                        layout.GroupLabels.Add(item)
                    Else
                        layout.Headers.Add(item)
                    End If
                Next
            Next
            Return layout
        End Function

        Private Shared Sub Walk(member As XElement, grouped As Boolean, details As XElement, leaves As List(Of Tuple(Of Boolean, XElement)), layout As TablixLayout)
            Dim group As XElement = Elem(member, "Group")
            If group IsNot Nothing Then
                Dim expressions As XElement = Elem(group, "GroupExpressions")
                If expressions Is Nothing Then
                    details = member
                Else
                    grouped = True
                    If layout.GroupExpressions.Count = 0 Then layout.GroupExpressions.AddRange(Elems(expressions, "GroupExpression").Select(Function(x) x.Value))
                End If
            End If
            Dim children As XElement = Elem(member, "TablixMembers")
            If children Is Nothing Then
                leaves.Add(Tuple.Create(grouped, details))
                Return
            End If
            For Each m As XElement In Elems(children, "TablixMember")
                Walk(m, grouped, details, leaves, layout)
            Next
        End Sub

        Private Sub RenderTablix(layout As TablixLayout, parent As RenderContext)
            Dim source As ReportDataSource = parent.Sources(layout.DataSetName)
            If source Is Nothing Then Throw New InvalidOperationException($"A data source instance has not been supplied for the data source '{layout.DataSetName}'.")
            Dim dataSet As XElement = Elems(Elem(parent.Definition, "DataSets"), "DataSet").FirstOrDefault(Function(d) d.@Name = layout.DataSetName)
            Dim ctx As New RenderContext With {.Report = parent.Report, .Definition = parent.Definition, .Folder = parent.Folder, .Sources = parent.Sources,
                .Params = parent.Params, .Indent = parent.Indent,
                .Fields = Elems(Elem(dataSet, "Fields"), "Field").ToDictionary(Function(f) f.@Name, Function(f) If(Elem(f, "DataField")?.Value, f.@Name), StringComparer.OrdinalIgnoreCase)}
            Dim rows As List(Of DataRow) = RowsOf(source.Value)
            Dim hidden As Boolean = CBool(If(Eval(layout.DetailHidden, Nothing, ctx), False))
            AddLabel($"{layout.DataSetName}: {rows.Count} row(s)" & If(hidden AndAlso rows.Count > 0, " (details not expanded)", ""), ctx.Indent, Color.DimGray)
            If layout.GroupExpressions.Count > 0 Then
                For Each g In rows.GroupBy(Function(r) String.Join(vbTab, layout.GroupExpressions.Select(Function(x) ToText(Eval(x, r, ctx)))))
                    For Each label As XElement In layout.GroupLabels
                        AddLabel(TextOf(label, g.First(), ctx), ctx.Indent, Color.Navy)
                    Next
                    For Each s As XElement In layout.GroupSubreports
                        RenderSubreport(s, g.First(), ctx)
                    Next
                    If Not hidden Then AddGrid(layout, g.ToList(), ctx)
                Next
            Else
                If Not hidden AndAlso rows.Count > 0 Then AddGrid(layout, rows, ctx)
                For Each r As DataRow In If(layout.RowSubreports.Count > 0, rows, New List(Of DataRow))
                    AddLabel(String.Join("  ", layout.DetailCells.Take(4).Select(Function(c, i) Caption(layout, i, ctx) & ": " & TextOf(c, r, ctx))), ctx.Indent, Color.Navy)
                    For Each s As XElement In layout.RowSubreports
                        RenderSubreport(s, r, ctx)
                    Next
                Next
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
                    infos.Add(New ReportParameterInfo(p.@Name, New List(Of String) From {v}))
                Next
                Dim e As New SubreportProcessingEventArgs(name, New ReportParameterInfoCollection(infos))
                ctx.Report.OnSubreportProcessing(e)
                RenderItems(definition, New RenderContext With {
                    .Report = ctx.Report, .Definition = definition, .Folder = ctx.Folder, .Sources = e.DataSources,
                    .Params = Function(n) If(given.ContainsKey(n), given(n), Nothing), .Indent = ctx.Indent + 1})
            Catch ex As Exception
                AddLabel("Error: Subreport could not be shown." & If(ctx.Report.ShowDetailedSubreportMessages, " " & ex.Message, ""), ctx.Indent + 1, Color.DarkRed)
            End Try
        End Sub

        ''' <summary>A grid of the detail row's Textboxes under the header row's; a Textbox with a
        ''' drillthrough action is a column of links.</summary>
        Private Sub AddGrid(layout As TablixLayout, rows As List(Of DataRow), ctx As RenderContext)
            Dim shown As New DataTable
            For i As Integer = 0 To layout.DetailCells.Count - 1
                shown.Columns.Add("c" & i).Caption = Caption(layout, i, ctx)
            Next
            For Each r As DataRow In rows
                shown.Rows.Add(layout.DetailCells.Select(Function(c) CObj(TextOf(c, r, ctx))).ToArray())
            Next
            Dim actions As List(Of XElement) = layout.DetailCells.Select(Function(c) Elem(Elem(Elem(c, "ActionInfo"), "Actions"), "Action")).ToList()
            Dim grid As New DataGridView With {.ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False,
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells, .BackgroundColor = Color.White,
                .Margin = New Padding(4 + 20 * ctx.Indent, 2, 4, 6)}
            _body.Controls.Add(grid)
            grid.DataSource = shown
            For Each c As DataGridViewColumn In grid.Columns
                c.HeaderText = shown.Columns(c.DataPropertyName).Caption
                If actions(c.Index) IsNot Nothing Then c.DefaultCellStyle = New DataGridViewCellStyle With {.ForeColor = Color.Blue, .Font = New Font(grid.Font, FontStyle.Underline)}
            Next
            grid.Width = Math.Max(200, Me.ClientSize.Width - 40 - 20 * ctx.Indent)
            grid.Height = Math.Min(360, grid.ColumnHeadersHeight + rows.Count * grid.RowTemplate.Height + SystemInformation.HorizontalScrollBarHeight + 4)
            AddHandler grid.CellClick,
                Sub(sender, e)
                    If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso actions(e.ColumnIndex) IsNot Nothing Then DoDrillthrough(actions(e.ColumnIndex), rows(e.RowIndex), ctx)
                End Sub
        End Sub

        Private Sub DoDrillthrough(action As XElement, row As DataRow, ctx As RenderContext)
            Dim name As String = Elem(Elem(action, "Drillthrough"), "ReportName").Value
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

        Private Shared Function Caption(layout As TablixLayout, index As Integer, ctx As RenderContext) As String
            Return If(index < layout.Headers.Count, TextOf(layout.Headers(index), Nothing, ctx), "")
        End Function

        ''' <summary>The text of a Textbox: its TextRuns' values, one after another.</summary>
        Private Shared Function TextOf(textbox As XElement, row As DataRow, ctx As RenderContext) As String
            Return String.Concat(textbox.Descendants().Where(Function(e) e.Name.LocalName = "TextRun").Select(Function(run) ToText(Eval(Elem(run, "Value")?.Value, row, ctx))))
        End Function

        ''' <summary>The value of an expression: text, or a field of the row, or a parameter.</summary>
        Private Shared Function Eval(expression As String, row As DataRow, ctx As RenderContext) As Object
            If expression Is Nothing Then Return Nothing
            Dim text As String = expression.Trim()
            If Not text.StartsWith("=") Then Return expression
            Dim choice As Match = Regex.Match(text, "^=\s*IIf\(\s*IsNothing\((.+?)\)\s*,\s*""([^""]*)""\s*,\s*(.+)\)$", RegexOptions.IgnoreCase)
            If choice.Success Then
                If Eval("=" & choice.Groups(1).Value, row, ctx) Is Nothing Then Return choice.Groups(2).Value
                Return Eval("=" & choice.Groups(3).Value, row, ctx)
            End If
            Dim m As Match = Regex.Match(text, "^=\s*(Not\s+)?(Fields|Parameters)!(\w+)\.Value$", RegexOptions.IgnoreCase)
            ' Only the forms matched above are understood, and any other expression throws here.
            ' The real control evaluates full Visual Basic report expressions.
            If Not m.Success Then Throw New NotSupportedException("Expression not supported by this viewer: " & text)
            Dim value As Object
            If m.Groups(2).Value.Equals("Fields", StringComparison.OrdinalIgnoreCase) Then
                Dim column As String = Nothing
                If ctx.Fields Is Nothing OrElse Not ctx.Fields.TryGetValue(m.Groups(3).Value, column) Then Throw New InvalidOperationException($"The data set has no field '{m.Groups(3).Value}'.")
                value = If(row Is Nothing OrElse Not row.Table.Columns.Contains(column) OrElse IsDBNull(row(column)), Nothing, row(column))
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
            ' A list of business objects, or any other IEnumerable, is refused here, while the
            ' real control also takes object collections as a data source.
            Throw New NotSupportedException("Data source type not supported by this viewer: " & value?.GetType().Name)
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
