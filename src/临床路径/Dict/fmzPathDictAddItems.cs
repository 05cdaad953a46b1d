/*
 * Lets a user attach drug detail rows to the advice items of one clinical path and save them. On
 * load, one batched query fills dsPathItems with five tables. The form then builds one tab per
 * time row of the passed-in dataset, and the selected tab's Tag filters the advice items in
 * gridView1, which in turn narrows the candidate lists on the other grids. Focusing an advice row
 * rebinds treeList2 to that row's detail rows. Rows added there take their Parent from the shared
 * gourpid and IsNewgourp state, which button3, button4 and advice-row focus changes steer. Saving
 * sends only changed rows through PathDb and then accepts them locally.
 */
namespace 临床路径.Dict
{
    using DevExpress.XtraEditors.Controls;
    using DevExpress.XtraEditors.Repository;
    using DevExpress.XtraGrid.Views.Base;
    using QuaroLix.Clients.CommonForms;
    using QuaroLix.Clients.Commons;
    using QuaroLix.Clients.Dbs;
    using QuaroLix.Servers;
    using QuaroLix.UI;
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Data;
    using System.Windows.Forms;

    public partial class fmzPathDictAddItems : Form
    {
        private IContainer components = null;
        /// <summary>
        /// When true, the next drug added by button1_Click starts a new group and its own detail id
        /// becomes gourpid. It is set by button3 and by focusing another advice row, and cleared
        /// after each added row and by button4.
        /// </summary>
        private bool IsNewgourp = false;
        /// <summary>
        /// Parent value given to added detail rows. A value of 0 means no group has been started
        /// yet, which also forces a new group on the next add.
        /// </summary>
        private int gourpid = 0;
        /// <summary>
        /// Holds the five named tables loaded by intiData; edits to details and advice items
        /// accumulate here until bt_save_Click sends the changes. intiData replaces it wholesale.
        /// </summary>
        private DataSet dsPathItems = new DataSet();
        private int _iClinicPath;
        /// <summary>
        /// Its first table supplies one tab per row, with cTimeName as the tab text and iTime as
        /// the Tag.
        /// </summary>
        private DataSet _dsPathTime;
        private DataRow _drPath;
        /// <summary>
        /// View over CPPathItemDetails filtered to the focused advice item. It is rebuilt, not
        /// refiltered, each time treeList2 is rebound.
        /// </summary>
        private DataView _dvvs;
        public fmzPathDictAddItems()
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// Constructor used with data: iClinicPath limits the CPDictPathItem query, drPath must
        /// carry cPathName and cICDName, and dsPathTime's first table drives the tabs.
        /// </summary>
        public fmzPathDictAddItems(int iClinicPath, DataSet dsPathTime, DataRow drPath)
        {
            this.InitializeComponent();
            this._iClinicPath = iClinicPath;
            this._dsPathTime = dsPathTime;
            this._drPath = drPath;
        }

        private void bt_quit_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void bt_save_Click(object sender, EventArgs e)
        {
            try
            {
                // EndEdit commits pending cell edits so that GetChanges below sees them; both
                // editable tables are committed.
                foreach (DataRow row in this.dsPathItems.Tables["CPPathItemDetails"].Rows)
                {
                    row.EndEdit();
                }
                foreach (DataRow row in this.dsPathItems.Tables["CPDictPathItem"].Rows)
                {
                    row.EndEdit();
                }
                // GetChanges returns null when no row was added, modified or deleted, and that
                // takes the nothing-to-save branch.
                DataSet dsChanges = this.dsPathItems.GetChanges();
                if (dsChanges == null)
                {
                    MessageBox.Show("数据没有修改，无需保存！");
                }
                else
                {
                    // The changes are merged into a fresh DataSet, and keys are set on its two
                    // tables (iItemDetailId and iPathAdvice) before the copy is handed to
                    // SaveData.
                    DataSet dsParam = new DataSet();
                    dsParam.Merge(dsChanges);
                    dsParam.Tables["CPPathItemDetails"].PrimaryKey = new DataColumn[] { dsParam.Tables["CPPathItemDetails"].Columns["iItemDetailId"] };
                    dsParam.Tables["CPDictPathItem"].PrimaryKey = new DataColumn[] { dsParam.Tables["CPDictPathItem"].Columns["iPathAdvice"] };
                    using (PathDb db = new PathDb())
                        db.SaveData(dsParam);
                    // Reached only if SaveData did not throw. It marks every row unchanged so a
                    // second save does not resend them; on failure the pending changes stay and
                    // can be saved again.
                    this.dsPathItems.AcceptChanges();
                    MessageBox.Show("数据保存成功！");
                }
            }
            catch (Exception exception)
            {
                MessageBox.Show(exception.Message);
            }
        }

