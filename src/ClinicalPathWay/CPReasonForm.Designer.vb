Namespace ClinicalPathWay
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CPReasonForm
    Inherits VicoLib.VicoForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlReasonItemPad = New System.Windows.Forms.Panel()
        Me.btnCancel = New CommonLib.SkinButton()
        Me.btnOK = New CommonLib.SkinButton()
        Me.pnl_MainTop.SuspendLayout()
        Me.pnl_MainBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_MainTop
        '
        Me.pnl_MainTop.Size = New System.Drawing.Size(557, 7)
        '
        'pnl_MainTopMiddle
        '
        Me.pnl_MainTopMiddle.Size = New System.Drawing.Size(541, 7)
        '
        'pnl_MainTopRight
        '
        Me.pnl_MainTopRight.Location = New System.Drawing.Point(549, 0)
        '
        'pnl_MainBottom
        '
        Me.pnl_MainBottom.Location = New System.Drawing.Point(7, 481)
        Me.pnl_MainBottom.Size = New System.Drawing.Size(557, 8)
        '
        'pnl_MainBottomRight
        '
        Me.pnl_MainBottomRight.Location = New System.Drawing.Point(549, 0)
        '
        'pnl_MainBottomMiddle
        '
        Me.pnl_MainBottomMiddle.Size = New System.Drawing.Size(549, 8)
        '
        'pnlReasonItemPad
        '
        Me.pnlReasonItemPad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlReasonItemPad.AutoScroll = True
        Me.pnlReasonItemPad.BackColor = System.Drawing.Color.White
        Me.pnlReasonItemPad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlReasonItemPad.Location = New System.Drawing.Point(12, 38)
        Me.pnlReasonItemPad.Name = "pnlReasonItemPad"
        Me.pnlReasonItemPad.Size = New System.Drawing.Size(547, 414)
        Me.pnlReasonItemPad.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.ActiveColor = System.Drawing.Color.Silver
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnCancel.ButtonType = CommonLib.SkinButton.BtnType.Normal
        Me.btnCancel.DisabledColor = System.Drawing.Color.DimGray
        Me.btnCancel.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.btnCancel.HoverColor = System.Drawing.Color.Gold
        Me.btnCancel.Location = New System.Drawing.Point(477, 458)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "取  消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.ActiveColor = System.Drawing.Color.Silver
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnOK.ButtonType = CommonLib.SkinButton.BtnType.Normal
        Me.btnOK.DisabledColor = System.Drawing.Color.DimGray
        Me.btnOK.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.btnOK.HoverColor = System.Drawing.Color.Gold
        Me.btnOK.Location = New System.Drawing.Point(386, 458)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "确  定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'CPReasonForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(571, 495)
        Me.Controls.Add(Me.pnlReasonItemPad)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "CPReasonForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TitleText = "变异理由"
        Me.Controls.SetChildIndex(Me.pnl_MainTop, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainBottom, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlReasonItemPad, 0)
        Me.pnl_MainTop.ResumeLayout(False)
        Me.pnl_MainBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As CommonLib.SkinButton
    Friend WithEvents btnCancel As CommonLib.SkinButton
    Friend WithEvents pnlReasonItemPad As System.Windows.Forms.Panel
End Class
End Namespace
