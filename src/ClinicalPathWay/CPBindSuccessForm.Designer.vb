Namespace ClinicalPathWay
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CPBindSuccessForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CPBindSuccessForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblVisitID = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblPatientName = New System.Windows.Forms.Label
        Me.lblPatientID = New System.Windows.Forms.Label
        Me.lblSex = New System.Windows.Forms.Label
        Me.lblInpNo = New System.Windows.Forms.Label
        Me.lblDiagnosis = New System.Windows.Forms.Label
        Me.lblCPName = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnGotoCPManager = New VicoLib.ImageLabel
        Me.pnl_MainTop.SuspendLayout()
        Me.pnl_MainBottom.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(96, 332)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(217, 14)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "成功引入路径，点击进入管理界面"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.clinicalPathwayLogo
        Me.PictureBox1.Location = New System.Drawing.Point(7, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(381, 132)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 14)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "姓名："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 197)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 14)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "性别："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(147, 197)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 14)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "住院号："
        '
        'lblVisitID
        '
        Me.lblVisitID.BackColor = System.Drawing.Color.Transparent
        Me.lblVisitID.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblVisitID.Location = New System.Drawing.Point(314, 159)
        Me.lblVisitID.Name = "lblVisitID"
        Me.lblVisitID.Size = New System.Drawing.Size(28, 14)
        Me.lblVisitID.TabIndex = 12
        Me.lblVisitID.Text = "1"
        Me.lblVisitID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 272)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 14)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "引入路径："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(147, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 14)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "病历号："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 234)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 14)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "诊断："
        '
        'lblPatientName
        '
        Me.lblPatientName.AutoSize = True
        Me.lblPatientName.BackColor = System.Drawing.Color.Transparent
        Me.lblPatientName.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblPatientName.Location = New System.Drawing.Point(52, 160)
        Me.lblPatientName.Name = "lblPatientName"
        Me.lblPatientName.Size = New System.Drawing.Size(63, 14)
        Me.lblPatientName.TabIndex = 12
        Me.lblPatientName.Text = "病人姓名"
        '
        'lblPatientID
        '
        Me.lblPatientID.AutoSize = True
        Me.lblPatientID.BackColor = System.Drawing.Color.Transparent
        Me.lblPatientID.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblPatientID.Location = New System.Drawing.Point(205, 160)
        Me.lblPatientID.Name = "lblPatientID"
        Me.lblPatientID.Size = New System.Drawing.Size(56, 14)
        Me.lblPatientID.TabIndex = 12
        Me.lblPatientID.Text = "1234567"
        '
        'lblSex
        '
        Me.lblSex.AutoSize = True
        Me.lblSex.BackColor = System.Drawing.Color.Transparent
        Me.lblSex.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblSex.Location = New System.Drawing.Point(52, 197)
        Me.lblSex.Name = "lblSex"
        Me.lblSex.Size = New System.Drawing.Size(21, 14)
        Me.lblSex.TabIndex = 12
        Me.lblSex.Text = "男"
        '
        'lblInpNo
        '
        Me.lblInpNo.AutoSize = True
        Me.lblInpNo.BackColor = System.Drawing.Color.Transparent
        Me.lblInpNo.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblInpNo.Location = New System.Drawing.Point(205, 197)
        Me.lblInpNo.Name = "lblInpNo"
        Me.lblInpNo.Size = New System.Drawing.Size(56, 14)
        Me.lblInpNo.TabIndex = 12
        Me.lblInpNo.Text = "1234567"
        '
        'lblDiagnosis
        '
        Me.lblDiagnosis.BackColor = System.Drawing.Color.Transparent
        Me.lblDiagnosis.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblDiagnosis.Location = New System.Drawing.Point(52, 234)
        Me.lblDiagnosis.Name = "lblDiagnosis"
        Me.lblDiagnosis.Size = New System.Drawing.Size(336, 35)
        Me.lblDiagnosis.TabIndex = 12
        Me.lblDiagnosis.Text = "什么什么诊断"
        '
        'lblCPName
        '
        Me.lblCPName.BackColor = System.Drawing.Color.Transparent
        Me.lblCPName.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCPName.Location = New System.Drawing.Point(81, 272)
        Me.lblCPName.Name = "lblCPName"
        Me.lblCPName.Size = New System.Drawing.Size(307, 38)
        Me.lblCPName.TabIndex = 12
        Me.lblCPName.Text = "什么什么路径"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(297, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 14)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "第    次住院"
        '
        'btnGotoCPManager
        '
        Me.btnGotoCPManager.BackColor = System.Drawing.Color.Transparent
        Me.btnGotoCPManager.bPushed = False
        Me.btnGotoCPManager.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGotoCPManager.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.btnGotoCPManager.ftContentFont = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnGotoCPManager.imgPicture = My.Resources.Resources.patientInfo
        Me.btnGotoCPManager.Location = New System.Drawing.Point(266, 387)
        Me.btnGotoCPManager.Name = "btnGotoCPManager"
        Me.btnGotoCPManager.Size = New System.Drawing.Size(132, 38)
        Me.btnGotoCPManager.strContent = "临床路径管理"
        Me.btnGotoCPManager.TabIndex = 11
        '
        'CPBindSuccessForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(410, 450)
        Me.Controls.Add(Me.lblSex)
        Me.Controls.Add(Me.lblCPName)
        Me.Controls.Add(Me.lblDiagnosis)
        Me.Controls.Add(Me.lblInpNo)
        Me.Controls.Add(Me.lblPatientID)
        Me.Controls.Add(Me.lblPatientName)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnGotoCPManager)
        Me.Controls.Add(Me.lblVisitID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.FormType = VicoLib.VicoForm.FormTypes.FixedDialog
        Me.Name = "CPBindSuccessForm"
        Me.TitleText = "成功引入路径"
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.lblVisitID, 0)
        Me.Controls.SetChildIndex(Me.btnGotoCPManager, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.PictureBox1, 0)
        Me.Controls.SetChildIndex(Me.lblPatientName, 0)
        Me.Controls.SetChildIndex(Me.lblPatientID, 0)
        Me.Controls.SetChildIndex(Me.lblInpNo, 0)
        Me.Controls.SetChildIndex(Me.lblDiagnosis, 0)
        Me.Controls.SetChildIndex(Me.lblCPName, 0)
        Me.Controls.SetChildIndex(Me.lblSex, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainTop, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainBottom, 0)
        Me.pnl_MainTop.ResumeLayout(False)
        Me.pnl_MainBottom.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnGotoCPManager As VicoLib.ImageLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblVisitID As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPatientName As System.Windows.Forms.Label
    Friend WithEvents lblPatientID As System.Windows.Forms.Label
    Friend WithEvents lblSex As System.Windows.Forms.Label
    Friend WithEvents lblInpNo As System.Windows.Forms.Label
    Friend WithEvents lblDiagnosis As System.Windows.Forms.Label
    Friend WithEvents lblCPName As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
End Namespace