        private void button1_Click(object sender, EventArgs e)
        {
            try
            {
                // Each selected row of gridView4 becomes one new CPPathItemDetails row under the
                // advice row focused in gridView1.
                foreach (int rowHandle in this.gridView4.GetSelectedRows())
                {
                    DataRow drAdvice = this.gridView1.GetDataRow(this.gridView1.FocusedRowHandle);
                    // The advice row must already have DrAdviceType set. The focused row does not
                    // change inside the loop, so the check returns before any row is added, and
                    // TabRefresh is skipped too.
                    if (drAdvice["DrAdviceType"].ToString() == "")
                    {
                        MessageBox.Show("请先选择医嘱长期临时");
                        return;
                    }
                    DataRow drDrug = this.gridView4.GetDataRow(rowHandle);
                    DataRow drDetail = this.dsPathItems.Tables["CPPathItemDetails"].NewRow();
                    // The new id comes from IdCenter by table name, so the row's key is fixed
                    // before it is added.
                    drDetail["iItemDetailId"] = IdCenter.GetIdWithTableName("CPPathItemDetails");
                    drDetail["iPathAdvice"] = drAdvice["iPathAdvice"];
                    drDetail["DrAdviceType"] = drAdvice["DrAdviceType"];
                    // No_ClinicItemType and No_ClinicItem get the fixed values 1 and -1 for every
                    // drug row; the drug itself is identified through CorNo_Item.
                    drDetail["No_ClinicItemType"] = 1;
                    drDetail["No_ClinicItem"] = -1;
                    drDetail["CorNo_Item"] = drDrug["idrugdetailid"];
                    drDetail["DrAdviceName"] = drDrug["zm"];
                    drDetail["cDgspecification"] = drDrug["gg"];
                    drDetail["jlxs"] = drDrug["jlxs"];
                    drDetail["DosageUnit"] = drDrug["dw"];
                    drDetail["iDrugTyper"] = drDrug["idgtype"];
                    // Grouping: the first row of a new group uses its own id as Parent, and later
                    // rows reuse it. Example: with IsNewgourp true and two drugs selected that get
                    // ids 501 and 502, gourpid becomes 501 and both rows get Parent 501. A later
                    // add also gets Parent 501 unless button3 or an advice-row change starts a new
                    // group.
                    if ((this.gourpid == 0) || this.IsNewgourp)
                    {
                        this.gourpid = Common.ToInt(drDetail["iItemDetailId"]);
                    }
                    drDetail["Parent"] = this.gourpid;
                    this.IsNewgourp = false;
                    this.dsPathItems.Tables["CPPathItemDetails"].Rows.Add(drDetail);
                    drDetail.EndEdit();
                }
                // Rebinds treeList2 so the new rows show; TabRefresh does not touch IsNewgourp, so
                // the open group continues.
                this.TabRefresh();
            }
            catch (Exception exception)
            {
                MessageBox.Show(exception.Message);
            }
        }

