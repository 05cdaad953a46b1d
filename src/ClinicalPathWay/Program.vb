Imports IHDWSAccess.IHDExtended

Namespace ClinicalPathWay
''' <summary>
''' The host's part: the patient from the command line, then the screen it asks for, with what the
''' screen hands back written to standard output.
''' Arguments: patientID visitID name sex inpNo diagnosis [admin | choose deptID diagCode | evaluate]
''' </summary>
Module Program

    Private m_stPatientInfo As New CommonLib.GlobalType.Struct_PatientInfo
    Private m_stVisitInfo As New CommonLib.GlobalType.Struct_VisitInfo

    Sub Main(ByVal args As String())
        ReDim Preserve args(8)
        ReadPatient(args)
        Select Case args(6)
            Case "choose"
                Application.Run(NewBindWizard(args(7), args(8)))
            Case "evaluate"
                Evaluate()
            Case Else
                Application.Run(NewMainForm(args(6) = "admin"))
        End Select
    End Sub

    Friend Sub ReadPatient(ByVal args As String())
        m_stPatientInfo.strPatientID = args(0)
        m_stPatientInfo.strName = args(2)
        m_stPatientInfo.strSex = args(3)
        m_stVisitInfo.struINPVisitInfo.nVisitID = CInt(Val(args(1)))
        m_stVisitInfo.struINPVisitInfo.strINP_NO = args(4)
        m_stVisitInfo.struINPVisitInfo.strDiagnosis = args(5)
    End Sub

    Friend Function NewMainForm(ByVal bAdmin As Boolean) As CPMainForm
        Dim frmMain As New CPMainForm
        AddHandler frmMain.ClinicalPathwayItemSubmited, AddressOf CPMainForm_ItemSubmited
        AddHandler frmMain.CPStatusChanged, AddressOf CPMainForm_CPStatusChanged
        frmMain.LoadPatientData(m_stPatientInfo, m_stVisitInfo)
        If Not String.IsNullOrEmpty(frmMain.strErr) Then Console.WriteLine(frmMain.strErr)
        ' Without a pathway to execute, the maintenance tab opens instead.
        If bAdmin OrElse Not String.IsNullOrEmpty(frmMain.strErr) Then
            frmMain.Open(Enum_CPFormType.CPAdmin)
        Else
            frmMain.Open(Enum_CPFormType.CPManager)
        End If
        Return frmMain
    End Function

    ''' <summary>
    ''' Two steps: choosing a pathway of the department and diagnosis, then the patient bound to it.
    ''' Binding is the host's own work, so the choice, the end of the wizard and the way to the pathway
    ''' management are only written out. Without a choice the wizard stays on the first step.
    ''' </summary>
    Friend Function NewBindWizard(ByVal strDeptID As String, ByVal strDiagCode As String) As WizardForm
        Dim frmChoose As New CPChooseForm
        frmChoose.strDeptID = strDeptID
        frmChoose.strDiagCode = strDiagCode
        Dim frmBindSuccess As New CPBindSuccessForm
        frmBindSuccess.strPatientName = m_stPatientInfo.strName
        frmBindSuccess.strPatientID = m_stPatientInfo.strPatientID
        frmBindSuccess.strSex = m_stPatientInfo.strSex
        frmBindSuccess.strVisitID = m_stVisitInfo.struINPVisitInfo.nVisitID.ToString()
        frmBindSuccess.strInpNo = m_stVisitInfo.struINPVisitInfo.strINP_NO
        frmBindSuccess.strDiagnosis = m_stVisitInfo.struINPVisitInfo.strDiagnosis
        AddHandler frmBindSuccess.GotoCPManager, Sub(eEvent As CommonLib.GlobalEnum.Enum_Action) Console.WriteLine("GotoCPManager: " & eEvent.ToString())

        Dim frmWizard As New WizardForm
        frmWizard.NaviInfoList.Add(New WizardElement With {.strTitle = "选择临床路径", .objMain = frmChoose, .bPreviousEnable = True})
        frmWizard.NaviInfoList.Add(New WizardElement With {.strTitle = "引入临床路径", .objMain = frmBindSuccess, .bPreviousEnable = True})
        AddHandler frmWizard.NextStepEntering, Sub(e As WizardEventArgs)
                                                   If e.objCurFrm IsNot frmChoose Then Exit Sub
                                                   If frmChoose.clsPathway Is Nothing Then
                                                       CommonLib.GlobalFunc.MeDNAMsgBox(frmWizard, "请选择临床路径！", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning, "集成医疗终端", MessageBoxDefaultButton.Button1)
                                                       e.bCancel = True
                                                       Exit Sub
                                                   End If
                                                   frmBindSuccess.strCPName = frmChoose.clsPathway.name
                                                   Console.WriteLine("Pathway chosen: " & frmChoose.clsPathway.id & " " & frmChoose.clsPathway.name)
                                               End Sub
        AddHandler frmWizard.Finished, Sub(e As WizardEventArgs) Console.WriteLine("Finished")
        Return frmWizard
    End Function

    ''' <summary>
    ''' The evaluation of the patient's pathway in progress, or without a pathway when the service has
    ''' none for the patient.
    ''' </summary>
    Friend Function NewEvaluateForm() As CPEvaluateForm
        Dim clsPathwayInstanceList As New PathwayInstanceList
        Try
            CommonLib.GlobalType.IHDObject.clsClinicalPathwayAdmin.QueryPathwayInstance(m_stPatientInfo.strPatientID, m_stVisitInfo.struINPVisitInfo.nVisitID.ToString(), True, clsPathwayInstanceList)
        Catch ex As Exception
            CommonLib.GlobalFunc.MeDNAMsgBox(Nothing, "临床路径数据获取失败！", CommonLib.GlobalFunc.GetIHDWSExceptionString(ex), MessageBoxButtons.OK, MessageBoxIcon.Error, "集成医疗终端", MessageBoxDefaultButton.Button1)
        End Try
        Dim frmEvaluate As New CPEvaluateForm
        If clsPathwayInstanceList.Count > 0 Then frmEvaluate.clsPathway = clsPathwayInstanceList(0).pathway
        Return frmEvaluate
    End Function

    ''' <summary>
    ''' Writes the results when the evaluation closes.
    ''' </summary>
    Private Sub Evaluate()
        Dim frmEvaluate As CPEvaluateForm = NewEvaluateForm()
        frmEvaluate.ShowDialog()
        For Each clsResult As IHDClinicalPathway.EvaluationResult In frmEvaluate.EvaluateResults
            Console.WriteLine(String.Format("EvaluateResult: {0} {1} {2}", clsResult.evalID, clsResult.result, clsResult.comments))
        Next
        Console.WriteLine("bIsPass: " & frmEvaluate.bIsPass.ToString())
    End Sub

    Private Sub CPMainForm_ItemSubmited(ByVal clsItemList As UnitItemList, ByVal clsItemGroupList As UnitItemGroupList, ByVal clsItemInsList As UnitItemInstanceList, ByVal clsItemGroupInsList As UnitItemGroupInstanceList)
        Console.WriteLine("ClinicalPathwayItemSubmited")
        For Each clsItem As IHDClinicalPathway.UnitItem In clsItemList
            Console.WriteLine("  item: " & clsItem.content)
        Next
        For Each clsItemGroup As IHDClinicalPathway.UnitItemGroup In clsItemGroupList
            Console.WriteLine("  item group: " & clsItemGroup.name)
        Next
        For Each clsItemIns As IHDClinicalPathway.UnitItemInstance In clsItemInsList
            Console.WriteLine("  item instance: " & clsItemIns.contents)
        Next
        For Each clsItemGroupIns As IHDClinicalPathway.UnitItemGroupInstance In clsItemGroupInsList
            Console.WriteLine("  item group instance: " & clsItemGroupIns.name)
        Next
    End Sub

    Private Sub CPMainForm_CPStatusChanged(ByVal eCPStatus As CPCommonLib.Enum_CPStatus)
        Console.WriteLine("CPStatusChanged: " & eCPStatus.ToString())
    End Sub

End Module
End Namespace
