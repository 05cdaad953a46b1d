' Builds a panel of tick boxes from one clinical-pathway item group, using either its template
' items or its instance items, with an optional expandable group header, and reports each
' selection change through ItemCheckedChanged. BindDataSource reads bShowGroupInfo, bMultiSelect,
' nMaxWidth and StaticForeColor while it measures, places and creates the boxes, so these must be
' set before it is called. After binding, every query and setter scans Controls for CPItemCheckBox
' children, so tick, lock and data state live on the boxes themselves. cbItem_CheckedChanged keeps
' the header, linked alternative items and single-choice exclusivity consistent, then raises
' ItemCheckedChanged with freshly built checked and unchecked lists. In single-choice mode, radio
' buttons cover the boxes and forward their changes to them.
Namespace ClinicalPathWay
Public Class CPItem
    ''' <summary>
    ''' Raised by cbItem_CheckedChanged after a box changes. The one exception is a header box in
    ''' alternative mode, which leaves early without raising it.
    ''' </summary>
    Public Event ItemCheckedChanged As ItemCheckedChangedEventHandler
    ''' <summary>
    ''' Raised by the bExpanded setter after a resize, with the new flag value.
    ''' </summary>
    Public Event ItemExpanded As ItemExpandedEventHandler

    ''' <summary>
    ''' Full panel size recorded at the end of BindDataSource. Expanding restores it, and collapsing
    ''' keeps its width but takes its height from the header.
    ''' </summary>
    Private m_szOriSize As Size
    ''' <summary>
    ''' Set by BindDataSource when any bound item has a non-empty alternativeID. It turns on
    ''' association linking in cbItem_CheckedChanged and alternative stamping in
    ''' clsUnCheckedItemIns, and no shown code clears it once set.
    ''' </summary>
    Private m_bAlternative As Boolean