        private void button2_Click(object sender, EventArgs e)
        {
            try
            {
                // A node with child nodes is refused, so a group's head row can be deleted only
                // after the rows under it.
                if (this.treeList2.FocusedNode.Nodes.Count > 0)
                {
                    CommonFun.ShowTipInforWithMoveForm("请先删除子医嘱！");
                }
                else
                {
                    this.treeList2.DeleteNode(this.treeList2.FocusedNode);
                }
            }
            catch (Exception exception)
            {
                MessageBox.Show(exception.Message);
            }
        }

        private void button3_Click(object sender, EventArgs e)
        {
            // Makes the next add in button1_Click open a new group headed by that added row.
            this.IsNewgourp = true;
        }

        private void button4_Click(object sender, EventArgs e)
        {
            // Joins an existing group: the focused tree node's Parent becomes gourpid, so later
            // adds share it. Example: focusing a node whose Parent is 501 makes the next added
            // drugs get Parent 501.
            DataRowView recordObject = this.treeList2.GetDataRecordByNode(this.treeList2.FocusedNode) as DataRowView;
            if (recordObject == null)
            {
                MessageBox.Show("数据行无效！");
            }
            else
            {
                this.gourpid = Common.ToInt(recordObject["Parent"]);
                this.IsNewgourp = false;
            }
        }

        private void fmzPathDictAddItems_KeyDown(object sender, KeyEventArgs e)
        {
            try
            {
                // Alt+Q closes the form and Alt+S saves, by calling the button handlers directly
                // with null arguments, which those handlers don't read.
                if (e.Alt)
                {
                    switch (e.KeyCode)
                    {
                        case Keys.Q:
                            this.bt_quit_Click(null, null);
                            break;

                        case Keys.S:
                            this.bt_save_Click(null, null);
                            break;
                    }
                }
            }
            catch (Exception exception)
            {
                MessageBox.Show(exception.Message);
            }
        }

        private void fmzPathDictAddItems_Load(object sender, EventArgs e)
        {
            this.intiData();
        }

        /// <summary>
        /// This handler and the double-click handlers for gridView2, gridView3 and gvCPPathItemDict
        /// all route to button1_Click, which reads only gridView4's selection.
        /// </summary>
        private void gcCPPathItemDict_DoubleClick(object sender, EventArgs e)
        {
            this.button1_Click(null, null);
        }

        private void gridView1_FocusedRowChanged(object sender, FocusedRowChangedEventArgs e)
        {
            try
            {
                // The RowCount guard and the null check skip rebinding when the grid is empty or
                // the focused handle has no data row, such as a group row.
                if (this.gridView1.RowCount >= 1)
                {
                    DataRow dataRow = this.gridView1.GetDataRow(this.gridView1.FocusedRowHandle);
                    if (dataRow != null)
                    {
                        this._dvvs = new DataView(this.dsPathItems.Tables["CPPathItemDetails"]);
                        this._dvvs.RowFilter = "iPathAdvice=" + dataRow["iPathAdvice"].ToString();
                        this.treeList2.DataSource = this._dvvs;
                        this.treeList2.ExpandAll();
                        // Moving to another advice row resets grouping, so the next add starts a
                        // new group under the newly focused advice.
                        this.IsNewgourp = true;
                    }
                }
            }
            catch (Exception exception)
            {
                MessageBox.Show(exception.Message);
            }
        }

        private void gridView2_DoubleClick(object sender, EventArgs e)
        {
            this.button1_Click(null, null);
        }

        private void gridView3_DoubleClick(object sender, EventArgs e)
        {
            this.button1_Click(null, null);
        }

        private void gvCPPathItemDict_DoubleClick(object sender, EventArgs e)
        {
            this.button1_Click(null, null);
        }

