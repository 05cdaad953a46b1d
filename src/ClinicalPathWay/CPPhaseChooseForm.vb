' Shows the questions of a clinical pathway phase instance, collects the answers and lets the user
' pick the next phase. SetCurrentPhaseInstance stores the patient, visit and phase instance, then
' binds the phase's questions to cblQuestions through the clsQuestions setter. btnAnswer_Click
' reads the answers back through the clsQuestions getter and asks the clinical pathway admin
' service for optional phases. It lists those first, highlighted, then adds the phase's other
' successor phases. btnOK_Click raises PhaseChoosed with the current instance and the selected
' phase, then closes the form.
Imports CommonLib.GlobalType
Imports CommonLib.GlobalFunc


Imports IHDWSAccess.IHDExtended
Imports IHDWSAccess.IHDExtended.IHDClinicalPathway

Namespace ClinicalPathWay
Public Class CPPhaseChooseForm
    Inherits VicoLib.VicoForm

    ''' <summary>
    ''' Set by SetCurrentPhaseInstance; the shown code reads only its patient ID, when optional
    ''' phases are requested.
    ''' </summary>
    Private m_stPatientInfo As Struct_PatientInfo = Nothing
    Private m_stVisitInfo As Struct_VisitInfo = Nothing

    ''' <summary>
    ''' Raised only by btnOK_Click, carrying the stored phase instance and the phase held in the
    ''' selected row's Tag.
    ''' </summary>
    Public Event PhaseChoosed(ByVal clsCurPhaseIns As IHDWSAccess.IHDExtended.IHDClinicalPathway.PhaseInstance, ByVal clsPhase As IHDWSAccess.IHDExtended.IHDClinicalPathway.Phase)

    Private _clsQuestions As IHDWSAccess.IHDExtended.QuestionList = New IHDWSAccess.IHDExtended.QuestionList

    Public Property clsQuestions() As IHDWSAccess.IHDExtended.QuestionList
        Get
            ' Rebuilds each question's result from the checked groups in cblQuestions, matched by
            ' id. For example, if question "Q1" has a checked group whose first item has itemCode
            ' "A", the result becomes an Option with that item's id, contents and value "A". A
            ' matched group with no items yields an empty Option rather than Nothing.
            For Each Question As IHDWSAccess.IHDExtended.IHDClinicalPathway.Question In _clsQuestions
                If Question Is Nothing Then Continue For
                Dim bFind As Boolean = False
                For Each groupIns As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance In cblQuestions.clsAllCheckedItemGroupInsList
                    If Question.id = groupIns.id Then
                        Dim optionValue As IHDWSAccess.IHDExtended.IHDClinicalPathway.[Option] = New IHDWSAccess.IHDExtended.IHDClinicalPathway.[Option]
                        If Not groupIns.unitItemIns Is Nothing AndAlso groupIns.unitItemIns.Length > 0 Then
                            optionValue.id = groupIns.unitItemIns(0).id
                            optionValue.contents = groupIns.unitItemIns(0).contents
                            optionValue.value = groupIns.unitItemIns(0).itemCode
                        End If
                        Question.result = optionValue
                        bFind = True
                        Exit For
                    End If
                Next

                ' Questions with no checked group are reset to Nothing, so stale answers from an
                ' earlier read do not survive.
                If Not bFind Then
                    Question.result = Nothing
                End If
            Next

            ' A list holding only a single Nothing entry is returned as an empty list.
            If _clsQuestions Is Nothing OrElse (_clsQuestions.Count = 1 AndAlso _clsQuestions(0) Is Nothing) Then
                _clsQuestions = New IHDWSAccess.IHDExtended.QuestionList
            End If
            Return _clsQuestions
        End Get
        Set(ByVal value As IHDWSAccess.IHDExtended.QuestionList)
            _clsQuestions = value

            ' Each non-Nothing question becomes one item group whose items mirror its options,
            ' with the option value stored as itemCode. The getter maps itemCode back to value, so
            ' the two directions stay symmetric.
            Dim clsItemGroupInsList As IHDWSAccess.IHDExtended.UnitItemGroupInstanceList = New IHDWSAccess.IHDExtended.UnitItemGroupInstanceList
            For Each Question As IHDWSAccess.IHDExtended.IHDClinicalPathway.Question In value
                If Question Is Nothing Then Continue For
                Dim clsItemInsList As IHDWSAccess.IHDExtended.UnitItemInstanceList = New IHDWSAccess.IHDExtended.UnitItemInstanceList
                If Not Question.options Is Nothing Then
                    For Each clsOption As IHDWSAccess.IHDExtended.IHDClinicalPathway.[Option] In Question.options
                        If clsOption Is Nothing Then Continue For
                        Dim clsItemIns As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemInstance = New IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemInstance
                        clsItemIns.id = clsOption.id
                        clsItemIns.contents = clsOption.contents
                        clsItemIns.itemCode = clsOption.value
                        clsItemInsList.Add(clsItemIns)
                    Next
                End If

                Dim clsItemGroupIns As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance = New IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance
                clsItemGroupIns.id = Question.id
                clsItemGroupIns.name = Question.contents
                clsItemGroupIns.unitItemIns = clsItemInsList.ToArray
                clsItemGroupInsList.Add(clsItemGroupIns)
            Next

            ' The control is rebound from the instance list alone, with the group definition list
            ' cleared first.
            cblQuestions.clsItemGroupList = Nothing
            cblQuestions.clsItemGroupInsList = clsItemGroupInsList
            cblQuestions.BindItemGroupList()
        End Set
    End Property


    ''' <summary>
    ''' The setter only stores the value; SetCurrentPhaseInstance writes the field directly and does
    ''' not go through this property.
    ''' </summary>
    Private _clsCurPhaseIns As IHDWSAccess.IHDExtended.IHDClinicalPathway.PhaseInstance
    Public Property clsCurPhaseInstance() As IHDWSAccess.IHDExtended.IHDClinicalPathway.PhaseInstance
        Get
            Return _clsCurPhaseIns
        End Get
        Set(ByVal value As IHDWSAccess.IHDExtended.IHDClinicalPathway.PhaseInstance)
            _clsCurPhaseIns = value

        End Set
    End Property

    ''' <summary>
    ''' Starts in a question-only layout: the OK button and phase list stay hidden and the question
    ''' panel fills the form until btnAnswer_Click runs.
    ''' </summary>
    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        btnOK.Hide()
        dgvPhaseList.Hide()
        pnlQuestions.Dock = DockStyle.Fill
    End Sub

    Public Sub SetCurrentPhaseInstance(ByVal stPatientInfo As Struct_PatientInfo, ByVal stVisitInfo As Struct_VisitInfo, _
                                       ByVal clsCurPhaseIns As IHDWSAccess.IHDExtended.IHDClinicalPathway.PhaseInstance)
        m_stPatientInfo = stPatientInfo
        m_stVisitInfo = stVisitInfo
        _clsCurPhaseIns = clsCurPhaseIns

        '将回答项回显到界面
        Dim clsQuestions As New IHDWSAccess.IHDExtended.QuestionList
        ' The current phase instance and its phase must not be Nothing here. A phase without
        ' questions may carry Nothing for them.
        If Not clsCurPhaseIns.phase.questions Is Nothing Then clsQuestions.AddRange(clsCurPhaseIns.phase.questions)
        ' Assigning through the property, not the field, is what binds the questions to
        ' cblQuestions.
        Me.clsQuestions = clsQuestions

        ' With no questions to answer, the form fetches phases at once and replaces Panel2's
        ' contents with a centred prompt.
        If clsQuestions.Count <= 0 OrElse (clsQuestions.Count = 1 AndAlso clsQuestions(0) Is Nothing) Then
            '自动点击回答
            btnAnswer_Click(Nothing, Nothing)

            '清空显示
            Panel2.Controls.Clear()

            '提示
            Dim label As New Label
            Panel2.Controls.Add(label)
            label.AutoSize = True
            label.Text = "请选择下一步骤！"
            label.Font = New System.Drawing.Font("Simsun", 13.0!, System.Drawing.FontStyle.Bold)
            ' Position is computed after the text and font are set, so the auto-sized Width and
            ' Height are used for centring.
            label.Location = New System.Drawing.Point((Panel2.Width / 2) - (label.Width / 2), _
                                                    (Panel2.Height / 2) - (label.Height / 2))
        End If

    End Sub

    ''' <summary>
    ''' Also called directly with Nothing arguments when a phase has no questions.
    ''' </summary>
    Private Sub btnAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnswer.Click

        Dim clsPhaseCollection As New IHDWSAccess.IHDExtended.PhaseList
        Try
            ' Reading clsQuestions here runs the getter, so the service receives the answers
            ' currently checked.
            IHDObject.clsClinicalPathwayAdmin.GetOptionalPhases(m_stPatientInfo.strPatientID, _
                        _clsCurPhaseIns, clsQuestions, clsPhaseCollection)
        Catch ex As Exception
            ' Service exceptions are formatted by GetIHDWSExceptionString; any other error shows
            ' its Message. On failure the handler returns and the layout is left unchanged.
            If TypeOf (ex) Is IHDWSAccess.CIHDWSException Then
                MeDNAMsgBox(Me, "临床路径建议步骤获取失败！", GetIHDWSExceptionString(ex), MessageBoxButtons.OK, MessageBoxIcon.Error, "集成医疗终端", MessageBoxDefaultButton.Button1)
            Else
                MeDNAMsgBox(Me, "临床路径建议步骤获取失败！", ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error, "集成医疗终端", MessageBoxDefaultButton.Button1)
            End If
            Exit Sub
        End Try

        clsPhaseCollection.Sort(AddressOf PhaseSort)

        '显示步骤列表
        dgvPhaseList.Rows.Clear()
        ' Phases suggested by the service are coloured lime so they stand apart from the other
        ' successors added below.
        For Each SuggestedPhase As IHDWSAccess.IHDExtended.IHDClinicalPathway.Phase In clsPhaseCollection
            Dim nIndex As Integer = dgvPhaseList.Rows.Add()
            dgvPhaseList.Rows(nIndex).Cells(colPhaseName.Index).Value = SuggestedPhase.name
            '设置颜色
            dgvPhaseList.Rows(nIndex).DefaultCellStyle.BackColor = Color.Lime
            dgvPhaseList.Rows(nIndex).Tag = SuggestedPhase
        Next

        ' Successors of the current phase that were not suggested are appended without colour,
        ' compared by id. For example, suggested {P2} and toPhases {P1, P2, P3} give the rows P2
        ' (lime), P1, P3.
        If Not _clsCurPhaseIns Is Nothing AndAlso Not _clsCurPhaseIns.phase Is Nothing _
            AndAlso Not _clsCurPhaseIns.phase.toPhases Is Nothing Then
            '添加其他步骤
            For Each Phase As IHDWSAccess.IHDExtended.IHDClinicalPathway.Phase In _clsCurPhaseIns.phase.toPhases
                Dim bFound As Boolean = False
                For Each SuggestedPhase As IHDWSAccess.IHDExtended.IHDClinicalPathway.Phase In clsPhaseCollection
                    If Phase.id = SuggestedPhase.id Then
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound Then Continue For

                Dim nIndex As Integer = dgvPhaseList.Rows.Add()
                dgvPhaseList.Rows(nIndex).Cells(colPhaseName.Index).Value = Phase.name
                dgvPhaseList.Rows(nIndex).Tag = Phase
            Next
        End If

        ' Switches to the answered layout: the phase list appears and the question panel is docked
        ' to the top at 200 pixels high.
        btnOK.Show()
        dgvPhaseList.Show()
        pnlQuestions.Dock = System.Windows.Forms.DockStyle.Top
        pnlQuestions.Size = New System.Drawing.Size(pnlQuestions.Width, 200)

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Does nothing when no row is current or the row carries no phase in its Tag.
        If Not dgvPhaseList.CurrentRow Is Nothing AndAlso Not dgvPhaseList.CurrentRow.Tag Is Nothing Then
            Dim Phase As IHDWSAccess.IHDExtended.IHDClinicalPathway.Phase = CType(dgvPhaseList.CurrentRow.Tag, IHDWSAccess.IHDExtended.IHDClinicalPathway.Phase)

            RaiseEvent PhaseChoosed(_clsCurPhaseIns, Phase)

            ' The event is raised before closing, so its handlers run while the form is still
            ' open.
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Sort comparer for the suggested phases: Nothing comes before any phase, and an empty or
    ''' Nothing id comes before a non-empty one. Remaining ids are compared as strings, so with
    ''' binary comparison "P10" sorts before "P2".
    ''' </summary>
    Private Function PhaseSort(ByVal Phase1 As IHDWSAccess.IHDExtended.IHDClinicalPathway.Phase, ByVal Phase2 As IHDWSAccess.IHDExtended.IHDClinicalPathway.Phase) As Integer
        If Phase1 Is Nothing AndAlso Phase2 Is Nothing Then Return 0
        If Not Phase1 Is Nothing AndAlso Phase2 Is Nothing Then Return 1
        If Phase1 Is Nothing AndAlso Not Phase2 Is Nothing Then Return -1

        If Not String.IsNullOrEmpty(Phase1.id) AndAlso String.IsNullOrEmpty(Phase2.id) Then Return 1
        If String.IsNullOrEmpty(Phase1.id) AndAlso Not String.IsNullOrEmpty(Phase2.id) Then Return -1
        If String.IsNullOrEmpty(Phase1.id) AndAlso String.IsNullOrEmpty(Phase2.id) Then Return 0

        If Phase1.id < Phase2.id Then Return -1
        If Phase1.id > Phase2.id Then Return 1

        Return 0
    End Function

End Class
End Namespace
