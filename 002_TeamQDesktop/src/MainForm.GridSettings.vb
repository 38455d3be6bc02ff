' Saves and restores the column layouts of the agents, calls and callbacks grids as XML strings in
' application settings, and builds the agents grid's columns. The configure routines create each
' grid's columns with fixed names. The restore routine parses the stored XML and applies the
' row-header width and each column's position, format, header, width and visibility, matching
' columns by Name. The save routine turns the agents and calls grids back into XML and persists
' both settings. The callbacks grid is restored from the calls grid's setting, and the
' column-change handlers are detached while restoring.
Imports BELNETIA.TeamQClient

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one ColumnSettings element per grid, made of a row-header entry followed by one
    ''' Column entry per grid column. It writes the agents and calls grids to their two settings and
    ''' then persists them. No setting is written for the callbacks grid; the restore reads the
    ''' calls setting for it.
    ''' </summary>
    Private Sub prvSaveGridSettings()

        Dim col As DataGridViewColumn
        Dim cols As IEnumerable(Of DataGridViewColumn)
        Dim colIdx As Integer
        Dim node As XElement
        Dim root As XElement
        Dim parent As XElement
        Dim subNode As XElement
        Dim XName As XName
        Dim ns As XNamespace

        Const CL_ElementName As String = "ColumnSettings"
        Const CL_ElementName_Column As String = "Column"
        Const CL_ElementName_Column_Index As String = "Index"
        Const CL_ElementName_Column_Name As String = "Name"
        Const CL_ElementName_Column_DisplayIndex As String = "DisplayIndex"
        Const CL_ElementName_Column_Format As String = "Format"
        Const CL_ElementName_Column_HeaderText As String = "HeaderText"
        Const CL_ElementName_Column_Width As String = "Width"
        Const CL_ElementName_Column_Visible As String = "Visible"

        ' Names here are made in the same empty namespace the restore uses, so its lookups by
        ' element name find these elements.
        ns = ""

        XName = ns.GetName(CL_ElementName)
        XName = ns.GetName(CL_ElementName_Column)
        XName = ns.GetName(CL_ElementName_Column_Index)
        XName = ns.GetName(CL_ElementName_Column_Name)
        XName = ns.GetName(CL_ElementName_Column_DisplayIndex)
        XName = ns.GetName(CL_ElementName_Column_Format)
        XName = ns.GetName(CL_ElementName_Column_HeaderText)
        XName = ns.GetName(CL_ElementName_Column_Width)
        XName = ns.GetName(CL_ElementName_Column_Visible)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        node = New XElement(ns.GetName(CL_ElementName))
        node.Add("")

        root = New XElement(node)
        colIdx = 0

        ' Pseudo-entry for the row headers. The restore recognises it only by DisplayIndex "-1"
        ' and reads only its Width, so Index, Format, HeaderText and Visible are placeholders.
        parent = New XElement(ns.GetName(CL_ElementName_Column))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_Index), "-1"))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_Name), "RowHeaders"))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_DisplayIndex), "-1"))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_Format), ""))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_HeaderText), ""))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_Width), DataGridViewAgents.RowHeadersWidth.ToString))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_Visible), "True"))
        root.Add(parent)

        ' Visible Descending puts visible columns first, because False sorts before True;
        ' on-screen order then decides within each group. The sequence is evaluated lazily when
        ' the loop enumerates it.
        cols = From c In DataGridViewAgents.Columns.Cast(Of DataGridViewColumn)() _
               Order By c.Visible Descending, c.DisplayIndex Ascending _
               Select c

        For Each col In cols

            With col

                subNode = New XElement(ns.GetName(CL_ElementName_Column))

                ' Index is written but the restore never reads it; columns are matched by Name.
                parent = New XElement(ns.GetName(CL_ElementName_Column_Index), .Index.ToString)
                subNode.Add(parent)

                parent = New XElement(ns.GetName(CL_ElementName_Column_Name), .Name)
                subNode.Add(parent)

                ' The saved DisplayIndex is the position in the sorted sequence, not the grid's
                ' own value, so saved indices run 0..n-1 with hidden columns after all visible
                ' ones. Example: visible A at 3, visible C at 1, hidden B at 0 saves C=0, A=1,
                ' B=2.
                parent = New XElement(ns.GetName(CL_ElementName_Column_DisplayIndex), colIdx.ToString)
                subNode.Add(parent)

                parent = New XElement(ns.GetName(CL_ElementName_Column_Format), .DefaultCellStyle.Format)
                subNode.Add(parent)

                parent = New XElement(ns.GetName(CL_ElementName_Column_HeaderText), .HeaderText)
                subNode.Add(parent)

                parent = New XElement(ns.GetName(CL_ElementName_Column_Width), .Width.ToString)
                subNode.Add(parent)

                parent = New XElement(ns.GetName(CL_ElementName_Column_Visible), .Visible.ToString)
                subNode.Add(parent)

                root.Add(subNode)
                colIdx += 1

            End With

        Next

        ' DisableFormatting gives a single line without indentation. Only the in-memory setting
        ' changes here; nothing is persisted until the call at the end.
        My.Settings.AgentGridColumnSettings = root.ToString(SaveOptions.DisableFormatting)

        node = New XElement(ns.GetName(CL_ElementName))
        node.Add("")

        root = New XElement(node)

        parent = New XElement(ns.GetName(CL_ElementName_Column))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_Index), "-1"))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_Name), "RowHeaders"))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_DisplayIndex), "-1"))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_Format), ""))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_HeaderText), ""))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_Width), DataGridViewCalls.RowHeadersWidth.ToString))
        parent.Add(New XElement(ns.GetName(CL_ElementName_Column_Visible), "True"))
        root.Add(parent)


        cols = From c In DataGridViewCalls.Columns.Cast(Of DataGridViewColumn)() _
               Order By c.Visible Descending, c.DisplayIndex Ascending _
               Select c

        ' The counter is reset so the calls grid's saved indices also start at 0, independent of
        ' how many agents columns were numbered.
        colIdx = 0

        For Each col In cols

            With col

                subNode = New XElement(ns.GetName(CL_ElementName_Column))

                parent = New XElement(ns.GetName(CL_ElementName_Column_Index), .Index.ToString)
                subNode.Add(parent)

                parent = New XElement(ns.GetName(CL_ElementName_Column_Name), .Name)
                subNode.Add(parent)

                parent = New XElement(ns.GetName(CL_ElementName_Column_DisplayIndex), colIdx.ToString)
                subNode.Add(parent)

                parent = New XElement(ns.GetName(CL_ElementName_Column_Format), .DefaultCellStyle.Format)
                subNode.Add(parent)

                parent = New XElement(ns.GetName(CL_ElementName_Column_HeaderText), .HeaderText)
                subNode.Add(parent)

                parent = New XElement(ns.GetName(CL_ElementName_Column_Width), .Width.ToString)
                subNode.Add(parent)

                parent = New XElement(ns.GetName(CL_ElementName_Column_Visible), .Visible.ToString)
                subNode.Add(parent)

                root.Add(subNode)
                colIdx += 1

            End With

        Next

        My.Settings.CallsGridColumnSettings = root.ToString(SaveOptions.DisableFormatting)

        ' Persists both strings in one save. A failure is reported to the user and does not
        ' propagate to the caller.
        prvSaveAppSettings()
    End Sub

    ''' <summary>
    ''' Wraps My.Settings.Save. Any exception is traced and shown in a message box instead of being
    ''' rethrown, so callers always continue.
    ''' </summary>
    Private Sub prvSaveAppSettings()

        Try
            My.Settings.Save()
        Catch ex As Exception
            TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & ex.Message, -1)
            System.Windows.Forms.MessageBox.Show("Unable to save application settings." & vbCrLf & vbCrLf & ex.Message, "Settings", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the stored XML to the agents, calls and callbacks grids in that order. Columns must
    ''' already exist with the saved names, so the configure routines have to run first; the agents
    ''' configure clears its columns and would discard a layout restored earlier.
    ''' </summary>
    Private Sub prvRestoreGridSettings()

        Dim cols As IEnumerable(Of XElement)
        Dim col As XElement
        Dim dgCol As DataGridViewColumn

        Dim ns As XNamespace
        Dim xName As XName
        Const CL_ElementName_Column As String = "Column"
        Const CL_ElementName_Column_DisplayIndex As String = "DisplayIndex"
        Const CL_ElementName_Column_Width As String = "Width"
        Const CL_ElementName_Column_Name As String = "Name"
        Const CL_ElementName_Column_Format As String = "Format"
        Const CL_ElementName_Column_HeaderText As String = "HeaderText"
        Const CL_ElementName_Column_Visible As String = "Visible"

        ns = ""

        xName = ns.GetName(CL_ElementName_Column)
        xName = ns.GetName(CL_ElementName_Column_DisplayIndex)
        xName = ns.GetName(CL_ElementName_Column_Width)
        xName = ns.GetName(CL_ElementName_Column_Name)
        xName = ns.GetName(CL_ElementName_Column_Format)
        xName = ns.GetName(CL_ElementName_Column_HeaderText)
        xName = ns.GetName(CL_ElementName_Column_Visible)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Every exception ends at the single Catch below. A failure in the agents block therefore
        ' skips the calls and callbacks blocks, and a grid keeps whatever was applied before the
        ' failure.
        Try

            ' An empty setting skips this grid and leaves the layout from the configure routine.
            If My.Settings.AgentGridColumnSettings.Length > 0 Then
                Try
                    TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " [AgentGrid]")

                    ' Detached so the DisplayIndex and Width assignments below do not run these
                    ' handlers. The Finally reattaches them even when parsing or a lookup throws,
                    ' and removing a handler that was not attached does nothing.
                    RemoveHandler DataGridViewAgents.ColumnDisplayIndexChanged, AddressOf DataGridViewAgents_ColumnDisplayIndexChanged
                    RemoveHandler DataGridViewAgents.ColumnWidthChanged, AddressOf DataGridViewAgents_ColumnWidthChanged

                    ' Malformed XML throws here and is handled by the outer Catch.
                    Dim xmlDoc As XElement = XElement.Parse(My.Settings.AgentGridColumnSettings, LoadOptions.None)

                    ' Value on the Elements result reads the first matching child's text. Only the
                    ' row-header entry carries "-1".
                    cols = From c In xmlDoc.Descendants(ns.GetName(CL_ElementName_Column))
                           Where c.Elements(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value = "-1"
                           Select c

                    If cols.Count > 0 Then

                        ' cols(0) is the first row-header entry. Non-numeric text makes
                        ' Convert.ToInt32 throw.
                        DataGridViewAgents.RowHeadersWidth = Convert.ToInt32(cols(0).Elements(ns.GetName(CL_ElementName_Column_Width)).Value)

                    End If

                    ' Every other Column entry describes a real grid column.
                    cols = From c In xmlDoc.Descendants(ns.GetName(CL_ElementName_Column))
                           Where c.Elements(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value <> "-1"
                           Select c

                    ' The sort is numeric, since text order would put "10" before "2". Applying
                    ' targets in ascending order lets each placement shift only columns at or
                    ' after it, never ones already placed lower. For example, targets 0, 1 and 2
                    ' end in exactly that order.
                    cols = From c In cols
                           Order By Convert.ToInt32(c.Element(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value) Ascending
                           Select c

                    For Each col In cols

                        ' The lookup is by the saved Name. If no grid column has that name the
                        ' result is Nothing, the next line throws, and the outer Catch ends the
                        ' restore, so the names in the configure routines must stay stable.
                        dgCol = DataGridViewAgents.Columns(col.Elements(ns.GetName(CL_ElementName_Column_Name)).Value)

                        dgCol.DisplayIndex = Convert.ToInt32(col.Elements(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value)
                        ' The index is read back to see whether the grid honoured the target. For
                        ' a target of 2 read back as 3, First finds the column now at 2 and sends
                        ' it to Columns.Count, for example 10 in a ten-column grid. First throws
                        ' if no column holds that index.
                        If dgCol.DisplayIndex > Convert.ToInt32(col.Elements(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value) Then
                            ' Mono's grid does not shift the others and may leave this column after
                            ' the one that held its place: that one goes past the last.
                            DataGridViewAgents.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DisplayIndex = dgCol.DisplayIndex - 1).DisplayIndex = DataGridViewAgents.Columns.Count
                        End If
                        ' Format and HeaderText are applied as stored, even when empty.
                        ' Convert.ToBoolean accepts the "True" and "False" text that
                        ' Boolean.ToString wrote on save.
                        dgCol.DefaultCellStyle.Format = col.Elements(ns.GetName(CL_ElementName_Column_Format)).Value
                        dgCol.HeaderText = col.Elements(ns.GetName(CL_ElementName_Column_HeaderText)).Value
                        dgCol.Width = Convert.ToInt32(col.Elements(ns.GetName(CL_ElementName_Column_Width)).Value)
                        dgCol.Visible = Convert.ToBoolean(col.Elements(ns.GetName(CL_ElementName_Column_Visible)).Value)
                        dgCol = Nothing

                    Next
                Finally
                    AddHandler DataGridViewAgents.ColumnDisplayIndexChanged, AddressOf DataGridViewAgents_ColumnDisplayIndexChanged
                    AddHandler DataGridViewAgents.ColumnWidthChanged, AddressOf DataGridViewAgents_ColumnWidthChanged
                End Try
            End If

            ' Repeats the agents steps for the calls grid with its own setting and handlers.
            If My.Settings.CallsGridColumnSettings.Length > 0 Then
                Try
                    TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " [CallsGrid]")

                    RemoveHandler DataGridViewCalls.ColumnDisplayIndexChanged, AddressOf DataGridViewCalls_ColumnDisplayIndexChanged
                    RemoveHandler DataGridViewCalls.ColumnWidthChanged, AddressOf DataGridViewCalls_ColumnWidthChanged

                    Dim xmlDoc As XElement = XElement.Parse(My.Settings.CallsGridColumnSettings, LoadOptions.None)

                    cols = From c In xmlDoc.Descendants(ns.GetName(CL_ElementName_Column))
                           Where c.Elements(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value = "-1"
                           Select c

                    If cols.Count > 0 Then

                        DataGridViewCalls.RowHeadersWidth = Convert.ToInt32(cols(0).Elements(ns.GetName(CL_ElementName_Column_Width)).Value)

                    End If

                    cols = From c In xmlDoc.Descendants(ns.GetName(CL_ElementName_Column))
                           Where c.Elements(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value <> "-1"
                           Select c

                    cols = From c In cols
                           Order By Convert.ToInt32(c.Element(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value) Ascending
                           Select c

                    For Each col In cols

                        dgCol = DataGridViewCalls.Columns(col.Elements(ns.GetName(CL_ElementName_Column_Name)).Value)

                        dgCol.DisplayIndex = Convert.ToInt32(col.Elements(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value)
                        If dgCol.DisplayIndex > Convert.ToInt32(col.Elements(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value) Then
                            ' Mono's grid does not shift the others and may leave this column after
                            ' the one that held its place: that one goes past the last.
                            DataGridViewCalls.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DisplayIndex = dgCol.DisplayIndex - 1).DisplayIndex = DataGridViewCalls.Columns.Count
                        End If
                        dgCol.DefaultCellStyle.Format = col.Elements(ns.GetName(CL_ElementName_Column_Format)).Value
                        dgCol.HeaderText = col.Elements(ns.GetName(CL_ElementName_Column_HeaderText)).Value
                        dgCol.Width = Convert.ToInt32(col.Elements(ns.GetName(CL_ElementName_Column_Width)).Value)
                        dgCol.Visible = Convert.ToBoolean(col.Elements(ns.GetName(CL_ElementName_Column_Visible)).Value)
                        dgCol = Nothing

                    Next
                Finally
                    AddHandler DataGridViewCalls.ColumnDisplayIndexChanged, AddressOf DataGridViewCalls_ColumnDisplayIndexChanged
                    AddHandler DataGridViewCalls.ColumnWidthChanged, AddressOf DataGridViewCalls_ColumnWidthChanged
                End Try
            End If

            ' Uses CallsGridColumnSettings, the same string as the calls grid, so the callbacks
            ' grid takes the calls grid's saved layout. Every name stored there must also exist as
            ' a callbacks column, or the lookup below fails.
            If My.Settings.CallsGridColumnSettings.Length > 0 Then
                Try
                    TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " [CallbacksGrid]")

                    ' The handler methods detached and reattached on the callbacks grid are the
                    ' calls grid's handler methods.
                    RemoveHandler DataGridViewCallbacks.ColumnDisplayIndexChanged, AddressOf DataGridViewCalls_ColumnDisplayIndexChanged
                    RemoveHandler DataGridViewCallbacks.ColumnWidthChanged, AddressOf DataGridViewCalls_ColumnWidthChanged

                    Dim xmlDoc As XElement = XElement.Parse(My.Settings.CallsGridColumnSettings, LoadOptions.None)

                    cols = From c In xmlDoc.Descendants(ns.GetName(CL_ElementName_Column))
                           Where c.Elements(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value = "-1"
                           Select c

                    If cols.Count > 0 Then

                        DataGridViewCallbacks.RowHeadersWidth = Convert.ToInt32(cols(0).Elements(ns.GetName(CL_ElementName_Column_Width)).Value)

                    End If

                    cols = From c In xmlDoc.Descendants(ns.GetName(CL_ElementName_Column))
                           Where c.Elements(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value <> "-1"
                           Select c

                    cols = From c In cols
                           Order By Convert.ToInt32(c.Element(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value) Ascending
                           Select c

                    For Each col In cols

                        dgCol = DataGridViewCallbacks.Columns(col.Elements(ns.GetName(CL_ElementName_Column_Name)).Value)

                        dgCol.DisplayIndex = Convert.ToInt32(col.Elements(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value)
                        If dgCol.DisplayIndex > Convert.ToInt32(col.Elements(ns.GetName(CL_ElementName_Column_DisplayIndex)).Value) Then
                            ' Mono's grid does not shift the others and may leave this column after
                            ' the one that held its place: that one goes past the last.
                            DataGridViewCallbacks.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DisplayIndex = dgCol.DisplayIndex - 1).DisplayIndex = DataGridViewCallbacks.Columns.Count
                        End If
                        dgCol.DefaultCellStyle.Format = col.Elements(ns.GetName(CL_ElementName_Column_Format)).Value
                        dgCol.HeaderText = col.Elements(ns.GetName(CL_ElementName_Column_HeaderText)).Value
                        dgCol.Width = Convert.ToInt32(col.Elements(ns.GetName(CL_ElementName_Column_Width)).Value)
                        dgCol.Visible = Convert.ToBoolean(col.Elements(ns.GetName(CL_ElementName_Column_Visible)).Value)
                        dgCol = Nothing


                    Next
                Finally
                    AddHandler DataGridViewCallbacks.ColumnDisplayIndexChanged, AddressOf DataGridViewCalls_ColumnDisplayIndexChanged
                    AddHandler DataGridViewCallbacks.ColumnWidthChanged, AddressOf DataGridViewCalls_ColumnWidthChanged
                End Try
            End If
        Catch ex As Exception
            ' Failures are only traced at debug level; the user sees no message, and the grids
            ' keep their partly restored state.
            TeamQTrace.TraceDebug(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Creates the columns for all three grids. Calls and callbacks are built by the same routine,
    ''' each given its own name. This has to run before the restore, which looks columns up by name.
    ''' </summary>
    Private Sub prvConfigureGridSettings()

        prvConfigureCallsGridSettings(DataGridViewCalls, "CallsGrid")
        prvConfigureCallsGridSettings(DataGridViewCallbacks, "CallbacksGrid")
        prvConfigureAgentsGridSettings()

    End Sub


    ''' <summary>
    ''' Sets the agents grid's behaviour and replaces its columns with ten fixed text columns bound
    ''' by DataPropertyName.
    ''' </summary>
    Private Sub prvConfigureAgentsGridSettings()

        Dim agentIdCol As DataGridViewTextBoxColumn
        Dim agentNameCol As DataGridViewTextBoxColumn
        Dim agentPhoneCol As DataGridViewTextBoxColumn
        Dim agentStatusCol As DataGridViewTextBoxColumn
        Dim agentStatusDurationCol As DataGridViewTextBoxColumn
        Dim agentStatusStartCol As DataGridViewTextBoxColumn
        Dim agentBusyReasonCol As DataGridViewTextBoxColumn
        Dim agentConnectedCallIDCol As DataGridViewTextBoxColumn
        Dim guidCol As DataGridViewTextBoxColumn
        Dim agentBusyCodeCol As DataGridViewTextBoxColumn

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        With DataGridViewAgents
            ClientFormGlobals.DoubleBuffered(DataGridViewAgents, True)
            .AllowDrop = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = True
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            ' With auto-generation off, binding adds no columns, so only the ten columns below
            ' appear.
            .AutoGenerateColumns = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
            .BorderStyle = BorderStyle.Fixed3D
            .CellBorderStyle = DataGridViewCellBorderStyle.Sunken
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .ContextMenuStrip = Me.AgentsContextMenuStrip
            .DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.GradientInactiveCaption)
            .DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.ControlText)
            ' Together with ReadOnly, this means users cannot edit cells.
            .EditMode = DataGridViewEditMode.EditProgrammatically
            .MultiSelect = False
            .Name = "AgentsGrid"
            .ReadOnly = True
            .RowHeadersVisible = True
            .ScrollBars = ScrollBars.Both
            ' When cell selection is enabled, single cells can be selected and a click on the row
            ' header selects the row; otherwise a click always selects the full row.
            If My.Settings.EnableCellSelect Then
                .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            Else
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End If

            .ShowCellErrors = False
            .ShowCellToolTips = True
            .ShowEditingIcon = False
            .ShowRowErrors = False
            .StandardTab = True
        End With

        ' Name is the key the saved settings use to find a column, and DataPropertyName binds it
        ' to the data. The two differ for some columns, such as AgentStatus bound to Status, so
        ' renaming Name breaks matching with settings saved earlier.
        agentIdCol = New DataGridViewTextBoxColumn

        With agentIdCol
            .Name = "AgentID"
            .HeaderText = "AgentID"
            .DataPropertyName = "AgentID"
            .Visible = True
        End With

        agentNameCol = New DataGridViewTextBoxColumn
        With agentNameCol
            .Name = "AgentName"
            .HeaderText = "AgentName"
            .DataPropertyName = "AgentName"
            .Visible = True
        End With

        agentPhoneCol = New DataGridViewTextBoxColumn
        With agentPhoneCol
            .Name = "AgentPhone"
            .HeaderText = "AgentPhone"
            .DataPropertyName = "AgentPhone"
            .Visible = False
        End With

        agentStatusCol = New DataGridViewTextBoxColumn
        With agentStatusCol
            .Name = "AgentStatus"
            .DataPropertyName = "Status"
            .HeaderText = "Status"
            .Visible = True
        End With

        agentStatusDurationCol = New DataGridViewTextBoxColumn
        With agentStatusDurationCol
            .Name = "AgentStatusDuration"
            .DataPropertyName = "Duration"
            .HeaderText = "Duration"
            .Visible = True
        End With

        agentStatusStartCol = New DataGridViewTextBoxColumn
        With agentStatusStartCol
            .Name = "AgentStatusStart"
            .DataPropertyName = "StatusStartTime"
            .HeaderText = "StartTime"
            ' "G" is the general date/time pattern; a restored Format replaces it.
            .DefaultCellStyle.Format = "G"
            .Visible = False
        End With

        agentBusyCodeCol = New DataGridViewTextBoxColumn
        With agentBusyCodeCol
            .Name = "BusyCode"
            .DataPropertyName = "BusyCode"
            .HeaderText = "BusyCode"
            .Visible = False
        End With

        agentBusyReasonCol = New DataGridViewTextBoxColumn
        With agentBusyReasonCol
            .Name = "BusyReason"
            .DataPropertyName = "Description"
            .HeaderText = "BusyReason"
            .Visible = True
        End With

        agentConnectedCallIDCol = New DataGridViewTextBoxColumn
        With agentConnectedCallIDCol
            .Name = "AgentConnectedCallID"
            .DataPropertyName = "ConnectedCallID"
            .HeaderText = "ConnectedCallID"
            .Visible = False
        End With

        guidCol = New DataGridViewTextBoxColumn
        With guidCol
            .Name = "GUID"
            .DataPropertyName = "GUID"
            .HeaderText = .Name
            .Visible = False
        End With

        ' Clearing first means a repeated call does not duplicate columns. The add order gives
        ' Index 0..9 and the initial display order, which the restore then rearranges by name.
        With DataGridViewAgents.Columns
            .Clear()
            .Add(agentIdCol)
            .Add(agentNameCol)
            .Add(agentPhoneCol)
            .Add(agentStatusCol)
            .Add(agentStatusDurationCol)
            .Add(agentStatusStartCol)
            .Add(agentBusyCodeCol)
            .Add(agentBusyReasonCol)
            .Add(agentConnectedCallIDCol)
            .Add(guidCol)
        End With

    End Sub

End Class