        private void intiData()
        {
            try
            {
                // The five SELECTs run as one batch, and the renames below rely on this exact
                // order. Adding a statement means adding its rename at the matching position.
                string str = "SELECT * FROM CPDictPathItem where iClinicPath=" + this._iClinicPath.ToString();
                string cmdText = (str + ";select * from CPPathItemDict") + ";select * from DictDrug";
                cmdText = (((cmdText + ";SELECT     ClassPrice, Flag, LabNum, GroupNum, Num, TestClassName, Broworder, Spell, Code, ReportFormat, Sample, ClassPrice AS Expr1, OfficeNum, SampleNum, iLabItemId, bValidFlag, EndDate, EndOpId, cPrintName, bDetailFlag ") + " FROM pubDictLabItem") + " WHERE     (EndDate IS NULL)") + ";select * from CPPathItemDetails";
                using (PathDb db = new PathDb())
                    this.dsPathItems = db.ExecuteSelect(cmdText);
                // ExecuteSelect returns the tables by position; they are named here so the rest of
                // the form can refer to them by name.
                this.dsPathItems.Tables[0].TableName = "CPDictPathItem";
                this.dsPathItems.Tables[1].TableName = "CPPathItemDict";
                this.dsPathItems.Tables[2].TableName = "DictDrug";
                this.dsPathItems.Tables[3].TableName = "pubDictLabItem";
                this.dsPathItems.Tables[4].TableName = "CPPathItemDetails";
                this.txtcPathName.Text = this._drPath["cPathName"].ToString();
                this.txtcICDName.Text = this._drPath["cICDName"].ToString();
                // Tabs are built only after dsPathItems is loaded, because intiTabControl
                // immediately fills gridView1 from CPDictPathItem.
                this.intiTabControl();
                // Several lookup editors share one DataView: dvPathRunType, dvPathType and
                // dvAdviceType each back two or three repository items.
                DataView dvPathRunType = Data.GetDataView("CPPathRunType");
                this.repositoryItemLookUpEdit_iPathRunType.DataSource = dvPathRunType;
                this.repositoryItemLookUpEdit_iPathRunType.DisplayMember = "cName";
                this.repositoryItemLookUpEdit_iPathRunType.ValueMember = "iPathRunType";
                this.repositoryItemLookUpEdit_PathRunType.DataSource = dvPathRunType;
                this.repositoryItemLookUpEdit_PathRunType.DisplayMember = "cName";
                this.repositoryItemLookUpEdit_PathRunType.ValueMember = "iPathRunType";
                this.repositoryItemLookUpEdit_PathRunType.Columns.Add(new LookUpColumnInfo("cName"));
                DataView dvPathType = Data.GetDataView("CPPathTypeDict");
                this.repositoryItemLookUpEdit_iPathType.DataSource = dvPathType;
                this.repositoryItemLookUpEdit_iPathType.DisplayMember = "cName";
                this.repositoryItemLookUpEdit_iPathType.ValueMember = "iPathType";
                this.rep_PathType.DataSource = dvPathType;
                this.rep_PathType.DisplayMember = "cName";
                this.rep_PathType.ValueMember = "iPathType";
                this.rep_PathType.NullText = "";
                this.rep_iPathType1.DataSource = dvPathType;
                this.rep_iPathType1.DisplayMember = "cName";
                this.rep_iPathType1.ValueMember = "iPathType";
                this.rep_iPathType1.NullText = "";
                this.rep_iPathType1.Columns.Add(new LookUpColumnInfo("cName"));
                DataView dvAdviceType = Data.GetDataView("pubAdviceType");
                this.repositoryItemLookUpEdit_iAdviceTypeID.DataSource = dvAdviceType;
                this.repositoryItemLookUpEdit_iAdviceTypeID.DisplayMember = "cName";
                this.repositoryItemLookUpEdit_iAdviceTypeID.ValueMember = "iAdviceTypeId";
                this.rep_AdviceType.DataSource = dvAdviceType;
                this.rep_AdviceType.DisplayMember = "cName";
                this.rep_AdviceType.ValueMember = "iAdviceTypeId";
                this.rep_AdviceType.NullText = "";
                this.rep_AdviceType.Columns.Add(new LookUpColumnInfo("cName"));
                this.repositoryItemLookUpEdit_staff.DataSource = Data.GetDataView("DictStaff");
                this.repositoryItemLookUpEdit_staff.DisplayMember = "StaffName";
                this.repositoryItemLookUpEdit_staff.ValueMember = "No_Staff";
                this.repositoryItemLookUpEdit1.DataSource = Data.GetDataView("DictDrugTyper");
                this.repositoryItemLookUpEdit1.DisplayMember = "cName";
                this.repositoryItemLookUpEdit1.ValueMember = "iDgTyper";
                this.repositoryItemLookUpEdit2.DataSource = Data.GetDataView("DictEfficacy");
                this.repositoryItemLookUpEdit2.DisplayMember = "cEfcName";
                this.repositoryItemLookUpEdit2.ValueMember = "cEfcCode";
                this.repositoryItemLookUpEdit3.DataSource = Data.GetDataView("DictDoseRoute");
                this.repositoryItemLookUpEdit3.DisplayMember = "cDrName";
                this.repositoryItemLookUpEdit3.ValueMember = "cDrCode";
                this.repositoryItemLookUpEdit4.DataSource = Data.GetDataView("DictPosionClass");
                this.repositoryItemLookUpEdit4.DisplayMember = "cPosionName";
                this.repositoryItemLookUpEdit4.ValueMember = "cPosionCode";
                this.repositoryItemLookUpEditDrug.DataSource = Data.GetDataView("pubDrug");
                this.repositoryItemLookUpEditDrug.ValueMember = "HisCode";
                this.repositoryItemLookUpEditDrug.DisplayMember = "cName";
                this.repositoryItemLookUpEditDrug.NullText = "";
                this.repositoryItemLookUpEditDept.DataSource = Data.GetDataView("DictDept");
                this.repositoryItemLookUpEditDept.ValueMember = "No_Dept";
                this.repositoryItemLookUpEditDept.DisplayMember = "DeptName";
                this.repositoryItemLookUpEditDept.NullText = "";
                this.repositoryItemLookUpEditSample.DataSource = Data.GetDataView("SampleInfo");
                this.repositoryItemLookUpEditSample.ValueMember = "Num";
                this.repositoryItemLookUpEditSample.DisplayMember = "SampleName";
                this.repositoryItemLookUpEditSample.NullText = "";
                this.repositoryItemLookUpEditGroup.DataSource = Data.GetDataView("WorkGroupInfo");
                this.repositoryItemLookUpEditGroup.ValueMember = "Num";
                this.repositoryItemLookUpEditGroup.DisplayMember = "WorkGroup";
                this.repositoryItemLookUpEditGroup.NullText = "";
                this.repositoryItemLookUpEdit49.DataSource = Data.GetDataView("DictClinicItemType");
                this.repositoryItemLookUpEdit49.ValueMember = "No_ClinicItemType";
                this.repositoryItemLookUpEdit49.DisplayMember = "ClinicItemTypeName";
                this.repositoryItemLookUpEdit49.NullText = "";
                this.repositoryItemLookUpEdit48.DataSource = Data.GetDataView("pubAdviceType");
                this.repositoryItemLookUpEdit48.DisplayMember = "cName";
                this.repositoryItemLookUpEdit48.ValueMember = "iAdviceTypeId";
                this.repositoryItemLookUpEdit48.NullText = "";
                DataView dvMedicineWay = Data.GetDataView("DictMedicineWay");
                dvMedicineWay.Sort = "No_MedicineWay";
                this.repositoryItemLookUpEdit50.DataSource = dvMedicineWay;
                this.repositoryItemLookUpEdit50.ValueMember = "No_MedicineWay";
                this.repositoryItemLookUpEdit50.DisplayMember = "MedicineWayName";
                this.repositoryItemLookUpEdit50.NullText = "";
                this.repositoryItemLookUpEdit51.DataSource = Data.GetDataView("DictFrequency");
                this.repositoryItemLookUpEdit51.ValueMember = "No_Frequency";
                this.repositoryItemLookUpEdit51.DisplayMember = "FrequencyCode";
                this.repositoryItemLookUpEdit51.NullText = "";
                // A local two-row table (No_Type 1 and 2) backs both repositoryItemLookUpEdit6 and
                // repositoryItemLookUpEdit43.
                DataTable table = new DataTable {
                    Columns = { 
                        { "No_Type", typeof(int) },
                        { "TypeName", typeof(string) }
                    }
                };
                DataRow row = table.NewRow();
                row["No_Type"] = 1;
                row["TypeName"] = "长";
                table.Rows.Add(row);
                DataRow row2 = table.NewRow();
                row2["No_Type"] = 2;
                row2["TypeName"] = "临";
                table.Rows.Add(row2);
                this.repositoryItemLookUpEdit6.DataSource = table;
                this.repositoryItemLookUpEdit6.DisplayMember = "TypeName";
                this.repositoryItemLookUpEdit6.ValueMember = "No_Type";
                this.repositoryItemLookUpEdit6.NullText = "";
                this.repositoryItemLookUpEdit43.DataSource = table;
                this.repositoryItemLookUpEdit43.DisplayMember = "TypeName";
                this.repositoryItemLookUpEdit43.ValueMember = "No_Type";
                this.repositoryItemLookUpEdit43.NullText = "";
                // tabPage3 to tabPage5 are removed from tabControl2 once setup is done, so they
                // are not shown.
                this.tabControl2.TabPages.Remove(this.tabPage3);
                this.tabControl2.TabPages.Remove(this.tabPage4);
                this.tabControl2.TabPages.Remove(this.tabPage5);
            }
            catch (Exception exception)
            {
                MessageBox.Show(exception.Message);
            }
        }

