' Shows groups of clinical pathway items as a wrapping grid of CPItem controls inside
' pnlContainer, and collects what the user checked or left unchecked. BindItemGroupList builds one
' CPItem per group instance, or per group when there are no instances, copies the pad's display
' settings into each, and lays them out in rows. When an item expands or collapses, the rows are
' laid out again from the current controls. Item mouse and check events are raised again by the
' pad. The selection properties scan pnlContainer on each read. Every control in pnlContainer must
' be a CPItem, because each of these loops casts without checking.
Imports IHDWSAccess.IHDExtended
Imports IHDWSAccess.IHDExtended.IHDClinicalPathway

Namespace ClinicalPathWay
Public Class CPItemPad

#Region "事件定义"
    ''' <summary>
    ''' Raised for mouse-downs on the pad itself and on any bound item; sender is whichever control
    ''' received the click.
    ''' </summary>
    Public Event ItemMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
    ''' <summary>
    ''' Carries the arguments of a child item's ItemCheckedChanged unchanged, so the group and group
    ''' instance identify which item changed.
    ''' </summary>
    Public Event ItemCheckedChanged(ByVal sender As CPItemCheckBox, ByVal clsCheckedItems As UnitItemList, ByVal clsUnCheckedItems As UnitItemList, ByVal clsCheckedItemIns As UnitItemInstanceList, ByVal clsUnCheckedItemIns As UnitItemInstanceList, ByVal clsItemGroup As UnitItemGroup, ByVal clsItemGroupIns As UnitItemGroupInstance)
#End Region

