' Keeps one bound item object for every row of the parent's action-list-item table that belongs to
' a single action list. _initialize filters its own view by ActionListGuid and creates a
' BoundActionListItem per matching row, each with its own row-level binding. Setting
' ActionListGuid rebuilds the list for another action list. The collection subscribes to each
' item's PropertyChanged and commits that item at once, and it re-raises its binding source's
' ListChanged with itself as sender. Before initialization _items is Nothing, so AddListItem
' returns Guid.Empty and the edit loops do nothing.
Imports System.ComponentModel
Imports System.Reflection
Imports BELNETIA.TeamQClient
Imports System.Windows.Forms

Public Class BoundActionListItems
    Implements INotifyPropertyChanged
    ''' <summary>
    ''' Re-raises the binding source's list changes, so callers need not reach the view.
    ''' </summary>
    Public Event ListChanged(sender As Object, e As ListChangedEventArgs)

    Private _parent As Object
    ''' <summary>
    ''' The list filter, changed only through _initialize.
    ''' </summary>
    Private _actionListGuid As Guid
    ''' <summary>
    ''' Built in the filtered view's order by _initialize. AddListItem appends new entries or
    ''' replaces existing ones in place.
    ''' </summary>
    Private _items As List(Of BoundActionListItem)
    Private WithEvents _bindingSource As BindingSource
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged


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
        OnListChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Each item change is committed at once, so the DataTable and this collection's filtered view
    ''' follow single-field edits.
    ''' </summary>
    Private Sub _listItem_PropertyChanged(sender As Object, e As PropertyChangedEventArgs)
        Dim listItem As BoundActionListItem = sender
        _traceDebug(MethodBase.GetCurrentMethod().Name & " " & e.PropertyName)
        ' Update our underlying DataSet
        listItem.EndEdit()
    End Sub


    Protected Sub OnPropertyChanged(ByVal name As String)
        _traceDebug(MethodBase.GetCurrentMethod().Name & " Name=" & name)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    Protected Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        RaiseEvent ListChanged(Me, e)
    End Sub

    Public Property ActionListGuid As Guid
        Get
            Return _actionListGuid
        End Get
        Set(ByVal value As Guid)
            _initialize(value)
        End Set
    End Property

    ''' <summary>
    ''' Returns the internal list itself, not a copy.
    ''' </summary>
    Public ReadOnly Property Items As List(Of BoundActionListItem)
        Get
            Return _items
        End Get
    End Property

    Public Sub CancelEdit()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If Me._items IsNot Nothing Then
            For Each listitem In Me._items
                listitem.CancelEdit()
            Next
        End If
    End Sub

    Public Sub EndEdit()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If Me._items IsNot Nothing Then
            For Each listitem In Me._items
                listitem.EndEdit()
            Next
        End If
    End Sub

    Public Sub ResetBindings()
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If Me._bindingSource IsNot Nothing Then Me._bindingSource.ResetBindings(False)
        If Me._items IsNot Nothing Then
            For Each listitem In Me._items
                listitem.ResetBindings()
            Next
        End If
    End Sub

    ''' <summary>
    ''' itemGuid picks the row: an existing one is reused and overwritten, and a missing one is
    ''' created under this list. Fields are set before the handler is attached, so these writes do
    ''' not trigger per-field commits, and the single EndEdit commits them.
    ''' </summary>
    Public Function AddListItem(itemGuid As Guid, listItem As Integer, actionType As TeamQActionTypes, actionGuid As Guid, actionParameter As String) As Guid
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If Me._items IsNot Nothing Then
            Dim boundListItem As New BoundActionListItem(Me._parent, itemGuid, _actionListGuid)
            With boundListItem
                .ListItem = CType(listItem, Integer)
                .ActionType = actionType
                .ActionGuid = actionGuid
                .ActionParameter = actionParameter
                .EndEdit()
            End With
            AddHandler boundListItem.PropertyChanged, AddressOf _listItem_PropertyChanged
            ' An entry with the same GUID is replaced in place. The old object's handler is
            ' detached, so it no longer commits through this collection.
            Dim existingIndex As Integer = Me._items.FindIndex(Function(existing) existing.GUID.Equals(boundListItem.GUID))
            If existingIndex = -1 Then
                Me._items.Add(boundListItem)
            Else
                RemoveHandler Me._items(existingIndex).PropertyChanged, AddressOf _listItem_PropertyChanged
                Me._items(existingIndex) = boundListItem
            End If
            Return boundListItem.GUID
        Else
            ' Nothing converts to Guid.Empty for a Guid return.
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The first item whose ListItem equals the number wins. Returns Guid.Empty when none matches
    ''' or before initialization.
    ''' </summary>
    Public Function GetListItemGuid(listItemIndex As Integer) As Guid
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        If Me._items IsNot Nothing Then
            For Each listItem In Me._items
                If listItem.ListItem = listItemIndex Then
                    Return listItem.GUID
                End If
            Next
        End If
        Return Nothing
    End Function

    Public Function FindListItem(listItemGuid As Guid) As BoundActionListItem
        _traceDebug(MethodBase.GetCurrentMethod().Name)
        ' Find gives a position in the filtered view. Using it as an index into _items relies on
        ' both sharing order, as _initialize builds them.
        Dim index As Integer = Me._bindingSource.Find("GUID", listItemGuid)
        If index = -1 Then
            Return Nothing
        Else
            Return Me._items(index)
        End If
    End Function

    Private Sub _initialize(ParentActionListGuid As Guid)
        _traceDebug(MethodBase.GetCurrentMethod().Name & " ParentActionListGuid = '" & ParentActionListGuid.ToString & "'")
        _actionListGuid = ParentActionListGuid

        ' The binding source is created once, and later calls refilter the same view.
        If Me._bindingSource Is Nothing Then
            Me._bindingSource = New BindingSource
            Me._bindingSource.DataSource = New System.Data.DataView(_parent.ActionListItemsDataTable)
        Else
            Me._bindingSource.ResetBindings(False)
        End If
        ' The filter literal is the hyphenated Guid.ToString form matched against the list GUID
        ' column.
        Me._bindingSource.Filter = "ActionListGuid = '" & ParentActionListGuid.ToString & "'"

        If Me._items Is Nothing Then Me._items = New List(Of BoundActionListItem)

        Dim listItem As BoundActionListItem
        ' Handlers are detached before clearing, so old item objects stop committing edits through
        ' this collection.
        For Each listItem In Me._items
            RemoveHandler listItem.PropertyChanged, AddressOf _listItem_PropertyChanged
        Next
        Me._items.Clear()

        ' Each row gets its own item, which opens a separate view filtered to that row's GUID.
        For boundItem = 0 To Me._bindingSource.List.Count - 1
            listItem = New BoundActionListItem(Me._parent, CType(Me._bindingSource.List, DataView)(boundItem)("GUID"))
            AddHandler listItem.PropertyChanged, AddressOf _listItem_PropertyChanged
            Me._items.Add(listItem)
        Next

        ' Raised after Items is rebuilt, even when the same GUID is set again.
        Me.OnPropertyChanged("ActionListGuid")
    End Sub

    Private Sub _traceDebug(methodName As String)
    End Sub
    Private Sub _traceDebug(methodName As String, traceMessage As String)
    End Sub

    ''' <summary>
    ''' Nothing is loaded until ActionListGuid is set.
    ''' </summary>
    Public Sub New(ByRef parent As Object)
        MyBase.New()
        _parent = parent
    End Sub

    Public Sub New(ByRef parent As Object, ParentActionListGuid As Guid)
        MyBase.New()
        _parent = parent
        _initialize(ParentActionListGuid)
    End Sub
End Class
