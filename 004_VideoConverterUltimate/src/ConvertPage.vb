' Hosts a vertical list of ConvertItem rows, one per added file path, and keeps the rows' order,
' placement, width, names and selection in step. AddItem builds and wires a row, and each row's
' delete and move events come back through DeleteItem and MoveItems. Those edit _items and then
' call SortItems, which re-derives every row's position from its list index. Any change to the
' child controls, and any resize, reruns the width pass so rows stay 10 pixels narrower than the
' page. _items is created only in the Load handler, so adding, clearing and selecting expect the
' control to have loaded first.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports PublicUntility
Imports Res = ResourcesDLL.Resources
Imports ResourcesDLL

Partial Public Class ConvertPage
    Inherits UserControl

    ''' <summary>
    ''' Raised by the SelectedItem setter on every assignment, including assigning Nothing or the
    ''' same row again.
    ''' </summary>
    <Browsable(True)>
    <Description("控件选择项发生改变时")>
    Public Event SelectedItemChanged As EventHandler  '选中项改变时出发


    Private _scrollWidth As Int32    '滚动后的宽度
    Private _elementLineSpacing As Int32 = 10  '行距
    Private _elementColumnSpancing As Int32 = 10   '列距

    ''' <summary>
    ''' Stays Nothing until ConvertPage_Load runs; only _itemsCount and _itemsHeight check for that.
    ''' </summary>
    Private _items As List(Of ConvertItem)   '可添加convertItem的集合
    Private _selectedItem As ConvertItem     '当前选中的元素

    Private _itemsWidth_scrollVisible As Int32
    Private _itemsWidth_scrollHide As Int32


    Private _controlItems As List(Of Control)  '控件集合

    Private _isClear As Boolean  '清除后置否
    ''' <summary>
    ''' When False, AddItem hides the meta button on each new row; when True, every selection change
    ''' shows it on all rows.
    ''' </summary>
    Public Property isShowMetaBtn As Boolean = True

#Region "缩放相关"
    Private ReadOnly Property _itemsCount() As Int32
        Get
            Return If(_items Is Nothing, 0, _items.Count)
        End Get
    End Property

    ''' <summary>
    ''' Assumes all rows share the first row's height, e.g. 3 rows of 60 with spacing 10 give
    ''' 70*3-10 = 200, with no trailing gap.
    ''' </summary>
    Private ReadOnly Property _itemsHeight() As Int32
        Get
            Dim result As Int32 = 0
            If _items IsNot Nothing Then
                If _items.Count > 0 Then
                    result = (_items(0).Height + _elementLineSpacing) * _items.Count - _elementLineSpacing
                End If
            End If
            Return result
        End Get
    End Property

    Public Property ElementColumnSpancing() As Int32
        Get
            Return _elementColumnSpancing
        End Get
        Set(value As Int32)
            _elementColumnSpancing = value
        End Set
    End Property

    Public Property ElementLineSpacing() As Int32
        Get
            Return _elementLineSpacing
        End Get
        Set(value As Int32)
            _elementLineSpacing = value
            ' Reruns only the width pass; row positions take the new spacing on the next
            ' SortItems.
            ConvertPage_ControlRemoved(Nothing, Nothing)
        End Set
    End Property

    <Browsable(False)>
    <Bindable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <Description("当前所有listItem的集合")>
    Public ReadOnly Property ItemsList As List(Of ConvertItem)
        Get
            Return _items
        End Get
    End Property

    Public Property SelectedItem As ConvertItem
        Get
            Return _selectedItem
        End Get
        Set(value As ConvertItem)
            _selectedItem = value
            RaiseEvent SelectedItemChanged(Me, EventArgs.Empty)
        End Set
    End Property
#End Region

    Public Sub New()
        InitializeComponent()
        _isClear = True

    End Sub

#Region "Add_Change_Scale_Delete_Method"
    '添加新vedio信息
    Public Sub AddItem(ByVal filePath As String)
        Dim pli = New ConvertItem()
        pli.FilePath = filePath
        pli.Width = Me.Width - 10
        pli.Text = SetItemName(PublicAPI.GetFileName(filePath))
        ' The new row goes below the existing ones: with 2 rows of height 60 and spacing 10 it
        ' lands at y = 2*70 = 140, matching what SortItems would compute.
        pli.Location = New Point(_scrollWidth, _itemsCount * (pli.Height + _elementLineSpacing))
        _items.Add(pli)
        AddHandler pli.Click, AddressOf listItem_Click
        AddHandler pli.DeleteItem, AddressOf listItem_DeleteItem
        AddHandler pli.MoveDownItem, AddressOf listItem_MoveDownItem
        AddHandler pli.MoveUpItem, AddressOf listItem_MoveUpItem
        ' Adding the control raises ControlAdded, which reruns the width pass over all rows.
        Controls.Add(pli)
        If Not isShowMetaBtn Then
            pli.isShowMetaBtn = False
        End If
    End Sub

    ''' <summary>
    ''' Every entry follows the page's width, as AddItem sets it.
    ''' </summary>
    Private Sub ChangeWidth(ByVal contrls As List(Of Control))
        For Each pli In Controls.OfType(Of ConvertItem)()
            pli.Width = Me.Width - 10
        Next
    End Sub

    Public Sub ClearItems()
        ' Each row is disposed before Controls.Clear, and assigning Nothing below raises
        ' SelectedItemChanged.
        For Each item In _items
            RemoveHandler item.Click, AddressOf listItem_Click
            item.Dispose()
        Next
        Controls.Clear()
        _items.Clear()
        SelectedItem = Nothing
        _isClear = True
    End Sub
    Public Sub ClearSubItemsByItem(pli As ConvertItem)
        For Each item In _items
            ' Only runs when pli has a previous operation; rows for the same file whose output
            ' differs from that operation's output lose their sub-items, and this can include pli
            ' itself.
            If pli.OldOperation IsNot Nothing AndAlso (item.FilePath = pli.FilePath AndAlso Not pli.OldOperation.OutputFile = item.OutputFile) Then
                item.ClearSubItems()
            End If
        Next
    End Sub
    '删除指定vedio信息
    Public Sub DeleteItem(pli As ConvertItem)
        If _items.Any Then

            ' Removing the row from the list before SortItems closes the gap it leaves; the rows
            ' after it move up one slot.
            _items.Remove(pli)
            '从屏幕上移除
            RemoveHandler pli.Click, AddressOf listItem_Click
            RemoveHandler pli.DeleteItem, AddressOf listItem_DeleteItem
            RemoveHandler pli.MoveDownItem, AddressOf listItem_MoveDownItem
            RemoveHandler pli.MoveUpItem, AddressOf listItem_MoveUpItem
            Controls.Remove(pli)
            SortItems()
            ' This is a reference comparison, so only the exact removed instance triggers a
            ' reselect, which falls on the first remaining entry, or on none when none is left.
            If _selectedItem IsNot Nothing AndAlso _selectedItem Is pli Then
                '当删除的项是当前选中的项，重新选择
                If _items.Any() Then
                    ShowSelectedItem(_items.First)
                Else
                    SelectedItem = Nothing
                End If
            End If
        End If
    End Sub

    '单击每一个元素动作
    Public Sub listItem_Click(sender As Object, e As EventArgs)
        Dim pli As ConvertItem
        pli = TryCast(sender, ConvertItem)
        If pli IsNot Nothing Then
            ' The setter raises SelectedItemChanged before the highlight loop runs.
            SelectedItem = pli
            For Each item As ConvertItem In _items
                If item IsNot Me._selectedItem Then
                    item.Select(False)
                Else
                    item.Select()
                End If
            Next
        End If
    End Sub
    '删除动作
    Private Sub listItem_DeleteItem(sender As Object, e As EventArgs)
        Dim pli = TryCast(sender, ConvertItem)
        DeleteItem(pli)
    End Sub

    Private Sub listItem_MoveDownItem(sender As Object, e As EventArgs)
        MoveItems(1, TryCast(sender, ConvertItem))
    End Sub

    Private Sub listItem_MoveUpItem(sender As Object, e As EventArgs)
        MoveItems(-1, TryCast(sender, ConvertItem))
    End Sub

    Private Sub MoveItems(offset As Int32, pli As ConvertItem)
        If _items.Any() Then
            ' Example: with rows A,B,C, moving B up takes index 1 to 0, giving B,A,C, and
            ' SortItems then swaps their positions on screen.
            Dim sourceIndex = _items.IndexOf(pli)
            Dim destIndex As Int32 = sourceIndex + offset
            ' offset is +1 or -1. A move past either end (first up, last down) is ignored.
            If 0 <= destIndex AndAlso destIndex < _items.Count Then
                pli = _items(sourceIndex)
                _items.RemoveAt(sourceIndex)
                _items.Insert(destIndex, pli)
                SortItems()
            End If
        End If
    End Sub

