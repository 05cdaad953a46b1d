Namespace ClinicalPathWay
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CPMainForm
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
        Me.pnlAdmin = New System.Windows.Forms.Panel
        Me.pnlManager = New System.Windows.Forms.Panel
        Me.tabAdmin = New VicoLib.VicoTrapeziaLabel
        Me.tabManager = New VicoLib.VicoTrapeziaLabel
        Me.pnl_MainTop.SuspendLayout()
        Me.pnl_MainBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_MainTop
        '
        Me.pnl_MainTop.Size = New System.Drawing.Size(1010, 7)
        '
        'pnl_MainTopMiddle
        '
        Me.pnl_MainTopMiddle.Size = New System.Drawing.Size(994, 7)
        '
        'pnl_MainTopRight
        '
        Me.pnl_MainTopRight.Location = New System.Drawing.Point(1002, 0)
        '
        'pnl_MainBottom
        '
        Me.pnl_MainBottom.Location = New System.Drawing.Point(7, 754)
        Me.pnl_MainBottom.Size = New System.Drawing.Size(1010, 8)
        '
        'pnl_MainBottomRight
        '
        Me.pnl_MainBottomRight.Location = New System.Drawing.Point(1002, 0)
        '
        'pnl_MainBottomMiddle
        '
        Me.pnl_MainBottomMiddle.Size = New System.Drawing.Size(1002, 8)
        '
        'pnlAdmin
        '
        Me.pnlAdmin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAdmin.Location = New System.Drawing.Point(11, 55)
        Me.pnlAdmin.Name = "pnlAdmin"
        Me.pnlAdmin.Size = New System.Drawing.Size(1002, 700)
        Me.pnlAdmin.TabIndex = 3
        '
        'pnlManager
        '
        Me.pnlManager.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlManager.Location = New System.Drawing.Point(11, 55)
        Me.pnlManager.Name = "pnlManager"
        Me.pnlManager.Size = New System.Drawing.Size(1002, 700)
        Me.pnlManager.TabIndex = 2
        '
        'tabAdmin
        '
        Me.tabAdmin.BackColor = System.Drawing.Color.Transparent
        Me.tabAdmin.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.tabAdmin.Image = My.Resources.Resources.PatientInfo_Tab_1
        Me.tabAdmin.Location = New System.Drawing.Point(109, 30)
        Me.tabAdmin.Name = "tabAdmin"
        Me.tabAdmin.Size = New System.Drawing.Size(108, 26)
        Me.tabAdmin.TabIndex = 1
        Me.tabAdmin.Text = " 统计与维护"
        Me.tabAdmin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tabAdmin.TopLineWidth = 85
        '
        'tabManager
        '
        Me.tabManager.BackColor = System.Drawing.Color.Transparent
        Me.tabManager.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.tabManager.Image = My.Resources.Resources.PatientInfo_Tab_2
        Me.tabManager.Location = New System.Drawing.Point(11, 30)
        Me.tabManager.Name = "tabManager"
        Me.tabManager.Size = New System.Drawing.Size(108, 26)
        Me.tabManager.TabIndex = 0
        Me.tabManager.Text = " 路径执行"
        Me.tabManager.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tabManager.TopLineWidth = 85
        '
        'CPMainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.tabManager)
        Me.Controls.Add(Me.tabAdmin)
        Me.Controls.Add(Me.pnlManager)
        Me.Controls.Add(Me.pnlAdmin)
        Me.MinBoxVisible = True
        Me.Name = "CPMainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TitleText = "临床路径"
        Me.Controls.SetChildIndex(Me.pnlAdmin, 0)
        Me.Controls.SetChildIndex(Me.pnlManager, 0)
        Me.Controls.SetChildIndex(Me.tabAdmin, 0)
        Me.Controls.SetChildIndex(Me.tabManager, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainTop, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainBottom, 0)
        Me.pnl_MainTop.ResumeLayout(False)
        Me.pnl_MainBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlAdmin As System.Windows.Forms.Panel
    Friend WithEvents pnlManager As System.Windows.Forms.Panel
    Friend WithEvents tabAdmin As VicoLib.VicoTrapeziaLabel
    Friend WithEvents tabManager As VicoLib.VicoTrapeziaLabel
End Class
End Namespace
