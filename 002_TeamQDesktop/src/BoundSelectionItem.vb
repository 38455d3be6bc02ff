' Presents one row of the parent's selection-items table as a TeamQInputSelectionItem whose
' properties read and write that row's columns directly. Assigning GUID, or passing one to the
' constructor, runs _initialize, which filters a DataView over the table to that GUID and binds
' the matching row, adding a new row when none matches. While no usable row is bound, getters
' return type defaults. Setters write only on a real change and then raise PropertyChanged. The
' edit and reset methods pass through to the BindingSource and do nothing until _initialize has
' created it.
Imports System.ComponentModel
Imports BELNETIA.TeamQClient

Public Class BoundSelectionItem
    Inherits TeamQInputSelectionItem
    Implements INotifyPropertyChanged
    ''' <summary>
    ''' Late-bound owner; _initialize reads its SelectionItemsDataTable member, so whatever is
    ''' passed in must expose that.
    ''' </summary>
    Private _parent As Object
    ''' <summary>
    ''' Row bound by _initialize; Nothing before binding, after Delete, or when an empty GUID
    ''' matched no row.
    ''' </summary>
    Private _dataRow As DataRowView
    ''' <summary>
    ''' Created on the first _initialize and reused on later GUID changes; each _initialize
    ''' re-filters it to the single requested GUID.
    ''' </summary>
    Private WithEvents _bindingSource As BindingSource

    Private Sub _bindingSource_AddingNew(sender As Object, e As AddingNewEventArgs) Handles _bindingSource.AddingNew
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub _bindingSource_BindingComplete(sender As Object, e As BindingCompleteEventArgs) Handles _bindingSource.BindingComplete
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub _bindingSource_CurrentChanged(sender As Object, e As EventArgs) Handles _bindingSource.CurrentChanged
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub _bindingSource_CurrentItemChanged(sender As Object, e As EventArgs) Handles _bindingSource.CurrentItemChanged
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub _bindingSource_ListChanged(sender As Object, e As ListChangedEventArgs) Handles _bindingSource.ListChanged
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name, e.ListChangedType.ToString)
    End Sub

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Raised after each real value change and, after rebinding, once for every property, so bound
    ''' controls re-read their values.
    ''' </summary>
    Protected Sub OnPropertyChanged(ByVal name As String)
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name & " Name=" & name)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    ''' <summary>
    ''' Setting GUID does not edit the GUID column; it rebinds this object to the row with that
    ''' GUID, creating the row when needed, so every other property then reads from that row.
    ''' </summary>
    Public Overrides Property GUID As Guid
        Get
            Return _getGuidProperty("GUID")
        End Get
        Set(ByVal value As Guid)
            _initialize(value)
        End Set
    End Property

    Public Property Phrase As Guid
        Get
            Return _getGuidProperty("Phrase")
        End Get
        Set(ByVal value As Guid)
            _setGuidProperty("Phrase", value)
        End Set
    End Property

    ''' <summary>
    ''' Stored in the row as XML text; the getter builds a fresh TeamQGridValue on each read, so
    ''' changes to the returned object reach the row only when it is assigned back.
    ''' </summary>
    Public Property DisplayTag As TeamQGridValue
        Get
            If _dataRow Is Nothing OrElse IsDBNull(_dataRow("DisplayTag")) Then Return Nothing
            Dim value As TeamQGridValue = New TeamQGridValue()
            value.LoadXml(_dataRow("DisplayTag"))
            Return value
        End Get
        Set(value As TeamQGridValue)
            ' Nothing clears the column to DBNull; otherwise the new XML is compared with the
            ' stored text and written only when different, so assigning an equal value raises no
            ' event. Requires a bound row.
            If value Is Nothing Then
                If Not IsDBNull(_dataRow("DisplayTag")) Then
                    _dataRow("DisplayTag") = DBNull.Value
                    OnPropertyChanged("DisplayTag")
                End If
            Else
                If Not _dataRow("DisplayTag").Equals(value.ToXml(False)) Then
                    _dataRow("DisplayTag") = value.ToXml(False)
                    OnPropertyChanged("DisplayTag")
                End If
            End If
        End Set
    End Property

    Public Overrides Property Priority As Integer
        Get
            Return _getIntegerProperty("Priority")
        End Get
        Set(ByVal value As Integer)
            _setIntegerProperty("Priority", value)
        End Set
    End Property

    Public Sub CancelEdit()
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)

        If _bindingSource IsNot Nothing Then _bindingSource.CancelEdit()
    End Sub

    ''' <summary>
    ''' Marks the row deleted in its table and drops the reference, so later reads return defaults.
    ''' </summary>
    Public Sub Delete()
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)

        If _dataRow IsNot Nothing Then _dataRow.Delete()
        _dataRow = Nothing
    End Sub

    Public Sub EndEdit()
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)

        If _bindingSource IsNot Nothing Then _bindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' False when unbound; otherwise the DataRow decides, e.g. a freshly added row has no Original
    ''' version.
    ''' </summary>
    Public Function HasVersion(ByVal version As DataRowVersion) As Boolean
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)

        Return _dataRow IsNot Nothing AndAlso _dataRow.Row.HasVersion(version)
    End Function

    Public Sub ResetBindings()
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)

        If _bindingSource IsNot Nothing Then _bindingSource.ResetBindings(False)
    End Sub

    Public Sub ResetCurrentItem()
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)

        If _bindingSource IsNot Nothing Then _bindingSource.ResetCurrentItem()
    End Sub

    Private Sub _initialize(SelectionItemGuid As Guid)
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)

        If _bindingSource Is Nothing Then
            _bindingSource = New BindingSource
            ' The DataView wraps the parent's table once; later filtering changes only the view,
            ' never the table.
            _bindingSource.DataSource = New DataView(_parent.SelectionItemsDataTable)
        Else
            _bindingSource.ResetBindings(False)
        End If
        ' Matches the GUID column against the hyphenated string form of the Guid; only the view's
        ' Current row, the first match, is bound below.
        _bindingSource.Filter = "GUID = '" & SelectionItemGuid.ToString & "'"

        ' With no match, an empty GUID leaves the object unbound. Any other GUID gets a new row
        ' holding the GUID in the first position and DBNull in the other three, which relies on
        ' that column order. The new row passes the filter, so Current then returns it.
        If _bindingSource.Count = 0 Then
            If SelectionItemGuid.Equals(Guid.Empty) Then
                _dataRow = Nothing
            Else
                CType(_bindingSource.DataSource, DataView).Table.Rows.Add(New Object() {SelectionItemGuid, DBNull.Value, DBNull.Value, DBNull.Value})
                _dataRow = _bindingSource.Current
            End If
        Else
            _dataRow = CType(_bindingSource.Current, DataRowView)
        End If

        ' Announce all four properties, since each now comes from a different row.
        OnPropertyChanged("GUID")
        OnPropertyChanged("Phrase")
        OnPropertyChanged("DisplayTag")
        OnPropertyChanged("Priority")
    End Sub

    ''' <summary>
    ''' Nothing converts to Guid.Empty, so an unbound item, a deleted row or a DBNull column all
    ''' read as Guid.Empty.
    ''' </summary>
    Private Function _getGuidProperty(propertyName As String) As Guid
        If _propertyValueExists(propertyName) Then
            Dim value As Object = _dataRow(propertyName)
            If value Is Nothing Then Return Nothing
            Return CType(value, Guid)
        End If
        Return Nothing
    End Function

    Private Function _getIntegerProperty(propertyName As String) As Integer
        If _propertyValueExists(propertyName) Then Return _dataRow(propertyName)
        Return 0
    End Function

    Private Function _getStringProperty(propertyName As String) As String
        If _propertyValueExists(propertyName) Then Return _dataRow(propertyName)
        Return String.Empty
    End Function

    ''' <summary>
    ''' A deleted row has no Current version, so this check keeps reads from throwing on it; DBNull
    ''' also counts as absent.
    ''' </summary>
    Private Function _propertyValueExists(propertyName As Object) As Boolean
        If _dataRow IsNot Nothing AndAlso _dataRow.Row.HasVersion(DataRowVersion.Current) AndAlso Not IsDBNull(_dataRow.Item(propertyName)) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Guid.Empty is stored as DBNull, mirroring the getter, which maps DBNull back to Guid.Empty;
    ''' other values are written only when they differ from the stored one. Requires a bound row.
    ''' </summary>
    Private Sub _setGuidProperty(propertyName As String, value As Guid)
        If value.Equals(Guid.Empty) Then
            If Not IsDBNull(_dataRow(propertyName)) Then
                _dataRow(propertyName) = DBNull.Value
                OnPropertyChanged(propertyName)
            End If
        Else
            If Not _dataRow(propertyName).Equals(value) Then
                _dataRow(propertyName) = value
                OnPropertyChanged(propertyName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the column holds DBNull the comparison is false, so the value is written and the event
    ''' raised even for 0.
    ''' </summary>
    Private Sub _setIntegerProperty(propertyName As String, value As Integer)
        If Not _dataRow(propertyName).Equals(value) Then
            _dataRow(propertyName) = value
            OnPropertyChanged(propertyName)
        End If
    End Sub

    Private Sub _setStringProperty(propertyName As String, value As String)
        If String.IsNullOrEmpty(value) Then
            If Not IsDBNull(_dataRow(propertyName)) Then
                _dataRow(propertyName) = DBNull.Value
                OnPropertyChanged(propertyName)
            End If
        Else
            If Not _dataRow(propertyName).Equals(value) Then
                _dataRow(propertyName) = value
                OnPropertyChanged(propertyName)
            End If
        End If
    End Sub

    Private Sub _traceDebug(methodName As String)

    End Sub

    Private Sub _traceDebug(methodName As String, traceMessage As String)

    End Sub

    ''' <summary>
    ''' Leaves the item unbound until GUID is assigned.
    ''' </summary>
    Public Sub New(ByRef parent As Object)
        _parent = parent
    End Sub

    Public Sub New(ByRef parent As Object, SelectionItemGuid As Guid)
        _parent = parent
        _initialize(SelectionItemGuid)
    End Sub
End Class
