' The user settings of the desktop (types and defaults judged from their use in the program).
' The class header, the default instance and the web-reference Url setting stand in Reference.vb.
Option Strict On
Option Explicit On

Namespace My

    Partial Friend NotInheritable Class MySettings

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>  _
        Public Property CXServerAddress() As String
            Get
                Return CType(Me("CXServerAddress"),String)
            End Get
            Set
                Me("CXServerAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CXTenantName() As String
            Get
                Return CType(Me("CXTenantName"),String)
            End Get
            Set
                Me("CXTenantName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CXUserMailbox() As String
            Get
                Return CType(Me("CXUserMailbox"),String)
            End Get
            Set
                Me("CXUserMailbox") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property UserExtension() As String
            Get
                Return CType(Me("UserExtension"),String)
            End Get
            Set
                Me("UserExtension") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CXTTSLanguages() As String
            Get
                Return CType(Me("CXTTSLanguages"),String)
            End Get
            Set
                Me("CXTTSLanguages") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=127.0.0.1,1433;Initial Catalog=TeamQ;Integrated Security=False;User ID=teamqadmin;Password=rd1BbJTjSRGBg+zYpwcDwXmDyujY8EYYKsgXrxz8E3o=")>  _
        Public Property DBConnectionString() As String
            Get
                Return CType(Me("DBConnectionString"),String)
            End Get
            Set
                Me("DBConnectionString") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DisabledMessages() As String
            Get
                Return CType(Me("DisabledMessages"),String)
            End Get
            Set
                Me("DisabledMessages") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AgentGridColumnSettings() As String
            Get
                Return CType(Me("AgentGridColumnSettings"),String)
            End Get
            Set
                Me("AgentGridColumnSettings") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CallsGridColumnSettings() As String
            Get
                Return CType(Me("CallsGridColumnSettings"),String)
            End Get
            Set
                Me("CallsGridColumnSettings") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NotifyNewCallSound() As String
            Get
                Return CType(Me("NotifyNewCallSound"),String)
            End Get
            Set
                Me("NotifyNewCallSound") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NotifyOverdueCallSound() As String
            Get
                Return CType(Me("NotifyOverdueCallSound"),String)
            End Get
            Set
                Me("NotifyOverdueCallSound") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property ClientTraceLevel() As Integer
            Get
                Return CType(Me("ClientTraceLevel"),Integer)
            End Get
            Set
                Me("ClientTraceLevel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property TransferType() As Integer
            Get
                Return CType(Me("TransferType"),Integer)
            End Get
            Set
                Me("TransferType") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property ToolStripStyle() As Integer
            Get
                Return CType(Me("ToolStripStyle"),Integer)
            End Get
            Set
                Me("ToolStripStyle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CallRecToolStripStyle() As Integer
            Get
                Return CType(Me("CallRecToolStripStyle"),Integer)
            End Get
            Set
                Me("CallRecToolStripStyle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property NotifyPlaySound() As Integer
            Get
                Return CType(Me("NotifyPlaySound"),Integer)
            End Get
            Set
                Me("NotifyPlaySound") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property NotifyShowMessages() As Integer
            Get
                Return CType(Me("NotifyShowMessages"),Integer)
            End Get
            Set
                Me("NotifyShowMessages") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property NotifyNewCallAction() As Integer
            Get
                Return CType(Me("NotifyNewCallAction"),Integer)
            End Get
            Set
                Me("NotifyNewCallAction") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property NotifyOverdueCallAction() As Integer
            Get
                Return CType(Me("NotifyOverdueCallAction"),Integer)
            End Get
            Set
                Me("NotifyOverdueCallAction") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5000")>  _
        Public Property NotifyMessageDuration() As Integer
            Get
                Return CType(Me("NotifyMessageDuration"),Integer)
            End Get
            Set
                Me("NotifyMessageDuration") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public Property GridRefreshInterval() As Integer
            Get
                Return CType(Me("GridRefreshInterval"),Integer)
            End Get
            Set
                Me("GridRefreshInterval") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("300000")>  _
        Public Property ServerTimeRefreshInterval() As Integer
            Get
                Return CType(Me("ServerTimeRefreshInterval"),Integer)
            End Get
            Set
                Me("ServerTimeRefreshInterval") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
        Public Property ServerReconnectInterval() As Integer
            Get
                Return CType(Me("ServerReconnectInterval"),Integer)
            End Get
            Set
                Me("ServerReconnectInterval") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1800")>  _
        Public Property ConnectionKeepAliveInterval() As Integer
            Get
                Return CType(Me("ConnectionKeepAliveInterval"),Integer)
            End Get
            Set
                Me("ConnectionKeepAliveInterval") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SettingsVersion() As Integer
            Get
                Return CType(Me("SettingsVersion"),Integer)
            End Get
            Set
                Me("SettingsVersion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property EnableXPVisualStyles() As Boolean
            Get
                Return CType(Me("EnableXPVisualStyles"),Boolean)
            End Get
            Set
                Me("EnableXPVisualStyles") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property EnableCellSelect() As Boolean
            Get
                Return CType(Me("EnableCellSelect"),Boolean)
            End Get
            Set
                Me("EnableCellSelect") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property NotifyOverdueRepeat() As Boolean
            Get
                Return CType(Me("NotifyOverdueRepeat"),Boolean)
            End Get
            Set
                Me("NotifyOverdueRepeat") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property TakeCallOnDoubleClick() As Boolean
            Get
                Return CType(Me("TakeCallOnDoubleClick"),Boolean)
            End Get
            Set
                Me("TakeCallOnDoubleClick") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowLogonOnStartup() As Boolean
            Get
                Return CType(Me("ShowLogonOnStartup"),Boolean)
            End Get
            Set
                Me("ShowLogonOnStartup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SettingsUpgraded() As Boolean
            Get
                Return CType(Me("SettingsUpgraded"),Boolean)
            End Get
            Set
                Me("SettingsUpgraded") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ViewToolStrip() As Boolean
            Get
                Return CType(Me("ViewToolStrip"),Boolean)
            End Get
            Set
                Me("ViewToolStrip") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ViewCallRecordingToolStrip() As Boolean
            Get
                Return CType(Me("ViewCallRecordingToolStrip"),Boolean)
            End Get
            Set
                Me("ViewCallRecordingToolStrip") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8.25")>  _
        Public Property GridFontSize() As Decimal
            Get
                Return CType(Me("GridFontSize"),Decimal)
            End Get
            Set
                Me("GridFontSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("800, 600")>  _
        Public Property FormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("FormSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("FormSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property StartupLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("StartupLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("StartupLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("32, 32")>  _
        Public Property ToolStripImageSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("ToolStripImageSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("ToolStripImageSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("16, 16")>  _
        Public Property CallRecToolStripImageSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("CallRecToolStripImageSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("CallRecToolStripImageSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ImageAndText")>  _
        Public Property ToolStripItemDisplayStyle() As Global.System.Windows.Forms.ToolStripItemDisplayStyle
            Get
                Return CType(Me("ToolStripItemDisplayStyle"),Global.System.Windows.Forms.ToolStripItemDisplayStyle)
            End Get
            Set
                Me("ToolStripItemDisplayStyle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ImageAndText")>  _
        Public Property CallRecToolStripItemDisplayStyle() As Global.System.Windows.Forms.ToolStripItemDisplayStyle
            Get
                Return CType(Me("CallRecToolStripItemDisplayStyle"),Global.System.Windows.Forms.ToolStripItemDisplayStyle)
            End Get
            Set
                Me("CallRecToolStripItemDisplayStyle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ImageAboveText")>  _
        Public Property ToolStripItemTextImageRelation() As Global.System.Windows.Forms.TextImageRelation
            Get
                Return CType(Me("ToolStripItemTextImageRelation"),Global.System.Windows.Forms.TextImageRelation)
            End Get
            Set
                Me("ToolStripItemTextImageRelation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ImageBeforeText")>  _
        Public Property CallRecToolStripItemTextImageRelation() As Global.System.Windows.Forms.TextImageRelation
            Get
                Return CType(Me("CallRecToolStripItemTextImageRelation"),Global.System.Windows.Forms.TextImageRelation)
            End Get
            Set
                Me("CallRecToolStripItemTextImageRelation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecentRedirect() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("RecentRedirect"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("RecentRedirect") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecentTakeMessage() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("RecentTakeMessage"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("RecentTakeMessage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ExportCallGuids() As Boolean
            Get
                Return CType(Me("ExportCallGuids"),Boolean)
            End Get
            Set
                Me("ExportCallGuids") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ExportSeparateDateTime() As Boolean
            Get
                Return CType(Me("ExportSeparateDateTime"),Boolean)
            End Get
            Set
                Me("ExportSeparateDateTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CallRecsPurgeTemp() As Boolean
            Get
                Return CType(Me("CallRecsPurgeTemp"),Boolean)
            End Get
            Set
                Me("CallRecsPurgeTemp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CallRecsShowUnsaved() As Boolean
            Get
                Return CType(Me("CallRecsShowUnsaved"),Boolean)
            End Get
            Set
                Me("CallRecsShowUnsaved") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CallRecSaveFileTemplate() As String
            Get
                Return CType(Me("CallRecSaveFileTemplate"),String)
            End Get
            Set
                Me("CallRecSaveFileTemplate") = value
            End Set
        End Property
    End Class
End Namespace
