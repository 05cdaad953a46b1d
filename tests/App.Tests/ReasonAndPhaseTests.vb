Imports System.IO
Imports System.Xml.Linq
Imports ClinicalPathWay

Public Class ReasonAndPhaseTests
    Inherits UiTest

    ''' <summary>
    ''' Reloads the data file on every call, so it reads what the form last wrote; Single throws
    ''' unless exactly one itemIns carries the id.
    ''' </summary>
    Private Shared Function ItemInstance(ByVal strID As String) As XElement
        Return XDocument.Load(DataFile).Descendants("itemIns").Single(Function(x) x.@id = strID)
    End Function

    ''' <summary>
    ''' Picks the first common reason in each entry, or in all but the last, and presses OK.
    ''' </summary>
    Private Shared Function WriteReasons(ByVal lstEntries As List(Of CPReasonItem), ByVal nLeftEmpty As Integer, Optional ByVal actBeforeOK As Action = Nothing) As Action(Of Form)
        ' The returned action is meant as an answer for Answering, which hands it the open reason
        ' dialog and runs it through BeginInvoke on that dialog.
        Return Sub(frm As Form)
                   ' Fills the caller's list, so the test can still inspect the entries after the
                   ' dialog has closed.
                   lstEntries.AddRange(All(Of CPReasonItem)(frm))
                   ' The upper bound leaves the last nLeftEmpty entries untouched. For example,
                   ' three entries with nLeftEmpty = 1 run i over 0 and 1 and leave the third
                   ' combo unset, while nLeftEmpty = 0 fills all three.
                   For i As Integer = 0 To lstEntries.Count - 1 - nLeftEmpty
                       Find(Of ComboBox)(lstEntries(i), "cmbReason").SelectedIndex = 0
                   Next
                   ' The hook runs after the selections and before OK, so it sees the chosen state
                   ' and can change the data file before the save happens.
                   If actBeforeOK IsNot Nothing Then actBeforeOK()
                   Find(Of Button)(frm, "btnOK").PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub ReasonsWrittenInTheDialogAreSavedAndTheButtonFollowsThem()
        Dim frm As CPMainForm = OpenPatient("P001", 1)
        Dim btnReason As Control = Find(Of Control)(frm, "btnReason")
        Assert.True(btnReason.Visible)

        Dim lstEntries As New List(Of CPReasonItem)
        Dim lstReasons As New List(Of IEnumerable(Of String))
        Dim frmReason As CPReasonForm = Nothing
        ' Clicking btnReason opens the reason dialog, and the single answer leaves the last entry
        ' empty. The hook copies every combo's items and keeps the dialog before OK closes it.
        Answering(Sub() Click(btnReason), WriteReasons(lstEntries, 1, Sub()
                                                                          lstReasons.AddRange(lstEntries.Select(Function(x) Find(Of ComboBox)(x, "cmbReason").Items.Cast(Of String)().ToList()))
                                                                          frmReason = CType(lstEntries(0).ParentForm, CPReasonForm)
                                                                      End Sub))

        ' The titles come out in the dialog's order. The reason type and the offered items of the
        ' first entry and the third entry are checked separately below.
        Assert.Equal({"影像检查", "术前检验", "奥美拉唑 40mg 静滴 每日一次"}, lstEntries.Select(Function(x) x.strTitle))
        Assert.Equal(CPCommonLib.Enum_ReasonType.UnexecuteOrder, lstEntries(0).eReasonType)
        Assert.Equal({"患者拒绝", "病情变化", "已在外院完成"}, lstReasons(0))
        Assert.Equal({"病情需要", "患者要求"}, lstReasons(2))
        ' The third entry was left empty, so the dialog does not report every reason as written.
        Assert.False(frmReason.bReasonAllWrited)
        ' SelectedIndex 0 picked the first offered item, and that is the text saved as the reason
        ' of I221 and I233.
        Assert.Equal("患者拒绝", ItemInstance("PHI12.I221").@reason)
        Assert.Equal("2", ItemInstance("PHI12.I222").@reasonType)
        Assert.Equal("患者拒绝", ItemInstance("PHI12.I233").@reason)
        ' X1 had no entry in the dialog, so no reason attribute is written for it.
        Assert.Null(ItemInstance("PHI12.X1").@reason)
        Assert.False(btnReason.Visible)
    End Sub

    <Fact>
    Public Sub AFailedSaveClearsTheReasons()
        Dim frm As CPMainForm = OpenPatient("P001", 1)
        Dim lstEntries As New List(Of CPReasonItem)
        Dim lstMessages As New List(Of String)
        ' Every status="5" in the data file becomes status="3" just before OK is pressed, so the
        ' save runs against altered data.
        Dim actBreakService As Action = Sub() File.WriteAllText(DataFile, File.ReadAllText(DataFile).Replace("status=""5""", "status=""3"""))
        ' There are two answers in order: the reason dialog gets WriteReasons, then the message
        ' box that follows is closed with OK and its text is kept.
        Answering(Sub() Click(Find(Of Control)(frm, "btnReason")), WriteReasons(lstEntries, 0, actBreakService), Reply(DialogResult.OK, lstMessages))

        Assert.Contains("临床路径保存失败！", lstMessages.Single())
        ' After the failed save, the first unit item instance held in the entry's Tag has its
        ' reason emptied, and btnReason stays visible.
        Assert.Equal(String.Empty, CType(lstEntries(0).Tag, IHDWSAccess.IHDExtended.UnitItemInstanceList)(0).reason)
        Assert.True(Find(Of Control)(frm, "btnReason").Visible)
    End Sub

    ''' <summary>
    ''' Answers the question, if there is one, keeps the phases offered (suggested ones marked *), and
    ''' picks one.
    ''' </summary>
    Private Shared Function ChoosePhase(ByVal strAnswer As String, ByVal strPhase As String, ByVal lstOffered As List(Of String)) As Action(Of Form)
        Return Sub(frm As Form)
                   ' Passing Nothing skips the question step, for phases that offer their next
                   ' phases without one.
                   If strAnswer IsNot Nothing Then
                       Click(All(Of CPItemRadioButton)(frm).Single(Function(x) x.Text = strAnswer))
                       Find(Of Button)(frm, "btnAnswer").PerformClick()
                   End If
                   Dim dgvPhaseList As DataGridView = Find(Of DataGridView)(frm, "dgvPhaseList")
                   Dim lstRows As List(Of DataGridViewRow) = dgvPhaseList.Rows.Cast(Of DataGridViewRow)().ToList()
                   ' Each row's first cell is kept, with "*" added when the row's background is
                   ' lime. For example, a lime row "手术日" is stored as "手术日*".
                   lstOffered.AddRange(lstRows.Select(Function(x) CStr(x.Cells(0).Value) & If(x.DefaultCellStyle.BackColor = Color.Lime, "*", "")))
                   ' Setting CurrentCell selects the wanted row. Single fails the answer, and so
                   ' the test, unless strPhase is offered exactly once.
                   dgvPhaseList.CurrentCell = lstRows.Single(Function(x) x.Cells(0).Value = strPhase).Cells(0)
                   Find(Of Button)(frm, "btnOK").PerformClick()
               End Sub
    End Function

    Private Shared Function PhaseInstances(ByVal strInstanceID As String) As List(Of String)
        ' Returns "phase:status" for each phaseInstance of the instance, in document order, for
        ' example "PH1:1".
        Return XDocument.Load(DataFile).Descendants("instance").Single(Function(x) x.@id = strInstanceID).Elements("phaseInstance").Select(Function(x) x.@phase & ":" & x.@status).ToList()
    End Function

    <Fact>
    Public Sub EssentialItemsWithoutReasonsSendTheUserToTheReasonDialog()
        Dim frm As CPMainForm = OpenPatient("P001", 1)
        Dim lstMessages As New List(Of String)
        ' The answers run in order: Yes to the confirmation, OK to the warning, then Cancel on the
        ' reason dialog that the form opens afterwards.
        Answering(Sub() Click(Find(Of Control)(frm, "btnGotoNext")), Reply(DialogResult.Yes, lstMessages), Reply(DialogResult.OK, lstMessages), Sub(x) Find(Of Button)(CType(x, CPReasonForm), "btnCancel").PerformClick())

        Assert.Equal({"确定要进入下一步骤吗？", "当前步骤中存在未执行的必选项目，请填写理由！"}, lstMessages)
        ' Cancelling leaves the phases as they were: PH1 keeps status 1 and PH2 keeps 0, with no
        ' new phase added.
        Assert.Equal({"PH1:1", "PH2:0"}, PhaseInstances("PI1"))
    End Sub

    <Fact>
    Public Sub SeveralNextPhasesAreChosenFromTheAnswersAndTheChoiceIsEntered()
        Dim frm As CPMainForm = OpenPatient("P001", 1)
        ' All reasons are filled first, so btnGotoNext does not send the user back to the reason
        ' dialog.
        Answering(Sub() Click(Find(Of Control)(frm, "btnReason")), WriteReasons(New List(Of CPReasonItem), 0))
        Dim lstOffered As New List(Of String)
        Answering(Sub() Click(Find(Of Control)(frm, "btnGotoNext")), Reply(DialogResult.Yes), ChoosePhase("是，行阑尾切除术", "手术日", lstOffered))

        Assert.Equal({"手术日*", "保守治疗"}, lstOffered)
        ' Entering 手术日 moves PH2 to status 1 and appends PH3 with status 0.
        Assert.Equal({"PH1:1", "PH2:1", "PH3:0"}, PhaseInstances("PI1"))
        ' Exactly one node is activated, and it and the header label both show the chosen phase.
        Assert.Equal("手术日", All(Of CPNode)(frm).Single(Function(x) x.bActivated).clsPhase.name)
        Assert.Equal("手术日", Find(Of Label)(frm, "lblPhaseName").Text)
    End Sub

    <Fact>
    Public Sub APhaseWithoutQuestionsOffersItsNextPhasesAtOnce()
        Dim frm As CPMainForm = OpenPatient("P001", 1)
        Answering(Sub() Click(Find(Of Control)(frm, "btnReason")), WriteReasons(New List(Of CPReasonItem), 0))
        ' The first step goes through 保守治疗. The reasons of the new phase must then be written
        ' before the next move.
        Answering(Sub() Click(Find(Of Control)(frm, "btnGotoNext")), Reply(DialogResult.Yes), ChoosePhase("否，先保守治疗", "保守治疗", New List(Of String)))
        Answering(Sub() Click(Find(Of Control)(frm, "btnReason")), WriteReasons(New List(Of CPReasonItem), 0))
        Dim lstOffered As New List(Of String)
        Answering(Sub() Click(Find(Of Control)(frm, "btnGotoNext")), Reply(DialogResult.Yes), ChoosePhase(Nothing, "术后恢复", lstOffered))

        ' No row is lime here, so neither offered phase carries "*".
        Assert.Equal({"保守治疗", "术后恢复"}, lstOffered)
        Assert.Equal({"PH1:1", "PH2:1", "PH4:1", "PH5:0"}, PhaseInstances("PI1"))
    End Sub

    <Fact>
    Public Sub APhaseThatCannotFollowIsRefusedWithItsReason()
        Dim frm As CPMainForm = OpenPatient("P001", 1)
        Answering(Sub() Click(Find(Of Control)(frm, "btnReason")), WriteReasons(New List(Of CPReasonItem), 0))
        Dim lstMessages As New List(Of String)
        ' The choice is refused, so a fourth answer closes the message box that explains why.
        Answering(Sub() Click(Find(Of Control)(frm, "btnGotoNext")), Reply(DialogResult.Yes), ChoosePhase("症状已缓解，准备出院", "出院日", New List(Of String)), Reply(DialogResult.OK, lstMessages))

        Assert.Equal("无法进入下一步骤：出院日不能接在术前评估之后。", lstMessages.Single())
        ' The refused move writes nothing, so PI1 still ends at PH2 with status 0.
        Assert.Equal({"PH1:1", "PH2:0"}, PhaseInstances("PI1"))
    End Sub

    <Fact>
    Public Sub TheSecondPathwayOfAPatientSavesItsReasonsAndMovesOnInItsOwnData()
        Dim frm As CPMainForm = OpenPatient("P002", 1)
        ' Index 1 switches the form to the patient's second pathway, and the reasons and the move
        ' below apply to it.
        Find(Of ComboBox)(frm, "cmbCPList").SelectedIndex = 1
        Answering(Sub() Click(Find(Of Control)(frm, "btnReason")), WriteReasons(New List(Of CPReasonItem), 0))
        Answering(Sub() Click(Find(Of Control)(frm, "btnGotoNext")), Reply(DialogResult.Yes))

        Assert.Equal("患者拒绝", ItemInstance("PHI31.J111").@reason)
        Assert.Equal({"HP1:1", "HP2:0"}, PhaseInstances("PI3"))
        ' The first pathway of P002 keeps its single phase untouched.
        Assert.Equal({"PH1:0"}, PhaseInstances("PI2"))
    End Sub

    <Fact>
    Public Sub TheLastPhaseFinishesThePathway()
        ' Visit 2 of P004 opens at its last phase, so btnGotoNext offers to finish the pathway.
        Dim frm As CPMainForm = OpenPatient("P004", 2)
        Dim lstStatus As New List(Of CPCommonLib.Enum_CPStatus)
        ' Collects each status the form raises, to check that exactly one event is sent.
        AddHandler frm.CPStatusChanged, Sub(x) lstStatus.Add(x)
        Dim lstMessages As New List(Of String)
        Assert.Equal(" 完成路径", Find(Of VicoLib.ImageLabel)(frm, "btnGotoNext").strContent)
        Answering(Sub() Click(Find(Of Control)(frm, "btnGotoNext")), Reply(DialogResult.Yes, lstMessages))

        Assert.Equal("确定要完成路径吗？", lstMessages.Single())
        Assert.Equal(CPCommonLib.Enum_CPStatus.Finished, lstStatus.Single())
        ' Finishing writes status "2" on instance PI4.
        Assert.Equal("2", XDocument.Load(DataFile).Descendants("instance").Single(Function(x) x.@id = "PI4").@status)
    End Sub

    <Fact>
    Public Sub ExitingThePathwayEndsItAndTellsTheHost()
        Dim frm As CPMainForm = OpenPatient("P001", 1)
        Dim lstStatus As New List(Of CPCommonLib.Enum_CPStatus)
        AddHandler frm.CPStatusChanged, Sub(x) lstStatus.Add(x)
        Dim lstMessages As New List(Of String)
        ' After the Yes confirmation, an OK message box reports the result, and both texts are
        ' collected.
        Answering(Sub() Click(Find(Of Control)(frm, "btnExitPath")), Reply(DialogResult.Yes, lstMessages), Reply(DialogResult.OK, lstMessages))

        Assert.Equal({"退出操作不可恢复，确定要退出路径吗？", "退出临床路径成功！"}, lstMessages)
        Assert.Equal(CPCommonLib.Enum_CPStatus.Exit, lstStatus.Single())
        Assert.Equal("3", XDocument.Load(DataFile).Descendants("instance").Single(Function(x) x.@id = "PI1").@status)
        Assert.False(Find(Of Control)(frm, "btnGotoNext").Visible)
    End Sub

    <Fact>
    Public Sub TheHostCanExitThePathway()
        Dim frm As CPMainForm = OpenPatient("P002", 1)
        Dim lstStatus As New List(Of CPCommonLib.Enum_CPStatus)
        AddHandler frm.CPStatusChanged, Sub(x) lstStatus.Add(x)
        ' Called directly as the host would; on success no dialog is expected, so Answering is not
        ' used.
        Assert.True(frm.ExitPath("P002"))
        Assert.Equal("3", XDocument.Load(DataFile).Descendants("instance").Single(Function(x) x.@id = "PI2").@status)

        ' With no pathway left in progress the service reports no success.
        Dim bExited As Boolean = True
        Dim lstMessages As New List(Of String)
        ' The second call shows a failure message box, so it is wrapped in Answering to close that
        ' box.
        Answering(Sub() bExited = frm.ExitPath("P002"), Reply(DialogResult.OK, lstMessages))
        Assert.False(bExited)
        Assert.Equal("退出临床路径失败！", lstMessages.Single())
        ' Only the first, successful exit raised a status event.
        Assert.Equal(CPCommonLib.Enum_CPStatus.Exit, lstStatus.Single())
    End Sub

End Class
