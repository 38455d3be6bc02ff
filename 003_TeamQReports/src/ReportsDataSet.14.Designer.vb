Option Strict Off
Option Explicit On

Partial Public Class ReportsDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class QueueCallStatsPerformanceRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HoldCount2() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.HoldCount2Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoldCount2' in table 'QueueCallStatsPerformance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.HoldCount2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HoldCount3() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.HoldCount3Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoldCount3' in table 'QueueCallStatsPerformance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.HoldCount3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HoldCount4() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.HoldCount4Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoldCount4' in table 'QueueCallStatsPerformance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.HoldCount4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HoldCount5() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.HoldCount5Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoldCount5' in table 'QueueCallStatsPerformance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.HoldCount5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HoldCount6() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.HoldCount6Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoldCount6' in table 'QueueCallStatsPerformance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.HoldCount6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HoldCount7() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.HoldCount7Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoldCount7' in table 'QueueCallStatsPerformance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.HoldCount7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HoldCount8() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.HoldCount8Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoldCount8' in table 'QueueCallStatsPerformance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.HoldCount8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HoldCount9() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.HoldCount9Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoldCount9' in table 'QueueCallStatsPerformance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.HoldCount9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HoldCount10() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.HoldCount10Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoldCount10' in table 'QueueCallStatsPerformance' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.HoldCount10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property QueueID() As String
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.QueueIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QueueID' in table 'QueueCallStatsPerformance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.QueueIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TeamID() As String
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.TeamIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TeamID' in table 'QueueCallStatsPerformance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.TeamIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsEndStatusNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.EndStatusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetEndStatusNull()
            Me(Me.tableQueueCallStatsPerformance.EndStatusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHoldCount0Null() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.HoldCount0Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHoldCount0Null()
            Me(Me.tableQueueCallStatsPerformance.HoldCount0Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHoldCount1Null() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.HoldCount1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHoldCount1Null()
            Me(Me.tableQueueCallStatsPerformance.HoldCount1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHoldCount2Null() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.HoldCount2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHoldCount2Null()
            Me(Me.tableQueueCallStatsPerformance.HoldCount2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHoldCount3Null() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.HoldCount3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHoldCount3Null()
            Me(Me.tableQueueCallStatsPerformance.HoldCount3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHoldCount4Null() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.HoldCount4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHoldCount4Null()
            Me(Me.tableQueueCallStatsPerformance.HoldCount4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHoldCount5Null() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.HoldCount5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHoldCount5Null()
            Me(Me.tableQueueCallStatsPerformance.HoldCount5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHoldCount6Null() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.HoldCount6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHoldCount6Null()
            Me(Me.tableQueueCallStatsPerformance.HoldCount6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHoldCount7Null() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.HoldCount7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHoldCount7Null()
            Me(Me.tableQueueCallStatsPerformance.HoldCount7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHoldCount8Null() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.HoldCount8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHoldCount8Null()
            Me(Me.tableQueueCallStatsPerformance.HoldCount8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHoldCount9Null() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.HoldCount9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHoldCount9Null()
            Me(Me.tableQueueCallStatsPerformance.HoldCount9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHoldCount10Null() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.HoldCount10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHoldCount10Null()
            Me(Me.tableQueueCallStatsPerformance.HoldCount10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsQueueIDNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.QueueIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetQueueIDNull()
            Me(Me.tableQueueCallStatsPerformance.QueueIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTeamIDNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsPerformance.TeamIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTeamIDNull()
            Me(Me.tableQueueCallStatsPerformance.TeamIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class AgentCallStatisticsRow
        Inherits Global.System.Data.DataRow
        
        Private tableAgentCallStatistics As AgentCallStatisticsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAgentCallStatistics = CType(Me.Table,AgentCallStatisticsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AgentID() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgentCallStatistics.AgentIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AgentID' in table 'AgentCallStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgentCallStatistics.AgentIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AgentName() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgentCallStatistics.AgentNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AgentName' in table 'AgentCallStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgentCallStatistics.AgentNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAgentIDNull() As Boolean
            Return Me.IsNull(Me.tableAgentCallStatistics.AgentIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAgentIDNull()
            Me(Me.tableAgentCallStatistics.AgentIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAgentNameNull() As Boolean
            Return Me.IsNull(Me.tableAgentCallStatistics.AgentNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAgentNameNull()
            Me(Me.tableAgentCallStatistics.AgentNameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class AgentCallStatsDurationsRow
        Inherits Global.System.Data.DataRow
        
        Private tableAgentCallStatsDurations As AgentCallStatsDurationsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAgentCallStatsDurations = CType(Me.Table,AgentCallStatsDurationsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CallType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAgentCallStatsDurations.CallTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CallType' in table 'AgentCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgentCallStatsDurations.CallTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EndStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAgentCallStatsDurations.EndStatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EndStatus' in table 'AgentCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgentCallStatsDurations.EndStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CallCount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAgentCallStatsDurations.CallCountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CallCount' in table 'AgentCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgentCallStatsDurations.CallCountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumConnect() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAgentCallStatsDurations.SumConnectColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumConnect' in table 'AgentCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgentCallStatsDurations.SumConnectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AvgConnect() As Double
            Get
                Try 
                    Return CType(Me(Me.tableAgentCallStatsDurations.AvgConnectColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AvgConnect' in table 'AgentCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgentCallStatsDurations.AvgConnectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MaxConnect() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAgentCallStatsDurations.MaxConnectColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaxConnect' in table 'AgentCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgentCallStatsDurations.MaxConnectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumWrap() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAgentCallStatsDurations.SumWrapColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumWrap' in table 'AgentCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgentCallStatsDurations.SumWrapColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AvgWrap() As Double
            Get
                Try 
                    Return CType(Me(Me.tableAgentCallStatsDurations.AvgWrapColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AvgWrap' in table 'AgentCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgentCallStatsDurations.AvgWrapColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MaxWrap() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAgentCallStatsDurations.MaxWrapColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaxWrap' in table 'AgentCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgentCallStatsDurations.MaxWrapColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
