Imports ClinicalPathWay
Imports IHDWSAccess.IHDExtended.IHDClinicalPathway

Public Class PathwayScreenTests
    Inherits UiTest

    <Fact>
    Public Sub OpeningAPatientShowsHeaderGraphAndCurrentItems()
        Dim frm As CPMainForm = OpenPatient("P001", 1)

        Assert.Equal(String.Empty, frm.strErr)
        Assert.Equal("张三", Find(Of Label)(frm, "lblPatientName").Text)
        Assert.Equal("急性阑尾炎临床路径", Find(Of Label)(frm, "lblCPName").Text)
        Dim lstNodes As List(Of CPNode) = All(Of CPNode)(Find(Of CPPad)(frm, "pnlCPPad"))
        Assert.Equal({"入院第1天", "术前评估", "手术日", "保守治疗", "术后恢复", "出院日"}, lstNodes.Select(Function(x) x.clsPhase.name))
        Assert.Equal({0, 1, 2, 2, 3, 4}, lstNodes.Select(Function(x) x.nLevel))
        Assert.Equal({True, True, False, False, False, False}, lstNodes.Select(Function(x) x.bExecuted))
        Assert.Equal({False, True, False, False, False, False}, lstNodes.Select(Function(x) x.bActivated))
        Assert.Equal(CPNode.Enum_NodeType.Repeatable, lstNodes(3).eNodeType)
        Assert.Equal(CPNode.Enum_NodeType.Merged, lstNodes(4).eNodeType)

        Dim lstPads As List(Of CPItemPad) = All(Of CPItemPad)(frm)
        Assert.Equal({"药疗", "检验", "检查", "护理"}, lstPads.OrderBy(Function(x) x.Top).Select(Function(x) x.strTitle))
        Dim lstBoxes As List(Of CPItemCheckBox) = All(Of CPItemCheckBox)(lstPads(0).Parent)
        Dim cbExecuted As CPItemCheckBox = lstBoxes.Single(Function(x) x.Text.StartsWith("头孢呋辛"))
        Assert.True(cbExecuted.Checked AndAlso cbExecuted.bReadOnly)
        Assert.Equal(Color.Red, lstBoxes.Single(Function(x) x.Text = "凝血功能").ForeColor)
        Assert.Equal(Color.Blue, lstBoxes.Single(Function(x) x.Text = "禁食水").ForeColor)
        Assert.Equal(Color.DarkOrange, lstBoxes.Single(Function(x) x.Text.StartsWith("奥美拉唑")).ForeColor)
    End Sub

    <Fact>
    Public Sub LoadingAnInvalidPatientOrOneWithoutPathwaySetsTheError()
        Dim frm As New CPMainForm
        Dim clsInvalid = Patient(Nothing, 1)
        Assert.False(frm.LoadPatientData(clsInvalid.Key, clsInvalid.Value))
        Assert.Equal("病人信息加载错误！", frm.strErr)

        Dim clsNoPathway = Patient("P003", 1)
        frm.LoadPatientData(clsNoPathway.Key, clsNoPathway.Value)
        Assert.Equal("当前病人未引入临床路径！", frm.strErr)
        Assert.False(Find(Of Control)(frm, "tabManager").Enabled)
        frm.Dispose()
    End Sub

End Class
