Option Explicit On
Option Strict On

''' <summary>
''' Client-side view of one agent, as GetAgentSettings returns it. It is read-only from outside.
''' </summary>
Public Class TeamQAgent
    Private Const MODULE_NAME As String = "TeamQAgent"

    ''' <summary>
    ''' Friend so code in this assembly can fill them (TeamQScriptData.GetAgentInfo).
    ''' </summary>
    Friend m_guid                   As Guid
    Friend m_id                     As String
    Friend m_name                   As String
    Friend m_phone                  As String

    Private m_parent                As TeamQScriptClient

    Friend Sub New(parent As TeamQScriptClient)
        m_parent = parent
    End Sub

    Friend ReadOnly Property GUID() As Guid
        Get
            Return m_guid
        End Get
    End Property

    Public ReadOnly Property AgentID() As String
        Get
            Return m_id
        End Get
    End Property

    Public ReadOnly Property AgentName() As String
        Get
            Return m_name
        End Get
    End Property

    Public ReadOnly Property AgentPhone() As String
        Get
            Return m_phone
        End Get
    End Property
End Class
