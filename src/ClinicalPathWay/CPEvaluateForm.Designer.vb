Namespace ClinicalPathWay
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CPEvaluateForm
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
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtComments = New VicoLib.ExtendedTextbox
        Me.pnlEvaluateItems = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbIsPass = New ClinicalPathWay.CPItemCheckBox
        Me.cblEvaluateItems = New ClinicalPathWay.CPItem
        Me.pnl_MainTop.SuspendLayout()
        Me.pnl_MainBottom.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlEvaluateItems.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.AutoScroll = True
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cblEvaluateItems)
        Me.Panel3.Location = New System.Drawing.Point(7, 7)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(396, 129)
        Me.Panel3.TabIndex = 8
        '
        'txtComments
        '
        Me.txtComments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComments.DecimalPoint = True
        Me.txtComments.Font = New System.Drawing.Font("SimSun", 10.5!)
        Me.txtComments.KeyStrokes = VicoLib.ExtendedTextbox.KeystrokeOption.None
        Me.txtComments.Location = New System.Drawing.Point(7, 21)
        Me.txtComments.MaxByteLength = 32767
        Me.txtComments.MaximumNum = 999999999.0R
        Me.txtComments.MinimumNum = -999999999.0R
        Me.txtComments.MinusSign = True
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(396, 259)
        Me.txtComments.TabIndex = 9
        Me.txtComments.TextLanguage = VicoLib.ExtendedTextbox.TextLanguageOption.All
        '
        'pnlEvaluateItems
        '
        Me.pnlEvaluateItems.Controls.Add(Me.Panel3)
        Me.pnlEvaluateItems.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlEvaluateItems.Location = New System.Drawing.Point(0, 0)
        Me.pnlEvaluateItems.Name = "pnlEvaluateItems"
        Me.pnlEvaluateItems.Size = New System.Drawing.Size(410, 143)
        Me.pnlEvaluateItems.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtComments)
        Me.Panel1.Controls.Add(Me.cbIsPass)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 143)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(410, 307)
        Me.Panel1.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "备注："
        '
        'cbIsPass
        '
        Me.cbIsPass.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbIsPass.AutoSize = True
        Me.cbIsPass.eEssential = CPCommonLib.Enum_OptionalIndicator.Essential
        Me.cbIsPass.bIsGroupHeader = False
        Me.cbIsPass.clsUnitItem = Nothing
        Me.cbIsPass.clsUnitItemIns = Nothing
        Me.cbIsPass.ForeColor = System.Drawing.Color.Red
        Me.cbIsPass.Location = New System.Drawing.Point(7, 286)
        Me.cbIsPass.Name = "cbIsPass"
        Me.cbIsPass.Size = New System.Drawing.Size(96, 16)
        Me.cbIsPass.StaticForeColor = System.Drawing.Color.Empty
        Me.cbIsPass.TabIndex = 11
        Me.cbIsPass.Text = "是否通过评估"
        Me.cbIsPass.UseVisualStyleBackColor = True
        '
        'cblEvaluateItems
        '
        Me.cblEvaluateItems.BackColor = System.Drawing.Color.White
        Me.cblEvaluateItems.bAnimateMouseHover = False
        Me.cblEvaluateItems.eEssential = CPCommonLib.Enum_OptionalIndicator.Essential
        Me.cblEvaluateItems.bExpanded = True
        Me.cblEvaluateItems.bMultiSelect = True
        Me.cblEvaluateItems.bReadOnly = False
        Me.cblEvaluateItems.bShowGroupInfo = False
        Me.cblEvaluateItems.clsItemGroup = Nothing
        Me.cblEvaluateItems.clsItemGroupIns = Nothing
        Me.cblEvaluateItems.Location = New System.Drawing.Point(7, 7)
        Me.cblEvaluateItems.Name = "cblEvaluateItems"
        Me.cblEvaluateItems.nMaxWidth = 350
        Me.cblEvaluateItems.Size = New System.Drawing.Size(149, 60)
        Me.cblEvaluateItems.StaticForeColor = System.Drawing.SystemColors.ControlText
        Me.cblEvaluateItems.TabIndex = 0
        '
        'CPEvaluateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(410, 450)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlEvaluateItems)
        Me.FormType = VicoLib.VicoForm.FormTypes.EditForm
        Me.Name = "CPEvaluateForm"
        Me.TitleText = "路径评估"
        Me.Controls.SetChildIndex(Me.pnlEvaluateItems, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainTop, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainBottom, 0)
        Me.pnl_MainTop.ResumeLayout(False)
        Me.pnl_MainBottom.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlEvaluateItems.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtComments As VicoLib.ExtendedTextbox
    Friend WithEvents cblEvaluateItems As ClinicalPathWay.CPItem
    Friend WithEvents pnlEvaluateItems As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cbIsPass As ClinicalPathWay.CPItemCheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
