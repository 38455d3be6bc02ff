' Wraps rows of two tables held by a late-bound parent object in bindable objects, each using its
' own BindingSource over a DataView of that table. BoundMenuItems keeps a list of BoundMenuItem
' objects for the rows whose InputGuid matches its own. It reuses list entries by position
' whenever InputGuid changes, and calls an item's EndEdit each time that item reports a property
' change. BoundMenuSelectionItem binds to the single row whose GUID it is given, adding that row
' when none matches. It exposes the row's columns as typed properties that read DBNull as default
' values and store empty values as DBNull. Its setters raise PropertyChanged when a write changes
' the stored value, and re-pointing it to a GUID announces every property so bound controls
' re-read them.
Imports BELNETIA.TeamQClient
Imports System.ComponentModel

Public Class BoundMenuItems
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Late-bound owner; it must expose MenuItemsDataTable, which is first read when _initialize
    ''' runs, or that call fails at run time.
    ''' </summary>
    Private _parent As Object
    Private _inputGuid As System.Guid
    ''' <summary>
    ''' Nothing until InputGuid is first set. After that, item i follows row i of the filtered view,
    ''' and items beyond the view's row count are kept with an empty GUID for reuse.
    ''' </summary>
    Private _items As List(Of BoundMenuItem)
    ''' <summary>
    ''' Created once over a DataView of the parent's table; later _initialize calls only change its
    ''' Filter.
    ''' </summary>
    Private WithEvents _bindingSource As BindingSource

    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    Protected Sub OnPropertyChanged(name As String)
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name & " Name=" & name)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    Public Event ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)

    ''' <summary>
    ''' Re-raises the binding source's list change with this collection as sender, so listeners
    ''' never receive the inner BindingSource.
    ''' </summary>
    Protected Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        RaiseEvent ListChanged(Me, e)
    End Sub

    Public Property InputGuid As Guid
        Get
            Return _inputGuid
        End Get
        Set(value As Guid)
            ' Re-runs _initialize, which re-filters the view and re-points the existing items
            ' instead of replacing the list.
            _initialize(value)
        End Set
    End Property

    Public ReadOnly Property Items As List(Of BoundMenuItem)
        Get
            Return _items
        End Get
    End Property

    ''' <summary>
    ''' Does nothing until InputGuid has been set; otherwise forwards to every item, including
    ''' entries left with an empty GUID.
    ''' </summary>
    Public Sub CancelEdit()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If _items Is Nothing Then
            Return
        End If

        For Each item In _items
            item.CancelEdit()
        Next
    End Sub

    Public Sub EndEdit()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If _items Is Nothing Then
            Return
        End If

        For Each item In _items
            item.EndEdit()
        Next
    End Sub

    ''' <summary>
    ''' Returns Guid.Empty when InputGuid has never been set, since there is no list yet. Otherwise
    ''' it returns the GUID of the entry it wrote to: itemGuid for a new or reused empty entry, but
    ''' the entry's existing GUID when an entry already bound to keyItem is overwritten.
    ''' </summary>
    Public Function AddListItem(itemGuid As Guid, keyItem As Integer, keyName As String, actionType As TeamQActionTypes, actionGuid As Guid, actionParameter As String) As System.Guid
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If _items Is Nothing Then
            Return Nothing
        End If

        Dim listItem As BoundMenuItem
        ' An entry left empty by _initialize is pointed at itemGuid before a new one is added, so
        ' list order stays view order. Bound entries come first, so an entry already bound to this
        ' key is found first and overwritten in its own row instead of adding another row.
        If _items.Exists(Function(x) x.GUID.Equals(Guid.Empty) OrElse x.KeyItem.Equals(keyItem)) Then
            listItem = _items.Find(Function(x) x.GUID.Equals(Guid.Empty) OrElse x.KeyItem.Equals(keyItem))
            ' A key match keeps its own GUID; only an empty entry takes itemGuid. For example,
            ' with entries {GUID A, key 1} and {empty}, a call for key 1 rewrites row A, while a
            ' call for key 2 skips A and fills the empty entry.
            If listItem.GUID.Equals(Guid.Empty) Then listItem.GUID = itemGuid
        Else
            ' New entries are appended after the existing ones and get the same change handler as
            ' those built by _initialize.
            listItem = New BoundMenuItem(_parent, itemGuid)
            _items.Add(listItem)
            AddHandler listItem.PropertyChanged, AddressOf _listItem_PropertyChanged
        End If

        ' Every field is written on each call, so a reused entry keeps none of its previous
        ' values; the item's EndEdit is called once all of them are set.
        With listItem
            .InputGuid = _inputGuid
            .KeyItem = keyItem
            .KeyName = keyName
            .ActionType = actionType
            .ActionGuid = actionGuid
            .ActionParameter = actionParameter
            .EndEdit()
        End With

        Return listItem.GUID
    End Function

    ''' <summary>
    ''' A linear scan that returns the first entry with this key. It returns Guid.Empty when no
    ''' entry matches or InputGuid was never set.
    ''' </summary>
    Public Function GetListItemGuid(keyItem As Integer) As System.Guid
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If _items Is Nothing Then
            Return Nothing
        End If

        For Each listItem In _items
            If listItem.KeyItem = keyItem Then
                Return listItem.GUID
            End If
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Looks the GUID up in the filtered view and uses the row index as a list index. This holds
    ''' only while _items follows the view order that _initialize sets up. Returns Nothing when the
    ''' view has no such row.
    ''' </summary>
    Public Function FindListItem(itemGuid As Guid) As BoundMenuItem
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Dim itemIdx As Integer = _bindingSource.Find("GUID", itemGuid)

        If itemIdx = -1 Then
            Return Nothing
        End If

        Return _items(itemIdx)
    End Function

    ''' <summary>
    ''' Points the view at the rows whose InputGuid matches, then lines _items up with them in one
    ''' of three ways: by whether the view is empty and whether the list is empty.
    ''' </summary>
    Private Sub _initialize(ParentInputItemGuid As Guid)
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name & " ParentInputItemGuid = '" & ParentInputItemGuid.ToString & "'")
        _inputGuid = ParentInputItemGuid

        If _bindingSource Is Nothing Then
            _bindingSource = New BindingSource
            ' Late-bound call on the parent object.
            _bindingSource.DataSource = New DataView(_parent.MenuItemsDataTable)
        Else
            _bindingSource.ResetBindings(False)
        End If
        _bindingSource.Filter = "InputGuid = '" & ParentInputItemGuid.ToString() & "'"

        If _items Is Nothing Then
            _items = New List(Of BoundMenuItem)
        End If

        ' With no matching rows, entries are emptied but not removed, so the list keeps its length
        ' for the next input.
        If _bindingSource.Count = 0 Then
            For i = 0 To (_items.Count - 1)
                _items(i).GUID = System.Guid.Empty
            Next
        ElseIf _items.Count = 0 Then
            Dim listItem As BoundMenuItem
            For i = 0 To (_bindingSource.List.Count - 1)
                listItem = New BoundMenuItem(_parent, CType(CType(_bindingSource.List, DataView).Item(i)("GUID"), Guid))
                AddHandler listItem.PropertyChanged, AddressOf _listItem_PropertyChanged
                _items.Add(listItem)
            Next
        Else
            ' Existing items are reused by position and pointed at the rows of the new filter, so
            ' item i follows row i of the view. Rows past the last item get new items, and items
            ' past the last row are set to an empty GUID.
            For i = 0 To (_bindingSource.List.Count - 1)
                ' For example, with 3 items and 5 rows, items 0 to 2 take rows 0 to 2, and two new
                ' items are appended for rows 3 and 4.
                If i < _items.Count Then
                    _items(i).GUID = CType(CType(_bindingSource.List, DataView).Item(i)("GUID"), Guid)
                Else
                    Dim listItem As New BoundMenuItem(_parent, CType(CType(_bindingSource.List, DataView).Item(i)("GUID"), Guid))
                    AddHandler listItem.PropertyChanged, AddressOf _listItem_PropertyChanged
                    _items.Add(listItem)
                End If
            Next
            ' For example, with 5 items and 2 rows, items 0 and 1 take rows 0 and 1, and this loop
            ' sets items 2 to 4 to an empty GUID.
            For i = _bindingSource.List.Count To (_items.Count - 1)
                _items(i).GUID = System.Guid.Empty
            Next
        End If

        ' Raised on every call, even when the GUID passed in equals the current one.
        OnPropertyChanged("InputGuid")

    End Sub

    Private Sub _bindingSource_AddingNew(sender As Object, e As System.ComponentModel.AddingNewEventArgs) Handles _bindingSource.AddingNew
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub _bindingSource_BindingComplete(sender As Object, e As System.Windows.Forms.BindingCompleteEventArgs) Handles _bindingSource.BindingComplete
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub _bindingSource_CurrentChanged(sender As Object, e As System.EventArgs) Handles _bindingSource.CurrentChanged
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub _bindingSource_CurrentItemChanged(sender As Object, e As System.EventArgs) Handles _bindingSource.CurrentItemChanged
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' The only binding-source event of this class that is passed on to listeners.
    ''' </summary>
    Private Sub _bindingSource_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs) Handles _bindingSource.ListChanged
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name, e.ListChangedType.ToString)
        OnListChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Every item's PropertyChanged is routed here, so each single property write on an item is
    ''' followed by that item's EndEdit.
    ''' </summary>
    Private Sub _listItem_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name & " " & e.PropertyName)
        CType(sender, BoundMenuItem).EndEdit()
    End Sub

#Region "Trace Functions"

    Private Sub _traceDebug(methodName As String)
    End Sub

    Private Sub _traceDebug(methodName As String, traceMessage As String)
    End Sub

#End Region

    ''' <summary>
    ''' Leaves the collection uninitialised: Items stays Nothing until InputGuid is set.
    ''' </summary>
    Public Sub New(ByRef parent As Object)
        _parent = parent
    End Sub

    ''' <summary>
    ''' Initialises at once for the given input GUID, as setting InputGuid would.
    ''' </summary>
    Public Sub New(ByRef parent As Object, ParentInputItemGuid As Guid)
        _parent = parent
        _initialize(ParentInputItemGuid)
    End Sub

End Class

''' <summary>
''' Binds to at most one row of the parent's MenuSelectionItemsDataTable, chosen by GUID, and
''' exposes its columns as properties.
''' </summary>
Public Class BoundMenuSelectionItem
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Separator for the LinkString parts. A part must not contain it, or splitting the read-back
    ''' value yields a different number of parts.
    ''' </summary>
    Private Const LINK_PART_DELIM = "|"c

    Private WithEvents _bindingSource As BindingSource
    ''' <summary>
    ''' The bound row. It is Nothing when the GUID is empty and no row matches, or after Delete; the
    ''' typed getters then return Guid.Empty, 0 or String.Empty.
    ''' </summary>
    Private _dataRow As DataRowView
    Private _parent As Object

    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    Protected Sub OnPropertyChanged(name As String)
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name & " Name=" & name)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    ''' <summary>
    ''' Setting GUID does not edit the GUID column. It re-points this object to another row through
    ''' _initialize, adding that row if it is missing.
    ''' </summary>
    Public Property GUID As Guid
        Get
            Return _getGuidProperty("GUID")
        End Get
        Set(value As Guid)
            _initialize(value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike GUID, this is written to the bound row's column. Guid.Empty is stored as DBNull and
    ''' read back as Guid.Empty.
    ''' </summary>
    Public Property InputGuid As Guid
        Get
            Return _getGuidProperty("InputGuid")
        End Get
        Set(value As Guid)
            _setGuidProperty("InputGuid", value)
        End Set
    End Property

    Public Property KeyItem As Integer
        Get
            Return _getIntegerProperty("KeyItem")
        End Get
        Set(value As Integer)
            _setIntegerProperty("KeyItem", value)
        End Set
    End Property

    ''' <summary>
    ''' Nothing and "" are both stored as DBNull and read back as String.Empty. So assigning "" to a
    ''' column that already reads "" raises no change.
    ''' </summary>
    Public Property KeyName As String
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

    Public Property ActionGuid As Guid
        Get
            Return _getGuidProperty("ActionGuid")
        End Get
        Set(value As Guid)
            _setGuidProperty("ActionGuid", value)
        End Set
    End Property

    Public Property ActionParameter As String
        Get
            Return _getStringProperty("ActionParameter")
        End Get
        Set(value As String)
            _setStringProperty("ActionParameter", value)
        End Set
    End Property

    Public Property Phrase As Guid
        Get
            Return _getGuidProperty("Phrase")
        End Get
        Set(value As Guid)
            _setGuidProperty("Phrase", value)
        End Set
    End Property

    Public Property PhraseName As String
        Get
            Return _getStringProperty("PhraseName")
        End Get
        Set(value As String)
            _setStringProperty("PhraseName", value)
        End Set
    End Property

    Public Property Description As String
        Get
            Return _getStringProperty("Description")
        End Get
        Set(value As String)
            _setStringProperty("Description", value)
        End Set
    End Property

    ''' <summary>
    ''' Stored in the row as an XML string. Each read parses a new object, and the getter returns
    ''' Nothing when no row is bound or the column is DBNull.
    ''' </summary>
    Public Property DisplayTag As TeamQGridValue
        Get
            If _dataRow Is Nothing _
            OrElse IsDBNull(_dataRow("DisplayTag")) Then
                Return Nothing
            Else
                Dim gridValue As New TeamQGridValue()
                gridValue.LoadXml(_dataRow("DisplayTag"))
                Return gridValue
            End If
        End Get
        Set(value As TeamQGridValue)
            If value Is Nothing Then
                If Not IsDBNull(_dataRow("DisplayTag")) Then
                    _dataRow("DisplayTag") = DBNull.Value
                    OnPropertyChanged("DisplayTag")
                End If
            Else
                ' Compares the serialized text with the stored value, so assigning an equal object
                ' raises nothing. A DBNull column never equals the text, so the first assignment
                ' always writes.
                If Not _dataRow("DisplayTag").Equals(value.ToXml(False)) Then
                    _dataRow("DisplayTag") = value.ToXml(False)
                    OnPropertyChanged("DisplayTag")
                End If
            End If
        End Set
    End Property

    Public Property DisplayValue As String
        Get
            Return _getStringProperty("DisplayValue")
        End Get
        Set(value As String)
            _setStringProperty("DisplayValue", value)
        End Set
    End Property

    Public Property LinkArguments As String
        Get
            Return _getStringProperty("LinkArguments")
        End Get
        Set(value As String)
            _setStringProperty("LinkArguments", value)
        End Set
    End Property

    Public Property LinkFileName As String
        Get
            Return _getStringProperty("LinkFileName")
        End Get
        Set(value As String)
            _setStringProperty("LinkFileName", value)
        End Set
    End Property

    Public Property LinkName As String
        Get
            Return _getStringProperty("LinkName")
        End Get
        Set(value As String)
            _setStringProperty("LinkName", value)
        End Set
    End Property

    Public Property LinkString As String
        Get
            Dim linkFileName = _getStringProperty("LinkFileName")
            Dim linkArguments = _getStringProperty("LinkArguments")
            Dim linkName = _getStringProperty("LinkName")

            'FileName|DisplayName|Arguments
            Dim result As New System.Text.StringBuilder(linkFileName)
            ' Example: file run.exe, name Run and arguments /x give run.exe|Run|/x. With no name
            ' they give run.exe||/x, so the arguments still land in the third part.
            If linkName.Length > 0 _
            Then result.AppendFormat("{0}{1}", LINK_PART_DELIM, linkName)

            If linkArguments.Length > 0 Then
                If linkName.Length > 0 Then
                    result.AppendFormat("{0}{1}", LINK_PART_DELIM, linkArguments)
                Else
                    'No linkName so show link arguments with ||
                    result.AppendFormat("{0}{1}{2}", LINK_PART_DELIM, LINK_PART_DELIM, linkArguments)
                End If
            End If
            Return result.ToString
        End Get
        Set(value As String)
            ' Nothing clears all three parts, each becoming DBNull.
            If value Is Nothing Then
                _setStringProperty("LinkFileName", String.Empty)
                _setStringProperty("LinkArguments", String.Empty)
                _setStringProperty("LinkName", String.Empty)
            Else
                ' Split keeps empty parts, so run.exe||/x yields three parts, and LinkName is set
                ' to "" and stored as DBNull.
                Dim linkValues() As String = value.Split(LINK_PART_DELIM)

                ' Parts absent from the string keep their old values. A two-part value leaves
                ' LinkArguments as it was. A one-part value, or one with more than three parts,
                ' sets only LinkFileName, from the first part.
                If linkValues.Length = 3 Then
                    'Filename, DisplayName, LinkArguments
                    _setStringProperty("LinkFileName", linkValues(0))
                    _setStringProperty("LinkName", linkValues(1))
                    _setStringProperty("LinkArguments", linkValues(2))
                ElseIf linkValues.Length = 2 Then
                    'Filename, DisplayName
                    _setStringProperty("LinkFileName", linkValues(0))
                    _setStringProperty("LinkName", linkValues(1))
                Else
                    'Just filename
                    _setStringProperty("LinkFileName", linkValues(0))
                End If
            End If
            ' Raised on every set, after any per-column notifications, whether or not any column
            ' changed.
            OnPropertyChanged("LinkString")
        End Set
    End Property

    Public Property Priority As Integer
        Get
            Return _getIntegerProperty("Priority")
        End Get
        Set(value As Integer)
            _setIntegerProperty("Priority", value)
        End Set
    End Property

    ''' <summary>
    ''' Forwards to the binding source; it does nothing before the first _initialize.
    ''' </summary>
    Public Sub CancelEdit()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If _bindingSource IsNot Nothing Then
            _bindingSource.CancelEdit()
        End If
    End Sub

    ''' <summary>
    ''' Marks the row deleted in its table and detaches it, so later reads return defaults until
    ''' GUID is set again.
    ''' </summary>
    Public Sub Delete()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If _dataRow IsNot Nothing Then
            _dataRow.Delete()
        End If
        _dataRow = Nothing
    End Sub

    Public Sub EndEdit()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If _bindingSource IsNot Nothing Then
            _bindingSource.EndEdit()
        End If
    End Sub

    ''' <summary>
    ''' Returns False when no row is bound, instead of throwing.
    ''' </summary>
    Public Function HasVersion(version As DataRowVersion) As Boolean
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Return (_dataRow IsNot Nothing) AndAlso (_dataRow.Row.HasVersion(version))
    End Function

    Public Sub ResetBindings()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If _bindingSource IsNot Nothing Then
            _bindingSource.ResetBindings(False)
        End If
    End Sub

    Public Sub ResetCurrentItem()
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If _bindingSource IsNot Nothing Then
            _bindingSource.ResetCurrentItem()
        End If
    End Sub

    ''' <summary>
    ''' Filters the view to rows with this GUID. An empty GUID with no match leaves no row bound;
    ''' any other unmatched GUID adds a new row, which becomes the bound one.
    ''' </summary>
    Private Sub _initialize(MenuItemGuid As Guid)
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name & " MenuItemGuid = '" & MenuItemGuid.ToString & "'")
        If _bindingSource Is Nothing Then
            _bindingSource = New BindingSource()
            _bindingSource.DataSource = New DataView(_parent.MenuSelectionItemsDataTable)
        Else
            _bindingSource.ResetBindings(False)
        End If

        _bindingSource.Filter = "GUID = '" & MenuItemGuid.ToString() & "'"
        If _bindingSource.Count = 0 Then
            If MenuItemGuid.Equals(System.Guid.Empty) Then
                _dataRow = Nothing
            Else
                ' Rows.Add with a one-element array fills only the table's first column, so the
                ' filter finds this row only if that column is GUID.
                CType(_bindingSource.DataSource, DataView).Table.Rows.Add(New Object() {MenuItemGuid})
                _dataRow = _bindingSource.Current
            End If

        Else
            _dataRow = _bindingSource.Current
        End If

        ' Every property is announced so bound controls re-read all values from the new row. This
        ' happens even when re-pointing to the same GUID.
        OnPropertyChanged("GUID")
        OnPropertyChanged("InputGuid")
        OnPropertyChanged("KeyItem")
        OnPropertyChanged("KeyName")
        OnPropertyChanged("ActionType")
        OnPropertyChanged("ActionGuid")
        OnPropertyChanged("ActionParameter")
        OnPropertyChanged("Phrase")
        OnPropertyChanged("PhraseName")
        OnPropertyChanged("Description")
        OnPropertyChanged("DisplayTag")
        OnPropertyChanged("DisplayValue")
        OnPropertyChanged("LinkArguments")
        OnPropertyChanged("LinkFileName")
        OnPropertyChanged("LinkName")
        OnPropertyChanged("LinkString")
        OnPropertyChanged("Priority")
    End Sub

    Private Sub _bindingSource_AddingNew(sender As Object, e As System.ComponentModel.AddingNewEventArgs) Handles _bindingSource.AddingNew
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub _bindingSource_BindingComplete(sender As Object, e As System.Windows.Forms.BindingCompleteEventArgs) Handles _bindingSource.BindingComplete
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub _bindingSource_CurrentChanged(sender As Object, e As System.EventArgs) Handles _bindingSource.CurrentChanged
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub _bindingSource_CurrentItemChanged(sender As Object, e As System.EventArgs) Handles _bindingSource.CurrentItemChanged
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub _bindingSource_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs) Handles _bindingSource.ListChanged
        _traceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name, e.ListChangedType.ToString)
    End Sub

    ''' <summary>
    ''' DBNull and an unbound row are already screened out by _propertyValueExists. The cast expects
    ''' the column to hold a Guid.
    ''' </summary>
    Private Function _getGuidProperty(propertyName As String) As Guid
        If _propertyValueExists(propertyName) Then
            Dim propertyValue As Object = _dataRow.Item(propertyName)
            If propertyValue Is Nothing Then
                Return Nothing
            End If

            Return DirectCast(propertyValue, Guid)
        Else
            Return Nothing
        End If
    End Function

    Private Function _getIntegerProperty(propertyName As String) As Integer
        If _propertyValueExists(propertyName) Then
            Return CType(_dataRow.Item(propertyName), Integer)
        Else
            Return 0
        End If
    End Function

    Private Function _getStringProperty(propertyName As String) As String
        If _propertyValueExists(propertyName) Then
            Return CType(_dataRow.Item(propertyName), String)
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' True only when a row is bound, has a Current version and holds a non-DBNull value in the
    ''' column. A deleted row has no Current version, so the three typed getters return defaults
    ''' instead of reading it.
    ''' </summary>
    Private Function _propertyValueExists(propertyName As Object) As Boolean
        If Not _dataRow Is Nothing Then
            If _dataRow.Row.HasVersion(DataRowVersion.Current) Then
                If Not IsDBNull(_dataRow.Item(propertyName)) Then
                    Return True
                End If
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' Guid.Empty is stored as DBNull, matching the getter's Guid.Empty for DBNull. A change is
    ''' raised only when the stored value differs.
    ''' </summary>
    Private Sub _setGuidProperty(propertyName As String, value As Guid)
        If value.Equals(Guid.Empty) Then
            If Not IsDBNull(_dataRow.Item(propertyName)) Then
                _dataRow.Item(propertyName) = DBNull.Value
                OnPropertyChanged(propertyName)
            End If
        Else
            If Not _dataRow.Item(propertyName).Equals(value) Then
                _dataRow.Item(propertyName) = value
                OnPropertyChanged(propertyName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Integers have no null mapping: 0 is stored as 0. A DBNull column never equals the value, so
    ''' the first write always raises a change.
    ''' </summary>
    Private Sub _setIntegerProperty(propertyName As String, value As Integer)
        If Not _dataRow.Item(propertyName).Equals(value) Then
            _dataRow.Item(propertyName) = value
            OnPropertyChanged(propertyName)
        End If
    End Sub

    ''' <summary>
    ''' Nothing and "" are both stored as DBNull; any other value is written only when it differs
    ''' from the stored one.
    ''' </summary>
    Private Sub _setStringProperty(propertyName As String, value As String)
        If String.IsNullOrEmpty(value) Then
            If Not IsDBNull(_dataRow.Item(propertyName)) Then
                _dataRow.Item(propertyName) = DBNull.Value
                OnPropertyChanged(propertyName)
            End If

        Else
            If Not _dataRow.Item(propertyName).Equals(value) Then
                _dataRow.Item(propertyName) = value
                OnPropertyChanged(propertyName)
            End If
        End If
    End Sub

#Region "Trace Functions"

    Private Sub _traceDebug(methodName As String)
    End Sub

    Private Sub _traceDebug(methodName As String, traceMessage As String)
    End Sub

#End Region

    ''' <summary>
    ''' No row is bound until GUID is set, and the typed getters return defaults in the meantime.
    ''' </summary>
    Public Sub New(ByRef parent As Object)
        _parent = parent
    End Sub

    ''' <summary>
    ''' Binds at once to the row for this GUID, adding it if needed, as setting GUID would.
    ''' </summary>
    Public Sub New(ByRef parent As Object, MenuItemGuid As Guid)
        _parent = parent
        _initialize(MenuItemGuid)
    End Sub

End Class
