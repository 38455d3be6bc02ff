''' <summary>
''' Holds two sets of public string constants: report identifiers, and help-topic identifiers with
''' the name of the help file they belong to. The module has no state and no methods, and nothing in
''' it links a report identifier to a help identifier. Public Const values are copied into the code
''' that references them at compile time, so changing a value means rebuilding every project that
''' uses it.
''' </summary>
Public Module Constants
    Public Const RPT_AGENT_CALL_ACTIVITY As String = "AgentCallActivity"
    Public Const RPT_AGENT_CALL_ACTIVITY_SUMMARY As String = "AgentCallActivitySummary"
    Public Const RPT_TEAM_CALL_ACTIVITY As String = "TeamCallActivity"
    Public Const RPT_TEAM_CALL_ACTIVITY_BY_AGENT As String = "TeamCallActivityByAgent"
    Public Const RPT_TEAM_CALL_ACTIVITY_SUMMARY As String = "TeamCallActivitySummary"
    Public Const RPT_QUEUE_CALL_ACTIVITY As String = "QueueCallActivity"
    Public Const RPT_QUEUE_CALL_ACTIVITY_BY_TEAM As String = "QueueCallActivityByTeam"
    Public Const RPT_QUEUE_CALL_ACTIVITY_SUMMARY As String = "QueueCallActivitySummary"
    Public Const RPT_AGENT_CALL_LISTING As String = "AgentCallListing"
    Public Const RPT_TEAM_CALL_LISTING As String = "TeamCallListing"
    ''' <summary>
    ''' The value says "CallingParty" where the constant name says "ANI", so code that matches on
    ''' the string must use the value, not a form built from the constant name.
    ''' </summary>
    Public Const RPT_CONTACT_CALL_LISTING_BY_ANI As String = "ContactCallListingByCallingParty"
    Public Const RPT_CONTACT_CALL_LISTING_BY_CALLBACK As String = "ContactCallListingByCallbackNumber"
    Public Const RPT_CONTACT_CALL_LISTING_BY_IDENTIFICATION As String = "ContactCallListingByIdentification"
    Public Const RPT_TEAM_CALL_LISTING_BY_AGENT As String = "TeamCallListingByAgent"
    Public Const RPT_QUEUE_CALL_LISTING As String = "QueueCallListing"
    Public Const RPT_QUEUE_CALL_LISTING_BY_TEAM As String = "QueueCallListingByTeam"
    Public Const RPT_AGENT_CALL_STATISTICS As String = "AgentCallStatistics"
    ''' <summary>
    ''' The parent statistics reports spell out "Statistics" in their values, but their counts,
    ''' durations and performance sub-reports shorten it to "Stats": for example,
    ''' RPT_AGENT_CALL_STATISTICS_COUNTS holds "AgentCallStatsCounts".
    ''' </summary>
    Public Const RPT_AGENT_CALL_STATISTICS_COUNTS As String = "AgentCallStatsCounts"
    Public Const RPT_AGENT_CALL_STATISTICS_DURATIONS As String = "AgentCallStatsDurations"
    Public Const RPT_AGENT_CALL_STATISTICS_PERFORMANCE As String = "AgentCallStatsPerformance"
    Public Const RPT_TEAM_CALL_STATISTICS As String = "TeamCallStatistics"
    Public Const RPT_TEAM_CALL_STATISTICS_BY_AGENT As String = "TeamCallStatisticsByAgent"
    Public Const RPT_TEAM_CALL_STATISTICS_COUNTS As String = "TeamCallStatsCounts"
    Public Const RPT_TEAM_CALL_STATISTICS_DURATIONS As String = "TeamCallStatsDurations"
    Public Const RPT_TEAM_CALL_STATISTICS_PERFORMANCE As String = "TeamCallStatsPerformance"
    Public Const RPT_QUEUE_CALL_STATISTICS As String = "QueueCallStatistics"
    Public Const RPT_QUEUE_CALL_STATISTICS_BY_TEAM As String = "QueueCallStatisticsByTeam"
    Public Const RPT_QUEUE_CALL_STATISTICS_COUNTS As String = "QueueCallStatsCounts"
    Public Const RPT_QUEUE_CALL_STATISTICS_DURATIONS As String = "QueueCallStatsDurations"
    Public Const RPT_QUEUE_CALL_STATISTICS_PERFORMANCE As String = "QueueCallStatsPerformance"
    Public Const RPT_AGENT_STATUS_ACTIVITY As String = "AgentStatusActivity"
    Public Const RPT_AGENT_STATUS_ACTIVITY_SUMMARY As String = "AgentStatusActivitySummary"
    Public Const RPT_TEAM_STATUS_ACTIVITY As String = "TeamStatusActivity"
    Public Const RPT_TEAM_STATUS_ACTIVITY_BY_AGENT As String = "TeamStatusActivityByAgent"
    Public Const RPT_TEAM_STATUS_ACTIVITY_SUMMARY As String = "TeamStatusActivitySummary"
    Public Const RPT_SINGLE_CALL_DETAIL As String = "SingleCallDetail"
    Public Const RPT_CALL_HISTORY As String = "CallHistory"
    ''' <summary>
    ''' A compiled HTML help (.chm) file name; the IDH_ identifiers below are held as strings of
    ''' digits rather than as integers.
    ''' </summary>
    Public Const HELP_NAMESPACE As String = "TeamQReports.chm"
    ''' <summary>
    ''' Help IDs are grouped by hundreds: 1xx for agent reports, 2xx for team, 3xx for queue, 4xx
    ''' for contact listings, and 9xx for call detail, call history and the settings dialog. Within
    ''' a group each report type steps by 10 and an _1 variant adds 1, for example team call
    ''' statistics at 210 and 211.
    ''' </summary>
    Public Const IDH_RPT_AGENT_CALL_ACTIVITY As String = "100"
    Public Const IDH_RPT_AGENT_CALL_STATS As String = "110"
    Public Const IDH_RPT_AGENT_STATUS_ACTIVITY As String = "120"
    Public Const IDH_RPT_AGENT_CALL_LISTING As String = "130"
    Public Const IDH_RPT_TEAM_CALL_ACTIVITY As String = "200"
    Public Const IDH_RPT_TEAM_CALL_ACTIVITY_1 As String = "201"
    Public Const IDH_RPT_TEAM_CALL_STATS As String = "210"
    Public Const IDH_RPT_TEAM_CALL_STATS_1 As String = "211"
    Public Const IDH_RPT_TEAM_STATUS_ACTIVITY As String = "220"
    Public Const IDH_RPT_TEAM_STATUS_ACTIVITY_1 As String = "221"
    Public Const IDH_RPT_TEAM_CALL_LISTING As String = "230"
    Public Const IDH_RPT_TEAM_CALL_LISTING_1 As String = "231"
    Public Const IDH_RPT_QUEUE_CALL_ACTIVITY As String = "300"
    Public Const IDH_RPT_QUEUE_CALL_ACTIVITY_1 As String = "301"
    Public Const IDH_RPT_QUEUE_CALL_STATS As String = "310"
    Public Const IDH_RPT_QUEUE_CALL_STATS_1 As String = "311"
    Public Const IDH_RPT_QUEUE_CALL_LISTING As String = "320"
    Public Const IDH_RPT_QUEUE_CALL_LISTING_1 As String = "321"
    ''' <summary>
    ''' Contact listings take 400 to 402, and each suffix equals the offset from 400.
    ''' </summary>
    Public Const IDH_RPT_CONTACT_CALL_LISTING_0 As String = "400"
    Public Const IDH_RPT_CONTACT_CALL_LISTING_1 As String = "401"
    Public Const IDH_RPT_CONTACT_CALL_LISTING_2 As String = "402"
    Public Const IDH_RPT_CALL_DETAIL As String = "900"
    Public Const IDH_RPT_CALL_HISTORY As String = "901"
    ''' <summary>
    ''' 990 falls in the 9xx group but is named for a dialog rather than a report.
    ''' </summary>
    Public Const IDH_DLG_REPORT_SETTINGS As String = "990"

End Module