        private void intiTabControl()
        {
            try
            {
                // Clearing first keeps repeated calls from duplicating tabs. Each tab stores iTime
                // as a string in Tag, which tabControl1_SelectedIndexChanged puts into a
                // RowFilter.
                this.tabControl1.TabPages.Clear();
                foreach (DataRow row in this._dsPathTime.Tables[0].Rows)
                {
                    TabPage page = new TabPage(row["cTimeName"].ToString()) {
                        Tag = row["iTime"].ToString()
                    };
                    this.tabControl1.TabPages.Add(page);
                }
                this.tabControl1.SelectedIndex = 0;
                // The handler is called explicitly because setting SelectedIndex to 0 may raise no
                // change event when the first tab is already selected, which would leave the grid
                // empty.
                this.tabControl1_SelectedIndexChanged(null, null);
            }
            catch (Exception exception)
            {
                MessageBox.Show(exception.Message);
            }
        }

        private void refreshGridview()
        {
            try
            {
                // The candidate lists leave out items already used at this time. gridView1 must
                // already hold the DataView set by tabControl1_SelectedIndexChanged, because its
                // iPathAdviceItem values are joined into an IN list.
                DataView dvPathItem = new DataView(this.dsPathItems.Tables["CPPathItemDict"]);
                DataView dataSource = this.gridView1.DataSource as DataView;
                string str = "";
                // Example: rows with 5 and 9 build "in (5,9,", the trailing comma is removed and
                // ")" added, giving the filter "iPathItem not in (5,9)". With no rows, no filter
                // is set.
                if (dataSource.Count > 0)
                {
                    str = "in (";
                    foreach (DataRowView view in dataSource)
                    {
                        str = str + view["iPathAdviceItem"].ToString() + ",";
                    }
                    str = str.Remove(str.Length - 1);
                    str = str + ")";
                    dvPathItem.RowFilter = "iPathItem not " + str;
                }
                this.gcCPPathItemDict.DataSource = dvPathItem;
                List<string> fieldList = new List<string> {
                    "cSpellCode",
                    "cItemCode",
                    "cItemName",
                    "cInputCode"
                };
                // Each candidate grid gets its own filter box, which searches that grid's view
                // over the listed columns.
                this.textBoxFilter1.Init(dvPathItem, fieldList);
                DataView dvDictDrug = new DataView(this.dsPathItems.Tables["DictDrug"]);
                if (dataSource.Count > 0)
                {
                    // The same IN list is applied to DictDrug through no_dictdrug and to
                    // pubDictLabItem through num.
                    dvDictDrug.RowFilter = "no_dictdrug not " + str;
                }
                this.gridControl2.DataSource = dvDictDrug;
                fieldList = new List<string> {
                    "cDgName",
                    "cDgGeneralName",
                    "cDgEngName",
                    "cDgCheName",
                    "cDgLatinName",
                    "cDgNameCode",
                    "cDgGeneralCode",
                    "cDgOtherCode1",
                    "cDgOtherCode2",
                    "HisCode"
                };
                this.textBoxFilter3.Init(dvDictDrug, fieldList);
                DataView dvLabItem = new DataView(this.dsPathItems.Tables["pubDictLabItem"]);
                if (dataSource.Count > 0)
                {
                    dvLabItem.RowFilter = "num not " + str;
                }
                this.gridControl3.DataSource = dvLabItem;
                fieldList = new List<string> {
                    "Code",
                    "Spell",
                    "cPrintName"
                };
                this.textBoxFilter4.Init(dvLabItem, fieldList);
                // DrugDict comes from Data.GetDataView rather than dsPathItems, and it gets no
                // exclusion filter.
                DataView dvDrugDict = Data.GetDataView("DrugDict");
                this.gridControl4.DataSource = dvDrugDict;
                fieldList = new List<string> {
                    "ZM",
                    "id_zm",
                    "id_bm",
                    "id_hxm",
                    "id_ywm",
                    "id_ldm",
                    "bm",
                    "id_wb",
                    "idcode"
                };
                this.textBoxFilter2.Init(dvDrugDict, fieldList);
            }
            catch (Exception exception)
            {
                MessageBox.Show(exception.Message);
            }
        }