#Region "私有变量定义"
    ''' <summary>
    ''' Default settings copied into each new CPItem by BindItemGroupList. _StaticForeColor starts
    ''' as Nothing, which for the Color structure is its default, empty value.
    ''' </summary>
    Private _bAnimateMouseHover As Boolean = False
    Private _bShowItemPadOnly As Boolean = False
    Private _bMultiSelect As Boolean = True
    Private _StaticForeColor As Color = Nothing
    Private _bExpanded As Boolean = True
    ''' <summary>
    ''' Passed to each item as nMaxWidth; 270 unless changed before the bind.
    ''' </summary>
    Private _nItemMaxWidth As Integer = 270

    ''' <summary>
    ''' When this list has entries, BindItemGroupList builds items from it and ignores
    ''' _clsItemGroupList entirely.
    ''' </summary>
    Private _clsItemGroupInsList As New UnitItemGroupInstanceList
    Private _clsItemGroupList As New UnitItemGroupList

    Private _bReadOnly As Boolean = False

#End Region

#Region "方法"
    ''' <summary>
    ''' Row layout: the first item sits at (7,5), items are spaced 10 apart horizontally and rows 5
    ''' apart vertically, and an item wraps when its right edge passes the panel width. Example with
    ''' panel width 300 and items 120x40 and 150x60: the first item goes to (7,5) and the next X is
    ''' 137. Since 137+150=287 fits, the second item goes to (137,5) and the row height becomes 60.
    ''' A third item 100 wide gives 137+150+10+100=397&gt;300, so it wraps to (7,70). With only two
    ''' items the pad height is 5+60+5+3=73.
    ''' </summary>
    Public Sub BindItemGroupList()
        Dim clsCPItemList As New List(Of CPItem)
        Dim nControllerTopDistance As Integer = 0
        Dim pntOrgin As New Point(7, 5)
        Dim pntFirst As New Point(7, 5)
        Dim nSpaceAtLeft As Integer = 10
        Dim nSpaceAtTop As Integer = 5
        Dim nRowHeight As Integer = 0


        ' The items of an earlier bind are disposed, which takes them out of pnlContainer. Only
        ' when both lists are Nothing or empty does the pad then shrink to 0x0 and return.
        Do While pnlContainer.Controls.Count > 0
            pnlContainer.Controls(0).Dispose()
        Loop
        If ((_clsItemGroupList Is Nothing OrElse _clsItemGroupList.Count <= 0)) Then
            If ((_clsItemGroupInsList Is Nothing OrElse _clsItemGroupInsList.Count <= 0)) Then
                Me.Size = New Size(0, 0)
                Exit Sub
            End If
        End If

        ' The instance list is checked first, so items come from group instances whenever any
        ' exist; otherwise the plain group list is used, which is non-empty here after the early
        ' exit above.
        Dim clsCPItem As CPItem
        If (Not _clsItemGroupInsList Is Nothing AndAlso _clsItemGroupInsList.Count > 0) Then
            For i As Integer = 0 To _clsItemGroupInsList.Count - 1
                clsCPItem = New CPItem

                AddHandler clsCPItem.MouseEnter, AddressOf clsItem_MouseEnter
                AddHandler clsCPItem.MouseDown, AddressOf clsItem_MouseDown
                AddHandler clsCPItem.ItemCheckedChanged, AddressOf clsItem_CheckedChanged
                AddHandler clsCPItem.ItemExpanded, AddressOf clsItem_ItemExpanded

                ' These settings, and bExpanded after the item is bound, are copied once per bind.
                ' Later changes to the pad's properties, other than bExpanded, reach items only on
                ' the next BindItemGroupList.
                clsCPItem.Location = pntFirst

                clsCPItem.bReadOnly = _bReadOnly
                clsCPItem.bMultiSelect = _bMultiSelect
                clsCPItem.bAnimateMouseHover = _bAnimateMouseHover
                clsCPItem.StaticForeColor = _StaticForeColor
                clsCPItem.nMaxWidth = _nItemMaxWidth
                clsCPItem.bShowGroupInfo = True

                ' The wrap test below reads Width and Height after BindDataSource and bExpanded, so
                ' it uses the item's size as bound and expanded or collapsed.
                clsCPItem.BindDataSource(Nothing, _clsItemGroupInsList.Item(i))
                clsCPItem.bExpanded = _bExpanded

                ' An item wider than the panel also wraps when it starts a row. As the first item,
                ' with nRowHeight 0, it moves from (7,5) to (7,10).
                If (clsCPItem.Location.X + clsCPItem.Width > pnlContainer.Width) Then
                    pntFirst = New Point(pntOrgin.X, pntFirst.Y + nRowHeight + nSpaceAtTop)
                    clsCPItem.Location = pntFirst
                    nRowHeight = 0
                End If

                If (clsCPItem.Height > nRowHeight) Then nRowHeight = clsCPItem.Height

                clsCPItemList.Add(clsCPItem)

                ' Recomputed on every item, so after the loop it holds the bottom of the last row
                ' plus the vertical gap.
                nControllerTopDistance = pntFirst.Y + nRowHeight + nSpaceAtTop

                pntFirst = New Point(pntFirst.X + clsCPItem.Width + nSpaceAtLeft, pntFirst.Y)
            Next
        Else
            ' Same steps as the instance branch, but the item is bound with the group and no
            ' instance. Its group-instance fields are then whatever CPItem leaves them as, which
            ' the instance-based properties below read.
            Dim clsItem As CPItem
            For i As Integer = 0 To _clsItemGroupList.Count - 1
                clsItem = New CPItem

                AddHandler clsItem.MouseEnter, AddressOf clsItem_MouseEnter
                AddHandler clsItem.MouseDown, AddressOf clsItem_MouseDown
                AddHandler clsItem.ItemCheckedChanged, AddressOf clsItem_CheckedChanged
                AddHandler clsItem.ItemExpanded, AddressOf clsItem_ItemExpanded

                clsItem.Location = pntFirst

                clsItem.bReadOnly = _bReadOnly
                clsItem.bMultiSelect = _bMultiSelect
                clsItem.bAnimateMouseHover = _bAnimateMouseHover
                clsItem.StaticForeColor = _StaticForeColor
                clsItem.nMaxWidth = _nItemMaxWidth
                clsItem.bShowGroupInfo = True

                clsItem.BindDataSource(_clsItemGroupList.Item(i), Nothing)
                clsItem.bExpanded = _bExpanded

                If (clsItem.Location.X + clsItem.Width > pnlContainer.Width) Then
                    pntFirst = New Point(pntOrgin.X, pntFirst.Y + nRowHeight + nSpaceAtTop)
                    clsItem.Location = pntFirst
                    nRowHeight = 0
                End If

                If (clsItem.Height > nRowHeight) Then nRowHeight = clsItem.Height

                clsCPItemList.Add(clsItem)

                nControllerTopDistance = pntFirst.Y + nRowHeight + nSpaceAtTop

                pntFirst = New Point(pntFirst.X + clsItem.Width + nSpaceAtLeft, pntFirst.Y)
            Next
        End If


        ' Items are added in one batch after layout, so pnlContainer's control order matches the
        ' bind order; clsItem_ItemExpanded relies on that order to rebuild the same rows.
        pnlContainer.Controls.AddRange(clsCPItemList.ToArray())

        ' Only the height changes; the width stays as the container sized it, and the wrap test
        ' depends on that width.
        Me.Size = New Size(Me.Width, nControllerTopDistance + 3)

    End Sub

#End Region

#Region "事件处理"

    ''' <summary>
    ''' Wired both by Handles for the pad's own MouseDown and by AddHandler for each item's
    ''' MouseDown.
    ''' </summary>
    Private Sub clsItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        RaiseEvent ItemMouseDown(sender, e)
    End Sub

    Private Sub clsItem_CheckedChanged(ByVal sender As CPItemCheckBox, ByVal clsCheckedItems As UnitItemList, ByVal clsUnCheckedItems As UnitItemList, ByVal clsCheckedItemIns As UnitItemInstanceList, ByVal clsUnCheckedItemIns As UnitItemInstanceList, ByVal clsItemGroup As UnitItemGroup, ByVal clsItemGroupIns As UnitItemGroupInstance)
        RaiseEvent ItemCheckedChanged(sender, clsCheckedItems, clsUnCheckedItems, clsCheckedItemIns, clsUnCheckedItemIns, clsItemGroup, clsItemGroupIns)
    End Sub

    ''' <summary>
    ''' Repeats BindItemGroupList's row layout over the existing items using their current sizes, so
    ''' the rows and the pad height adjust after one item changes size. The bExpanded argument is
    ''' not used; every item is simply re-measured.
    ''' </summary>
    Private Sub clsItem_ItemExpanded(ByVal bExpanded As Boolean)
        Dim nControllerTopDistance As Integer = 0
        Dim pntOrgin As New Point(7, 5)
        Dim pntFirst As New Point(7, 5)
        Dim nSpaceAtLeft As Integer = 10
        Dim nSpaceAtTop As Integer = 5
        Dim nRowHeight As Integer = 0

        Dim clsItem As CPItem
        For Each control As Control In pnlContainer.Controls
            ' Implicit narrowing cast from Control; it fails if anything other than a CPItem is in
            ' the panel.
            clsItem = control
            clsItem.Location = pntFirst

            If (clsItem.Location.X + clsItem.Width > pnlContainer.Width) Then
                pntFirst = New Point(pntOrgin.X, pntFirst.Y + nRowHeight + nSpaceAtTop)
                clsItem.Location = pntFirst
                nRowHeight = 0
            End If

            If (clsItem.Height > nRowHeight) Then nRowHeight = clsItem.Height

            nControllerTopDistance = pntFirst.Y + nRowHeight + nSpaceAtTop

            pntFirst = New Point(pntFirst.X + clsItem.Width + nSpaceAtLeft, pntFirst.Y)
        Next

        ' Same height rule as BindItemGroupList: bottom of the last row, plus the 5-pixel gap and
        ' 3 more.
        Me.Size = New Size(Me.Width, nControllerTopDistance + 3)
    End Sub


