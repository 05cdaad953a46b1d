Namespace ClinicalPathWay
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnimateShowingPanel
    Inherits System.Windows.Forms.Panel

    'Form 重写 Dispose，以清理组件列表。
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
        Me.tmShowing = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'tmShowing
        '
        Me.tmShowing.Interval = 1
        '
        'AnimateShowingPanel
        '
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmShowing As System.Windows.Forms.Timer

End Class
End Namespace
