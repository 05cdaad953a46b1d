' Shows one patient's clinical pathway as a phase diagram (pnlCPPad) above a panel of item pads
' listing the suggested items of one phase, grouped by item type. LoadPatientData stores the
' patient and visit, and GetClinicalPathway queries the pathway service, keeps the returned
' instances and passes the first non-null one to showCPData, which binds the diagram and, when
' asked, builds the current phase's item pads through showCPItemData. Clicking a diagram node
' rebuilds the pads for that node's phase. The submit, reason, next-step and exit buttons read
' checked or unchecked items back from the pads, then raise an event or call the service and
' refresh. The two panel toggles read their state back from button captions and park collapsed
' panel heights in each panel's Tag, and results reach the host only through the four events.
Imports VicoLib
Imports CommonLib
Imports IHDWSAccess.IHDExtended
Imports IHDWSAccess.IHDExtended.IHDClinicalPathway

Namespace ClinicalPathWay
Public Class ClinicalPathwayForm
    Inherits VicoForm

#Region "成员变量"
    ''' <summary>
    ''' Raised by btnSubmit_Click with the checked template items and groups and the checked item
    ''' and group instances, gathered from every pad on the item panel.
    ''' </summary>
    Public Event ItemSubmited(ByVal clsItemList As IHDWSAccess.IHDExtended.UnitItemList, ByVal clsItemGroupList As IHDWSAccess.IHDExtended.UnitItemGroupList, ByVal clsItemInsList As IHDWSAccess.IHDExtended.UnitItemInstanceList, ByVal clsItemGroupInsList As IHDWSAccess.IHDExtended.UnitItemGroupInstanceList)
    ''' <summary>
    ''' Raised after each successful server query in GetClinicalPathway; the argument is Nothing
    ''' when the query returned no usable instance.
    ''' </summary>
    Public Event DataRefreshed(ByVal clsPathWayInstanceList As IHDWSAccess.IHDExtended.PathwayInstanceList)
    ''' <summary>
    ''' Raised with Finished when advancing completes the pathway, and with Exit when ExitPath
    ''' succeeds.
    ''' </summary>
    Public Event CPStatusChanged(ByVal eCPStatus As CPCommonLib.Enum_CPStatus)
    ''' <summary>
    ''' Raised when the close button is clicked; the form does not close itself.
    ''' </summary>
    Public Event CPClosing()

    ''' <summary>
    ''' Captions of the item-pad toggle button; bItemPadVisible decides whether the pad is shown by
    ''' comparing the caption with the hidden text.
    ''' </summary>
    Const CONST_STRING_CPITEM_HIDDEN = "显示建议项目"
    Const CONST_STRING_CPITEM_SHOWN = "隐藏建议项目"

    ''' <summary>
    ''' Captions of the diagram toggle button, read the same way by bCPPadVisible.
    ''' </summary>
    Const CONST_STRING_CPPAD_HIDDEN = "显示路径图"
    Const CONST_STRING_CPPAD_SHOWN = "隐藏路径图"

    ''' <summary>
    ''' Captions of the expand button; the expanded text is shown while the pads are expanded, so a
    ''' click collapses them.
    ''' </summary>
    Const CONST_STRING_ITEM_EXPANDED = "收起所有项"
    Const CONST_STRING_ITEM_UNEXPANDED = "展开所有项"

    ''' <summary>
    ''' Patient and visit for which the pathway is queried; GetClinicalPathway does nothing unless
    ''' both report IsValid.
    ''' </summary>
    Public m_stPatientInfo As New GlobalType.Struct_PatientInfo
    Public m_stVisitInfo As New GlobalType.Struct_VisitInfo

    ''' <summary>
    ''' Highest height showCPData lets the diagram pad keep after binding; CompactMode lowers it to
    ''' 90.
    ''' </summary>
    Private m_nCPMaxHeight As Integer = 350

    ''' <summary>
    ''' Stores the patient and visit, then forces a fresh query. bShowCurPhase is False, so the
    ''' diagram is bound but the item pad is collapsed rather than filled.
    ''' </summary>
    Public Function LoadPatientData(ByRef stPatientInfo As GlobalType.Struct_PatientInfo, ByRef stVisitInfo As GlobalType.Struct_VisitInfo, Optional ByVal bOnlyRunning As Boolean = False) As Boolean
        m_stPatientInfo = stPatientInfo
        m_stVisitInfo = stVisitInfo
        Call GetClinicalPathway(False, True, bOnlyRunning)
    End Function

