Imports System.IO
Imports ClinicalPathWay
Imports IHDWSAccess.IHDExtended.IHDClinicalPathway

''' <summary>
''' The screens a host opens: the maintenance tab, the choice of a pathway, the bind wizard and the
''' evaluation.
''' </summary>
Public Class HostScreenTests
    Inherits UiTest

    ''' <summary>
    ''' Passing True as the third argument to OpenPatient is expected to open the maintenance tab.
    ''' The test checks its caption and the address given to the embedded web browser control.
    ''' Clicking tabManager must then switch the caption to the execution title with the patient's
    ''' name and show all six phase nodes, so the execution tab still works after starting on
    ''' maintenance.
    ''' </summary>
    <Fact>
    Public Sub TheMaintenanceTabShowsTheConfiguredAddressAndTheExecutionTabStaysReachable()
        Dim frm As CPMainForm = OpenPatient("P001", 1, True)
        Assert.Equal("临床路径维护", frm.Text)
        Assert.Equal("http://127.0.0.1:8081/clinicalpathway/", All(Of AxSHDocVw.AxWebBrowser)(frm).Single().Text)

        Click(Find(Of Control)(frm, "tabManager"))
        Assert.Equal("路径执行——张三", frm.Text)
        Assert.Equal(6, All(Of CPNode)(frm).Count)
    End Sub

    <Fact>
    Public Sub TheMaintenanceAddressComesFromTheSettingFileOrTheBuiltInOne()
        ' The setting file sits in the program folder that GlobalData reports, so the test
        ' rewrites the same file the form reads.
        Dim strSettingFile As String = Path.Combine(SystemData.GlobalData.g_strExecutable, "SystemSetting.xml")
        ' The shipped content is kept so that Finally can write it back; otherwise later tests
        ' would see the last rewritten or deleted file.
        Dim strShipped As String = File.ReadAllText(strSettingFile)
        Try
            ' A src attribute that holds an address must be used as it stands. A new CPAdminForm
            ' is shown for each case, so each content of the file is checked on its own form.
            File.WriteAllText(strSettingFile, "<SystemSetting><ClinicalPathway src=""http://127.0.0.1:9090/cp/"" /></SystemSetting>")
            Assert.Equal("http://127.0.0.1:9090/cp/", All(Of AxSHDocVw.AxWebBrowser)(Shown(New CPAdminForm)).Single().Text)

            ' An empty src must fall back to the built-in address rather than yield an empty one.
            File.WriteAllText(strSettingFile, "<SystemSetting><ClinicalPathway src="""" /></SystemSetting>")
            Assert.Equal("http://203.0.113.58:8081/clinicalpathway/", All(Of AxSHDocVw.AxWebBrowser)(Shown(New CPAdminForm)).Single().Text)

            ' With the file gone the same built-in address is expected, so a missing file and an
            ' empty setting behave alike.
            File.Delete(strSettingFile)
            Assert.Equal("http://203.0.113.58:8081/clinicalpathway/", All(Of AxSHDocVw.AxWebBrowser)(Shown(New CPAdminForm)).Single().Text)
        Finally
            File.WriteAllText(strSettingFile, strShipped)
        End Try
    End Sub

    ''' <summary>
    ''' Department 310625 with diagnosis K35 is expected to list exactly these two pathways in this
    ''' order. Only the first row may carry the legend label's fill colour, and the form's current
    ''' pathway must be CP01, which the wizard test below shows is that first row.
    ''' </summary>
    <Fact>
    Public Sub TheChoiceListsTheDepartmentsAndParentsPathwaysWithThePreferredOneShadedAndCurrent()
        Dim frm As CPChooseForm = Shown(New CPChooseForm With {.strDeptID = "310625", .strDiagCode = "K35"})
        Dim dgvPathList As DataGridView = Find(Of DataGridView)(frm, "dgvPathList")

        Assert.Equal({"急性阑尾炎临床路径", "急性阑尾炎腹腔镜手术临床路径"}, dgvPathList.Rows.Cast(Of DataGridViewRow)().Select(Function(x) CStr(x.Cells(0).Value)))
        Assert.Equal(Find(Of RoundAngleLabel)(frm, "lblRecommandedColor").clrFill, dgvPathList.Rows(0).DefaultCellStyle.BackColor)
        Assert.NotEqual(dgvPathList.Rows(0).DefaultCellStyle.BackColor, dgvPathList.Rows(1).DefaultCellStyle.BackColor)
        Assert.Equal("CP01", frm.clsPathway.id)

        ' The legend's rounded shape fills a wide, short label too.
        Dim lblRecommanded As RoundAngleLabel = Find(Of RoundAngleLabel)(frm, "lblRecommandedColor")
        ' A 200 by 30 label is much wider than tall. The pixel at (2, 15) lies two pixels in from
        ' the left edge at mid-height, so it keeps the fill colour only if the filled shape
        ' reaches almost the full width there.
        lblRecommanded.Size = New Size(200, 30)
        Using bmp As New Bitmap(200, 30)
            lblRecommanded.DrawToBitmap(bmp, New Rectangle(0, 0, 200, 30))
            Assert.Equal(lblRecommanded.clrFill.ToArgb(), bmp.GetPixel(2, 15).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub TheWizardBindsTheChosenPathwayAndGoesBackForwardAndToTheManager()
        ' The patient's fields are handed over as one argument array, in the same order as the
        ' other tests use, before the wizard is built.
        Program.ReadPatient({"P003", "1", "赵六", "女", "Z0003", "急性阑尾炎"})
        Dim frm As WizardForm = Program.NewBindWizard("310625", "K35")
        ' Console.Out is swapped for a StringWriter so that the lines printed on each choice and
        ' on leaving for the manager can be checked at the end. Finally restores the original
        ' writer so later tests' output is not captured.
        Dim swOut As New StringWriter
        Dim twConsole As TextWriter = Console.Out
        Console.SetOut(swOut)
        Try
            Shown(frm)
            Dim frmChoose As CPChooseForm = All(Of CPChooseForm)(frm).Single()
            ' No request sheets belong to this step, so the sheet list is expected to stay hidden.
            Assert.False(Find(Of Control)(frm, "dgvApplySheet").Visible)
            Dim dgvPathList As DataGridView = Find(Of DataGridView)(frmChoose, "dgvPathList")
            ' Row 1 is the second pathway, which the expected output names as CP03.
            dgvPathList.CurrentCell = dgvPathList.Rows(1).Cells(0)

            ' 下一步 must bind the chosen pathway and show the success page with its name, and the
            ' close button's caption changes to the finish text.
            Find(Of Button)(frm, "btnNext").PerformClick()
            Dim frmBindSuccess As CPBindSuccessForm = All(Of CPBindSuccessForm)(frm).Single()
            Assert.Equal("急性阑尾炎腹腔镜手术临床路径", frmBindSuccess.strCPName)
            Assert.Equal("完  成", Find(Of Button)(frm, "btnClose").Text)

            ' Going back must reuse the very same choice form with both rows still listed, and the
            ' close caption returns to the cancel text.
            Find(Of Button)(frm, "btnPrevious").PerformClick()
            Assert.Same(frmChoose, All(Of CPChooseForm)(frm).Single())
            Assert.Equal(2, dgvPathList.Rows.Count)
            Assert.Equal("取  消", Find(Of Button)(frm, "btnClose").Text)

            ' Choosing row 0 and moving on again prints a second choice line, this time for CP01.
            ' The success page's button to the manager must then hide the wizard.
            dgvPathList.CurrentCell = dgvPathList.Rows(0).Cells(0)
            Find(Of Button)(frm, "btnNext").PerformClick()
            Click(Find(Of Control)(frmBindSuccess, "btnGotoCPManager"))
            Assert.False(frm.Visible)
        Finally
            Console.SetOut(twConsole)
        End Try
        ' Empty entries are dropped when splitting, so a trailing newline adds no element. The
        ' three lines must appear in exactly this order, with one line per choice and none for
        ' going back.
        Assert.Equal({"Pathway chosen: CP03 急性阑尾炎腹腔镜手术临床路径", "Pathway chosen: CP01 急性阑尾炎临床路径", "GotoCPManager: BindCP"}, swOut.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

    ''' <summary>
    ''' A host's step with request sheets: 下一步 first moves on to the next sheet, and a host may
    ''' refuse any selection, the first one included.
    ''' </summary>
    <Fact>
    Public Sub TheSheetListIsWalkedBeforeTheNextStepAndTheHostMayRefuseASelection()
        Dim frm As New WizardForm
        ' The first step carries two request sheets and asks for them to be shown; the second step
        ' is a plain finish step.
        Dim lstSheets As New IHDWSAccess.IHDExtended.UnitItemGroupList From {New UnitItemGroup With {.name = "血常规申请单"}, New UnitItemGroup With {.name = "腹部CT申请单"}}
        frm.NaviInfoList.Add(New WizardElement With {.strTitle = "申请单", .objMain = New VicoLib.VicoForm, .bShowApplySheet = True, .clsApplySheetList = lstSheets})
        frm.NaviInfoList.Add(New WizardElement With {.strTitle = "完成", .objMain = New VicoLib.VicoForm})
        Dim lstSelected As New List(Of String)
        ' The handler records every sheet it is told about and refuses each selection by setting
        ' bCancel.
        AddHandler frm.ApplySheetSelectionChanged, Sub(e As WizardEventArgs)
                                                       lstSelected.Add(e.clsCurItemGroup.name)
                                                       e.bCancel = True
                                                   End Sub
        Shown(frm)
        ' A single 下一步 click is expected to report both sheets. Distinct allows a sheet to be
        ' reported more than once. Because every selection is refused, the wizard must not reach
        ' the finish step, and the close button still shows the cancel text.
        Find(Of Button)(frm, "btnNext").PerformClick()

        Assert.Equal({"血常规申请单", "腹部CT申请单"}, lstSelected.Distinct())
        Assert.Equal("取  消", Find(Of Button)(frm, "btnClose").Text)
    End Sub

    <Fact>
    Public Sub FinishingTheWizardTellsTheHost()
        Program.ReadPatient({"P003", "1", "赵六", "女", "Z0003", "急性阑尾炎"})
        Dim frm As WizardForm = Shown(Program.NewBindWizard("310625", "K35"))
        Dim nFinished As Integer = 0
        ' Counting the events, rather than only noting that one came, also catches Finished being
        ' raised twice.
        AddHandler frm.Finished, Sub(e) nFinished += 1
        ' 下一步 reaches the success page, and the close button, which then reads as finish, must
        ' raise Finished.
        Find(Of Button)(frm, "btnNext").PerformClick()
        Find(Of Button)(frm, "btnClose").PerformClick()
        Assert.Equal(1, nFinished)
    End Sub

    <Fact>
    Public Sub WithoutAChoiceTheWizardStaysOnTheFirstStep()
        Program.ReadPatient({"P003", "1", "赵六", "女", "Z0003", "急性阑尾炎"})
        ' Diagnosis K99 is expected to offer no pathway to choose. The one message shown on 下一步 is
        ' captured, and no success page may be created.
        Dim frm As WizardForm = Shown(Program.NewBindWizard("310625", "K99"))
        Dim lstMessages As New List(Of String)
        Answering(Sub() Find(Of Button)(frm, "btnNext").PerformClick(), Reply(DialogResult.OK, lstMessages))

        Assert.Equal("请选择临床路径！", lstMessages.Single())
        Assert.Empty(All(Of CPBindSuccessForm)(frm))
    End Sub

    <Fact>
    Public Sub TheEvaluationReturnsCheckedItemsAsOneAndTheOthersAsZeroWithTheComments()
        Program.ReadPatient({"P001", "1", "张三", "男", "Z0001", "急性阑尾炎"})
        Dim frm As CPEvaluateForm = Shown(Program.NewEvaluateForm())
        ' The evaluation items are the check boxes inside cblEvaluateItems, listed in the
        ' service's order.
        Dim lstBoxes As List(Of CPItemCheckBox) = All(Of CPItemCheckBox)(Find(Of CPItem)(frm, "cblEvaluateItems"))
        Assert.Equal({"入院诊断符合路径标准", "住院天数符合标准", "无严重并发症"}, lstBoxes.Select(Function(x) x.Text))
        Click(lstBoxes(0))
        Click(lstBoxes(2))
        Find(Of TextBox)(frm, "txtComments").Text = "按期出院"
        Click(Find(Of CheckBox)(frm, "cbIsPass"))

        ' Results are expected with the ticked items first, each with result 1, then the unticked
        ' item with 0. Every result carries the same comment text, so E2 comes after E3 although
        ' it was listed second.
        Assert.Equal({"E1 1 按期出院", "E3 1 按期出院", "E2 0 按期出院"}, frm.EvaluateResults.Select(Function(x) x.evalID & " " & x.result & " " & x.comments))
        Assert.True(frm.bIsPass)
    End Sub

    ''' <summary>
    ''' The service does not know P009. Creating the evaluation form must show exactly one message:
    ''' the fetch-failure text and, on a new line, the service's own error. The form must still
    ''' open, with no results.
    ''' </summary>
    <Fact>
    Public Sub AnEvaluationOfAPatientTheServiceDoesNotKnowOpensWithoutAPathway()
        Program.ReadPatient({"P009", "1", "孙七", "男", "Z0009", "急性阑尾炎"})
        Dim frm As CPEvaluateForm = Nothing
        Dim lstMessages As New List(Of String)
        Answering(Sub() frm = Program.NewEvaluateForm(), Reply(DialogResult.OK, lstMessages))

        Assert.Equal("临床路径数据获取失败！" & Environment.NewLine & "病人P009第1次住院不存在！", lstMessages.Single())
        Assert.Empty(Shown(frm).EvaluateResults)
    End Sub

End Class
