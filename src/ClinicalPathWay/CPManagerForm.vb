' Embeds a ClinicalPathwayForm in a panel and wraps it: patient and visit data, exit, and refresh
' calls are passed to the embedded form, and its ItemSubmited and CPStatusChanged events are
' raised again unchanged to this form's listeners. When the embedded form raises DataRefreshed,
' the pathway combo box is rebound, the first matching pathway is preselected, and the combo or
' the name label is shown depending on how many pathways came back.
Imports CPCommonLib
Imports IHDWSAccess.IHDExtended

Namespace ClinicalPathWay
Public Class CPManagerForm

    Public Event ClinicalPathwayItemSubmited(ByVal clsItemList As IHDWSAccess.IHDExtended.UnitItemList, ByVal clsItemGroupList As IHDWSAccess.IHDExtended.UnitItemGroupList, ByVal clsItemInsList As IHDWSAccess.IHDExtended.UnitItemInstanceList, ByVal clsItemGroupInsList As IHDWSAccess.IHDExtended.UnitItemGroupInstanceList)
    Event CPStatusChanged(ByVal eCPStatus As CPCommonLib.Enum_CPStatus)

    Private m_PatientInfo As New CommonLib.GlobalType.Struct_PatientInfo
    Private m_VisitInfo As New CommonLib.GlobalType.Struct_VisitInfo

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below bind to the embedded form's DataRefreshed,
    ''' ItemSubmited and CPStatusChanged events; the instance exists from construction but is only
    ''' placed in the panel on Load.
    ''' </summary>
    Private WithEvents m_frmCPContent As New ClinicalPathwayForm




    Private Sub CPManagerForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '加载界面
        m_frmCPContent.TopLevel = False
        m_frmCPContent.Location = New Point(0, 0)
        m_frmCPContent.Dock = DockStyle.Fill
        ' The form was made non-top-level just above, because WinForms refuses to add a top-level
        ' form to another control's Controls; Dock Fill keeps it sized to the panel.
        pnlCPContent.Controls.Add(m_frmCPContent)
        m_frmCPContent.Show()
    End Sub

    ''' <summary>
    ''' Stores both structures first, then hands them to the embedded form, and fills the header
    ''' labels from the stored copies; the visit ID is the number from struINPVisitInfo turned into
    ''' text.
    ''' </summary>
    Public Function LoadPatientData(ByVal PatientInfo As CommonLib.GlobalType.Struct_PatientInfo, ByVal VisitInfo As CommonLib.GlobalType.Struct_VisitInfo) As Boolean
        '加载基本信息

        Me.m_PatientInfo = PatientInfo
        Me.m_VisitInfo = VisitInfo

        '加载路径内容
        m_frmCPContent.LoadPatientData(PatientInfo, VisitInfo, False)


        '加载信息
        lblPatientName.Text = Me.m_PatientInfo.strName
        lblPatientID.Text = Me.m_PatientInfo.strPatientID
        lblVisitID.Text = Me.m_VisitInfo.struINPVisitInfo.nVisitID.ToString
        lblSex.Text = Me.m_PatientInfo.strSex
        lblInpNo.Text = Me.m_VisitInfo.struINPVisitInfo.strINP_NO
        lblDiagnosis.Text = Me.m_VisitInfo.struINPVisitInfo.strDiagnosis

    End Function

#Region " Property "

    ''' <summary>
    ''' Setting either property only replaces the stored structure; it neither reloads the embedded
    ''' form nor updates the header labels, which only LoadPatientData does.
    ''' </summary>
    Public Property stPatientInfo() As CommonLib.GlobalType.Struct_PatientInfo
        Get
            Return m_PatientInfo
        End Get
        Set(ByVal Value As CommonLib.GlobalType.Struct_PatientInfo)
            m_PatientInfo = Value
        End Set
    End Property

    Public Property stVisitInfo() As CommonLib.GlobalType.Struct_VisitInfo
        Get
            Return m_VisitInfo
        End Get
        Set(ByVal Value As CommonLib.GlobalType.Struct_VisitInfo)
            m_VisitInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads straight through to the embedded form, so it reflects that form's current list rather
    ''' than a copy kept here.
    ''' </summary>
    Public ReadOnly Property clsPathWayInstanceList() As IHDWSAccess.IHDExtended.PathwayInstanceList
        Get
            Return m_frmCPContent.clsPathWayInstanceList
        End Get
    End Property

