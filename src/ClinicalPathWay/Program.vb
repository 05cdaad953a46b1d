Imports IHDWSAccess.IHDExtended

Namespace ClinicalPathWay
''' <summary>
''' The host's part: the patient from the command line, CPMainForm opened on it, and its events
''' written to standard output.
''' Arguments: patientID visitID name sex inpNo diagnosis [admin]
''' </summary>
Module Program

    Sub Main(ByVal args As String())
        ReDim Preserve args(6)
        Dim stPatientInfo As New CommonLib.GlobalType.Struct_PatientInfo
        stPatientInfo.strPatientID = args(0)
        stPatientInfo.strName = args(2)
        stPatientInfo.strSex = args(3)
        Dim stVisitInfo As New CommonLib.GlobalType.Struct_VisitInfo
        stVisitInfo.struINPVisitInfo.nVisitID = CInt(Val(args(1)))
        stVisitInfo.struINPVisitInfo.strINP_NO = args(4)
        stVisitInfo.struINPVisitInfo.strDiagnosis = args(5)

        Dim frmMain As New CPMainForm
        AddHandler frmMain.ClinicalPathwayItemSubmited, AddressOf CPMainForm_ItemSubmited
        AddHandler frmMain.CPStatusChanged, AddressOf CPMainForm_CPStatusChanged
        frmMain.LoadPatientData(stPatientInfo, stVisitInfo)
        If Not String.IsNullOrEmpty(frmMain.strErr) Then Console.WriteLine(frmMain.strErr)
        If args(6) = "admin" Then
            frmMain.Open(Enum_CPFormType.CPAdmin)
        Else
            frmMain.Open(Enum_CPFormType.CPManager)
        End If
        Application.Run(frmMain)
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
