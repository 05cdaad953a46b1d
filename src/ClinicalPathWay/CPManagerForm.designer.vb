Namespace ClinicalPathWay
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CPManagerForm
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSex = New System.Windows.Forms.Label
        Me.lblCPName = New System.Windows.Forms.Label
        Me.lblDiagnosis = New System.Windows.Forms.Label
        Me.lblInpNo = New System.Windows.Forms.Label
        Me.lblPatientID = New System.Windows.Forms.Label
        Me.lblPatientName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblVisitID = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbCPList = New VicoLib.ExtendedComboBox
        Me.btnRefreshCP = New VicoLib.ImageLabel
        Me.pnlCPContent = New System.Windows.Forms.Panel
        Me.pnlPatientInfo = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnl_MainTop.SuspendLayout()
        Me.pnl_MainBottom.SuspendLayout()
        Me.pnlPatientInfo.SuspendLayout()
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
        'lblSex
        '
        Me.lblSex.AutoSize = True
        Me.lblSex.BackColor = System.Drawing.Color.Transparent
        Me.lblSex.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblSex.Location = New System.Drawing.Point(588, 11)
        Me.lblSex.Name = "lblSex"
        Me.lblSex.Size = New System.Drawing.Size(21, 14)
        Me.lblSex.TabIndex = 23
        Me.lblSex.Text = "男"
        '
        'lblCPName
        '
        Me.lblCPName.AutoSize = True
        Me.lblCPName.BackColor = System.Drawing.Color.Transparent
        Me.lblCPName.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCPName.Location = New System.Drawing.Point(348, 37)
        Me.lblCPName.Name = "lblCPName"
        Me.lblCPName.Size = New System.Drawing.Size(91, 14)
        Me.lblCPName.TabIndex = 22
        Me.lblCPName.Text = "什么什么路径"
        '
        'lblDiagnosis
        '
        Me.lblDiagnosis.AutoSize = True
        Me.lblDiagnosis.BackColor = System.Drawing.Color.Transparent
        Me.lblDiagnosis.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblDiagnosis.Location = New System.Drawing.Point(48, 37)
        Me.lblDiagnosis.Name = "lblDiagnosis"
        Me.lblDiagnosis.Size = New System.Drawing.Size(91, 14)
        Me.lblDiagnosis.TabIndex = 21
        Me.lblDiagnosis.Text = "什么什么诊断"
        '
        'lblInpNo
        '
        Me.lblInpNo.AutoSize = True
        Me.lblInpNo.BackColor = System.Drawing.Color.Transparent
        Me.lblInpNo.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblInpNo.Location = New System.Drawing.Point(337, 11)
        Me.lblInpNo.Name = "lblInpNo"
        Me.lblInpNo.Size = New System.Drawing.Size(56, 14)
        Me.lblInpNo.TabIndex = 24
        Me.lblInpNo.Text = "1234567"
        '
        'lblPatientID
        '
        Me.lblPatientID.AutoSize = True
        Me.lblPatientID.BackColor = System.Drawing.Color.Transparent
        Me.lblPatientID.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblPatientID.Location = New System.Drawing.Point(194, 11)
        Me.lblPatientID.Name = "lblPatientID"
        Me.lblPatientID.Size = New System.Drawing.Size(56, 14)
        Me.lblPatientID.TabIndex = 27
        Me.lblPatientID.Text = "1234567"
        '
        'lblPatientName
        '
        Me.lblPatientName.AutoSize = True
        Me.lblPatientName.BackColor = System.Drawing.Color.Transparent
        Me.lblPatientName.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblPatientName.Location = New System.Drawing.Point(48, 11)
        Me.lblPatientName.Name = "lblPatientName"
        Me.lblPatientName.Size = New System.Drawing.Size(63, 14)
        Me.lblPatientName.TabIndex = 26
        Me.lblPatientName.Text = "病人姓名"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 14)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "姓名："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(136, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 14)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "病历号："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(548, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 14)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "性别："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(279, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 14)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "住院号："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(279, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 14)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "引入路径："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 14)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "诊断："
        '
        'lblVisitID
        '
        Me.lblVisitID.BackColor = System.Drawing.Color.Transparent
        Me.lblVisitID.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblVisitID.Location = New System.Drawing.Point(441, 10)
        Me.lblVisitID.Name = "lblVisitID"
        Me.lblVisitID.Size = New System.Drawing.Size(28, 18)
        Me.lblVisitID.TabIndex = 19
        Me.lblVisitID.Text = "1"
        Me.lblVisitID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(424, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 14)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "第    次住院"
        '
        'cmbCPList
        '
        Me.cmbCPList.DecimalPoint = True
        Me.cmbCPList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCPList.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.cmbCPList.FormattingEnabled = True
        Me.cmbCPList.IsInDataGridView = False
        Me.cmbCPList.KeyStrokes = VicoLib.ExtendedTextbox.KeystrokeOption.none
        Me.cmbCPList.Location = New System.Drawing.Point(348, 34)
        Me.cmbCPList.MaxByteLength = 100
        Me.cmbCPList.MaximumNum = 10000.0R
        Me.cmbCPList.MinimumNum = 0.0R
        Me.cmbCPList.MinusSign = True
        Me.cmbCPList.Name = "cmbCPList"
        Me.cmbCPList.Size = New System.Drawing.Size(243, 22)
        Me.cmbCPList.TabIndex = 12
        Me.cmbCPList.TextLanguage = VicoLib.ExtendedComboBox.TextLanguageOption.All
        Me.cmbCPList.Visible = False
        '
        'btnRefreshCP
        '
        Me.btnRefreshCP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefreshCP.AnimateClickMode = True
        Me.btnRefreshCP.BackColor = System.Drawing.Color.White
        Me.btnRefreshCP.bPushed = False
        Me.btnRefreshCP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefreshCP.ftContentFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnRefreshCP.imgPicture = My.Resources.Resources.O_refreshIcon
        Me.btnRefreshCP.Location = New System.Drawing.Point(952, 3)
        Me.btnRefreshCP.Name = "btnRefreshCP"
        Me.btnRefreshCP.Size = New System.Drawing.Size(55, 23)
        Me.btnRefreshCP.strContent = "刷新"
        Me.btnRefreshCP.TabIndex = 13
        '
        'pnlCPContent
        '
        Me.pnlCPContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCPContent.Location = New System.Drawing.Point(7, 95)
        Me.pnlCPContent.Name = "pnlCPContent"
        Me.pnlCPContent.Size = New System.Drawing.Size(1010, 659)
        Me.pnlCPContent.TabIndex = 9
        '
        'pnlPatientInfo
        '
        Me.pnlPatientInfo.BackColor = System.Drawing.Color.White
        Me.pnlPatientInfo.Controls.Add(Me.btnRefreshCP)
        Me.pnlPatientInfo.Controls.Add(Me.lblPatientName)
        Me.pnlPatientInfo.Controls.Add(Me.lblSex)
        Me.pnlPatientInfo.Controls.Add(Me.Label1)
        Me.pnlPatientInfo.Controls.Add(Me.lblCPName)
        Me.pnlPatientInfo.Controls.Add(Me.Label2)
        Me.pnlPatientInfo.Controls.Add(Me.lblDiagnosis)
        Me.pnlPatientInfo.Controls.Add(Me.cmbCPList)
        Me.pnlPatientInfo.Controls.Add(Me.lblInpNo)
        Me.pnlPatientInfo.Controls.Add(Me.lblVisitID)
        Me.pnlPatientInfo.Controls.Add(Me.lblPatientID)
        Me.pnlPatientInfo.Controls.Add(Me.Label5)
        Me.pnlPatientInfo.Controls.Add(Me.Label8)
        Me.pnlPatientInfo.Controls.Add(Me.Label6)
        Me.pnlPatientInfo.Controls.Add(Me.Label7)
        Me.pnlPatientInfo.Controls.Add(Me.Label4)
        Me.pnlPatientInfo.Controls.Add(Me.Label3)
        Me.pnlPatientInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPatientInfo.Location = New System.Drawing.Point(7, 32)
        Me.pnlPatientInfo.Name = "pnlPatientInfo"
        Me.pnlPatientInfo.Size = New System.Drawing.Size(1010, 63)
        Me.pnlPatientInfo.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Location = New System.Drawing.Point(0, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1010, 1)
        Me.Label1.TabIndex = 0
        '
        'CPManagerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.pnlCPContent)
        Me.Controls.Add(Me.pnlPatientInfo)
        Me.Name = "CPManagerForm"
        Me.TitleText = "临床路径管理"
        Me.Controls.SetChildIndex(Me.pnl_MainTop, 0)
        Me.Controls.SetChildIndex(Me.pnl_MainBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlPatientInfo, 0)
        Me.Controls.SetChildIndex(Me.pnlCPContent, 0)
        Me.pnl_MainTop.ResumeLayout(False)
        Me.pnl_MainBottom.ResumeLayout(False)
        Me.pnlPatientInfo.ResumeLayout(False)
        Me.pnlPatientInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCPContent As System.Windows.Forms.Panel
    Friend WithEvents cmbCPList As VicoLib.ExtendedComboBox
    Friend WithEvents btnRefreshCP As VicoLib.ImageLabel
    Friend WithEvents lblSex As System.Windows.Forms.Label
    Friend WithEvents lblCPName As System.Windows.Forms.Label
    Friend WithEvents lblDiagnosis As System.Windows.Forms.Label
    Friend WithEvents lblInpNo As System.Windows.Forms.Label
    Friend WithEvents lblPatientID As System.Windows.Forms.Label
    Friend WithEvents lblPatientName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblVisitID As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlPatientInfo As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
