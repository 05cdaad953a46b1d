' Runs a step-by-step wizard over the WizardElement list in NaviInfoList. Each step's form is
' embedded in pnlMain, a title strip shows every step with the current one in bold, and an
' optional grid lists apply-sheet items. The Previous and Next buttons change m_nNaviIndex and
' call setNaviInfo, which rebuilds the screen and returns False when the previous page refuses to
' close. NextStepEntering can cancel a move, NextStepEntered follows a successful one,
' ApplySheetSelectionChanged can veto a grid selection, and Finished fires when the wizard closes
' through the finish caption. The list must hold at least one element before the form closes,
' because FormClosing indexes it.
Imports VicoLib
Imports CommonLib
Imports IHDWSAccess
Imports IHDWSAccess.IHDExtended

Namespace ClinicalPathWay
Public Class WizardForm

#Region "事件定义"
    ''' <summary>
    ''' 进入下一步后事件
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event NextStepEntered(ByVal e As WizardEventArgs)


    ''' <summary>
    ''' 进入下一步时事件
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event NextStepEntering(ByVal e As WizardEventArgs)

    ''' <summary>
    ''' 向导完成时事件
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event Finished(ByVal e As WizardEventArgs)

    ''' <summary>
    ''' 改变申请单选择时触发事件
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event ApplySheetSelectionChanged(ByVal e As WizardEventArgs)
#End Region

#Region "属性定义"
    ''' <summary>
    ''' Index into m_clsNaviInfoList of the step on screen; the button handlers change it before
    ''' calling setNaviInfo, and setNaviInfo sets it back to the previous index when a move is
    ''' refused or redirected to the next grid row.
    ''' </summary>
    Private m_nNaviIndex As Integer = 0

    ''' <summary>
    ''' Stays True unless the close button is clicked while captioned as finish, so closing from the
    ''' window frame or through GotoCPManager ends without raising Finished.
    ''' </summary>
    Private m_bCancel As Boolean = True

    Private m_clsNaviInfoList As New List(Of ClinicalPathWay.WizardElement)


    ''' <summary>
    ''' The setter stores the caller's list reference rather than a copy, so later edits to that
    ''' list change the wizard's steps.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.Description("导航列表")> _
    Public Property NaviInfoList() As List(Of WizardElement)
        Get
            Return m_clsNaviInfoList
        End Get
        Set(ByVal value As List(Of WizardElement))
            m_clsNaviInfoList = value
        End Set
    End Property
#End Region

#Region "方法"
    ''' <summary>
    ''' 设置导航信息，对界面元素进行初始化
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function setNaviInfo(ByVal nPrevIndex As Integer, ByVal nCurIndex As Integer) As Boolean
        ' Ends up as the strip length just before the current step's trailing separator; for
        ' titles "A" and "BB" with step 1 current, the text is "A－BB－", so the value is 4 and
        ' "A－BB" is bolded, earlier steps included.
        Dim nBoldIndex As Integer = 0
        ' Kept so the strip can be restored exactly if the previous page refuses to close.
        Dim strOrgRtf As String = Me.rtxtNaviInfo.Rtf

        rtxtNaviInfo.Clear()

        Dim bItemIsSelected As Boolean = True
        ' Grey rows count as done. Starting at the current row (or row 0), the first non-grey row
        ' that has a later non-grey row is greyed, and the current cell moves to that later row.
        ' The step change is then cancelled, so the move stays on the current page. Example: three
        ' plain rows with row 0 current, so row 0 turns grey, row 1 becomes current, and nCurIndex
        ' falls back to nPrevIndex.
        If dgvApplySheet.RowCount > 0 Then
            '首先查看下，如果当前选择行是之后的，那么就不允许
            If dgvApplySheet.CurrentRow Is Nothing OrElse dgvApplySheet.CurrentRow.Index < dgvApplySheet.RowCount - 1 Then
                For i As Integer = If(dgvApplySheet.CurrentRow Is Nothing, 0, dgvApplySheet.CurrentRow.Index) To dgvApplySheet.RowCount - 1
                    Dim objDgvRow As DataGridViewRow = dgvApplySheet.Rows(i)
                    If objDgvRow.DefaultCellStyle.ForeColor = SystemColors.GrayText Then
                        Continue For
                    Else
                        If i >= dgvApplySheet.RowCount - 1 Then
                            Exit For
                        End If

                        For j As Integer = i + 1 To dgvApplySheet.RowCount - 1
                            If Not dgvApplySheet.Rows(j).DefaultCellStyle.ForeColor = SystemColors.GrayText Then
                                bItemIsSelected = False
                                nCurIndex = nPrevIndex
                                m_nNaviIndex = nPrevIndex
                                objDgvRow.DefaultCellStyle.ForeColor = SystemColors.GrayText
                                Me.dgvApplySheet.CurrentCell = dgvApplySheet.Rows(j).Cells(colApplySheet.Index)
                                GoTo LOOPEND
                            End If
                        Next
                        Exit For
                    End If
                Next
            End If
        End If
