' Mirrors the rows of the parent's MenuSelectionItemsDataTable that belong to one input as a list
' of BoundMenuSelectionItem objects. Assigning InputGuid, or using the constructor that takes a
' GUID, runs _initialize. It filters a BindingSource over a DataView of that table and points list
' items at the matching rows by position, creating items as needed and blanking spare ones to
' Guid.Empty instead of removing them. AddListItem then fills a blank or same-key item, or appends
' a new one. The list and binding source only exist after the first initialization; before it,
' AddListItem and GetListItemGuid return Guid.Empty and the edit methods do nothing.
Imports System.ComponentModel
Imports BELNETIA.TeamQClient

Public Class BoundMenuSelectionItems
    Implements ComponentModel.INotifyPropertyChanged

#Region " Private "

    ''' <summary>
    ''' Reached through late binding: _initialize reads its MenuSelectionItemsDataTable, and each
    ''' new item receives it.
    ''' </summary>
    Private _parent As Object
    ''' <summary>
    ''' Last GUID passed to _initialize; it is used in the filter and copied into every item
    ''' AddListItem fills.
    ''' </summary>
    Private _inputGuid As Guid
    ''' <summary>
    ''' Created on the first _initialize and never shrunk; items whose GUID is Guid.Empty are spare
    ''' slots that AddListItem and later initializations reuse.
    ''' </summary>
    Private _items As List(Of BoundMenuSelectionItem)
    ''' <summary>
    ''' Read only inside _initialize, so a change takes effect only the next time InputGuid is
    ''' assigned.
    ''' </summary>
    Private _digitsOnly As Boolean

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
        ' Forwarded so that listeners see list changes with this object, not the binding source,
        ' as sender.
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name, e.ListChangedType.ToString)
        OnListChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Every item gets this handler once, when it is created, so any property set on an item is
    ''' followed by that item's EndEdit.
    ''' </summary>
    Private Sub _listItem_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name & " " & e.PropertyName)
        DirectCast(sender, BoundMenuSelectionItem).EndEdit()        'Commit
    End Sub

#End Region

#Region " Properties "

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Sub OnPropertyChanged(ByVal name As String)
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name & " Name=" & name)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    Public Event ListChanged(sender As Object, e As ComponentModel.ListChangedEventArgs)

    ''' <summary>
    ''' The sender argument is ignored; the event always carries Me.
    ''' </summary>
    Protected Sub OnListChanged(sender As Object, e As ComponentModel.ListChangedEventArgs)
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        RaiseEvent ListChanged(Me, e)
    End Sub

    Public Property DigitsOnly As Boolean
        Get
            Return _digitsOnly
        End Get
        Set(value As Boolean)
            _digitsOnly = value
        End Set
    End Property

    Public Property InputGuid() As Guid
        Get
            Return _inputGuid
        End Get
        Set(ByVal InputItemGuid As Guid)
            _initialize(InputItemGuid)
        End Set
    End Property

    ''' <summary>
    ''' Returns the live list, not a copy, including blanked spare items whose GUID is Guid.Empty.
    ''' </summary>
    Public ReadOnly Property Items() As List(Of BoundMenuSelectionItem)
        '  Public so that the data can be examined?
        Get
            Return _items
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Applies to every item, blanked ones too; does nothing before the first initialization.
    ''' </summary>
    Public Sub CancelEdit()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If Not _items Is Nothing Then
            For Each item As BoundMenuSelectionItem In _items
                item.CancelEdit()
            Next
        End If
    End Sub

    Public Sub EndEdit()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If Not _items Is Nothing Then
            For Each item As BoundMenuSelectionItem In _items
                item.EndEdit()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reuses the first item that is empty, giving it itemGuid, or that has the same keyItem,
    ''' keeping its row. Otherwise a new item is appended. Returns Guid.Empty when InputGuid has
    ''' never been set.
    ''' </summary>
    Public Function AddListItem(itemGuid As Guid, keyItem As Integer, keyName As String, actionType As TeamQActionTypes, actionGuid As Guid, actionParameter As String,
                                Phrase As Guid, PhraseName As String, Description As String, DisplayTag As TeamQGridValue, DisplayValue As String, LinkArguments As String,
                                LinkFileName As String, LinkName As String, Priority As Integer) As Guid
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        ' Returning Nothing from a Guid function yields Guid.Empty, which signals that InputGuid
        ' was never set.
        If _items Is Nothing Then Return Nothing
        Dim item As BoundMenuSelectionItem
        ' The first item in list order that meets either test wins. Example: with items [key 1
        ' with GUID A, blank], keyItem 1 reuses the first and keeps A, ignoring itemGuid; keyItem
        ' 5 takes the blank one, which gets itemGuid.
        If _items.Exists(Function(x) x.GUID.Equals(Guid.Empty) OrElse x.KeyItem.Equals(keyItem)) Then
            item = _items.Find(Function(x) x.GUID.Equals(Guid.Empty) OrElse x.KeyItem.Equals(keyItem))
            If item.GUID.Equals(Guid.Empty) Then item.GUID = itemGuid
        Else
            item = New BoundMenuSelectionItem(_parent, itemGuid)
            AddHandler item.PropertyChanged, AddressOf _listItem_PropertyChanged          '  Not added in _initialize because _items does not exist.
            _items.Add(item)
        End If
        ' The reused or new item is overwritten with every passed value, including the current
        ' InputGuid, and EndEdit is then called on it.
        With item
            .InputGuid = _inputGuid
            .KeyItem = keyItem
            .KeyName = keyName
            .ActionType = CType(actionType, Integer)
            .ActionGuid = actionGuid
            .ActionParameter = actionParameter
            .Phrase = Phrase
            .PhraseName = PhraseName
            .Description = Description
            .DisplayTag = DisplayTag
            .DisplayValue = DisplayValue
            .LinkArguments = LinkArguments
            .LinkFileName = LinkFileName
            .LinkName = LinkName
            .Priority = Priority
            .EndEdit()
        End With
        Return item.GUID
    End Function

    ''' <summary>
    ''' Linear scan that returns the GUID of the first item with that key, or Guid.Empty when none
    ''' matches or the list does not exist yet.
    ''' </summary>
    Public Function GetListItemGuid(keyItem As Integer) As Guid
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If _items Is Nothing Then Return Nothing
        For Each item As BoundMenuSelectionItem In _items
            If item.KeyItem = keyItem Then
                Return item.GUID
            End If
        Next
        Return Nothing
    End Function

    Public Function FindListItem(itemGuid As Guid) As BoundMenuSelectionItem
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        ' The binding source confirms the row is in the current view, and the item is then matched
        ' by GUID. Needs InputGuid to have been set so the binding source exists.
        Dim index As Integer = _bindingSource.Find("GUID", itemGuid)
        ' -1 means no row in the filtered view has this GUID, so items outside the current input
        ' are not returned.
        If index = -1 Then Return Nothing
        Return _items.Find(Function(x) x.GUID.Equals(itemGuid))
    End Function

