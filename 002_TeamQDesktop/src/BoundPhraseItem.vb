' Binds one row of the parent's PhraseCatalogDataTable, chosen by GUID, to the phrase item
' properties it overrides. Assigning GUID, or using the constructor that takes one, runs
' _initialize. It filters a BindingSource over a DataView of that table to the GUID, adds a row
' when none exists and the GUID is not empty, and keeps the view row in _dataRow. The getters read
' from that row and fall back to Guid.Empty or String.Empty. The string setters write to it and
' raise PropertyChanged only on a real change, while EndEdit, CancelEdit and the reset methods
' pass through to the binding source.
Imports System.ComponentModel

Public Class BoundPhraseItem
    Inherits BELNETIA.TeamQClient.TeamQPhraseItem
    Implements ComponentModel.INotifyPropertyChanged

#Region " Private "

    ''' <summary>
    ''' Reached through late binding; only its PhraseCatalogDataTable is read.
    ''' </summary>
    Private _parent As Object
    ''' <summary>
    ''' Nothing when the GUID is empty, before any GUID is set, or after Delete; getters then return
    ''' defaults, while setters need it to be set.
    ''' </summary>
    Private _dataRow As DataRowView

    Private WithEvents _bindingSource As BindingSource

    Private Sub _bindingSource_AddingNew(sender As Object, e As AddingNewEventArgs) Handles _bindingSource.AddingNew
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        '  No logic needed.
    End Sub

    Private Sub _bindingSource_BindingComplete(sender As Object, e As BindingCompleteEventArgs) Handles _bindingSource.BindingComplete
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        '  No logic needed.
    End Sub

    Private Sub _bindingSource_CurrentChanged(sender As Object, e As EventArgs) Handles _bindingSource.CurrentChanged
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        '  No logic needed.
    End Sub

    Private Sub _bindingSource_CurrentItemChanged(sender As Object, e As EventArgs) Handles _bindingSource.CurrentItemChanged
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        '  No logic needed.
    End Sub

    Private Sub _bindingSource_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs) Handles _bindingSource.ListChanged
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name, e.ListChangedType.ToString)
    End Sub

#End Region

#Region " Properties "

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Sub OnPropertyChanged(ByVal name As String)
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name & " Name=" & name)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    Public Overrides Property GUID As Guid
        Get
            ' Read from the row, so after an empty GUID, which leaves no row, this returns
            ' Guid.Empty; assigning a value re-targets the object to another row.
            Return _getGuidProperty("GUID")
        End Get
        Set(value As Guid)
            _initialize(value)
        End Set
    End Property

    Public Overrides Property PhraseName As String
        Get
            Return _getStringProperty("PhraseName")
        End Get
        Set(value As String)
            _setStringProperty("PhraseName", value)
        End Set
    End Property

    Public Overrides Property Description As String
        Get
            Return _getStringProperty("Description")
        End Get
        Set(value As String)
            _setStringProperty("Description", value)
        End Set
    End Property

#End Region

#Region " Methods "

    Public Sub CancelEdit()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If Not _bindingSource Is Nothing Then _bindingSource.CancelEdit()
    End Sub

    Public Sub Delete()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        ' A row added and not yet accepted is removed from the table outright, while a loaded row
        ' is only marked deleted.
        If Not _dataRow Is Nothing Then _dataRow.Delete()
        _dataRow = Nothing
    End Sub

    Public Sub EndEdit()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If Not _bindingSource Is Nothing Then _bindingSource.EndEdit()
    End Sub

    Public Function HasVersion(version As DataRowVersion) As Boolean
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        ' An added row has no Original version, so callers can use this to tell new rows from
        ' loaded ones; returns False when no row is held.
        Return Not _dataRow Is Nothing AndAlso _dataRow.Row.HasVersion(version)
    End Function

    Public Sub ResetBindings()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If Not _bindingSource Is Nothing Then _bindingSource.ResetBindings(False)
    End Sub

    Public Sub ResetCurrentItem()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If Not _bindingSource Is Nothing Then _bindingSource.ResetCurrentItem()
    End Sub

#End Region

#Region " Initialize "

    Private Sub _initialize(PhraseItemGuid As Guid)
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        '  Clone data only needed to allow collaborative editing.
        '  Because there is no different data mode we will use the binding source and current to access the data.

        If _bindingSource Is Nothing Then
            _bindingSource = New BindingSource
            ' Built once; later GUID assignments reuse the view and only swap the filter.
            _bindingSource.DataSource = New DataView(_parent.PhraseCatalogDataTable)
        Else
            _bindingSource.ResetBindings(False)
        End If
        ' The view then holds only rows with this GUID, and _dataRow takes the current one.
        _bindingSource.Filter = "GUID = '" & PhraseItemGuid.ToString & "'"
        If _bindingSource.Count = 0 Then
            '  A data row with the GUID does not exist.
            '  Create a new row.  There is no need to track changes so the EndEdit can just add the row to the table.
            '  It will be added when _saveChanges executes.
            '  Warning, after an EndEdit the current and original rows will be the same.  This is the way it should be.
            If PhraseItemGuid.Equals(Guid.Empty) Then
                _dataRow = Nothing
            Else
                ' Values fill columns in table order, so the table's first column must be the GUID
                ' and the next two start as DBNull; the new row passes the filter and becomes
                ' Current.
                DirectCast(_bindingSource.DataSource, DataView).Table.Rows.Add(PhraseItemGuid, DBNull.Value, DBNull.Value)
                _dataRow = _bindingSource.Current
            End If
        Else
            _dataRow = _bindingSource.Current
        End If

        ' Raised for all three properties on every call, since the bound row may have changed.
        OnPropertyChanged("GUID")
        OnPropertyChanged("PhraseName")
        OnPropertyChanged("Description")

    End Sub

#End Region

#Region " Get "

    Private Function _getGuidProperty(propertyName As String) As Guid
        ' Missing rows and DBNull are screened out by _propertyValueExists, so the cast only sees
        ' stored values.
        If _propertyValueExists(propertyName) Then
            Dim returnValue As Object
            returnValue = _dataRow(propertyName)
            If returnValue Is Nothing Then Return Nothing
            Return DirectCast(returnValue, Guid)
        End If
        ' Nothing as a Guid result is Guid.Empty.
        Return Nothing
    End Function

    Private Function _getStringProperty(propertyName As String) As String
        If _propertyValueExists(propertyName) Then Return _dataRow(propertyName)
        Return String.Empty
    End Function

    Private Function _propertyValueExists(propertyName As Object) As Boolean
        If _dataRow Is Nothing Then Return False
        ' A row deleted through the table has no Current version and cannot be read, so defaults
        ' are returned instead.
        If Not _dataRow.Row.HasVersion(DataRowVersion.Current) Then Return False
        If IsDBNull(_dataRow.Item(propertyName)) Then Return False
        Return True
    End Function

#End Region

#Region " Set "

    Private Sub _setStringProperty(propertyName As String, value As String)
        ' Empty or Nothing is stored as DBNull. Example: current 'Hello' with value '' writes
        ' DBNull and raises; current DBNull with value 'Hi' finds DBNull unequal to 'Hi', writes
        ' it and raises; an unchanged value raises nothing.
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

#End Region

#Region " Trace Debug "

    Private Sub _traceDebug(methodName As String)
    End Sub

    Private Sub _traceDebug(methodName As String, traceMessage As String)
    End Sub

#End Region

#Region " New "

    Public Sub New(ByRef parent As Object)
        ' Leaves no binding source or row until GUID is assigned; the edit and reset methods do
        ' nothing meanwhile.
        _parent = parent
    End Sub

    Public Sub New(ByRef parent As Object, PhraseItemGuid As Guid)
        _parent = parent
        _initialize(PhraseItemGuid)
    End Sub

#End Region

End Class
