' Presents one row of the parent's speech-items table as a TeamQSpeechItem, with string, Guid and
' Boolean properties mapped onto named columns. Assigning GUID runs _initialize, which filters a
' DataView to that GUID and binds the matching row, or adds a new row for an unknown non-empty
' GUID. Getters fall back to String.Empty, Guid.Empty or False while no usable row or value
' exists. Setters store empty values as DBNull, write only real changes and then raise
' PropertyChanged with the column name. Edit, reset and delete calls go straight to the
' BindingSource or the row.
Imports System.ComponentModel
Imports BELNETIA.TeamQClient

Public Class BoundSpeechItem
    Inherits TeamQSpeechItem
    Implements INotifyPropertyChanged
    ''' <summary>
    ''' Late-bound owner whose SpeechItemsDataTable member supplies the rows.
    ''' </summary>
    Private _parent As Object
    ''' <summary>
    ''' Bound row; Nothing until _initialize binds one, after Delete, or for an empty GUID with no
    ''' match.
    ''' </summary>
    Private _dataRow As DataRowView
    ''' <summary>
    ''' Built on the first _initialize and re-filtered on each later GUID assignment.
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
    ''' Fires for each real column change and for every property after rebinding.
    ''' </summary>
    Protected Sub OnPropertyChanged(ByVal name As String)
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name & " Name=" & name)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    ''' <summary>
    ''' Nothing and an empty string both clear the column, so either reads back as String.Empty.
    ''' </summary>
    Public Property PhraseName As String
        Get
            Return _getStringProperty("PhraseName")
        End Get
        Set(value As String)
            _setStringProperty("PhraseName", value)
        End Set
    End Property

    ''' <summary>
    ''' Backed by the Description column; the setter raises PropertyChanged with "Description",
    ''' while _initialize announces "PhraseDescription".
    ''' </summary>
    Public Property PhraseDescription As String
        Get
            Return _getStringProperty("Description")
        End Get
        Set(value As String)
            _setStringProperty("Description", value)
        End Set
    End Property

    ''' <summary>
    ''' True only for RowState Modified. A row just added by _initialize is Added, so it reads
    ''' False, as do deleted and unbound items.
    ''' </summary>
    Public ReadOnly Property Modified As Boolean
        Get
            If _dataRow Is Nothing Then Return False
            Return _dataRow.Row.RowState.Equals(DataRowState.Modified)
        End Get
    End Property

    ''' <summary>
    ''' Assigning rebinds to the row with that GUID, creating it when absent, instead of writing the
    ''' GUID column.
    ''' </summary>
    Public Overrides Property GUID As Guid
        Get
            Return _getGuidProperty("GUID")
        End Get
        Set(ByVal value As Guid)
            _initialize(value)
        End Set
    End Property

    ''' <summary>
    ''' Backed by the PhraseGuid column, which is also the name the setter's change event carries.
    ''' </summary>
    Public Property Phrase As Guid
        Get
            Return _getGuidProperty("PhraseGuid")
        End Get
        Set(ByVal value As Guid)
            _setGuidProperty("PhraseGuid", value)
        End Set
    End Property

    ''' <summary>
    ''' Reads False when unbound or DBNull; the setter writes and notifies only when the stored
    ''' value differs.
    ''' </summary>
    Public Overrides Property UseTTS As Boolean
        Get
            Return _getBooleanProperty("UseTTS")
        End Get
        Set(ByVal value As Boolean)
            _setBooleanProperty("UseTTS", value)
        End Set
    End Property

    Public Overrides Property NoDialOver As Boolean
        Get
            Return _getBooleanProperty("NoDialOver")
        End Get
        Set(ByVal value As Boolean)
            _setBooleanProperty("NoDialOver", value)
        End Set
    End Property

    Public Overrides Property Tag As String
        Get
            Return _getStringProperty("Tag")
        End Get
        Set(ByVal value As String)
            _setStringProperty("Tag", value)
        End Set
    End Property

    Public Sub CancelEdit()
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)

        If _bindingSource IsNot Nothing Then _bindingSource.CancelEdit()
    End Sub

    ''' <summary>
    ''' Marks the row deleted and forgets it, so later reads return defaults.
    ''' </summary>
    Public Sub Delete()
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)

        If _dataRow IsNot Nothing Then _dataRow.Delete()
        _dataRow = Nothing
    End Sub

    ''' <summary>
    ''' Commits the pending edit through the BindingSource; has no effect before _initialize creates
    ''' it.
    ''' </summary>
    Public Sub EndEdit()
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)

        If _bindingSource IsNot Nothing Then _bindingSource.EndEdit()
    End Sub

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

    ''' <summary>
    ''' The same GUID filter as the selection item, applied to the speech-items table; Current
    ''' supplies the first matching row.
    ''' </summary>
    Private Sub _initialize(SpeechItemGuid As Guid)
        _traceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)

        If _bindingSource Is Nothing Then
            _bindingSource = New BindingSource
            _bindingSource.DataSource = New DataView(_parent.SpeechItemsDataTable)
        Else
            _bindingSource.ResetBindings(False)
        End If
        _bindingSource.Filter = "GUID = '" & SpeechItemGuid.ToString & "'"

        If _bindingSource.Count = 0 Then
            If SpeechItemGuid.Equals(Guid.Empty) Then
                _dataRow = Nothing
            Else
                ' A new row is built positionally: the GUID first, DBNull second, False for the
                ' next two, and DBNull for the last two. This relies on the table's column order,
                ' and the row passes the filter, so Current returns it.
                CType(_bindingSource.DataSource, DataView).Table.Rows.Add(New Object() {SpeechItemGuid, DBNull.Value, False, False, DBNull.Value, DBNull.Value})
                _dataRow = _bindingSource.Current
            End If
        Else
            _dataRow = CType(_bindingSource.Current, DataRowView)
        End If

        ' Every property now reflects a different row, so all seven are announced.
        OnPropertyChanged("GUID")
        OnPropertyChanged("Phrase")
        OnPropertyChanged("UseTTS")
        OnPropertyChanged("NoDialOver")
        OnPropertyChanged("Tag")
        OnPropertyChanged("PhraseName")
        OnPropertyChanged("PhraseDescription")
    End Sub

    ''' <summary>
    ''' The stored Object converts implicitly to Boolean; absent or DBNull values give False.
    ''' </summary>
    Private Function _getBooleanProperty(propertyName As String) As Boolean
        If _propertyValueExists(propertyName) Then Return _dataRow(propertyName)
        Return False
    End Function

    ''' <summary>
    ''' Nothing converts to Guid.Empty, so missing values read as Guid.Empty.
    ''' </summary>
    Private Function _getGuidProperty(propertyName As String) As Guid
        If _propertyValueExists(propertyName) Then
            Dim value As Object = _dataRow(propertyName)
            If value Is Nothing Then Return Nothing
            Return CType(value, Guid)
        End If
        Return Nothing
    End Function

    Private Function _getStringProperty(propertyName As String) As String
        If _propertyValueExists(propertyName) Then Return _dataRow(propertyName)
        Return String.Empty
    End Function

    ''' <summary>
    ''' A deleted row has no Current version, so reads stop here instead of throwing; DBNull counts
    ''' as absent.
    ''' </summary>
    Private Function _propertyValueExists(propertyName As Object) As Boolean
        If _dataRow IsNot Nothing AndAlso _dataRow.Row.HasVersion(DataRowVersion.Current) AndAlso Not IsDBNull(_dataRow.Item(propertyName)) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' A DBNull column never equals the Boolean, so the first assignment of False still writes and
    ''' notifies. Requires a bound row.
    ''' </summary>
    Private Sub _setBooleanProperty(propertyName As String, value As Boolean)
        If Not _dataRow(propertyName).Equals(value) Then
            _dataRow(propertyName) = value
            OnPropertyChanged(propertyName)
        End If
    End Sub

    ''' <summary>
    ''' Guid.Empty is stored as DBNull; other values are written only when they differ. Requires a
    ''' bound row.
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
    ''' Example: setting Tag to "" after "A" writes DBNull and raises PropertyChanged("Tag"), while
    ''' a second "" finds DBNull and does nothing.
    ''' </summary>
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

    Public Sub New(ByRef parent As Object, SpeechItemGuid As Guid)
        _parent = parent
        _initialize(SpeechItemGuid)
    End Sub
End Class
