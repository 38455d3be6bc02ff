Option Strict Off
Option Explicit On

Partial Public Class ReportsDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class QueueCallStatisticsRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property QueueName() As String
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatistics.QueueNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QueueName' in table 'QueueCallStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatistics.QueueNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TeamID() As String
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatistics.TeamIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TeamID' in table 'QueueCallStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatistics.TeamIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TeamName() As String
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatistics.TeamNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TeamName' in table 'QueueCallStatistics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatistics.TeamNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsQueueIDNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatistics.QueueIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetQueueIDNull()
            Me(Me.tableQueueCallStatistics.QueueIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsQueueNameNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatistics.QueueNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetQueueNameNull()
            Me(Me.tableQueueCallStatistics.QueueNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTeamIDNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatistics.TeamIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTeamIDNull()
            Me(Me.tableQueueCallStatistics.TeamIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTeamNameNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatistics.TeamNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTeamNameNull()
            Me(Me.tableQueueCallStatistics.TeamNameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class QueueCallStatsDurationsRow
        Inherits Global.System.Data.DataRow
        
        Private tableQueueCallStatsDurations As QueueCallStatsDurationsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableQueueCallStatsDurations = CType(Me.Table,QueueCallStatsDurationsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CallType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.CallTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CallType' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.CallTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EndStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.EndStatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EndStatus' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.EndStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CallCount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.CallCountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CallCount' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.CallCountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumHold() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.SumHoldColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumHold' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.SumHoldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AvgHold() As Double
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.AvgHoldColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AvgHold' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.AvgHoldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MaxHold() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.MaxHoldColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaxHold' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.MaxHoldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumConnect() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.SumConnectColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumConnect' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.SumConnectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AvgConnect() As Double
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.AvgConnectColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AvgConnect' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.AvgConnectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MaxConnect() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.MaxConnectColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaxConnect' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.MaxConnectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumWrap() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.SumWrapColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumWrap' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.SumWrapColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AvgWrap() As Double
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.AvgWrapColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AvgWrap' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.AvgWrapColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MaxWrap() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.MaxWrapColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaxWrap' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.MaxWrapColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property QueueID() As String
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.QueueIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QueueID' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.QueueIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TeamID() As String
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsDurations.TeamIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TeamID' in table 'QueueCallStatsDurations' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsDurations.TeamIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCallTypeNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.CallTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCallTypeNull()
            Me(Me.tableQueueCallStatsDurations.CallTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsEndStatusNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.EndStatusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetEndStatusNull()
            Me(Me.tableQueueCallStatsDurations.EndStatusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCallCountNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.CallCountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCallCountNull()
            Me(Me.tableQueueCallStatsDurations.CallCountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSumHoldNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.SumHoldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSumHoldNull()
            Me(Me.tableQueueCallStatsDurations.SumHoldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAvgHoldNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.AvgHoldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAvgHoldNull()
            Me(Me.tableQueueCallStatsDurations.AvgHoldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMaxHoldNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.MaxHoldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMaxHoldNull()
            Me(Me.tableQueueCallStatsDurations.MaxHoldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSumConnectNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.SumConnectColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSumConnectNull()
            Me(Me.tableQueueCallStatsDurations.SumConnectColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAvgConnectNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.AvgConnectColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAvgConnectNull()
            Me(Me.tableQueueCallStatsDurations.AvgConnectColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMaxConnectNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.MaxConnectColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMaxConnectNull()
            Me(Me.tableQueueCallStatsDurations.MaxConnectColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSumWrapNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.SumWrapColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSumWrapNull()
            Me(Me.tableQueueCallStatsDurations.SumWrapColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAvgWrapNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.AvgWrapColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAvgWrapNull()
            Me(Me.tableQueueCallStatsDurations.AvgWrapColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMaxWrapNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.MaxWrapColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMaxWrapNull()
            Me(Me.tableQueueCallStatsDurations.MaxWrapColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsQueueIDNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.QueueIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetQueueIDNull()
            Me(Me.tableQueueCallStatsDurations.QueueIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTeamIDNull() As Boolean
            Return Me.IsNull(Me.tableQueueCallStatsDurations.TeamIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTeamIDNull()
            Me(Me.tableQueueCallStatsDurations.TeamIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class QueueCallStatsPerformanceRow
        Inherits Global.System.Data.DataRow
        
        Private tableQueueCallStatsPerformance As QueueCallStatsPerformanceDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableQueueCallStatsPerformance = CType(Me.Table,QueueCallStatsPerformanceDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EndStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.EndStatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EndStatus' in table 'QueueCallStatsPerformance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.EndStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HoldCount0() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.HoldCount0Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoldCount0' in table 'QueueCallStatsPerformance' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.HoldCount0Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HoldCount1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableQueueCallStatsPerformance.HoldCount1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoldCount1' in table 'QueueCallStatsPerformance' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableQueueCallStatsPerformance.HoldCount1Column) = value
            End Set
        End Property
        
    End Class
    
End Class
