' Presents one row of the parent's input-items table as a TeamQInputItem whose properties read and
' write that row's columns and raise PropertyChanged when a stored value changes. _initialize is
' the entry point: it builds a BindingSource over a DataView of _parent.InputItemsDataTable,
' filters it to one GUID, adds a defaulted row when none matches, and keeps the resulting
' DataRowView in _dataRow. Typed getters go through _propertyValueExists, so an unbound item, a
' row with no Current version or a DBNull cell yields a type default. Setters map Guid.Empty and
' empty strings to DBNull. Until the GUID setter, AddWithType or the two-argument constructor
' runs, _dataRow is Nothing and the typed getters return defaults.
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports System.Reflection
Imports BELNETIA.TeamQClient
Imports BELNETIA.TeamQClient.TeamQInputTypes
Imports BELNETIA.TeamQClient.TeamQInputModes

Public Class BoundInputItem
    Inherits TeamQInputItem
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Late-bound: _initialize reads its InputItemsDataTable member, so whatever object is passed
    ''' to the constructor must expose one.
    ''' </summary>
    Private _parent As Object
    ''' <summary>
    ''' The single row this item reflects; set only by _initialize, and cleared by Delete or by
    ''' _initialize when Guid.Empty matches no row.
    ''' </summary>
    Private _dataRow As DataRowView
    ''' <summary>
    ''' Created on the first _initialize and reused afterwards, with its Filter replaced on each
    ''' rebind.
    ''' </summary>
    Private WithEvents _bindingSource As BindingSource

