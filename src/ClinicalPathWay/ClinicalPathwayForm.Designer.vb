Namespace ClinicalPathWay
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClinicalPathwayForm
    Inherits VicoLib.VicoForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pnlItemPad = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.lblPhaseName = New RoundAngleLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnHideCPPad = New VicoLib.ImageLabel
        Me.btnExpand = New VicoLib.ImageLabel
        Me.btnSubmit = New VicoLib.ImageLabel
        Me.btnReason = New VicoLib.ImageLabel
        Me.cbSelectAll = New System.Windows.Forms.CheckBox
        Me.btnShowRemark = New System.Windows.Forms.PictureBox
        Me.btnHideItemPad = New VicoLib.ImageLabel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.btnClose = New System.Windows.Forms.Label
        Me.btnGotoNext = New VicoLib.ImageLabel
        Me.btnExitPath = New VicoLib.ImageLabel
        Me.pnlCPPad = New CPPad
        Me.pnlRemark = New AnimateShowingPanel
        Me.pnl_MainTop.SuspendLayout()
        Me.pnl_MainBottom.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.btnShowRemark, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.Controls.Add(Me.pnlItemPad)
        Me.pnlMain.Controls.Add(Me.Panel5)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 261)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(690, 183)
        Me.pnlMain.TabIndex = 16
        '
        'pnlItemPad
        '
        Me.pnlItemPad.AutoScroll = True
        Me.pnlItemPad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlItemPad.Location = New System.Drawing.Point(0, 37)
        Me.pnlItemPad.Name = "pnlItemPad"
        Me.pnlItemPad.Size = New System.Drawing.Size(690, 146)
        Me.pnlItemPad.TabIndex = 13
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lblPhaseName)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.btnHideCPPad)
        Me.Panel5.Controls.Add(Me.btnExpand)
        Me.Panel5.Controls.Add(Me.btnSubmit)
        Me.Panel5.Controls.Add(Me.btnReason)
        Me.Panel5.Controls.Add(Me.cbSelectAll)
        Me.Panel5.Controls.Add(Me.btnShowRemark)
        Me.Panel5.Controls.Add(Me.btnHideItemPad)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(690, 37)
        Me.Panel5.TabIndex = 12
        '
        'lblPhaseName
        '
        Me.lblPhaseName.clrBorder = System.Drawing.Color.SkyBlue
        Me.lblPhaseName.clrFill = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.lblPhaseName.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblPhaseName.Location = New System.Drawing.Point(317, 8)
        Me.lblPhaseName.Name = "lblPhaseName"
        Me.lblPhaseName.nAngleRadius = 5
        Me.lblPhaseName.Size = New System.Drawing.Size(150, 21)
        Me.lblPhaseName.TabIndex = 28
        Me.lblPhaseName.Text = "临床路径步骤名称"
        Me.lblPhaseName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Location = New System.Drawing.Point(0, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(690, 1)
        Me.Label1.TabIndex = 27
        '
        'btnHideCPPad
        '
        Me.btnHideCPPad.AnimateClickMode = True
        Me.btnHideCPPad.BackColor = System.Drawing.Color.Transparent
        Me.btnHideCPPad.bPushed = False
        Me.btnHideCPPad.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHideCPPad.ftContentFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnHideCPPad.imgPicture = My.Resources.Resources.dropupArrow
        Me.btnHideCPPad.Location = New System.Drawing.Point(5, 6)
        Me.btnHideCPPad.Name = "btnHideCPPad"
        Me.btnHideCPPad.Size = New System.Drawing.Size(91, 23)
        Me.btnHideCPPad.strContent = "隐藏路径图"
        Me.btnHideCPPad.TabIndex = 26
        '
        'btnExpand
        '
        Me.btnExpand.AnimateClickMode = True
        Me.btnExpand.BackColor = System.Drawing.Color.Transparent
        Me.btnExpand.bPushed = False
        Me.btnExpand.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExpand.ftContentFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnExpand.imgPicture = My.Resources.Resources.delete
        Me.btnExpand.Location = New System.Drawing.Point(203, 8)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(89, 21)
        Me.btnExpand.strContent = "收起所有项"
        Me.btnExpand.TabIndex = 21
        '
        'btnSubmit
        '
        Me.btnSubmit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSubmit.AnimateClickMode = True
        Me.btnSubmit.BackColor = System.Drawing.Color.Transparent
        Me.btnSubmit.bPushed = False
        Me.btnSubmit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSubmit.ftContentFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSubmit.imgPicture = My.Resources.Resources.orderListIcon
        Me.btnSubmit.Location = New System.Drawing.Point(587, 1)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(99, 33)
        Me.btnSubmit.strContent = "下达医嘱"
        Me.btnSubmit.TabIndex = 20
        '
        'btnReason
        '
        Me.btnReason.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReason.AnimateClickMode = True
        Me.btnReason.BackColor = System.Drawing.Color.Transparent
        Me.btnReason.bPushed = False
        Me.btnReason.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReason.ftContentFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnReason.imgPicture = My.Resources.Resources.ExamApply_Remind
        Me.btnReason.Location = New System.Drawing.Point(442, 4)
        Me.btnReason.Name = "btnReason"
        Me.btnReason.Size = New System.Drawing.Size(84, 28)
        Me.btnReason.strContent = "变异理由"
        Me.btnReason.TabIndex = 5
        Me.btnReason.Visible = False
        '
        'cbSelectAll
        '
        Me.cbSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSelectAll.AutoSize = True
        Me.cbSelectAll.Location = New System.Drawing.Point(531, 11)
        Me.cbSelectAll.Name = "cbSelectAll"
        Me.cbSelectAll.Size = New System.Drawing.Size(48, 16)
        Me.cbSelectAll.TabIndex = 0
        Me.cbSelectAll.Text = "全选"
        Me.cbSelectAll.UseVisualStyleBackColor = True
        '
        'btnShowRemark
        '
        Me.btnShowRemark.BackgroundImage = My.Resources.Resources.IV_RECORD
        Me.btnShowRemark.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnShowRemark.Location = New System.Drawing.Point(3, 3)
        Me.btnShowRemark.Name = "btnShowRemark"
        Me.btnShowRemark.Size = New System.Drawing.Size(23, 27)
        Me.btnShowRemark.TabIndex = 3
        Me.btnShowRemark.TabStop = False
        Me.btnShowRemark.Visible = False
        '
        'btnHideItemPad
        '
        Me.btnHideItemPad.AnimateClickMode = True
        Me.btnHideItemPad.BackColor = System.Drawing.Color.Transparent
        Me.btnHideItemPad.bPushed = False
        Me.btnHideItemPad.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHideItemPad.ftContentFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnHideItemPad.imgPicture = My.Resources.Resources.go_up
        Me.btnHideItemPad.Location = New System.Drawing.Point(94, 4)
        Me.btnHideItemPad.Name = "btnHideItemPad"
        Me.btnHideItemPad.Size = New System.Drawing.Size(109, 29)
        Me.btnHideItemPad.strContent = "隐藏建议项目"
        Me.btnHideItemPad.TabIndex = 25
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.DimGray
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 258)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(690, 3)
        Me.Splitter1.TabIndex = 18
        Me.Splitter1.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Image = My.Resources.Resources.closeButtonUp
        Me.btnClose.Location = New System.Drawing.Point(672, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(16, 16)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Visible = False
        '
        'btnGotoNext
        '
        Me.btnGotoNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGotoNext.AnimateClickMode = True
        Me.btnGotoNext.BackColor = System.Drawing.Color.Transparent
        Me.btnGotoNext.bPushed = False
        Me.btnGotoNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGotoNext.ftContentFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnGotoNext.imgPicture = My.Resources.Resources._exit
        Me.btnGotoNext.Location = New System.Drawing.Point(415, 206)
        Me.btnGotoNext.Name = "btnGotoNext"
        Me.btnGotoNext.Size = New System.Drawing.Size(132, 38)
        Me.btnGotoNext.strContent = "进入下一步骤"
        Me.btnGotoNext.TabIndex = 19
        '
        'btnExitPath
        '
        Me.btnExitPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExitPath.AnimateClickMode = True
        Me.btnExitPath.BackColor = System.Drawing.Color.Transparent
        Me.btnExitPath.bPushed = False
        Me.btnExitPath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExitPath.ftContentFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnExitPath.imgPicture = My.Resources.Resources.exitBtnIcon
        Me.btnExitPath.Location = New System.Drawing.Point(557, 206)
        Me.btnExitPath.Name = "btnExitPath"
        Me.btnExitPath.Size = New System.Drawing.Size(104, 38)
        Me.btnExitPath.strContent = "退出路径"
        Me.btnExitPath.TabIndex = 1
        '
        'pnlCPPad
        '
        Me.pnlCPPad.AutoScroll = True
        Me.pnlCPPad.BackColor = System.Drawing.Color.Transparent
        Me.pnlCPPad.clrCurrent = System.Drawing.Color.Lime
        Me.pnlCPPad.clrExecuted = System.Drawing.Color.Lime
        Me.pnlCPPad.clrExecutedLinkLine = System.Drawing.Color.Lime
        Me.pnlCPPad.clrTimeSeparatorLine = System.Drawing.Color.Silver
        Me.pnlCPPad.clrUnExecuted = System.Drawing.Color.Gainsboro
        Me.pnlCPPad.clrUnExecutedLinkLine = System.Drawing.Color.SkyBlue
        Me.pnlCPPad.clsPathwayInstance = Nothing
        Me.pnlCPPad.CompactMode = False
        Me.pnlCPPad.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCPPad.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.pnlCPPad.Location = New System.Drawing.Point(0, 0)
        Me.pnlCPPad.Name = "pnlCPPad"
        Me.pnlCPPad.Size = New System.Drawing.Size(690, 258)
        Me.pnlCPPad.TabIndex = 17
        '
        'pnlRemark
        '
        Me.pnlRemark.BackColor = System.Drawing.Color.Black
        Me.pnlRemark.bAnimateShowing = True
        Me.pnlRemark.eDirection = AnimateShowingPanel.Enum_ShowingType.LeftUp_To_RightDown
        Me.pnlRemark.Location = New System.Drawing.Point(195, 293)
        Me.pnlRemark.Name = "pnlRemark"
        Me.pnlRemark.nIntervel = 10
        Me.pnlRemark.Size = New System.Drawing.Size(200, 100)
        Me.pnlRemark.TabIndex = 2
        Me.pnlRemark.Visible = False
        '
        'ClinicalPathwayForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.blue_background
        Me.ClientSize = New System.Drawing.Size(690, 444)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnGotoNext)
        Me.Controls.Add(Me.btnExitPath)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.pnlCPPad)
        Me.Controls.Add(Me.pnlRemark)
        Me.DoubleBuffered = True
        Me.FormType = VicoLib.VicoForm.FormTypes.NonMainForm
        Me.Name = "ClinicalPathwayForm"
        Me.TitleText = "临床路径"
        Me.Controls.SetChildIndex(Me.pnlRemark, 0)
        Me.Controls.SetChildIndex(Me.pnlCPPad, 0)
        Me.Controls.SetChildIndex(Me.Splitter1, 0)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainTop, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainBottom, 0)
        Me.Controls.SetChildIndex(Me.btnExitPath, 0)
        Me.Controls.SetChildIndex(Me.btnGotoNext, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.pnl_MainTop.ResumeLayout(False)
        Me.pnl_MainBottom.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.btnShowRemark, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents cbSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents pnlCPPad As ClinicalPathWay.CPPad
    Friend WithEvents pnlItemPad As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlRemark As ClinicalPathWay.AnimateShowingPanel
    Friend WithEvents btnShowRemark As System.Windows.Forms.PictureBox
    Friend WithEvents btnReason As VicoLib.ImageLabel
    Friend WithEvents btnExitPath As VicoLib.ImageLabel
    Friend WithEvents btnGotoNext As VicoLib.ImageLabel
    Friend WithEvents btnSubmit As VicoLib.ImageLabel
    Friend WithEvents btnExpand As VicoLib.ImageLabel
    Friend WithEvents btnHideItemPad As VicoLib.ImageLabel
    Friend WithEvents btnHideCPPad As VicoLib.ImageLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPhaseName As ClinicalPathWay.RoundAngleLabel
    Friend WithEvents btnClose As System.Windows.Forms.Label
End Class
End Namespace
