Namespace ClinicalPathWay
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class CPPhaseChooseForm
    Inherits VicoLib.VicoForm

    'Form 重写 Dispose，以清理组件列表。
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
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
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlQuestions = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cblQuestions = New ClinicalPathWay.CPItemPad
        Me.btnAnswer = New CommonLib.SkinButton
        Me.btnOK = New CommonLib.SkinButton
        Me.dgvPhaseList = New CommonLib.VicoDataGridView
        Me.colPhaseName = New CommonLib.DataGridViewExtendedTextBoxColumn
        Me.pnl_MainTop.SuspendLayout()
        Me.pnl_MainBottom.SuspendLayout()
        Me.pnlQuestions.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvPhaseList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_MainTop
        '
        Me.pnl_MainTop.Size = New System.Drawing.Size(523, 7)
        '
        'pnl_MainTopMiddle
        '
        Me.pnl_MainTopMiddle.Size = New System.Drawing.Size(507, 7)
        '
        'pnl_MainTopRight
        '
        Me.pnl_MainTopRight.Location = New System.Drawing.Point(515, 0)
        '
        'pnl_MainBottom
        '
        Me.pnl_MainBottom.Location = New System.Drawing.Point(7, 535)
        Me.pnl_MainBottom.Size = New System.Drawing.Size(523, 8)
        '
        'pnl_MainBottomRight
        '
        Me.pnl_MainBottomRight.Location = New System.Drawing.Point(515, 0)
        '
        'pnl_MainBottomMiddle
        '
        Me.pnl_MainBottomMiddle.Size = New System.Drawing.Size(515, 8)
        '
        'pnlQuestions
        '
        Me.pnlQuestions.Controls.Add(Me.Panel2)
        Me.pnlQuestions.Controls.Add(Me.btnAnswer)
        Me.pnlQuestions.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlQuestions.Location = New System.Drawing.Point(7, 32)
        Me.pnlQuestions.Name = "pnlQuestions"
        Me.pnlQuestions.Size = New System.Drawing.Size(523, 195)
        Me.pnlQuestions.TabIndex = 11
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cblQuestions)
        Me.Panel2.Location = New System.Drawing.Point(7, 7)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(509, 150)
        Me.Panel2.TabIndex = 8
        '
        'cblQuestions
        '
        Me.cblQuestions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cblQuestions.BackColor = System.Drawing.Color.White
        Me.cblQuestions.bAnimateMouseHover = False
        Me.cblQuestions.bExpanded = True
        Me.cblQuestions.bMultiSelect = False
        Me.cblQuestions.bReadOnly = False
        Me.cblQuestions.bShowItemPadOnly = True
        Me.cblQuestions.Location = New System.Drawing.Point(7, 7)
        Me.cblQuestions.Name = "cblQuestions"
        Me.cblQuestions.nItemMaxWidth = 200
        Me.cblQuestions.Size = New System.Drawing.Size(495, 59)
        Me.cblQuestions.StaticForeColor = System.Drawing.SystemColors.ControlText
        Me.cblQuestions.strTitle = "项目类型"
        Me.cblQuestions.TabIndex = 1
        '
        'btnAnswer
        '
        Me.btnAnswer.ActiveColor = System.Drawing.Color.Silver
        Me.btnAnswer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnswer.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnAnswer.ButtonType = CommonLib.SkinButton.BtnType.Skin
        Me.btnAnswer.DisabledColor = System.Drawing.Color.DimGray
        Me.btnAnswer.Font = New System.Drawing.Font("SimSun", 10.5!)
        Me.btnAnswer.HoverColor = System.Drawing.Color.Gold
        Me.btnAnswer.Location = New System.Drawing.Point(435, 163)
        Me.btnAnswer.Name = "btnAnswer"
        Me.btnAnswer.Size = New System.Drawing.Size(80, 25)
        Me.btnAnswer.TabIndex = 13
        Me.btnAnswer.Text = "回  答"
        Me.btnAnswer.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.ActiveColor = System.Drawing.Color.Silver
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnOK.ButtonType = CommonLib.SkinButton.BtnType.Skin
        Me.btnOK.DisabledColor = System.Drawing.Color.DimGray
        Me.btnOK.Font = New System.Drawing.Font("SimSun", 10.5!)
        Me.btnOK.HoverColor = System.Drawing.Color.Gold
        Me.btnOK.Location = New System.Drawing.Point(442, 504)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Text = "选  择"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'dgvPhaseList
        '
        Me.dgvPhaseList.AllowUserToAddRows = False
        Me.dgvPhaseList.AllowUserToDeleteRows = False
        Me.dgvPhaseList.AllowUserToResizeRows = False
        Me.dgvPhaseList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPhaseList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.dgvPhaseList.ColumnHeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.dgvPhaseList.ColumnHeaderForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("SimSun", 12.0!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPhaseList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvPhaseList.ColumnHeadersHeight = 24
        Me.dgvPhaseList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPhaseList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPhaseName})
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("SimSun", 10.5!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPhaseList.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgvPhaseList.IsEnterKeyPressed = False
        Me.dgvPhaseList.IsLeftKeyPressed = False
        Me.dgvPhaseList.IsRightKeyPressed = False
        Me.dgvPhaseList.Location = New System.Drawing.Point(14, 233)
        Me.dgvPhaseList.MouseRightClickSelectRow = False
        Me.dgvPhaseList.MultiSelect = False
        Me.dgvPhaseList.Name = "dgvPhaseList"
        Me.dgvPhaseList.ProcessEscAndEnter = True
        Me.dgvPhaseList.ReadOnly = True
        Me.dgvPhaseList.RowHeadersVisible = False
        Me.dgvPhaseList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.dgvPhaseList.RowsDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvPhaseList.RowTemplate.Height = 23
        Me.dgvPhaseList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPhaseList.Size = New System.Drawing.Size(509, 265)
        Me.dgvPhaseList.TabIndex = 12
        Me.dgvPhaseList.TabStop = False
        '
        'colPhaseName
        '
        Me.colPhaseName.DecimalPoint = True
        Me.colPhaseName.Editable = True
        Me.colPhaseName.HeaderText = "可  选  步  骤"
        Me.colPhaseName.KeyStrokes = VicoLib.ExtendedTextbox.KeystrokeOption.ALLSTROKES
        Me.colPhaseName.MaxByteLength = 32767
        Me.colPhaseName.MaximumNum = 999999999.0R
        Me.colPhaseName.MinimumNum = -999999999.0R
        Me.colPhaseName.MinusSign = True
        Me.colPhaseName.Name = "colPhaseName"
        Me.colPhaseName.ReadOnly = True
        Me.colPhaseName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.colPhaseName.TextLanguage = VicoLib.ExtendedTextbox.TextLanguageOption.CHINESESIMPLIFIED
        Me.colPhaseName.Width = 506
        '
        'CPPhaseChooseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(537, 549)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlQuestions)
        Me.Controls.Add(Me.dgvPhaseList)
        Me.Name = "CPPhaseChooseForm"
        Me.TitleText = "分支步骤选择"
        Me.Controls.SetChildIndex(Me.pnl_MainTop, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainBottom, 0)
        Me.Controls.SetChildIndex(Me.dgvPhaseList, 0)
        Me.Controls.SetChildIndex(Me.pnlQuestions, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.pnl_MainTop.ResumeLayout(False)
        Me.pnl_MainBottom.ResumeLayout(False)
        Me.pnlQuestions.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvPhaseList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlQuestions As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cblQuestions As ClinicalPathWay.CPItemPad
    Friend WithEvents dgvPhaseList As CommonLib.VicoDataGridView
    Friend WithEvents btnAnswer As CommonLib.SkinButton
    Friend WithEvents btnOK As CommonLib.SkinButton
    Friend WithEvents colPhaseName As CommonLib.DataGridViewExtendedTextBoxColumn
End Class
End Namespace