' Reached with bItemIsSelected False after a redirect to the next grid row; the strip is still
' rebuilt, but with the previous index, and the page is not swapped.
LOOPEND:
        '设置标题信息
        For i As Integer = 0 To m_clsNaviInfoList.Count - 1
            Dim strTitle As String = m_clsNaviInfoList(i).strTitle
            rtxtNaviInfo.AppendText(strTitle & "－")
            '计算显示位置
            If i = nCurIndex Then
                nBoldIndex = rtxtNaviInfo.Text.Length - 1

                ' The page, grid and buttons are replaced only when the move was not redirected to
                ' another grid row.
                If bItemIsSelected Then
                    '获取之前的元素是否能够自动关闭，如果能够自动关闭，并且之前的也完成了数据采集那么关闭
                    If Not m_clsNaviInfoList(nPrevIndex).bPreviousEnable AndAlso m_clsNaviInfoList(nPrevIndex).objMain IsNot Nothing AndAlso TypeOf (m_clsNaviInfoList(nPrevIndex).objMain) Is VicoLib.VicoForm Then
                        Dim frm As VicoLib.VicoForm = m_clsNaviInfoList(nPrevIndex).objMain
                        If frm.Visible = True Then
                            frm.Close()
                            If frm.Visible = True Then
                                '表示关闭不成功，那么继续
                                m_nNaviIndex = nPrevIndex
                                rtxtNaviInfo.Rtf = strOrgRtf
                                Return False
                            End If
                        End If
                    End If
                    ' Grid and its toggle button follow the element's bShowApplySheet; the single
                    ' column's header takes strApplySheetTitle.
                    dgvApplySheet.Visible = m_clsNaviInfoList(i).bShowApplySheet
                    btnSetSheetVisible.Visible = m_clsNaviInfoList(i).bShowApplySheet
                    Me.dgvApplySheet.Columns(0).HeaderText = m_clsNaviInfoList(i).strApplySheetTitle
                    If dgvApplySheet.Visible = True Then
                        ' Detached while the rows are cleared and refilled so the refill does not
                        ' raise ApplySheetSelectionChanged for intermediate selections.
                        RemoveHandler dgvApplySheet.SelectionChanged, AddressOf dgvApplySheet_SelectionChanged
                        dgvApplySheet.Rows.Clear()
                        ' A non-empty instance list wins over the group list. Each row's Tag keeps
                        ' its object, which is how event args later tell UnitItemGroupInstance
                        ' rows from UnitItemGroup rows.
                        If (Not (m_clsNaviInfoList(i).clsApplySheetInsList) Is Nothing) AndAlso (m_clsNaviInfoList(i).clsApplySheetInsList.Count > 0) Then
                            For Each objUnitItemGp As IHDClinicalPathway.UnitItemGroupInstance In m_clsNaviInfoList(i).clsApplySheetInsList
                                Dim intRowIndex As Integer = dgvApplySheet.Rows.Add()
                                dgvApplySheet.Rows(intRowIndex).Cells(Me.colApplySheet.Index).Value = objUnitItemGp.name
                                dgvApplySheet.Rows(intRowIndex).Tag = objUnitItemGp
                            Next
                        Else
                            For Each objUnitItemGp As IHDClinicalPathway.UnitItemGroup In m_clsNaviInfoList(i).clsApplySheetList
                                Dim intRowIndex As Integer = dgvApplySheet.Rows.Add()
                                dgvApplySheet.Rows(intRowIndex).Cells(Me.colApplySheet.Index).Value = objUnitItemGp.name
                                dgvApplySheet.Rows(intRowIndex).Tag = objUnitItemGp
                            Next
                        End If

                        AddHandler dgvApplySheet.SelectionChanged, AddressOf dgvApplySheet_SelectionChanged
                    End If

                    ' Only visibility is set here; enabled state is decided from the step position
                    ' at the end.
                    btnPrevious.Visible = m_clsNaviInfoList(i).bPreviousEnable

                    ' The page becomes a non-top-level child placed at the panel's origin,
                    ' replacing whatever page the panel held.
                    If (Not (m_clsNaviInfoList(i).objMain) Is Nothing) AndAlso (TypeOf (m_clsNaviInfoList(i).objMain) Is VicoLib.VicoForm) Then
                        Dim objForm As VicoLib.VicoForm = m_clsNaviInfoList(i).objMain
                        objForm.FormType = VicoLib.VicoForm.FormTypes.SubForm
                        objForm.TopLevel = False
                        If TypeOf objForm Is CPBindSuccessForm Then
                            ' Lets a bind-success page close the wizard when it raises
                            ' GotoCPManager.
                            AddHandler CType(objForm, CPBindSuccessForm).GotoCPManager, AddressOf frm_GotoCPManager
                        End If
                        objForm.StartPosition = FormStartPosition.Manual
                        objForm.Location = New Point(0, 0)
                        pnlMain.Controls.Clear()
                        pnlMain.Controls.Add(objForm)
                        objForm.Show()
                        ' The window is sized around the page. Example: grid 200 wide, page
                        ' 600x400, strip 30 high, Panel2 50 high gives 825x523, which becomes 625
                        ' wide if the grid is hidden. Each side is capped at the first screen's
                        ' bounds and then reduced by 10.
                        If Me.WindowState <> FormWindowState.Maximized Then
                            Dim nFormHeight As Integer = 0, nFormWidth As Integer = 0
                            nFormWidth = dgvApplySheet.Width + objForm.Width + 25
                            nFormHeight = objForm.Height + rtxtNaviInfo.Height + Panel2.Height + 43
                            If dgvApplySheet.Visible = False Then
                                nFormWidth = nFormWidth - dgvApplySheet.Width
                            End If
                            If nFormWidth > System.Windows.Forms.Screen.AllScreens(0).Bounds.Width Then
                                nFormWidth = System.Windows.Forms.Screen.AllScreens(0).Bounds.Width
                            End If

                            If nFormHeight > System.Windows.Forms.Screen.AllScreens(0).Bounds.Height Then
                                nFormHeight = System.Windows.Forms.Screen.AllScreens(0).Bounds.Height
                            End If
                            Me.Size = New Size(nFormWidth - 10, nFormHeight - 10)
                        Else
                            ' When maximized, the window keeps its size and the page fills the
                            ' panel instead.
                            objForm.Dock = DockStyle.Fill
                        End If
                    End If
                    ' Called directly so subscribers hear about the new page's initial row and
                    ' m_nLastDgvIndex is reset for it; the handler reads m_nNaviIndex, which
                    ' already points at the new step.
                    Me.dgvApplySheet_SelectionChanged(Nothing, Nothing)
                End If
            End If
        Next

        ' Setting Text drops earlier formatting, so the bold is applied only after the trailing
        ' separator is removed.
        rtxtNaviInfo.Text = Me.rtxtNaviInfo.Text.TrimEnd("－"c)
        rtxtNaviInfo.Select(0, nBoldIndex)
        rtxtNaviInfo.SelectionFont = New Font(rtxtNaviInfo.Font, FontStyle.Bold)
        ' Collapses the selection so no text is left highlighted.
        rtxtNaviInfo.Select(0, 0)

        ' The close caption set here is what btnClose_Click tests to decide finish versus cancel:
        ' a single step or the last step reads as finish, any other step as cancel.
        If m_clsNaviInfoList.Count = 1 Then
            btnPrevious.Enabled = False
            btnNext.Enabled = False
            btnClose.Text = "完  成"
        ElseIf nCurIndex = 0 Then
            btnPrevious.Enabled = False
            btnNext.Enabled = True
            btnClose.Text = "取  消"
        ElseIf nCurIndex = m_clsNaviInfoList.Count - 1 Then
            btnNext.Enabled = False
            btnPrevious.Enabled = True
            btnClose.Text = "完  成"
        Else
            btnPrevious.Enabled = True
            btnNext.Enabled = True
            btnClose.Text = "取  消"
        End If
        Return True
    End Function


