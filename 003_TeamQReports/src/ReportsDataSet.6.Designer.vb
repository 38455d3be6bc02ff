Option Strict Off
Option Explicit On

Partial Public Class ReportsDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AgentCallStatsDurationsDataTable
        Inherits Global.System.Data.TypedTableBase(Of AgentCallStatsDurationsRow)
        
        Private columnCallType As Global.System.Data.DataColumn
        
        Private columnEndStatus As Global.System.Data.DataColumn
        
        Private columnCallCount As Global.System.Data.DataColumn
        
        Private columnSumConnect As Global.System.Data.DataColumn
        
        Private columnAvgConnect As Global.System.Data.DataColumn
        
        Private columnMaxConnect As Global.System.Data.DataColumn
        
        Private columnSumWrap As Global.System.Data.DataColumn
        
        Private columnAvgWrap As Global.System.Data.DataColumn
        
        Private columnMaxWrap As Global.System.Data.DataColumn
        
        Private columnAgentID As Global.System.Data.DataColumn
        
        Public Event AgentCallStatsDurationsRowChanging As AgentCallStatsDurationsRowChangeEventHandler
        
        Public Event AgentCallStatsDurationsRowChanged As AgentCallStatsDurationsRowChangeEventHandler
        
        Public Event AgentCallStatsDurationsRowDeleting As AgentCallStatsDurationsRowChangeEventHandler
        
        Public Event AgentCallStatsDurationsRowDeleted As AgentCallStatsDurationsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddAgentCallStatsDurationsRow(ByVal CallType As Integer, ByVal EndStatus As Integer, ByVal CallCount As Integer, ByVal SumConnect As Integer, ByVal AvgConnect As Double, ByVal MaxConnect As Integer, ByVal SumWrap As Integer, ByVal AvgWrap As Double, ByVal MaxWrap As Integer, ByVal AgentID As String) As AgentCallStatsDurationsRow
            Dim rowAgentCallStatsDurationsRow As AgentCallStatsDurationsRow = CType(Me.NewRow,AgentCallStatsDurationsRow)
            Dim columnValuesArray() As Object = New Object() {CallType, EndStatus, CallCount, SumConnect, AvgConnect, MaxConnect, SumWrap, AvgWrap, MaxWrap, AgentID}
            rowAgentCallStatsDurationsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAgentCallStatsDurationsRow)
            Return rowAgentCallStatsDurationsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AgentCallStatsDurationsDataTable = CType(MyBase.Clone,AgentCallStatsDurationsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AgentCallStatsDurationsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCallType = MyBase.Columns("CallType")
            Me.columnEndStatus = MyBase.Columns("EndStatus")
            Me.columnCallCount = MyBase.Columns("CallCount")
            Me.columnSumConnect = MyBase.Columns("SumConnect")
            Me.columnAvgConnect = MyBase.Columns("AvgConnect")
            Me.columnMaxConnect = MyBase.Columns("MaxConnect")
            Me.columnSumWrap = MyBase.Columns("SumWrap")
            Me.columnAvgWrap = MyBase.Columns("AvgWrap")
            Me.columnMaxWrap = MyBase.Columns("MaxWrap")
            Me.columnAgentID = MyBase.Columns("AgentID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCallType = New Global.System.Data.DataColumn("CallType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCallType)
            Me.columnEndStatus = New Global.System.Data.DataColumn("EndStatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndStatus)
            Me.columnCallCount = New Global.System.Data.DataColumn("CallCount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCallCount)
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
            Me.columnCallCount.ReadOnly = true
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
        Public Function NewAgentCallStatsDurationsRow() As AgentCallStatsDurationsRow
            Return CType(Me.NewRow,AgentCallStatsDurationsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AgentCallStatsDurationsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AgentCallStatsDurationsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AgentCallStatsDurationsRowChangedEvent) Is Nothing) Then
                RaiseEvent AgentCallStatsDurationsRowChanged(Me, New AgentCallStatsDurationsRowChangeEvent(CType(e.Row,AgentCallStatsDurationsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AgentCallStatsDurationsRowChangingEvent) Is Nothing) Then
                RaiseEvent AgentCallStatsDurationsRowChanging(Me, New AgentCallStatsDurationsRowChangeEvent(CType(e.Row,AgentCallStatsDurationsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AgentCallStatsDurationsRowDeletedEvent) Is Nothing) Then
                RaiseEvent AgentCallStatsDurationsRowDeleted(Me, New AgentCallStatsDurationsRowChangeEvent(CType(e.Row,AgentCallStatsDurationsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AgentCallStatsDurationsRowDeletingEvent) Is Nothing) Then
                RaiseEvent AgentCallStatsDurationsRowDeleting(Me, New AgentCallStatsDurationsRowChangeEvent(CType(e.Row,AgentCallStatsDurationsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveAgentCallStatsDurationsRow(ByVal row As AgentCallStatsDurationsRow)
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
            attribute2.FixedValue = "AgentCallStatsDurationsDataTable"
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
    Partial Public Class AgentCallStatsPerformanceDataTable
        Inherits Global.System.Data.TypedTableBase(Of AgentCallStatsPerformanceRow)
        
        Private columnEndStatus As Global.System.Data.DataColumn
        
        Private columnAgentID As Global.System.Data.DataColumn
        
        Private columnCount0 As Global.System.Data.DataColumn
        
        Private columnCount1 As Global.System.Data.DataColumn
        
        Private columnCount2 As Global.System.Data.DataColumn
        
        Private columnCount3 As Global.System.Data.DataColumn
        
        Private columnCount4 As Global.System.Data.DataColumn
        
        Private columnCount5 As Global.System.Data.DataColumn
        
        Private columnCount6 As Global.System.Data.DataColumn
        
        Private columnCount7 As Global.System.Data.DataColumn
        
        Private columnCount8 As Global.System.Data.DataColumn
        
        Private columnCount9 As Global.System.Data.DataColumn
        
        Private columnCount10 As Global.System.Data.DataColumn
        
        Private columnCallType As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "AgentCallStatsPerformance"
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
        Public ReadOnly Property AgentIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAgentID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Count0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCount0
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Count1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCount1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Count2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCount2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Count3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCount3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Count4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCount4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Count5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCount5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Count6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCount6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Count7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCount7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Count8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCount8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Count9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCount9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Count10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCount10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CallTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCallType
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As AgentCallStatsPerformanceRow
            Get
                Return CType(Me.Rows(index),AgentCallStatsPerformanceRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AgentCallStatsPerformanceRowChanging As AgentCallStatsPerformanceRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AgentCallStatsPerformanceRowChanged As AgentCallStatsPerformanceRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AgentCallStatsPerformanceRowDeleting As AgentCallStatsPerformanceRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AgentCallStatsPerformanceRowDeleted As AgentCallStatsPerformanceRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddAgentCallStatsPerformanceRow(ByVal row As AgentCallStatsPerformanceRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddAgentCallStatsPerformanceRow(ByVal EndStatus As Integer, ByVal AgentID As String, ByVal Count0 As Integer, ByVal Count1 As Integer, ByVal Count2 As Integer, ByVal Count3 As Integer, ByVal Count4 As Integer, ByVal Count5 As Integer, ByVal Count6 As Integer, ByVal Count7 As Integer, ByVal Count8 As Integer, ByVal Count9 As Integer, ByVal Count10 As Integer, ByVal CallType As Integer) As AgentCallStatsPerformanceRow
            Dim rowAgentCallStatsPerformanceRow As AgentCallStatsPerformanceRow = CType(Me.NewRow,AgentCallStatsPerformanceRow)
            Dim columnValuesArray() As Object = New Object() {EndStatus, AgentID, Count0, Count1, Count2, Count3, Count4, Count5, Count6, Count7, Count8, Count9, Count10, CallType}
            rowAgentCallStatsPerformanceRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAgentCallStatsPerformanceRow)
            Return rowAgentCallStatsPerformanceRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AgentCallStatsPerformanceDataTable = CType(MyBase.Clone,AgentCallStatsPerformanceDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AgentCallStatsPerformanceDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnEndStatus = MyBase.Columns("EndStatus")
            Me.columnAgentID = MyBase.Columns("AgentID")
            Me.columnCount0 = MyBase.Columns("Count0")
            Me.columnCount1 = MyBase.Columns("Count1")
            Me.columnCount2 = MyBase.Columns("Count2")
            Me.columnCount3 = MyBase.Columns("Count3")
            Me.columnCount4 = MyBase.Columns("Count4")
            Me.columnCount5 = MyBase.Columns("Count5")
            Me.columnCount6 = MyBase.Columns("Count6")
            Me.columnCount7 = MyBase.Columns("Count7")
            Me.columnCount8 = MyBase.Columns("Count8")
            Me.columnCount9 = MyBase.Columns("Count9")
            Me.columnCount10 = MyBase.Columns("Count10")
            Me.columnCallType = MyBase.Columns("CallType")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnEndStatus = New Global.System.Data.DataColumn("EndStatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndStatus)
            Me.columnAgentID = New Global.System.Data.DataColumn("AgentID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgentID)
            Me.columnCount0 = New Global.System.Data.DataColumn("Count0", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount0)
            Me.columnCount1 = New Global.System.Data.DataColumn("Count1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount1)
            Me.columnCount2 = New Global.System.Data.DataColumn("Count2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount2)
            Me.columnCount3 = New Global.System.Data.DataColumn("Count3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount3)
            Me.columnCount4 = New Global.System.Data.DataColumn("Count4", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount4)
            Me.columnCount5 = New Global.System.Data.DataColumn("Count5", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount5)
            Me.columnCount6 = New Global.System.Data.DataColumn("Count6", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount6)
            Me.columnCount7 = New Global.System.Data.DataColumn("Count7", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount7)
            Me.columnCount8 = New Global.System.Data.DataColumn("Count8", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount8)
            Me.columnCount9 = New Global.System.Data.DataColumn("Count9", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount9)
            Me.columnCount10 = New Global.System.Data.DataColumn("Count10", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount10)
            Me.columnCallType = New Global.System.Data.DataColumn("CallType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCallType)
            Me.columnAgentID.MaxLength = 50
            Me.columnCount0.ReadOnly = true
            Me.columnCount1.ReadOnly = true
            Me.columnCount2.ReadOnly = true
            Me.columnCount3.ReadOnly = true
            Me.columnCount4.ReadOnly = true
            Me.columnCount5.ReadOnly = true
            Me.columnCount6.ReadOnly = true
            Me.columnCount7.ReadOnly = true
            Me.columnCount8.ReadOnly = true
            Me.columnCount9.ReadOnly = true
            Me.columnCount10.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewAgentCallStatsPerformanceRow() As AgentCallStatsPerformanceRow
            Return CType(Me.NewRow,AgentCallStatsPerformanceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AgentCallStatsPerformanceRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AgentCallStatsPerformanceRow)
        End Function
        
    End Class
    
End Class
