/*
 * Shows one patient's clinical pathway run and lets the user execute, vary, cancel or shift its
 * items stage by stage. reflesh loads one DataSet from PathDb.GetCPClinicPathRun, fills the header
 * boxes and builds one tab per stage. Each tab binds the DevExpress grid to that stage's run rows.
 * The action handlers edit rows in table 3 and then save them. Each save copies the table, strips
 * the display-only columns and sends GetChanges to PathDb.SaveData, and afterwards CheckPathStatus
 * or CheckPathStatus1 decides whether the stage is complete. When it is, the check writes the next
 * stage and status to CPPatient. The fields dsCPClinicPathRun, iEndTime and iEditPage are shared
 * by all handlers, and the caller must set iDiagnseId before the form loads.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using QuaroLix.Clients.Dbs;

using QuaroLix.Clients.Commons;

using QuaroLix.Clients.CommonForms;
using 临床路径.Dict;


namespace 临床路径.PathRun
{
    /// <summary>
    /// Nurse screen for one patient's pathway. Set iDiagnseId before the form loads. The loaded
    /// DataSet is indexed by position: table 0 is the patient header (CPPatient), table 1 the
    /// stages, table 2 the tips and table 3 the run rows.
    /// </summary>
    public class fmPathNurseRun : System.Windows.Forms.Form
    {
        /// <summary>
        /// Replaced as a whole by every reflesh call and read directly by every handler. Between
        /// reloads it holds the server data along with client-only edits, such as the sel flags and
        /// the delay suffixes that intiTabControl writes into the stage captions.
        /// </summary>
        private System.Data.DataSet dsCPClinicPathRun;

        /// <summary>
        /// Stays -1000 until a caller sets iDiagnseId; the Load handler does nothing while it is
        /// not positive.
        /// </summary>
        private int _iDiagnseId = -1000;
        private int _iInHosDay = 0;
        /// <summary>
        /// Pathway id taken from the header row in reflesh; it is handed to fmChangRun together
        /// with the rows being varied.
        /// </summary>
        private int _iClinicPath = 0;
        /// <summary>
        /// Stage key (iTime) currently open for execution, read from CPPatient.iEditTime. It is
        /// forced to -1000 once the status reaches 80, which locks editing on every tab.
        /// </summary>
        private int iEndTime = -1;
        /// <summary>
        /// iTime of the tab whose rows may be selected; -1 until intiTabControl finds a match.
        /// </summary>
        private int iEditPage = -1;
        private GroupBox groupBox1;
        /// <summary>
        /// Hidden at design time and made visible by reflesh once the stage tabs have been built.
        /// </summary>
        private DevExpress.XtraEditors.GroupControl gp_timeZone;
        private TextBox cPathName;
        private Panel panel4;
        private Label label5;
        private TextBox cDiagnoseResult;
        private Panel panel3;
        private Label label4;
        private TextBox iSex;
        private Panel panel2;
        private Label label3;
        private TextBox cPatName;
        private Panel panel1;
        private Label label2;
        private TextBox iDiagnose;
        private Panel panel24;
        private Label label1;
        private TextBox dInHospitol;
        private Panel panel5;
        private Label label6;
        private Panel panel6;
        private Button bt_Run;
        private Button bt_var;
        private DevExpress.XtraGrid.GridControl gridControl1;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView1;
        /// <summary>
        /// Bound to the client-only sel column. Its Visible flag is what gridView1_Click checks
        /// before toggling a row, and tabControl1_SelectedIndexChanged and CheckPathStatus switch
        /// it.
        /// </summary>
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
        private Panel panel13;
        private Panel panel14;
        /// <summary>
        /// The two designer pages are placeholders that intiTabControl clears before adding one tab
        /// per stage.
        /// </summary>
        private TabControl tabControl1;
        private TabPage tabPage1;
        private TabPage tabPage2;
        private Panel panel15;
        private TextBox iOperationDate;
        private Panel panel11;
        private Label label10;
        private TextBox dOperationDate;
        private Panel panel12;
        private Label label11;
        private TextBox dOutHospitol;
        private Panel panel10;
        private Label label9;
        private TextBox iInHospitol;
        private Panel panel9;
        private Label label8;
        private TextBox iAge;
        private Panel panel8;
        private Label label7;
        /// <summary>
        /// Armed by reflesh when the tip setting is on. Its Interval is not set in the designer, so
        /// it keeps the Windows Forms default of 100 ms, and timer1_Tick turns it off on the first
        /// tick.
        /// </summary>
        private Timer timer1;
        /// <summary>
        /// Setting Checked from code also raises CheckedChanged. So when reflesh unchecks this box
        /// because the setting is off, db_showTip_CheckedChanged writes 0 back to pubSystemSet.
        /// </summary>
        private CheckBox db_showTip;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit rep_Variation;
        /// <summary>
        /// Holds the select-all, select-none and free-select buttons and is shown or hidden
        /// together with gridColumn9, so bulk selection is offered only on the editable stage.
        /// </summary>
        private GroupBox groupBox2;
        /// <summary>
        /// Has no handler; checking it only releases the other two buttons, and the current
        /// selection stays as it is.
        /// </summary>
        private RadioButton rb_freeSelect;
        private RadioButton rb_selectNo;
        private RadioButton rb_selectAll;
        private Label label13;
        private Label label12;
        private Button bt_quit;
        private Label label16;
        private Label label15;
        private Label label14;
        private Label label17;
        private Panel panel7;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn18;
        private ContextMenuStrip contextMenuStrip1;
        private ToolStripMenuItem 取消执行ToolStripMenuItem;
        /// <summary>
        /// Hidden in the designer, so its shift of plan dates is reached through the 整体延后 context
        /// menu item.
        /// </summary>
        private Button button1;
        private ToolStripMenuItem 执行ToolStripMenuItem;
        private ToolStripMenuItem 变异ToolStripMenuItem;
        private ToolStripMenuItem 整体延后ToolStripMenuItem;
        private ToolStripMenuItem 退出ToolStripMenuItem;
        private Label label18;
        private ToolStripMenuItem 执行取消ToolStripMenuItem;
        private ToolStripMenuItem 取消后执行ToolStripMenuItem;
        /// <summary>
        /// Owns the timer and the context menu, which are created with it in InitializeComponent;
        /// Dispose releases it.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Only builds the controls; nothing is read from the server until the Load event, which
        /// needs iDiagnseId.
        /// </summary>
        public fmPathNurseRun()
        {
            InitializeComponent();
        }


        /// <summary>
        /// Write-only; it must be set before Show so the Load handler picks it up.
        /// </summary>
        public int iDiagnseId
        {
            // Stores the id only. Setting it after Load has no effect until something calls
            // reflesh again, which button1_Click does.
            set { _iDiagnseId = value; }
        }

        /// <summary>
        /// Binds the lookup editors to their dictionaries before reflesh fills the grid, so coded
        /// columns show names as soon as data arrives.
        /// </summary>
        private void fmPathNurseRun_Load(object sender, EventArgs e)
        {
            // Any failure while binding or loading is shown as a message box, and the form stays
            // open with whatever was filled before the error.
            try
            {
                // Without a patient id there is nothing to load; the form stays with the stage
                // area hidden.
                if (_iDiagnseId <= 0) return;

                // Run-type dictionary. The grid column that uses this editor is not visible by
                // default, but gridView1_Click, rb_selectAll_CheckedChanged and bt_Run_Click
                // compare the raw iPathRunType values.
                DataView dv = QuaroLix.Clients.Dbs.Data.GetDataView("CPPathRunType");
                repositoryItemLookUpEdit_PathRunType.DataSource = dv;
                repositoryItemLookUpEdit_PathRunType.DisplayMember = "cName";
                repositoryItemLookUpEdit_PathRunType.ValueMember = "iPathRunType";
                // This is the only lookup given an explicit column list, so its drop-down shows
                // just the name column.
                repositoryItemLookUpEdit_PathRunType.Columns.Add(new DevExpress.XtraEditors.Controls.LookUpColumnInfo("cName"));


                // gridView1 groups on iPathType, with GroupCount 1 and gridColumn1 sorted
                // descending in the designer, so this lookup turns the group values into names.
                DataView dv1 = QuaroLix.Clients.Dbs.Data.GetDataView("CPPathTypeDict");
                rep_PathType.DataSource = dv1;
                rep_PathType.DisplayMember = "cName";
                rep_PathType.ValueMember = "iPathType";
                rep_PathType.NullText = "";


                // Advice type names for gridColumn3, which shows iAdviceTypeID.
                DataView dv2 = QuaroLix.Clients.Dbs.Data.GetDataView("pubAdviceType");
                rep_AdviceType.DataSource = dv2;
                rep_AdviceType.DisplayMember = "cName";
                rep_AdviceType.ValueMember = "iAdviceTypeId";
                rep_AdviceType.NullText = "";

                // Staff names for iRunOpId. That value comes from fmRunStaff.opid on execution or
                // from Data.OPID on a variation, and either is shown here by name.
                DataView dv3 = QuaroLix.Clients.Dbs.Data.GetDataView("pubDictStaff");
                repositoryItemLookUpEdit_staff.DataSource = dv3;
                repositoryItemLookUpEdit_staff.DisplayMember = "cName";
                repositoryItemLookUpEdit_staff.ValueMember = "No_Staff";
                repositoryItemLookUpEdit_staff.NullText = "";


                // Local list for the variation result column. The ids 1, 2 and 3 are the
                // iVariationResult values that CheckPathStatus and gridView1_CustomDrawCell test:
                // 1 delays, 2 ignores, 3 terminates.
                DataTable dt = new DataTable();
                // A two-column in-memory table that serves as the data source of rep_result; id is
                // the value member and Name the display member.
                dt.Columns.Add("id", typeof(System.Int16));
                dt.Columns.Add("Name", typeof(string));

                dt.Rows.Add(new object[] { 1, "延后执行" });
                dt.Rows.Add(new object[] { 2, "忽略" });
                dt.Rows.Add(new object[] { 3, "终止" });

                rep_result.DataSource = dt;
                rep_result.DisplayMember = "Name";
                rep_result.ValueMember = "id";
                rep_result.NullText = "";

                // Variation reasons for gridColumn14, which shows the iVariation value taken from
                // fmChangRun.sArray[0].
                DataView dv5 = QuaroLix.Clients.Dbs.Data.GetDataView("CPDictPathVariation");
                rep_Variation.DataSource = dv5;
                rep_Variation.DisplayMember = "cName";
                rep_Variation.ValueMember = "iVariation";
                rep_Variation.NullText = "";

                reflesh();
            }
            catch (System.Exception ex)
            {
                // Only the message is shown; the lookups bound before the failure stay bound.
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Reloads the whole DataSet from the server and rebuilds the header fields and tabs. Each
        /// later table is needed only by the step after the matching count check, so a partial
        /// result still shows what it can.
        /// </summary>
        private void reflesh()
        {
            // Errors from the server call or the header fields end the reload at that point, with
            // the message shown and earlier steps kept.
            try
            {
                QuaroLix.Servers.PathDb pd = new QuaroLix.Servers.PathDb();
               // The whole set is replaced, so any unsaved edits and all sel flags in the previous
               // DataSet are dropped.
               dsCPClinicPathRun = pd.GetCPClinicPathRun(_iDiagnseId);

                // A null or empty result leaves the header texts and tabs of the previous load on
                // screen unchanged.
                if (dsCPClinicPathRun == null || dsCPClinicPathRun.Tables.Count < 1) return;

                // Assumes table 0 has at least one row; an empty header table throws and is
                // reported by the catch.
                DataRow dr = dsCPClinicPathRun.Tables[0].Rows[0];
                cPatName.Text = dr["cPatientName"].ToString();
                iSex.Text = dr["SexName"].ToString();
                // The number and its unit text are joined with no separator; for example, 3
                // followed by a unit text U shows as "3U".
                iAge.Text = dr["iYearsOld"].ToString() + dr["YearsUnit"].ToString();
                iDiagnose.Text = dr["cPatientCode"].ToString();
                // Plain ToString of the stored value, so a DateTime column is shown in the current
                // culture's default date and time format.
                dInHospitol.Text = dr["dInDate"].ToString();
                // ToDatetime yields an early year for an empty value, so a year of 1900 or before
                // means no discharge date and the field is left blank.
                if (QuaroLix.Clients.Commons.Common.ToDatetime(dr["dOutDate"]).Year > 1900)
                    dOutHospitol.Text = dr["dOutDate"].ToString();
                cDiagnoseResult.Text = dr["cDiagResult"].ToString();
                cPathName.Text = dr["cPathName"].ToString();
                if (QuaroLix.Clients.Commons.Common.ToDatetime(dr["dOperationDate"]).Year > 1900)
                    dOperationDate.Text = dr["dOperationDate"].ToString();
                // Kept for the variation dialogs, which receive it together with the rows.
                _iClinicPath = QuaroLix.Clients.Commons.Common.ToInt(dr["iClinicPath"]);
                // An iEditTime of 0 has its own case in intiTabControl, where it opens the first
                // stage.
                iEndTime = QuaroLix.Clients.Commons.Common.ToInt(dr["iEditTime"]);
                // Status 80 or above is a terminated pathway, as set in CheckPathStatus; -1000 is
                // below -1, so tabControl1_SelectedIndexChanged hides the selection column on
                // every tab.
                if (QuaroLix.Clients.Commons.Common.ToInt(dr["iStatus"]) >= 80)
                {
                    iEndTime = -1000;
                }

                // The stage tabs need table 1; without it the stage area stays hidden.
                if (dsCPClinicPathRun.Tables.Count < 2) return;

                // intiTabControl reads table 3 for the delay captions as well as table 1 for the
                // stages, and ends by binding the grid.
                intiTabControl();
                // Shown only after the tabs are built.
                gp_timeZone.Visible = true;

                // The tip timer reads table 2, so it is armed only when that table exists.
                if (dsCPClinicPathRun.Tables.Count < 3) return;

                //提示信息
                if (QuaroLix.Clients.Dbs.Data.GetValueFromSystemSet("cp_ShowTip") == "1")
                {
                    // The timer fires once the form is idle, so the tip dialog opens after the
                    // form is shown rather than during Load.
                    timer1.Enabled = true;
                }
                else
                    db_showTip.Checked = false;
            }
            catch (System.Exception ex)
            {
                // A failure anywhere in the reload leaves the fields filled so far and the
                // previous tabs, if any.
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Builds one tab per stage row of table 1, in table order. Each tab's Tag holds the stage
        /// iTime as a string; every filter and the next-stage lookup rely on that tab order.
        /// </summary>
        private void intiTabControl()
        {
            // Errors are reported and leave whatever tabs were added before the failure.
            try
            {
                // Removes the designer placeholder pages on the first load and the previous stage
                // tabs on a reload.
                tabControl1.TabPages.Clear();

                DataView dvRun;
                TabPage page;

                // Tab order is the row order of table 1 as the server returns it. CheckPathStatus
                // treats the tab after the current one as the next stage.
                foreach (DataRow dr in dsCPClinicPathRun.Tables[1].Rows)
                {
                    // A new view per stage, because each stage filters the run rows on its own
                    // iTime.
                    dvRun = new DataView(dsCPClinicPathRun.Tables[3]);
                    // The iTime value is spliced into the filter as text, so it must be numeric
                    // for the expression to parse.
                    dvRun.RowFilter = "iTime =" + dr["iTime"].ToString();
                    if (dvRun.Count > 0)
                    {
                        // Only the first matching run row's iDays is used for the caption.
                        // Example: a stage with iDays 2 gets "延迟2天" appended.
                        if (QuaroLix.Clients.Commons.Common.ToInt(dvRun[0]["iDays"]) > 0)
                        {
                            // This writes into the table 1 row itself, so the appended text is
                            // part of the loaded data until the next reload.
                            dr["cTimeName"] = dr["cTimeName"].ToString() + "延迟" + dvRun[0]["iDays"].ToString() + "天";
                        }
                    }

                    page = new TabPage(dr["cTimeName"].ToString());
                    // Kept as a string; readers convert it with ToInt or splice it straight into
                    // row filters.
                    page.Tag = dr["iTime"].ToString();
                    tabControl1.TabPages.Add(page);
                    // Preselects the tab of the current stage and marks it as the only editable
                    // page.
                    if (iEndTime == QuaroLix.Clients.Commons.Common.ToInt(dr["iTime"]))
                    {
                        // Selecting a different tab here can raise SelectedIndexChanged before
                        // iEditPage is set on the next line, so the grid may first bind with the
                        // old iEditPage; the direct call after the loop rebinds with the settled
                        // value.
                        tabControl1.SelectedTab = page;
                        iEditPage = QuaroLix.Clients.Commons.Common.ToInt(dr["iTime"]);
                    }
                }

                // An edit time of 0 matched no tab, so the pathway starts on the first stage.
                if (iEndTime == 0 && iEditPage == -1)
                {
                    // Example: iEndTime 0 and stages with iTime 1, 2 and 3 give no match, so tab 0
                    // is selected and iEditPage becomes 1.
                    tabControl1.SelectedIndex = 0;
                    iEditPage = QuaroLix.Clients.Commons.Common.ToInt(tabControl1.TabPages[0].Tag);
                }

                // Called directly because setting SelectedTab to the tab already selected may not
                // raise SelectedIndexChanged, which would leave the grid unbound.
                tabControl1_SelectedIndexChanged(null, null);
            }
            catch (System.Exception ex)
            {
                // Tabs added before an error stay in place, and the grid keeps its last binding.
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Selects the unexecuted rows of the open stage that share one run type: the type of a row
        /// already selected anywhere, or else the type of the first unexecuted row. Example: with
        /// nothing selected and rows of types 2, 2 and 5 in that order, both type-2 rows are
        /// selected.
        /// </summary>
        private void rb_selectAll_CheckedChanged(object sender, EventArgs e)
        {
            try
            {
                // A tab without a Tag would make the Select filter below invalid, so it stops
                // here.
                if (tabControl1.SelectedTab == null || tabControl1.SelectedTab.Tag == null) return;
                
                if (gridView1.RowCount < 1) return;
                // CheckedChanged also fires when the button loses its check, and that transition
                // must not select anything.
                if (!rb_selectAll.Checked) return;

                int iOldType = -1;
                // When several rows are already selected, the last one found sets the type. The
                // click handler and this method both keep a selection to a single type, so all of
                // them agree.
                foreach (DataRow drOn in dsCPClinicPathRun.Tables[3].Select("sel=1")) iOldType = QuaroLix.Clients.Commons.Common.ToInt(drOn["iPathRunType"]);

                // Takes only the not yet executed rows of the open stage.
                DataRow[] drs = dsCPClinicPathRun.Tables[3].Select("bRunFlag=0 and iTime=" + tabControl1.SelectedTab.Tag.ToString());
                foreach (DataRow drNew in drs)
                {
                    int iNewType1 = QuaroLix.Clients.Commons.Common.ToInt(drNew["iPathRunType"]);
                    if (iOldType == -1)
                    {
                        iOldType = iNewType1;
                    }
                    // Rows of another type are left unselected rather than being added to the
                    // batch.
                    if (iNewType1 == iOldType) drNew["sel"] = 1;
                }

                // Keeps selection edits out of the row state, so bt_save_Click's GetChanges never
                // sends them as changes.
                dsCPClinicPathRun.Tables[3].AcceptChanges();
            }
            catch (System.Exception ex)
            {
                // Rows marked before an error keep their sel value but are not yet accepted.
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Clears the selection on every stage, not only the visible one.
        /// </summary>
        private void rb_selectNo_CheckedChanged(object sender, EventArgs e)
        {
            // Errors are shown, and rows cleared before the error stay cleared.
            try
            {
                // Needs at least one row in the open grid, even though it clears rows on every
                // stage.
                if (gridView1.RowCount < 1) return;
                if (rb_selectNo.Checked)
                {
                    foreach (DataRow dr in dsCPClinicPathRun.Tables[3].Rows)
                    {
                        // Executed rows are cleared as well; the whole table is walked without a
                        // filter.
                        dr["sel"] = 0;
                        dr.EndEdit();
                    }
                    // Same reason as above: the sel column must never appear as a pending change.
                    dsCPClinicPathRun.Tables[3].AcceptChanges();
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Marks every selected row as executed by the staff member chosen in fmRunStaff, saves,
        /// and may advance the stage.
        /// </summary>
        private void bt_Run_Click(object sender, EventArgs e)
        {
            // Every failure, including a failed save inside bt_save_Click, is reported here or in
            // that method's own handler.
            try
            {
                // An empty grid on the open tab stops here even when rows elsewhere are still
                // marked.
                if (gridView1.RowCount < 1) return;

                // Selection is read from the whole table, not only from the rows of the visible
                // stage.
                DataRow[] drs = dsCPClinicPathRun.Tables[3].Select("sel=1");

                if (drs.Length < 1)
                {
                    MessageBox.Show("请选择要提交的路径医嘱！");
                    return;
                }

                // The dialog is opened for the run type of the first selected row; gridView1_Click
                // keeps all selected rows on one run type.
                fmRunStaff fmRun = new fmRunStaff(drs[0]["iPathRunType"].ToInt());
                // Cancelling the dialog leaves the rows selected and unchanged.
                if (fmRun.ShowDialog() == DialogResult.OK)
                {
                    foreach (DataRow dr1 in drs)
                    {
                        dr1["sel"] = 0;
                        dr1["bRunFlag"] = 1;
                        // The staff member confirmed in fmRunStaff is stored. The variation paths
                        // store the logged-in Data.OPID instead.
                        dr1["iRunOpId"] = fmRun.opid;
                        // The default is the date and time entered in the dialog.
                        DateTime dtRun = fmRun.UpDateTime.EditValue.ToDatetime();
                        // A plan date after 1990 counts as set. The run date then keeps the
                        // planned day and takes only the time of day from the dialog. Example: a
                        // row planned for a given day, executed with 14:30 entered, is stored as
                        // that planned day at 14:30.
                        if (dr1["dPlanDate"].ToDatetime().Year > 1990)
                        {
                            // The value is built by formatting to text and parsing back, so
                            // ToDatetime must accept the short date and time patterns of the
                            // current culture; the short time format drops the seconds.
                            dtRun = (dr1["dPlanDate"].ToDatetime().ToShortDateString() + " " + fmRun.UpDateTime.EditValue.ToDatetime().ToShortTimeString()).ToDatetime();
                        }

                        // Every row of the batch gets its own date, since each keeps its own
                        // planned day.
                        dr1["dRunDate"] = dtRun;
                        dr1.EndEdit();
                    }

                    // Saves the rows and then runs CheckPathStatus, which moves to the next stage
                    // once the current stage has no unexecuted rows.
                    bt_save_Click(null, null);
                }
            }
            catch (System.Exception ex)
            {
                // A failure while marking rows leaves the earlier rows changed in memory but
                // unsent until the next save.
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Records a variation on the selected rows. These rows are also flagged as executed, so
        /// they count as done when the stage is checked.
        /// </summary>
        private void bt_var_Click(object sender, EventArgs e)
        {
            // Errors are shown; rows already marked in memory stay pending until the next save.
            try
            {
                if (gridView1.RowCount < 1) return;

                // As in bt_Run_Click, the batch is every marked row of table 3.
                DataRow[] drs = dsCPClinicPathRun.Tables[3].Select("sel=1");

                if (drs.Length < 1)
                {
                    MessageBox.Show("请选择要提交的路径医嘱！");
                    return;
                }
                bool bHasNextStage = true;
                // On the last tab there is no later stage to delay into, so fmChangRun is told
                // false.
                if (tabControl1.SelectedIndex + 1 == tabControl1.TabPages.Count)
                    bHasNextStage = false;

                // The dialog receives the selected rows themselves. Its three sArray entries are
                // stored below into iVariation, cVariation and iVariationResult, and selenum
                // chooses between the plain save and the quit path.
                fmChangRun fw = new fmChangRun(drs, _iClinicPath, bHasNextStage);
                // Cancelling leaves the rows selected and untouched.
                if (fw.ShowDialog() == DialogResult.OK)
                {
                    foreach (DataRow dr1 in drs)
                    {
                        dr1["sel"] = 0;
                        dr1["bRunFlag"] = 1;
                        // A variation is recorded under the logged-in user, with no staff dialog.
                        dr1["iRunOpId"] = QuaroLix.Clients.Dbs.Data.OPID;
                        // Now by default; with a plan date set, the planned day is kept with the
                        // current time of day, as in bt_Run_Click.
                        DateTime dtRun = System.DateTime.Now;

                        if (dr1["dPlanDate"].ToDatetime().Year > 1990)
                        {
                            dtRun = (dr1["dPlanDate"].ToDatetime().ToShortDateString() + " " + System.DateTime.Now.ToShortTimeString()).ToDatetime();
                        }

                        dr1["dRunDate"] = dtRun;

                        // All rows of the batch get the same three values. A result of 1 makes
                        // CheckPathStatus copy the row into the next stage, and 3 ends the pathway
                        // with status 80.
                        dr1["iVariation"] = fw.sArray[0];
                        dr1["cVariation"] = fw.sArray[1];
                        dr1["iVariationResult"] = fw.sArray[2];

                        dr1.EndEdit();
                    }
                    // selenum 1 takes the quit path: save the run rows, mark the patient as quit,
                    // and close the form.
                    if (fw.selenum != 1)
                    {
                        // bt_save_Click also runs CheckPathStatus, so a variation that leaves the
                        // stage with no unexecuted rows advances it.
                        bt_save_Click(null, null);
                    }
                    else
                    {
                        #region
                        // Works on a copy, because the display-only columns that do not exist in
                        // CPClinicPathRun are removed before sending.
                        DataTable dtChange = dsCPClinicPathRun.Tables[3].Copy();
                        dtChange.Columns.Remove("sel");
                        dtChange.Columns.Remove("cTimeName");
                        dtChange.Columns.Remove("iInDaysEnd");
                        dtChange.Columns.Remove("iInDaysStart");
                        dtChange.Columns.Remove("iOPDaysEnd");
                        dtChange.Columns.Remove("iOPDaysStart");

                        // With no pending changes, the quit is abandoned before the header is
                        // touched, and the form stays open.
                        DataTable dt = dtChange.GetChanges();
                        if (dt == null) return;

                        DataSet ds = new DataSet();
                        // Merge keeps each row's state, so the server can tell added rows from
                        // modified ones.
                        ds.Merge(dt);
                        // The server saves by table name and primary key, so both must match
                        // CPClinicPathRun.
                        ds.Tables[0].TableName = "CPClinicPathRun";
                        ds.Tables[0].PrimaryKey = new DataColumn[] { ds.Tables[0].Columns["iPathRun"] };

                        QuaroLix.Servers.PathDb pd = new QuaroLix.Servers.PathDb();
                        // If this throws, the catch shows the error before the header is changed,
                        // so the pathway is not marked as quit.
                        pd.SaveData(ds);
                        pd.Dispose();

                        // Accepted so these run rows are not sent again; saveData sends only the
                        // CPPatient table.
                        dsCPClinicPathRun.Tables[3].AcceptChanges();

                        //更改主表状态
                        dsCPClinicPathRun.Tables[0].Rows[0]["bQuitFlag"] = 1;
                        dsCPClinicPathRun.Tables[0].Rows[0]["dQuitDate"] = System.DateTime.Now;
                        dsCPClinicPathRun.Tables[0].Rows[0]["iQuitOp"] = QuaroLix.Clients.Dbs.Data.OPID;
                        // 60 is also the status that CheckPathStatus writes when it finds
                        // bQuitFlag set.
                        dsCPClinicPathRun.Tables[0].Rows[0]["iStatus"] = 60;
                        dsCPClinicPathRun.Tables[0].Rows[0].EndEdit();
                        // These columns are joined for display and are not in CPPatient; they are
                        // dropped so saveData sends only real columns. The DataSet cannot be
                        // reused in this form afterwards, which is why the form closes.
                        dsCPClinicPathRun.Tables[0].Columns.Remove("SexName");
                        dsCPClinicPathRun.Tables[0].Columns.Remove("YearsUnit");
                        dsCPClinicPathRun.Tables[0].Columns.Remove("inHosDay");
                        dsCPClinicPathRun.Tables[0].Columns.Remove("cPathName");

                        // The header is saved before CheckPathStatus, whose UPDATE of iEditTime
                        // and iStatus then runs last on the same patient row.
                        saveData("路径退出！", true);
                        // CheckPathStatus reads the bQuitFlag just set in table 0. If the open
                        // stage has no unexecuted rows left, it writes iEditTime -100 with status
                        // 60, and no delayed copies are made because that iTime is not positive.
                        CheckPathStatus();
                        // Closing here also means the stripped header table is never read again by
                        // reflesh in this instance.
                        this.Close();

                        #endregion
                    }
                }

            }
            catch (System.Exception ex)
            {
                // Errors after the run rows were saved leave the header unsaved and the form open.
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Saves pending changes of the CPPatient table. It returns false after showing the error;
        /// the tip is shown only when something was sent.
        /// </summary>
        private bool saveData(string tip, bool showTip)
        {
            // On failure the message is shown and false is returned, but no caller here checks
            // that result.
            try
            {
                // The table is found by name, so table 0 must arrive from the server named
                // CPPatient.
                if (dsCPClinicPathRun.Tables["CPPatient"].GetChanges() != null)
                {
                    DataSet ds1 = new DataSet();
                    // iDiagnoseId is the key the server uses to update the patient row.
                    dsCPClinicPathRun.Tables["CPPatient"].PrimaryKey = new DataColumn[] { dsCPClinicPathRun.Tables["CPPatient"].Columns["iDiagnoseId"] };

                    // GetChanges returns only the modified header rows, and the table holds a
                    // single patient row.
                    ds1.Tables.Add(dsCPClinicPathRun.Tables["CPPatient"].GetChanges());
                    QuaroLix.Servers.PathDb pd = new QuaroLix.Servers.PathDb();
                    // The tip is shown after the server call returns; a failure skips it and the
                    // accept steps below.
                    pd.SaveData(ds1);
                    pd.Dispose();

                    if (showTip)
                        CommonFun.ShowTipInforWithMoveForm(tip);

                }

                // Accepts even when nothing was sent, so the next call starts from a clean state.
                dsCPClinicPathRun.Tables["CPPatient"].AcceptChanges();
                // This also accepts table 3, so it must follow any run-row save; called earlier,
                // it would mark pending run rows as unchanged and they would never be sent.
                dsCPClinicPathRun.AcceptChanges();
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
                return false;
            }
            return true;
        }

        /// <summary>
        /// KeyPreview is on, so Alt+R, Alt+V and Alt+Q work from any control on the form.
        /// </summary>
        private void fmPathNurseRun_KeyDown(object sender, KeyEventArgs e)
        {
            // Errors from the handlers are mostly caught inside them; this catch covers only the
            // dispatch itself.
            try
            {
                // Alt with any other key, and every key without Alt, passes through untouched.
                if (e.Alt)
                {
                    switch (e.KeyCode)
                    {
                        case Keys.R:
                            // The same handlers run as for the buttons, so the checks on selection
                            // and dialogs are identical.
                            bt_Run_Click(null, null);
                            break;
                        case Keys.V:
                            bt_var_Click(null, null);
                            break;
                        case Keys.Q:
                            bt_quit_Click(null, null);
                            break;
                    }
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }


        /// <summary>
        /// Closes without a save of its own, since every edit path sends its rows right after
        /// changing them.
        /// </summary>
        private void bt_quit_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Toggles the selection of the focused row. This works only while the selection column is
        /// shown, meaning on the editable stage, and never on rows already executed.
        /// </summary>
        private void gridView1_Click(object sender, EventArgs e)
        {
            try
            {
                // Errors are shown and the row keeps its previous sel value.
                if (gridView1.RowCount < 1) return;
                // A hidden column means this is not the editable stage or the pathway has ended.
                if (!gridColumn9.Visible) return;
                // The focused handle may be a group row; GetDataRow then gives null and the click
                // is ignored.
                DataRow dr = gridView1.GetDataRow(gridView1.FocusedRowHandle);
                if (dr == null) return;

                // Executed rows cannot be selected, so the batch for bt_Run_Click and bt_var_Click
                // holds only pending rows.
                if (QuaroLix.Clients.Commons.Common.ToBoolean(dr["bRunFlag"])) return;

                // A row can be added only when it has the same iPathRunType as the rows already
                // selected. The whole batch then goes through one fmRunStaff dialog of that type.
                if (dr["sel"].ToString() == "0")
                {
                    // Example: with two type-3 rows already selected, clicking a type-5 row does
                    // nothing and clicking another type-3 row adds it.
                    int iOldType = -1;
                    int iNewType = QuaroLix.Clients.Commons.Common.ToInt(dr["iPathRunType"]);

                    DataRow[] drs = dsCPClinicPathRun.Tables[3].Select("sel=1");
                    foreach (DataRow drSel in drs)
                    {
                        int iSelType = QuaroLix.Clients.Commons.Common.ToInt(drSel["iPathRunType"]);
                        if (iOldType == -1)
                        {
                            iOldType = iSelType;
                        }
                        // The first selected row sets the reference type, and the method returns
                        // on a mismatch so the clicked row stays unselected.
                        if (iOldType != iNewType) return;
                    }

                    // Clicking an already selected row clears it in the else branch, so each click
                    // toggles.
                    dr["sel"] = 1;
                }
                else
                    dr["sel"] = 0;

                dr.EndEdit();
                // Accepted at once, so the sel flag is never sent as a change.
                dsCPClinicPathRun.Tables[3].AcceptChanges();
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Rebinds the grid to the run rows of the chosen stage, sorted by iPathType. Selection is
        /// offered only on the editable stage of a pathway that has not ended.
        /// </summary>
        private void tabControl1_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Errors are shown, and the grid keeps its previous binding.
            try
            {
                // A tab without a Tag cannot be filtered, so the call is ignored.
                if (tabControl1.SelectedTab == null || tabControl1.SelectedTab.Tag == null) return;

                // This handler also fires while tabs are being cleared or added, before table 3 is
                // guaranteed to exist.
                if (dsCPClinicPathRun == null || dsCPClinicPathRun.Tables == null || dsCPClinicPathRun.Tables.Count < 4) return;

                // A fresh view on each switch. It filters and sorts without touching table 3, so
                // selections and pending edits survive tab changes.
                DataView dv3 = new DataView(dsCPClinicPathRun.Tables[3]);
                dv3.RowFilter = "iTime=" + tabControl1.SelectedTab.Tag.ToString();
                dv3.Sort = "iPathType asc";

                // iEndTime below -1 means the pathway has ended (see reflesh), so even the
                // editable page is read only.
                if (iEditPage != QuaroLix.Clients.Commons.Common.ToInt(tabControl1.SelectedTab.Tag) || iEndTime < -1)
                {
                    gridColumn9.Visible = false;
                    groupBox2.Visible = false;
                }
                else
                {
                    gridColumn9.Visible = true;
                    groupBox2.Visible = true;
                }
                 

                // Binding the new view replaces the rows shown with those of the chosen stage.
                gridControl1.DataSource = dv3;
                // Opens every iPathType group, so all rows of the stage are visible without
                // expanding.
                gridView1.ExpandAllGroups();

                // The stage row is looked up by the same iTime as the run rows.
                DataView dv = new DataView(dsCPClinicPathRun.Tables[1]);
                dv.RowFilter = "iTime=" + tabControl1.SelectedTab.Tag.ToString();
                // These are day counts for the stage, taken from the stage row and not from the
                // patient.
                if (dv.Count < 1) return;
                iInHospitol.Text = dv[0]["iInDaysStart"].ToString();
                // Only the start values are shown; the End columns of the stage row are not
                // displayed.
                iOperationDate.Text = dv[0]["iOPDaysStart"].ToString();

                // Every tab switch goes back to free selection.
                rb_freeSelect.Checked = true;


            }
            catch (System.Exception ex)
            {
                // Errors here leave the selection controls as they were before the switch.
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// One-shot: the timer is disabled first so the tip dialog shows once and does not reopen
        /// on later ticks.
        /// </summary>
        private void timer1_Tick(object sender, EventArgs e)
        {
            // Errors are shown once; the timer is already off by then.
            try
            {
                timer1.Enabled = false;
                // Read by position, as the third table of the set.
                DataTable dt =  dsCPClinicPathRun.Tables[2];

                // An empty tips table opens no dialog.
                if (dt != null && dt.Rows.Count > 0)
                {
                    DataSet ds = new DataSet();
                    // The dialog gets a copy so it cannot change the loaded tips table.
                    ds.Merge(dt.Copy());
                    fmShowTip fm = new fmShowTip(ds);
                    // Modal, so the form waits until the tip dialog is closed.
                    fm.ShowDialog();
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Sends every changed run row in table 3, then checks whether the stage is finished.
        /// Returns quietly when there is nothing to send.
        /// </summary>
        private void bt_save_Click(object sender, EventArgs e)
        {
            // Errors from the server leave the rows pending, because the accept steps below are
            // skipped.
            try
            {
                // The removed columns are display-only and do not exist in CPClinicPathRun;
                // sending them would not match the target table.
                DataTable dtChange = dsCPClinicPathRun.Tables[3].Copy();
                dtChange.Columns.Remove("sel");
                dtChange.Columns.Remove("cTimeName");
                dtChange.Columns.Remove("iInDaysEnd");
                dtChange.Columns.Remove("iInDaysStart");
                dtChange.Columns.Remove("iOPDaysEnd");
                dtChange.Columns.Remove("iOPDaysStart");

                // Covers added, modified and deleted rows. An unchanged table returns without the
                // success message or the stage check.
                DataTable dt = dtChange.GetChanges();
                if (dt == null) return;

                DataSet ds = new DataSet();
                // Merge keeps each row's state, so the server can tell the rows CheckPathStatus
                // added from the modified ones.
                ds.Merge(dt);
                // The copy keeps the name of table 3, so the rename sets the table name the server
                // saves to.
                ds.Tables[0].TableName = "CPClinicPathRun";
                ds.Tables[0].PrimaryKey = new DataColumn[] { ds.Tables[0].Columns["iPathRun"] };

                QuaroLix.Servers.PathDb pd = new QuaroLix.Servers.PathDb();
                // The changes go to the server in one call.
                pd.SaveData(ds);
                pd.Dispose();

                // Accepted only after SaveData returns. A failed save leaves the rows pending, so
                // the next save retries them.
                dsCPClinicPathRun.Tables[3].AcceptChanges();
                dsCPClinicPathRun.AcceptChanges();
                // Shown before CheckPathStatus, so the message appears even when the stage then
                // advances.
                MessageBox.Show("执行成功！");
                // Every save path that ends here also checks the stage, including the cancel and
                // shift paths.
                CheckPathStatus();
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// When the open stage has no unexecuted rows, decides the next stage and status, carries
        /// delayed rows forward, updates CPPatient and moves to the next tab.
        /// </summary>
        private void CheckPathStatus()
        {
            // Errors are shown; a failure after the run-row save but before the CPPatient update
            // leaves the stage where it was.
            try
            {
                // Only the stage in progress (iEditPage) is checked: a save while another stage is
                // shown leaves the pathway where it is.
                if (tabControl1.SelectedTab == null || tabControl1.SelectedTab.Tag == null || QuaroLix.Clients.Commons.Common.ToInt(tabControl1.SelectedTab.Tag) != iEditPage) return;

                // All four tables must exist, because table 3 is filtered and table 0 is read
                // below.
                if (dsCPClinicPathRun == null || dsCPClinicPathRun.Tables == null || dsCPClinicPathRun.Tables.Count < 4) return;

                DataView dv = new DataView(dsCPClinicPathRun.Tables[3]);
                // Example: a stage whose rows have bRunFlag 1, 1 and 0 has one unexecuted row, so
                // the count is 1 and nothing happens.
                dv.RowFilter = "iTime=" + tabControl1.SelectedTab.Tag.ToString() + " and bRunFlag=0";
                             

                // Any unexecuted row keeps the stage open, and nothing is written.
                if (dv.Count < 1)
                {
                    // Created only once the stage is complete. It is used for the row save and the
                    // CPPatient update.
                    QuaroLix.Servers.PathDb pd = new QuaroLix.Servers.PathDb();

                    //计算当前进度
                    int iTime = -100;
                    // Defaults: the next tab's iTime with status 40. The last tab gives -88 with
                    // status 70. Any terminated row gives -99 with status 80, which overrides the
                    // other two, and a quit -100 with its status 60, which overrides them all.
                    int iStatus = 40;
                    if (tabControl1.SelectedIndex + 1 < tabControl1.TabPages.Count)
                    {
                        // Example: finishing the first of three tabs with iTime 1, 2 and 3 gives
                        // iTime 2 and status 40.
                        iTime = QuaroLix.Clients.Commons.Common.ToInt(tabControl1.TabPages[tabControl1.SelectedIndex + 1].Tag);
                    }
                    else if (tabControl1.SelectedIndex + 1 == tabControl1.TabPages.Count)
                    {
                        iTime = -88;
                        iStatus = 70;
                    }

                    //判断是否有变异终止
                    DataView dv1 = new DataView(dsCPClinicPathRun.Tables[3]);
                    // All rows are executed at this point, so a match means a terminate variation
                    // was saved on this stage.
                    dv1.RowFilter = "iTime=" + tabControl1.SelectedTab.Tag.ToString() + " and iVariationResult=3";
                    if (dv1.Count > 0)
                    {
                        iTime = -99;
                        iStatus = 80;
                    }
                    // bQuitFlag is set in table 0 by the quit branches of the variation handlers
                    // before they call this method.
                    if (QuaroLix.Clients.Commons.Common.ToBoolean(dsCPClinicPathRun.Tables[0].Rows[0]["bQuitFlag"]))
                    {
                        iTime = -100;
                        iStatus = 60;
                    }


                    //判断是否有变异延后的
                    string sTime = "iTime=" + tabControl1.SelectedTab.Tag.ToString() + " and iVariationResult=1";
                    // Each delayed row of the finished stage yields one copy; the original stays
                    // executed in its own stage.
                    DataRow[] drs = dsCPClinicPathRun.Tables[3].Select(sTime);
                    // Delayed rows are copied forward only when there is a real next stage. The
                    // negative end markers, -88 and -99, skip this step.
                    if (drs.Length > 0 && iTime > 0)
                    {
                        foreach (DataRow dr in drs)
                        {
                            // NewRow gives the full schema of table 3, including the display-only
                            // columns that are filled below and stripped before sending.
                            DataRow dr1 = dsCPClinicPathRun.Tables[3].NewRow();
                            // The new key comes from IdCenter, so the server can insert the copy
                            // under the same primary key it uses for updates.
                            dr1["iPathRun"] = QuaroLix.Clients.Commons.IdCenter.GetIdWithTableName("CPClinicPathRun");
                            dr1["sel"] = 0;
                            dr1["iPathAdvice"] = dr["iPathAdvice"];
                            dr1["iClinicPath"] = dr["iClinicPath"];
                            // The copy belongs to the next stage, so it appears on the tab
                            // selected at the end of this method.
                            dr1["iTime"] = iTime;
                            dr1["cItemName"] = dr["cItemName"];
                            dr1["cSpellCode"] = dr["cSpellCode"];
                            dr1["bKeyFlag"] = dr["bKeyFlag"];
                            // The copy is planned one day after the original. Its iVariationResult
                            // 4 makes gridView1_CustomDrawCell draw it in the colour for items
                            // delayed to today.
                            dr1["dPlanDate"] = QuaroLix.Clients.Commons.Common.ToDatetime(dr["dPlanDate"]).AddDays(1);
                            dr1["iPathAdviceItem"] = dr["iPathAdviceItem"];
                            dr1["iAdviceTypeID"] = dr["iAdviceTypeID"];
                            dr1["iAddType"] = dr["iAddType"];
                            dr1["iPathRunType"] = dr["iPathRunType"];
                            dr1["iPathType"] = dr["iPathType"];
                            dr1["cRemark"] = dr["cRemark"];
                            dr1["iVariation"] = dr["iVariation"];
                            dr1["cVariation"] = dr["cVariation"];
                            // Unexecuted, so the next stage cannot complete until the copy is
                            // executed or varied.
                            dr1["bRunFlag"] = 0;
                            dr1["iVariationResult"] = 4;
                            dr1["iDiagnoseId"] = dr["iDiagnoseId"];
                            dr1["bTipFlag"] = dr["bTipFlag"];
                            dr1["cPatientCode"] = dr["cPatientCode"];
                            dr1["cPatientName"] = dr["cPatientName"];
                            dr1["dInDate"] = dr["dInDate"];
                            dr1["dOperatiionDate"] = dr["dOperatiionDate"];
                            dr1["dOutDate"] = dr["dOutDate"];
                            dr1["iInDays"] = dr["iInDays"];
                            dr1["iOPDays"] = dr["iOPDays"];
                            dr1["cTimeName"] = dr["cTimeName"];
                            dr1["iInDaysEnd"] = dr["iInDaysEnd"];
                            dr1["iInDaysStart"] = dr["iInDaysStart"];
                            dr1["iOPDaysEnd"] = dr["iOPDaysEnd"];
                            dr1["iOPDaysStart"] = dr["iOPDaysStart"];
                            dr1.EndEdit();
                            // Added after every column is filled, so the row enters with the Added
                            // state and complete values.
                            dsCPClinicPathRun.Tables[3].Rows.Add(dr1);

                        }

                        // Same stripping as in bt_save_Click. Any other pending edits in table 3
                        // are sent along with the copies.
                        DataTable dtChange = dsCPClinicPathRun.Tables[3].Copy();
                        dtChange.Columns.Remove("sel");
                        dtChange.Columns.Remove("cTimeName");
                        dtChange.Columns.Remove("iInDaysEnd");
                        dtChange.Columns.Remove("iInDaysStart");
                        dtChange.Columns.Remove("iOPDaysEnd");
                        dtChange.Columns.Remove("iOPDaysStart");

                        DataTable dt = dtChange.GetChanges();
                        // Returning here also skips the CPPatient update below, so the stage is
                        // not advanced when no row changed.
                        if (dt == null) return;

                        DataSet ds = new DataSet();
                        ds.Merge(dt);
                        ds.Tables[0].TableName = "CPClinicPathRun";
                        ds.Tables[0].PrimaryKey = new DataColumn[] { ds.Tables[0].Columns["iPathRun"] };

                        // The same PathDb instance is reused for the CPPatient update below.
                        pd.SaveData(ds);
                        dsCPClinicPathRun.Tables[3].AcceptChanges();
                        dsCPClinicPathRun.AcceptChanges();
                    }

                    //更改临床路径主表进度时间
                    string sTemp = "update CPPatient set iEditTime={0},iStatus={1},dRunOverDate='{2}' where iDiagnoseId={3} ";
                    // iEditTime becomes the next stage key, which reflesh later reads back as
                    // iEndTime.
                    sTemp = string.Format(sTemp, iTime, iStatus, System.DateTime.Now, this._iDiagnseId);
                    // Example: completing the second of three tabs with no variation writes the
                    // third tab's iTime with status 40. DateTime.Now is formatted in the current
                    // culture inside quotes, so the server must read that text as a date.
                    pd.ExecuteSqlCmd(sTemp);

                    pd.Dispose();

                    // The page just finished loses its selection column; the next tab becomes
                    // editable through iEditPage.
                    iEditPage = iTime;
                    // The selection controls are hidden at once; the tab switch below shows them
                    // again when the next tab is the new editable stage.
                    gridColumn9.Visible = false;
                    groupBox2.Visible = false;
                    // Status 80 stops on the current tab, and so does the last tab's status 70, so
                    // the index is moved only inside tab range.
                    if (iStatus != 80 && iStatus != 70)
                    {
                        // Selecting the next tab raises SelectedIndexChanged. iEditPage now equals
                        // that tab's Tag, so the selection column is shown there.
                        tabControl1.SelectedIndex = tabControl1.SelectedIndex + 1;
                    }
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }
        /// <summary>
        /// Same as CheckPathStatus, except only the focused row is carried forward as delayed. Used
        /// by the single-row variation from the context menu.
        /// </summary>
        private void CheckPathStatus1()
        {
            try
            {
                // Same guard as CheckPathStatus: only the stage in progress can be completed.
                if (tabControl1.SelectedTab == null || tabControl1.SelectedTab.Tag == null || QuaroLix.Clients.Commons.Common.ToInt(tabControl1.SelectedTab.Tag) != iEditPage) return;

                if (dsCPClinicPathRun == null || dsCPClinicPathRun.Tables == null || dsCPClinicPathRun.Tables.Count < 4) return;

                DataView dv = new DataView(dsCPClinicPathRun.Tables[3]);
                dv.RowFilter = "iTime=" + tabControl1.SelectedTab.Tag.ToString() + " and bRunFlag=0";


                // From here on, the stage-end rules match CheckPathStatus. The next tab gives
                // status 40, the last tab gives 70, a terminate gives 80, and a quit gives 60.
                if (dv.Count < 1)
                {
                    QuaroLix.Servers.PathDb pd = new QuaroLix.Servers.PathDb();

                    //计算当前进度
                    int iTime = -100;
                    int iStatus = 40;
                    if (tabControl1.SelectedIndex + 1 < tabControl1.TabPages.Count)
                    {
                        iTime = QuaroLix.Clients.Commons.Common.ToInt(tabControl1.TabPages[tabControl1.SelectedIndex + 1].Tag);
                    }
                    else if (tabControl1.SelectedIndex + 1 == tabControl1.TabPages.Count)
                    {
                        iTime = -88;
                        iStatus = 70;
                    }

                    //判断是否有变异终止
                    DataView dv1 = new DataView(dsCPClinicPathRun.Tables[3]);
                    dv1.RowFilter = "iTime=" + tabControl1.SelectedTab.Tag.ToString() + " and iVariationResult=3";
                    if (dv1.Count > 0)
                    {
                        iTime = -99;
                        iStatus = 80;
                    }
                    if (QuaroLix.Clients.Commons.Common.ToBoolean(dsCPClinicPathRun.Tables[0].Rows[0]["bQuitFlag"]))
                    {
                        iTime = -100;
                        iStatus = 60;
                    }


                    //判断是否有变异延后的
                    DataRow drFocused = gridView1.GetDataRow(gridView1.FocusedRowHandle);
                    string sTime = "iTime=" + tabControl1.SelectedTab.Tag.ToString() + " and iVariationResult=1  and iPathRun=" + drFocused["iPathRun"].ToString();
                    DataRow[] drs = dsCPClinicPathRun.Tables[3].Select(sTime);
                    if (drs.Length > 0 && iTime > 0)
                    {
                        foreach (DataRow dr in drs)
                        {
                            DataRow dr1 = dsCPClinicPathRun.Tables[3].NewRow();
                            dr1["iPathRun"] = QuaroLix.Clients.Commons.IdCenter.GetIdWithTableName("CPClinicPathRun");
                            dr1["sel"] = 0;
                            dr1["iPathAdvice"] = dr["iPathAdvice"];
                            dr1["iClinicPath"] = dr["iClinicPath"];
                            dr1["iTime"] = iTime;
                            dr1["cItemName"] = dr["cItemName"];
                            dr1["cSpellCode"] = dr["cSpellCode"];
                            dr1["bKeyFlag"] = dr["bKeyFlag"];
                            dr1["dPlanDate"] = QuaroLix.Clients.Commons.Common.ToDatetime(dr["dPlanDate"]).AddDays(1);
                            dr1["iPathAdviceItem"] = dr["iPathAdviceItem"];
                            dr1["iAdviceTypeID"] = dr["iAdviceTypeID"];
                            dr1["iAddType"] = dr["iAddType"];
                            dr1["iPathRunType"] = dr["iPathRunType"];
                            dr1["iPathType"] = dr["iPathType"];
                            dr1["cRemark"] = dr["cRemark"];
                            dr1["iVariation"] = dr["iVariation"];
                            dr1["cVariation"] = dr["cVariation"];
                            dr1["bRunFlag"] = 0;
                            dr1["iVariationResult"] = 4;
                            dr1["iDiagnoseId"] = dr["iDiagnoseId"];
                            dr1["bTipFlag"] = dr["bTipFlag"];
                            dr1["cPatientCode"] = dr["cPatientCode"];
                            dr1["cPatientName"] = dr["cPatientName"];
                            dr1["dInDate"] = dr["dInDate"];
                            dr1["dOperatiionDate"] = dr["dOperatiionDate"];
                            dr1["dOutDate"] = dr["dOutDate"];
                            dr1["iInDays"] = dr["iInDays"];
                            dr1["iOPDays"] = dr["iOPDays"];
                            dr1["cTimeName"] = dr["cTimeName"];
                            dr1["iInDaysEnd"] = dr["iInDaysEnd"];
                            dr1["iInDaysStart"] = dr["iInDaysStart"];
                            dr1["iOPDaysEnd"] = dr["iOPDaysEnd"];
                            dr1["iOPDaysStart"] = dr["iOPDaysStart"];
                            dr1.EndEdit();
                            dsCPClinicPathRun.Tables[3].Rows.Add(dr1);

                        }

                        DataTable dtChange = dsCPClinicPathRun.Tables[3].Copy();
                        dtChange.Columns.Remove("sel");
                        dtChange.Columns.Remove("cTimeName");
                        dtChange.Columns.Remove("iInDaysEnd");
                        dtChange.Columns.Remove("iInDaysStart");
                        dtChange.Columns.Remove("iOPDaysEnd");
                        dtChange.Columns.Remove("iOPDaysStart");

                        DataTable dt = dtChange.GetChanges();
                        if (dt == null) return;

                        DataSet ds = new DataSet();
                        ds.Merge(dt);
                        ds.Tables[0].TableName = "CPClinicPathRun";
                        ds.Tables[0].PrimaryKey = new DataColumn[] { ds.Tables[0].Columns["iPathRun"] };

                        // Saves the copy together with any other pending run rows before the
                        // CPPatient update.
                        pd.SaveData(ds);
                        dsCPClinicPathRun.Tables[3].AcceptChanges();
                        dsCPClinicPathRun.AcceptChanges();
                    }

                    //更改临床路径主表进度时间
                    string sTemp = "update CPPatient set iEditTime={0},iStatus={1},dRunOverDate='{2}' where iDiagnoseId={3} ";
                    sTemp = string.Format(sTemp, iTime, iStatus, System.DateTime.Now, this._iDiagnseId);
                    pd.ExecuteSqlCmd(sTemp);

                    pd.Dispose();

                    // As in CheckPathStatus, the next tab becomes the editable one and is selected
                    // unless the pathway ended.
                    iEditPage = iTime;
                    gridColumn9.Visible = false;
                    groupBox2.Visible = false;
                    if (iStatus != 80 && iStatus != 70)
                    {
                        tabControl1.SelectedIndex = tabControl1.SelectedIndex + 1;
                    }
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Stores the tip setting globally in pubSystemSet, updating it or inserting it if missing,
        /// so it affects every user and patient.
        /// </summary>
        private void db_showTip_CheckedChanged(object sender, EventArgs e)
        {
            // Errors are shown; the check box keeps its new state even if the server write failed.
            try
            {
                QuaroLix.Servers.PathDb pd = new QuaroLix.Servers.PathDb();
                // One batch that updates the setting row if it exists and inserts it otherwise, so
                // after the first toggle the row is always present.
                string sTemp = @"if exists (select * from pubsystemset where csystemcode='cp_ShowTip') 
                                                begin
                                                    update pubsystemset set cValue='{0}' where csystemcode='cp_ShowTip';
                                                end
                                                else
                                                begin
                                                   insert into pubSystemSet (cSystemCode,cName,cValue) values ('cp_ShowTip','临床路径是否弹框提示','{0}');
                                                end";
                // Stored as "1" or "0"; reflesh compares against "1".
                sTemp = string.Format(sTemp, db_showTip.Checked ? 1 : 0);
                // Runs on every change, including the one reflesh makes when the setting is off,
                // which writes 0 again.
                pd.ExecuteSqlCmd(sTemp);
                pd.Dispose();
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// The colours match the legend labels under the grid. Not executed: blue, or fuchsia for
        /// copies delayed in. Executed: red when terminated, dark violet when delayed, green when
        /// ignored.
        /// </summary>
        private void gridView1_CustomDrawCell(object sender, DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs e)
        {
            try
            {
                // Negative handles are group and other non-data rows, which keep the default
                // colours.
                if (e.RowHandle < 0) return;

                DataRow dr = gridView1.GetDataRow(e.RowHandle);
                if (dr == null) return;

                if (!QuaroLix.Clients.Commons.Common.ToBoolean(dr["bRunFlag"]))
                {
                    // Example: a copy made by CheckPathStatus has iVariationResult 4 and is drawn
                    // fuchsia while unexecuted. Once it is executed, 4 matches none of 1, 2 or 3,
                    // so it keeps the default colour.
                    if (QuaroLix.Clients.Commons.Common.ToInt(dr["iVariationResult"]) != 4)
                    {
                        e.Appearance.ForeColor = Color.Blue;
                    }
                    else
                    {
                        e.Appearance.ForeColor = Color.Fuchsia;
                    }
                }
                else
                {
                    // Executed rows with no variation result fall through all three tests and keep
                    // the default colour.
                    if (QuaroLix.Clients.Commons.Common.ToInt(dr["iVariationResult"]) == 3)
                    {
                        e.Appearance.ForeColor = Color.Red;
                    }
                    else if (QuaroLix.Clients.Commons.Common.ToInt(dr["iVariationResult"]) == 1)
                    {
                        e.Appearance.ForeColor = Color.DarkViolet;
                    }
                    else if (QuaroLix.Clients.Commons.Common.ToInt(dr["iVariationResult"]) == 2)
                    {
                        e.Appearance.ForeColor = Color.Green;
                    }
                }

            }
            catch (System.Exception ex)
            {
                // The handler runs per cell, so a failing row can show one message for each cell
                // drawn.
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Undoes an execution after a staff check. For an executed row it asks for a cause, which
        /// is stored in cCause. Both paths clear the run fields and save.
        /// </summary>
        private void 取消执行ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Errors are shown, and the row keeps whatever was changed before the failure, unsent.
            try
            {
                if (gridView1.RowCount < 1) return;
                // A focused group row gives null and nothing happens.
                DataRow dr = gridView1.GetDataRow(gridView1.FocusedRowHandle);
                if (dr == null) return;

                // An unexecuted row goes through the key-item prompt and the staff check; an
                // executed row goes through fmCause only.
                if (QuaroLix.Clients.Commons.Common.ToBoolean(dr["bRunFlag"]) == false)
                {
                    //增加权限管理
                    if (QuaroLix.Clients.Commons.Common.ToBoolean(dr["bKeyFlag"]))
                    {
                        // Only key items are asked, and Cancel stops here with nothing changed.
                        if (MessageBox.Show("此为关键项是否继续？", "提示", MessageBoxButtons.OKCancel) == DialogResult.Cancel) return;
                    }

                    // The check is given the id of the staff member who ran the row.
                    fmCheckStaff fm = new fmCheckStaff(4, dr["iRunOpId"].ToInt());
                    if (fm.ShowDialog() == DialogResult.OK)
                    {
                        // Clearing iRunOpId and dRunDate makes the row read as not run. 执行取消 and
                        // 取消后执行 test dRunDate for exactly that.
                        dr["bRunFlag"] = 0;
                        dr["iRunOpId"] = DBNull.Value;
                        dr["dRunDate"] = DBNull.Value;
                        dr.EndEdit();

                        // bt_save_Click sends the change. On the stage in progress,
                        // CheckPathStatus then finds an unexecuted row and leaves the stage as it
                        // is.
                        bt_save_Click(null, null);
                    }
                }
                else
                {
                    fmCause fm = new fmCause();
                    if (fm.ShowDialog() == DialogResult.OK)
                    {
                        dr["bRunFlag"] = 0;
                        dr["iRunOpId"] = DBNull.Value;
                        dr["dRunDate"] = DBNull.Value;
                        // The text returned by fmCause is stored with the cleared row and sent in
                        // the same save.
                        dr["cCause"] = fm.str;
                        dr.EndEdit();


                        bt_save_Click(null, null);
                    }
                }
                    
                
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Shifts the plan date of every row whose iInDays is at least that of the focused row,
        /// across all stages, by the days entered. iDays keeps the running total that the tab
        /// captions show. Example: two shifts of 1 day give iDays 2, shown as "延迟2天".
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            // Errors are shown; any rows shifted before the failure stay pending in memory.
            try
            {
                if (gridView1.RowCount < 1) return;
                // "1=1" matches every row of table 3, across every stage.
                DataRow[] drs = dsCPClinicPathRun.Tables[3].Select("1=1");

                fmYanChiDay fm = new fmYanChiDay();
                // The focused row's iInDays is the threshold; rows with a smaller value are
                // skipped.
                DataRow drFocused = gridView1.GetDataRow(gridView1.FocusedRowHandle);
                if (drFocused == null) return;
                if (fm.ShowDialog() == DialogResult.OK)
                {
                    foreach (DataRow dr in drs)
                    {
                        // Example: a focused iInDays of 3 with 2 days entered moves every row with
                        // iInDays 3 or more and a plan date 2 days later, while a row at iInDays 1
                        // stays.
                        if (dr["iInDays"].ToInt() < drFocused["iInDays"].ToInt()) continue; 
                        // Rows without a plan date are left alone, so they keep no plan date.
                        if (dr["dPlanDate"] == DBNull.Value) continue;

                        // Zero days changes nothing, so the following save finds no changes and
                        // returns quietly.
                        if (fm.idays != 0)
                        {
                            dr["dPlanDate"] = dr["dPlanDate"].ToDatetime().AddDays(fm.idays);
                            dr["iDays"] = dr["iDays"].ToInt() + fm.idays;
                        }
                        dr.EndEdit();

                    }

                    //更新数据库
                    bt_save_Click(null, null);
                }
                // Reloads even when the dialog was cancelled, so the tab captions pick up the new
                // iDays.
                reflesh();
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// 整体延后
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void 整体延后ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // The menu entry for the same shift as the hidden button1, working from the focused
            // grid row.
            button1_Click(null, null);
        }

        private void 变异ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Works on every marked row, exactly as the button does.
            bt_var_Click(null, null);
        }

        private void 执行ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Works on every marked row, exactly as the button does.
            bt_Run_Click(null, null);
        }

        private void 退出ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Same as bt_quit_Click: closes without a save of its own.
            Close();
        }

        /// <summary>
        /// Variation on the single focused row. Rows that already have a run date are ignored.
        /// selenum 1 ends the pathway in the same way as bt_var_Click.
        /// </summary>
        private void 执行取消ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // Errors are shown; a failure after the rows were marked leaves them pending.
                if (gridView1.RowCount < 1) return;
                DataRow dr = gridView1.GetDataRow(gridView1.FocusedRowHandle);
                if (dr == null) return;
                // An empty string here means the row has no run date.
                if (dr["dRunDate"].ToString() != "") return;

                // The focused row is picked by its key, so fmChangRun gets an array as in
                // bt_var_Click, and sel plays no part.
                DataRow[] drs = dsCPClinicPathRun.Tables[3].Select("iPathRun=" + dr["iPathRun"].ToString());
                if (drs.Length < 1)
                {
                    MessageBox.Show("没有要提交的路径医嘱！");
                    return;
                }
                bool bHasNextStage = true;
                // The last tab has no later stage for a delay, so the dialog is told so.
                if (tabControl1.SelectedIndex + 1 == tabControl1.TabPages.Count)
                    bHasNextStage = false;

                fmChangRun fw = new fmChangRun(drs, _iClinicPath, bHasNextStage);
                if (fw.ShowDialog() == DialogResult.OK)
                {
                    foreach (DataRow dr1 in drs)
                    {
                        dr1["sel"] = 0;
                        dr1["bRunFlag"] = 1;
                        // Recorded under the logged-in user, with the same plan-date rule as
                        // bt_var_Click.
                        dr1["iRunOpId"] = QuaroLix.Clients.Dbs.Data.OPID;
                        DateTime dtRun = System.DateTime.Now;

                        if (dr1["dPlanDate"].ToDatetime().Year > 1990)
                        {
                            dtRun = (dr1["dPlanDate"].ToDatetime().ToShortDateString() + " " + System.DateTime.Now.ToShortTimeString()).ToDatetime();
                        }

                        dr1["dRunDate"] = dtRun;

                        dr1["iVariation"] = fw.sArray[0];
                        dr1["cVariation"] = fw.sArray[1];
                        dr1["iVariationResult"] = fw.sArray[2];

                        dr1.EndEdit();
                    }
                    // The plain branch saves inline rather than through bt_save_Click so that it
                    // can call CheckPathStatus1, which carries only this row forward.
                    if (fw.selenum != 1)
                    {
                        #region

                        DataTable dtChange = dsCPClinicPathRun.Tables[3].Copy();
                        dtChange.Columns.Remove("sel");
                        dtChange.Columns.Remove("cTimeName");
                        dtChange.Columns.Remove("iInDaysEnd");
                        dtChange.Columns.Remove("iInDaysStart");
                        dtChange.Columns.Remove("iOPDaysEnd");
                        dtChange.Columns.Remove("iOPDaysStart");

                        DataTable dt = dtChange.GetChanges();
                        // An unchanged table returns before the success message and the stage
                        // check.
                        if (dt == null) return;

                        DataSet ds = new DataSet();
                        ds.Merge(dt);
                        ds.Tables[0].TableName = "CPClinicPathRun";
                        ds.Tables[0].PrimaryKey = new DataColumn[] { ds.Tables[0].Columns["iPathRun"] };

                        QuaroLix.Servers.PathDb pd = new QuaroLix.Servers.PathDb();
                        pd.SaveData(ds);
                        pd.Dispose();

                        dsCPClinicPathRun.Tables[3].AcceptChanges();
                        dsCPClinicPathRun.AcceptChanges();
                        MessageBox.Show("执行成功！");
                        CheckPathStatus1();

                        #endregion
                    }
                    else
                    {
                        #region
                        DataTable dtChange = dsCPClinicPathRun.Tables[3].Copy();
                        dtChange.Columns.Remove("sel");
                        dtChange.Columns.Remove("cTimeName");
                        dtChange.Columns.Remove("iInDaysEnd");
                        dtChange.Columns.Remove("iInDaysStart");
                        dtChange.Columns.Remove("iOPDaysEnd");
                        dtChange.Columns.Remove("iOPDaysStart");

                        DataTable dt = dtChange.GetChanges();
                        if (dt == null) return;

                        DataSet ds = new DataSet();
                        ds.Merge(dt);
                        ds.Tables[0].TableName = "CPClinicPathRun";
                        ds.Tables[0].PrimaryKey = new DataColumn[] { ds.Tables[0].Columns["iPathRun"] };

                        QuaroLix.Servers.PathDb pd = new QuaroLix.Servers.PathDb();
                        pd.SaveData(ds);
                        pd.Dispose();

                        // Accepted before the header edits, because saveData accepts the whole
                        // DataSet and sends only CPPatient.
                        dsCPClinicPathRun.Tables[3].AcceptChanges();

                        //更改主表状态
                        dsCPClinicPathRun.Tables[0].Rows[0]["bQuitFlag"] = 1;
                        dsCPClinicPathRun.Tables[0].Rows[0]["dQuitDate"] = System.DateTime.Now;
                        dsCPClinicPathRun.Tables[0].Rows[0]["iQuitOp"] = QuaroLix.Clients.Dbs.Data.OPID;
                        dsCPClinicPathRun.Tables[0].Rows[0]["iStatus"] = 60;
                        dsCPClinicPathRun.Tables[0].Rows[0].EndEdit();
                        dsCPClinicPathRun.Tables[0].Columns.Remove("SexName");
                        dsCPClinicPathRun.Tables[0].Columns.Remove("YearsUnit");
                        dsCPClinicPathRun.Tables[0].Columns.Remove("inHosDay");
                        dsCPClinicPathRun.Tables[0].Columns.Remove("cPathName");

                        // The header is saved first. CheckPathStatus1 then sees bQuitFlag, writes
                        // -100 with status 60 if the stage is complete, and makes no copy because
                        // that iTime is not positive.
                        saveData("路径退出！", true);
                        CheckPathStatus1();
                        // As in bt_var_Click, the stripped header table is not reused, so the form
                        // closes.
                        this.Close();

                        #endregion
                    }
                }

            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Executes the single focused row through fmRunStaff; rows that already have a run date
        /// are ignored. The run date follows the same plan-date rule as bt_Run_Click.
        /// </summary>
        private void 取消后执行ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Errors are shown, and the row keeps its in-memory changes until the next save.
            try
            {

                // There is no row-count check; a null focused row stops it instead.
                DataRow dr = gridView1.GetDataRow(gridView1.FocusedRowHandle);
                if (dr == null) return;
                // Rows with a run date are skipped, so this acts only on rows cleared by 取消执行 or
                // never run.
                if (dr["dRunDate"].ToString() != "") return;

                // The dialog is opened for this row's run type, as in bt_Run_Click.
                fmRunStaff fmRun = new fmRunStaff(QuaroLix.Clients.Commons.Common.ToInt(dr["iPathRunType"]));
                if (fmRun.ShowDialog() == DialogResult.OK)
                {
                    dr["sel"] = 0;
                    dr["bRunFlag"] = 1;
                    // The staff member confirmed in the dialog, not the logged-in user, is stored.
                    dr["iRunOpId"] = fmRun.opid;
                    DateTime dtRun = fmRun.UpDateTime.EditValue.ToDatetime();
                    if (dr["dPlanDate"].ToDatetime().Year > 1990)
                    {
                        dtRun = (dr["dPlanDate"].ToDatetime().ToShortDateString() + " " + fmRun.UpDateTime.EditValue.ToDatetime().ToShortTimeString()).ToDatetime();
                    }

                    dr["dRunDate"] = dtRun;
                    dr.EndEdit();


                    // bt_save_Click then checks the stage, so executing the last open row of the
                    // stage in progress completes it.
                    bt_save_Click(null, null);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        #region 设计器

        /// <summary>
        /// components owns the timer and the context menu, so disposing it releases both; the grid
        /// and other child controls are disposed by base.Dispose with the form's controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. gridColumn9 binds sel with check values 1 and 0, matching the integers
        /// the code writes. gridView1 groups on iPathType, KeyPreview is on for the Alt shortcuts,
        /// and the grid's context menu holds the per-row actions. gp_timeZone and button1 start
        /// hidden, while db_showTip and rb_freeSelect start checked.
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
            // fmPathNurseRun
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(648, 512);
            this.Controls.Add(this.gp_timeZone);
            this.Controls.Add(this.groupBox1);
            this.KeyPreview = true;
            this.Name = "fmPathDoctorRun";
            this.Text = "医生临床路径执行";
            this.Load += new System.EventHandler(this.fmPathNurseRun_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.fmPathNurseRun_KeyDown);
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


    }
}