#End Region

#Region " Initialize "

    ''' <summary>
    ''' Rebuilds the filter and realigns the existing item objects with the rows instead of
    ''' replacing them, so item references held by callers remain the same objects.
    ''' </summary>
    Private Sub _initialize(ParentInputItemGuid As Guid)
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name & " ParentInputItemGuid = '" & ParentInputItemGuid.ToString & "'")
        _inputGuid = ParentInputItemGuid

        If _bindingSource Is Nothing Then
            _bindingSource = New BindingSource
            ' The DataView is built once; later calls only reset bindings and change the filter.
            _bindingSource.DataSource = New DataView(_parent.MenuSelectionItemsDataTable)
        Else
            _bindingSource.ResetBindings(False)
        End If
        ' Example: with DigitsOnly True the filter becomes InputGuid = '<guid>' AND KeyItem < 10,
        ' so only rows with keys below 10 are mirrored.
        If _digitsOnly Then
            _bindingSource.Filter = "InputGuid = '" & ParentInputItemGuid.ToString &
                                    "' AND KeyItem < 10"
        Else
            _bindingSource.Filter = "InputGuid = '" & ParentInputItemGuid.ToString & "'"
        End If

        If _items Is Nothing Then _items = New List(Of BoundMenuSelectionItem)()
        If _bindingSource.Count = 0 Then
            '  There are no items.
            '  Do not delete items.  Point the existing GUIDs to Empty since they can be reused.
            For index As Integer = 0 To _items.Count - 1
                _items(index).GUID = System.Guid.Empty
            Next
        ElseIf _items.Count = 0 Then
            '  Rebuilding the object.
            For index As Integer = 0 To _bindingSource.List.Count - 1
                Dim item As New BoundMenuSelectionItem(_parent, CType(DirectCast(_bindingSource.List, DataView)(index)("GUID"), Guid))          '  The GUID in BoundMenuSelectionItem.Initialize will be used.
                AddHandler item.PropertyChanged, AddressOf _listItem_PropertyChanged
                _items.Add(item)
            Next
        Else
            '  Existing items may not be in the same order.
            For index As Integer = 0 To _bindingSource.List.Count - 1
                ' Items are matched to rows by position, not by GUID. Example: three items and two
                ' rows give items 0 and 1 the row GUIDs and blank item 2; one item and three rows
                ' reassign item 0 and append two new items.
                If index < _items.Count Then
                    Dim item As BoundMenuSelectionItem = _items(index)
                    item.GUID = CType(DirectCast(_bindingSource.List, DataView)(index)("GUID"), Guid)
                Else
                    Dim item As New BoundMenuSelectionItem(_parent, CType(DirectCast(_bindingSource.List, DataView)(index)("GUID"), Guid))
                    AddHandler item.PropertyChanged, AddressOf _listItem_PropertyChanged
                    _items.Add(item)
                End If
            Next
            '  Items that are not used point to Empty so they can be reused.
            For index As Integer = _bindingSource.List.Count To _items.Count - 1
                _items(index).GUID = System.Guid.Empty
            Next
        End If

        ' Raised on every call, even when the GUID is unchanged.
        OnPropertyChanged("InputGuid")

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
        _parent = parent
        ' DigitsOnly starts True; to drop the KeyItem < 10 restriction, set DigitsOnly to False
        ' before assigning InputGuid.
        _digitsOnly = True
    End Sub

    Public Sub New(ByRef parent As Object, ParentInputItemGuid As Guid)
        _parent = parent
        ' Initializes at once with DigitsOnly True; clearing DigitsOnly later only takes effect
        ' once InputGuid is reassigned.
        _digitsOnly = True
        _initialize(ParentInputItemGuid)
    End Sub

#End Region

End Class