        private void repositoryItemLookUpEdit50_ButtonClick(object sender, ButtonPressedEventArgs e)
        {
        }

        private void repositoryItemLookUpEdit51_ButtonClick(object sender, ButtonPressedEventArgs e)
        {
        }

        private void tabControl1_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                // The Tag check skips tabs that carry no iTime, since the filter below needs one.
                if ((this.tabControl1.SelectedTab != null) && (this.tabControl1.SelectedTab.Tag != null))
                {
                    // Shows only this time's advice items sorted by iPathType, then refreshes the
                    // candidate grids. That order matters because refreshGridview reads the
                    // DataSource just assigned to gridControl1.
                    DataView dataView = new DataView(this.dsPathItems.Tables["CPDictPathItem"]);
                    dataView.RowFilter = "iTime=" + this.tabControl1.SelectedTab.Tag.ToString();
                    dataView.Sort = "iPathType asc";
                    this.gridControl1.DataSource = dataView;
                    this.gridView1.ExpandAllGroups();
                    this.refreshGridview();
                }
            }
            catch (Exception exception)
            {
                MessageBox.Show(exception.Message);
            }
        }

        /// <summary>
        /// Same rebinding as gridView1_FocusedRowChanged, but it leaves IsNewgourp unchanged so an
        /// open group continues after rows are added.
        /// </summary>
        private void TabRefresh()
        {
            try
            {
                DataRow dataRow = this.gridView1.GetDataRow(this.gridView1.FocusedRowHandle);
                if (dataRow != null)
                {
                    this._dvvs = new DataView(this.dsPathItems.Tables["CPPathItemDetails"]);
                    this._dvvs.RowFilter = "iPathAdvice=" + dataRow["iPathAdvice"].ToString();
                    this.treeList2.DataSource = this._dvvs;
                    this.treeList2.ExpandAll();
                }
            }
            catch (Exception exception)
            {
                MessageBox.Show(exception.Message);
            }
        }

        /// <summary>
        /// Double-clicking a tree node deletes it through button2_Click, subject to the same
        /// child-node check.
        /// </summary>
        private void treeList2_DoubleClick(object sender, EventArgs e)
        {
            this.button2_Click(null, null);
        }
    }
}
