Imports ClinicalPathWay
Imports IHDWSAccess.IHDExtended.IHDClinicalPathway

''' <summary>
''' UI tests of the pathway execution screens. Each test opens one of the sample patients through
''' the UiTest helpers and checks the controls that the screens build.
''' </summary>
Public Class PathwayScreenTests
    Inherits UiTest

    <Fact>
    Public Sub OpeningAPatientShowsHeaderGraphAndCurrentItems()
        ' P001 has one pathway, with its second phase current; the later tests rely on the same
        ' layout.
        Dim frm As CPMainForm = OpenPatient("P001", 1)

        Assert.Equal(String.Empty, frm.strErr)
        Assert.Equal("张三", Find(Of Label)(frm, "lblPatientName").Text)
        Assert.Equal("急性阑尾炎临床路径", Find(Of Label)(frm, "lblCPName").Text)
        Dim lstNodes As List(Of CPNode) = All(Of CPNode)(Find(Of CPPad)(frm, "pnlCPPad"))
        Assert.Equal({"入院第1天", "术前评估", "手术日", "保守治疗", "术后恢复", "出院日"}, lstNodes.Select(Function(x) x.clsPhase.name))
        ' The levels place 手术日 and 保守治疗 side by side at level 2, and the node after them at 3. The
        ' next two lines tie the repeatable and merged node types to those positions.
        Assert.Equal({0, 1, 2, 2, 3, 4}, lstNodes.Select(Function(x) x.nLevel))
        ' Only the first two phases count as executed, and only the second is activated, i.e. it
        ' is the current phase.
        Assert.Equal({True, True, False, False, False, False}, lstNodes.Select(Function(x) x.bExecuted))
        Assert.Equal({False, True, False, False, False, False}, lstNodes.Select(Function(x) x.bActivated))
        Assert.Equal(CPNode.Enum_NodeType.Repeatable, lstNodes(3).eNodeType)
        Assert.Equal(CPNode.Enum_NodeType.Merged, lstNodes(4).eNodeType)

        Dim lstPads As List(Of CPItemPad) = All(Of CPItemPad)(frm)
        ' The pads are sorted by Top so that the expected titles follow their order on screen.
        Assert.Equal({"药疗", "检验", "检查", "护理"}, lstPads.OrderBy(Function(x) x.Top).Select(Function(x) x.strTitle))
        Dim lstBoxes As List(Of CPItemCheckBox) = All(Of CPItemCheckBox)(lstPads(0).Parent)
        Dim cbExecuted As CPItemCheckBox = lstBoxes.Single(Function(x) x.Text.StartsWith("头孢呋辛"))
        ' An executed item must be both ticked and locked, so the user cannot undo it.
        Assert.True(cbExecuted.Checked AndAlso cbExecuted.bReadOnly)
        ' These three items have fixed expected text colours, so any change to the colouring of
        ' items shows up here.
        Assert.Equal(Color.Red, lstBoxes.Single(Function(x) x.Text = "凝血功能").ForeColor)
        Assert.Equal(Color.Blue, lstBoxes.Single(Function(x) x.Text = "禁食水").ForeColor)
        Assert.Equal(Color.DarkOrange, lstBoxes.Single(Function(x) x.Text.StartsWith("奥美拉唑")).ForeColor)
    End Sub

    <Fact>
    Public Sub LoadingAnInvalidPatientOrOneWithoutPathwaySetsTheError()
        ' A patient ID of Nothing must produce the load error rather than an exception.
        Assert.Equal("病人信息加载错误！", OpenPatient(Nothing, 1).strErr)

        Dim frm As CPMainForm = OpenPatient("P003", 1)
        ' P003 loads but has no pathway. The error text differs from the load error, and the
        ' execution tab is disabled.
        Assert.Equal("当前病人未引入临床路径！", frm.strErr)
        Assert.False(Find(Of Control)(frm, "tabManager").Enabled)
    End Sub

    <Fact>
    Public Sub SeveralPathwaysAreListedSwitchedAndRefreshed()
        Dim frm As CPMainForm = OpenPatient("P002", 1)
        Dim cmbCPList As ComboBox = Find(Of ComboBox)(frm, "cmbCPList")
        ' With two pathways the combo box replaces the pathway name label.
        Assert.True(cmbCPList.Visible)
        Assert.False(Find(Of Label)(frm, "lblCPName").Visible)

        ' Selecting index 1 must rebuild the graph with the second pathway's three phases.
        cmbCPList.SelectedIndex = 1
        Assert.Equal({"入院日", "手术日", "出院日"}, All(Of CPNode)(frm).Select(Function(x) x.clsPhase.name))

        ' Another screen moves the first pathway on; 刷新 shows it again, at its new phase.
        CommonLib.GlobalType.IHDObject.clsClinicalPathwayAdmin.ExecuteToNextPhase("P002", New PhaseInstance With {.id = "PHI21"}, "PH2", New ExecutionResult)
        ' The change was made directly on the shared service object and not through the form, so
        ' only a reload from the service can show it.
        Click(Find(Of Control)(frm, "btnRefreshCP"))
        Assert.Equal("术前评估", All(Of CPNode)(frm).Single(Function(x) x.bActivated).clsPhase.name)
    End Sub

    <Fact>
    Public Sub ANodeShowsItsPhaseEditableOnlyForTheCurrentPhase()
        Dim frm As CPMainForm = OpenPatient("P001", 1)
        Dim lstNodes As List(Of CPNode) = All(Of CPNode)(frm)
        ' fnItems skips group headers and sorts by text length, so the expected lists do not
        ' depend on where the boxes sit.
        Dim fnItems As Func(Of IEnumerable(Of String)) = Function() All(Of CPItemCheckBox)(Find(Of Panel)(frm, "pnlItemPad")).Where(Function(x) Not x.bIsGroupHeader).Select(Function(x) x.Text).OrderBy(Function(x) x.Length)

        ' Node 0 is a past phase. Selecting it shows its name and items, but every pad stays
        ' read-only and there is no submit button.
        Click(lstNodes(0))
        Assert.True(lstNodes(0).bSelected)
        Assert.Equal("入院第1天", Find(Of Label)(frm, "lblPhaseName").Text)
        Assert.Equal({"血常规", "尿常规", "二级护理"}, fnItems())
        Assert.All(All(Of CPItemPad)(frm), Sub(x) Assert.True(x.bReadOnly))
        Assert.False(Find(Of Control)(frm, "btnSubmit").Visible)

        ' Node 2 is a later phase. Selecting it clears the earlier selection, and its items are
        ' read-only as well.
        Click(lstNodes(2))
        Assert.False(lstNodes(0).bSelected)
        Assert.Equal({"阑尾切除术", "腰硬联合麻醉"}, fnItems())
        Assert.All(All(Of CPItemPad)(frm), Sub(x) Assert.True(x.bReadOnly))

        ' Only the current phase, node 1, makes the pads editable and shows the submit button.
        Click(lstNodes(1))
        Assert.All(All(Of CPItemPad)(frm), Sub(x) Assert.False(x.bReadOnly))
        Assert.True(Find(Of Control)(frm, "btnSubmit").Visible)
    End Sub

    <Fact>
    Public Sub TheLayoutButtonsHideShowExpandSelectAndRemark()
        Dim frm As CPMainForm = OpenPatient("P001", 1)
        Dim pnlCPPad As CPPad = Find(Of CPPad)(frm, "pnlCPPad")
        Dim btnHideCPPad As VicoLib.ImageLabel = Find(Of VicoLib.ImageLabel)(frm, "btnHideCPPad")
        ' Each click on btnHideCPPad toggles the graph's visibility, and the caption changes to
        ' match.
        Click(btnHideCPPad)
        Assert.False(pnlCPPad.Visible)
        Assert.Equal("显示路径图", btnHideCPPad.strContent)
        Click(btnHideCPPad)
        Assert.True(pnlCPPad.Visible)

        ' Grouped items are found as CPItems that hold a group-header box. Three are expected for
        ' the current phase.
        Dim lstGroups As List(Of CPItem) = All(Of CPItem)(frm).Where(Function(x) All(Of CPItemCheckBox)(x).Any(Function(y) y.bIsGroupHeader)).ToList()
        Assert.Equal(3, lstGroups.Count)
        Click(Find(Of VicoLib.ImageLabel)(frm, "btnExpand"))
        ' btnExpand collapses every group below 40 pixels high. A second click must expand them
        ' all again.
        Assert.All(lstGroups, Sub(x) Assert.False(x.bExpanded))
        Assert.All(lstGroups, Sub(x) Assert.True(x.Height < 40))
        Click(Find(Of VicoLib.ImageLabel)(frm, "btnExpand"))
        Assert.All(lstGroups, Sub(x) Assert.True(x.Height > 40))

        ' Select all must also tick items that sit inside groups, not just the loose ones.
        Find(Of CheckBox)(frm, "cbSelectAll").Checked = True
        Assert.All(All(Of CPItemCheckBox)(frm).Where(Function(x) x.Text = "禁食水" OrElse x.Text.StartsWith("甲硝唑")), Sub(x) Assert.True(x.Checked))

        Click(Find(Of Control)(frm, "btnShowRemark"))
        Assert.True(Find(Of Control)(frm, "pnlRemark").Visible)
    End Sub

    ''' <summary>
    ''' In single-choice mode, as the phase choice uses it, each box is covered by a radio button that
    ''' shows its tick and lock, and a group without a header gets no header label.
    ''' </summary>
    <Fact>
    Public Sub ASingleChoiceGroupShowsItsBoxesAsRadioButtons()
        ' The CPItem is built directly, with no items and one item instance whose status is "2".
        ' That instance is expected to show as a radio button that is ticked and locked.
        Dim cpItem As New CPItem With {.bMultiSelect = False, .bShowGroupInfo = True, .nMaxWidth = 270}
        cpItem.BindDataSource(New IHDWSAccess.IHDExtended.UnitItemList, New IHDWSAccess.IHDExtended.UnitItemInstanceList From {New UnitItemInstance With {.contents = "二级护理", .isOptional = "0", .status = "2", .unitItem = New UnitItem}})

        Dim rbItem As CPItemRadioButton = All(Of CPItemRadioButton)(cpItem).Single()
        Assert.True(rbItem.Checked AndAlso rbItem.bReadOnly)
        ' No visible label may overlap the radio button; this is how the test checks that no
        ' header label was added.
        Assert.Empty(All(Of Label)(cpItem).Where(Function(x) x.Visible AndAlso x.Bounds.IntersectsWith(rbItem.Bounds)))
        ' The control was never placed on a shown form, so the test disposes it itself.
        cpItem.Dispose()
    End Sub

    <Fact>
    Public Sub CompactModeAndTheCloseButton()
        Dim frm As ClinicalPathwayForm = Shown(New ClinicalPathwayForm)
        Dim nClosing As Integer = 0
        AddHandler frm.CPClosing, Sub() nClosing += 1
        ' Both modes are set before GetClinicalPathway loads P001 through the form's public
        ' patient fields, so the pad is built in compact form from the start.
        frm.CompactMode = True
        frm.CloseVisible = True
        frm.m_stPatientInfo.strPatientID = "P001"
        frm.m_stVisitInfo.struINPVisitInfo.nVisitID = 1
        frm.GetClinicalPathway(True)

        Dim pnlCPPad As CPPad = Find(Of CPPad)(frm, "pnlCPPad")
        ' Compact mode is expected to give a 90-pixel graph pad and compact nodes. Every group
        ' that can be expanded must start collapsed.
        Assert.Equal(90, pnlCPPad.Height)
        Assert.All(All(Of CPNode)(pnlCPPad), Sub(x) Assert.True(x.CompactMode))
        Assert.All(All(Of CPItem)(frm).Where(Function(x) x.btnExpand.Visible), Sub(x) Assert.False(x.bExpanded))
        Click(Find(Of Control)(frm, "btnClose"))
        ' The close button must raise CPClosing exactly once.
        Assert.Equal(1, nClosing)
    End Sub

    ''' <summary>
    ''' A phase instance's own items go over as item instances; P005's phase instance holds none, so its
    ''' phase's items are shown and go over as items.
    ''' </summary>
    <Theory>
    <InlineData("P001", "凝血功能", "item instance: 凝血功能", "item group instance: 术前检验")>
    <InlineData("P005", "尿常规", "item: 尿常规", "item group: 入院检验")>
    Public Sub SubmittingHandsTheCheckedItemsToTheHost(ByVal strPatientID As String, ByVal strItem As String, ByVal strSubmittedItem As String, ByVal strSubmittedGroup As String)
        ' The handler tags each entry of the four lists with a prefix, so the expected values show
        ' which list held each entry. Only the ticked item and its group may go over, and fnBox
        ' looks the box up again so the last check reads its state after submitting.
        Dim frm As CPMainForm = OpenPatient(strPatientID, 1)
        Dim lstSubmitted As New List(Of String)
        AddHandler frm.ClinicalPathwayItemSubmited, Sub(clsItems, clsGroups, clsItemIns, clsGroupIns)
                                                        lstSubmitted.AddRange(clsItems.Select(Function(x) "item: " & x.content))
                                                        lstSubmitted.AddRange(clsGroups.Select(Function(x) "item group: " & x.name))
                                                        lstSubmitted.AddRange(clsItemIns.Select(Function(x) "item instance: " & x.contents))
                                                        lstSubmitted.AddRange(clsGroupIns.Select(Function(x) "item group instance: " & x.name))
                                                    End Sub
        Dim fnBox As Func(Of CPItemCheckBox) = Function() All(Of CPItemCheckBox)(frm).Single(Function(x) x.Text = strItem)
        Click(fnBox())
        Click(Find(Of Control)(frm, "btnSubmit"))

        Assert.Equal({strSubmittedItem, strSubmittedGroup}, lstSubmitted)
        Assert.False(fnBox().Checked)
    End Sub

    ''' <summary>
    ''' In a group with alternatives a linked item follows and the others are unticked, and an
    ''' unticked alternative needs no reason. A group header ticks its items; an executed item stays
    ''' ticked.
    ''' </summary>
    <Fact>
    Public Sub ItemsFollowTheirGroupAlternativesAndLocks()
        Dim frm As CPMainForm = OpenPatient("P001", 1)
        Dim fnBox As Func(Of String, CPItemCheckBox) = Function(strText) All(Of CPItemCheckBox)(frm).Single(Function(x) x.Text = strText)

        ' 腹部CT平扫 is ticked after 腹部B超 in the same group. The linked 腹部CT增强 must follow it, and
        ' 腹部B超 must be unticked.
        Click(fnBox("腹部B超"))
        Click(fnBox("腹部CT平扫"))
        Assert.True(fnBox("腹部CT增强").Checked)
        Assert.False(fnBox("腹部B超").Checked)
        ' The unticked item's instance is kept in clsUnCheckedItemIns with its first attribute
        ' marked "#ALTERNATIVE#".
        Assert.Equal("#ALTERNATIVE#", CType(fnBox("腹部B超").Parent, CPItem).clsUnCheckedItemIns.Single().attrItems(0).description)

        ' Clicking the group header 术前检验 must tick both of its items. The reason button stays
        ' hidden because the only unticked item is an alternative.
        Click(fnBox("术前检验"))
        Assert.True(fnBox("凝血功能").Checked AndAlso fnBox("肝肾功能").Checked)
        Assert.False(Find(Of Control)(frm, "btnReason").Visible)

        ' Clicking an executed item must leave it ticked, because its lock ignores the click.
        Click(fnBox("头孢呋辛 1.5g 静滴 每日两次"))
        Assert.True(fnBox("头孢呋辛 1.5g 静滴 每日两次").Checked)
    End Sub

    <Fact>
    Public Sub TypeCodesAndNamesMapBothWays()
        ' Each listed code must come back unchanged after going to a name and back.
        For Each strCode As String In {"A", "C", "D", "E", "F", "G", "H", "I", "Z"}
            Assert.Equal(strCode, CPCommonLib.GetCPTypeCode(CPCommonLib.GetCPTypeName(strCode)))
        Next
        Assert.Equal("药疗", CPCommonLib.GetCPTypeName("A"))
        ' An unknown code and Nothing both map to 其他, and an unknown name maps to Z.
        Assert.Equal("其他", CPCommonLib.GetCPTypeName("B"))
        Assert.Equal("其他", CPCommonLib.GetCPTypeName(Nothing))
        Assert.Equal("Z", CPCommonLib.GetCPTypeCode("未知"))
    End Sub

End Class
