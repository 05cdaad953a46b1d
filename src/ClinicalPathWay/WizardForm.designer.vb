Namespace ClinicalPathWay
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WizardForm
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
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.rtxtNaviInfo = New System.Windows.Forms.RichTextBox
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnClose = New CommonLib.SkinButton
        Me.btnPrevious = New CommonLib.SkinButton
        Me.btnNext = New CommonLib.SkinButton
        Me.dgvApplySheet = New CommonLib.VicoDataGridView
        Me.colApplySheet = New CommonLib.DataGridViewExtendedTextBoxColumn
        Me.btnSetSheetVisible = New System.Windows.Forms.Panel
        Me.pnl_MainTop.SuspendLayout()
        Me.pnl_MainBottom.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvApplySheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_MainTop
        '
        Me.pnl_MainTop.Size = New System.Drawing.Size(756, 7)
        '
        'pnl_MainTopMiddle
        '
        Me.pnl_MainTopMiddle.Size = New System.Drawing.Size(740, 7)
        '
        'pnl_MainTopRight
        '
        Me.pnl_MainTopRight.Location = New System.Drawing.Point(748, 0)
        '
        'pnl_MainBottom
        '
        Me.pnl_MainBottom.Location = New System.Drawing.Point(7, 481)
        Me.pnl_MainBottom.Size = New System.Drawing.Size(756, 8)
        '
        'pnl_MainBottomRight
        '
        Me.pnl_MainBottomRight.Location = New System.Drawing.Point(748, 0)
        '
        'pnl_MainBottomMiddle
        '
        Me.pnl_MainBottomMiddle.Size = New System.Drawing.Size(748, 8)
        '
        'rtxtNaviInfo
        '
        Me.rtxtNaviInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.rtxtNaviInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.rtxtNaviInfo.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rtxtNaviInfo.Location = New System.Drawing.Point(7, 32)
        Me.rtxtNaviInfo.Name = "rtxtNaviInfo"
        Me.rtxtNaviInfo.ReadOnly = True
        Me.rtxtNaviInfo.Size = New System.Drawing.Size(756, 26)
        Me.rtxtNaviInfo.TabIndex = 0
        Me.rtxtNaviInfo.Text = "检查申请－检验申请－医嘱下达"
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(167, 58)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(596, 388)
        Me.pnlMain.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnPrevious)
        Me.Panel2.Controls.Add(Me.btnNext)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(7, 446)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(756, 35)
        Me.Panel2.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.ActiveColor = System.Drawing.Color.Silver
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnClose.ButtonType = CommonLib.SkinButton.BtnType.Default
        Me.btnClose.DisabledColor = System.Drawing.Color.DimGray
        Me.btnClose.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.btnClose.HoverColor = System.Drawing.Color.Gold
        Me.btnClose.Location = New System.Drawing.Point(669, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 25)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "取  消"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.ActiveColor = System.Drawing.Color.Silver
        Me.btnPrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrevious.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPrevious.ButtonType = CommonLib.SkinButton.BtnType.Default
        Me.btnPrevious.DisabledColor = System.Drawing.Color.DimGray
        Me.btnPrevious.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.btnPrevious.HoverColor = System.Drawing.Color.Gold
        Me.btnPrevious.Location = New System.Drawing.Point(497, 4)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(80, 25)
        Me.btnPrevious.TabIndex = 0
        Me.btnPrevious.Text = "上一步"
        Me.btnPrevious.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.ActiveColor = System.Drawing.Color.Silver
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnNext.ButtonType = CommonLib.SkinButton.BtnType.Default
        Me.btnNext.DisabledColor = System.Drawing.Color.DimGray
        Me.btnNext.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.btnNext.HoverColor = System.Drawing.Color.Gold
        Me.btnNext.Location = New System.Drawing.Point(583, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(80, 25)
        Me.btnNext.TabIndex = 0
        Me.btnNext.Text = "下一步"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'dgvApplySheet
        '
        Me.dgvApplySheet.AllowUserToAddRows = False
        Me.dgvApplySheet.AllowUserToDeleteRows = False
        Me.dgvApplySheet.AllowUserToResizeRows = False
        Me.dgvApplySheet.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.dgvApplySheet.ColumnHeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.dgvApplySheet.ColumnHeaderForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("宋体", 12.0!)
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvApplySheet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvApplySheet.ColumnHeadersHeight = 24
        Me.dgvApplySheet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvApplySheet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colApplySheet})
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("宋体", 10.5!)
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvApplySheet.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvApplySheet.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvApplySheet.IsEnterKeyPressed = False
        Me.dgvApplySheet.IsLeftKeyPressed = False
        Me.dgvApplySheet.IsRightKeyPressed = False
        Me.dgvApplySheet.Location = New System.Drawing.Point(7, 58)
        Me.dgvApplySheet.MouseRightClickSelectRow = False
        Me.dgvApplySheet.MultiSelect = False
        Me.dgvApplySheet.Name = "dgvApplySheet"
        Me.dgvApplySheet.ProcessEscAndEnter = True
        Me.dgvApplySheet.ReadOnly = True
        Me.dgvApplySheet.RowHeadersVisible = False
        Me.dgvApplySheet.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.dgvApplySheet.RowsDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvApplySheet.RowTemplate.Height = 23
        Me.dgvApplySheet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvApplySheet.Size = New System.Drawing.Size(153, 388)
        Me.dgvApplySheet.TabIndex = 10
        Me.dgvApplySheet.TabStop = False
        '
        'colApplySheet
        '
        Me.colApplySheet.DecimalPoint = True
        Me.colApplySheet.Editable = True
        Me.colApplySheet.HeaderText = "申请单"
        Me.colApplySheet.KeyStrokes = VicoLib.ExtendedTextbox.KeystrokeOption.DefaultKeys
        Me.colApplySheet.MaxByteLength = 32767
        Me.colApplySheet.MaximumNum = 999999999.0R
        Me.colApplySheet.MinimumNum = -999999999.0R
        Me.colApplySheet.MinusSign = True
        Me.colApplySheet.Name = "colApplySheet"
        Me.colApplySheet.ReadOnly = True
        Me.colApplySheet.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.colApplySheet.TextLanguage = VicoLib.ExtendedTextbox.TextLanguageOption.SimplifiedChinese
        Me.colApplySheet.Width = 150
        '
        'btnSetSheetVisible
        '
        Me.btnSetSheetVisible.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetSheetVisible.BackgroundImage = Global.My.Resources.Resources.INPOrder_e_13
        Me.btnSetSheetVisible.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSetSheetVisible.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSetSheetVisible.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnSetSheetVisible.Location = New System.Drawing.Point(160, 58)
        Me.btnSetSheetVisible.Name = "btnSetSheetVisible"
        Me.btnSetSheetVisible.Size = New System.Drawing.Size(7, 388)
        Me.btnSetSheetVisible.TabIndex = 11
        '
        'WizardForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(770, 495)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.btnSetSheetVisible)
        Me.Controls.Add(Me.dgvApplySheet)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.rtxtNaviInfo)
        Me.Name = "WizardForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TitleText = "临床路径向导"
        Me.Controls.SetChildIndex(Me.pnl_MainTop, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainBottom, 0)
        Me.Controls.SetChildIndex(Me.rtxtNaviInfo, 0)
        Me.Controls.SetChildIndex(Me.Panel2, 0)
        Me.Controls.SetChildIndex(Me.dgvApplySheet, 0)
        Me.Controls.SetChildIndex(Me.btnSetSheetVisible, 0)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.pnl_MainTop.ResumeLayout(False)
        Me.pnl_MainBottom.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvApplySheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtxtNaviInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnNext As CommonLib.SkinButton
    Friend WithEvents btnClose As CommonLib.SkinButton
    Friend WithEvents dgvApplySheet As CommonLib.VicoDataGridView
    Friend WithEvents colApplySheet As CommonLib.DataGridViewExtendedTextBoxColumn
    Friend WithEvents btnPrevious As CommonLib.SkinButton
    Friend WithEvents btnSetSheetVisible As System.Windows.Forms.Panel
End Class
End Namespace