#End Region


#Region "事件处理"
    Private Sub WizardForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the starting step with previous and current equal, so the close check in
        ' setNaviInfo looks at that same element.
        setNaviInfo(m_nNaviIndex, m_nNaviIndex)
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        ' No events are raised going back; on refusal, setNaviInfo has already restored
        ' m_nNaviIndex, so the result is ignored.
        Dim nPreIndex As Integer = m_nNaviIndex
        m_nNaviIndex = m_nNaviIndex - 1
        setNaviInfo(nPreIndex, m_nNaviIndex)
    End Sub

    ''' <summary>
    ''' 下一步事件处理程序
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim nPreIndex As Integer
        Dim wizEventArgs As WizardEventArgs

        ' Before moving, pre and cur both name the current page; a subscriber sets bCancel to stay
        ' on it.
        wizEventArgs = New WizardEventArgs
        wizEventArgs.objPreFrm = m_clsNaviInfoList(m_nNaviIndex).objMain
        wizEventArgs.objCurFrm = m_clsNaviInfoList(m_nNaviIndex).objMain
        wizEventArgs.objTag = m_clsNaviInfoList(m_nNaviIndex).objTag
        If dgvApplySheet.CurrentRow Is Nothing Then
            wizEventArgs.clsCurItemGroup = Nothing
            wizEventArgs.clsCurItemGroupIns = Nothing
        Else
            If TypeOf dgvApplySheet.CurrentRow.Tag Is IHDClinicalPathway.UnitItemGroupInstance Then
                wizEventArgs.clsCurItemGroup = Nothing
                wizEventArgs.clsCurItemGroupIns = dgvApplySheet.CurrentRow.Tag
            Else
                wizEventArgs.clsCurItemGroup = dgvApplySheet.CurrentRow.Tag
                wizEventArgs.clsCurItemGroupIns = Nothing
            End If
        End If
        RaiseEvent NextStepEntering(wizEventArgs)
        If wizEventArgs.bCancel = True Then Exit Sub

        nPreIndex = m_nNaviIndex
        m_nNaviIndex = m_nNaviIndex + 1
        ' True also comes back after a grid-row redirect, and then m_nNaviIndex equals nPreIndex.
        ' NextStepEntered is still raised in that case, with the same page as pre and cur and the
        ' newly selected row.
        If setNaviInfo(nPreIndex, m_nNaviIndex) Then
            '新的事件处理的引发
            wizEventArgs = New WizardEventArgs
            wizEventArgs.objPreFrm = m_clsNaviInfoList(nPreIndex).objMain
            wizEventArgs.objCurFrm = m_clsNaviInfoList(m_nNaviIndex).objMain
            wizEventArgs.objTag = m_clsNaviInfoList(m_nNaviIndex).objTag
            If dgvApplySheet.CurrentRow Is Nothing Then
                wizEventArgs.clsCurItemGroup = Nothing
                wizEventArgs.clsCurItemGroupIns = Nothing
            Else
                If TypeOf dgvApplySheet.CurrentRow.Tag Is IHDClinicalPathway.UnitItemGroupInstance Then
                    wizEventArgs.clsCurItemGroup = Nothing
                    wizEventArgs.clsCurItemGroupIns = dgvApplySheet.CurrentRow.Tag
                Else
                    wizEventArgs.clsCurItemGroup = dgvApplySheet.CurrentRow.Tag
                    wizEventArgs.clsCurItemGroupIns = Nothing
                End If
            End If
            RaiseEvent NextStepEntered(wizEventArgs)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Relies on the caption that setNaviInfo sets for the last or only step.
        If btnClose.Text = "完  成" Then
            m_bCancel = False
        End If
        Me.Close()
    End Sub

    Private Sub WizardForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '判断窗体是否能够关闭，如果现在Page关闭不了，那么不能关闭窗体
        If m_clsNaviInfoList(m_nNaviIndex).objMain IsNot Nothing AndAlso TypeOf (m_clsNaviInfoList(m_nNaviIndex).objMain) Is VicoLib.VicoForm Then
            Dim frm As VicoLib.VicoForm = m_clsNaviInfoList(m_nNaviIndex).objMain
            If frm.Visible = True Then
                frm.Close()
                If frm.Visible = True Then
                    e.Cancel = True
                    Return
                End If
            End If
        End If

        If m_bCancel = False Then
            ' Hidden and pumped first so the wizard is gone from the screen before Finished
            ' subscribers run.
            Me.Hide()
            Application.DoEvents()
            Dim wizEventArgs As WizardEventArgs = New WizardEventArgs
            ' Pre and cur both name the page on screen when the wizard finished.
            wizEventArgs.objPreFrm = m_clsNaviInfoList(m_nNaviIndex).objMain
            wizEventArgs.objCurFrm = m_clsNaviInfoList(m_nNaviIndex).objMain
            wizEventArgs.objTag = m_clsNaviInfoList(m_nNaviIndex).objTag
            If dgvApplySheet.CurrentRow Is Nothing Then
                wizEventArgs.clsCurItemGroup = Nothing
                wizEventArgs.clsCurItemGroupIns = Nothing
            Else
                If TypeOf dgvApplySheet.CurrentRow.Tag Is IHDClinicalPathway.UnitItemGroupInstance Then
                    wizEventArgs.clsCurItemGroup = Nothing
                    wizEventArgs.clsCurItemGroupIns = dgvApplySheet.CurrentRow.Tag
                Else
                    wizEventArgs.clsCurItemGroup = dgvApplySheet.CurrentRow.Tag
                    wizEventArgs.clsCurItemGroupIns = Nothing
                End If
            End If
            RaiseEvent Finished(wizEventArgs)
        End If
    End Sub

    Private Sub dgvApplySheet_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvApplySheet.SelectionChanged
        ' Args are built from the current step and the current row's Tag, the same way as in
        ' btnNext_Click.
        Dim wizEvent As WizardEventArgs = New WizardEventArgs
        wizEvent.objPreFrm = m_clsNaviInfoList(m_nNaviIndex).objMain
        wizEvent.objCurFrm = m_clsNaviInfoList(m_nNaviIndex).objMain
        wizEvent.objTag = m_clsNaviInfoList(m_nNaviIndex).objTag
        If dgvApplySheet.CurrentRow Is Nothing Then
            wizEvent.clsCurItemGroup = Nothing
            wizEvent.clsCurItemGroupIns = Nothing
        Else
            If TypeOf dgvApplySheet.CurrentRow.Tag Is IHDClinicalPathway.UnitItemGroupInstance Then
                wizEvent.clsCurItemGroup = Nothing
                wizEvent.clsCurItemGroupIns = dgvApplySheet.CurrentRow.Tag
            Else
                wizEvent.clsCurItemGroup = dgvApplySheet.CurrentRow.Tag
                wizEvent.clsCurItemGroupIns = Nothing
            End If
        End If
        RaiseEvent ApplySheetSelectionChanged(wizEvent)
        ' On a veto, the last accepted row, if it is still in the list, is reselected with the
        ' handler detached, so the reselection does not re-enter this handler.
        If wizEvent.bCancel = True Then
            RemoveHandler dgvApplySheet.SelectionChanged, AddressOf dgvApplySheet_SelectionChanged
            If m_nLastDgvIndex >= 0 AndAlso m_nLastDgvIndex < dgvApplySheet.RowCount Then Me.dgvApplySheet.Rows(m_nLastDgvIndex).Selected = True
            AddHandler dgvApplySheet.SelectionChanged, AddressOf dgvApplySheet_SelectionChanged
        Else
            ' An accepted selection is remembered as the row to fall back to on a later veto, with
            ' -1 when no row is current.
            If dgvApplySheet.CurrentRow Is Nothing Then
                m_nLastDgvIndex = -1
            Else
                m_nLastDgvIndex = dgvApplySheet.CurrentRow.Index
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Row index last accepted by ApplySheetSelectionChanged subscribers; -1 means none, and the
    ''' bounds check in the handler keeps a stale value harmless after a refill.
    ''' </summary>
    Private m_nLastDgvIndex As Integer = -1

    Private Sub btnSetSheetVisible_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetSheetVisible.Click
        ' Only the grid's visibility flips; the window is not resized.
        dgvApplySheet.Visible = Not dgvApplySheet.Visible
    End Sub

    ''' <summary>
    ''' 跳转到临床路径管理时关闭向导
    ''' </summary>
    ''' <param name="eEvent"></param>
    ''' <remarks></remarks>
    Private Sub frm_GotoCPManager(ByVal eEvent As CommonLib.GlobalEnum.Enum_Action)
        ' Unless the finish button was clicked earlier, m_bCancel is still True here, so
        ' FormClosing closes the page without raising Finished.
        Me.Close()
    End Sub
End Class
End Namespace
