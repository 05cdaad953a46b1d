/*
 * Lets a doctor work through one patient's clinical path stage by stage, running, varying,
 * cancelling or postponing the order items of each stage. Load binds the lookup editors and calls
 * reflesh, which fetches one DataSet for the diagnosis id through PathDb: table 0 is the patient
 * header row, table 1 the stages keyed by iTime, table 2 the rows for the tip dialog and table 3
 * the path items shown in the grid. intiTabControl turns each stage into a tab whose Tag is its
 * iTime and records the stage in progress in iEditPage; switching tabs filters table 3 into the
 * grid and shows the selection column and radio buttons only on that stage. Each action edits rows
 * of table 3 and sends the changed rows as CPClinicPathRun. CheckPathStatus or CheckPathStatus1
 * then updates the patient's iEditTime and iStatus once no item of the current stage is left
 * unrun. dsCPClinicPathRun, iEndTime and iEditPage are the state every handler shares, so
 * iDiagnseId must be set before the form loads.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using QuaroLix.Clients.Commons;
using QuaroLix.Servers;
using 临床路径.Dict;
using System.Data;
using QuaroLix.Clients;
using QuaroLix.Clients.CommonForms;
namespace 临床路径.PathRun
{
    /// <summary>
    ///医生 临床路径执行
    /// </summary>
    public partial class fmPathDoctorRun : Form
    {
        /// <summary>
        /// 诊疗id
        /// </summary>
        private int _iDiagnseId = -1000;
        private int _iInHosDay = 0;
        /// <summary>
        /// The header row's iClinicPath, read by reflesh and handed to fmChangRun together with the
        /// rows being varied.
        /// </summary>
        private int _iClinicPath = 0;
        /// <summary>
        /// The whole result of PathDb.GetCPClinicPathRun, replaced on every reflesh; handlers index
        /// its tables by position, and table 3 is the one edited row by row and saved back as
        /// CPClinicPathRun.
        /// </summary>
        DataSet dsCPClinicPathRun;//总数据集
        /// <summary>
        /// The iTime of the stage in progress, copied from the header's iEditTime. A value below -1
        /// marks the path as closed: reflesh sets -1000 for iStatus 80 or more, and the -88, -99
        /// and -100 codes that CheckPathStatus writes come back here on the next load, each making
        /// every tab read-only.
        /// </summary>
        private int iEndTime = -1;//执行路径的位置
        /// <summary>
        /// The iTime of the one tab whose items may be ticked and run. It is -1 until
        /// intiTabControl finds the stage in progress. CheckPathStatus overwrites it with the next
        /// stage's iTime or with a negative end code that matches no tab.
        /// </summary>
        private int iEditPage = -1;//能编辑的tabPage
        #region "初始化使用"
        /// <summary>
        /// 医生 临床路径执行
        /// </summary>
        public fmPathDoctorRun()
        {
            // Only designer setup happens here; nothing is fetched until Load, because the
            // diagnosis id can only be assigned after construction.
            InitializeComponent();
        }
        /// <summary>
        /// 诊疗ID
        /// </summary>
        public int iDiagnseId
        {
            set
            {
                // The property is set-only; the caller must assign it before the form is shown,
                // since Load and every later query read _iDiagnseId and a value left at -1000
                // makes Load stop at once.
                _iDiagnseId = value;
            }
        }
        /// <summary>
        /// 加载
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void fmPathDoctorRun_Load(object sender, EventArgs e)
        {
            try
            {
                // A zero, negative or unset id leaves all lookups unbound and the item area
                // hidden, as gp_timeZone starts invisible in the designer.
                if (_iDiagnseId <= 0) return;

                //执行类型
                System.Data.DataView dv = QuaroLix.Clients.Dbs.Data.GetDataView("CPPathRunType");
                // Each lookup repository turns a stored id in a grid column into its display name;
                // NullText is emptied on most of them so ids with no match show blank.
                repositoryItemLookUpEdit_PathRunType.DataSource = dv;
                repositoryItemLookUpEdit_PathRunType.DisplayMember = "cName";
                repositoryItemLookUpEdit_PathRunType.ValueMember = "iPathRunType";
                // Only the run-type lookup gets an explicit column, so its drop-down lists the
                // cName column.
                repositoryItemLookUpEdit_PathRunType.Columns.Add(new DevExpress.XtraEditors.Controls.LookUpColumnInfo("cName"));

                //路径类型
                System.Data.DataView dv1 = QuaroLix.Clients.Dbs.Data.GetDataView("CPPathTypeDict");
                rep_PathType.DataSource = dv1;
                rep_PathType.DisplayMember = "cName";
                rep_PathType.ValueMember = "iPathType";
                rep_PathType.NullText = "";

                //医嘱类型
                System.Data.DataView dv2 = QuaroLix.Clients.Dbs.Data.GetDataView("pubAdviceType");
                rep_AdviceType.DataSource = dv2;
                rep_AdviceType.DisplayMember = "cName";
                rep_AdviceType.ValueMember = "iAdviceTypeId";
                rep_AdviceType.NullText = "";

                //员工
                System.Data.DataView dv3 = QuaroLix.Clients.Dbs.Data.GetDataView("pubDictStaff");
                repositoryItemLookUpEdit_staff.DataSource = dv3;
                repositoryItemLookUpEdit_staff.DisplayMember = "cName";
                repositoryItemLookUpEdit_staff.ValueMember = "No_Staff";
                repositoryItemLookUpEdit_staff.NullText = "";

                //变异结果
                System.Data.DataTable dt3 = new DataTable();
                // This table is built in memory rather than fetched. Codes 1, 2 and 3 are the
                // iVariationResult values the rest of the form acts on: CheckPathStatus copies 1
                // into the next stage, and 3 ends the path with status 80. Code 4, given to those
                // copied rows, has no entry here, so their result cell shows the empty NullText.
                dt3.Columns.Add("id", typeof(short));
                dt3.Columns.Add("Name", typeof(string));
                dt3.Rows.Add(new object[] { 1, "延后执行" });
                dt3.Rows.Add(new object[] { 2, "忽略" });
                dt3.Rows.Add(new object[] { 3, "终止" });
                rep_result.DataSource = dt3;
                rep_result.DisplayMember = "Name";
                rep_result.ValueMember = "id";
                rep_result.NullText = "";
                //变异原因
                System.Data.DataView dv4 = QuaroLix.Clients.Dbs.Data.GetDataView("CPDictPathVariation");
                // Variation reasons, used to show the iVariation values that fmChangRun's answer
                // writes into varied rows.
                rep_Variation.DataSource = dv4;
                rep_Variation.DisplayMember = "cName";
                rep_Variation.ValueMember = "iVariation";
                rep_Variation.NullText = "";
                // Called last so every lookup already has its data source when the grid is first
                // bound.
                reflesh();
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
        /// <summary>
        /// 刷新
        /// </summary>
        private void reflesh()
        {
            try
            {
                //执行路径
                QuaroLix.Servers.PathDb dbpath = new PathDb();
                // One call returns all tables for this diagnosis; a null set or one with no tables
                // leaves the header boxes empty.
                dsCPClinicPathRun = dbpath.GetCPClinicPathRun(_iDiagnseId);
                if (dsCPClinicPathRun == null || dsCPClinicPathRun.Tables.Count < 1) return;

                // The first row of table 0 is the patient header; an empty table throws here and
                // the catch below only shows the message.
                DataRow drM = dsCPClinicPathRun.Tables[0].Rows[0];
                cPatName.Text = drM["cPatientName"].ToString();
                iSex.Text = drM["SexName"].ToString();
                iAge.Text = drM["iYearsOld"].ToString() + drM["YearsUnit"].ToString();
                iDiagnose.Text = drM["cPatientCode"].ToString();
                dInHospitol.Text = drM["dInDate"].ToString();
                // A date is only shown when it converts to a year after 1900, so a value that
                // converts to 1900 or earlier leaves its box blank.
                if (Common.ToDatetime(drM["dOutDate"]).Year > 1900)
                    dOutHospitol.Text = drM["dOutDate"].ToString();
                cDiagnoseResult.Text = drM["cDiagResult"].ToString();
                cPathName.Text = drM["cPathName"].ToString();
                if (Common.ToDatetime(drM["dOperationDate"]).Year > 1900)
                    dOperationDate.Text = drM["dOperationDate"].ToString();
                _iClinicPath = Common.ToInt(drM["iClinicPath"]);
                // The stage in progress, compared with each stage's iTime in intiTabControl to
                // choose the editable tab.
                iEndTime = Common.ToInt(drM["iEditTime"]);//执行了路径的位置
                // Status 80 or more, which is what CheckPathStatus writes on termination, forces
                // -1000. That value fails the iEndTime < -1 test in
                // tabControl1_SelectedIndexChanged, so no tab gets the selection column.
                if (Common.ToInt(drM["iStatus"]) >= 80)
                {
                    iEndTime = -1000;
                }
                // Without the stage table no tabs are built and the item area stays hidden.
                if (dsCPClinicPathRun.Tables.Count < 2) return;

                //控制TabControl

                intiTabControl();
                // The item area is shown only after the tabs exist, so it never appears for a path
                // with no stages.
                gp_timeZone.Visible = true;

                // The tip check needs table 2; tabControl1_SelectedIndexChanged separately refuses
                // to bind the grid with fewer than four tables.
                if (dsCPClinicPathRun.Tables.Count < 3) return;


                // With the setting at 1 the timer shows the tips once, after the form is up.
                // Otherwise db_showTip, which the designer starts checked, is unchecked here; that
                // raises its CheckedChanged handler, which writes 0 back to the same setting.
                if (QuaroLix.Clients.Dbs.Data.GetValueFromSystemSet("cp_ShowTip") == "1")
                {
                    timer1.Enabled = true;
                }
                else
                    db_showTip.Checked = false;

            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
        /// <summary>
        /// 初始化tab
        /// </summary>
        private void intiTabControl()
        {
            try
            {
                // Drops the designer's two placeholder tabs on first load, and the previous tabs
                // when reflesh runs again.
                tabControl1.TabPages.Clear();
                foreach (DataRow dr in dsCPClinicPathRun.Tables[1].Rows)
                {
                    // This stage's items are looked up only to read the first one's iDays, the day
                    // count that button1_Click adds when plan dates are pushed back.
                    DataView dv = new DataView(dsCPClinicPathRun.Tables[3]);
                    dv.RowFilter = "iTime =" + dr["iTime"].ToString();

                    if (dv.Count > 0)
                    {
                        // A positive delay is appended to the caption, so a stage named X whose
                        // first item has iDays 2 becomes X延迟2天. The text is written into the stage
                        // row itself, which the next reflesh replaces with freshly fetched data.
                        if (Common.ToInt(dv[0]["iDays"]) > 0)
                        {
                            dr["cTimeName"] = dr["cTimeName"].ToString() + "延迟" + dv[0]["iDays"].ToString() + "天";
                        }
                    }
                    TabPage tp = new TabPage(dr["cTimeName"].ToString());
                    // The Tag carries the stage's iTime as a string; every row filter, the
                    // editable-stage test and CheckPathStatus read it back from here.
                    tp.Tag = dr["iTime"].ToString();
                    tabControl1.TabPages.Add(tp);
                    //如果等于执行的时间点  就把选项定位到此位置
                    if (iEndTime == Common.ToInt(dr["iTime"]))
                    {
                        tabControl1.SelectedTab = tp;
                        iEditPage = Common.ToInt(dr["iTime"]);
                    }
                }
                // An iEditTime of 0 means no stage has begun: when no tab matched, the first tab
                // is selected and its iTime becomes the editable stage.
                if (iEndTime == 0 && iEditPage == -1)
                {
                    tabControl1.SelectedIndex = 0;
                    // With no stage rows TabPages is empty, so this index throws and the catch
                    // shows the message.
                    iEditPage = Common.ToInt(tabControl1.TabPages[0].Tag);
                }
                // Run once more by hand so the grid, the selection column and the radio buttons
                // follow the final iEditPage, whatever tab events fired while tabs were being
                // added.
                tabControl1_SelectedIndexChanged(null, null);
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
        #endregion
        #region "功能"
        /// <summary>
        /// 全选
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void rb_selectAll_CheckedChanged(object sender, EventArgs e)
        {
            try
            {
                // A stage tab is required because its Tag supplies the iTime for the filter below.
                if (tabControl1.SelectedTab == null || tabControl1.SelectedTab.Tag == null) return;
                if (gridView1.RowCount < 1) return;
                // Only the radio button becoming checked does anything; when it is unchecked, for
                // example by the reset to free select on a tab change, the handler falls through.
                if (rb_selectAll.Checked)
                {
                    int iType = -1;
                    // iType starts as the run type of a row already ticked anywhere in table 3
                    // (the last one found if there are several), so select-all never mixes types
                    // with an earlier pick.
                    foreach (DataRow drOn in dsCPClinicPathRun.Tables[3].Select("sel=1")) iType = Common.ToInt(drOn["iPathRunType"]);
                    // The candidates are the unrun items of the shown stage only.
                    DataRow[] drSel = dsCPClinicPathRun.Tables[3].Select("bRunFlag=0 and iTime=" + tabControl1.SelectedTab.Tag.ToString());
                    foreach (DataRow dr1 in drSel)
                    {
                        int t = Common.ToInt(dr1["iPathRunType"]);
                        // With nothing ticked before, the first candidate fixes the type. For
                        // example, unrun rows of types 1, 1, 2 with no prior selection end with
                        // the two type-1 rows ticked.
                        if (iType == -1)
                        {
                            iType = t;
                        }
                        if (t == iType) dr1["sel"] = 1;
                    }
                    // Accepting right away keeps the sel edits out of the row state, so a later
                    // GetChanges in bt_save_Click does not send rows that were only ticked.
                    dsCPClinicPathRun.Tables[3].AcceptChanges();
                }
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
        /// <summary>
        /// 不全选
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void rb_selectNo_CheckedChanged(object sender, EventArgs e)
        {
            try
            {
                if (gridView1.RowCount < 1) return;
                if (rb_selectNo.Checked)//全不选
                {
                    // Clears sel on every row of table 3 on all stages, not only the tab in view;
                    // the accept again keeps the edit out of what gets saved.
                    foreach (DataRow dr in dsCPClinicPathRun.Tables[3].Rows)
                    {
                        dr["sel"] = 0;
                        dr.EndEdit();
                    }
                    dsCPClinicPathRun.Tables[3].AcceptChanges();
                }
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
        /// <summary>
        /// 执行
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void bt_Run_Click(object sender, EventArgs e)
        {
            try
            {
                if (gridView1.RowCount < 1) return;
                // The selection is read from all of table 3, not from the grid. The click and
                // select-all handlers only tick unrun rows of a single run type.
                DataRow[] dr = dsCPClinicPathRun.Tables[3].Select("sel=1");
                if (dr.Length < 1)
                {
                    MessageBox.Show("请选择要提交的路径医嘱！");
                    return;
                }
                // fmRunStaff is opened for the first row's run type, which stands for all of them
                // because mixed types cannot be ticked together; it supplies the operator id and a
                // date-time.
                临床路径.Dict.fmRunStaff fmRun = new fmRunStaff(Common.ToInt(dr[0]["iPathRunType"]));
                if (fmRun.ShowDialog() != DialogResult.OK) return;
                foreach (DataRow t in dr)
                {
                    // Each row is marked run and unticked, so sel does not stay set on a row that
                    // can no longer be selected.
                    t["sel"] = 0;
                    t["bRunFlag"] = 1;
                    t["iRunOpId"] = fmRun.opid;
                    DateTime runDate = Common.ToDatetime(fmRun.UpDateTime.EditValue);
                    // A plan date later than 1990 keeps its day and takes only the time of day
                    // from the dialog: a plan date of day D and a dialog time of 09:30 give D
                    // 09:30. Otherwise the dialog value is used whole. The round trip through
                    // short date and time strings drops the seconds.
                    if (Common.ToDatetime(t["dPlanDate"]).Year > 1990)
                    {
                        runDate = Common.ToDatetime(Common.ToDatetime(t["dPlanDate"]).ToShortDateString() + " " + Common.ToDatetime(fmRun.UpDateTime.EditValue).ToShortTimeString());
                    }
                    t["dRunDate"] = runDate;
                    t.EndEdit();
                }
                // Saves the changed rows, then lets CheckPathStatus advance the path if the stage
                // is now complete.
                bt_save_Click(null, null);


            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
        /// <summary>
        /// 变异
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void bt_var_Click(object sender, EventArgs e)
        {
            try
            {
                if (gridView1.RowCount < 1) return;
                DataRow[] dr = dsCPClinicPathRun.Tables[3].Select("sel=1");
                if (dr.Length < 1)
                {
                    MessageBox.Show("请选择要提交的路径医嘱！");
                    return;
                }
                bool bHasNextStage = true;
                // fmChangRun is told whether a later stage exists (bHasNextStage). On the last tab
                // there is none for a postponement to move into.
                if (tabControl1.SelectedIndex + 1 == tabControl1.TabPages.Count)
                    bHasNextStage = false;
                // fmChangRun receives the ticked rows themselves. On OK it exposes the chosen
                // reason id, reason text and result code in sArray, plus selenum.
                fmChangRun fm = new fmChangRun(dr, _iClinicPath, bHasNextStage);
                if (fm.ShowDialog() == DialogResult.OK)
                {
                    // Varied rows count as run. They are stamped with Dbs.Data.OPID and the
                    // current time, moved onto the plan date's day as in bt_Run_Click, and carry
                    // the three values from sArray.
                    foreach (DataRow t in dr)
                    {
                        t["sel"] = 0;
                        t["bRunFlag"] = 1;
                        t["iRunOpId"] = QuaroLix.Clients.Dbs.Data.OPID;
                        DateTime runDate = DateTime.Now;
                        if (Common.ToDatetime(t["dPlanDate"]).Year > 1990)
                        {
                            runDate = Common.ToDatetime(Common.ToDatetime(t["dPlanDate"]).ToShortDateString() + " " + DateTime.Now.ToShortTimeString());
                        }
                        t["dRunDate"] = runDate;
                        t["iVariation"] = fm.sArray[0];
                        t["cVariation"] = fm.sArray[1];
                        t["iVariationResult"] = fm.sArray[2];
                        t.EndEdit();
                    }

                    // A selenum of 1 takes the quit branch; any other value saves like a plain
                    // run.
                    if (fm.selenum != 1)
                    {
                        bt_save_Click(null, null);

                    }
                    else
                    {
                        //退出
                        DataTable dtSave = dsCPClinicPathRun.Tables[3].Copy();
                        dtSave.Columns.Remove("sel");
                        dtSave.Columns.Remove("cTimeName");
                        dtSave.Columns.Remove("iInDaysEnd");
                        dtSave.Columns.Remove("iInDaysStart");
                        dtSave.Columns.Remove("iOPDaysEnd");
                        dtSave.Columns.Remove("iOPDaysStart");
                        DataTable dt = dtSave.GetChanges();
                        // With no changed rows the method ends here and no quit is recorded.
                        if (dt == null) return;
                        DataSet ds = new DataSet();
                        ds.Merge(dt);
                        ds.Tables[0].TableName = "CPClinicPathRun";
                        // The rows are keyed on iPathRun before being passed to SaveData.
                        ds.Tables[0].PrimaryKey = new DataColumn[] { ds.Tables[0].Columns["iPathRun"] };
                        QuaroLix.Servers.PathDb pset = new QuaroLix.Servers.PathDb();
                        pset.SaveData(ds);
                        pset.Dispose();
                        // Marks the sent rows as unchanged so a later save does not send them
                        // again.
                        dsCPClinicPathRun.Tables[3].AcceptChanges();

                        // The quit fields go on the header row with status 60; CheckPathStatus
                        // keeps that status when it sees bQuitFlag.
                        dsCPClinicPathRun.Tables[0].Rows[0]["bQuitFlag"] = 1;
                        dsCPClinicPathRun.Tables[0].Rows[0]["dQuitDate"] = DateTime.Now;
                        dsCPClinicPathRun.Tables[0].Rows[0]["iQuitOp"] = QuaroLix.Clients.Dbs.Data.OPID;
                        dsCPClinicPathRun.Tables[0].Rows[0]["iStatus"] = 60;
                        dsCPClinicPathRun.Tables[0].Rows[0].EndEdit();
                        // These display columns are removed from table 0 itself before saveData
                        // picks up the CPPatient changes; the form closes right after, so nothing
                        // later reads them.
                        dsCPClinicPathRun.Tables[0].Columns.Remove("SexName");
                        dsCPClinicPathRun.Tables[0].Columns.Remove("YearsUnit");
                        dsCPClinicPathRun.Tables[0].Columns.Remove("inHosDay");
                        dsCPClinicPathRun.Tables[0].Columns.Remove("cPathName");
                        saveData("路径退出！", true);
                        // Runs before Close, while the tabs and iEditPage still exist. When every
                        // item of the stage is run, it writes iEditTime -100 and status 60.
                        CheckPathStatus();
                        this.Close();
                    }
                }

            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
        #endregion
        /// <summary>
        /// 执行保存
        /// </summary>
        /// <param name="tip"></param>
        /// <param name="showTip"></param>
        /// <returns></returns>
        private bool saveData(string tip, bool showTip)
        {
            try
            {
                // Only changed rows of the CPPatient table are sent, and the tip is shown only
                // when something was sent.
                if (dsCPClinicPathRun.Tables["CPPatient"].GetChanges() != null)//退出记录到CPPatient中
                {
                    DataSet dsPath = new DataSet();
                    // iDiagnoseId is made the key before the changes are copied, so the copy that
                    // GetChanges makes carries the key too.
                    dsCPClinicPathRun.Tables["CPPatient"].PrimaryKey = new DataColumn[] { dsCPClinicPathRun.Tables["CPPatient"].Columns["iDiagnoseId"] };
                    // GetChanges returns a new table that belongs to no DataSet, which is why it
                    // can be added to dsPath directly.
                    dsPath.Tables.Add(dsCPClinicPathRun.Tables["CPPatient"].GetChanges());
                    QuaroLix.Servers.PathDb pset = new QuaroLix.Servers.PathDb();
                    pset.SaveData(dsPath);
                    pset.Dispose();
                    if (showTip)
                        CommonFun.ShowTipInforWithMoveForm(tip);
                }
                // Both accepts run even when nothing was sent, and the method then reports true;
                // only an exception gives false.
                dsCPClinicPathRun.Tables["CPPatient"].AcceptChanges();
                dsCPClinicPathRun.AcceptChanges();
                return true;
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
                return false;
            }
        }
        private void fmPathDoctorRun_KeyDown(object sender, KeyEventArgs e)
        {
            try
            {
                // The designer sets KeyPreview, so Alt+R, Alt+V and Alt+Q reach the form whichever
                // control has focus. They run the same paths as the buttons, including while the
                // shown tab is read-only.
                if (e.Alt)
                {
                    switch (e.KeyCode)
                    {
                        case Keys.R:
                            bt_Run_Click(null, null);
                            break;
                        case Keys.V:
                            bt_var_Click(null, null);
                            break;
                        case Keys.Q:
                            bt_quit_Click(null, null);
                            break;
                        default:
                            break;
                    }
                }
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
        private void bt_quit_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void gridView1_Click(object sender, EventArgs e)
        {
            try
            {
                if (gridView1.RowCount < 1) return;

                // gridColumn9 is only visible on the editable stage, so its visibility doubles as
                // the test for whether rows here may be ticked.
                if (!gridColumn9.Visible) return;//没有执行  可以选择
                DataRow dr = gridView1.GetDataRow(gridView1.FocusedRowHandle);
                // GetDataRow gives null for a group row, and the view is grouped on one column.
                if (dr == null) return;
                // A row that is already run can never be ticked again.
                if (Common.ToBoolean(dr["bRunFlag"])) return;//已经执行  不能选择
                // sel is compared as text, so "0" ticks the row and any other value deselects it.
                if (dr["sel"].ToString() == "0")
                {
                    int iType = -1;
                    int iNewType = Common.ToInt(dr["iPathRunType"]);
                    DataRow[] dr1 = dsCPClinicPathRun.Tables[3].Select("sel=1");
                    // iType becomes the type of the first ticked row; if it differs from the
                    // clicked row's type, the click is ignored. For example, with two type-2 rows
                    // ticked, clicking a type-1 row leaves it unticked, while clicking another
                    // type-2 row ticks it.
                    foreach (DataRow t in dr1)
                    {
                        int iSelType = Common.ToInt(t["iPathRunType"]);
                        if (iType == -1)
                        {
                            iType = iSelType;
                        }
                        if (iType != iNewType)
                            return;
                    }
                    dr["sel"] = 1;
                }
                else
                    dr["sel"] = 0;
                dr.EndEdit();
                // Accepted at once so that ticking never marks the row as changed for the next
                // save.
                dsCPClinicPathRun.Tables[3].AcceptChanges();
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
        /// <summary>
        /// 选择时间轴
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void tabControl1_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                if (tabControl1.SelectedTab == null || tabControl1.SelectedTab.Tag == null) return;
                // Table 3 is required; with fewer tables the grid keeps its previous source.
                if (dsCPClinicPathRun == null || dsCPClinicPathRun.Tables == null || dsCPClinicPathRun.Tables.Count < 4) return;
                DataView dv = new DataView(dsCPClinicPathRun.Tables[3]);
                // The Tag is the stage's iTime, so the grid shows only this stage's items, ordered
                // by iPathType.
                dv.RowFilter = "iTime=" + tabControl1.SelectedTab.Tag.ToString();
                dv.Sort = "iPathType asc";

                // Editing is offered only on the tab whose iTime equals iEditPage, and only while
                // iEndTime is -1 or above. For example, after termination reflesh sets iEndTime to
                // -1000, so even a matching tab stays read-only.
                if (iEditPage != Common.ToInt(tabControl1.SelectedTab.Tag) || iEndTime < -1)
                {
                    gridColumn9.Visible = false;
                    groupBox2.Visible = false;
                }
                else
                {
                    gridColumn9.Visible = true;
                    groupBox2.Visible = true;
                }

                // A new view is made on each tab switch, but the rows stay in table 3, so rows
                // ticked on one stage remain ticked after switching away and back.
                gridControl1.DataSource = dv;
                // The designer groups the view on one column, and this opens every group so the
                // items are visible at once.
                gridView1.ExpandAllGroups();
                DataView dv1 = new DataView(dsCPClinicPathRun.Tables[1]);
                dv1.RowFilter = "iTime=" + tabControl1.SelectedTab.Tag.ToString();
                // The stage row supplies the start day counts shown in the inpatient-day and
                // post-operation-day boxes; a missing stage row leaves those boxes and the radio
                // buttons unchanged.
                if (dv1.Count < 1) return;
                iInHospitol.Text = dv1[0]["iInDaysStart"].ToString();
                iOperationDate.Text = dv1[0]["iOPDaysStart"].ToString();
                // Returns the radio group to free selection, so choosing select-all again on the
                // new stage raises CheckedChanged anew.
                rb_freeSelect.Checked = true;
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
        private void timer1_Tick(object sender, EventArgs e)
        {
            try
            {
                // Disabled on the first tick, so the tip dialog opens at most once per load.
                timer1.Enabled = false;
                DataTable dt = dsCPClinicPathRun.Tables[2];
                if (dt != null && dt.Rows.Count > 0)
                {
                    DataSet ds = new DataSet();
                    // Table 2 is copied into a separate DataSet, so the dialog works on rows
                    // detached from dsCPClinicPathRun.
                    ds.Merge(dt.Copy());
                    临床路径.PathRun.fmShowTip fm = new fmShowTip(ds);
                    fm.ShowDialog();
                }
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }

        private void bt_save_Click(object sender, EventArgs e)
        {
            try
            {
                // Every changed row of table 3 is saved, on every stage, not only the items just
                // run; rows that were only ticked are not among them because each sel change is
                // accepted straight away.
                DataTable dtSave = dsCPClinicPathRun.Tables[3].Copy();
                dtSave.Columns.Remove("sel");
                dtSave.Columns.Remove("cTimeName");
                dtSave.Columns.Remove("iInDaysEnd");
                dtSave.Columns.Remove("iInDaysStart");
                dtSave.Columns.Remove("iOPDaysEnd");
                dtSave.Columns.Remove("iOPDaysStart");
                DataTable dt = dtSave.GetChanges();
                // No changes means no message and no status check, so CheckPathStatus only runs
                // after something was saved.
                if (dt == null) return;
                DataSet ds = new DataSet();
                ds.Merge(dt);
                ds.Tables[0].TableName = "CPClinicPathRun";
                ds.Tables[0].PrimaryKey = new DataColumn[] { ds.Tables[0].Columns["iPathRun"] };
                QuaroLix.Servers.PathDb pset = new QuaroLix.Servers.PathDb();
                pset.SaveData(ds);
                pset.Dispose();
                // Both accepts clear the row states so the same rows are not sent on the next
                // save.
                dsCPClinicPathRun.Tables[3].AcceptChanges();
                dsCPClinicPathRun.AcceptChanges();
                MessageBox.Show("执行成功！");
                // Checked after every successful save. It acts only when the shown tab is the
                // editable stage and none of its items is left unrun.
                CheckPathStatus();
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
        /// <summary>
        /// Once the editable stage has no unrun item, this picks the next iEditTime and iStatus,
        /// carries postponed items into the next stage, writes the header and moves the tab
        /// selection.
        /// </summary>
        private void CheckPathStatus()
        {
            try
            {
                // Only the stage in progress (iEditPage) is checked: a save while another stage is
                // shown leaves the path where it is.
                if (tabControl1.SelectedTab == null || tabControl1.SelectedTab.Tag == null || Common.ToInt(tabControl1.SelectedTab.Tag) != iEditPage) return;
                if (dsCPClinicPathRun == null || dsCPClinicPathRun.Tables == null || dsCPClinicPathRun.Tables.Count < 4) return;
                DataView dv = new DataView(dsCPClinicPathRun.Tables[3]);
                // Any unrun item left on the stage, including a carried-over one, keeps the path
                // where it is.
                dv.RowFilter = "iTime=" + tabControl1.SelectedTab.Tag.ToString() + " and bRunFlag=0";
                if (dv.Count < 1)
                {
                    // One PathDb serves both the item save and the header update, and is disposed
                    // after the update.
                    QuaroLix.Servers.PathDb pset = new QuaroLix.Servers.PathDb();
                    int t = -100;//路径退出
                    int iStatus = 40;
                    // t becomes the next stage's iTime, taken from the next tab's Tag, and the
                    // status stays 40. On the last tab t is -88 and the status is 70. The -100
                    // default, which marks the path as exited, is what a quit gives below.
                    if (tabControl1.SelectedIndex + 1 < tabControl1.TabPages.Count)
                    {
                        t = Common.ToInt(tabControl1.TabPages[tabControl1.SelectedIndex + 1].Tag);

                    }
                    else if (tabControl1.SelectedIndex + 1 == tabControl1.TabPages.Count)
                    {
                        t = -88;//结束
                        iStatus = 70;
                    }
                    // Any terminated item on the stage (result 3) overrides both the next stage
                    // and the end. For example, three items with one terminated give t -99 and
                    // status 80.
                    DataView dv1 = new DataView(dsCPClinicPathRun.Tables[3]);
                    dv1.RowFilter = "iTime=" + tabControl1.SelectedTab.Tag.ToString() + " and iVariationResult=3";
                    if (dv1.Count > 0)
                    {
                        t = -99;//路径终止
                        iStatus = 80;
                    }
                    // A quit, saved just before with status 60, keeps that status, and the path
                    // takes the exit value.
                    if (Common.ToBoolean(dsCPClinicPathRun.Tables[0].Rows[0]["bQuitFlag"]))
                    {
                        t = -100;
                        iStatus = 60;
                    }
                    //对延后的执行点进行加入 1、查询出延后的执行项
                    DataRow[] drArray = dsCPClinicPathRun.Tables[3].Select("iTime=" + tabControl1.SelectedTab.Tag.ToString() + " and iVariationResult=1");
                    // Only a positive t, which is a real next stage, receives copies; the end,
                    // termination and quit codes are all negative, so in those cases postponed
                    // items are not carried.
                    if (drArray.Length > 0 && t > 0)
                    {
                        foreach (DataRow dr1 in drArray)
                        {
                            DataRow dr2 = dsCPClinicPathRun.Tables[3].NewRow();
                            // Each copy gets a fresh iPathRun from IdCenter, so it is saved as a
                            // new row beside the postponed one.
                            dr2["iPathRun"] = QuaroLix.Clients.Commons.IdCenter.GetIdWithTableName("CPClinicPathRun"); ;
                            dr2["sel"] = 0;
                            dr2["iPathAdvice"] = dr1["iPathAdvice"];
                            dr2["iClinicPath"] = dr1["iClinicPath"];
                            // The copy lands on the next stage, unrun, with its plan date one day
                            // after the original's, so a plan date of day D becomes D+1.
                            dr2["iTime"] = t;
                            dr2["cItemName"] = dr1["cItemName"];
                            dr2["cSpellCode"] = dr1["cSpellCode"];
                            dr2["bKeyFlag"] = dr1["bKeyFlag"];
                            dr2["dPlanDate"] = Common.ToDatetime(dr1["dPlanDate"]).AddDays(1);
                            dr2["iPathAdviceItem"] = dr1["iPathAdviceItem"];
                            dr2["iAdviceTypeID"] = dr1["iAdviceTypeID"];
                            dr2["iAddType"] = dr1["iAddType"];
                            dr2["iPathRunType"] = dr1["iPathRunType"];
                            dr2["iPathType"] = dr1["iPathType"];
                            dr2["cRemark"] = dr1["cRemark"];
                            dr2["iVariation"] = dr1["iVariation"];
                            dr2["cVariation"] = dr1["cVariation"];
                            dr2["bRunFlag"] = 0;
                            // Result 4 marks a carried-over item: gridView1_CustomDrawCell draws
                            // it fuchsia while it is unrun, matching the legend label for items
                            // delayed to today.
                            dr2["iVariationResult"] = 4;
                            dr2["iDiagnoseId"] = dr1["iDiagnoseId"];
                            dr2["bTipFlag"] = dr1["bTipFlag"];
                            dr2["cPatientCode"] = dr1["cPatientCode"];
                            dr2["cPatientName"] = dr1["cPatientName"];
                            dr2["dInDate"] = dr1["dInDate"];
                            dr2["dOperatiionDate"] = dr1["dOperatiionDate"];
                            dr2["dOutDate"] = dr1["dOutDate"];
                            dr2["iInDays"] = dr1["iInDays"];
                            dr2["iOPDays"] = dr1["iOPDays"];
                            // The display columns are copied too, so the new row looks like its
                            // source in the grid; they are dropped again before saving.
                            dr2["cTimeName"] = dr1["cTimeName"];
                            dr2["iInDaysEnd"] = dr1["iInDaysEnd"];
                            dr2["iInDaysStart"] = dr1["iInDaysStart"];
                            dr2["iOPDaysEnd"] = dr1["iOPDaysEnd"];
                            dr2["iOPDaysStart"] = dr1["iOPDaysStart"];
                            dr2.EndEdit();
                            // Added rows have the state Added, so GetChanges below picks them up
                            // together with any other pending change.
                            dsCPClinicPathRun.Tables[3].Rows.Add(dr2);
                        }
                        DataTable dtSave = dsCPClinicPathRun.Tables[3].Copy();
                        dtSave.Columns.Remove("sel");
                        dtSave.Columns.Remove("cTimeName");
                        dtSave.Columns.Remove("iInDaysEnd");
                        dtSave.Columns.Remove("iInDaysStart");
                        dtSave.Columns.Remove("iOPDaysEnd");
                        dtSave.Columns.Remove("iOPDaysStart");
                        DataTable dt = dtSave.GetChanges();
                        if (dt == null) return;
                        DataSet ds = new DataSet();
                        ds.Merge(dt);
                        ds.Tables[0].TableName = "CPClinicPathRun";
                        ds.Tables[0].PrimaryKey = new DataColumn[] { ds.Tables[0].Columns["iPathRun"] };

                        pset.SaveData(ds);
                        dsCPClinicPathRun.Tables[3].AcceptChanges();
                        dsCPClinicPathRun.AcceptChanges();
                    }

                    //修改执行点
                    string st = "update CPPatient set iEditTime={0},iStatus={1},dRunOverDate='{2}' where iDiagnoseId={3} ";
                    string sql = string.Format(st, t, iStatus, DateTime.Now, _iDiagnseId);
                    pset.ExecuteSqlCmd(sql);
                    pset.Dispose();
                    // From now on only the tab tagged t is editable; a negative t matches no tab,
                    // so the whole path becomes read-only.
                    iEditPage = t;
                    // Hidden at once because the current tab is no longer the editable one, even
                    // when the selection does not move.
                    gridColumn9.Visible = false;
                    groupBox2.Visible = false;
                    // The selection only moves to the next tab when the status is not 80 or 70.
                    // Moving fires tabControl1_SelectedIndexChanged, which makes the new stage
                    // editable because iEditPage has just been set to t.
                    if (iStatus != 80 && iStatus != 70)//路径结束或终止
                    {
                        tabControl1.SelectedIndex = tabControl1.SelectedIndex + 1;
                    }
                }
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }

        /// <summary>
        /// Uses the same stage-completion logic as CheckPathStatus and is called after a single-row
        /// variation. It differs only in which postponed items it copies forward.
        /// </summary>
        private void CheckPathStatus1()
        {
            try
            {
                if (tabControl1.SelectedTab == null || tabControl1.SelectedTab.Tag == null || Common.ToInt(tabControl1.SelectedTab.Tag) != iEditPage) return;
                if (dsCPClinicPathRun == null || dsCPClinicPathRun.Tables == null || dsCPClinicPathRun.Tables.Count < 4) return;
                DataView dv = new DataView(dsCPClinicPathRun.Tables[3]);
                dv.RowFilter = "iTime=" + tabControl1.SelectedTab.Tag.ToString() + " and bRunFlag=0";
                if (dv.Count < 1)
                {
                    QuaroLix.Servers.PathDb pset = new QuaroLix.Servers.PathDb();
                    int t = -100;//路径退出
                    int iStatus = 40;
                    if (tabControl1.SelectedIndex + 1 < tabControl1.TabPages.Count)
                    {
                        t = Common.ToInt(tabControl1.TabPages[tabControl1.SelectedIndex + 1].Tag);

                    }
                    else if (tabControl1.SelectedIndex + 1 == tabControl1.TabPages.Count)
                    {
                        t = -88;//结束
                        iStatus = 70;
                    }
                    DataView dv1 = new DataView(dsCPClinicPathRun.Tables[3]);
                    dv1.RowFilter = "iTime=" + tabControl1.SelectedTab.Tag.ToString() + " and iVariationResult=3";
                    if (dv1.Count > 0)
                    {
                        t = -99;//路径终止
                        iStatus = 80;
                    }
                    if (Common.ToBoolean(dsCPClinicPathRun.Tables[0].Rows[0]["bQuitFlag"]))
                    {
                        t = -100;
                        iStatus = 60;
                    }
                    //对延后的执行点进行加入 1、查询出延后的执行项
                    var dr = gridView1.GetDataRow(gridView1.FocusedRowHandle);
                    DataRow[] drArray = dsCPClinicPathRun.Tables[3].Select("iTime=" + tabControl1.SelectedTab.Tag.ToString() + " and iVariationResult=1  and iPathRun=" + dr["iPathRun"].ToString());
                    if (drArray.Length > 0 && t > 0)
                    {
                        foreach (DataRow dr1 in drArray)
                        {
                            DataRow dr2 = dsCPClinicPathRun.Tables[3].NewRow();
                            dr2["iPathRun"] = QuaroLix.Clients.Commons.IdCenter.GetIdWithTableName("CPClinicPathRun"); ;
                            dr2["sel"] = 0;
                            dr2["iPathAdvice"] = dr1["iPathAdvice"];
                            dr2["iClinicPath"] = dr1["iClinicPath"];
                            dr2["iTime"] = t;
                            dr2["cItemName"] = dr1["cItemName"];
                            dr2["cSpellCode"] = dr1["cSpellCode"];
                            dr2["bKeyFlag"] = dr1["bKeyFlag"];
                            dr2["dPlanDate"] = Common.ToDatetime(dr1["dPlanDate"]).AddDays(1);
                            dr2["iPathAdviceItem"] = dr1["iPathAdviceItem"];
                            dr2["iAdviceTypeID"] = dr1["iAdviceTypeID"];
                            dr2["iAddType"] = dr1["iAddType"];
                            dr2["iPathRunType"] = dr1["iPathRunType"];
                            dr2["iPathType"] = dr1["iPathType"];
                            dr2["cRemark"] = dr1["cRemark"];
                            dr2["iVariation"] = dr1["iVariation"];
                            dr2["cVariation"] = dr1["cVariation"];
                            dr2["bRunFlag"] = 0;
                            dr2["iVariationResult"] = 4;
                            dr2["iDiagnoseId"] = dr1["iDiagnoseId"];
                            dr2["bTipFlag"] = dr1["bTipFlag"];
                            dr2["cPatientCode"] = dr1["cPatientCode"];
                            dr2["cPatientName"] = dr1["cPatientName"];
                            dr2["dInDate"] = dr1["dInDate"];
                            dr2["dOperatiionDate"] = dr1["dOperatiionDate"];
                            dr2["dOutDate"] = dr1["dOutDate"];
                            dr2["iInDays"] = dr1["iInDays"];
                            dr2["iOPDays"] = dr1["iOPDays"];
                            dr2["cTimeName"] = dr1["cTimeName"];
                            dr2["iInDaysEnd"] = dr1["iInDaysEnd"];
                            dr2["iInDaysStart"] = dr1["iInDaysStart"];
                            dr2["iOPDaysEnd"] = dr1["iOPDaysEnd"];
                            dr2["iOPDaysStart"] = dr1["iOPDaysStart"];
                            dr2.EndEdit();
                            dsCPClinicPathRun.Tables[3].Rows.Add(dr2);
                        }
                        DataTable dtSave = dsCPClinicPathRun.Tables[3].Copy();
                        dtSave.Columns.Remove("sel");
                        dtSave.Columns.Remove("cTimeName");
                        dtSave.Columns.Remove("iInDaysEnd");
                        dtSave.Columns.Remove("iInDaysStart");
                        dtSave.Columns.Remove("iOPDaysEnd");
                        dtSave.Columns.Remove("iOPDaysStart");
                        DataTable dt = dtSave.GetChanges();
                        if (dt == null) return;
                        DataSet ds = new DataSet();
                        ds.Merge(dt);
                        ds.Tables[0].TableName = "CPClinicPathRun";
                        ds.Tables[0].PrimaryKey = new DataColumn[] { ds.Tables[0].Columns["iPathRun"] };

                        pset.SaveData(ds);
                        dsCPClinicPathRun.Tables[3].AcceptChanges();
                        dsCPClinicPathRun.AcceptChanges();
                    }

                    //修改执行点
                    string st = "update CPPatient set iEditTime={0},iStatus={1},dRunOverDate='{2}' where iDiagnoseId={3} ";
                    string sql = string.Format(st, t, iStatus, DateTime.Now, _iDiagnseId);
                    pset.ExecuteSqlCmd(sql);
                    pset.Dispose();
                    // As in CheckPathStatus, the next tab becomes editable through the selection
                    // change below.
                    iEditPage = t;
                    gridColumn9.Visible = false;
                    groupBox2.Visible = false;
                    if (iStatus != 80 && iStatus != 70)//路径结束或终止
                    {
                        tabControl1.SelectedIndex = tabControl1.SelectedIndex + 1;
                    }
                }
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
        /// <summary>
        /// 弹出提示框
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void db_showTip_CheckedChanged(object sender, EventArgs e)
        {
            try
            {
                PathDb pset = new PathDb();
                // Stores the box state as 1 or 0 under cp_ShowTip in pubsystemset, updating the
                // row if it exists and inserting it otherwise. reflesh reads this setting on the
                // next load. The SQL has no user column, so one value applies to everyone.
                string s = string.Format(@"if exists (select * from pubsystemset where csystemcode='cp_ShowTip') 
                                                begin
                                                    update pubsystemset set cValue='{0}' where csystemcode='cp_ShowTip';
                                                end
                                                else
                                                begin
                                                   insert into pubSystemSet (cSystemCode,cName,cValue) values ('cp_ShowTip','临床路径是否弹框提示','{0}');
                                                end", db_showTip.Checked ? 1 : 0);

                pset.ExecuteSqlCmd(s);
                pset.Dispose();
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }

        private void gridView1_CustomDrawCell(object sender, DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs e)
        {
            try
            {
                // Negative handles are group rows, which have no data row to colour.
                if (e.RowHandle < 0) return;
                DataRow dr = gridView1.GetDataRow(e.RowHandle);
                if (dr == null) return;
                // The colours follow the legend in panel13. Unrun rows are blue, or fuchsia when
                // carried over (result 4). Run rows are red when terminated (3), dark violet when
                // postponed (1) and green when ignored (2), and keep the default colour otherwise.
                if (!Common.ToBoolean(dr["bRunFlag"]))//没有执行
                {
                    if (Common.ToInt(dr["iVariationResult"]) != 4)//执行变异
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
                    if (Common.ToInt(dr["iVariationResult"]) == 3)
                    {
                        e.Appearance.ForeColor = Color.Red;
                    }
                    else if (Common.ToInt(dr["iVariationResult"]) == 1)
                    {
                        e.Appearance.ForeColor = Color.DarkViolet;
                    }
                    else if (Common.ToInt(dr["iVariationResult"]) == 2)
                    {
                        e.Appearance.ForeColor = Color.Green;
                    }
                }
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }

        private void 取消执行ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                if (gridView1.RowCount < 1) return;
                DataRow dr = gridView1.GetDataRow(gridView1.FocusedRowHandle);
                if (dr == null) return;
                // A run row can be undone once fmCause collects a reason: the run flag, operator
                // and date are cleared, the reason goes to cCause and the row is saved at once.
                // The stage then has an unrun item again, so CheckPathStatus does not advance it.
                if (Common.ToBoolean(dr["bRunFlag"]))
                {
                    fmCause frm = new fmCause();
                    if (frm.ShowDialog() == DialogResult.OK)
                    {
                        dr["bRunFlag"] = 0;
                        dr["iRunOpId"] = System.DBNull.Value;
                        dr["dRunDate"] = System.DBNull.Value;
                        dr["cCause"] = frm.str;
                        dr.EndEdit();
                        bt_save_Click(null, null);
                    }
                }
                else
                {
                    // For a row that is not run, a key item (bKeyFlag) first needs the user's
                    // confirmation; fmCheckStaff is then opened with 4 and the row's iRunOpId
                    // before the run fields are cleared and saved.
                    if(Common.ToBoolean(dr["bKeyFlag"]))
                    {
                        if(MessageBox.Show("此为关键项是否继续？","提示",MessageBoxButtons.OKCancel)==DialogResult.Cancel)
                            return;
                    }
                    临床路径.Dict.fmCheckStaff frm = new fmCheckStaff(4, Common.ToInt(dr["iRunOpId"]));
                    if (frm.ShowDialog() == DialogResult.OK)
                    {
                        dr["bRunFlag"] = 0;
                        dr["iRunOpId"] = System.DBNull.Value;
                        dr["dRunDate"] = System.DBNull.Value;
                        dr.EndEdit();
                        bt_save_Click(null, null);
                    }
                }
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }

        private void button1_Click(object sender, EventArgs e)
        {
            try
            {
                if (gridView1.RowCount < 1) return;
                // Every row of table 3, across all stages, is a candidate for the shift.
                DataRow[] dr = dsCPClinicPathRun.Tables[3].Select("1=1");
                fmYanChiDay fm = new fmYanChiDay();
                DataRow dr1 = gridView1.GetDataRow(gridView1.FocusedRowHandle);
                if (dr1 == null) return;
                if (fm.ShowDialog() == DialogResult.OK)
                {
                    foreach (DataRow t in dr)
                    {

                        // Rows whose iInDays is below the focused row's are left alone, so the
                        // focused day and all later days move. For example, a focused iInDays of 3
                        // and a shift of 2 push items of days 3, 4 and onward two days later and
                        // add 2 to their iDays.
                        if (Common.ToInt(t["iInDays"]) < Common.ToInt(dr1["iInDays"])) continue;
                        // Items without a plan date are skipped, and a shift of 0 changes nothing.
                        if (t["dPlanDate"] == System.DBNull.Value) continue;
                        if (fm.idays != 0)
                        {
                            t["dPlanDate"] = Common.ToDatetime(t["dPlanDate"]).AddDays(fm.idays);
                            // iDays adds up every shift and feeds the delay text in the stage
                            // captions.
                            t["iDays"] = Common.ToInt(t["iDays"]) + fm.idays;
                        }
                        t.EndEdit();
                    }
                    bt_save_Click(null, null);
                }
                // Reloads everything from the database, even when the dialog was cancelled, so the
                // captions and the header show the new plan dates.
                reflesh();
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }

        private void 整体延后ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // button1 is hidden in the designer, so this menu item is how the whole-delay action
            // is reached.
            button1_Click(null, null);
        }

        private void 变异ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            bt_var_Click(null, null);
        }

        private void 执行ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            bt_Run_Click(null, null);
        }

        private void 退出ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Close();
        }
        /// <summary>
        /// 执行  取消执行
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void 执行取消ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                if (gridView1.RowCount < 1) return;
                DataRow dr = gridView1.GetDataRow(gridView1.FocusedRowHandle);
                if (dr == null) return;
                // Only rows without a run date pass; DBNull prints as an empty string, so rows
                // never run or cleared by cancel-run qualify.
                if (!(dr["dRunDate"].ToString() == ""))//选择此项之后则不出此现象
                {
                    return;
                }
                // The row is looked up again by iPathRun to get the array that fmChangRun expects;
                // this handler varies a single item and ignores the sel ticks.
                DataRow[] drs=dsCPClinicPathRun.Tables[3].Select("iPathRun="+dr["iPathRun"].ToString());                
                if (drs.Length < 1)
                {
                    MessageBox.Show("没有要提交的路径医嘱！");
                    return;
                }
                // As in bt_var_Click, fmChangRun is told whether a later stage exists.
                bool bHasNextStage = true;
                if (tabControl1.SelectedIndex + 1 == tabControl1.TabPages.Count)
                    bHasNextStage = false;
                fmChangRun fm = new fmChangRun(drs, _iClinicPath, bHasNextStage);
                if (fm.ShowDialog() == DialogResult.OK)
                {
                    foreach (DataRow t in drs)
                    {
                        t["sel"] = 0;
                        t["bRunFlag"] = 1;
                        t["iRunOpId"] = QuaroLix.Clients.Dbs.Data.OPID;
                        DateTime runDate = DateTime.Now;
                        if (Common.ToDatetime(t["dPlanDate"]).Year > 1990)
                        {
                            runDate = Common.ToDatetime(Common.ToDatetime(t["dPlanDate"]).ToShortDateString() + " " + DateTime.Now.ToShortTimeString());
                        }
                        t["dRunDate"] = runDate;
                        t["iVariation"] = fm.sArray[0];
                        t["cVariation"] = fm.sArray[1];
                        t["iVariationResult"] = fm.sArray[2];
                        t.EndEdit();
                    }

                    // Apart from working on one row, the normal branch saves inline like
                    // bt_save_Click and then calls CheckPathStatus1, so only this row can be
                    // carried forward if it was postponed.
                    if (fm.selenum != 1)
                    {

                        DataTable dtSave = dsCPClinicPathRun.Tables[3].Copy();
                        dtSave.Columns.Remove("sel");
                        dtSave.Columns.Remove("cTimeName");
                        dtSave.Columns.Remove("iInDaysEnd");
                        dtSave.Columns.Remove("iInDaysStart");
                        dtSave.Columns.Remove("iOPDaysEnd");
                        dtSave.Columns.Remove("iOPDaysStart");
                        DataTable dt = dtSave.GetChanges();
                        if (dt == null) return;
                        DataSet ds = new DataSet();
                        ds.Merge(dt);
                        ds.Tables[0].TableName = "CPClinicPathRun";
                        ds.Tables[0].PrimaryKey = new DataColumn[] { ds.Tables[0].Columns["iPathRun"] };
                        QuaroLix.Servers.PathDb pset = new QuaroLix.Servers.PathDb();
                        pset.SaveData(ds);
                        pset.Dispose();
                        dsCPClinicPathRun.Tables[3].AcceptChanges();
                        dsCPClinicPathRun.AcceptChanges();
                        MessageBox.Show("执行成功！");
                        CheckPathStatus1();
                    }
                    else
                    {
                        //退出
                        DataTable dtSave = dsCPClinicPathRun.Tables[3].Copy();
                        dtSave.Columns.Remove("sel");
                        dtSave.Columns.Remove("cTimeName");
                        dtSave.Columns.Remove("iInDaysEnd");
                        dtSave.Columns.Remove("iInDaysStart");
                        dtSave.Columns.Remove("iOPDaysEnd");
                        dtSave.Columns.Remove("iOPDaysStart");
                        DataTable dt = dtSave.GetChanges();
                        if (dt == null) return;
                        DataSet ds = new DataSet();
                        ds.Merge(dt);
                        ds.Tables[0].TableName = "CPClinicPathRun";
                        ds.Tables[0].PrimaryKey = new DataColumn[] { ds.Tables[0].Columns["iPathRun"] };
                        QuaroLix.Servers.PathDb pset = new QuaroLix.Servers.PathDb();
                        pset.SaveData(ds);
                        pset.Dispose();
                        dsCPClinicPathRun.Tables[3].AcceptChanges();

                        dsCPClinicPathRun.Tables[0].Rows[0]["bQuitFlag"] = 1;
                        dsCPClinicPathRun.Tables[0].Rows[0]["dQuitDate"] = DateTime.Now;
                        dsCPClinicPathRun.Tables[0].Rows[0]["iQuitOp"] = QuaroLix.Clients.Dbs.Data.OPID;
                        dsCPClinicPathRun.Tables[0].Rows[0]["iStatus"] = 60;
                        dsCPClinicPathRun.Tables[0].Rows[0].EndEdit();
                        dsCPClinicPathRun.Tables[0].Columns.Remove("SexName");
                        dsCPClinicPathRun.Tables[0].Columns.Remove("YearsUnit");
                        dsCPClinicPathRun.Tables[0].Columns.Remove("inHosDay");
                        dsCPClinicPathRun.Tables[0].Columns.Remove("cPathName");
                        saveData("路径退出！", true);
                        // With bQuitFlag now set, a complete stage is written with iEditTime -100
                        // and status 60 before the form closes.
                        CheckPathStatus1();
                        this.Close();
                    }
                }

            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
        /// <summary>
        /// 取消后执行
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void 取消后执行ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                var dr = gridView1.GetDataRow(gridView1.FocusedRowHandle);
                if (dr == null) return;
                // Runs the focused row if it has no run date, whatever tab is shown and whether or
                // not the row is ticked.
                if (!(dr["dRunDate"].ToString() == ""))
                {
                    return;
                }
                // The operator and time come from fmRunStaff for this row's run type, with the
                // same plan-date rule as bt_Run_Click.
                临床路径.Dict.fmRunStaff fmRun = new fmRunStaff(Common.ToInt(dr["iPathRunType"]));
                if (fmRun.ShowDialog() != DialogResult.OK) return;
              
                    dr["sel"] = 0;
                    dr["bRunFlag"] = 1;
                    dr["iRunOpId"] = fmRun.opid;
                    DateTime runDate = Common.ToDatetime(fmRun.UpDateTime.EditValue);
                    if (Common.ToDatetime(dr["dPlanDate"]).Year > 1990)
                    {
                        runDate = Common.ToDatetime(Common.ToDatetime(dr["dPlanDate"]).ToShortDateString() + " " +Common.ToDatetime(fmRun.UpDateTime.EditValue).ToShortTimeString());
                    }
                    dr["dRunDate"] = runDate;
                    dr.EndEdit();
                
                // Saving goes through bt_save_Click, so the stage-completion check runs
                // afterwards.
                bt_save_Click(null, null);
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
    }
}
