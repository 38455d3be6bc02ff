' Presents one row of the parent's menu-items table as a TeamQInputMenuItem, with each property
' reading and writing a column of that row and raising PropertyChanged only when the stored value
' changes. _initialize filters a BindingSource over a DataView of _parent.MenuItemsDataTable to a
' single GUID, appends a row when none matches and the GUID is not empty, and keeps the resulting
' DataRowView in _dataRow. Typed getters go through _propertyValueExists and fall back to
' Guid.Empty, 0 or String.Empty, while setters store Guid.Empty and empty strings as DBNull. The
' edit methods forward to the BindingSource or the bound row and do nothing before the first bind.
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports System.Reflection
Imports BELNETIA.TeamQClient

Public Class BoundMenuItem
    Inherits TeamQInputMenuItem
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Late-bound: only its MenuItemsDataTable member is used, in _initialize.
    ''' </summary>
    Private _parent As Object
    ''' <summary>
    ''' The bound row; Nothing until _initialize finds or creates one, and again after Delete or an
    ''' unmatched Guid.Empty.
    ''' </summary>
    Private _dataRow As DataRowView
    ''' <summary>
    ''' Created on the first _initialize and reused afterwards with a new Filter.
    ''' </summary>
    Private WithEvents _bindingSource As BindingSource

