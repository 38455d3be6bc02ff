' Exposes one row of the parent's action-list-item table as an object with typed properties,
' usable through the base class and through data binding. _initialize builds a BindingSource over
' a DataView of that table, filters it to one GUID and keeps the matching DataRowView. When that
' row is missing and the GUID is not empty, it creates the row first. Getters read the row through
' the _propertyValueExists checks and fall back to empty defaults, while setters write only
' changed values and raise PropertyChanged for them. EndEdit, CancelEdit and the reset methods act
' on the private binding source, so they do nothing until the item has been bound through a GUID.
Imports BELNETIA.TeamQClient
Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms

Public Class BoundActionListItem
    Inherits TeamQActionListItem
    Implements INotifyPropertyChanged


    ''' <summary>
    ''' Held as Object, so ActionListItemsDataTable is resolved at run time and must be available
    ''' before _initialize runs.
    ''' </summary>
    Private _parent As Object
    ''' <summary>
    ''' The row this item reads and writes. It is Nothing until initialized, when no row matches an
    ''' empty GUID, or after Delete.
    ''' </summary>
    Private _dataRow As DataRowView
    ''' <summary>
    ''' This item's own binding source over a view filtered to its GUID. It is created once and
    ''' reused when GUID is set again.
    ''' </summary>
    Private WithEvents _bindingSource As BindingSource
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' The binding-source handlers only pass the event name to the trace hook.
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

    ''' <summary>
    ''' Raised by _initialize for every field, and by the setters only on real changes.
    ''' </summary>
    Protected Sub OnPropertyChanged(ByVal name As String)
        _traceDebug(MethodBase.GetCurrentMethod().Name & " Name=" & name)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    Public Property ActionListGuid As Guid
        Get
            Return _getGuidProperty("ActionListGuid")
        End Get
        Set(value As Guid)
            _setGuidProperty("ActionListGuid", value)
        End Set
    End Property

    ''' <summary>
    ''' Setting GUID does not write the column. It points the item at the row with that GUID,
    ''' creating the row if needed, and announces every property.
    ''' </summary>
    Public Overrides Property GUID As Guid
        Get
            Return _getGuidProperty("GUID")
        End Get
        Set(value As Guid)
            _initialize(value)
        End Set
    End Property

    Public Overrides Property ListItem As Integer
        Get
            Return _getIntegerProperty("ListItem")
        End Get
        Set(value As Integer)
            _setIntegerProperty("ListItem", value)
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

    ''' <summary>
    ''' Reads the value held for a given row version, such as the original value before an edit or
    ''' the value of a deleted row. The setter ignores the version and writes the current value.
    ''' </summary>
    Public Overloads Property ActionParameter(version As DataRowVersion) As String
        Get
            Return _getStringProperty("ActionParameter", version)
        End Get
        Set(value As String)
            _setStringProperty("ActionParameter", value)
        End Set
    End Property


    Public Sub CancelEdit()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If Me._bindingSource IsNot Nothing Then
            Me._bindingSource.CancelEdit()
        End If
    End Sub

    Public Sub Delete()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        ' DataRowView.Delete marks the row deleted, or removes an added row that was never
        ' accepted. Dropping the reference makes every getter return its default afterward.
        If Me._dataRow IsNot Nothing Then Me._dataRow.Delete()
        Me._dataRow = Nothing
    End Sub

    ''' <summary>
    ''' Commits the pending edit on the bound row, so the DataTable holds the values set through the
    ''' properties.
    ''' </summary>
    Public Sub EndEdit()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If Me._bindingSource IsNot Nothing Then
            Me._bindingSource.EndEdit ' Force data the bound object
        End If
    End Sub

    Public Function HasVersion(version As DataRowVersion) As Boolean
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        ' Returns False when no row is bound, so callers can test a version before reading
        ' ActionParameter(version).
        Return Me._dataRow IsNot Nothing AndAlso Me._dataRow.Row.HasVersion(version)
    End Function


    Public Sub ResetBindings()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        ' False tells bound controls to reread values, not the schema.
        If Me._bindingSource IsNot Nothing Then Me._bindingSource.ResetBindings(False)
    End Sub


    Public Sub ResetCurrentItem()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If Me._bindingSource IsNot Nothing Then Me._bindingSource.ResetCurrentItem()
    End Sub

    ''' <summary>
    ''' ActionListGuid is used only when a new row is created. An existing row keeps its own list
    ''' GUID.
    ''' </summary>
    Private Sub _initialize(ActionListItemGuid As Guid, Optional ActionListGuid As Guid = Nothing)
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        ' Get (create) a binding source for the database table
        If Me._bindingSource Is Nothing Then
            Me._bindingSource = New BindingSource
            Me._bindingSource.DataSource = New System.Data.DataView(_parent.ActionListItemsDataTable)
        Else
            Me._bindingSource.ResetBindings(False)
        End If

        ' Find the desired row in the database (view) table
        Me._bindingSource.Filter = "GUID = '" & ActionListItemGuid.ToString & "'"
        ' The filter literal is the hyphenated Guid.ToString form matched against the GUID column.
        ' Zero matches means the row does not exist yet.
        If Me._bindingSource.Count = 0 Then
            ' Create the requested listitem 
            If ActionListItemGuid.Equals(Guid.Empty) Then
                ' With an empty GUID and no matching row, the item stays unbound and its getters
                ' return defaults.
                Me._dataRow = Nothing
            Else
                ' Add a new row 
                CType(Me._bindingSource.DataSource, DataView).Table.Rows.Add(ActionListItemGuid, ActionListGuid, DBNull.Value, TeamQActionTypes.None, DBNull.Value, DBNull.Value)

                ' Then get a view to that row ...
                Me._dataRow = Me._bindingSource.Current ' DataRowView 
            End If
        Else
            ' Get a view to that row ...
            Me._dataRow = Me._bindingSource.Current ' DataRowView 
        End If

        ' Update the object field values
        Me.OnPropertyChanged("GUID")
        ' Together with GUID above, every bound field is announced whether or not it changed, so
        ' controls reread the newly selected row.
        Me.OnPropertyChanged("ActionListGuid")
        Me.OnPropertyChanged("ListItem")
        Me.OnPropertyChanged("ActionType")
        Me.OnPropertyChanged("ActionGuid")
        Me.OnPropertyChanged("ActionParameter")
    End Sub

    ''' <summary>
    ''' Guid.Empty stands for a DBNull column as well as an unbound or deleted row. The setter
    ''' stores Empty back as DBNull.
    ''' </summary>
    Private Function _getGuidProperty(propertyName As String) As Guid
        If _propertyValueExists(propertyName) Then
            Return CType(_dataRow(propertyName), Guid)
        Else
            Return Guid.Empty
        End If
    End Function

    ''' <summary>
    ''' Returns 0 for a null column, so a missing value cannot be told apart from a stored 0.
    ''' </summary>
    Private Function _getIntegerProperty(propertyName As String) As Integer
        If _propertyValueExists(propertyName) Then
            Return CType(_dataRow(propertyName), Integer)
        Else
            Return 0
        End If
    End Function

    Private Function _getStringProperty(propertyName As String) As String
        If _propertyValueExists(propertyName) Then
            Return CType(_dataRow(propertyName), String)
        Else
            Return String.Empty
        End If
    End Function

    Private Function _propertyValueExists(propertyName As String) As Boolean
        ' OrElse short-circuits here. A deleted row has no Current version, so the check stops
        ' before indexing it, which would throw.
        If _dataRow Is Nothing OrElse Not _dataRow.Row.HasVersion(DataRowVersion.Current) OrElse IsDBNull(_dataRow(propertyName)) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Reads through DataRow with an explicit version. For a row loaded as "a" and then edited to
    ''' "b", Original gives "a" and Current gives "b" until changes are accepted.
    ''' </summary>
    Private Function _getStringProperty(propertyName As String, version As DataRowVersion) As String
        If _propertyValueExists(propertyName, version) Then
            Return CType(_dataRow.Row(propertyName, version), String)
        Else
            Return String.Empty
        End If
    End Function

    Private Function _propertyValueExists(propertyName As String, version As DataRowVersion) As Boolean
        If _dataRow Is Nothing OrElse Not _dataRow.Row.HasVersion(version) OrElse IsDBNull(_dataRow.Row(propertyName, version)) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Sets the specified property on the DataRow. If necessary, convert a GUID to
    '''  DBNull.Value. Raise the PropertyChanged event if the property value has changed.
    ''' </summary>
    Private Sub _setGuidProperty(propertyName As String, value As Guid)
        ' Comparing the boxed column value with Equals means a DBNull column always counts as
        ' changed when given a non-empty GUID.
        If value.Equals(Guid.Empty) Then
            If Not IsDBNull(_dataRow(propertyName)) Then
                Me._dataRow(propertyName) = DBNull.Value
                Me.OnPropertyChanged(propertyName)
            End If
        Else
            If Not _dataRow(propertyName).Equals(value) Then
                Me._dataRow(propertyName) = value
                Me.OnPropertyChanged(propertyName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the specified property on the DataRow.
    ''' Raises the PropertyChanged event if the property value has changed.
    ''' </summary>
    Private Sub _setIntegerProperty(propertyName As String, value As Integer)
        ' A stored 5 set to 5 again raises nothing. DBNull never equals an Integer, so the first
        ' write to a null column always notifies.
        If Not _dataRow(propertyName).Equals(value) Then
            Me._dataRow(propertyName) = value
            Me.OnPropertyChanged(propertyName)
        End If
    End Sub

    ''' <summary>
    ''' Sets the specified property on the DataRow. If necessary, convert an empty string to
    '''  DBNull.Value. Raise the PropertyChanged event if the property value has changed.
    ''' </summary>
    Private Sub _setStringProperty(propertyName As String, value As String)
        ' Nothing and "" both become DBNull, so reading the value back gives String.Empty rather
        ' than Nothing.
        If String.IsNullOrEmpty(value) Then
            If Not IsDBNull(_dataRow(propertyName)) Then
                Me._dataRow(propertyName) = DBNull.Value
                Me.OnPropertyChanged(propertyName)
            End If
        Else
            If Not _dataRow(propertyName).Equals(value) Then
                Me._dataRow(propertyName) = value
                Me.OnPropertyChanged(propertyName)
            End If
        End If
    End Sub

    Private Sub _traceDebug(methodName As String)
    End Sub

    Private Sub _traceDebug(methodName As String, traceMessage As String)
    End Sub

    ''' <summary>
    ''' Leaves the item unbound until GUID is set. Only the parent is kept.
    ''' </summary>
    Public Sub New(ByRef parent As Object)
        MyBase.New()
        _parent = parent
    End Sub

    ''' <summary>
    ''' Binds immediately. A GUID without a row creates one with Guid.Empty as its list GUID.
    ''' </summary>
    Public Sub New(ByRef parent As Object, ActionListItemGuid As Guid)
        MyBase.New()
        _parent = parent
        _initialize(ActionListItemGuid)
    End Sub

    ''' <summary>
    ''' Used by the collection so that newly created rows belong to its action list.
    ''' </summary>
    Public Sub New(ByRef parent As Object, ActionListItemGuid As Guid, ActionListGuid As Guid)
        MyBase.New()
        _parent = parent
        _initialize(ActionListItemGuid, ActionListGuid)
    End Sub
End Class