#End Region


#Region "Page_Event"
    Private Sub ConvertPage_ControlAdded(sender As Object, e As ControlEventArgs) Handles Me.ControlAdded
        ChangeWidth(_controlItems)
    End Sub

    Private Sub ConvertPage_ControlRemoved(sender As Object, e As ControlEventArgs) Handles Me.ControlRemoved
        ChangeWidth(_controlItems)
    End Sub

    Private Sub ConvertPage_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Created here rather than in the constructor, so rows cannot be added before the control
        ' loads.
        _items = New List(Of ConvertItem)
        ' A snapshot of the ConvertItem children at load; ClearItems and listItem_Click walk
        ' _items, which also holds the rows added later.
        _controlItems = (From c As Control In Controls.OfType(Of Control).ToList() Where TypeOf c Is ConvertItem).ToList
        ConvertPage_ControlAdded(sender, Nothing)
    End Sub

    Private Sub ConvertPage_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ChangeWidth(_controlItems)

    End Sub

    Private Sub ConvertPage_SelectedItemChanged(sender As Object, e As EventArgs) Handles Me.SelectedItemChanged
        ' Only turns the button on; when the flag is False the rows keep what AddItem set.
        If Me.isShowMetaBtn Then
            For Each pli In _items
                pli.isShowMetaBtn = True
            Next
        End If
    End Sub