#Region " BindingSource Event Handlers"
    ''' <summary>
    ''' These handlers only pass their own names to _traceDebug and change no state.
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
    ''' Raised with Me as sender, per changed column from the setters and for every property after a
    ''' rebind.
    ''' </summary>
    Protected Sub OnPropertyChanged(name As String)
        _traceDebug(MethodBase.GetCurrentMethod().Name & " Name=" & name)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub
#End Region

#Region " BoundMenuItem OVERRIDES"

#Region " BoundInputItem MEMBERS"
    Public Property InputGuid As Guid
        Get
            Return _getGuidProperty("InputGuid")
        End Get
        Set(value As Guid)
            ' Guid.Empty is stored as DBNull and reads back as Guid.Empty.
            _setGuidProperty("InputGuid", value)
        End Set
    End Property
#End Region

#Region " TeamQInputMenuItem MEMBERS"

    Public Overrides Property GUID As Guid
        Get
            Return _getGuidProperty("GUID")
        End Get
        Set(value As Guid)
            ' Rebinds this item to the row with that GUID, creating it if needed, rather than
            ' changing the bound row's key.
            _initialize(value)
        End Set
    End Property

    Public Overrides Property KeyItem As Integer
        Get
            Return _getIntegerProperty("KeyItem")
        End Get
        Set(value As Integer)
            ' A newly created row leaves this column DBNull, so it reads 0 until set.
            _setIntegerProperty("KeyItem", value)
        End Set
    End Property

    Public Overrides Property KeyName As String
        Get
            Return _getStringProperty("KeyName")
        End Get
        Set(value As String)
            _setStringProperty("KeyName", value)
        End Set
    End Property

    Public Property ActionType As Integer
        Get
            Return _getIntegerProperty("ActionType")
        End Get
        Set(value As Integer)
            _setIntegerProperty("ActionType", value)
        End Set
    End Property

    Public Overrides Property ActionGuid As Guid
        Get
            Return _getGuidProperty("ActionGuid")
        End Get
        Set(value As Guid)
            _setGuidProperty("ActionGuid", value)
        End Set
    End Property

    Public Overrides Property ActionParameter As String
        Get
            Return _getStringProperty("ActionParameter")
        End Get
        Set(value As String)
            _setStringProperty("ActionParameter", value)
        End Set
    End Property
#End Region

#Region " TeamQBoundMenuItem MEMBERS"
    ''' <summary>
    ''' Discards pending edits on the BindingSource's current item; nothing happens before the first
    ''' _initialize.
    ''' </summary>
    Public Sub CancelEdit()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If _bindingSource IsNot Nothing Then
            _bindingSource.CancelEdit()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the row through its view and unbinds, so getters return defaults until GUID is
    ''' assigned again.
    ''' </summary>
    Public Sub Delete()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If _dataRow IsNot Nothing Then
            _dataRow.Delete()
        End If
        _dataRow = Nothing
    End Sub

    Public Sub EndEdit()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If _bindingSource IsNot Nothing Then
            _bindingSource.EndEdit()
        End If
    End Sub

    ''' <summary>
    ''' False when unbound; an added row not yet accepted has no Original version.
    ''' </summary>
    Public Function HasVersion(version As DataRowVersion) As Boolean
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        Return _dataRow IsNot Nothing AndAlso _dataRow.Row.HasVersion(version)
    End Function

    Public Sub ResetBindings()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If _bindingSource IsNot Nothing Then
            ' False means the schema is unchanged, so bound controls only reread values.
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
    Private Sub _initialize(MenuItemGuid As Guid)
        _traceDebug(MethodBase.GetCurrentMethod().Name)

        '' create the binding source if necessary
        If _bindingSource Is Nothing Then
            _bindingSource = New BindingSource
            ' A private DataView keeps this filter from affecting other views of the same table.
            _bindingSource.DataSource = New DataView(_parent.MenuItemsDataTable)
        Else
            ' An existing source is refreshed before its filter is replaced below.
            _bindingSource.ResetBindings(False)
        End If

        '' filter for the requested GUID
        _bindingSource.Filter = "GUID = '" & MenuItemGuid.ToString & "'"

        '' see if the item already exists
        If _bindingSource.Count = 0 Then
            '' build a new datarow for the new item
            If MenuItemGuid.Equals(Guid.Empty) Then
                ' An empty GUID with no match leaves the item unbound rather than adding a row
                ' with an empty key.
                _dataRow = Nothing
            Else
                With CType(_bindingSource.DataSource, DataView).Table.Rows
                    '' add the new item to the datatable
                    .Add(MenuItemGuid, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value)

                    '' set the current datarowview
                    _dataRow = CType(_bindingSource.Current, DataRowView)
                End With
            End If
        Else
            ' When rows already match, the BindingSource's Current row is taken.
            _dataRow = CType(_bindingSource.Current, DataRowView)

        End If
        '' **** notify data updates
        '' menu item
        OnPropertyChanged("GUID")
        ' All properties are announced because the whole bound row may have changed.
        OnPropertyChanged("InputGuid")
        OnPropertyChanged("KeyItem")
        OnPropertyChanged("KeyName")
        OnPropertyChanged("ActionType")
        OnPropertyChanged("ActionGuid")
        OnPropertyChanged("ActionParameter")
    End Sub

    ''' <summary>
    ''' A missing or DBNull cell reads as Guid.Empty, the inverse of _setGuidProperty.
    ''' </summary>
    Private Function _getGuidProperty(propertyName As String) As Guid
        If _propertyValueExists(propertyName) Then
            Dim value = _dataRow.Item(propertyName)
            If value Is Nothing Then Return Nothing
            Return CType(value, Guid)
        End If
        Return Nothing
    End Function

    Private Function _getIntegerProperty(propertyName As String) As Integer
        If _propertyValueExists(propertyName) = True Then
            Return CInt(_dataRow(propertyName))
        End If
        Return 0
    End Function

    Private Function _getStringProperty(propertyName As String) As String
        If _propertyValueExists(propertyName) = True Then
            Return CStr(_dataRow(propertyName))
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Treats an unbound item, a row without a Current version such as a deleted one, or a DBNull
    ''' cell as absent, so typed getters return defaults.
    ''' </summary>
    Private Function _propertyValueExists(propertyName As Object) As Boolean
        If _dataRow Is Nothing OrElse _dataRow.Row.HasVersion(DataRowVersion.Current) = False OrElse IsDBNull(_dataRow.Item(propertyName)) = True Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Notifies only on a real change; writing Guid.Empty over a DBNull cell does nothing.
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
    ''' A DBNull cell never equals the boxed Integer, so the first assignment always writes and
    ''' notifies.
    ''' </summary>
    Private Sub _setIntegerProperty(propertyName As String, value As Integer)
        If Not _dataRow(propertyName).Equals(value) Then
            _dataRow(propertyName) = value
            OnPropertyChanged(propertyName)
        End If
    End Sub

    ''' <summary>
    ''' Nothing and an empty string both clear the cell to DBNull, read back as String.Empty.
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
    ''' Leaves the item unbound until GUID is assigned; the parameterless base constructor still
    ''' runs implicitly.
    ''' </summary>
    Public Sub New(ByRef parent As Object)
        _parent = parent
    End Sub

    Public Sub New(ByRef parent As Object, MenuItemGuid As Guid)
        MyBase.New()
        _parent = parent
        ' Binds at once, appending an all-DBNull row for this GUID if none exists.
        _initialize(MenuItemGuid)
    End Sub

End Class
