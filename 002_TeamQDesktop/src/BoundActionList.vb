' Exposes one row of the parent's action-lists table as an action-list object with GUID, Name and
' Description properties. _initialize wraps the parent's ActionListsDataTable in a DataView,
' filters it to one GUID, keeps the matching row view, and raises PropertyChanged for all three
' properties. Getters read straight from that row and return empty values when no usable row
' exists. Setters write to the row and notify only on a real change. Edit, cancel, delete and
' reset calls forward to the binding source or row when they exist.
Imports BELNETIA.TeamQClient
Imports System.Reflection
Imports System.Guid
Imports System.Data
Imports System.ComponentModel

''' <summary>
''' The parent is late bound: it only needs an ActionListsDataTable member holding a DataTable,
''' which is checked when _initialize first runs.
''' </summary>
Public Class BoundActionList
    Inherits TeamQActionList
    Implements System.ComponentModel.INotifyPropertyChanged

    Private _parent As Object
    ''' <summary>
    ''' Holds the row view for the filtered GUID, or Nothing when no row matches or after Delete.
    ''' </summary>
    Private _dataRow As DataRowView
    ''' <summary>
    ''' Created lazily in _initialize; the forwarding methods below do nothing while it is Nothing.
    ''' </summary>
    Private WithEvents _bindingSource As BindingSource

    ''' <summary>
    ''' These handlers only pass event names to _traceDebug and change no state.
    ''' </summary>
    Private Sub _bindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles _bindingSource.AddingNew
        _traceDebug(MethodInfo.GetCurrentMethod().Name)
    End Sub

    Private Sub _bindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs) Handles _bindingSource.BindingComplete
        _traceDebug(MethodInfo.GetCurrentMethod().Name)
    End Sub

    Private Sub _bindingSource_CurrentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _bindingSource.CurrentChanged
        _traceDebug(MethodInfo.GetCurrentMethod().Name)
    End Sub

    Private Sub _bindingSource_CurrentItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bindingSource.CurrentItemChanged
        _traceDebug(MethodInfo.GetCurrentMethod().Name)
    End Sub

    Private Sub _bindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _bindingSource.ListChanged
        _traceDebug(MethodInfo.GetCurrentMethod().Name, e.ListChangedType.ToString)
    End Sub

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Protected Sub OnPropertyChanged(name As String)
        _traceDebug(MethodInfo.GetCurrentMethod().Name & " " & "Name=" & name)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    Public Overrides Property GUID() As System.Guid
        Get
            ' Read from the row on each call; returns Guid.Empty when there is no current row or
            ' the cell is null.
            Return Me._getGuidProperty("GUID")
        End Get
        Set(ByVal value As System.Guid)
            ' Setting the GUID selects a different row; it does not change the key of the current
            ' one.
            Me._initialize(value)
        End Set
    End Property

    Public Overrides Property Name() As String
        Get
            Return Me._getStringProperty("Name")
        End Get
        Set(ByVal value As String)
            Me._setStringProperty("Name", value)
        End Set
    End Property

    Public Overrides Property Description() As String
        Get
            Return Me._getStringProperty("Description")
        End Get
        Set(ByVal value As String)
            Me._setStringProperty("Description", value)
        End Set
    End Property

    Public Sub AddNew(ByVal actionListGuid As Guid, ByVal actionListName As String, ByVal actionListDescription As String)
        If actionListGuid.Equals(Guid.Empty) Then
            Throw New ArgumentException("actionListGuid must contain a valid Guid")
        End If
        ' Values go in column order, so the table's first three columns must be GUID, name and
        ' description; the object is then pointed at the new row.
        DirectCast(Me._bindingSource.DataSource, DataView).Table.Rows.Add(actionListGuid, actionListName, actionListDescription)
        Me._initialize(actionListGuid)
    End Sub

    Public Sub CancelEdit()
        _traceDebug(MethodInfo.GetCurrentMethod().Name)
        If Me._bindingSource IsNot Nothing Then
            Me._bindingSource.CancelEdit()
        End If
    End Sub

    ''' <summary>
    ''' After this, getters return empty values until a new GUID is set or AddNew is called.
    ''' </summary>
    Public Sub Delete()
        _traceDebug(MethodInfo.GetCurrentMethod().Name)
        If Me._dataRow IsNot Nothing Then
            Me._dataRow.Delete()
        End If
        Me._dataRow = Nothing
    End Sub

    Public Sub EndEdit()
        _traceDebug(MethodInfo.GetCurrentMethod().Name)
        If Me._bindingSource IsNot Nothing Then
            Me._bindingSource.EndEdit()
        End If
    End Sub

    ''' <summary>
    ''' Lets callers check, for example, DataRowVersion.Original to tell a newly added row, which
    ''' has none, from a loaded one.
    ''' </summary>
    Public Function HasVersion(ByVal version As DataRowVersion) As Boolean
        _traceDebug(MethodInfo.GetCurrentMethod().Name)
        Return Me._dataRow IsNot Nothing AndAlso Me._dataRow.Row.HasVersion(version)
    End Function

    Public Sub ResetBindings()
        _traceDebug(MethodInfo.GetCurrentMethod().Name)
        If Me._bindingSource IsNot Nothing Then
            ' False re-reads only the values, not the schema.
            Me._bindingSource.ResetBindings(False)
        End If
    End Sub

    Public Sub ResetCurrentItem()
        _traceDebug(MethodInfo.GetCurrentMethod().Name)
        If Me._bindingSource IsNot Nothing Then
            Me._bindingSource.ResetCurrentItem()
        End If
    End Sub

    Private Sub _initialize(ByVal ActionListGuid As Guid)
        _traceDebug(MethodInfo.GetCurrentMethod().Name)

        If Me._bindingSource Is Nothing Then
            Me._bindingSource = New BindingSource()
            ' The DataView wraps the parent's own table, so edits made through this object change
            ' that shared table.
            Me._bindingSource.DataSource = New DataView(DirectCast(Me._parent.ActionListsDataTable, DataTable))
        Else
            ' Reusing the existing source keeps current bindings attached; only the filter changes
            ' below.
            Me._bindingSource.ResetBindings(False)
        End If

        ' Guid.ToString gives hyphenated hex digits with no quotes, so the value needs no escaping
        ' inside the filter literal.
        Me._bindingSource.Filter = "GUID = '" & ActionListGuid.ToString() & "'"
        ' Zero matches leaves no row; if several rows match, the first in view order becomes
        ' current.
        If Me._bindingSource.Count = 0 Then
            Me._dataRow = Nothing
        Else
            Me._dataRow = DirectCast(Me._bindingSource.Current, DataRowView)
        End If
        ' All three are raised even when the row did not change, so bound controls refresh after
        ' any reselection.
        Me.OnPropertyChanged("GUID")
        Me.OnPropertyChanged("Name")
        Me.OnPropertyChanged("Description")
    End Sub

    Private Function _getGuidProperty(ByVal propertyName As String) As Guid
        If Me._propertyValueExists(propertyName) Then
            Dim value As Object = Me._dataRow(propertyName)
            If value Is Nothing Then
                ' Nothing converts to Guid.Empty for this return type.
                Return Nothing
            Else
                Return DirectCast(value, Guid)
            End If
        Else
            Return Nothing
        End If
    End Function

    Private Function _getStringProperty(ByVal propertyName As String) As String
        If Me._propertyValueExists(propertyName) Then
            Return CStr(Me._dataRow(propertyName))
        Else
            Return String.Empty
        End If
    End Function

    Private Function _propertyValueExists(ByVal propertyName As Object) As Boolean
        ' HasVersion(Current) is false for a deleted row, which keeps a throwing read from
        ' happening; DBNull also counts as no value.
        Return Me._dataRow IsNot Nothing AndAlso Me._dataRow.Row.HasVersion(DataRowVersion.Current) AndAlso Not IsDBNull(Me._dataRow.Item(propertyName))
    End Function

    Private Sub _setStringProperty(ByVal propertyName As String, ByVal value As String)
        ' Empty strings are stored as DBNull, so after setting "" the getter returns String.Empty.
        If String.IsNullOrEmpty(value) Then
            If Not IsDBNull(Me._dataRow(propertyName)) Then
                Me._dataRow(propertyName) = DBNull.Value
                Me.OnPropertyChanged(propertyName)
            End If
        Else
            ' A DBNull cell never equals a string, so it is always overwritten; setting a value
            ' equal to the current one raises no event.
            If Not Me._dataRow(propertyName).Equals(value) Then
                Me._dataRow(propertyName) = value
                Me.OnPropertyChanged(propertyName)
            End If
        End If
    End Sub

    Private Sub _traceDebug(ByVal methodName As String)
    End Sub

    Private Sub _traceDebug(ByVal methodName As String, ByVal traceMessage As String)
    End Sub

    ''' <summary>
    ''' Leaves the object unbound; set GUID or call AddNew before expecting data from the
    ''' properties.
    ''' </summary>
    Public Sub New(ByRef parent As Object)
        Me._parent = parent
    End Sub

    Public Sub New(ByRef parent As Object, ByVal ActionListGuid As Guid)
        Me._parent = parent
        ' Binds right away, so the properties are usable as soon as construction ends.
        _initialize(ActionListGuid)
    End Sub


End Class
