' Splits a telephone number string into country code, area code, prefix, suffix and extension, and
' keeps the raw input and a digits-only copy. Parse fills every field from one anchored regular
' expression, trying the raw text first and then the stripped digits. The read-only properties
' expose whatever the last Parse left. DisplayFormat builds readable text from those fields and
' falls back to the raw input when they are empty.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Text.RegularExpressions

Class CTelephoneNumber
#Region "Constants"
    ''' <summary>
    ''' Matches the whole string only. A leading plus requires digits followed by whitespace as the
    ''' country code; otherwise an optional leading 1 is allowed. Then come an optional area code
    ''' starting 2-9, a three-digit prefix starting 1-9, four suffix digits, and any remaining
    ''' digits as the extension.
    ''' </summary>
    Private Const REGEX_PHONE As String = "^(?:(?<Plus>[+])?(?(Plus)(?<CountryCode>\d+\s)|(?<LD>[1])?)(?<AreaCode>[2-9]\d{2})?(?<Prefix>[1-9]\d{2})(?<Suffix>\d{4})(?<Ext>\d+)?)$"
    Private Const INTL_DIAL_CODE As String = "011"
#End Region 'Constants

#Region "Instance Variables"
    ''' <summary>
    ''' Canonical digits built by Parse; it holds only the stripped digits when parsing fails.
    ''' </summary>
    Private m_Telephone As String       'Full phone number
    Private m_CountryCode As String
    Private m_AreaCode As String
    Private m_Prefix As String
    Private m_Suffix As String
    Private m_Extension As String
    Private m_RawInput As String
    Private m_RawDigits As String
#End Region 'Instance Variables

#Region "Constructor/Dispose"
    Public Sub New()
        m_Telephone = ""
        m_CountryCode = ""
        m_AreaCode = ""
        m_Prefix = ""
        m_Suffix = ""
        m_Extension = ""
        m_RawInput = ""
        m_RawDigits = ""
    End Sub

    ''' <summary>
    ''' Fields are cleared before parsing, and the Boolean result of Parse is discarded here.
    ''' </summary>
    Public Sub New(ByVal TelephoneNumber As String)
        m_Telephone = ""
        m_CountryCode = ""
        m_AreaCode = ""
        m_Prefix = ""
        m_Suffix = ""
        m_Extension = ""
        m_RawInput = ""
        m_RawDigits = ""
        Parse(TelephoneNumber)
    End Sub
#End Region 'Constructor/Dispose

#Region "Accessors"
    Public ReadOnly Property TelephoneNumber() As String
        Get
            Return m_Telephone
        End Get
    End Property
    Public ReadOnly Property CountryCode() As String
        Get
            Return m_CountryCode
        End Get
    End Property
    Public ReadOnly Property AreaCode() As String
        Get
            Return m_AreaCode
        End Get
    End Property
    Public ReadOnly Property Prefix() As String
        Get
            Return m_Prefix
        End Get
    End Property
    Public ReadOnly Property Suffix() As String
        Get
            Return m_Suffix
        End Get
    End Property
    Public ReadOnly Property Extension() As String
        Get
            Return m_Extension
        End Get
    End Property
    Public ReadOnly Property RawInput() As String
        Get
            Return m_RawInput
        End Get
    End Property
    Public ReadOnly Property RawDigits() As String
        Get
            Return m_RawDigits
        End Get
    End Property

#End Region 'Accessors

#Region "Public Methods"
    Public Function Parse(ByVal TelephoneNumber As String) As Boolean
        Dim Matches As MatchCollection
        m_RawInput = TelephoneNumber
        m_RawDigits = prvStripToDigits(TelephoneNumber)
        Dim regex As New Regex(REGEX_PHONE)
        Matches = regex.Matches(m_RawInput)
        ' Retries on digits only, so punctuated input still parses: "(555) 234-5678 x12" becomes
        ' "555234567812", giving area 555, prefix 234, suffix 5678 and extension 12. The plus
        ' branch cannot match on this path, so it yields no country code.
        If Matches.Count = 0 Then
            Matches = regex.Matches(m_RawDigits)
        End If

        If Matches.Count = 0 Then
            m_Telephone = m_RawDigits
            m_CountryCode = ""
            m_AreaCode = ""
            m_Prefix = ""
            m_Suffix = ""
            m_Extension = ""
            Return False
        End If

        m_CountryCode = Matches(0).Groups("CountryCode").Value.Trim()
        ' Country code 1 counts as domestic, so "+1 5552345678" is stored like a plain ten-digit
        ' number.
        If m_CountryCode.Equals("1") Then
            m_CountryCode = ""
        End If

        m_AreaCode = Matches(0).Groups("AreaCode").Value
        m_Prefix = Matches(0).Groups("Prefix").Value
        m_Suffix = Matches(0).Groups("Suffix").Value
        m_Extension = Matches(0).Groups("Ext").Value
        ' Only the international form gets the 011 dial code and the extension; the domestic form
        ' drops the extension.
        If m_CountryCode.Length > 0 Then
            m_Telephone = INTL_DIAL_CODE + m_CountryCode + m_AreaCode + m_Prefix + m_Suffix + m_Extension
        Else
            m_Telephone = m_AreaCode & m_Prefix & m_Suffix
        End If

        Return True
    End Function
    ''' <summary>
    ''' With area 555, prefix 234, suffix 5678 and extension 12 this gives "(555)234-5678 x12". With
    ''' country code 44 it gives "+44 " followed by all the digits run together.
    ''' </summary>
    Public Function DisplayFormat() As String
        Dim strFormatted As String = ""

        If m_CountryCode.Length > 0 Then
            strFormatted = "+" & m_CountryCode & " " & m_AreaCode & m_Prefix & m_Suffix & m_Extension
        Else
            If m_AreaCode.Length > 0 Then
                strFormatted = strFormatted & "(" & m_AreaCode & ")"
            End If
            If m_Prefix.Length > 0 Then
                strFormatted = strFormatted & m_Prefix & "-" & m_Suffix
            End If
            If m_Extension.Length > 0 Then
                strFormatted = strFormatted & " x" & m_Extension
            End If
        End If

        ' Reached after a failed parse or on a new object, since a successful match always fills
        ' the prefix.
        If strFormatted.Length = 0 Then
            strFormatted = m_RawInput
        End If

        Return strFormatted
    End Function
#End Region 'Public Methods

#Region "Private Methods"
    ''' <summary>
    ''' Keeps only characters that Char.IsDigit accepts, appending to a new string for each digit.
    ''' </summary>
    Private Function prvStripToDigits(ByVal strInput As String) As String
        Dim strFiltered As String = ""
        Dim chars() As Char

        chars = strInput.ToCharArray
        For Each c As Char In chars
            If Char.IsDigit(c) Then
                strFiltered += c
            End If
        Next c

        Return strFiltered

    End Function
#End Region 'Private Methods
End Class
