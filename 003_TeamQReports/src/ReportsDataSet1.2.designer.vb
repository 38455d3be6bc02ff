Option Strict Off
Option Explicit On

Partial Public Class ReportsDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TeamCallStatsDurationsDataTable
        Inherits Global.System.Data.TypedTableBase(Of TeamCallStatsDurationsRow)
        
        Private columnCallType As Global.System.Data.DataColumn
        
        Private columnEndStatus As Global.System.Data.DataColumn
        
        Private columnTeamID As Global.System.Data.DataColumn
        
        Private columnCallCount As Global.System.Data.DataColumn
        
        Private columnSumHold As Global.System.Data.DataColumn
        
        Private columnAvgHold As Global.System.Data.DataColumn
        
        Private columnMaxHold As Global.System.Data.DataColumn
        
        Private columnSumConnect As Global.System.Data.DataColumn
        
        Private columnAvgConnect As Global.System.Data.DataColumn
        
        Private columnMaxConnect As Global.System.Data.DataColumn
        
        Private columnSumWrap As Global.System.Data.DataColumn
        
        Private columnAvgWrap As Global.System.Data.DataColumn
        
        Private columnMaxWrap As Global.System.Data.DataColumn
        
        Private columnAgentID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCallType = New Global.System.Data.DataColumn("CallType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCallType)
            Me.columnEndStatus = New Global.System.Data.DataColumn("EndStatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndStatus)
            Me.columnTeamID = New Global.System.Data.DataColumn("TeamID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTeamID)
            Me.columnCallCount = New Global.System.Data.DataColumn("CallCount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCallCount)
            Me.columnSumHold = New Global.System.Data.DataColumn("SumHold", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSumHold)
            Me.columnAvgHold = New Global.System.Data.DataColumn("AvgHold", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAvgHold)
            Me.columnMaxHold = New Global.System.Data.DataColumn("MaxHold", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaxHold)
            Me.columnSumConnect = New Global.System.Data.DataColumn("SumConnect", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSumConnect)
            Me.columnAvgConnect = New Global.System.Data.DataColumn("AvgConnect", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAvgConnect)
            Me.columnMaxConnect = New Global.System.Data.DataColumn("MaxConnect", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaxConnect)
            Me.columnSumWrap = New Global.System.Data.DataColumn("SumWrap", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSumWrap)
            Me.columnAvgWrap = New Global.System.Data.DataColumn("AvgWrap", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAvgWrap)
            Me.columnMaxWrap = New Global.System.Data.DataColumn("MaxWrap", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaxWrap)
            Me.columnAgentID = New Global.System.Data.DataColumn("AgentID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgentID)
            Me.columnTeamID.MaxLength = 50
            Me.columnCallCount.ReadOnly = true
            Me.columnSumHold.ReadOnly = true
            Me.columnAvgHold.ReadOnly = true
            Me.columnMaxHold.ReadOnly = true
            Me.columnSumConnect.ReadOnly = true
            Me.columnAvgConnect.ReadOnly = true
            Me.columnMaxConnect.ReadOnly = true
            Me.columnSumWrap.ReadOnly = true
            Me.columnAvgWrap.ReadOnly = true
            Me.columnMaxWrap.ReadOnly = true
            Me.columnAgentID.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewTeamCallStatsDurationsRow() As TeamCallStatsDurationsRow
            Return CType(Me.NewRow,TeamCallStatsDurationsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TeamCallStatsDurationsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TeamCallStatsDurationsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TeamCallStatsDurationsRowChangedEvent) Is Nothing) Then
                RaiseEvent TeamCallStatsDurationsRowChanged(Me, New TeamCallStatsDurationsRowChangeEvent(CType(e.Row,TeamCallStatsDurationsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TeamCallStatsDurationsRowChangingEvent) Is Nothing) Then
                RaiseEvent TeamCallStatsDurationsRowChanging(Me, New TeamCallStatsDurationsRowChangeEvent(CType(e.Row,TeamCallStatsDurationsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TeamCallStatsDurationsRowDeletedEvent) Is Nothing) Then
                RaiseEvent TeamCallStatsDurationsRowDeleted(Me, New TeamCallStatsDurationsRowChangeEvent(CType(e.Row,TeamCallStatsDurationsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TeamCallStatsDurationsRowDeletingEvent) Is Nothing) Then
                RaiseEvent TeamCallStatsDurationsRowDeleting(Me, New TeamCallStatsDurationsRowChangeEvent(CType(e.Row,TeamCallStatsDurationsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveTeamCallStatsDurationsRow(ByVal row As TeamCallStatsDurationsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As ReportsDataSet = New ReportsDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TeamCallStatsDurationsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TeamCallStatsPerformanceDataTable
        Inherits Global.System.Data.TypedTableBase(Of TeamCallStatsPerformanceRow)
        
        Private columnEndStatus As Global.System.Data.DataColumn
        
        Private columnTeamID As Global.System.Data.DataColumn
        
        Private columnHoldCount0 As Global.System.Data.DataColumn
        
        Private columnHoldCount1 As Global.System.Data.DataColumn
        
        Private columnHoldCount2 As Global.System.Data.DataColumn
        
        Private columnHoldCount3 As Global.System.Data.DataColumn
        
        Private columnHoldCount4 As Global.System.Data.DataColumn
        
        Private columnHoldCount5 As Global.System.Data.DataColumn
        
        Private columnHoldCount6 As Global.System.Data.DataColumn
        
        Private columnHoldCount7 As Global.System.Data.DataColumn
        
        Private columnHoldCount8 As Global.System.Data.DataColumn
        
        Private columnHoldCount9 As Global.System.Data.DataColumn
        
        Private columnHoldCount10 As Global.System.Data.DataColumn
        
        Private columnAgentID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TeamCallStatsPerformance"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EndStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEndStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TeamIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTeamID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HoldCount0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoldCount0
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HoldCount1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoldCount1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HoldCount2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoldCount2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HoldCount3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoldCount3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HoldCount4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoldCount4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HoldCount5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoldCount5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HoldCount6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoldCount6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HoldCount7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoldCount7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HoldCount8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoldCount8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HoldCount9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoldCount9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HoldCount10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoldCount10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AgentIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAgentID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TeamCallStatsPerformanceRow
            Get
                Return CType(Me.Rows(index),TeamCallStatsPerformanceRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event TeamCallStatsPerformanceRowChanging As TeamCallStatsPerformanceRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event TeamCallStatsPerformanceRowChanged As TeamCallStatsPerformanceRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event TeamCallStatsPerformanceRowDeleting As TeamCallStatsPerformanceRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event TeamCallStatsPerformanceRowDeleted As TeamCallStatsPerformanceRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddTeamCallStatsPerformanceRow(ByVal row As TeamCallStatsPerformanceRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddTeamCallStatsPerformanceRow(ByVal EndStatus As Integer, ByVal TeamID As String, ByVal HoldCount0 As Integer, ByVal HoldCount1 As Integer, ByVal HoldCount2 As Integer, ByVal HoldCount3 As Integer, ByVal HoldCount4 As Integer, ByVal HoldCount5 As Integer, ByVal HoldCount6 As Integer, ByVal HoldCount7 As Integer, ByVal HoldCount8 As Integer, ByVal HoldCount9 As Integer, ByVal HoldCount10 As Integer, ByVal AgentID As String) As TeamCallStatsPerformanceRow
            Dim rowTeamCallStatsPerformanceRow As TeamCallStatsPerformanceRow = CType(Me.NewRow,TeamCallStatsPerformanceRow)
            Dim columnValuesArray() As Object = New Object() {EndStatus, TeamID, HoldCount0, HoldCount1, HoldCount2, HoldCount3, HoldCount4, HoldCount5, HoldCount6, HoldCount7, HoldCount8, HoldCount9, HoldCount10, AgentID}
            rowTeamCallStatsPerformanceRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTeamCallStatsPerformanceRow)
            Return rowTeamCallStatsPerformanceRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TeamCallStatsPerformanceDataTable = CType(MyBase.Clone,TeamCallStatsPerformanceDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TeamCallStatsPerformanceDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnEndStatus = MyBase.Columns("EndStatus")
            Me.columnTeamID = MyBase.Columns("TeamID")
            Me.columnHoldCount0 = MyBase.Columns("HoldCount0")
            Me.columnHoldCount1 = MyBase.Columns("HoldCount1")
            Me.columnHoldCount2 = MyBase.Columns("HoldCount2")
            Me.columnHoldCount3 = MyBase.Columns("HoldCount3")
            Me.columnHoldCount4 = MyBase.Columns("HoldCount4")
            Me.columnHoldCount5 = MyBase.Columns("HoldCount5")
            Me.columnHoldCount6 = MyBase.Columns("HoldCount6")
            Me.columnHoldCount7 = MyBase.Columns("HoldCount7")
            Me.columnHoldCount8 = MyBase.Columns("HoldCount8")
            Me.columnHoldCount9 = MyBase.Columns("HoldCount9")
            Me.columnHoldCount10 = MyBase.Columns("HoldCount10")
            Me.columnAgentID = MyBase.Columns("AgentID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnEndStatus = New Global.System.Data.DataColumn("EndStatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndStatus)
            Me.columnTeamID = New Global.System.Data.DataColumn("TeamID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTeamID)
            Me.columnHoldCount0 = New Global.System.Data.DataColumn("HoldCount0", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoldCount0)
            Me.columnHoldCount1 = New Global.System.Data.DataColumn("HoldCount1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoldCount1)
            Me.columnHoldCount2 = New Global.System.Data.DataColumn("HoldCount2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoldCount2)
            Me.columnHoldCount3 = New Global.System.Data.DataColumn("HoldCount3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoldCount3)
            Me.columnHoldCount4 = New Global.System.Data.DataColumn("HoldCount4", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoldCount4)
            Me.columnHoldCount5 = New Global.System.Data.DataColumn("HoldCount5", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoldCount5)
            Me.columnHoldCount6 = New Global.System.Data.DataColumn("HoldCount6", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoldCount6)
            Me.columnHoldCount7 = New Global.System.Data.DataColumn("HoldCount7", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoldCount7)
            Me.columnHoldCount8 = New Global.System.Data.DataColumn("HoldCount8", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoldCount8)
            Me.columnHoldCount9 = New Global.System.Data.DataColumn("HoldCount9", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoldCount9)
            Me.columnHoldCount10 = New Global.System.Data.DataColumn("HoldCount10", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoldCount10)
            Me.columnAgentID = New Global.System.Data.DataColumn("AgentID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgentID)
            Me.columnTeamID.MaxLength = 50
            Me.columnHoldCount0.ReadOnly = true
            Me.columnHoldCount1.ReadOnly = true
            Me.columnHoldCount2.ReadOnly = true
            Me.columnHoldCount3.ReadOnly = true
            Me.columnHoldCount4.ReadOnly = true
            Me.columnHoldCount5.ReadOnly = true
            Me.columnHoldCount6.ReadOnly = true
            Me.columnHoldCount7.ReadOnly = true
            Me.columnHoldCount8.ReadOnly = true
            Me.columnHoldCount9.ReadOnly = true
            Me.columnHoldCount10.ReadOnly = true
            Me.columnAgentID.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewTeamCallStatsPerformanceRow() As TeamCallStatsPerformanceRow
            Return CType(Me.NewRow,TeamCallStatsPerformanceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TeamCallStatsPerformanceRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TeamCallStatsPerformanceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TeamCallStatsPerformanceRowChangedEvent) Is Nothing) Then
                RaiseEvent TeamCallStatsPerformanceRowChanged(Me, New TeamCallStatsPerformanceRowChangeEvent(CType(e.Row,TeamCallStatsPerformanceRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
