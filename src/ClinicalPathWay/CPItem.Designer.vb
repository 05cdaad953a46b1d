Namespace ClinicalPathWay
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CPItem
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tlpItemTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnExpand = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'tlpItemTip
        '
        Me.tlpItemTip.IsBalloon = True
        Me.tlpItemTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Warning
        '
        'btnExpand
        '
        Me.btnExpand.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExpand.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnExpand.Image = My.Resources.Resources.collapse
        Me.btnExpand.Location = New System.Drawing.Point(0, 7)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(15, 15)
        Me.btnExpand.TabIndex = 0
        Me.btnExpand.Visible = False
        '
        'CPItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.btnExpand)
        Me.DoubleBuffered = True
        Me.Name = "CPItem"
        Me.Size = New System.Drawing.Size(440, 394)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpItemTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnExpand As System.Windows.Forms.Label

End Class
End Namespace
