namespace 临床路径.PathRun
{
    partial class fmPathDoctorRun
    {
        /// <summary>
        /// 必需的设计器变量。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 清理所有正在使用的资源。
        /// </summary>
        /// <param name="disposing">如果应释放托管资源，为 true；否则为 false。</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows 窗体设计器生成的代码

        /// <summary>
        /// 设计器支持所需的方法 - 不要
        /// 使用代码编辑器修改此方法的内容。
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.gridColumn13 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.repositoryItemCheckEdit4 = new DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit();
            this.gridColumn16 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.rep_result = new DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.iOperationDate = new System.Windows.Forms.TextBox();
            this.panel11 = new System.Windows.Forms.Panel();
            this.label10 = new System.Windows.Forms.Label();
            this.dOperationDate = new System.Windows.Forms.TextBox();
            this.panel12 = new System.Windows.Forms.Panel();
            this.label11 = new System.Windows.Forms.Label();
            this.dOutHospitol = new System.Windows.Forms.TextBox();
            this.panel10 = new System.Windows.Forms.Panel();
            this.label9 = new System.Windows.Forms.Label();
            this.iInHospitol = new System.Windows.Forms.TextBox();
            this.panel9 = new System.Windows.Forms.Panel();
            this.label8 = new System.Windows.Forms.Label();
            this.iAge = new System.Windows.Forms.TextBox();
            this.panel8 = new System.Windows.Forms.Panel();
            this.label7 = new System.Windows.Forms.Label();
            this.dInHospitol = new System.Windows.Forms.TextBox();
            this.panel5 = new System.Windows.Forms.Panel();
            this.label6 = new System.Windows.Forms.Label();
            this.cPathName = new System.Windows.Forms.TextBox();
            this.panel4 = new System.Windows.Forms.Panel();
            this.label5 = new System.Windows.Forms.Label();
            this.cDiagnoseResult = new System.Windows.Forms.TextBox();
            this.panel3 = new System.Windows.Forms.Panel();
            this.label4 = new System.Windows.Forms.Label();
            this.iSex = new System.Windows.Forms.TextBox();
            this.panel2 = new System.Windows.Forms.Panel();
            this.label3 = new System.Windows.Forms.Label();
            this.cPatName = new System.Windows.Forms.TextBox();
            this.panel1 = new System.Windows.Forms.Panel();
            this.label2 = new System.Windows.Forms.Label();
            this.iDiagnose = new System.Windows.Forms.TextBox();
            this.panel24 = new System.Windows.Forms.Panel();
            this.label1 = new System.Windows.Forms.Label();
            this.gp_timeZone = new DevExpress.XtraEditors.GroupControl();
            this.gridControl1 = new DevExpress.XtraGrid.GridControl();
            this.contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.取消执行ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.执行ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.变异ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.整体延后ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.执行取消ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.取消后执行ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.退出ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridColumn9 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.repositoryItemCheckEdit3 = new DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit();
            this.gridColumn2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.repositoryItemLookUpEdit_PathRunType = new DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit();
            this.gridColumn3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.rep_AdviceType = new DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit();
            this.gridColumn4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn6 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn7 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn8 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.repositoryItemCheckEdit2 = new DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit();
            this.gridColumn12 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.rep_PathType = new DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit();
            this.gridColumn17 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn10 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.repositoryItemLookUpEdit_staff = new DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit();
            this.gridColumn11 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn14 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.rep_Variation = new DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit();
            this.gridColumn15 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn18 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.repositoryItemCheckEdit1 = new DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit();
            this.rep_iPathType1 = new DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit();
            this.panel13 = new System.Windows.Forms.Panel();
            this.label18 = new System.Windows.Forms.Label();
            this.label17 = new System.Windows.Forms.Label();
            this.label16 = new System.Windows.Forms.Label();
            this.label15 = new System.Windows.Forms.Label();
            this.label14 = new System.Windows.Forms.Label();
            this.label13 = new System.Windows.Forms.Label();
            this.label12 = new System.Windows.Forms.Label();
            this.db_showTip = new System.Windows.Forms.CheckBox();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.rb_freeSelect = new System.Windows.Forms.RadioButton();
            this.rb_selectNo = new System.Windows.Forms.RadioButton();
            this.rb_selectAll = new System.Windows.Forms.RadioButton();
            this.panel6 = new System.Windows.Forms.Panel();
            this.tabControl1 = new System.Windows.Forms.TabControl();
            this.tabPage1 = new System.Windows.Forms.TabPage();
            this.tabPage2 = new System.Windows.Forms.TabPage();
            this.panel15 = new System.Windows.Forms.Panel();
            this.panel14 = new System.Windows.Forms.Panel();
            this.button1 = new System.Windows.Forms.Button();
            this.bt_Run = new System.Windows.Forms.Button();
            this.bt_quit = new System.Windows.Forms.Button();
            this.bt_var = new System.Windows.Forms.Button();
            this.panel7 = new System.Windows.Forms.Panel();
            this.timer1 = new System.Windows.Forms.Timer(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCheckEdit4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rep_result)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gp_timeZone)).BeginInit();
            this.gp_timeZone.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridControl1)).BeginInit();
            this.contextMenuStrip1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCheckEdit3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemLookUpEdit_PathRunType)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rep_AdviceType)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCheckEdit2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rep_PathType)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemLookUpEdit_staff)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rep_Variation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCheckEdit1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rep_iPathType1)).BeginInit();
            this.panel13.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.panel6.SuspendLayout();
            this.tabControl1.SuspendLayout();
            this.panel14.SuspendLayout();
            this.SuspendLayout();
            // 
            // gridColumn13
            // 
            this.gridColumn13.Caption = "执行";
            this.gridColumn13.ColumnEdit = this.repositoryItemCheckEdit4;
            this.gridColumn13.FieldName = "bRunFlag";
            this.gridColumn13.Name = "gridColumn13";
            this.gridColumn13.OptionsColumn.AllowEdit = false;
            this.gridColumn13.Visible = true;
            this.gridColumn13.VisibleIndex = 4;
            this.gridColumn13.Width = 44;
            // 
            // repositoryItemCheckEdit4
            // 
            this.repositoryItemCheckEdit4.AutoHeight = false;
            this.repositoryItemCheckEdit4.Name = "repositoryItemCheckEdit4";
            // 
            // gridColumn16
            // 
            this.gridColumn16.Caption = "变异结果";
            this.gridColumn16.ColumnEdit = this.rep_result;
            this.gridColumn16.FieldName = "iVariationResult";
            this.gridColumn16.Name = "gridColumn16";
            this.gridColumn16.OptionsColumn.AllowEdit = false;
            this.gridColumn16.Visible = true;
            this.gridColumn16.VisibleIndex = 10;
            this.gridColumn16.Width = 68;
            // 
            // rep_result
            // 
            this.rep_result.AutoHeight = false;
            this.rep_result.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.rep_result.Name = "rep_result";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.iOperationDate);
            this.groupBox1.Controls.Add(this.panel11);
            this.groupBox1.Controls.Add(this.label10);
            this.groupBox1.Controls.Add(this.dOperationDate);
            this.groupBox1.Controls.Add(this.panel12);
            this.groupBox1.Controls.Add(this.label11);
            this.groupBox1.Controls.Add(this.dOutHospitol);
            this.groupBox1.Controls.Add(this.panel10);
            this.groupBox1.Controls.Add(this.label9);
            this.groupBox1.Controls.Add(this.iInHospitol);
            this.groupBox1.Controls.Add(this.panel9);
            this.groupBox1.Controls.Add(this.label8);
            this.groupBox1.Controls.Add(this.iAge);
            this.groupBox1.Controls.Add(this.panel8);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.dInHospitol);
            this.groupBox1.Controls.Add(this.panel5);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Controls.Add(this.cPathName);
            this.groupBox1.Controls.Add(this.panel4);
            this.groupBox1.Controls.Add(this.label5);
            this.groupBox1.Controls.Add(this.cDiagnoseResult);
            this.groupBox1.Controls.Add(this.panel3);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.iSex);
            this.groupBox1.Controls.Add(this.panel2);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.cPatName);
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.iDiagnose);
            this.groupBox1.Controls.Add(this.panel24);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Dock = System.Windows.Forms.DockStyle.Top;
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(648, 84);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            // 
            // iOperationDate
            // 
            this.iOperationDate.BackColor = System.Drawing.Color.White;
            this.iOperationDate.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.iOperationDate.Enabled = false;
            this.iOperationDate.Location = new System.Drawing.Point(660, 56);
            this.iOperationDate.Name = "iOperationDate";
            this.iOperationDate.Size = new System.Drawing.Size(34, 14);
            this.iOperationDate.TabIndex = 153;
            // 
            // panel11
            // 
            this.panel11.BackColor = System.Drawing.Color.Black;
            this.panel11.Location = new System.Drawing.Point(659, 72);
            this.panel11.Name = "panel11";
            this.panel11.Size = new System.Drawing.Size(34, 1);
            this.panel11.TabIndex = 154;
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Location = new System.Drawing.Point(600, 57);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(53, 12);
            this.label10.TabIndex = 152;
            this.label10.Text = "术后天数";
            // 
            // dOperationDate
            // 
            this.dOperationDate.BackColor = System.Drawing.Color.White;
            this.dOperationDate.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.dOperationDate.Enabled = false;
            this.dOperationDate.Location = new System.Drawing.Point(481, 56);
            this.dOperationDate.Name = "dOperationDate";
            this.dOperationDate.Size = new System.Drawing.Size(109, 14);
            this.dOperationDate.TabIndex = 150;
            // 
            // panel12
            // 
            this.panel12.BackColor = System.Drawing.Color.Black;
            this.panel12.Location = new System.Drawing.Point(480, 71);
            this.panel12.Name = "panel12";
            this.panel12.Size = new System.Drawing.Size(109, 1);
            this.panel12.TabIndex = 151;
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(421, 57);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(53, 12);
            this.label11.TabIndex = 149;
            this.label11.Text = "手术日期";
            // 
            // dOutHospitol
            // 
            this.dOutHospitol.BackColor = System.Drawing.Color.White;
            this.dOutHospitol.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.dOutHospitol.Enabled = false;
            this.dOutHospitol.Location = new System.Drawing.Point(759, 27);
            this.dOutHospitol.Name = "dOutHospitol";
            this.dOutHospitol.Size = new System.Drawing.Size(136, 14);
            this.dOutHospitol.TabIndex = 147;
            // 
            // panel10
            // 
            this.panel10.BackColor = System.Drawing.Color.Black;
            this.panel10.Location = new System.Drawing.Point(758, 43);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(136, 1);
            this.panel10.TabIndex = 148;
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(699, 29);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(53, 12);
            this.label9.TabIndex = 146;
            this.label9.Text = "出院日期";
            // 
            // iInHospitol
            // 
            this.iInHospitol.BackColor = System.Drawing.Color.White;
            this.iInHospitol.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.iInHospitol.Enabled = false;
            this.iInHospitol.Location = new System.Drawing.Point(659, 27);
            this.iInHospitol.Name = "iInHospitol";
            this.iInHospitol.Size = new System.Drawing.Size(34, 14);
            this.iInHospitol.TabIndex = 143;
            // 
            // panel9
            // 
            this.panel9.BackColor = System.Drawing.Color.Black;
            this.panel9.Location = new System.Drawing.Point(658, 43);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(34, 1);
            this.panel9.TabIndex = 144;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(599, 29);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(53, 12);
            this.label8.TabIndex = 142;
            this.label8.Text = "住院天数";
            // 
            // iAge
            // 
            this.iAge.BackColor = System.Drawing.Color.White;
            this.iAge.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.iAge.Enabled = false;
            this.iAge.Location = new System.Drawing.Point(263, 27);
            this.iAge.Name = "iAge";
            this.iAge.Size = new System.Drawing.Size(41, 14);
            this.iAge.TabIndex = 140;
            this.iAge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // panel8
            // 
            this.panel8.BackColor = System.Drawing.Color.Black;
            this.panel8.Location = new System.Drawing.Point(263, 42);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(42, 1);
            this.panel8.TabIndex = 141;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(232, 29);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(29, 12);
            this.label7.TabIndex = 139;
            this.label7.Text = "年龄";
            // 
            // dInHospitol
            // 
            this.dInHospitol.BackColor = System.Drawing.Color.White;
            this.dInHospitol.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.dInHospitol.Enabled = false;
            this.dInHospitol.Location = new System.Drawing.Point(480, 26);
            this.dInHospitol.Name = "dInHospitol";
            this.dInHospitol.Size = new System.Drawing.Size(109, 14);
            this.dInHospitol.TabIndex = 137;
            // 
            // panel5
            // 
            this.panel5.BackColor = System.Drawing.Color.Black;
            this.panel5.Location = new System.Drawing.Point(479, 42);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(109, 1);
            this.panel5.TabIndex = 138;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(420, 28);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(53, 12);
            this.label6.TabIndex = 136;
            this.label6.Text = "入院日期";
            // 
            // cPathName
            // 
            this.cPathName.BackColor = System.Drawing.Color.White;
            this.cPathName.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.cPathName.Enabled = false;
            this.cPathName.Location = new System.Drawing.Point(81, 56);
            this.cPathName.Name = "cPathName";
            this.cPathName.Size = new System.Drawing.Size(324, 14);
            this.cPathName.TabIndex = 134;
            // 
            // panel4
            // 
            this.panel4.BackColor = System.Drawing.Color.Black;
            this.panel4.Location = new System.Drawing.Point(758, 73);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(136, 1);
            this.panel4.TabIndex = 135;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(27, 57);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(53, 12);
            this.label5.TabIndex = 133;
            this.label5.Text = "临床路径";
            // 
            // cDiagnoseResult
            // 
            this.cDiagnoseResult.BackColor = System.Drawing.Color.White;
            this.cDiagnoseResult.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.cDiagnoseResult.Enabled = false;
            this.cDiagnoseResult.Location = new System.Drawing.Point(759, 56);
            this.cDiagnoseResult.Name = "cDiagnoseResult";
            this.cDiagnoseResult.Size = new System.Drawing.Size(143, 14);
            this.cDiagnoseResult.TabIndex = 130;
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.Black;
            this.panel3.Location = new System.Drawing.Point(79, 71);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(328, 1);
            this.panel3.TabIndex = 131;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(700, 57);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(53, 12);
            this.label4.TabIndex = 129;
            this.label4.Text = "第一诊断";
            // 
            // iSex
            // 
            this.iSex.BackColor = System.Drawing.Color.White;
            this.iSex.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.iSex.Enabled = false;
            this.iSex.Location = new System.Drawing.Point(194, 27);
            this.iSex.Name = "iSex";
            this.iSex.Size = new System.Drawing.Size(30, 14);
            this.iSex.TabIndex = 127;
            this.iSex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.Black;
            this.panel2.Location = new System.Drawing.Point(194, 42);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(31, 1);
            this.panel2.TabIndex = 128;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(164, 28);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(29, 12);
            this.label3.TabIndex = 126;
            this.label3.Text = "性别";
            // 
            // cPatName
            // 
            this.cPatName.BackColor = System.Drawing.Color.White;
            this.cPatName.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.cPatName.Enabled = false;
            this.cPatName.Location = new System.Drawing.Point(81, 27);
            this.cPatName.Name = "cPatName";
            this.cPatName.Size = new System.Drawing.Size(71, 14);
            this.cPatName.TabIndex = 124;
            this.cPatName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.Black;
            this.panel1.Location = new System.Drawing.Point(80, 42);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(71, 1);
            this.panel1.TabIndex = 125;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(27, 28);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(53, 12);
            this.label2.TabIndex = 123;
            this.label2.Text = "患者姓名";
            // 
            // iDiagnose
            // 
            this.iDiagnose.BackColor = System.Drawing.Color.White;
            this.iDiagnose.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.iDiagnose.Enabled = false;
            this.iDiagnose.Location = new System.Drawing.Point(353, 27);
            this.iDiagnose.Name = "iDiagnose";
            this.iDiagnose.Size = new System.Drawing.Size(57, 14);
            this.iDiagnose.TabIndex = 121;
            // 
            // panel24
            // 
            this.panel24.BackColor = System.Drawing.Color.Black;
            this.panel24.Location = new System.Drawing.Point(352, 42);
            this.panel24.Name = "panel24";
            this.panel24.Size = new System.Drawing.Size(57, 1);
            this.panel24.TabIndex = 122;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(311, 28);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(41, 12);
            this.label1.TabIndex = 0;
            this.label1.Text = "住院号";
            // 
            // gp_timeZone
            // 
            this.gp_timeZone.Controls.Add(this.gridControl1);
            this.gp_timeZone.Controls.Add(this.panel13);
            this.gp_timeZone.Controls.Add(this.panel6);
            this.gp_timeZone.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gp_timeZone.Location = new System.Drawing.Point(0, 84);
            this.gp_timeZone.Name = "gp_timeZone";
            this.gp_timeZone.ShowCaption = false;
            this.gp_timeZone.Size = new System.Drawing.Size(648, 428);
            this.gp_timeZone.TabIndex = 1;
            this.gp_timeZone.Text = "今日临床路径执行";
            this.gp_timeZone.Visible = false;
            // 
            // gridControl1
            // 
            this.gridControl1.ContextMenuStrip = this.contextMenuStrip1;
            this.gridControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridControl1.EmbeddedNavigator.Name = "";
            this.gridControl1.Location = new System.Drawing.Point(2, 39);
            this.gridControl1.MainView = this.gridView1;
            this.gridControl1.Name = "gridControl1";
            this.gridControl1.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.repositoryItemCheckEdit1,
            this.repositoryItemCheckEdit2,
            this.repositoryItemLookUpEdit_staff,
            this.rep_AdviceType,
            this.repositoryItemLookUpEdit_PathRunType,
            this.rep_PathType,
            this.rep_iPathType1,
            this.repositoryItemCheckEdit3,
            this.repositoryItemCheckEdit4,
            this.rep_result,
            this.rep_Variation});
            this.gridControl1.Size = new System.Drawing.Size(644, 357);
            this.gridControl1.TabIndex = 5;
            this.gridControl1.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView1});
            // 
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.取消执行ToolStripMenuItem,
            this.执行ToolStripMenuItem,
            this.变异ToolStripMenuItem,
            this.整体延后ToolStripMenuItem,
            this.执行取消ToolStripMenuItem,
            this.取消后执行ToolStripMenuItem,
            this.退出ToolStripMenuItem});
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(131, 158);
            // 
            // 取消执行ToolStripMenuItem
            // 
            this.取消执行ToolStripMenuItem.Name = "取消执行ToolStripMenuItem";
            this.取消执行ToolStripMenuItem.Size = new System.Drawing.Size(130, 22);
            this.取消执行ToolStripMenuItem.Text = "取消执行";
            this.取消执行ToolStripMenuItem.Click += new System.EventHandler(this.取消执行ToolStripMenuItem_Click);
            // 
            // 执行ToolStripMenuItem
            // 
            this.执行ToolStripMenuItem.Name = "执行ToolStripMenuItem";
            this.执行ToolStripMenuItem.Size = new System.Drawing.Size(130, 22);
            this.执行ToolStripMenuItem.Text = "执行";
            this.执行ToolStripMenuItem.Click += new System.EventHandler(this.执行ToolStripMenuItem_Click);
            // 
            // 变异ToolStripMenuItem
            // 
            this.变异ToolStripMenuItem.Name = "变异ToolStripMenuItem";
            this.变异ToolStripMenuItem.Size = new System.Drawing.Size(130, 22);
            this.变异ToolStripMenuItem.Text = "变异";
            this.变异ToolStripMenuItem.Click += new System.EventHandler(this.变异ToolStripMenuItem_Click);
            // 
            // 整体延后ToolStripMenuItem
            // 
            this.整体延后ToolStripMenuItem.Name = "整体延后ToolStripMenuItem";
            this.整体延后ToolStripMenuItem.Size = new System.Drawing.Size(130, 22);
            this.整体延后ToolStripMenuItem.Text = "整体延后";
            this.整体延后ToolStripMenuItem.Click += new System.EventHandler(this.整体延后ToolStripMenuItem_Click);
            // 
            // 执行取消ToolStripMenuItem
            // 
            this.执行取消ToolStripMenuItem.Name = "执行取消ToolStripMenuItem";
            this.执行取消ToolStripMenuItem.Size = new System.Drawing.Size(130, 22);
            this.执行取消ToolStripMenuItem.Text = "取消后变异";
            this.执行取消ToolStripMenuItem.Click += new System.EventHandler(this.执行取消ToolStripMenuItem_Click);
            // 
            // 取消后执行ToolStripMenuItem
            // 
            this.取消后执行ToolStripMenuItem.Name = "取消后执行ToolStripMenuItem";
            this.取消后执行ToolStripMenuItem.Size = new System.Drawing.Size(130, 22);
            this.取消后执行ToolStripMenuItem.Text = "取消后执行";
            this.取消后执行ToolStripMenuItem.Click += new System.EventHandler(this.取消后执行ToolStripMenuItem_Click);
            // 
            // 退出ToolStripMenuItem
            // 
            this.退出ToolStripMenuItem.Name = "退出ToolStripMenuItem";
            this.退出ToolStripMenuItem.Size = new System.Drawing.Size(130, 22);
            this.退出ToolStripMenuItem.Text = "退出";
            this.退出ToolStripMenuItem.Click += new System.EventHandler(this.退出ToolStripMenuItem_Click);
            // 
            // gridView1
            // 
            this.gridView1.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.gridColumn9,
            this.gridColumn2,
            this.gridColumn3,
            this.gridColumn4,
            this.gridColumn5,
            this.gridColumn6,
            this.gridColumn7,
            this.gridColumn8,
            this.gridColumn12,
            this.gridColumn1,
            this.gridColumn17,
            this.gridColumn10,
            this.gridColumn11,
            this.gridColumn13,
            this.gridColumn14,
            this.gridColumn15,
            this.gridColumn16,
            this.gridColumn18});
            this.gridView1.GridControl = this.gridControl1;
            this.gridView1.GroupCount = 1;
            this.gridView1.Name = "gridView1";
            this.gridView1.OptionsView.ColumnAutoWidth = false;
            this.gridView1.OptionsView.ShowFooter = true;
            this.gridView1.OptionsView.ShowGroupPanel = false;
            this.gridView1.OptionsView.ShowIndicator = false;
            this.gridView1.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.gridColumn1, DevExpress.Data.ColumnSortOrder.Descending)});
            this.gridView1.Click += new System.EventHandler(this.gridView1_Click);
            this.gridView1.CustomDrawCell += new DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventHandler(this.gridView1_CustomDrawCell);
            // 
            // gridColumn9
            // 
            this.gridColumn9.ColumnEdit = this.repositoryItemCheckEdit3;
            this.gridColumn9.FieldName = "sel";
            this.gridColumn9.Name = "gridColumn9";
            this.gridColumn9.OptionsColumn.AllowEdit = false;
            this.gridColumn9.Visible = true;
            this.gridColumn9.VisibleIndex = 0;
            this.gridColumn9.Width = 39;
            // 
            // repositoryItemCheckEdit3
            // 
            this.repositoryItemCheckEdit3.AutoHeight = false;
            this.repositoryItemCheckEdit3.Name = "repositoryItemCheckEdit3";
            this.repositoryItemCheckEdit3.ValueChecked = 1;
            this.repositoryItemCheckEdit3.ValueUnchecked = 0;
            // 
            // gridColumn2
            // 
            this.gridColumn2.Caption = "执行类型";
            this.gridColumn2.ColumnEdit = this.repositoryItemLookUpEdit_PathRunType;
            this.gridColumn2.FieldName = "iPathRunType";
            this.gridColumn2.Name = "gridColumn2";
            this.gridColumn2.Width = 45;
            // 
            // repositoryItemLookUpEdit_PathRunType
            // 
            this.repositoryItemLookUpEdit_PathRunType.AutoHeight = false;
            this.repositoryItemLookUpEdit_PathRunType.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemLookUpEdit_PathRunType.Name = "repositoryItemLookUpEdit_PathRunType";
            this.repositoryItemLookUpEdit_PathRunType.NullText = "";
            // 
            // gridColumn3
            // 
            this.gridColumn3.Caption = "医嘱类型";
            this.gridColumn3.ColumnEdit = this.rep_AdviceType;
            this.gridColumn3.FieldName = "iAdviceTypeID";
            this.gridColumn3.Name = "gridColumn3";
            this.gridColumn3.OptionsColumn.AllowEdit = false;
            this.gridColumn3.Visible = true;
            this.gridColumn3.VisibleIndex = 1;
            this.gridColumn3.Width = 68;
            // 
            // rep_AdviceType
            // 
            this.rep_AdviceType.AutoHeight = false;
            this.rep_AdviceType.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.rep_AdviceType.Name = "rep_AdviceType";
            this.rep_AdviceType.NullText = "";
            // 
            // gridColumn4
            // 
            this.gridColumn4.Caption = "项目名称";
            this.gridColumn4.FieldName = "cItemName";
            this.gridColumn4.Name = "gridColumn4";
            this.gridColumn4.OptionsColumn.AllowEdit = false;
            this.gridColumn4.Visible = true;
            this.gridColumn4.VisibleIndex = 2;
            this.gridColumn4.Width = 400;
            // 
            // gridColumn5
            // 
            this.gridColumn5.Caption = "编码";
            this.gridColumn5.FieldName = "cItemCode";
            this.gridColumn5.Name = "gridColumn5";
            this.gridColumn5.OptionsColumn.AllowEdit = false;
            this.gridColumn5.Width = 62;
            // 
            // gridColumn6
            // 
            this.gridColumn6.Caption = "路径相关医嘱";
            this.gridColumn6.FieldName = "iPathAdvice";
            this.gridColumn6.Name = "gridColumn6";
            // 
            // gridColumn7
            // 
            this.gridColumn7.Caption = "拼音码";
            this.gridColumn7.FieldName = "cSpellCode";
            this.gridColumn7.Name = "gridColumn7";
            // 
            // gridColumn8
            // 
            this.gridColumn8.Caption = "关键项";
            this.gridColumn8.ColumnEdit = this.repositoryItemCheckEdit2;
            this.gridColumn8.FieldName = "bKeyFlag";
            this.gridColumn8.Name = "gridColumn8";
            this.gridColumn8.OptionsColumn.AllowEdit = false;
            this.gridColumn8.Visible = true;
            this.gridColumn8.VisibleIndex = 3;
            this.gridColumn8.Width = 60;
            // 
            // repositoryItemCheckEdit2
            // 
            this.repositoryItemCheckEdit2.AutoHeight = false;
            this.repositoryItemCheckEdit2.Name = "repositoryItemCheckEdit2";
            // 
            // gridColumn12
            // 
            this.gridColumn12.Caption = "备注";
            this.gridColumn12.FieldName = "cRemark";
            this.gridColumn12.Name = "gridColumn12";
            this.gridColumn12.Width = 221;
            // 
            // gridColumn1
            // 
            this.gridColumn1.Caption = "路径类型";
            this.gridColumn1.ColumnEdit = this.rep_PathType;
            this.gridColumn1.FieldName = "iPathType";
            this.gridColumn1.Name = "gridColumn1";
            // 
            // rep_PathType
            // 
            this.rep_PathType.AutoHeight = false;
            this.rep_PathType.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.rep_PathType.Name = "rep_PathType";
            this.rep_PathType.NullText = "";
            // 
            // gridColumn17
            // 
            this.gridColumn17.Caption = "计划时间";
            this.gridColumn17.FieldName = "dPlanDate";
            this.gridColumn17.Name = "gridColumn17";
            this.gridColumn17.OptionsColumn.AllowEdit = false;
            // 
            // gridColumn10
            // 
            this.gridColumn10.Caption = "执行人";
            this.gridColumn10.ColumnEdit = this.repositoryItemLookUpEdit_staff;
            this.gridColumn10.FieldName = "iRunOpId";
            this.gridColumn10.Name = "gridColumn10";
            this.gridColumn10.OptionsColumn.AllowEdit = false;
            this.gridColumn10.Visible = true;
            this.gridColumn10.VisibleIndex = 5;
            this.gridColumn10.Width = 66;
            // 
            // repositoryItemLookUpEdit_staff
            // 
            this.repositoryItemLookUpEdit_staff.AutoHeight = false;
            this.repositoryItemLookUpEdit_staff.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemLookUpEdit_staff.Name = "repositoryItemLookUpEdit_staff";
            // 
            // gridColumn11
            // 
            this.gridColumn11.Caption = "执行时间";
            this.gridColumn11.DisplayFormat.FormatString = "yy-MM-dd HH:mm";
            this.gridColumn11.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.gridColumn11.FieldName = "dRunDate";
            this.gridColumn11.Name = "gridColumn11";
            this.gridColumn11.OptionsColumn.AllowEdit = false;
            this.gridColumn11.Visible = true;
            this.gridColumn11.VisibleIndex = 7;
            this.gridColumn11.Width = 84;
            // 
            // gridColumn14
            // 
            this.gridColumn14.Caption = "变异原因";
            this.gridColumn14.ColumnEdit = this.rep_Variation;
            this.gridColumn14.FieldName = "iVariation";
            this.gridColumn14.Name = "gridColumn14";
            this.gridColumn14.OptionsColumn.AllowEdit = false;
            this.gridColumn14.Visible = true;
            this.gridColumn14.VisibleIndex = 8;
            // 
            // rep_Variation
            // 
            this.rep_Variation.AutoHeight = false;
            this.rep_Variation.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.rep_Variation.Name = "rep_Variation";
            // 
            // gridColumn15
            // 
            this.gridColumn15.Caption = "变异说明";
            this.gridColumn15.FieldName = "cVariation";
            this.gridColumn15.Name = "gridColumn15";
            this.gridColumn15.OptionsColumn.AllowEdit = false;
            this.gridColumn15.Visible = true;
            this.gridColumn15.VisibleIndex = 9;
            // 
            // gridColumn18
            // 
            this.gridColumn18.Caption = "计划时间";
            this.gridColumn18.DisplayFormat.FormatString = "MM-dd";
            this.gridColumn18.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.gridColumn18.FieldName = "dPlanDate";
            this.gridColumn18.Name = "gridColumn18";
            this.gridColumn18.Visible = true;
            this.gridColumn18.VisibleIndex = 6;
            // 
            // repositoryItemCheckEdit1
            // 
            this.repositoryItemCheckEdit1.AutoHeight = false;
            this.repositoryItemCheckEdit1.Name = "repositoryItemCheckEdit1";
            // 
            // rep_iPathType1
            // 
            this.rep_iPathType1.AutoHeight = false;
            this.rep_iPathType1.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.rep_iPathType1.Name = "rep_iPathType1";
            // 
            // panel13
            // 
            this.panel13.Controls.Add(this.label18);
            this.panel13.Controls.Add(this.label17);
            this.panel13.Controls.Add(this.label16);
            this.panel13.Controls.Add(this.label15);
            this.panel13.Controls.Add(this.label14);
            this.panel13.Controls.Add(this.label13);
            this.panel13.Controls.Add(this.label12);
            this.panel13.Controls.Add(this.db_showTip);
            this.panel13.Controls.Add(this.groupBox2);
            this.panel13.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel13.Location = new System.Drawing.Point(2, 396);
            this.panel13.Name = "panel13";
            this.panel13.Size = new System.Drawing.Size(644, 30);
            this.panel13.TabIndex = 4;
            // 
            // label18
            // 
            this.label18.AutoSize = true;
            this.label18.ForeColor = System.Drawing.Color.Fuchsia;
            this.label18.Location = new System.Drawing.Point(696, 10);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(89, 12);
            this.label18.TabIndex = 12;
            this.label18.Text = "延迟到今日项目";
            // 
            // label17
            // 
            this.label17.AutoSize = true;
            this.label17.ForeColor = System.Drawing.Color.Green;
            this.label17.Location = new System.Drawing.Point(628, 10);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(53, 12);
            this.label17.TabIndex = 11;
            this.label17.Text = "变异忽略";
            // 
            // label16
            // 
            this.label16.AutoSize = true;
            this.label16.ForeColor = System.Drawing.Color.Red;
            this.label16.Location = new System.Drawing.Point(790, 10);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(53, 12);
            this.label16.TabIndex = 10;
            this.label16.Text = "变异停止";
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.ForeColor = System.Drawing.Color.DarkViolet;
            this.label15.Location = new System.Drawing.Point(569, 10);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(53, 12);
            this.label15.TabIndex = 9;
            this.label15.Text = "变异延后";
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.ForeColor = System.Drawing.Color.Blue;
            this.label14.Location = new System.Drawing.Point(522, 10);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(41, 12);
            this.label14.TabIndex = 8;
            this.label14.Text = "未执行";
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.Location = new System.Drawing.Point(475, 10);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(41, 12);
            this.label13.TabIndex = 7;
            this.label13.Text = "已执行";
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.Location = new System.Drawing.Point(404, 10);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(65, 12);
            this.label12.TabIndex = 6;
            this.label12.Text = "颜色说明：";
            // 
            // db_showTip
            // 
            this.db_showTip.AutoSize = true;
            this.db_showTip.Checked = true;
            this.db_showTip.CheckState = System.Windows.Forms.CheckState.Checked;
            this.db_showTip.Location = new System.Drawing.Point(261, 6);
            this.db_showTip.Name = "db_showTip";
            this.db_showTip.Size = new System.Drawing.Size(84, 16);
            this.db_showTip.TabIndex = 5;
            this.db_showTip.Text = "显示提示框";
            this.db_showTip.UseVisualStyleBackColor = true;
            this.db_showTip.CheckedChanged += new System.EventHandler(this.db_showTip_CheckedChanged);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.rb_freeSelect);
            this.groupBox2.Controls.Add(this.rb_selectNo);
            this.groupBox2.Controls.Add(this.rb_selectAll);
            this.groupBox2.Location = new System.Drawing.Point(3, -6);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(223, 35);
            this.groupBox2.TabIndex = 4;
            this.groupBox2.TabStop = false;
            // 
            // rb_freeSelect
            // 
            this.rb_freeSelect.AutoSize = true;
            this.rb_freeSelect.Checked = true;
            this.rb_freeSelect.Location = new System.Drawing.Point(129, 12);
            this.rb_freeSelect.Name = "rb_freeSelect";
            this.rb_freeSelect.Size = new System.Drawing.Size(59, 16);
            this.rb_freeSelect.TabIndex = 2;
            this.rb_freeSelect.TabStop = true;
            this.rb_freeSelect.Text = "自由选";
            this.rb_freeSelect.UseVisualStyleBackColor = true;
            // 
            // rb_selectNo
            // 
            this.rb_selectNo.AutoSize = true;
            this.rb_selectNo.Location = new System.Drawing.Point(69, 12);
            this.rb_selectNo.Name = "rb_selectNo";
            this.rb_selectNo.Size = new System.Drawing.Size(59, 16);
            this.rb_selectNo.TabIndex = 1;
            this.rb_selectNo.Text = "全不选";
            this.rb_selectNo.UseVisualStyleBackColor = true;
            this.rb_selectNo.CheckedChanged += new System.EventHandler(this.rb_selectNo_CheckedChanged);
            // 
            // rb_selectAll
            // 
            this.rb_selectAll.AutoSize = true;
            this.rb_selectAll.Location = new System.Drawing.Point(7, 12);
            this.rb_selectAll.Name = "rb_selectAll";
            this.rb_selectAll.Size = new System.Drawing.Size(47, 16);
            this.rb_selectAll.TabIndex = 0;
            this.rb_selectAll.Text = "全选";
            this.rb_selectAll.UseVisualStyleBackColor = true;
            this.rb_selectAll.CheckedChanged += new System.EventHandler(this.rb_selectAll_CheckedChanged);
            // 
            // panel6
            // 
            this.panel6.Controls.Add(this.tabControl1);
            this.panel6.Controls.Add(this.panel15);
            this.panel6.Controls.Add(this.panel14);
            this.panel6.Controls.Add(this.panel7);
            this.panel6.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel6.Location = new System.Drawing.Point(2, 2);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(644, 37);
            this.panel6.TabIndex = 0;
            // 
            // tabControl1
            // 
            this.tabControl1.Controls.Add(this.tabPage1);
            this.tabControl1.Controls.Add(this.tabPage2);
            this.tabControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabControl1.Location = new System.Drawing.Point(0, 15);
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.SelectedIndex = 0;
            this.tabControl1.Size = new System.Drawing.Size(417, 21);
            this.tabControl1.TabIndex = 136;
            this.tabControl1.SelectedIndexChanged += new System.EventHandler(this.tabControl1_SelectedIndexChanged);
            // 
            // tabPage1
            // 
            this.tabPage1.Location = new System.Drawing.Point(4, 21);
            this.tabPage1.Name = "tabPage1";
            this.tabPage1.Padding = new System.Windows.Forms.Padding(3);
            this.tabPage1.Size = new System.Drawing.Size(409, 0);
            this.tabPage1.TabIndex = 0;
            this.tabPage1.Text = "tabPage1";
            this.tabPage1.UseVisualStyleBackColor = true;
            // 
            // tabPage2
            // 
            this.tabPage2.Location = new System.Drawing.Point(4, 21);
            this.tabPage2.Name = "tabPage2";
            this.tabPage2.Padding = new System.Windows.Forms.Padding(3);
            this.tabPage2.Size = new System.Drawing.Size(409, 0);
            this.tabPage2.TabIndex = 1;
            this.tabPage2.Text = "tabPage2";
            this.tabPage2.UseVisualStyleBackColor = true;
            // 
            // panel15
            // 
            this.panel15.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel15.Location = new System.Drawing.Point(0, 0);
            this.panel15.Name = "panel15";
            this.panel15.Size = new System.Drawing.Size(417, 15);
            this.panel15.TabIndex = 135;
            // 
            // panel14
            // 
            this.panel14.Controls.Add(this.button1);
            this.panel14.Controls.Add(this.bt_Run);
            this.panel14.Controls.Add(this.bt_quit);
            this.panel14.Controls.Add(this.bt_var);
            this.panel14.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel14.Location = new System.Drawing.Point(417, 0);
            this.panel14.Name = "panel14";
            this.panel14.Size = new System.Drawing.Size(227, 36);
            this.panel14.TabIndex = 133;
            // 
            // button1
            // 
            this.button1.Location = new System.Drawing.Point(168, 8);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(56, 23);
            this.button1.TabIndex = 4;
            this.button1.Text = "变更";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Visible = false;
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // bt_Run
            // 
            this.bt_Run.Location = new System.Drawing.Point(4, 8);
            this.bt_Run.Name = "bt_Run";
            this.bt_Run.Size = new System.Drawing.Size(56, 23);
            this.bt_Run.TabIndex = 0;
            this.bt_Run.Text = "执行(&R)";
            this.bt_Run.UseVisualStyleBackColor = true;
            this.bt_Run.Click += new System.EventHandler(this.bt_Run_Click);
            // 
            // bt_quit
            // 
            this.bt_quit.Location = new System.Drawing.Point(116, 8);
            this.bt_quit.Name = "bt_quit";
            this.bt_quit.Size = new System.Drawing.Size(52, 23);
            this.bt_quit.TabIndex = 3;
            this.bt_quit.Text = "退出(&Q)";
            this.bt_quit.UseVisualStyleBackColor = true;
            this.bt_quit.Click += new System.EventHandler(this.bt_quit_Click);
            // 
            // bt_var
            // 
            this.bt_var.Location = new System.Drawing.Point(60, 8);
            this.bt_var.Name = "bt_var";
            this.bt_var.Size = new System.Drawing.Size(55, 23);
            this.bt_var.TabIndex = 1;
            this.bt_var.Text = "变异(&V)";
            this.bt_var.UseVisualStyleBackColor = true;
            this.bt_var.Click += new System.EventHandler(this.bt_var_Click);
            // 
            // panel7
            // 
            this.panel7.BackColor = System.Drawing.Color.Black;
            this.panel7.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel7.Location = new System.Drawing.Point(0, 36);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(644, 1);
            this.panel7.TabIndex = 132;
            // 
            // timer1
            // 
            this.timer1.Tick += new System.EventHandler(this.timer1_Tick);
            // 
            // fmPathDoctorRun
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(648, 512);
            this.Controls.Add(this.gp_timeZone);
            this.Controls.Add(this.groupBox1);
            this.KeyPreview = true;
            this.Name = "fmPathDoctorRun";
            this.Text = "医生临床路径执行";
            this.Load += new System.EventHandler(this.fmPathDoctorRun_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.fmPathDoctorRun_KeyDown);
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCheckEdit4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rep_result)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gp_timeZone)).EndInit();
            this.gp_timeZone.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridControl1)).EndInit();
            this.contextMenuStrip1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCheckEdit3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemLookUpEdit_PathRunType)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rep_AdviceType)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCheckEdit2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rep_PathType)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemLookUpEdit_staff)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rep_Variation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCheckEdit1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rep_iPathType1)).EndInit();
            this.panel13.ResumeLayout(false);
            this.panel13.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.panel6.ResumeLayout(false);
            this.tabControl1.ResumeLayout(false);
            this.panel14.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.GroupBox groupBox1;
        private DevExpress.XtraEditors.GroupControl gp_timeZone;
        private System.Windows.Forms.TextBox cPathName;
        private System.Windows.Forms.Panel panel4;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.TextBox cDiagnoseResult;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.TextBox iSex;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.TextBox cPatName;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.TextBox iDiagnose;
        private System.Windows.Forms.Panel panel24;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox dInHospitol;
        private System.Windows.Forms.Panel panel5;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Panel panel6;
        private System.Windows.Forms.Button bt_Run;
        private System.Windows.Forms.Button bt_var;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.RadioButton rb_freeSelect;
        private System.Windows.Forms.RadioButton rb_selectNo;
        private System.Windows.Forms.RadioButton rb_selectAll;
        private System.Windows.Forms.Button bt_quit;
        private System.Windows.Forms.Panel panel7;
        private System.Windows.Forms.TextBox iAge;
        private System.Windows.Forms.Panel panel8;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.TextBox iInHospitol;
        private System.Windows.Forms.Panel panel9;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.TextBox dOutHospitol;
        private System.Windows.Forms.Panel panel10;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.TextBox iOperationDate;
        private System.Windows.Forms.Panel panel11;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.TextBox dOperationDate;
        private System.Windows.Forms.Panel panel12;
        private System.Windows.Forms.Label label11;
        private DevExpress.XtraGrid.GridControl gridControl1;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView1;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn9;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit3;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn2;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit_PathRunType;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn3;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit rep_AdviceType;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn4;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn5;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn6;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn7;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn8;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit2;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn12;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn1;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit rep_PathType;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn17;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn10;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit_staff;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn11;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn13;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit4;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn14;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn15;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn16;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit rep_result;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit1;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit rep_iPathType1;
        private System.Windows.Forms.Panel panel13;
        private System.Windows.Forms.Panel panel14;
        private System.Windows.Forms.TabControl tabControl1;
        private System.Windows.Forms.TabPage tabPage1;
        private System.Windows.Forms.TabPage tabPage2;
        private System.Windows.Forms.Panel panel15;
        private System.Windows.Forms.Timer timer1;
        private System.Windows.Forms.CheckBox db_showTip;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit rep_Variation;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.Label label16;
        private System.Windows.Forms.Label label15;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.Label label17;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip1;
        private System.Windows.Forms.ToolStripMenuItem 取消执行ToolStripMenuItem;
        private System.Windows.Forms.Button button1;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn18;
        private System.Windows.Forms.ToolStripMenuItem 执行ToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem 变异ToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem 整体延后ToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem 退出ToolStripMenuItem;
        private System.Windows.Forms.Label label18;
        private System.Windows.Forms.ToolStripMenuItem 执行取消ToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem 取消后执行ToolStripMenuItem;
    }
}