#Region "Properties"

    Private _bAnimateMouseHover As Boolean
    <System.ComponentModel.Description("鼠标悬停动画效果")> _
    Public Property bAnimateMouseHover() As Boolean
        Get
            Return _bAnimateMouseHover
        End Get
        Set(ByVal value As Boolean)
            _bAnimateMouseHover = value
        End Set
    End Property

    Private _StaticForeColor As Color
    <System.ComponentModel.Description("强制字体颜色")> _
    Public Property StaticForeColor() As Color
        Get
            Return _StaticForeColor
        End Get
        Set(ByVal value As Color)
            _StaticForeColor = value
        End Set
    End Property

    Private _bMultiSelect As Boolean
    <System.ComponentModel.Description("多选模式")> _
    Public Property bMultiSelect() As Boolean
        Get
            Return _bMultiSelect
        End Get
        Set(ByVal value As Boolean)
            _bMultiSelect = value
        End Set
    End Property

    Private _eEssential As CPCommonLib.Enum_OptionalIndicator
    <System.ComponentModel.Description("是否必选项")> _
    Public Property eEssential() As CPCommonLib.Enum_OptionalIndicator
        Get
            Return _eEssential
        End Get
        Set(ByVal value As CPCommonLib.Enum_OptionalIndicator)
            _eEssential = value
            ' Pushes the new indicator to each child box. BindDataSource writes the field
            ' directly, so binding does not reach the children this way.
            For Each objControl As Control In Controls
                If TypeOf objControl Is CPItemCheckBox Then
                    CType(objControl, CPItemCheckBox).eEssential = _eEssential
                End If
            Next
        End Set
    End Property

    Private _nMaxWidth As Integer
    ''' <summary>
    ''' Wrap width used when BindDataSource measures box text. It also sets the width of a Bitmap
    ''' created there, so it must be positive before binding.
    ''' </summary>
    Public Property nMaxWidth() As Integer
        Get
            Return _nMaxWidth
        End Get
        Set(ByVal value As Integer)
            _nMaxWidth = value
        End Set
    End Property

    Private _bExpanded As Boolean
    <System.ComponentModel.Description("展开模式")> _
    Public Property bExpanded() As Boolean
        Get
            Return _bExpanded
        End Get
        Set(ByVal value As Boolean)
            _bExpanded = value

            ' Expanding restores m_szOriSize. Collapsing keeps the width and shrinks the height to
            ' the group header's height plus 3 px, so a 22 px header leaves a 25 px strip.
            If value Then
                Size = m_szOriSize
                btnExpand.Image = My.Resources.collapse
            Else
                Dim nHeaderHeight As Integer = 0
                For Each objControl As Control In Controls
                    If TypeOf objControl Is CPItemCheckBox Then
                        If CType(objControl, CPItemCheckBox).bIsGroupHeader Then
                            nHeaderHeight = objControl.Height
                            Exit For
                        End If
                    End If
                Next
                ' With no group header there is nothing to collapse to. The size and button image
                ' stay as they are and ItemExpanded is not raised, although _bExpanded has already
                ' taken the new value.
                If nHeaderHeight = 0 Then Exit Property
                Size = New Size(m_szOriSize.Width, nHeaderHeight + 3)
                btnExpand.Image = My.Resources.expand
            End If
            RaiseEvent ItemExpanded(bExpanded)
        End Set
    End Property

    Private _bReadOnly As Boolean
    Public Property bReadOnly() As Boolean
        Get
            Return _bReadOnly
        End Get
        Set(ByVal value As Boolean)
            _bReadOnly = value
            ' True locks every box. False unlocks only unticked boxes: ticked boxes stay locked
            ' and the field flips back to True. The getter therefore reads True whenever any box
            ' is ticked.
            For Each objControl As Control In Controls
                If TypeOf objControl Is CPItemCheckBox Then
                    If value OrElse CType(objControl, CPItemCheckBox).Checked Then
                        CType(objControl, CPItemCheckBox).bReadOnly = True
                        _bReadOnly = True
                    Else
                        CType(objControl, CPItemCheckBox).bReadOnly = False
                    End If
                End If
            Next
        End Set
    End Property

    Private _bShowGroupInfo As Boolean
    <System.ComponentModel.Description("显示组信息")> _
    Public Property bShowGroupInfo() As Boolean
        Get
            Return _bShowGroupInfo
        End Get
        Set(ByVal value As Boolean)
            _bShowGroupInfo = value
        End Set
    End Property

    Private _clsItemGroup As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroup
    Public Property clsItemGroup() As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroup
        Get
            Return _clsItemGroup
        End Get
        Set(ByVal value As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroup)
            _clsItemGroup = value
        End Set
    End Property
    Private _clsItemGroupIns As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance
    Public Property clsItemGroupIns() As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance
        Get
            Return _clsItemGroupIns
        End Get
        Set(ByVal value As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance)
            _clsItemGroupIns = value
        End Set
    End Property
    ''' <summary>
    ''' Template unit items of all boxes that carry one. BindDataSource gives the header none, so
    ''' only item boxes contribute.
    ''' </summary>
    Public ReadOnly Property clsItems() As IHDWSAccess.IHDExtended.UnitItemList
        Get
            Dim clsResult As New IHDWSAccess.IHDExtended.UnitItemList
            For Each objControl As Control In Controls
                If TypeOf objControl Is CPItemCheckBox Then
                    If Not CType(objControl, CPItemCheckBox).clsUnitItem Is Nothing Then
                        clsResult.Add(CType(objControl, CPItemCheckBox).clsUnitItem)
                    End If
                End If
            Next
            Return clsResult
        End Get
    End Property
    ''' <summary>
    ''' Instance counterpart of clsItems. It is filled only when the panel was bound from an
    ''' instance list.
    ''' </summary>
    Public ReadOnly Property clsItemIns() As IHDWSAccess.IHDExtended.UnitItemInstanceList
        Get
            Dim clsResult As New IHDWSAccess.IHDExtended.UnitItemInstanceList
            For Each objControl As Control In Controls
                If TypeOf objControl Is CPItemCheckBox Then
                    If Not CType(objControl, CPItemCheckBox).clsUnitItemIns Is Nothing Then
                        clsResult.Add(CType(objControl, CPItemCheckBox).clsUnitItemIns)
                    End If
                End If
            Next
            Return clsResult
        End Get
    End Property
    ''' <summary>
    ''' Getter returns the unit items of ticked non-header boxes, as a new list on each read.
    ''' </summary>
    Public Property clsCheckedItems() As IHDWSAccess.IHDExtended.UnitItemList
        Get
            Dim clsResult As New IHDWSAccess.IHDExtended.UnitItemList
            For Each objControl As Control In Controls
                If TypeOf objControl Is CPItemCheckBox Then
                    Dim cbItem As CPItemCheckBox = CType(objControl, CPItemCheckBox)
                    If cbItem.Checked AndAlso cbItem.bIsGroupHeader = False AndAlso Not cbItem.clsUnitItem Is Nothing Then
                        clsResult.Add(cbItem.clsUnitItem)
                    End If
                End If
            Next
            Return clsResult
        End Get
        Set(ByVal value As IHDWSAccess.IHDExtended.UnitItemList)
            ' Ticks and locks each box whose unit item is found in value by the list's Contains,
            ' and unticks and unlocks every other box. The header has no unit item, so it is
            ' always unticked here.
            For Each objControl As Control In Controls
                If TypeOf objControl Is CPItemCheckBox Then
                    Dim item As CPItemCheckBox = CType(objControl, CPItemCheckBox)
                    If Not item.clsUnitItem Is Nothing AndAlso value.Contains(item.clsUnitItem) Then
                        item.Checked = True
                        item.bReadOnly = True
                    Else
                        item.Checked = False
                        item.bReadOnly = False
                    End If
                End If
            Next
        End Set
    End Property
    ''' <summary>
    ''' Unit items of unticked non-header boxes. Together with clsCheckedItems it partitions the
    ''' template items.
    ''' </summary>
    Public ReadOnly Property clsUnCheckedItems() As IHDWSAccess.IHDExtended.UnitItemList
        Get
            Dim clsResult As New IHDWSAccess.IHDExtended.UnitItemList
            For Each objControl As Control In Controls
                If TypeOf objControl Is CPItemCheckBox Then
                    Dim cbItem As CPItemCheckBox = CType(objControl, CPItemCheckBox)
                    If cbItem.Checked = False AndAlso cbItem.bIsGroupHeader = False AndAlso Not cbItem.clsUnitItem Is Nothing Then
                        clsResult.Add(cbItem.clsUnitItem)
                    End If
                End If
            Next
            Return clsResult
        End Get
    End Property
    ''' <summary>
    ''' Getter returns the instance items of ticked non-header boxes, built afresh on each read.
    ''' </summary>
    Public Property clsCheckedItemIns() As IHDWSAccess.IHDExtended.UnitItemInstanceList
        Get
            Dim clsResult As New IHDWSAccess.IHDExtended.UnitItemInstanceList
            For Each objControl As Control In Controls
                If TypeOf objControl Is CPItemCheckBox Then
                    Dim cbItem As CPItemCheckBox = CType(objControl, CPItemCheckBox)
                    If cbItem.Checked AndAlso cbItem.bIsGroupHeader = False AndAlso Not cbItem.clsUnitItemIns Is Nothing Then
                        clsResult.Add(cbItem.clsUnitItemIns)
                    End If
                End If
            Next
            Return clsResult
        End Get
        Set(ByVal value As IHDWSAccess.IHDExtended.UnitItemInstanceList)
            ' Same tick-and-lock matching as clsCheckedItems, but against each box's instance
            ' item.
            For Each objControl As Control In Controls
                If TypeOf objControl Is CPItemCheckBox Then
                    Dim item As CPItemCheckBox = CType(objControl, CPItemCheckBox)
                    If Not item.clsUnitItemIns Is Nothing AndAlso value.Contains(item.clsUnitItemIns) Then
                        item.Checked = True
                        item.bReadOnly = True
                    Else
                        item.Checked = False
                        item.bReadOnly = False
                    End If
                End If
            Next
        End Set
    End Property
    ''' <summary>
    ''' Instance items of unticked non-header boxes. In alternative mode, reading this property can
    ''' also rewrite those items' attrItems.
    ''' </summary>
    Public ReadOnly Property clsUnCheckedItemIns() As IHDWSAccess.IHDExtended.UnitItemInstanceList
        Get
            Dim clsResult As New IHDWSAccess.IHDExtended.UnitItemInstanceList
            For Each objControl As Control In Controls
                If TypeOf objControl Is CPItemCheckBox Then
                    Dim cbItem As CPItemCheckBox = CType(objControl, CPItemCheckBox)
                    If cbItem.Checked = False AndAlso cbItem.bIsGroupHeader = False AndAlso Not cbItem.clsUnitItemIns Is Nothing Then
                        ' Each unticked item is compared with every other non-header box to decide
                        ' whether an alternative outside its own linked set was taken.
                        If m_bAlternative Then
                            For Each objControl2 As Control In Controls
                                If TypeOf objControl2 Is CPItemCheckBox AndAlso objControl2.Equals(cbItem) = False Then
                                    Dim cbItem2 As CPItemCheckBox = CType(objControl2, CPItemCheckBox)
                                    If cbItem2.bIsGroupHeader Then Continue For
                                    If Not cbItem.clsUnitItemIns Is Nothing Then
                                        ' Boxes linked to this item are skipped. A box is linked
                                        ' when its associationID equals this item's id, its id
                                        ' equals this item's associationID, or both share the same
                                        ' non-empty associationID.
                                        If cbItem2.clsUnitItemIns.associationID = cbItem.clsUnitItemIns.id Then
                                            Continue For
                                        ElseIf cbItem2.clsUnitItemIns.id = cbItem.clsUnitItemIns.associationID Then
                                            Continue For
                                        ElseIf Not (String.IsNullOrEmpty(cbItem2.clsUnitItemIns.associationID) OrElse String.IsNullOrEmpty(cbItem2.clsUnitItemIns.associationID)) AndAlso cbItem2.clsUnitItemIns.associationID = cbItem.clsUnitItemIns.associationID Then
                                            Continue For
                                        End If
                                    End If
                                    ' If an unlinked box is ticked or carries a non-empty reason,
                                    ' the item's attrItems is replaced by one attribute described
                                    ' as CONST_STRING_ALTERNATIVE. ItemCheckedChanged reads this
                                    ' getter, so the stamp is applied on every tick change.
                                    If cbItem2.Checked OrElse (Not cbItem2.clsUnitItemIns Is Nothing AndAlso Not String.IsNullOrEmpty(cbItem2.clsUnitItemIns.reason)) Then
                                        Dim clsAttrList As New IHDWSAccess.IHDExtended.AttrItemList
                                        Dim clsAttr As New IHDWSAccess.IHDExtended.IHDClinicalPathway.AttrItem
                                        clsAttr.description = CPCommonLib.CONST_STRING_ALTERNATIVE
                                        clsAttrList.Add(clsAttr)
                                        cbItem.clsUnitItemIns.attrItems = clsAttrList.ToArray
                                    End If
                                End If
                            Next
                        End If
                        clsResult.Add(cbItem.clsUnitItemIns)
                    End If
                End If
            Next
            Return clsResult
        End Get
    End Property
    ''' <summary>
    ''' Sets Checked on every unlocked box, header included. Locked boxes, which includes every
    ''' ticked box after bReadOnly runs, keep their state.
    ''' </summary>
    Public WriteOnly Property bSelectAll() As Boolean
        Set(ByVal value As Boolean)
            For Each objControl As Control In Controls
                If TypeOf objControl Is CPItemCheckBox Then
                    Dim item As CPItemCheckBox = CType(objControl, CPItemCheckBox)
                    If item.bReadOnly = False Then
                        item.Checked = value
                    End If
                End If
            Next
        End Set
    End Property