#Region " BindingSource Event Handlers"
    ''' <summary>
    ''' The BindingSource handlers only pass their own names to _traceDebug and change no state.
    ''' </summary>
    Private Sub _bindingSource_AddingNew(sender As Object, e As AddingNewEventArgs) Handles _bindingSource.AddingNew
        _traceDebug(MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub _bindingSource_BindingComplete(sender As Object, e As BindingCompleteEventArgs) Handles _bindingSource.BindingComplete
        _traceDebug(MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub _bindingSource_CurrentChanged(sender As Object, e As EventArgs) Handles _bindingSource.CurrentChanged
        _traceDebug(MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub _bindingSource_CurrentItemChanged(sender As Object, e As EventArgs) Handles _bindingSource.CurrentItemChanged
        _traceDebug(MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub _bindingSource_ListChanged(sender As Object, e As ListChangedEventArgs) Handles _bindingSource.ListChanged
        _traceDebug(MethodBase.GetCurrentMethod().Name, e.ListChangedType.ToString)
    End Sub
#End Region

#Region " INotifyPropertyChanged Event Declarations"
    Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Raised with Me as sender, once per changed column from the setters and once for every
    ''' property after _initialize rebinds.
    ''' </summary>
    Protected Sub OnPropertyChanged(name As String)
        _traceDebug(MethodBase.GetCurrentMethod().Name & " Name=" & name)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub
#End Region

#Region " BoundInputItem OVERRIDES"

#Region " TeamQInputItem MEMBERS"
    Public Overrides Property GUID As Guid
        Get
            Return _getGuidProperty("GUID")
        End Get
        Set(value As Guid)
            ' Assigning GUID does not edit the bound row's key: it rebinds this item to the row
            ' with that GUID, creating it with the Prompt input type if absent.
            _initialize(value, TeamQInputTypes.Prompt)
        End Set
    End Property

    Public Overrides Property ItemID As String
        Get
            Return _getStringProperty("ItemID")
        End Get
        Set(value As String)
            _setStringProperty("ItemID", value)
        End Set
    End Property

    Public Overrides Property ItemDescription As String
        Get
            Return _getStringProperty("ItemDescription")
        End Get
        Set(value As String)
            _setStringProperty("ItemDescription", value)
        End Set
    End Property

    Public Property InputType As TeamQInputTypes
        Get
            ' Stored as an integer column; a DBNull or unbound cell reads as 0 cast to
            ' TeamQInputTypes.
            Return CType(_getIntegerProperty("InputType"), TeamQInputTypes)
        End Get
        Set(value As TeamQInputTypes)
            _setIntegerProperty("InputType", CInt(value))
        End Set
    End Property

    Public Overrides Property InputMode As TeamQInputModes
        Get
            Return CType(_getIntegerProperty("InputMode"), TeamQInputModes)
        End Get
        Set(value As TeamQInputModes)
            _setIntegerProperty("InputMode", CInt(value))
        End Set
    End Property

    Public Overrides Property InputDigitCount As Integer
        Get
            Return _getIntegerProperty("InputDigitCount")
        End Get
        Set(value As Integer)

            _setIntegerProperty("InputDigitCount", value)
        End Set
    End Property

    Public Property Prompt As Guid
        Get
            Return _getGuidProperty("Prompt")
        End Get
        Set(value As Guid)
            _setGuidProperty("Prompt", value)
        End Set
    End Property

    Public Property ConfirmPrompt As Guid
        Get
            Return _getGuidProperty("ConfirmPrompt")
        End Get
        Set(value As Guid)
            _setGuidProperty("ConfirmPrompt", value)
        End Set
    End Property

    Public Overrides Property Timeout As Integer
        Get
            Return _getIntegerProperty("Timeout")
        End Get
        Set(value As Integer)
            _setIntegerProperty("Timeout", value)
        End Set
    End Property

    Public Overrides Property Retries As Integer
        Get
            Return _getIntegerProperty("Retries")
        End Get
        Set(value As Integer)
            _setIntegerProperty("Retries", value)
        End Set
    End Property

    Public Overrides Property ExitDigit As String
        Get
            Return _getStringProperty("ExitDigit")
        End Get
        Set(value As String)
            _setStringProperty("ExitDigit", value)
        End Set
    End Property

    Public Overrides Property CancelDigit As String
        Get
            Return _getStringProperty("CancelDigit")
        End Get
        Set(value As String)
            _setStringProperty("CancelDigit", value)
        End Set
    End Property

    Public Overrides Property ValidationTemplate As String
        Get
            Return _getStringProperty("ValidationTemplate")
        End Get
        Set(value As String)
            _setStringProperty("ValidationTemplate", value)
        End Set
    End Property

    ''' <summary>
    ''' Held in the row as XML text; each read deserializes a fresh TeamQGridValue, so edits to the
    ''' returned object reach the row only when it is assigned back.
    ''' </summary>
    Public Property DisplayTag As TeamQGridValue
        Get
            If _dataRow Is Nothing OrElse IsDBNull(_dataRow("DisplayTag")) Then
                Return Nothing
            End If
            Dim gv As New TeamQGridValue
            gv.LoadXml(CStr(_dataRow("DisplayTag")))
            Return gv
        End Get
        Set(ByVal value As TeamQGridValue)
            If value Is Nothing Then
                If Not IsDBNull(_dataRow("DisplayTag")) Then
                    _dataRow("DisplayTag") = DBNull.Value
                    OnPropertyChanged("DisplayTag")
                End If
                Return
            End If
            ' Change is detected by comparing the stored text with the serialized value; a DBNull
            ' cell never equals a string, so the first assignment always writes and notifies.
            If Not _dataRow("DisplayTag").Equals(value.ToXml(False)) Then
                _dataRow("DisplayTag") = value.ToXml(False)
                OnPropertyChanged("DisplayTag")
            End If
        End Set
    End Property

    Public Property TimeoutActions As Guid
        Get
            Return _getGuidProperty("TimeoutActions")
        End Get
        Set(value As Guid)
            _setGuidProperty("TimeoutActions", value)
        End Set
    End Property

    Public Property InvalidActions As Guid
        Get
            Return _getGuidProperty("InvalidActions")
        End Get
        Set(value As Guid)
            _setGuidProperty("InvalidActions", value)
        End Set
    End Property

#End Region

#Region " BoundInputItem MEMBERS"
    ''' <summary>
    ''' Same rebinding as setting GUID, but a newly created row gets the given input type; an
    ''' existing row keeps its stored type.
    ''' </summary>
    Public Sub AddWithType(guid As Guid, inputType As TeamQInputTypes)
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        _initialize(guid, inputType)
    End Sub

    ''' <summary>
    ''' Forwarded to the BindingSource, which discards pending edits on its current item; nothing
    ''' happens before the first _initialize.
    ''' </summary>
    Public Sub CancelEdit()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If _bindingSource IsNot Nothing Then
            _bindingSource.CancelEdit()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the row through its view (an added, never-accepted row leaves the table entirely)
    ''' and unbinds, so getters return defaults until _initialize binds again.
    ''' </summary>
    Public Sub Delete()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If _dataRow IsNot Nothing Then
            _dataRow.Delete()
        End If
        _dataRow = Nothing
    End Sub

    ''' <summary>
    ''' Commits pending edits on the BindingSource's current item; nothing happens before the first
    ''' _initialize.
    ''' </summary>
    Public Sub EndEdit()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If _bindingSource IsNot Nothing Then
            _bindingSource.EndEdit()
        End If
    End Sub

    ''' <summary>
    ''' False when unbound; for example an added row not yet accepted has a Current but no Original
    ''' version.
    ''' </summary>
    Public Function HasVersion(version As DataRowVersion) As Boolean
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        Return _dataRow IsNot Nothing AndAlso _dataRow.Row.HasVersion(version)
    End Function

    Public Sub ResetBindings()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If _bindingSource IsNot Nothing Then
            ' False means the list schema is unchanged, so bound controls only reread values.
            _bindingSource.ResetBindings(False)
        End If
    End Sub

    Public Sub ResetCurrentItem()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If _bindingSource IsNot Nothing Then
            _bindingSource.ResetCurrentItem()
        End If
    End Sub
#End Region

#End Region

#Region " Helper routines"
    Private Sub _initialize(InputItemGuid As Guid, inputType As TeamQInputTypes)
        _traceDebug(MethodBase.GetCurrentMethod().Name & " InputItemGuid = '" & InputItemGuid.ToString & "', InputType = " & inputType.ToString)

        '' create the binding source if necessary
        If _bindingSource Is Nothing Then
            _bindingSource = New BindingSource
            ' A DataView of its own lets this item filter without affecting other views of the
            ' same table.
            _bindingSource.DataSource = New DataView(_parent.InputItemsDataTable)
        Else
            ' An existing source is refreshed before its filter is replaced below.
            _bindingSource.ResetBindings(False)
        End If

        '' filter for the requested GUID
        _bindingSource.Filter = "GUID = '" & InputItemGuid.ToString & "'"

        '' see if the item already exists
        If _bindingSource.Count = 0 Then
            '' build a new datarow for the new item
            If InputItemGuid.Equals(Guid.Empty) Then
                ' Guid.Empty with no matching row leaves the item unbound instead of adding a row
                ' with an empty key.
                _dataRow = Nothing
            Else
                ' Values are positional and must follow the table's column order: the key, the
                ' GUID text, a placeholder description, the requested type, DTMF mode, fixed
                ' defaults and DBNull for unset columns; the filtered view then holds the new row,
                ' which becomes Current.
                With CType(_bindingSource.DataSource, DataView).Table.Rows
                    '' add the new item to the datatable
                    .Add(InputItemGuid, InputItemGuid.ToString, "Auto-generated", inputType, TeamQInputModes.Dtmf, 0, DBNull.Value, DBNull.Value, 5, 2, "", "*", "", DBNull.Value, DBNull.Value, DBNull.Value)

                    '' set the current datarowview
                    _dataRow = CType(_bindingSource.Current, DataRowView)
                End With
            End If
        Else
            ' When rows already match the filter, the BindingSource's Current row is taken.
            _dataRow = CType(_bindingSource.Current, DataRowView)

        End If
        '' **** notify data updates
        OnPropertyChanged("GUID")
        ' Every property is announced because the whole row may have changed, including to
        ' unbound, where each typed getter reads as its default.
        OnPropertyChanged("ItemID")
        OnPropertyChanged("ItemDescription")
        OnPropertyChanged("InputType")

        OnPropertyChanged("InputMode")
        OnPropertyChanged("InputDigitCount")
        OnPropertyChanged("Prompt")
        OnPropertyChanged("ConfirmPrompt")
        OnPropertyChanged("Timeout")
        OnPropertyChanged("Retries")
        OnPropertyChanged("ExitDigit")
        OnPropertyChanged("CancelDigit")
        OnPropertyChanged("ValidationTemplate")
        OnPropertyChanged("DisplayTag")
        OnPropertyChanged("TimeoutActions")
        OnPropertyChanged("InvalidActions")
    End Sub

    ''' <summary>
    ''' Returns Guid.Empty (Nothing for a structure) for a missing or DBNull cell, mirroring
    ''' _setGuidProperty storing Guid.Empty as DBNull.
    ''' </summary>
    Private Function _getGuidProperty(propertyName As String) As Guid
        If _propertyValueExists(propertyName) Then
            Dim value = _dataRow.Item(propertyName)
            If value Is Nothing Then Return Nothing
            Return CType(value, Guid)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' A DBNull cell and a stored 0 both read as 0.
    ''' </summary>
    Private Function _getIntegerProperty(propertyName As String) As Integer
        If _propertyValueExists(propertyName) = True Then
            Return CInt(_dataRow(propertyName))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' A DBNull cell reads as String.Empty, the same as a stored empty string.
    ''' </summary>
    Private Function _getStringProperty(propertyName As String) As String
        If _propertyValueExists(propertyName) = True Then
            Return CStr(_dataRow(propertyName))
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Guards every typed getter: an unbound item, a row without a Current version such as a
    ''' deleted one, or a DBNull cell counts as absent, so reads return defaults instead of touching
    ''' those values.
    ''' </summary>
    Private Function _propertyValueExists(propertyName As Object) As Boolean
        If _dataRow Is Nothing OrElse _dataRow.Row.HasVersion(DataRowVersion.Current) = False OrElse IsDBNull(_dataRow.Item(propertyName)) = True Then Return False
        Return True
    End Function

    ''' <summary>
    ''' PropertyChanged fires only when the stored value really changes; for example writing
    ''' Guid.Empty over a DBNull cell does nothing.
    ''' </summary>
    Private Sub _setGuidProperty(propertyName As String, value As Guid)
        If value.Equals(Guid.Empty) Then
            If Not IsDBNull(_dataRow(propertyName)) Then
                _dataRow(propertyName) = DBNull.Value
                OnPropertyChanged(propertyName)
            End If
        ElseIf Not _dataRow(propertyName).Equals(value) Then
            _dataRow(propertyName) = value
            OnPropertyChanged(propertyName)
        End If
    End Sub

    ''' <summary>
    ''' Equals compares the boxed cell with a boxed Integer, so a DBNull cell never matches: setting
    ''' 0 on DBNull writes 0 and notifies.
    ''' </summary>
    Private Sub _setIntegerProperty(propertyName As String, value As Integer)
        If Not _dataRow(propertyName).Equals(value) Then
            _dataRow(propertyName) = value
            OnPropertyChanged(propertyName)
        End If
    End Sub

    ''' <summary>
    ''' Nothing and an empty string both clear the cell to DBNull, which the getter returns as
    ''' String.Empty.
    ''' </summary>
    Private Sub _setStringProperty(propertyName As String, value As String)
        If String.IsNullOrEmpty(value) Then
            If Not IsDBNull(_dataRow(propertyName)) Then
                _dataRow(propertyName) = DBNull.Value
                OnPropertyChanged(propertyName)
            End If
        ElseIf Not _dataRow(propertyName).Equals(value) Then
            _dataRow(propertyName) = value
            OnPropertyChanged(propertyName)
        End If
    End Sub

    Private Sub _traceDebug(methodName As String)
    End Sub

    Private Sub _traceDebug(methodName As String, traceMessage As String)
    End Sub

#End Region

    ''' <summary>
    ''' Leaves the item unbound; a GUID assignment or AddWithType must follow before it reflects a
    ''' row.
    ''' </summary>
    Public Sub New(ByRef parent As Object)
        MyBase.New()
        _parent = parent
    End Sub

    ''' <summary>
    ''' Binds at once, creating the row with the Prompt input type if it is missing.
    ''' </summary>
    Public Sub New(ByRef parent As Object, InputItemGuid As Guid)
        MyBase.New()
        _parent = parent
        _initialize(InputItemGuid, TeamQInputTypes.Prompt)
    End Sub

End Class
