Namespace ClinicalPathWay
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CPAdminForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CPAdminForm))
        Me.wbCPAdmin = New AxSHDocVw.AxWebBrowser
        Me.pnl_MainTop.SuspendLayout()
        Me.pnl_MainBottom.SuspendLayout()
        CType(Me.wbCPAdmin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_MainTop
        '
        Me.pnl_MainTop.Size = New System.Drawing.Size(579, 7)
        '
        'pnl_MainTopMiddle
        '
        Me.pnl_MainTopMiddle.Size = New System.Drawing.Size(563, 7)
        '
        'pnl_MainTopRight
        '
        Me.pnl_MainTopRight.Location = New System.Drawing.Point(571, 0)
        '
        'pnl_MainBottom
        '
        Me.pnl_MainBottom.Location = New System.Drawing.Point(7, 373)
        Me.pnl_MainBottom.Size = New System.Drawing.Size(579, 8)
        '
        'pnl_MainBottomRight
        '
        Me.pnl_MainBottomRight.Location = New System.Drawing.Point(571, 0)
        '
        'pnl_MainBottomMiddle
        '
        Me.pnl_MainBottomMiddle.Size = New System.Drawing.Size(571, 8)
        '
        'wbCPAdmin
        '
        Me.wbCPAdmin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbCPAdmin.Enabled = True
        Me.wbCPAdmin.Location = New System.Drawing.Point(7, 32)
        Me.wbCPAdmin.OcxState = CType(resources.GetObject("wbCPAdmin.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wbCPAdmin.Size = New System.Drawing.Size(579, 341)
        Me.wbCPAdmin.TabIndex = 8
        '
        'CPAdminForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(593, 387)
        Me.Controls.Add(Me.wbCPAdmin)
        Me.Name = "CPAdminForm"
        Me.TitleText = "临床路径统计与维护"
        Me.Controls.SetChildIndex(Me.pnl_MainTop, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainBottom, 0)
        Me.Controls.SetChildIndex(Me.wbCPAdmin, 0)
        Me.pnl_MainTop.ResumeLayout(False)
        Me.pnl_MainBottom.ResumeLayout(False)
        CType(Me.wbCPAdmin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wbCPAdmin As AxSHDocVw.AxWebBrowser
End Class
End Namespace