#End Region

    Private m_bIsMouseHover As Boolean
    ''' <summary>
    ''' Last cursor position seen by the panel, in panel coordinates. OnMouseLeave uses it to guess
    ''' whether the pointer moved onto a child.
    ''' </summary>
    Private _ptCursor As Point
    ''' <summary>
    ''' Shows the 3D border while hovering, only when hover animation is on.
    ''' </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        If _bAnimateMouseHover Then
            Me.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
        End If
        MyBase.OnMouseEnter(e)
    End Sub
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Recorded on each move so that OnMouseLeave still has the final position inside the
        ' panel.
        _ptCursor = e.Location
        MyBase.OnMouseMove(e)
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        If _bAnimateMouseHover Then
            Dim bIsMouseHover As Boolean = False
            ' Moving onto a child fires the panel's MouseLeave, so the border is kept when the
            ' last position lies within 3 px of a child. A child at (20,3) sized 100x20 keeps the
            ' border for x from 17 to 123 and y from 0 to 26.
            For Each objControl As Control In Controls
                If _ptCursor.X >= objControl.Location.X - 3 AndAlso _ptCursor.X <= objControl.Location.X + objControl.Width + 3 AndAlso _
                    _ptCursor.Y >= objControl.Location.Y - 3 AndAlso _ptCursor.Y <= objControl.Location.Y + objControl.Height + 3 Then
                    bIsMouseHover = True
                    Exit For
                End If
            Next
            If Not bIsMouseHover Then
                Me.BorderStyle = Windows.Forms.BorderStyle.None
            End If
        End If
        MyBase.OnMouseLeave(e)
    End Sub

    ''' <summary>
    ''' Children receive the mouse instead of the panel, so each child's MouseEnter shows the border
    ''' again and calls the panel's OnMouseEnter. That raises the panel's own MouseEnter for its
    ''' listeners.
    ''' </summary>
    Private Sub cbItem_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        If _bAnimateMouseHover Then
            Me.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
        End If
        MyBase.OnMouseEnter(e)
    End Sub
    ''' <summary>
    ''' Empty handler attached to every box and header.
    ''' </summary>
    Private Sub cbItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    ''' <summary>
    ''' Central reaction to any box's tick change, including changes forwarded from radio buttons.
    ''' It runs alternative linking first, then either single-choice exclusivity or multi-select
    ''' header syncing, and finally raises ItemCheckedChanged.
    ''' </summary>
    Private Sub cbItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cbHeader As New CPItemCheckBox
        Dim cbTemp As CPItemCheckBox = CType(sender, CPItemCheckBox)
        If m_bAlternative Then
            ' A header change in alternative mode leaves at once without raising the event.
            ' BindDataSource also disables the header in this mode.
            If cbTemp.bIsGroupHeader Then Exit Sub
            RemoveHandler cbHeader.CheckedChanged, AddressOf cbItem_CheckedChanged
            For Each objControl As Control In Controls
                If TypeOf objControl Is CPItemCheckBox AndAlso objControl.Equals(cbTemp) = False Then
                    Dim cbItem As CPItemCheckBox = CType(objControl, CPItemCheckBox)
                    If cbItem.bIsGroupHeader Then Continue For
                    ' Linked boxes copy the sender's tick. For example, with A (id 1), B
                    ' (associationID 1) and an unrelated C, ticking A ticks B and unticks C.
                    If Not cbTemp.clsUnitItemIns Is Nothing Then
                        If cbItem.clsUnitItemIns.associationID = cbTemp.clsUnitItemIns.id _
                            OrElse cbItem.clsUnitItemIns.id = cbTemp.clsUnitItemIns.associationID _
                            OrElse (Not (String.IsNullOrEmpty(cbItem.clsUnitItemIns.associationID) OrElse String.IsNullOrEmpty(cbItem.clsUnitItemIns.associationID)) AndAlso cbItem.clsUnitItemIns.associationID = cbTemp.clsUnitItemIns.associationID) Then
                            cbItem.Checked = cbTemp.Checked
                            Continue For
                        End If
                    End If
                    ' Ticking an unlinked sibling clears it, so only one linked set stays ticked.
                    ' Unticking leaves unlinked boxes as they are.
                    If cbTemp.Checked Then
                        cbItem.Checked = False
                    End If
                End If
            Next
            AddHandler cbHeader.CheckedChanged, AddressOf cbItem_CheckedChanged
        End If
        ' Ticking in single-choice mode unticks every other non-header box, with its handler
        ' detached. Unticking leaves the others as they are. The event is raised in both cases.
        If Not _bMultiSelect Then
            If cbTemp.Checked Then
                For Each objControl As Control In Me.Controls
                    If TypeOf objControl Is CPItemCheckBox Then
                        Dim item As CPItemCheckBox = CType(objControl, CPItemCheckBox)
                        If item.bIsGroupHeader = False AndAlso item.Equals(cbTemp) = False Then
                            RemoveHandler item.CheckedChanged, AddressOf cbItem_CheckedChanged
                            item.Checked = False
                            AddHandler item.CheckedChanged, AddressOf cbItem_CheckedChanged
                        End If
                    End If
                Next
            End If
            ' The lists passed here are rebuilt from the boxes at the moment of raising, so they
            ' already reflect the exclusivity changes above.
            RaiseEvent ItemCheckedChanged(CType(sender, CPItemCheckBox), clsCheckedItems, clsUnCheckedItems, clsCheckedItemIns, clsUnCheckedItemIns, _clsItemGroup, _clsItemGroupIns)
        Else
            ' Multi-select: a header change drives all item boxes, and an item change drives the
            ' header.
            Dim bChecked As Boolean = False
            ' BindDataSource adds the header first, so it is found before the loop stops at the
            ' first ticked item. bChecked ends True if any item box is ticked.
            For Each objControl As Control In Me.Controls
                If TypeOf objControl Is CPItemCheckBox Then
                    Dim item As CPItemCheckBox = CType(objControl, CPItemCheckBox)
                    If item.bIsGroupHeader Then
                        cbHeader = item
                    Else
                        If item.Checked Then
                            bChecked = True
                            Exit For
                        End If
                    End If
                End If
            Next
            ' Header clicked: every item box takes the header's state. Each box's handler is
            ' detached around the change so the assignments do not re-enter this method.
            If cbTemp.bIsGroupHeader Then
                For Each objControl As Control In Me.Controls
                    If TypeOf objControl Is CPItemCheckBox Then
                        Dim item As CPItemCheckBox = CType(objControl, CPItemCheckBox)
                        If item.bIsGroupHeader Then Continue For
                        RemoveHandler item.CheckedChanged, AddressOf cbItem_CheckedChanged
                        item.Checked = cbTemp.Checked
                        AddHandler item.CheckedChanged, AddressOf cbItem_CheckedChanged
                    End If
                Next
            Else
                ' Item clicked: the header is ticked while at least one item is ticked. With three
                ' items, ticking one ticks the header, and unticking the last ticked one unticks
                ' it. Without a header, cbHeader is the local placeholder and nothing visible
                ' changes.
                If bChecked Then
                    RemoveHandler cbHeader.CheckedChanged, AddressOf cbItem_CheckedChanged
                    cbHeader.Checked = True
                    AddHandler cbHeader.CheckedChanged, AddressOf cbItem_CheckedChanged
                ElseIf bChecked = False Then
                    RemoveHandler cbHeader.CheckedChanged, AddressOf cbItem_CheckedChanged
                    cbHeader.Checked = False
                    AddHandler cbHeader.CheckedChanged, AddressOf cbItem_CheckedChanged
                End If
            End If
            ' Raised after the header has been synced, so listeners see a consistent state.
            RaiseEvent ItemCheckedChanged(CType(sender, CPItemCheckBox), clsCheckedItems, clsUnCheckedItems, clsCheckedItemIns, clsUnCheckedItemIns, _clsItemGroup, _clsItemGroupIns)
        End If
    End Sub

    ''' <summary>
    ''' sender is always a check box, even in single-choice mode, because rbItem_CheckedChanged
    ''' forwards to the box stored in the radio button's Tag.
    ''' </summary>
    Public Delegate Sub ItemCheckedChangedEventHandler(ByVal sender As CPItemCheckBox, ByVal clsCheckedItems As IHDWSAccess.IHDExtended.UnitItemList, ByVal clsUnCheckedItems As IHDWSAccess.IHDExtended.UnitItemList, ByVal clsCheckedItemIns As IHDWSAccess.IHDExtended.UnitItemInstanceList, ByVal clsUnCheckedItemIns As IHDWSAccess.IHDExtended.UnitItemInstanceList, ByVal clsItemGroup As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroup, ByVal clsItemGroupIns As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance)
    ''' <summary>
    ''' Carries the new expanded flag, as set by the bExpanded setter.
    ''' </summary>
    Public Delegate Sub ItemExpandedEventHandler(ByVal bExpanded As Boolean)

    ''' <summary>
    ''' Remembers both group objects for header text and event arguments, copies their arrays into
    ''' lists, and delegates to the list overload. When both groups have no items, the panel shrinks
    ''' to zero size instead.
    ''' </summary>
    Public Sub BindDataSource(ByVal clsItemGroup As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroup, ByVal clsItemGroupIns As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance)
        If (clsItemGroup Is Nothing OrElse clsItemGroup.unitItems Is Nothing OrElse clsItemGroup.unitItems.Length <= 0) AndAlso (clsItemGroupIns Is Nothing OrElse clsItemGroupIns.unitItemIns Is Nothing OrElse clsItemGroupIns.unitItemIns.Length <= 0) Then
            Size = New Size(0, 0)
            Exit Sub
        End If

        Dim clsItemList As New IHDWSAccess.IHDExtended.UnitItemList
        If Not clsItemGroup Is Nothing AndAlso Not clsItemGroup.unitItems Is Nothing AndAlso clsItemGroup.unitItems.Length > 0 Then
            clsItemList.AddRange(clsItemGroup.unitItems)
        End If
        Dim clsItemInsList As New IHDWSAccess.IHDExtended.UnitItemInstanceList
        If Not clsItemGroupIns Is Nothing AndAlso Not clsItemGroupIns.unitItemIns Is Nothing AndAlso clsItemGroupIns.unitItemIns.Length > 0 Then
            clsItemInsList.AddRange(clsItemGroupIns.unitItemIns)
        End If

        _clsItemGroup = clsItemGroup
        _clsItemGroupIns = clsItemGroupIns
        BindDataSource(clsItemList, clsItemInsList)
    End Sub
    ''' <summary>
    ''' The instance list takes precedence: the template list is laid out only when the instance
    ''' list is null or empty. Box text is measured against nMaxWidth, and the final panel size
    ''' comes from the furthest right and bottom box edges.
    ''' </summary>
    Public Sub BindDataSource(ByVal clsItemList As IHDWSAccess.IHDExtended.UnitItemList, Optional ByVal clsItemInsList As IHDWSAccess.IHDExtended.UnitItemInstanceList = Nothing)
        If (clsItemList Is Nothing OrElse clsItemList.Count <= 0) AndAlso (clsItemInsList Is Nothing OrElse clsItemInsList.Count <= 0) Then
            Size = New Size(0, 0)
            Exit Sub
        End If

        ' Layout starts 3 px from the corner. Items under a header are indented 17 px, and
        ' consecutive boxes are spaced 3 px apart.
        Dim ptStartPoint As New Point(3, 3)
        Dim nSubItemIndent As Integer = 17
        Dim nVInterval As Integer = 3
        Dim nMaxX As Integer = 0
        Dim nMaxY As Integer = 0

        Dim lstItem As New List(Of CPItemCheckBox)
        ' Placeholder when no header is built. It is then never added to Controls, but later steps
        ' still read and set it.
        Dim cbHeader As New CPItemCheckBox
        If Not clsItemInsList Is Nothing AndAlso clsItemInsList.Count > 0 Then
            ' A header is built only when group info is enabled and there are at least two items.
            ' In that case the expand button is shown and the column shifts right by the button
            ' width plus 3 px.
            If _bShowGroupInfo AndAlso clsItemInsList.Count > 1 Then
                btnExpand.Show()
                ptStartPoint = New Point(ptStartPoint.X + btnExpand.Width + 3, ptStartPoint.Y)
                ' Starts from the header's default indicator. The item loop overwrites it, so the
                ' last item's indicator wins.
                _eEssential = cbHeader.eEssential
                cbHeader.StaticForeColor = _StaticForeColor
                cbHeader.Text = _clsItemGroupIns.name
                ' Width is the text wrapped at nMaxWidth plus 20 px for the tick glyph. The next
                ' two lines scale the height by how many lines the wrap needs. With nMaxWidth 200
                ' and text 450 px wide, width 220, unwrapped width 470, and height 20 becomes
                ' CInt(470/220*20) = 43.
                cbHeader.Width = CInt(20 + Graphics.FromImage(New Bitmap(nMaxWidth, cbHeader.Height)).MeasureString(cbHeader.Text, cbHeader.Font, nMaxWidth).Width)
                Dim nNewValue As Integer = CInt(20 + Graphics.FromImage(New Bitmap(1000, cbHeader.Height)).MeasureString(cbHeader.Text, cbHeader.Font, 1000).Width)
                cbHeader.Height = CInt(nNewValue / cbHeader.Width * cbHeader.Height)
                cbHeader.Location = ptStartPoint
                cbHeader.bIsGroupHeader = True

                AddHandler cbHeader.MouseEnter, AddressOf cbItem_MouseEnter
                AddHandler cbHeader.CheckedChanged, AddressOf cbItem_CheckedChanged
                AddHandler cbHeader.MouseDown, AddressOf cbItem_MouseDown

                lstItem.Add(cbHeader)

                If cbHeader.Location.X + cbHeader.Width > nMaxX Then
                    nMaxX = cbHeader.Location.X + cbHeader.Width
                End If
                If cbHeader.Location.Y + cbHeader.Height > nMaxY Then
                    nMaxY = cbHeader.Location.Y + cbHeader.Height
                End If
            End If

            Dim ptTemp As Point = ptStartPoint
            Dim szTemp As Size = cbHeader.Size
            ' Without a header there is nothing above the first item, so the previous height
            ' starts at zero.
            If Not _bShowGroupInfo OrElse clsItemInsList.Count = 1 Then
                szTemp = New Drawing.Size(0, 0)
            End If
            For i As Integer = 0 To clsItemInsList.Count - 1
                Dim cbItem As New CPItemCheckBox
                ' An instance with no template item is marked OutOfPath, and this is written back
                ' into its isOptional string. Otherwise, a numeric isOptional equal to Optional
                ' means optional, and any other value means essential. A non-optional item also
                ' marks the header.
                If clsItemInsList(i).unitItem Is Nothing Then
                    cbHeader.eEssential = CPCommonLib.Enum_OptionalIndicator.OutOfPath
                    cbItem.eEssential = CPCommonLib.Enum_OptionalIndicator.OutOfPath
                    clsItemInsList(i).isOptional = CStr(CPCommonLib.Enum_OptionalIndicator.OutOfPath)
                ElseIf CDbl(clsItemInsList(i).isOptional) = CPCommonLib.Enum_OptionalIndicator.Optional Then
                    cbItem.eEssential = CPCommonLib.Enum_OptionalIndicator.Optional
                Else
                    cbHeader.eEssential = CPCommonLib.Enum_OptionalIndicator.Essential
                    cbItem.eEssential = CPCommonLib.Enum_OptionalIndicator.Essential
                End If
                _eEssential = cbItem.eEssential

                ' One item with an alternativeID is enough to put the whole panel into alternative
                ' mode.
                If Not String.IsNullOrEmpty(clsItemInsList(i).alternativeID) Then
                    m_bAlternative = True
                End If

                cbItem.StaticForeColor = _StaticForeColor

                cbItem.TabIndex = i
                cbItem.Text = clsItemInsList(i).contents
                ' A status of 2 pre-ticks the item and the header. The lock is applied later, when
                ' bReadOnly is reapplied.
                If CDbl(clsItemInsList(i).status) = 2 Then
                    cbHeader.Checked = True
                    cbItem.Checked = True
                End If
                cbItem.Width = CInt(20 + Graphics.FromImage(New Bitmap(nMaxWidth, cbItem.Height)).MeasureString(cbItem.Text, cbItem.Font, nMaxWidth).Width)

                Dim nNewValue As Integer = CInt(20 + Graphics.FromImage(New Bitmap(1000, cbItem.Height)).MeasureString(cbItem.Text, cbItem.Font, 1000).Width)
                cbItem.Height = CInt(nNewValue / cbItem.Width * cbItem.Height)

                ' No header: the first item sits at the start point and each next one 3 px below
                ' the previous, so heights of 20 give Y = 3, 26, 49. With a header, every item,
                ' including the first, is indented 17 px and placed 3 px below the previous box.
                If Not _bShowGroupInfo OrElse clsItemInsList.Count = 1 Then
                    If i = 0 Then
                        cbItem.Location = New Point(ptStartPoint.X, ptTemp.Y + szTemp.Height)
                    Else
                        cbItem.Location = New Point(ptStartPoint.X, ptTemp.Y + szTemp.Height + nVInterval)
                    End If
                Else
                    cbItem.Location = New Point(ptStartPoint.X + nSubItemIndent, ptTemp.Y + szTemp.Height + nVInterval)
                End If

                ptTemp = cbItem.Location
                szTemp = cbItem.Size

                ' The instance object is attached to the box, and every query and the association
                ' logic read it from here.
                cbItem.clsUnitItemIns = clsItemInsList(i)

                AddHandler cbItem.MouseEnter, AddressOf cbItem_MouseEnter
                AddHandler cbItem.CheckedChanged, AddressOf cbItem_CheckedChanged
                AddHandler cbItem.MouseDown, AddressOf cbItem_MouseDown

                lstItem.Add(cbItem)

                If cbItem.Location.X + cbItem.Width > nMaxX Then
                    nMaxX = cbItem.Location.X + cbItem.Width
                End If
                If cbItem.Location.Y + cbItem.Height > nMaxY Then
                    nMaxY = cbItem.Location.Y + cbItem.Height
                End If

            Next
        Else
            ' Template branch: the same layout as the instance branch. It has no OutOfPath case
            ' and no status pre-ticking, and it reads content and attaches clsUnitItem instead.
            If _bShowGroupInfo AndAlso clsItemList.Count > 1 Then
                btnExpand.Show()
                ptStartPoint = New Point(ptStartPoint.X + btnExpand.Width + 3, ptStartPoint.Y)
                _eEssential = cbHeader.eEssential
                cbHeader.StaticForeColor = _StaticForeColor
                cbHeader.Text = _clsItemGroup.name
                cbHeader.Width = CInt(20 + Graphics.FromImage(New Bitmap(nMaxWidth, cbHeader.Height)).MeasureString(cbHeader.Text, cbHeader.Font, nMaxWidth).Width)
                Dim nNewValue As Integer = CInt(20 + Graphics.FromImage(New Bitmap(1000, cbHeader.Height)).MeasureString(cbHeader.Text, cbHeader.Font, 1000).Width)
                cbHeader.Height = CInt(nNewValue / cbHeader.Width * cbHeader.Height)
                cbHeader.Location = ptStartPoint

                cbHeader.bIsGroupHeader = True

                AddHandler cbHeader.MouseEnter, AddressOf cbItem_MouseEnter
                AddHandler cbHeader.CheckedChanged, AddressOf cbItem_CheckedChanged
                AddHandler cbHeader.MouseDown, AddressOf cbItem_MouseDown

                lstItem.Add(cbHeader)

                If cbHeader.Location.X + cbHeader.Width > nMaxX Then
                    nMaxX = cbHeader.Location.X + cbHeader.Width
                End If
                If cbHeader.Location.Y + cbHeader.Height > nMaxY Then
                    nMaxY = cbHeader.Location.Y + cbHeader.Height
                End If
            End If

            Dim ptTemp As Point = ptStartPoint
            Dim szTemp As Size = cbHeader.Size
            If Not _bShowGroupInfo OrElse clsItemList.Count = 1 Then
                szTemp = New Drawing.Size(0, 0)
            End If
            For i As Integer = 0 To clsItemList.Count - 1
                Dim cbItem As New CPItemCheckBox
                If CDbl(clsItemList(i).isOptional) = CPCommonLib.Enum_OptionalIndicator.Optional Then
                    cbItem.eEssential = CPCommonLib.Enum_OptionalIndicator.Optional
                Else
                    cbHeader.eEssential = CPCommonLib.Enum_OptionalIndicator.Essential
                    cbItem.eEssential = CPCommonLib.Enum_OptionalIndicator.Essential
                End If
                _eEssential = cbItem.eEssential

                If Not String.IsNullOrEmpty(clsItemList(i).alternativeID) Then
                    m_bAlternative = True
                End If

                cbItem.StaticForeColor = _StaticForeColor

                cbItem.TabIndex = i
                cbItem.Text = clsItemList(i).content
                cbItem.Width = CInt(20 + Graphics.FromImage(New Bitmap(nMaxWidth, cbItem.Height)).MeasureString(cbItem.Text, cbItem.Font, nMaxWidth).Width)

                Dim nNewValue As Integer = CInt(20 + Graphics.FromImage(New Bitmap(1000, cbItem.Height)).MeasureString(cbItem.Text, cbItem.Font, 1000).Width)
                cbItem.Height = CInt(nNewValue / cbItem.Width * cbItem.Height)

                If Not _bShowGroupInfo OrElse clsItemList.Count = 1 Then
                    If i = 0 Then
                        cbItem.Location = New Point(ptStartPoint.X, ptTemp.Y + szTemp.Height)
                    Else
                        cbItem.Location = New Point(ptStartPoint.X, ptTemp.Y + szTemp.Height + nVInterval)
                    End If
                Else
                    cbItem.Location = New Point(ptStartPoint.X + nSubItemIndent, ptTemp.Y + szTemp.Height + nVInterval)
                End If

                ptTemp = cbItem.Location
                szTemp = cbItem.Size

                cbItem.clsUnitItem = clsItemList(i)

                AddHandler cbItem.MouseEnter, AddressOf cbItem_MouseEnter
                AddHandler cbItem.CheckedChanged, AddressOf cbItem_CheckedChanged
                AddHandler cbItem.MouseDown, AddressOf cbItem_MouseDown

                lstItem.Add(cbItem)

                If cbItem.Location.X + cbItem.Width > nMaxX Then
                    nMaxX = cbItem.Location.X + cbItem.Width
                End If
                If cbItem.Location.Y + cbItem.Height > nMaxY Then
                    nMaxY = cbItem.Location.Y + cbItem.Height
                End If

            Next
        End If

        ' The boxes are added before bReadOnly is reapplied, because that setter only reaches
        ' boxes already in Controls. Pre-ticked boxes get locked at this step.
        Controls.AddRange(lstItem.ToArray)
        bReadOnly = _bReadOnly

        If m_bAlternative Then
            ' In alternative mode the header cannot be clicked, which keeps header-driven
            ' select-all from ticking mutually exclusive items.
            cbHeader.Enabled = False
        End If

        ' Single-choice mode hides the header box, when there is one, behind a plain label 6 px
        ' lower. It also covers each item box with a radio button at the same place, size, tick
        ' and lock, and keeps the box in Tag. All state queries still read the hidden boxes.
        If Not _bMultiSelect Then
            Dim lblGroupHeader As New Label
            lblGroupHeader.Text = cbHeader.Text
            lblGroupHeader.Location = New Point(cbHeader.Location.X, cbHeader.Location.Y + 6)
            lblGroupHeader.Font = cbHeader.Font
            lblGroupHeader.Size = cbHeader.Size
            ' The label is added only for a real header. When there is only the placeholder box,
            ' the label is built but discarded.
            If cbHeader.bIsGroupHeader Then Controls.Add(lblGroupHeader)
            cbHeader.Hide()
            Dim lstRadioButton As New List(Of CPItemRadioButton)
            For Each cbItem As CPItemCheckBox In lstItem
                If cbItem.bIsGroupHeader Then Continue For
                Dim rbItem As New CPItemRadioButton
                rbItem.Text = cbItem.Text
                rbItem.Location = cbItem.Location
                rbItem.Font = cbItem.Font
                rbItem.Size = cbItem.Size
                rbItem.eEssential = cbItem.eEssential
                rbItem.StaticForeColor = cbItem.StaticForeColor
                rbItem.TabIndex = cbItem.TabIndex
                ' The radio button starts with the box's tick and lock. Later changes flow back
                ' only one way, through Tag, by rbItem_CheckedChanged.
                rbItem.Checked = cbItem.Checked
                rbItem.bReadOnly = cbItem.bReadOnly
                rbItem.Tag = cbItem

                AddHandler rbItem.MouseEnter, AddressOf rbItem_MouseEnter
                AddHandler rbItem.CheckedChanged, AddressOf rbItem_CheckedChanged

                lstRadioButton.Add(rbItem)

                cbItem.Hide()
            Next
            Controls.AddRange(lstRadioButton.ToArray)
        End If

        ' The size covers the furthest box edges with no padding beyond them. Recording it here
        ' gives the expanded size that bExpanded restores.
        Size = New Size(nMaxX, nMaxY)
        m_szOriSize = Size
    End Sub

    ''' <summary>
    ''' Comparison for sorting template items. Nulls come first, then items with an empty sortNum,
    ''' then the rest by string comparison of sortNum, so "10" sorts before "9".
    ''' </summary>
    Private Function UnitItemSort(ByVal clsItem1 As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItem, ByVal clsItem2 As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItem) As Integer
        If clsItem1 Is Nothing AndAlso clsItem2 Is Nothing Then
            Return 0
        ElseIf Not clsItem1 Is Nothing AndAlso clsItem2 Is Nothing Then
            Return 1
        ElseIf clsItem1 Is Nothing AndAlso Not clsItem2 Is Nothing Then
            Return -1
        ElseIf Not String.IsNullOrEmpty(clsItem1.sortNum) AndAlso String.IsNullOrEmpty(clsItem2.sortNum) Then
            Return 1
        ElseIf String.IsNullOrEmpty(clsItem1.sortNum) AndAlso Not String.IsNullOrEmpty(clsItem2.sortNum) Then
            Return -1
        ElseIf String.IsNullOrEmpty(clsItem1.sortNum) AndAlso String.IsNullOrEmpty(clsItem2.sortNum) Then
            Return 0
        Else
            If clsItem1.sortNum < clsItem2.sortNum Then
                Return -1
            ElseIf clsItem1.sortNum > clsItem2.sortNum Then
                Return 1
            Else
                Return 0
            End If
        End If
    End Function
    ''' <summary>
    ''' Same ordering rules as UnitItemSort, applied to instance items.
    ''' </summary>
    Private Function UnitItemInsSort(ByVal clsItem1 As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemInstance, ByVal clsItem2 As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemInstance) As Integer
        If clsItem1 Is Nothing AndAlso clsItem2 Is Nothing Then
            Return 0
        ElseIf Not clsItem1 Is Nothing AndAlso clsItem2 Is Nothing Then
            Return 1
        ElseIf clsItem1 Is Nothing AndAlso Not clsItem2 Is Nothing Then
            Return -1
        ElseIf Not String.IsNullOrEmpty(clsItem1.sortNum) AndAlso String.IsNullOrEmpty(clsItem2.sortNum) Then
            Return 1
        ElseIf String.IsNullOrEmpty(clsItem1.sortNum) AndAlso Not String.IsNullOrEmpty(clsItem2.sortNum) Then
            Return -1
        ElseIf String.IsNullOrEmpty(clsItem1.sortNum) AndAlso String.IsNullOrEmpty(clsItem2.sortNum) Then
            Return 0
        Else
            If clsItem1.sortNum < clsItem2.sortNum Then
                Return -1
            ElseIf clsItem1.sortNum > clsItem2.sortNum Then
                Return 1
            Else
                Return 0
            End If
        End If
    End Function
    Private Sub btnExpand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExpand.Click
        ' Each click flips the state through the property, which resizes the panel and raises
        ' ItemExpanded.
        bExpanded = Not bExpanded
    End Sub
    Private Sub btnExpand_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExpand.MouseEnter
        ' The expand button also swallows mouse entry, so it re-shows the border and raises the
        ' panel's MouseEnter, as the box handler does.
        If _bAnimateMouseHover Then
            Me.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
        End If
        MyBase.OnMouseEnter(e)
    End Sub

    Private Sub rbItem_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rbItem As CPItemRadioButton = CType(sender, CPItemRadioButton)
        ' Forwards to the box handler with the hidden check box as sender, so both controls get
        ' the same hover behaviour.
        cbItem_MouseEnter(rbItem.Tag, e)
    End Sub
    Private Sub rbItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rbItem As CPItemRadioButton = CType(sender, CPItemRadioButton)
        ' Copies the radio tick onto the hidden box, whose CheckedChanged then runs
        ' cbItem_CheckedChanged. That is how single-choice selections reach the queries and the
        ' event.
        CType(rbItem.Tag, CPItemCheckBox).Checked = rbItem.Checked
    End Sub
End Class
End Namespace
