Namespace ClinicalPathWay
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CPChooseForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgvPathList = New CommonLib.VicoDataGridView
        Me.colPathName = New CommonLib.DataGridViewExtendedTextBoxColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblRecommandedColor = New RoundAngleLabel
        Me.lblOtherColor = New RoundAngleLabel
        Me.pnl_MainTop.SuspendLayout()
        Me.pnl_MainBottom.SuspendLayout()
        CType(Me.dgvPathList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvPathList
        '
        Me.dgvPathList.AllowUserToAddRows = False
        Me.dgvPathList.AllowUserToDeleteRows = False
        Me.dgvPathList.AllowUserToResizeRows = False
        Me.dgvPathList.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dgvPathList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.dgvPathList.ColumnHeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.dgvPathList.ColumnHeaderForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("SimSun", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPathList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPathList.ColumnHeadersHeight = 24
        Me.dgvPathList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPathList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPathName})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("SimSun", 10.5!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPathList.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPathList.IsEnterKeyPressed = False
        Me.dgvPathList.IsLeftKeyPressed = False
        Me.dgvPathList.IsRightKeyPressed = False
        Me.dgvPathList.Location = New System.Drawing.Point(17, 50)
        Me.dgvPathList.MouseRightClickSelectRow = False
        Me.dgvPathList.MultiSelect = False
        Me.dgvPathList.Name = "dgvPathList"
        Me.dgvPathList.ProcessEscAndEnter = True
        Me.dgvPathList.ReadOnly = True
        Me.dgvPathList.RowHeadersVisible = False
        Me.dgvPathList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.dgvPathList.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPathList.RowTemplate.Height = 23
        Me.dgvPathList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPathList.Size = New System.Drawing.Size(373, 380)
        Me.dgvPathList.TabIndex = 9
        Me.dgvPathList.TabStop = False
        '
        'colPathName
        '
        Me.colPathName.DecimalPoint = True
        Me.colPathName.Editable = True
        Me.colPathName.HeaderText = "可 选 路 径"
        Me.colPathName.KeyStrokes = VicoLib.ExtendedTextbox.KeystrokeOption.None
        Me.colPathName.MaxByteLength = 32767
        Me.colPathName.MaximumNum = 999999999.0R
        Me.colPathName.MinimumNum = -999999999.0R
        Me.colPathName.MinusSign = True
        Me.colPathName.Name = "colPathName"
        Me.colPathName.ReadOnly = True
        Me.colPathName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.colPathName.TextLanguage = VicoLib.ExtendedTextbox.TextLanguageOption._NONE
        Me.colPathName.Width = 370
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(47, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 14)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "推荐路径"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(157, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 14)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "其他可选路径"
        '
        'lblRecommandedColor
        '
        Me.lblRecommandedColor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRecommandedColor.clrBorder = System.Drawing.Color.LimeGreen
        Me.lblRecommandedColor.clrFill = System.Drawing.Color.Lime
        Me.lblRecommandedColor.Location = New System.Drawing.Point(18, 17)
        Me.lblRecommandedColor.Name = "lblRecommandedColor"
        Me.lblRecommandedColor.nAngleRadius = -1
        Me.lblRecommandedColor.Size = New System.Drawing.Size(23, 23)
        Me.lblRecommandedColor.TabIndex = 12
        '
        'lblOtherColor
        '
        Me.lblOtherColor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblOtherColor.clrBorder = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.lblOtherColor.clrFill = System.Drawing.Color.White
        Me.lblOtherColor.Location = New System.Drawing.Point(128, 17)
        Me.lblOtherColor.Name = "lblOtherColor"
        Me.lblOtherColor.nAngleRadius = -1
        Me.lblOtherColor.Size = New System.Drawing.Size(23, 23)
        Me.lblOtherColor.TabIndex = 10
        '
        'CPChooseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(410, 450)
        Me.Controls.Add(Me.lblRecommandedColor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblOtherColor)
        Me.Controls.Add(Me.dgvPathList)
        Me.FormType = VicoLib.VicoForm.FormTypes.ViewForm
        Me.Name = "CPChooseForm"
        Me.TitleText = "路径选择"
        Me.Controls.SetChildIndex(Me.dgvPathList, 0)
        Me.Controls.SetChildIndex(Me.lblOtherColor, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.lblRecommandedColor, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainTop, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainBottom, 0)
        Me.pnl_MainTop.ResumeLayout(False)
        Me.pnl_MainBottom.ResumeLayout(False)
        CType(Me.dgvPathList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvPathList As CommonLib.VicoDataGridView
    Friend WithEvents lblOtherColor As ClinicalPathWay.RoundAngleLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents colPathName As CommonLib.DataGridViewExtendedTextBoxColumn
    Friend WithEvents lblRecommandedColor As ClinicalPathWay.RoundAngleLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