#End Region

    Public Function ExitPath(ByVal strPatientID As String) As Boolean
        '出组
        Return m_frmCPContent.ExitPath(strPatientID)
    End Function

    Public Sub RefreshClinicalPathWay(ByVal clsItemInsList As IHDWSAccess.IHDExtended.UnitItemInstanceList)
        ' Only delegates; the combo box is rebuilt later in the DataRefreshed handler if the
        ' embedded form raises that event.
        m_frmCPContent.GetClinicalPathway(True, True, True)
    End Sub

    Private Sub cmbCPList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCPList.SelectedIndexChanged
        ' Rebinding the DataSource can raise this event while no item is selected, so the cast is
        ' skipped then.
        If cmbCPList.SelectedItem IsNot Nothing Then
            Me.m_frmCPContent.showCPData(CType(cmbCPList.SelectedItem, IHDWSAccess.IHDExtended.IHDClinicalPathway.PathwayInstance), True)
        End If
    End Sub

    Private Sub btnRefreshCP_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefreshCP.Click
        '刷新
        RefreshClinicalPathWay(Nothing)
    End Sub

#Region " 子窗口时间消息 "
    Private Sub frmCPContent_DataRefreshed(ByVal clsPathWayInstanceList As IHDWSAccess.IHDExtended.PathwayInstanceList) Handles m_frmCPContent.DataRefreshed

        ' Clearing the source first forces the binding to rebuild even when the same list object
        ' is passed again; this handler is still attached during the rebind.
        Me.cmbCPList.DataSource = Nothing
        Me.cmbCPList.DataSource = clsPathWayInstanceList
        Me.cmbCPList.DisplayMember = "id"
        '默认选择第一个进行中的路径
        For intIndex As Integer = 0 To Me.cmbCPList.Items.Count - 1
            ' Only the first item whose status equals 5 is selected. If none matches, the
            ' selection stays wherever the rebinding left it, and lblCPName shows a single
            ' pathway's name below.
            If CType(Me.cmbCPList.Items(intIndex), IHDWSAccess.IHDExtended.IHDClinicalPathway.PathwayInstance).status = Enum_CPStatus.Progressing Then
                ' Detached so the selection made here does not call showCPData; it is attached
                ' again before leaving the loop.
                RemoveHandler Me.cmbCPList.SelectedIndexChanged, AddressOf cmbCPList_SelectedIndexChanged
                Me.cmbCPList.SelectedItem = Me.cmbCPList.Items(intIndex)
                Me.lblCPName.Text = CType(Me.cmbCPList.Items(intIndex), IHDWSAccess.IHDExtended.IHDClinicalPathway.PathwayInstance).pathway.name
                AddHandler Me.cmbCPList.SelectedIndexChanged, AddressOf cmbCPList_SelectedIndexChanged
                Exit For
            End If
        Next

        ' Zero items hides both controls; one item shows only the label with that pathway's name;
        ' more shows only the combo, e.g. with three items the label is hidden even if the loop
        ' above set its text.
        If Me.cmbCPList.Items.Count <= 0 Then
            Me.cmbCPList.Hide()
            Me.lblCPName.Hide()
        ElseIf Me.cmbCPList.Items.Count = 1 Then
            Me.cmbCPList.Hide()
            Me.lblCPName.Text = CType(Me.cmbCPList.Items(0), IHDWSAccess.IHDExtended.IHDClinicalPathway.PathwayInstance).pathway.name
            Me.lblCPName.Show()
        Else
            Me.cmbCPList.Show()
            Me.lblCPName.Hide()
        End If
    End Sub

    Private Sub frmCPContent_ItemSubmited(ByVal clsItemList As IHDWSAccess.IHDExtended.UnitItemList, ByVal clsItemGroupList As IHDWSAccess.IHDExtended.UnitItemGroupList, ByVal clsItemInsList As IHDWSAccess.IHDExtended.UnitItemInstanceList, ByVal clsItemGroupInsList As IHDWSAccess.IHDExtended.UnitItemGroupInstanceList) Handles m_frmCPContent.ItemSubmited
        RaiseEvent ClinicalPathwayItemSubmited(clsItemList, clsItemGroupList, clsItemInsList, clsItemGroupInsList)
    End Sub

    ''' <summary>
    ''' Forwards the embedded form's status change unchanged.
    ''' </summary>
    Private Sub frmCP_CPStatusChanged(ByVal eCPStatus As CPCommonLib.Enum_CPStatus) Handles m_frmCPContent.CPStatusChanged
        RaiseEvent CPStatusChanged(eCPStatus)
    End Sub


#End Region

End Class 'CPManagerForm
End Namespace
