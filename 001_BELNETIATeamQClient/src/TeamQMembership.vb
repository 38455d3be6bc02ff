''' <summary>
''' Holds one team membership: the team identifier and flags for supervisor, receiving calls,
''' allowing busy, allowing pending and making calls. The fields are Friend, so only code in the
''' same assembly can fill them, while other code sees them through read-only properties. The empty
''' constructor sets nothing, so TeamID starts as Nothing and every flag as False.
''' </summary>
Public Class TeamQMembership

#Region " Internal Declarations "

    Friend m_teamID As String
    Friend m_supervisor As Boolean
    Friend m_receiveCalls As Boolean
    Friend m_allowBusy As Boolean
    Friend m_allowPending As Boolean
    Friend m_makeCalls As Boolean

#End Region
#Region " Constructors "

    Public Sub New()
    End Sub

#End Region
#Region " Public Properties "

    Public ReadOnly Property TeamID() As String
        Get
            Return Me.m_teamID
        End Get
    End Property

    Public ReadOnly Property Supervisor() As Boolean
        Get
            Return Me.m_supervisor
        End Get
    End Property

    Public ReadOnly Property ReceiveCalls() As Boolean
        Get
            Return Me.m_receiveCalls
        End Get
    End Property

    Public ReadOnly Property AllowBusy() As Boolean
        Get
            Return Me.m_allowBusy
        End Get
    End Property

    Public ReadOnly Property AllowPending() As Boolean
        Get
            Return Me.m_allowPending
        End Get
    End Property

    Public ReadOnly Property MakeCalls() As Boolean
        Get
            Return Me.m_makeCalls
        End Get
    End Property

#End Region

End Class