#End Region

    ''' <summary>
    ''' Carries over only the patient and visit info; no pathway data, compact mode or layout goes
    ''' to the new form, so GetClinicalPathway must be called on it before anything is shown.
    ''' </summary>
    Public Function Copy() As ClinicalPathwayForm
        Dim form As New ClinicalPathwayForm()
        form.m_stPatientInfo = Me.m_stPatientInfo
        form.m_stVisitInfo = Me.m_stVisitInfo
        Return form
    End Function

    Private Sub ClinicalPathwayForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Double buffering with full repaint on resize keeps the form from flickering while panels
        ' are resized and shown or hidden.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.ResizeRedraw, True)
        UpdateStyles()

        ' The item-pad toggle is never offered to the user; the expand button moves to its X
        ' position to fill the gap.
        btnHideItemPad.Hide()
        btnExpand.Location = New Point(btnHideItemPad.Location.X, btnExpand.Location.Y)

    End Sub

    Private _CompactMode As Boolean = False
    ''' <summary>
    ''' Setting True also switches the diagram pad to compact mode, drops the background image, caps
    ''' the diagram at 90 pixels and shrinks the two action buttons. Setting False updates only the
    ''' flag and the pad's mode; the sizes changed here stay as they are.
    ''' </summary>
    Public Property CompactMode() As Boolean
        Get
            Return _CompactMode
        End Get
        Set(ByVal bValue As Boolean)
            _CompactMode = bValue

            pnlCPPad.CompactMode = bValue

            If bValue Then
                Me.BackgroundImage = Nothing
                m_nCPMaxHeight = 90

                btnGotoNext.Height = 27
                btnExitPath.Height = 27

                btnGotoNext.ftContentFont = New Font("SimSun", 9)
                btnExitPath.ftContentFont = New Font("SimSun", 9)

                ' Shifts the next-step button 20 pixels right and puts both buttons at the diagram
                ' pad's bottom edge; pnlCPPad_SizeChanged repositions them again once the pad's
                ' size changes.
                btnGotoNext.Location = New Point(btnGotoNext.Location.X + 20, pnlCPPad.Height)
                btnExitPath.Location = New Point(btnExitPath.Location.X, pnlCPPad.Height)
            End If
        End Set
    End Property

    Public Property CloseVisible() As Boolean
        Get
            Return btnClose.Visible
        End Get
        Set(ByVal value As Boolean)
            btnClose.Visible = value
        End Set
    End Property

    'CPItem翻转
    Private Property bItemPadVisible() As Boolean
        Get
            ' Returns False when the button is not yet assigned, because OnSizeChanged reads this
            ' property and can run before the form's controls exist.
            If btnHideItemPad Is Nothing Then Return False

            ' The visible state is taken from the button caption, not from pnlMain.Visible, so the
            ' caption must always be changed together with the panel.
            If btnHideItemPad.strContent = CONST_STRING_CPITEM_HIDDEN Then
                Return False
            Else
                Return True
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Setting the panel's current visibility again does nothing, so the Tag and form size
            ' are not overwritten by a redundant call.
            If Me.pnlMain.Visible = value Then Exit Property

            If value = True Then
                btnHideItemPad.strContent = CONST_STRING_CPITEM_SHOWN
                btnHideItemPad.imgPicture = My.Resources.go_up

                Dim nPanelMainTmpHeight As Integer = Me.pnlMain.Height
                ' Tag holds the height saved when the panel was last hidden. The form grows to
                ' diagram height plus that height, for example 200 + 300 = 500.
                If Not Me.pnlMain.Tag Is Nothing Then nPanelMainTmpHeight = Me.pnlMain.Tag
                Me.Size = New Size(Me.Width, Me.pnlCPPad.Height + nPanelMainTmpHeight)

                Me.pnlMain.Show()
            Else
                btnHideItemPad.strContent = CONST_STRING_CPITEM_HIDDEN
                btnHideItemPad.imgPicture = My.Resources.go_down

                ' If the diagram is already collapsed to zero height it is toggled back first, so
                ' the form does not shrink to a height of 0 when the item panel hides.
                If Me.pnlCPPad.Height <= 0 Then btnHideCPPad_Clicked(Nothing, Nothing)
                ' Saves the panel height so a later show can restore it; the form then shrinks to
                ' the diagram's height.
                Me.pnlMain.Tag = Me.pnlMain.Height
                Me.Size = New Size(Me.Width, Me.pnlCPPad.Height)

                Me.pnlMain.Hide()
            End If

            ' The splitter is shown only when both panels have a positive height, so there is
            ' always something on each side of it to resize.
            If Me.pnlMain.Height > 0 AndAlso Me.pnlCPPad.Height > 0 Then
                Me.Splitter1.Show()
            Else
                Me.Splitter1.Hide()
            End If
        End Set
    End Property

    'CPPad翻转
    Private Property bCPPadVisible() As Boolean
        Get
            If btnHideCPPad Is Nothing Then Return False

            If btnHideCPPad.strContent = CONST_STRING_CPPAD_HIDDEN Then
                Return False
            Else
                Return True
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Same pattern as bItemPadVisible, but only the diagram panel's own height changes:
            ' hiding saves the height in Tag and sets it to 0, and showing restores the saved
            ' height.
            If Me.pnlCPPad.Visible = value Then Exit Property

            If value = True Then
                btnHideCPPad.strContent = CONST_STRING_CPPAD_SHOWN
                btnHideCPPad.imgPicture = My.Resources.dropupArrow
                Dim nPanelCPPadTmpHeight As Integer = Me.pnlCPPad.Height
                If Not Me.pnlCPPad.Tag Is Nothing Then nPanelCPPadTmpHeight = Me.pnlCPPad.Tag
                Me.pnlCPPad.Size = New Size(Me.pnlCPPad.Width, nPanelCPPadTmpHeight)

                Me.pnlCPPad.Show()
            Else
                btnHideCPPad.strContent = CONST_STRING_CPPAD_HIDDEN
                btnHideCPPad.imgPicture = My.Resources.dropdownArrow
                Me.pnlCPPad.Tag = Me.pnlCPPad.Height
                Me.pnlCPPad.Size = New Size(Me.pnlCPPad.Width, 0)

                Me.pnlCPPad.Hide()
            End If

            If Me.pnlMain.Height > 0 AndAlso Me.pnlCPPad.Height > 0 Then
                Me.Splitter1.Show()
            Else
                Me.Splitter1.Hide()
            End If
        End Set
    End Property

    Private Sub btnHideItemPad_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHideItemPad.Click
        bItemPadVisible = Not bItemPadVisible
    End Sub

    Private Sub btnHideCPPad_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHideCPPad.Click
        bCPPadVisible = Not bCPPadVisible
    End Sub

    Private Sub btnExpand_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExpand.Click
        ' The caption before the click tells the current state: the expanded caption means the
        ' pads are expanded, so every pad is collapsed, and otherwise every pad is expanded.
        Dim bExpanded As Boolean = False
        If btnExpand.strContent = CONST_STRING_ITEM_EXPANDED Then
            btnExpand.strContent = CONST_STRING_ITEM_UNEXPANDED
            btnExpand.imgPicture = My.Resources.add
            bExpanded = False
        Else
            btnExpand.strContent = CONST_STRING_ITEM_EXPANDED
            btnExpand.imgPicture = My.Resources.delete
            bExpanded = True
        End If

        Dim clsCPItemPad As CPItemPad
        ' Each control in pnlItemPad is converted to CPItemPad, so any other kind of control
        ' placed on that panel would make this loop throw.
        For Each ctrl As Control In Me.pnlItemPad.Controls
            clsCPItemPad = ctrl
            clsCPItemPad.bExpanded = bExpanded
        Next
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        ' While the item panel is hidden the diagram pad takes the whole form size, so resizing
        ' the form resizes the diagram.
        If pnlCPPad IsNot Nothing AndAlso bItemPadVisible = False Then
            pnlCPPad.Size = Me.Size
        End If
        MyBase.OnSizeChanged(e)
    End Sub

    ''' <summary>
    ''' Keeps both action buttons a fixed distance above the diagram pad's bottom: 30 pixels in
    ''' compact mode, 60 otherwise. A 200-pixel pad puts them at Y = 140; a collapsed pad of height
    ''' 0 moves them to Y = -60, outside the visible area.
    ''' </summary>
    Private Sub pnlCPPad_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlCPPad.SizeChanged
        If _CompactMode Then
            btnGotoNext.Location = New Point(btnGotoNext.Location.X, pnlCPPad.Height - 30)
            btnExitPath.Location = New Point(btnExitPath.Location.X, pnlCPPad.Height - 30)
        Else
            btnGotoNext.Location = New Point(btnGotoNext.Location.X, pnlCPPad.Height - 60)
            btnExitPath.Location = New Point(btnExitPath.Location.X, pnlCPPad.Height - 60)
        End If
    End Sub

    ''' <summary>
    ''' Repeats the placement from pnlCPPad_SizeChanged, because showing or hiding the pad may not
    ''' change its size.
    ''' </summary>
    Private Sub pnlCPPad_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlCPPad.VisibleChanged
        If _CompactMode Then
            btnGotoNext.Location = New Point(btnGotoNext.Location.X, pnlCPPad.Height - 30)
            btnExitPath.Location = New Point(btnExitPath.Location.X, pnlCPPad.Height - 30)
        Else
            btnGotoNext.Location = New Point(btnGotoNext.Location.X, pnlCPPad.Height - 60)
            btnExitPath.Location = New Point(btnExitPath.Location.X, pnlCPPad.Height - 60)
        End If
    End Sub

    Private Sub CpItemPad1_ItemMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.pnlItemPad.ScrollControlIntoView(sender)
    End Sub

    ''' <summary>
    ''' Pushes the select-all state to every pad. showCPItemData clears this box while the panel is
    ''' empty, so that reset reaches no pad.
    ''' </summary>
    Private Sub cbSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSelectAll.CheckedChanged
        Dim clsCPItemPad As CPItemPad
        For Each ctrl As Control In Me.pnlItemPad.Controls
            clsCPItemPad = ctrl
            clsCPItemPad.bSelectAll = cbSelectAll.Checked
        Next
    End Sub

    Private Sub btnShowRemark_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowRemark.Click
        ' Each click toggles the remark panel and animates it from the upper left towards the
        ' lower right.
        pnlRemark.eDirection = AnimateShowingPanel.Enum_ShowingType.LeftUp_To_RightDown
        pnlRemark.Visible = Not pnlRemark.Visible
    End Sub


    Private Sub pnlRemark_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlRemark.VisibleChanged
        If pnlRemark.Visible Then
            ' Places the remark panel just right of its button and below the item panel and
            ' Panel5, using their current heights each time it is shown.
            pnlRemark.Location = New Point(btnShowRemark.Width + 5, pnlItemPad.Height + Panel5.Height)
        End If
    End Sub

    Private Sub btnClose_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseEnter
        btnClose.Image = My.Resources.closeButtonOver
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.Image = My.Resources.closeButtonUp
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' The last instance list accepted by GetClinicalPathway. It is Nothing after an invalid
    ''' patient, a failed query, an unbound status or an empty result.
    ''' </summary>
    Private _clsPathWayInstanceList As IHDWSAccess.IHDExtended.PathwayInstanceList
    ReadOnly Property clsPathWayInstanceList() As IHDWSAccess.IHDExtended.PathwayInstanceList
        Get
            Return _clsPathWayInstanceList
        End Get
    End Property

    ''' <summary>
    ''' The instance last passed to showCPData; submit, reason and next-step actions all work on its
    ''' current phase instance.
    ''' </summary>
    Private _clsCurPathWayInstance As IHDWSAccess.IHDExtended.IHDClinicalPathway.PathwayInstance
    ReadOnly Property clsCurPathWayInstance() As IHDWSAccess.IHDExtended.IHDClinicalPathway.PathwayInstance
        Get
            Return _clsCurPathWayInstance
        End Get
    End Property

    ''' <summary>
    ''' When bRefresh is False and a list is cached, no service call is made and only the display is
    ''' redone. Error paths show a message and return Nothing without raising DataRefreshed.
    ''' </summary>
    Public Function GetClinicalPathway(Optional ByVal bShowCurPhase As Boolean = False, Optional ByVal bRefresh As Boolean = True, Optional ByVal bOnlyRunning As Boolean = True) As IHDWSAccess.IHDExtended.PathwayInstanceList
        ' With no valid patient or visit the cached list is dropped too, so clsPathWayInstanceList
        ' reflects the current patient.
        If m_stPatientInfo.IsValid = False OrElse m_stVisitInfo.IsValid = False Then
            _clsPathWayInstanceList = Nothing
            Return Nothing
        End If

        ' Whatever the caller passes, the instance query below always receives True.
        bOnlyRunning = True

        ' The current instance is cleared before querying, so on any early return it stays Nothing
        ' until showCPData sets it.
        If bRefresh OrElse (_clsPathWayInstanceList Is Nothing) Then
            _clsCurPathWayInstance = Nothing

            Dim clsPathWayInstanceList As New IHDWSAccess.IHDExtended.PathwayInstanceList
            ' strStatusSupported is seeded with NotBind's number and handed to the status query;
            ' if the value afterwards converts to NotBind, the patient has no pathway bound.
            Dim strStatusSupported As String = CStr(CPCommonLib.Enum_CPStatus.NotBind)
            Try
                GlobalType.IHDObject.clsClinicalPathwayAdmin.QueryPatientPathwayStatus(m_stPatientInfo.strPatientID, m_stVisitInfo.struINPVisitInfo.nVisitID.ToString, strStatusSupported)
            Catch ex As Exception
                GlobalFunc.MeDNAMsgBox(Me, "临床路径数据获取失败！", GlobalFunc.GetIHDWSExceptionString(ex), MessageBoxButtons.OK, MessageBoxIcon.Error, "集成医疗终端", MessageBoxDefaultButton.Button1)

                _clsPathWayInstanceList = Nothing
                Return Nothing
            End Try
            ' The unbound case returns quietly: no message and no DataRefreshed event.
            If CType(strStatusSupported, Double) = CPCommonLib.Enum_CPStatus.NotBind Then
                _clsPathWayInstanceList = Nothing
                Return _clsPathWayInstanceList
            End If

            Try
                GlobalType.IHDObject.clsClinicalPathwayAdmin.QueryPathwayInstance(m_stPatientInfo.strPatientID, m_stVisitInfo.struINPVisitInfo.nVisitID.ToString, bOnlyRunning, clsPathWayInstanceList)
            Catch ex As Exception
                GlobalFunc.MeDNAMsgBox(Me, "临床路径数据获取失败！", GlobalFunc.GetIHDWSExceptionString(ex), MessageBoxButtons.OK, MessageBoxIcon.Error, "集成医疗终端", MessageBoxDefaultButton.Button1)

                _clsPathWayInstanceList = Nothing
                Return Nothing
            End Try

            ' The result is kept only when it has at least one element and the first element is
            ' not Nothing; otherwise the cache becomes Nothing.
            If Not clsPathWayInstanceList Is Nothing AndAlso clsPathWayInstanceList.Count > 0 AndAlso Not clsPathWayInstanceList(0) Is Nothing Then
                _clsPathWayInstanceList = clsPathWayInstanceList
            Else
                _clsPathWayInstanceList = Nothing
            End If

            ' Raised whether the kept list is a real list or Nothing, so listeners can also clear
            ' their view.
            RaiseEvent DataRefreshed(_clsPathWayInstanceList)
        End If

        ' Only the first non-null instance in the list is displayed; any later instances are not
        ' shown.
        If Not _clsPathWayInstanceList Is Nothing AndAlso _clsPathWayInstanceList.Count > 0 Then
            For Each clsItem As IHDWSAccess.IHDExtended.IHDClinicalPathway.PathwayInstance In _clsPathWayInstanceList
                If Not clsItem Is Nothing Then
                    showCPData(clsItem, bShowCurPhase)
                    Exit For
                End If
            Next
        End If

        Return Me.clsPathWayInstanceList
    End Function

    Public Sub showCPData(ByVal clsPathWayInstance As IHDWSAccess.IHDExtended.IHDClinicalPathway.PathwayInstance, Optional ByVal bShowCurPhase As Boolean = False)
        ' Stored before the null check, so passing Nothing also clears the current instance.
        _clsCurPathWayInstance = clsPathWayInstance

        If clsPathWayInstance Is Nothing Then Exit Sub

        ' The current phase counts as the last one when its phase has no successors: toPhases is
        ' Nothing, empty, or its first entry is Nothing. The button then shows the finish caption;
        ' if there is no current phase instance or phase, it shows the next-step caption.
        If Not clsPathWayInstance.currentPhaseInstance Is Nothing AndAlso Not clsPathWayInstance.currentPhaseInstance.phase Is Nothing AndAlso (clsPathWayInstance.currentPhaseInstance.phase.toPhases Is Nothing OrElse clsPathWayInstance.currentPhaseInstance.phase.toPhases.Length <= 0 OrElse clsPathWayInstance.currentPhaseInstance.phase.toPhases(0) Is Nothing) Then
            btnGotoNext.strContent = " 完成路径"
            btnGotoNext.imgPicture = My.Resources.finishedIcon
        Else
            btnGotoNext.strContent = "进入下一步骤"
            btnGotoNext.imgPicture = My.Resources._exit
        End If

        pnlCPPad.BindClinicalPathway(clsPathWayInstance)

        ' The title shows the patient name, the inpatient visit number and the pathway name.
        TitleText = String.Format("{0}   第{1}次住院   {2}", m_stPatientInfo.strName, m_stVisitInfo.struINPVisitInfo.nVisitID.ToString, clsPathWayInstance.pathway.name)

        ' Caps the bound diagram at m_nCPMaxHeight; 350 normally, or 90 in compact mode.
        If pnlCPPad.Height > m_nCPMaxHeight Then
            pnlCPPad.Size = New Size(pnlCPPad.Width, m_nCPMaxHeight)
        End If

        ' The action buttons are shown only while the pathway is in progress, and only then are
        ' the current phase's items editable.
        If bShowCurPhase AndAlso Not clsPathWayInstance.currentPhaseInstance Is Nothing Then
            If clsPathWayInstance.status <> CPCommonLib.Enum_CPStatus.Progressing Then
                btnGotoNext.Hide()
                btnExitPath.Hide()
            Else
                btnGotoNext.Show()
                btnExitPath.Show()
            End If

            Dim bExecuted As Boolean = False
            If clsPathWayInstance.status = CPCommonLib.Enum_CPStatus.Progressing Then bExecuted = True
            showCPItemData(clsPathWayInstance.currentPhaseInstance.phase, clsPathWayInstance.currentPhaseInstance, bExecuted)
        Else
            ' Without a current phase to show, the item panel is collapsed and the form shrinks to
            ' the diagram.
            bItemPadVisible = False
        End If
    End Sub

    Private Sub pnlCPPad_CPNodeClicked(ByVal clsNode As ClinicalPathWay.CPNode) Handles pnlCPPad.CPNodeClicked
        Dim bActivated As Boolean = False
        ' A node's items are editable only when the pathway is in progress and the node itself is
        ' activated; any other node is shown read-only.
        If Not _clsCurPathWayInstance Is Nothing AndAlso _clsCurPathWayInstance.status = CPCommonLib.Enum_CPStatus.Progressing AndAlso clsNode.bActivated = True Then
            bActivated = True
        End If
        showCPItemData(clsNode.clsPhase, clsNode.clsPhaseIns, bActivated)
    End Sub

    Private Sub showCPItemData(ByVal clsPhase As IHDWSAccess.IHDExtended.IHDClinicalPathway.Phase, ByVal clsPhaseInstance As IHDWSAccess.IHDExtended.IHDClinicalPathway.PhaseInstance, ByVal bActivated As Boolean)
        ' The pads of the earlier view are disposed, which takes them out of the panel.
        Do While pnlItemPad.Controls.Count > 0
            pnlItemPad.Controls(0).Dispose()
        Loop
        ' Reset after the old pads are gone, so its CheckedChanged handler finds no pad to change.
        cbSelectAll.Checked = False

        ' New pads start expanded, so the button is reset to the expanded caption; compact mode
        ' collapses them again at the end.
        btnExpand.strContent = CONST_STRING_ITEM_EXPANDED
        btnExpand.imgPicture = My.Resources.delete

        ' Next-step is enabled only for an editable phase; clicking a non-activated node disables
        ' it.
        btnGotoNext.Enabled = bActivated

        ' Leaves the old view cleared and exits when neither the phase template nor the phase
        ' instance provides any item groups.
        If clsPhase Is Nothing OrElse clsPhase.unitItemGroups Is Nothing Then
            If clsPhaseInstance Is Nothing Then Exit Sub
            If clsPhaseInstance.unitItemGroupIns Is Nothing Then Exit Sub
        End If
        Dim clsCPItemPadList As New List(Of CPItemPad)

        Dim clsUnitItemGroupInsListSortedList As SortedList(Of String, UnitItemGroupInstanceList)
        Dim clsUnitItemGroupListSortedList As SortedList(Of String, UnitItemGroupList)

        Dim strTypeList As New List(Of String)    'UnitItemGroup.Type集合
        clsUnitItemGroupInsListSortedList = New SortedList(Of String, UnitItemGroupInstanceList)
        clsUnitItemGroupListSortedList = New SortedList(Of String, UnitItemGroupList)

        ' Instance groups take precedence: template groups are used only when the phase instance
        ' or its group list is missing. A group instance with no item instances is skipped.
        If Not clsPhaseInstance Is Nothing AndAlso Not clsPhaseInstance.unitItemGroupIns Is Nothing Then
            Dim clsUnitItemGroupInsList As UnitItemGroupInstanceList
            clsUnitItemGroupInsList = New UnitItemGroupInstanceList
            clsUnitItemGroupInsList.AddRange(clsPhaseInstance.unitItemGroupIns)

            For Each clsItem As Global.IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance In clsUnitItemGroupInsList
                If Not clsItem.unitItemIns Is Nothing AndAlso clsItem.unitItemIns.Length > 0 Then
                    Dim strType As String = clsItem.type
                    ' Groups with no type share the "#NOTYPE#" key, so they end up in a single
                    ' pad.
                    If String.IsNullOrEmpty(strType) Then strType = "#NOTYPE#"
                    If Not clsUnitItemGroupInsListSortedList.ContainsKey(strType) Then
                        Dim itemList As New UnitItemGroupInstanceList
                        itemList.Add(clsItem)
                        clsUnitItemGroupInsListSortedList.Add(strType, itemList)

                        strTypeList.Add(strType)
                    Else
                        clsUnitItemGroupInsListSortedList(strType).Add(clsItem)
                    End If
                End If
            Next
        Else
            Dim clsUnitItemGroupList As New UnitItemGroupList
            clsUnitItemGroupList.AddRange(clsPhase.unitItemGroups)

            For Each clsItem As Global.IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroup In clsUnitItemGroupList
                If Not clsItem Is Nothing Then
                    ' Template groups that are Nothing or have no items are skipped, mirroring the
                    ' instance branch.
                    If clsItem.unitItems Is Nothing Then Continue For

                    If clsItem.unitItems.Length > 0 Then
                        Dim strType As String = clsItem.type
                        If String.IsNullOrEmpty(strType) Then strType = "#NOTYPE#"
                        If Not clsUnitItemGroupListSortedList.ContainsKey(strType) Then
                            Dim itemList As New UnitItemGroupList
                            itemList.Add(clsItem)
                            clsUnitItemGroupListSortedList.Add(strType, itemList)

                            strTypeList.Add(strType)
                        Else
                            clsUnitItemGroupListSortedList(strType).Add(clsItem)
                        End If
                    End If
                End If
            Next
        End If

        ' Types are sorted and then reversed, so pads are built in descending order; for example
        ' A, D, C becomes D, C, A.
        strTypeList.Sort()
        strTypeList.Reverse()

        For Each strTmp As String In strTypeList
            Dim clsCPItemPad As New CPItemPad
            AddHandler clsCPItemPad.ItemCheckedChanged, AddressOf clsCPItem_ItemCheckedChanged
            ' Read-only pads are skipped by bEssentialUnChecked, so unchecked items on a
            ' non-active phase never ask for reasons.
            clsCPItemPad.bReadOnly = Not bActivated

            clsCPItemPad.Dock = DockStyle.Top
            clsCPItemPad.Width = pnlItemPad.Width
            clsCPItemPadList.Add(clsCPItemPad)

            ' Only one of the two maps was filled above, so each pad gets either a template list
            ' or an instance list, and its title comes from that list's first group type.
            If clsUnitItemGroupListSortedList.ContainsKey(strTmp) AndAlso clsUnitItemGroupListSortedList(strTmp).Count > 0 Then
                clsCPItemPad.strTitle = CPCommonLib.GetCPTypeName(clsUnitItemGroupListSortedList(strTmp)(0).type)
                clsCPItemPad.clsItemGroupList = clsUnitItemGroupListSortedList(strTmp)
            Else
                clsCPItemPad.clsItemGroupList = Nothing
            End If
            If clsUnitItemGroupInsListSortedList.ContainsKey(strTmp) AndAlso clsUnitItemGroupInsListSortedList(strTmp).Count > 0 Then
                clsCPItemPad.strTitle = CPCommonLib.GetCPTypeName(clsUnitItemGroupInsListSortedList(strTmp)(0).type)
                clsCPItemPad.clsItemGroupInsList = clsUnitItemGroupInsListSortedList(strTmp)
            Else
                clsCPItemPad.clsItemGroupInsList = Nothing
            End If

            If (clsCPItemPad.clsItemGroupList Is Nothing OrElse clsCPItemPad.clsItemGroupList.Count <= 0) AndAlso _
                (clsCPItemPad.clsItemGroupInsList Is Nothing OrElse clsCPItemPad.clsItemGroupInsList.Count <= 0) Then
                pnlItemPad.Controls.Remove(clsCPItemPad)
                Continue For
            End If

            ' Binding happens after the lists are set, so the pad builds its rows from whichever
            ' list is present.
            clsCPItemPad.BindItemGroupList()
            clsCPItemPad.BringToFront()
        Next

        ' The pads are added in a single call after all of them are built.
        pnlItemPad.Controls.AddRange(clsCPItemPadList.ToArray)

        ' The template phase name is preferred; the instance name is used only when no template
        ' phase was given.
        If Not clsPhase Is Nothing Then
            lblPhaseName.Text = clsPhase.name
        ElseIf Not clsPhaseInstance Is Nothing Then
            lblPhaseName.Text = clsPhaseInstance.name
        End If
        ' Bold marks an editable phase and regular type a read-only one.
        If bActivated Then
            lblPhaseName.Font = New Font(lblPhaseName.Font, FontStyle.Bold)
        Else
            lblPhaseName.Font = New Font(lblPhaseName.Font, FontStyle.Regular)
        End If

        cbSelectAll.Visible = bActivated
        btnSubmit.Visible = bActivated
        ' Evaluated after the pads are added, because the check walks the pads on the panel.
        btnReason.Visible = Me.bEssentialUnChecked

        ' Opens the item panel; if the diagram is hidden, the action buttons are moved to Y = -100
        ' so they stay out of view.
        bItemPadVisible = True
        If Not bCPPadVisible Then
            btnGotoNext.Location = New Point(btnGotoNext.Location.X, -100)
            btnExitPath.Location = New Point(btnExitPath.Location.X, -100)
        End If

        ' In compact mode the pads start collapsed: the button was just set to the expanded
        ' caption, so this click collapses them all.
        If _CompactMode Then btnExpand_Clicked(Nothing, Nothing)
    End Sub

    Private Function GroupTypeSort(ByVal strType1 As String, ByVal strType2 As String) As Integer
        If strType1 Is Nothing AndAlso strType2 Is Nothing Then Return 0
        If Not strType1 Is Nothing AndAlso strType2 Is Nothing Then Return -1
        If strType1 Is Nothing AndAlso Not strType2 Is Nothing Then Return 1

        If Not String.IsNullOrEmpty(strType1) AndAlso String.IsNullOrEmpty(strType2) Then Return -1
        If String.IsNullOrEmpty(strType1) AndAlso Not String.IsNullOrEmpty(strType2) Then Return 1
        If String.IsNullOrEmpty(strType1) AndAlso String.IsNullOrEmpty(strType2) Then Return 0

        If strType1 <> "F" AndAlso strType2 = "F" Then Return 1
        If strType1 <> "G" AndAlso strType2 = "G" Then Return 1
        If strType1 <> "H" AndAlso strType2 = "H" Then Return 1
        If strType1 <> "I" AndAlso strType2 = "I" Then Return 1
        If strType1 <> "A" AndAlso strType2 = "A" Then Return 1
        If strType1 <> "D" AndAlso strType2 = "D" Then Return 1
        If strType1 <> "C" AndAlso strType2 = "C" Then Return 1

        If strType1 < strType2 Then Return -1
        If strType1 > strType2 Then Return 1
        Return 0
    End Function

    Private Sub btnSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        ' Checked entries from every pad are merged into four lists, one per kind, in the panel's
        ' control order.
        Dim clsItemList As New IHDWSAccess.IHDExtended.UnitItemList
        Dim clsItemGroupList As New IHDWSAccess.IHDExtended.UnitItemGroupList
        Dim clsItemInsList As New IHDWSAccess.IHDExtended.UnitItemInstanceList
        Dim clsItemGroupInsList As New IHDWSAccess.IHDExtended.UnitItemGroupInstanceList

        Dim clsCPItemPad As CPItemPad
        For Each ctrl As Control In Me.pnlItemPad.Controls
            clsCPItemPad = ctrl
            clsItemList.AddRange(clsCPItemPad.clsCheckedItems.ToArray)
            clsItemGroupList.AddRange(clsCPItemPad.clsCheckedItemGroupList.ToArray)
            clsItemInsList.AddRange(clsCPItemPad.clsCheckedItemIns.ToArray)
            clsItemGroupInsList.AddRange(clsCPItemPad.clsCheckedItemGroupInsList.ToArray)
        Next

        ' Subscribers run before the rebuild below, which recreates the pads for the current phase
        ' and so clears all checks.
        RaiseEvent ItemSubmited(clsItemList, clsItemGroupList, clsItemInsList, clsItemGroupInsList)

        If Not _clsCurPathWayInstance Is Nothing AndAlso Not _clsCurPathWayInstance.currentPhaseInstance Is Nothing Then
            Call showCPItemData(_clsCurPathWayInstance.currentPhaseInstance.phase, _clsCurPathWayInstance.currentPhaseInstance, True)
        End If
    End Sub

    Private Sub btnReason_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReason.Click
        ' First pass: unchecked group instances whose first item instance is essential and still
        ' has no reason.
        Dim clsItemGroupInsList As New UnitItemGroupInstanceList
        For Each ctrl As Control In Me.pnlItemPad.Controls
            With CType(ctrl, CPItemPad)
                For Each clsItemGroupIns As Global.IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance In .clsUnCheckedItemGroupInsList
                    If Not clsItemGroupIns.unitItemIns Is Nothing AndAlso clsItemGroupIns.unitItemIns.Length > 0 AndAlso clsItemGroupIns.unitItemIns(0).isOptional = CPCommonLib.Enum_OptionalIndicator.Essential AndAlso String.IsNullOrEmpty(clsItemGroupIns.unitItemIns(0).reason) Then
                        clsItemGroupInsList.Add(clsItemGroupIns)
                    End If
                Next
            End With
        Next
        ' Second pass: checked group instances whose first item instance is out of the pathway and
        ' has no reason. Both kinds go into one list for the reason dialog.
        For Each ctrl As Control In Me.pnlItemPad.Controls
            With CType(ctrl, CPItemPad)
                For Each clsItemGroupIns As Global.IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance In .clsAllCheckedItemGroupInsList
                    If Not clsItemGroupIns.unitItemIns Is Nothing AndAlso clsItemGroupIns.unitItemIns.Length > 0 AndAlso clsItemGroupIns.unitItemIns(0).isOptional = CPCommonLib.Enum_OptionalIndicator.OutOfPath AndAlso String.IsNullOrEmpty(clsItemGroupIns.unitItemIns(0).reason) Then
                        clsItemGroupInsList.Add(clsItemGroupIns)
                    End If
                Next
            End With
        Next

        Dim frm As New CPReasonForm
        frm.BindDataSource(clsItemGroupInsList)
        ' The service is called only when the dialog is confirmed; cancelling just disposes the
        ' dialog.
        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim clsUpdatedItemInsList As New UnitItemInstanceList
            Try
                ' Sends the item instances edited in the dialog and receives the updated instances
                ' back.
                GlobalType.IHDObject.clsClinicalPathwayAdmin.SaveOrUpdateItems(m_stPatientInfo.strPatientID, frm.clsItemInsList, clsUpdatedItemInsList)
            Catch ex As Exception
                GlobalFunc.MeDNAMsgBox(Me, "临床路径保存失败！", GlobalFunc.GetIHDWSExceptionString(ex), MessageBoxButtons.OK, MessageBoxIcon.Error, "集成医疗终端", MessageBoxDefaultButton.Button1)

                ' On a save failure, every current-phase item instance whose id and itemType match
                ' a sent one gets its reason reset to empty, so those items again count as lacking
                ' a reason.
                If Not _clsCurPathWayInstance.currentPhaseInstance Is Nothing AndAlso Not _clsCurPathWayInstance.currentPhaseInstance.unitItemGroupIns Is Nothing Then
                    For Each clsItemGroupIns As Global.IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance In _clsCurPathWayInstance.currentPhaseInstance.unitItemGroupIns
                        If Not clsItemGroupIns Is Nothing AndAlso Not clsItemGroupIns.unitItemIns Is Nothing Then
                            For Each clsItemIns As Global.IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemInstance In clsItemGroupIns.unitItemIns
                                For Each clsItemInsTmp As Global.IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemInstance In frm.clsItemInsList
                                    If Not clsItemIns Is Nothing AndAlso clsItemIns.id = clsItemInsTmp.id AndAlso clsItemIns.itemType = clsItemInsTmp.itemType Then
                                        clsItemIns.reason = String.Empty

                                        Exit For
                                    End If
                                Next
                            Next
                        End If
                    Next
                End If

                frm.Dispose()
                Exit Sub
            End Try

            ' On success the pads are rebuilt for the current phase, which also recomputes whether
            ' the reason button is needed.
            If Not _clsCurPathWayInstance.currentPhaseInstance Is Nothing Then
                Call showCPItemData(_clsCurPathWayInstance.currentPhaseInstance.phase, _clsCurPathWayInstance.currentPhaseInstance, True)
            End If
        End If
        frm.Dispose()
    End Sub

    Private Sub btnGotoNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGotoNext.Click
        ' The caption is trimmed because the finish caption begins with a space.
        Dim dlgResult As Windows.Forms.DialogResult = GlobalFunc.MeDNAMsgBox(Me, String.Format("确定要{0}吗？", btnGotoNext.strContent.Trim), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, "集成医疗终端", MessageBoxDefaultButton.Button1)
        If dlgResult = Windows.Forms.DialogResult.No Then Exit Sub

        ' Rebuilds the pads for the current phase so the essential check below looks at that
        ' phase, not at whatever node the user last clicked. Checks the user has made but not
        ' submitted are lost.
        If Not _clsCurPathWayInstance Is Nothing AndAlso Not _clsCurPathWayInstance.currentPhaseInstance Is Nothing Then
            Call showCPItemData(_clsCurPathWayInstance.currentPhaseInstance.phase, _clsCurPathWayInstance.currentPhaseInstance, True)
        End If

        ' Advancing is blocked while an essential item is unchecked without a reason; the reason
        ' dialog opens instead.
        If Me.bEssentialUnChecked Then
            GlobalFunc.MeDNAMsgBox(Me, "当前步骤中存在未执行的必选项目，请填写理由！", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning, "集成医疗终端", MessageBoxDefaultButton.Button1)
            Call btnReason_Click(sender, e)
            Exit Sub
        End If

        If _clsCurPathWayInstance Is Nothing Then
            Exit Sub
        End If

        Dim clsCurPhaseIns As IHDWSAccess.IHDExtended.IHDClinicalPathway.PhaseInstance = _clsCurPathWayInstance.currentPhaseInstance
        If Not clsCurPhaseIns Is Nothing AndAlso Not clsCurPhaseIns.phase.toPhases Is Nothing AndAlso clsCurPhaseIns.phase.toPhases.Length > 0 Then
            ' With more than one next phase, the user picks one in CPPhaseChooseForm, which calls
            ' gotoNextPhase through PhaseChoosed. With exactly one, it advances directly, and with
            ' none the last phase finishes the pathway.
            If clsCurPhaseIns.phase.toPhases.Length > 1 Then
                Dim frm As New CPPhaseChooseForm()
                AddHandler frm.PhaseChoosed, AddressOf gotoNextPhase
                frm.SetCurrentPhaseInstance(Me.m_stPatientInfo, Me.m_stVisitInfo, clsCurPhaseIns)
                frm.ShowDialog(Me)
            ElseIf clsCurPhaseIns.phase.toPhases.Length = 1 Then
                gotoNextPhase(clsCurPhaseIns, clsCurPhaseIns.phase.toPhases(0))
            End If
        ElseIf Not clsCurPhaseIns Is Nothing Then
            gotoNextPhase(clsCurPhaseIns, Nothing)
        End If
    End Sub

    Private Sub gotoNextPhase(ByVal clsCurPhaseIns As IHDWSAccess.IHDExtended.IHDClinicalPathway.PhaseInstance, ByVal clsPhase As IHDWSAccess.IHDExtended.IHDClinicalPathway.Phase)
        ' A Nothing next phase ID tells the service that the last phase is being finished.
        Dim clsCPResult As New IHDWSAccess.IHDExtended.IHDClinicalPathway.ExecutionResult
        Dim strNextPhaseID As String = Nothing
        If Not clsPhase Is Nothing Then strNextPhaseID = clsPhase.id
        Try
            GlobalType.IHDObject.clsClinicalPathwayAdmin.ExecuteToNextPhase(m_stPatientInfo.strPatientID, clsCurPhaseIns, strNextPhaseID, clsCPResult)
        Catch ex As Exception
            GlobalFunc.MeDNAMsgBox(Me, "临床路径出错，未能进入下一步骤！", GlobalFunc.GetIHDWSExceptionString(ex), MessageBoxButtons.OK, MessageBoxIcon.Error, "集成医疗终端", MessageBoxDefaultButton.Button1)

            Exit Sub
        End Try

        ' A completion word in the result comments marks the pathway as finished; the view is
        ' refreshed on the current phase and Finished is raised. GetClinicalPathway replaces the
        ' False passed here with True.
        If clsCPResult.comments.Contains("完成") Then
            GetClinicalPathway(True, True, False)

            RaiseEvent CPStatusChanged(CPCommonLib.Enum_CPStatus.Finished)
        Else
            ' A plain advance refreshes without raising any event; a refusal shows the service's
            ' comments to the user.
            If clsCPResult.value = True Then
                GetClinicalPathway(True, True, True)
            Else
                GlobalFunc.MeDNAMsgBox(Me, "无法进入下一步骤：" + clsCPResult.comments, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "集成医疗终端", MessageBoxDefaultButton.Button1)

            End If
        End If
    End Sub

    Private Sub btnExitPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExitPath.Click
        ' The exit cannot be undone, so the user must confirm it first.
        Dim dlgResult As Windows.Forms.DialogResult = GlobalFunc.MeDNAMsgBox(Me, "退出操作不可恢复，确定要退出路径吗？", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, "集成医疗终端", MessageBoxDefaultButton.Button1)
        If dlgResult = Windows.Forms.DialogResult.No Then Exit Sub

        ' After a successful exit the view is refreshed, and both action buttons are hidden
        ' regardless of what the refresh showed.
        If ExitPath(m_stPatientInfo.strPatientID) = True Then
            GetClinicalPathway(True, True, False)

            btnGotoNext.Hide()
            btnExitPath.Hide()
            GlobalFunc.MeDNAMsgBox(Me, "退出临床路径成功！", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "集成医疗终端", MessageBoxDefaultButton.Button1)

        End If
    End Sub

    ''' <summary>
    ''' Raises CPStatusChanged(Exit) before returning True. On a service exception, or when the
    ''' service reports no success, it shows a message and returns False without raising.
    ''' </summary>
    Public Function ExitPath(ByVal strPatientID As String) As Boolean
        ' bIsSuccess starts False, so unless the service reports success through it, the exit
        ' counts as failed.
        Dim bIsSuccess As Boolean = False
        Try
            GlobalType.IHDObject.clsClinicalPathwayAdmin.ExitPathway(strPatientID, bIsSuccess)
        Catch ex As Exception
            GlobalFunc.MeDNAMsgBox(Me, "退出临床路径失败！", GlobalFunc.GetIHDWSExceptionString(ex), MessageBoxButtons.OK, MessageBoxIcon.Error, "集成医疗终端", MessageBoxDefaultButton.Button1)

            Return False
        End Try
        If Not bIsSuccess Then
            GlobalFunc.MeDNAMsgBox(Me, "退出临床路径失败！", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "集成医疗终端", MessageBoxDefaultButton.Button1)

            Return False
        End If

        RaiseEvent CPStatusChanged(CPCommonLib.Enum_CPStatus.Exit)

        Return True
    End Function

    Private ReadOnly Property bEssentialUnChecked() As Boolean
        Get
            ' True as soon as one editable pad has an item that needs a reason. Pads that still
            ' have unchecked template items are not examined at all.
            Dim bVisibleTmp As Boolean = False

            Dim clsCPItemPad As CPItemPad
            For Each ctrl As Control In Me.pnlItemPad.Controls
                clsCPItemPad = ctrl
                ' Read-only pads belong to non-active phases and never require reasons.
                If clsCPItemPad.bReadOnly = True Then Continue For

                If clsCPItemPad.clsUnCheckedItems.Count <= 0 Then
                    If Not clsCPItemPad.clsUnCheckedItemIns Is Nothing AndAlso clsCPItemPad.clsUnCheckedItemIns.Count > 0 Then
                        For Each clsItemIns As Global.IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemInstance In clsCPItemPad.clsUnCheckedItemIns
                            If clsItemIns.isOptional = CPCommonLib.Enum_OptionalIndicator.Essential AndAlso String.IsNullOrEmpty(clsItemIns.reason) Then
                                If clsItemIns.attrItems Is Nothing = False AndAlso clsItemIns.attrItems.Length > 0 Then
                                    ' An essential item whose first attribute is marked as the
                                    ' alternative does not need a reason. For example, an
                                    ' unchecked essential item with an empty reason and no
                                    ' attributes makes the result True.
                                    If Not clsItemIns.attrItems(0) Is Nothing AndAlso clsItemIns.attrItems(0).description = CPCommonLib.CONST_STRING_ALTERNATIVE Then Continue For
                                End If

                                bVisibleTmp = True
                                Exit For
                            End If
                        Next
                    ElseIf Not clsCPItemPad.clsAllCheckedItemIns Is Nothing AndAlso clsCPItemPad.clsAllCheckedItemIns.Count > 0 Then
                        ' Reached only when the pad has no unchecked item instances; a checked
                        ' item from outside the pathway without a reason then makes the result
                        ' True.
                        For Each clsItemIns As Global.IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemInstance In clsCPItemPad.clsAllCheckedItemIns
                            If clsItemIns.isOptional = CPCommonLib.Enum_OptionalIndicator.OutOfPath AndAlso String.IsNullOrEmpty(clsItemIns.reason) Then
                                bVisibleTmp = True
                                Exit For
                            End If
                        Next
                    End If
                End If

                ' Stops scanning pads at the first pad that needs a reason.
                If bVisibleTmp = True Then Exit For
            Next

            Return bVisibleTmp
        End Get
    End Property

    Private Sub clsCPItem_ItemCheckedChanged(ByVal sender As ClinicalPathWay.CPItemCheckBox, ByVal clsCheckedItems As IHDWSAccess.IHDExtended.UnitItemList, ByVal clsUnCheckedItems As IHDWSAccess.IHDExtended.UnitItemList, ByVal clsCheckedItemIns As IHDWSAccess.IHDExtended.UnitItemInstanceList, ByVal clsUnCheckedItemIns As IHDWSAccess.IHDExtended.UnitItemInstanceList, ByVal clsItemGroup As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroup, ByVal clsItemGroupIns As IHDWSAccess.IHDExtended.IHDClinicalPathway.UnitItemGroupInstance)
        ' Every check change on any pad recomputes whether the reason button is shown.
        btnReason.Visible = bEssentialUnChecked
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing is left to whoever handles the event.
        RaiseEvent CPClosing()
    End Sub
End Class
End Namespace