#End Region

    '根据选中项取元素名，同ItemName
    Public Function SetItemName(ByVal name As String, Optional pli As ConvertItem = Nothing) As String
        ' pli is excluded so renaming a row does not clash with its own text. If "a.mp4" exists,
        ' "a.mp4" becomes "a.mp4(2)"; if that also exists, the recursion yields "a.mp4(2)(2)".
        Dim count As Int32 = (From p In _items Where p IsNot pli AndAlso p.Text = name).Count()
        If (count > 0) Then
            Return SetItemName(String.Format("{0}({1})", name, count + 1), pli)
        Else
            Return name
        End If


    End Function

    Public Sub ShowSelectedItem(item As ConvertItem)
        SelectedItem = item
        For Each pli In _items
            ' Highlights the given row and unhighlights the rest; passing Nothing clears every
            ' highlight.
            pli.Select(pli Is item)
        Next

    End Sub

    Public Sub SortItems(Optional control As Control = Nothing)
        Dim index As Int32 = 0
        For Each pli In _items
            ' Position comes from list order alone, e.g. height 60 and spacing 10 place rows at 0,
            ' 70, 140.
            pli.Location = New Point(_scrollWidth, index * (pli.Height + _elementLineSpacing))
            index += 1
        Next
    End Sub

    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        MyBase.OnPaintBackground(e)
    End Sub

End Class
