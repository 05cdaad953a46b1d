' Hosts two tab panels: one runs a patient's clinical pathway and one maintains pathways, and each
' embeds its child form the first time it is shown. LoadPatientData passes patient and visit data
' to the shared manager form, and the pathway list it ends up with decides whether the execution
' tab is enabled. Open then chooses a tab, and the manager form's events are raised again
' unchanged to outside subscribers.
Imports IHDWSAccess
Imports IHDWSAccess.IHDExtended
Imports CPCommonLib

Namespace ClinicalPathWay
Public Class CPMainForm

    Public Event ClinicalPathwayItemSubmited(ByVal clsItemList As UnitItemList, ByVal clsItemGroupList As UnitItemGroupList, ByVal clsItemInsList As UnitItemInstanceList, ByVal clsItemGroupInsList As UnitItemGroupInstanceList)
    Public Event CPStatusChanged(ByVal eCPStatus As CPCommonLib.Enum_CPStatus)

    Dim m_activeLabelImage As Image
    Dim m_inactiveLabelImage As Image
    Dim m_strCurTabName As String
    Dim m_PatientInfo As New CommonLib.GlobalType.Struct_PatientInfo
    Dim m_VisitInfo As New CommonLib.GlobalType.Struct_VisitInfo
    ''' <summary>
    ''' This form is created along with the host and reused. WithEvents lets the handlers at the end
    ''' forward its events, and LoadPatientData feeds it before its tab is first shown.
    ''' </summary>
    Private WithEvents m_CPManagerForm As New CPManagerForm

    ''' <summary>
    ''' Set by LoadPatientData. It can be non-empty even when that call returned True, if the
    ''' patient has no pathway instances.
    ''' </summary>
    Private _strErr As String = String.Empty
    Public ReadOnly Property strErr() As String
        Get
            Return _strErr
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        m_activeLabelImage = My.Resources.PatientInfo_Tab_2
        m_inactiveLabelImage = My.Resources.PatientInfo_Tab_1
    End Sub

    ''' <summary>
    ''' Open also calls this with a Nothing event argument. Both images are reset before the chosen
    ''' tab is marked, so only one tab looks active.
    ''' </summary>
    Private Sub tab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabManager.Click, tabAdmin.Click
        CType(sender, Control).BringToFront()
        Me.tabManager.Image = m_inactiveLabelImage
        Me.tabAdmin.Image = m_inactiveLabelImage
        Dim strPatName As String = String.Empty
        If m_PatientInfo.IsValid Then strPatName = m_PatientInfo.strName
        Select Case CType(sender, Control).Name
            Case "tabManager"
                If String.IsNullOrEmpty(strPatName) Then
                    Me.Text = "路径执行"
                Else
                    Me.Text = String.Format("路径执行——{0}", m_PatientInfo.strName)
                End If
                Me.tabManager.Image = m_activeLabelImage
                Me.pnlManager.BringToFront()
                ' An empty panel means the child form has not been embedded yet. Repeat clicks
                ' only bring the panel forward and never add a second copy.
                If Me.pnlManager.Controls.Count = 0 Then
                    With m_CPManagerForm
                        ' A form must stop being top-level before it can be added to another
                        ' control's Controls collection.
                        .TopLevel = False
                        .FormType = FormTypes.SubForm
                        .Dock = DockStyle.Fill
                        Me.pnlManager.Controls.Add(m_CPManagerForm)
                        .Show()
                    End With
                End If

            Case "tabAdmin"
                Me.Text = "临床路径维护"
                Me.tabAdmin.Image = m_activeLabelImage
                Me.pnlAdmin.BringToFront()
                If Me.pnlAdmin.Controls.Count = 0 Then
                    ' Unlike the manager form, the admin form is created here on first use and is
                    ' held only by the panel after that.
                    Dim clsFormAdmin As New CPAdminForm
                    With clsFormAdmin
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormType = FormTypes.SubForm
                        Me.pnlAdmin.Controls.Add(clsFormAdmin)
                        .Show()
                    End With
                End If

        End Select
    End Sub

    Public Function LoadPatientData(ByVal PatientInfo As CommonLib.GlobalType.Struct_PatientInfo, ByVal VisitInfo As CommonLib.GlobalType.Struct_VisitInfo) As Boolean

        m_PatientInfo = PatientInfo
        m_VisitInfo = VisitInfo

        ' If either structure is invalid, nothing is passed to the manager form and the call
        ' returns False with an error text.
        If m_PatientInfo.IsValid AndAlso m_VisitInfo.IsValid Then
            Me.m_CPManagerForm.LoadPatientData(m_PatientInfo, m_VisitInfo)
            _strErr = String.Empty
        Else
            _strErr = "病人信息加载错误！"
            Return False
        End If

        ' This runs after the manager form has loaded the patient. When no pathway instances
        ' exist, the execution tab is disabled but the call still returns True.
        If Me.m_CPManagerForm.clsPathWayInstanceList Is Nothing OrElse Me.m_CPManagerForm.clsPathWayInstanceList.Count <= 0 Then
            _strErr = "当前病人未引入临床路径！"
            Me.tabManager.Enabled = False
        Else
            _strErr = String.Empty
            Me.tabManager.Enabled = True
        End If

        Me.Text = "临床路径维护"

        Return True
    End Function

    ''' <summary>
    ''' Simulates a tab click, so the embedding and title logic runs exactly as it does for a user
    ''' click.
    ''' </summary>
    Public Sub Open(ByVal eCPFormType As CPCommonLib.Enum_CPFormType)
        Select Case eCPFormType
            Case Enum_CPFormType.CPManager
                tab_Click(Me.tabManager, Nothing)
            Case Enum_CPFormType.CPAdmin
                tab_Click(Me.tabAdmin, Nothing)
        End Select
    End Sub

    ''' <summary>
    ''' This method and the next pass straight through to the shared manager form.
    ''' </summary>
    Public Function ExitPath(ByVal strPatientID As String) As Boolean
        Return m_CPManagerForm.ExitPath(strPatientID)
    End Function

    Public Sub RefreshClinicalPathWay(ByVal clsItemInsList As IHDWSAccess.IHDExtended.UnitItemInstanceList)
        m_CPManagerForm.RefreshClinicalPathWay(clsItemInsList)
    End Sub

    ''' <summary>
    ''' The same arguments are raised again, so callers only need to subscribe to this form.
    ''' </summary>
    Private Sub CPManagerForm_ItemSubmited(ByVal clsItemList As IHDWSAccess.IHDExtended.UnitItemList, ByVal clsItemGroupList As IHDWSAccess.IHDExtended.UnitItemGroupList, _
                                           ByVal clsItemInsList As IHDWSAccess.IHDExtended.UnitItemInstanceList, ByVal clsItemGroupInsList As IHDWSAccess.IHDExtended.UnitItemGroupInstanceList) Handles m_CPManagerForm.ClinicalPathwayItemSubmited
        RaiseEvent ClinicalPathwayItemSubmited(clsItemList, clsItemGroupList, clsItemInsList, clsItemGroupInsList)
    End Sub

    Private Sub CPManagerForm_CPStatusChanged(ByVal eCPStatus As CPCommonLib.Enum_CPStatus) Handles m_CPManagerForm.CPStatusChanged
        RaiseEvent CPStatusChanged(eCPStatus)
    End Sub

End Class
End Namespace
