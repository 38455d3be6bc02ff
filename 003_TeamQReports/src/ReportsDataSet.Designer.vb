Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("ReportsDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class ReportsDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableCallLog As CallLogDataTable
    
    Private tableAgentLog As AgentLogDataTable
    
    Private tableAgentCallStatsCounts As AgentCallStatsCountsDataTable
    
    Private tableTeamCallStatsCounts As TeamCallStatsCountsDataTable
    
    Private tableQueueCallStatsCounts As QueueCallStatsCountsDataTable
    
    Private tableTeamCallStatsDurations As TeamCallStatsDurationsDataTable
    
    Private tableTeamCallStatsPerformance As TeamCallStatsPerformanceDataTable
    
    Private tableTeamCallStatistics As TeamCallStatisticsDataTable
    
    Private tableQueueCallStatistics As QueueCallStatisticsDataTable
    
    Private tableQueueCallStatsDurations As QueueCallStatsDurationsDataTable
    
    Private tableQueueCallStatsPerformance As QueueCallStatsPerformanceDataTable
    
    Private tableAgentCallStatistics As AgentCallStatisticsDataTable
    
    Private tableAgentCallStatsDurations As AgentCallStatsDurationsDataTable
    
    Private tableAgentCallStatsPerformance As AgentCallStatsPerformanceDataTable
    
    Private tableAgentStatusActivity As AgentStatusActivityDataTable
    
    Private tableTeamStatusActivity As TeamStatusActivityDataTable
    
    Private tableAgentStatusStatistics As AgentStatusStatisticsDataTable
    
    Private tableTeamStatusStatistics As TeamStatusStatisticsDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("CallLog")) Is Nothing) Then
                MyBase.Tables.Add(New CallLogDataTable(ds.Tables("CallLog")))
            End If
            If (Not (ds.Tables("AgentLog")) Is Nothing) Then
                MyBase.Tables.Add(New AgentLogDataTable(ds.Tables("AgentLog")))
            End If
            If (Not (ds.Tables("AgentCallStatsCounts")) Is Nothing) Then
                MyBase.Tables.Add(New AgentCallStatsCountsDataTable(ds.Tables("AgentCallStatsCounts")))
            End If
            If (Not (ds.Tables("TeamCallStatsCounts")) Is Nothing) Then
                MyBase.Tables.Add(New TeamCallStatsCountsDataTable(ds.Tables("TeamCallStatsCounts")))
            End If
            If (Not (ds.Tables("QueueCallStatsCounts")) Is Nothing) Then
                MyBase.Tables.Add(New QueueCallStatsCountsDataTable(ds.Tables("QueueCallStatsCounts")))
            End If
            If (Not (ds.Tables("TeamCallStatsDurations")) Is Nothing) Then
                MyBase.Tables.Add(New TeamCallStatsDurationsDataTable(ds.Tables("TeamCallStatsDurations")))
            End If
            If (Not (ds.Tables("TeamCallStatsPerformance")) Is Nothing) Then
                MyBase.Tables.Add(New TeamCallStatsPerformanceDataTable(ds.Tables("TeamCallStatsPerformance")))
            End If
            If (Not (ds.Tables("TeamCallStatistics")) Is Nothing) Then
                MyBase.Tables.Add(New TeamCallStatisticsDataTable(ds.Tables("TeamCallStatistics")))
            End If
            If (Not (ds.Tables("QueueCallStatistics")) Is Nothing) Then
                MyBase.Tables.Add(New QueueCallStatisticsDataTable(ds.Tables("QueueCallStatistics")))
            End If
            If (Not (ds.Tables("QueueCallStatsDurations")) Is Nothing) Then
                MyBase.Tables.Add(New QueueCallStatsDurationsDataTable(ds.Tables("QueueCallStatsDurations")))
            End If
            If (Not (ds.Tables("QueueCallStatsPerformance")) Is Nothing) Then
                MyBase.Tables.Add(New QueueCallStatsPerformanceDataTable(ds.Tables("QueueCallStatsPerformance")))
            End If
            If (Not (ds.Tables("AgentCallStatistics")) Is Nothing) Then
                MyBase.Tables.Add(New AgentCallStatisticsDataTable(ds.Tables("AgentCallStatistics")))
            End If
            If (Not (ds.Tables("AgentCallStatsDurations")) Is Nothing) Then
                MyBase.Tables.Add(New AgentCallStatsDurationsDataTable(ds.Tables("AgentCallStatsDurations")))
            End If
            If (Not (ds.Tables("AgentCallStatsPerformance")) Is Nothing) Then
                MyBase.Tables.Add(New AgentCallStatsPerformanceDataTable(ds.Tables("AgentCallStatsPerformance")))
            End If
            If (Not (ds.Tables("AgentStatusActivity")) Is Nothing) Then
                MyBase.Tables.Add(New AgentStatusActivityDataTable(ds.Tables("AgentStatusActivity")))
            End If
            If (Not (ds.Tables("TeamStatusActivity")) Is Nothing) Then
                MyBase.Tables.Add(New TeamStatusActivityDataTable(ds.Tables("TeamStatusActivity")))
            End If
            If (Not (ds.Tables("AgentStatusStatistics")) Is Nothing) Then
                MyBase.Tables.Add(New AgentStatusStatisticsDataTable(ds.Tables("AgentStatusStatistics")))
            End If
            If (Not (ds.Tables("TeamStatusStatistics")) Is Nothing) Then
                MyBase.Tables.Add(New TeamStatusStatisticsDataTable(ds.Tables("TeamStatusStatistics")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CallLog() As CallLogDataTable
        Get
            Return Me.tableCallLog
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AgentLog() As AgentLogDataTable
        Get
            Return Me.tableAgentLog
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AgentCallStatsCounts() As AgentCallStatsCountsDataTable
        Get
            Return Me.tableAgentCallStatsCounts
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TeamCallStatsCounts() As TeamCallStatsCountsDataTable
        Get
            Return Me.tableTeamCallStatsCounts
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property QueueCallStatsCounts() As QueueCallStatsCountsDataTable
        Get
            Return Me.tableQueueCallStatsCounts
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TeamCallStatsDurations() As TeamCallStatsDurationsDataTable
        Get
            Return Me.tableTeamCallStatsDurations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TeamCallStatsPerformance() As TeamCallStatsPerformanceDataTable
        Get
            Return Me.tableTeamCallStatsPerformance
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TeamCallStatistics() As TeamCallStatisticsDataTable
        Get
            Return Me.tableTeamCallStatistics
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property QueueCallStatistics() As QueueCallStatisticsDataTable
        Get
            Return Me.tableQueueCallStatistics
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property QueueCallStatsDurations() As QueueCallStatsDurationsDataTable
        Get
            Return Me.tableQueueCallStatsDurations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property QueueCallStatsPerformance() As QueueCallStatsPerformanceDataTable
        Get
            Return Me.tableQueueCallStatsPerformance
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AgentCallStatistics() As AgentCallStatisticsDataTable
        Get
            Return Me.tableAgentCallStatistics
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AgentCallStatsDurations() As AgentCallStatsDurationsDataTable
        Get
            Return Me.tableAgentCallStatsDurations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AgentCallStatsPerformance() As AgentCallStatsPerformanceDataTable
        Get
            Return Me.tableAgentCallStatsPerformance
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AgentStatusActivity() As AgentStatusActivityDataTable
        Get
            Return Me.tableAgentStatusActivity
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TeamStatusActivity() As TeamStatusActivityDataTable
        Get
            Return Me.tableTeamStatusActivity
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AgentStatusStatistics() As AgentStatusStatisticsDataTable
        Get
            Return Me.tableAgentStatusStatistics
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TeamStatusStatistics() As TeamStatusStatisticsDataTable
        Get
            Return Me.tableTeamStatusStatistics
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As ReportsDataSet = CType(MyBase.Clone,ReportsDataSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("CallLog")) Is Nothing) Then
                MyBase.Tables.Add(New CallLogDataTable(ds.Tables("CallLog")))
            End If
            If (Not (ds.Tables("AgentLog")) Is Nothing) Then
                MyBase.Tables.Add(New AgentLogDataTable(ds.Tables("AgentLog")))
            End If
            If (Not (ds.Tables("AgentCallStatsCounts")) Is Nothing) Then
                MyBase.Tables.Add(New AgentCallStatsCountsDataTable(ds.Tables("AgentCallStatsCounts")))
            End If
            If (Not (ds.Tables("TeamCallStatsCounts")) Is Nothing) Then
                MyBase.Tables.Add(New TeamCallStatsCountsDataTable(ds.Tables("TeamCallStatsCounts")))
            End If
            If (Not (ds.Tables("QueueCallStatsCounts")) Is Nothing) Then
                MyBase.Tables.Add(New QueueCallStatsCountsDataTable(ds.Tables("QueueCallStatsCounts")))
            End If
            If (Not (ds.Tables("TeamCallStatsDurations")) Is Nothing) Then
                MyBase.Tables.Add(New TeamCallStatsDurationsDataTable(ds.Tables("TeamCallStatsDurations")))
            End If
            If (Not (ds.Tables("TeamCallStatsPerformance")) Is Nothing) Then
                MyBase.Tables.Add(New TeamCallStatsPerformanceDataTable(ds.Tables("TeamCallStatsPerformance")))
            End If
            If (Not (ds.Tables("TeamCallStatistics")) Is Nothing) Then
                MyBase.Tables.Add(New TeamCallStatisticsDataTable(ds.Tables("TeamCallStatistics")))
            End If
            If (Not (ds.Tables("QueueCallStatistics")) Is Nothing) Then
                MyBase.Tables.Add(New QueueCallStatisticsDataTable(ds.Tables("QueueCallStatistics")))
            End If
            If (Not (ds.Tables("QueueCallStatsDurations")) Is Nothing) Then
                MyBase.Tables.Add(New QueueCallStatsDurationsDataTable(ds.Tables("QueueCallStatsDurations")))
            End If
            If (Not (ds.Tables("QueueCallStatsPerformance")) Is Nothing) Then
                MyBase.Tables.Add(New QueueCallStatsPerformanceDataTable(ds.Tables("QueueCallStatsPerformance")))
            End If
            If (Not (ds.Tables("AgentCallStatistics")) Is Nothing) Then
                MyBase.Tables.Add(New AgentCallStatisticsDataTable(ds.Tables("AgentCallStatistics")))
            End If
            If (Not (ds.Tables("AgentCallStatsDurations")) Is Nothing) Then
                MyBase.Tables.Add(New AgentCallStatsDurationsDataTable(ds.Tables("AgentCallStatsDurations")))
            End If
            If (Not (ds.Tables("AgentCallStatsPerformance")) Is Nothing) Then
                MyBase.Tables.Add(New AgentCallStatsPerformanceDataTable(ds.Tables("AgentCallStatsPerformance")))
            End If
            If (Not (ds.Tables("AgentStatusActivity")) Is Nothing) Then
                MyBase.Tables.Add(New AgentStatusActivityDataTable(ds.Tables("AgentStatusActivity")))
            End If
            If (Not (ds.Tables("TeamStatusActivity")) Is Nothing) Then
                MyBase.Tables.Add(New TeamStatusActivityDataTable(ds.Tables("TeamStatusActivity")))
            End If
            If (Not (ds.Tables("AgentStatusStatistics")) Is Nothing) Then
                MyBase.Tables.Add(New AgentStatusStatisticsDataTable(ds.Tables("AgentStatusStatistics")))
            End If
            If (Not (ds.Tables("TeamStatusStatistics")) Is Nothing) Then
                MyBase.Tables.Add(New TeamStatusStatisticsDataTable(ds.Tables("TeamStatusStatistics")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableCallLog = CType(MyBase.Tables("CallLog"),CallLogDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCallLog) Is Nothing) Then
                Me.tableCallLog.InitVars
            End If
        End If
        Me.tableAgentLog = CType(MyBase.Tables("AgentLog"),AgentLogDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAgentLog) Is Nothing) Then
                Me.tableAgentLog.InitVars
            End If
        End If
        Me.tableAgentCallStatsCounts = CType(MyBase.Tables("AgentCallStatsCounts"),AgentCallStatsCountsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAgentCallStatsCounts) Is Nothing) Then
                Me.tableAgentCallStatsCounts.InitVars
            End If
        End If
        Me.tableTeamCallStatsCounts = CType(MyBase.Tables("TeamCallStatsCounts"),TeamCallStatsCountsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTeamCallStatsCounts) Is Nothing) Then
                Me.tableTeamCallStatsCounts.InitVars
            End If
        End If
        Me.tableQueueCallStatsCounts = CType(MyBase.Tables("QueueCallStatsCounts"),QueueCallStatsCountsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableQueueCallStatsCounts) Is Nothing) Then
                Me.tableQueueCallStatsCounts.InitVars
            End If
        End If
        Me.tableTeamCallStatsDurations = CType(MyBase.Tables("TeamCallStatsDurations"),TeamCallStatsDurationsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTeamCallStatsDurations) Is Nothing) Then
                Me.tableTeamCallStatsDurations.InitVars
            End If
        End If
        Me.tableTeamCallStatsPerformance = CType(MyBase.Tables("TeamCallStatsPerformance"),TeamCallStatsPerformanceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTeamCallStatsPerformance) Is Nothing) Then
                Me.tableTeamCallStatsPerformance.InitVars
            End If
        End If
        Me.tableTeamCallStatistics = CType(MyBase.Tables("TeamCallStatistics"),TeamCallStatisticsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTeamCallStatistics) Is Nothing) Then
                Me.tableTeamCallStatistics.InitVars
            End If
        End If
        Me.tableQueueCallStatistics = CType(MyBase.Tables("QueueCallStatistics"),QueueCallStatisticsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableQueueCallStatistics) Is Nothing) Then
                Me.tableQueueCallStatistics.InitVars
            End If
        End If
        Me.tableQueueCallStatsDurations = CType(MyBase.Tables("QueueCallStatsDurations"),QueueCallStatsDurationsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableQueueCallStatsDurations) Is Nothing) Then
                Me.tableQueueCallStatsDurations.InitVars
            End If
        End If
        Me.tableQueueCallStatsPerformance = CType(MyBase.Tables("QueueCallStatsPerformance"),QueueCallStatsPerformanceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableQueueCallStatsPerformance) Is Nothing) Then
                Me.tableQueueCallStatsPerformance.InitVars
            End If
        End If
        Me.tableAgentCallStatistics = CType(MyBase.Tables("AgentCallStatistics"),AgentCallStatisticsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAgentCallStatistics) Is Nothing) Then
                Me.tableAgentCallStatistics.InitVars
            End If
        End If
        Me.tableAgentCallStatsDurations = CType(MyBase.Tables("AgentCallStatsDurations"),AgentCallStatsDurationsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAgentCallStatsDurations) Is Nothing) Then
                Me.tableAgentCallStatsDurations.InitVars
            End If
        End If
        Me.tableAgentCallStatsPerformance = CType(MyBase.Tables("AgentCallStatsPerformance"),AgentCallStatsPerformanceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAgentCallStatsPerformance) Is Nothing) Then
                Me.tableAgentCallStatsPerformance.InitVars
            End If
        End If
        Me.tableAgentStatusActivity = CType(MyBase.Tables("AgentStatusActivity"),AgentStatusActivityDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAgentStatusActivity) Is Nothing) Then
                Me.tableAgentStatusActivity.InitVars
            End If
        End If
        Me.tableTeamStatusActivity = CType(MyBase.Tables("TeamStatusActivity"),TeamStatusActivityDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTeamStatusActivity) Is Nothing) Then
                Me.tableTeamStatusActivity.InitVars
            End If
        End If
        Me.tableAgentStatusStatistics = CType(MyBase.Tables("AgentStatusStatistics"),AgentStatusStatisticsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAgentStatusStatistics) Is Nothing) Then
                Me.tableAgentStatusStatistics.InitVars
            End If
        End If
        Me.tableTeamStatusStatistics = CType(MyBase.Tables("TeamStatusStatistics"),TeamStatusStatisticsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTeamStatusStatistics) Is Nothing) Then
                Me.tableTeamStatusStatistics.InitVars
            End If
        End If
    End Sub
    
End Class