#End Region

#Region "属性"
    <ComponentModel.Description("鼠标悬停动画效果")> _
    Public Property bAnimateMouseHover() As Boolean
        Get
            Return _bAnimateMouseHover
        End Get
        Set(ByVal value As Boolean)
            _bAnimateMouseHover = value
        End Set
    End Property

    <ComponentModel.Description("只显示项目列表")> _
    Public Property bShowItemPadOnly() As Boolean
        Get
            Return _bShowItemPadOnly
        End Get
        Set(ByVal value As Boolean)
            _bShowItemPadOnly = value
            ' Hides or shows every direct child of the pad except pnlContainer, such as the title
            ' label read by strTitle. Setting it back to False makes them all visible, whatever
            ' their earlier visibility.
            For Each control As Control In Me.Controls
                If (Not control.Equals(pnlContainer)) Then control.Visible = Not value
            Next
        End Set
    End Property

    <ComponentModel.Description("多选模式")> _
    Public Property bMultiSelect() As Boolean
        Get
            Return _bMultiSelect
        End Get
        Set(ByVal value As Boolean)
            _bMultiSelect = value
        End Set
    End Property

    <ComponentModel.Description("强制字体颜色")> _
    Public Property StaticForeColor() As Color
        Get
            Return _StaticForeColor
        End Get
        Set(ByVal value As Color)
            _StaticForeColor = value
        End Set
    End Property

    <ComponentModel.Description("展开模式")> _
    Public Property bExpanded() As Boolean
        Get
            Return _bExpanded
        End Get
        Set(ByVal value As Boolean)
            _bExpanded = value
            ' Applies to items already bound; the value is also stored so later binds use it.
            For Each control As Control In pnlContainer.Controls
                ' Pushes the state to items that already exist; BindItemGroupList gives it to items
                ' created later.
                DirectCast(control, CPItem).bExpanded = value
            Next
        End Set
    End Property

    <ComponentModel.Description("项目最大宽度")> _
    Public Property nItemMaxWidth() As Integer
        Get
            Return _nItemMaxWidth
        End Get
        Set(ByVal value As Integer)
            _nItemMaxWidth = value
        End Set
    End Property

    Public Property clsItemGroupInsList() As UnitItemGroupInstanceList
        Get
            Return _clsItemGroupInsList
        End Get
        Set(ByVal value As UnitItemGroupInstanceList)
            _clsItemGroupInsList = value
        End Set
    End Property

    Public Property clsItemGroupList() As UnitItemGroupList
        Get
            Return _clsItemGroupList
        End Get
        Set(ByVal value As UnitItemGroupList)
            _clsItemGroupList = value
        End Set
    End Property

    Public Property strTitle() As String
        Get
            Return lblItemType.Text
        End Get
        Set(ByVal value As String)
            lblItemType.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Copied into items only at bind time, yet the aggregate properties below test each item's own
    ''' bReadOnly, so a change made after binding has no effect on them until the next
    ''' BindItemGroupList.
    ''' </summary>
    Public Property bReadOnly() As Boolean
        Get
            Return _bReadOnly
        End Get
        Set(ByVal value As Boolean)
            _bReadOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only: forwards the value to every bound item, read-only ones included, with no stored
    ''' pad-level state.
    ''' </summary>
    Public WriteOnly Property bSelectAll() As Boolean
        Set(ByVal value As Boolean)
            Dim clsCPItem As CPItem
            For Each control As Control In pnlContainer.Controls
                clsCPItem = control
                clsCPItem.bSelectAll = value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Returns new UnitItemGroup objects, one per editable item with at least one checked item,
    ''' carrying that item's group id, name and type and only its checked items. Read-only items are
    ''' skipped. With nothing checked, an empty list is returned rather than Nothing.
    ''' </summary>
    Public ReadOnly Property clsCheckedItemGroupList() As UnitItemGroupList
        Get
            Dim clsItemGroupList As New UnitItemGroupList
            Dim clsCPItem As CPItem
            Dim clsItemGroup As UnitItemGroup

            For Each control As Control In pnlContainer.Controls
                clsCPItem = control
                If (clsCPItem.bReadOnly) Then Continue For
                If (clsCPItem.clsCheckedItems.Count > 0) Then
                    clsItemGroup = New UnitItemGroup
                    clsItemGroup.id = clsCPItem.clsItemGroup.id
                    clsItemGroup.name = clsCPItem.clsItemGroup.name
                    clsItemGroup.type = clsCPItem.clsItemGroup.type
                    clsItemGroup.unitItems = clsCPItem.clsCheckedItems.ToArray()

                    clsItemGroupList.Add(clsItemGroup)
                End If
            Next

            Return clsItemGroupList
        End Get
    End Property

    ''' <summary>
    ''' Instance counterpart of clsCheckedItemGroupList: one new group instance per editable item
    ''' with checked instances, with defaultReasons assigned from the item's bound group instance.
    ''' </summary>
    Public ReadOnly Property clsCheckedItemGroupInsList() As UnitItemGroupInstanceList
        Get
            Dim clsItemGroupInsList As New UnitItemGroupInstanceList
            Dim clsCPItem As CPItem
            Dim clsItemGroupIns As UnitItemGroupInstance

            For Each control As Control In pnlContainer.Controls
                clsCPItem = control
                If (clsCPItem.bReadOnly) Then Continue For
                If (clsCPItem.clsCheckedItemIns.Count > 0) Then
                    clsItemGroupIns = New UnitItemGroupInstance
                    clsItemGroupIns.id = clsCPItem.clsItemGroupIns.id
                    clsItemGroupIns.name = clsCPItem.clsItemGroupIns.name
                    clsItemGroupIns.type = clsCPItem.clsItemGroupIns.type
                    clsItemGroupIns.unitItemIns = clsCPItem.clsCheckedItemIns.ToArray()
                    clsItemGroupIns.defaultReasons = clsCPItem.clsItemGroupIns.defaultReasons

                    clsItemGroupInsList.Add(clsItemGroupIns)
                End If
            Next

            Return clsItemGroupInsList
        End Get
    End Property

    ''' <summary>
    ''' Same as clsCheckedItemGroupInsList, except that read-only items are included, so selections
    ''' shown but not editable are reported too.
    ''' </summary>
    Public ReadOnly Property clsAllCheckedItemGroupInsList() As UnitItemGroupInstanceList
        Get
            Dim clsItemGroupInsList As New UnitItemGroupInstanceList
            Dim clsCPItem As CPItem
            Dim clsItemGroupIns As UnitItemGroupInstance

            For Each control As Control In pnlContainer.Controls
                clsCPItem = control
                If (clsCPItem.clsCheckedItemIns.Count > 0) Then
                    clsItemGroupIns = New UnitItemGroupInstance
                    clsItemGroupIns.id = clsCPItem.clsItemGroupIns.id
                    clsItemGroupIns.name = clsCPItem.clsItemGroupIns.name
                    clsItemGroupIns.type = clsCPItem.clsItemGroupIns.type
                    clsItemGroupIns.unitItemIns = clsCPItem.clsCheckedItemIns.ToArray()
                    clsItemGroupIns.defaultReasons = clsCPItem.clsItemGroupIns.defaultReasons

                    clsItemGroupInsList.Add(clsItemGroupIns)
                End If
            Next

            Return clsItemGroupInsList
        End Get
    End Property

    ''' <summary>
    ''' Builds groups from unchecked instances, skipping read-only items. The flat
    ''' clsUnCheckedItemIns property, by contrast, includes them.
    ''' </summary>
    Public ReadOnly Property clsUnCheckedItemGroupInsList() As UnitItemGroupInstanceList
        Get
            Dim clsItemGroupInsList As New UnitItemGroupInstanceList
            Dim clsCPItem As CPItem
            Dim clsItemGroupIns As UnitItemGroupInstance

            For Each control As Control In pnlContainer.Controls
                clsCPItem = control
                If (clsCPItem.bReadOnly) Then Continue For
                If (clsCPItem.clsUnCheckedItemIns.Count > 0) Then
                    clsItemGroupIns = New UnitItemGroupInstance
                    clsItemGroupIns.id = clsCPItem.clsItemGroupIns.id
                    clsItemGroupIns.name = clsCPItem.clsItemGroupIns.name
                    clsItemGroupIns.type = clsCPItem.clsItemGroupIns.type
                    clsItemGroupIns.unitItemIns = clsCPItem.clsUnCheckedItemIns.ToArray()
                    clsItemGroupIns.defaultReasons = clsCPItem.clsItemGroupIns.defaultReasons

                    clsItemGroupInsList.Add(clsItemGroupIns)
                End If
            Next

            Return clsItemGroupInsList
        End Get
    End Property


    ''' <summary>
    ''' The getter flattens the checked items of editable items in panel order. The setter hands the
    ''' same list to every item, read-only ones included, and each item applies it to its own group.
    ''' </summary>
    Public Property clsCheckedItems() As UnitItemList
        Get
            Dim clsItemList As New UnitItemList
            Dim clsCPItem As CPItem

            For Each control As Control In pnlContainer.Controls
                clsCPItem = control
                If (clsCPItem.bReadOnly) Then Continue For
                clsItemList.AddRange(clsCPItem.clsCheckedItems.ToArray())
            Next

            Return clsItemList
        End Get
        Set(ByVal value As UnitItemList)
            For Each control As Control In pnlContainer.Controls
                DirectCast(control, CPItem).clsCheckedItems = value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Flattened checked instances of editable items only; the setter behaves like clsCheckedItems'
    ''' setter.
    ''' </summary>
    Public Property clsCheckedItemIns() As UnitItemInstanceList
        Get
            Dim clsItemInsList As New UnitItemInstanceList
            Dim clsCPItem As CPItem

            For Each control As Control In pnlContainer.Controls
                clsCPItem = control
                If (clsCPItem.bReadOnly) Then Continue For
                clsItemInsList.AddRange(clsCPItem.clsCheckedItemIns.ToArray())
            Next

            Return clsItemInsList
        End Get
        Set(ByVal value As UnitItemInstanceList)
            For Each control As Control In pnlContainer.Controls
                DirectCast(control, CPItem).clsCheckedItemIns = value
            Next
        End Set
    End Property


    ''' <summary>
    ''' Like clsCheckedItemIns but also reads read-only items. Its setter is identical to
    ''' clsCheckedItemIns' setter.
    ''' </summary>
    Public Property clsAllCheckedItemIns() As UnitItemInstanceList
        Get
            Dim clsItemInsList As New UnitItemInstanceList
            Dim clsCPItem As CPItem

            For Each control As Control In pnlContainer.Controls
                clsCPItem = control
                clsItemInsList.AddRange(clsCPItem.clsCheckedItemIns.ToArray())
            Next

            Return clsItemInsList
        End Get
        Set(ByVal value As UnitItemInstanceList)
            For Each control As Control In pnlContainer.Controls
                DirectCast(control, CPItem).clsCheckedItemIns = value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Unlike the checked-item getters, this does not skip read-only items.
    ''' </summary>
    Public ReadOnly Property clsUnCheckedItems() As UnitItemList
        Get
            Dim clsItemList As New UnitItemList
            Dim clsCPItem As CPItem

            For Each control As Control In pnlContainer.Controls
                clsCPItem = control
                clsItemList.AddRange(clsCPItem.clsUnCheckedItems.ToArray())
            Next

            Return clsItemList
        End Get
    End Property

    ''' <summary>
    ''' Also includes read-only items, so it can differ from the union of
    ''' clsUnCheckedItemGroupInsList.
    ''' </summary>
    Public ReadOnly Property clsUnCheckedItemIns() As UnitItemInstanceList
        Get
            Dim clsItemInsList As New UnitItemInstanceList
            Dim clsCPItem As CPItem

            For Each control As Control In pnlContainer.Controls
                clsCPItem = control
                clsItemInsList.AddRange(clsCPItem.clsUnCheckedItemIns.ToArray())
            Next

            Return clsItemInsList
        End Get
    End Property

    ''' <summary>
    ''' Clears the border of every item except the one being entered, so at most the hovered item
    ''' keeps whatever border it sets for itself.
    ''' </summary>
    Private Sub clsItem_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each control As Control In pnlContainer.Controls
            If (Not control.Equals(sender)) Then
                DirectCast(control, CPItem).BorderStyle = BorderStyle.None
            End If
        Next

    End Sub

    ''' <summary>
    ''' Entering the panel's empty space, outside every item, clears all item borders.
    ''' </summary>
    Private Sub pnlContainer_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlContainer.MouseEnter
        For Each control As Control In pnlContainer.Controls
            DirectCast(control, CPItem).BorderStyle = BorderStyle.None
        Next
    End Sub

#End Region


End Class
End Namespace
