/*
 * Lets a user maintain the clinical path item dictionary while browsing advice item, lab item and
 * book catalogues beside it. Loading runs one batched query into a DataSet, names its five tables
 * by position, binds the path item grid to a filterable view and gives the catalogue grids views
 * that are cached in fields. Lookup editors get code-to-name sources so that grid cells show names
 * for stored keys. The DataSet and the cached views are the shared state: a reload replaces the
 * DataSet and clears the views so they are rebuilt over the new tables, while New and Delete
 * change rows only in that DataSet.
 */
using System;
using System.Collections.Generic;
using System.Data;
using QuaroLix.Clients.Commons;
using QuaroLix.Clients.Dbs;
using QuaroLix.Servers;
using System.Windows.Forms;
using QuaroLix.UI;
namespace 临床路径.Dict
{
    public partial class fmPathItemVSAdviceItem : Form
    {
        /// <summary>
        /// Holds every table the form edits or shows. intiData swaps in a new DataSet on each load,
        /// so any view built over an earlier DataSet no longer reflects what the grids should edit.
        /// </summary>
        DataSet ds = new DataSet();
        DataView _dvvs;
        DataView _dvvs1;
        DataView _dvvs2;
        /// <summary>
        /// Views over the catalogue tables of ds, each shared by one grid and its text filter. A
        /// null value tells refreshGridview to build a fresh view over the current ds.
        /// </summary>
        DataView _dvPub;
        DataView _dvLab;
        DataView _dvBook;
        bool bAutoSave = false;
        /// <summary>
        /// Container the designer uses for components that are disposed along with the form.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private Panel panel1;
        private DevExpress.XtraEditors.SimpleButton btnExit;
        private DevExpress.XtraEditors.SimpleButton btnDelete;
        private DevExpress.XtraEditors.SimpleButton btnSave;
        private DevExpress.XtraEditors.SimpleButton btnNew;
        private DevExpress.XtraEditors.SimpleButton btnFlush;
        private TextBoxFilter textBoxFilter1;
        private Label label1;
        private TableLayoutPanel tableLayoutPanel1;
        private DevExpress.XtraEditors.GroupControl groupControl2;
        private TextBoxFilter textBoxFilter2;
        private Label label2;
        private Panel panel4;
        private TabControl tabControl2;
        private TabPage tabPage3;
        private TableLayoutPanel tableLayoutPanel2;
        private TabPage tabPage4;
        private TabPage tabPage5;
        private DevExpress.XtraGrid.GridControl gridControl3;
        public DevExpress.XtraGrid.Views.Grid.GridView gridView3;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn9;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn10;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEditLab;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn29;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit_Flag;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn30;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEditGroup;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn31;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn32;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn33;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn44;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEditSample;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn45;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEditDept;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn46;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn47;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit5;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumnEndDate;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn48;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit5;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn49;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn50;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit6;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn51;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEditiColor;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn52;
        private Panel panel5;
        private Button button1;
        private DevExpress.XtraGrid.GridControl gcCPPathItemDict;
        private DevExpress.XtraGrid.Views.Grid.GridView gvCPPathItemDict;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn13;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn14;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn15;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit_iAdviceTypeID;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn16;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit_No_Dept;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn17;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn18;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn19;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn20;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn21;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit3;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn22;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn23;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn24;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn25;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit_iPathType;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn26;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit_iPathRunType;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn27;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit4;
        private DevExpress.XtraGrid.GridControl gcPubAdviceItem;
        private DevExpress.XtraGrid.Views.Grid.GridView gvPubAdviceItem;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn1;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn2;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit_AdviceTypeID;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn3;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn4;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn5;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn6;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn7;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn8;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit1;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn11;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn12;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn28;
        private DevExpress.XtraGrid.GridControl gridControl1;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView1;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn43;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit6;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit7;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit2;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit8;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit9;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit7;
        private Button button2;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit10;
        private TableLayoutPanel tableLayoutPanel3;
        private Panel panel6;
        private DevExpress.XtraEditors.GroupControl groupControl1;
        private Label label3;
        private TextBoxFilter textBoxFilter4;
        private DevExpress.XtraGrid.GridControl gridControl4;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView4;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn42;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit11;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit12;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit13;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit14;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit15;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit8;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit9;
        private Panel panel7;
        private Button button4;
        private Button button3;
        private TableLayoutPanel tableLayoutPanel5;
        private DevExpress.XtraGrid.GridControl gridControl6;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView6;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn63;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit24;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit25;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit26;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit27;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit28;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit14;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit15;
        private Panel panel9;
        private DevExpress.XtraEditors.GroupControl groupControl4;
        private DevExpress.XtraGrid.GridControl gridControl7;
        public DevExpress.XtraGrid.Views.Grid.GridView gridView7;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn64;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit29;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit30;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit31;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit32;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit33;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit16;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit34;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit17;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit35;
        private Label label5;
        private TextBoxFilter textBoxFilter5;
        private Panel panel10;
        private Button button7;
        private Button button8;
        private TableLayoutPanel tableLayoutPanel4;
        private DevExpress.XtraGrid.GridControl gridControl2;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView2;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn34;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit1;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit2;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit3;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit4;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit16;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit10;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit11;
        private Panel panel3;
        private DevExpress.XtraEditors.GroupControl groupControl3;
        private DevExpress.XtraGrid.GridControl gridControl5;
        public DevExpress.XtraGrid.Views.Grid.GridView gridView5;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn35;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn36;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit17;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn37;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit18;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn38;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit19;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn39;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn40;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn41;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn53;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit20;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn54;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit21;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn55;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn56;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit12;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn57;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn58;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit22;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn59;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn60;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit13;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn61;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit23;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumn62;
        private Label label4;
        private TextBoxFilter textBoxFilter3;
        private Panel panel8;
        private Button button5;
        private Button button6;
        private TableLayoutPanel tableLayoutPanel6;
        private Button button13;
        private Button button12;
        private Button button11;
        private Button button10;
        private Button button9;
        private CheckBox checkBox1;

        public fmPathItemVSAdviceItem()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Loading and the refresh button both go through intiData, so the first show and a refresh
        /// leave the form in the same state.
        /// </summary>
        private void fmPathItemVSAdviceItem_Load(object sender, EventArgs e)
        {
            intiData();
        }
        /// <summary>
        /// Rebuilds the form's data and bindings from the database. If the query itself throws, ds
        /// is never reassigned and the grids keep showing the previous tables.
        /// </summary>
        private void intiData()
        {
            try
            {
                // The five statements run as one batch and come back as result sets in this order.
                // The renaming below depends on that order, so adding or moving a statement means
                // changing the indexes as well.
                string sql = "SELECT * FROM CPPathItemDict;";
                sql += " SELECT * FROM pubAdviceItem;";
                sql += " SELECT * FROM CPPathItemVSAdviceItem;";
                sql += " SELECT * FROM pubDictLabItem;";
                sql += " SELECT * FROM HRDictBook";

                // The connection object is disposed as soon as the batch returns, and everything
                // after this works on the in-memory DataSet.
                using (PathDb pathDb = new PathDb())
                    ds = pathDb.ExecuteSelect(sql);
                // Tables are named here by position, so the third SELECT becomes Tables[2] and is
                // named CPPathItemVSAdviceItem. Every later lookup uses these names. Fewer than
                // five result sets makes an index throw, which the catch reports.
                ds.Tables[0].TableName = "CPPathItemDict";
                ds.Tables[1].TableName = "pubAdviceItem";
                ds.Tables[2].TableName = "CPPathItemVSAdviceItem";
                ds.Tables[3].TableName = "pubDictLabItem";
                ds.Tables[4].TableName = "HRDictBook";

                // From here on the form works only on the DataSet it already holds. The catalogue
                // views are made anew over its tables, by the first hiding filter or by
                // refreshGridview.
                _dvPub = _dvLab = _dvBook = null;

                // textBoxFilter1 is given this same view, so the path item grid shows whatever
                // that filter leaves of the table. Rows added to or deleted from the table still
                // show up through the view.
                DataView dv = new DataView(ds.Tables["CPPathItemDict"]);
                gcCPPathItemDict.DataSource = dv;
                List<string> li = new List<string>();
                li.Add("cSpellCode");
                li.Add("cItemCode");
                li.Add("cItemName");
                li.Add("cInputCode");
                textBoxFilter1.Init(dv, li);
                // Runs only after the tables are renamed and the three cached views are cleared,
                // because it finds the catalogue tables by name and builds views only where a
                // field is null.
                refreshGridview(-1, true);
                // Each lookup editor stores its ValueMember column in the cell and shows the
                // matching DisplayMember column as the cell's text.
                DataView dvPathRunType = Data.GetDataView("CPPathRunType", true);
                this.repositoryItemLookUpEdit_iPathRunType.DataSource = dvPathRunType;
                this.repositoryItemLookUpEdit_iPathRunType.DisplayMember = "cName";
                this.repositoryItemLookUpEdit_iPathRunType.ValueMember = "iPathRunType";
                DataView dvPathType = Data.GetDataView("CPPathTypeDict");
                this.repositoryItemLookUpEdit_iPathType.DataSource = dvPathType;
                this.repositoryItemLookUpEdit_iPathType.DisplayMember = "cName";
                this.repositoryItemLookUpEdit_iPathType.ValueMember = "iPathType";
                // The same view object feeds both advice type lookups, so any filter or sort
                // placed on this view changes both of them.
                DataView dvAdviceTypeID = Data.GetDataView("pubAdviceType");
                this.repositoryItemLookUpEdit_iAdviceTypeID.DataSource = dvAdviceTypeID;
                this.repositoryItemLookUpEdit_iAdviceTypeID.DisplayMember = "cName";
                this.repositoryItemLookUpEdit_iAdviceTypeID.ValueMember = "iAdviceTypeId";
                this.repositoryItemLookUpEdit_AdviceTypeID.DataSource = dvAdviceTypeID;
                this.repositoryItemLookUpEdit_AdviceTypeID.DisplayMember = "cName";
                this.repositoryItemLookUpEdit_AdviceTypeID.ValueMember = "iAdviceTypeId";
                // Setting NullText to empty makes rows with no value show a blank cell instead of
                // the editor's default null text. The editors below do the same.
                this.repositoryItemLookUpEdit_AdviceTypeID.NullText = "";
                DataView dvDept = Data.GetDataView("DictDept");
                this.repositoryItemLookUpEdit_No_Dept.DataSource = dvDept;
                this.repositoryItemLookUpEdit_No_Dept.DisplayMember = "DeptName";
                this.repositoryItemLookUpEdit_No_Dept.ValueMember = "No_Dept";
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


                DataView dvDept2 = Data.GetDataView("DictDept");
                this.repositoryItemLookUpEditDept.DataSource = dvDept2;
                this.repositoryItemLookUpEditDept.ValueMember = "No_Dept";
                this.repositoryItemLookUpEditDept.DisplayMember = "DeptName";
                this.repositoryItemLookUpEditDept.NullText = "";


                DataView dvSample = Data.GetDataView("SampleInfo");
                this.repositoryItemLookUpEditSample.DataSource = dvSample;
                this.repositoryItemLookUpEditSample.ValueMember = "Num";
                this.repositoryItemLookUpEditSample.DisplayMember = "SampleName";
                this.repositoryItemLookUpEditSample.NullText = "";


                DataView dvWorkGroupInfo = Data.GetDataView("WorkGroupInfo");
                this.repositoryItemLookUpEditGroup.DataSource = dvWorkGroupInfo;
                this.repositoryItemLookUpEditGroup.ValueMember = "Num";
                this.repositoryItemLookUpEditGroup.DisplayMember = "WorkGroup";
                this.repositoryItemLookUpEditGroup.NullText = "";


                DataView dvpubAdviceItem = Data.GetDataView("pubAdviceItem");
                this.repositoryItemLookUpEdit10.DataSource = dvpubAdviceItem;
                this.repositoryItemLookUpEdit10.ValueMember = "iAdviceItemId";
                this.repositoryItemLookUpEdit10.DisplayMember = "cName";
                this.repositoryItemLookUpEdit10.NullText = "";

                DataView dvpubDictLabItem = Data.GetDataView("pubDictLabItem");
                this.repositoryItemLookUpEdit11.DataSource = dvpubDictLabItem;
                this.repositoryItemLookUpEdit11.ValueMember = "Num";
                this.repositoryItemLookUpEdit11.DisplayMember = "TestClassName";
                this.repositoryItemLookUpEdit11.NullText = "";

                // This view is built over the HRDictBook table of ds but is a separate object from
                // _dvBook. Any filter set on _dvBook through textBoxFilter5 therefore does not
                // apply here, and every book stays available to this lookup.
                DataView dvDictBook = new DataView(ds.Tables["HRDictBook"]);
                this.repositoryItemLookUpEdit24.DataSource = dvDictBook;
                this.repositoryItemLookUpEdit24.ValueMember = "iBookId";
                this.repositoryItemLookUpEdit24.DisplayMember = "cName";
                this.repositoryItemLookUpEdit24.NullText = "";

                DataTable dtAdviceType = dvAdviceTypeID.ToTable();
                DataRow rw = dtAdviceType.NewRow();
                rw["iAdviceTypeId"] = -1;
                rw["cName"] = "全部";
                dtAdviceType.Rows.Add(rw);
                DataView dvA = new DataView(dtAdviceType);
                dvA.Sort = "iAdviceTypeId asc";
                // Runs the check box handler directly, with a null sender and null arguments, as
                // the last step, once every grid and lookup source above is in place.
                checkBox1_CheckedChanged(null, null);
            }
            catch (Exception err)
            {
                // Only the message text is shown. The steps after the failing one are skipped, so
                // some grids or lookups may keep their earlier sources.
                MessageBox.Show(err.Message);
            }
        }
        /// <summary>
        /// Binds the three catalogue grids and their text filters to the cached views, creating a
        /// view only where the field is null. It is called after a load, when the views have been
        /// cleared, and after a delete, when the existing views are reused.
        /// </summary>
        private void refreshGridview(int itypeid, bool use)
        {
            try
            {
                // Each view is created only on the first call after a load. Later calls reuse the
                // same view object, keeping its filter and sort.
                if (_dvPub == null)
                {
                    _dvPub = new DataView(ds.Tables["pubAdviceItem"]);
                }
                if (_dvLab == null)
                {
                    _dvLab = new DataView(ds.Tables["pubDictLabItem"]);
                }
                if (_dvBook == null)
                {
                    _dvBook = new DataView(ds.Tables["HRDictBook"]);
                }

                // Reassigning DataSource on every call is what moves the grids onto the new views
                // after a reload. On later calls the same view is simply assigned again.
                gcPubAdviceItem.DataSource = _dvPub;
                gridControl3.DataSource = _dvLab;
                gridControl7.DataSource = _dvBook;

                // Each filter is initialised with the same view object that its grid shows. Advice
                // items match on four columns, books on two and lab items on Spell alone.
                List<string> li_Pub = new List<string>();
                li_Pub.Add("cSpellCode");
                li_Pub.Add("cItemCode");
                li_Pub.Add("cName");
                li_Pub.Add("cInputCode");
                textBoxFilter2.Init(_dvPub, li_Pub);

                List<string> li_Book = new List<string>();
                li_Book.Add("cSpellCode");
                li_Book.Add("cInputCode");
                textBoxFilter5.Init(_dvBook, li_Book);

                List<string> li = new List<string>();
                li.Add("Spell");
                textBoxFilter4.Init(_dvLab, li);
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }

        /// <summary>
        /// Adds a path item row with default values to ds, in memory only. Rows.Add leaves the row
        /// in the Added state, and nothing in this method writes it to the database.
        /// </summary>
        private void btnNew_Click(object sender, EventArgs e)
        {
            try
            {
                DataRow rw = ds.Tables["CPPathItemDict"].NewRow();
                // The key comes from IdCenter for this table name and is also copied into
                // cItemCode as text. For example, a new item with id 1052 gets the code "1052"
                // until the user edits it.
                rw["iPathItem"] = IdCenter.GetIdWithTableName("CPPathItemDict");
                // No advice type is set yet, so the column holds DBNull rather than a number. Run
                // type and path type both start at 1, and the department comes from
                // Data.CurrentDeptId.
                rw["iAdviceTypeID"] = DBNull.Value;
                rw["iPathRunType"] = 1;
                rw["iPathType"] = 1;
                rw["No_Dept"] = Data.CurrentDeptId;
                rw["cItemCode"] = rw["iPathItem"].ToString();
                // bValidFlag starts at 1 and bKeyFlag at 0, and the creation time and operator id
                // are stamped on the row here.
                rw["bValidFlag"] = 1;
                rw["bKeyFlag"] = 0;
                rw["dCreateDate"] = DateTime.Now;
                rw["iCreateOpId"] = Data.OPID;
                ds.Tables["CPPathItemDict"].Rows.Add(rw);
                // MoveLast focuses the grid's last row, which is where the added row lands when
                // the view has no sort.
                gvCPPathItemDict.MoveLast();
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }

        /// <summary>
        /// Reloads everything from the database. Because ds is replaced, any unsaved additions,
        /// edits and deletions in the old DataSet drop out of the form.
        /// </summary>
        private void btnFlush_Click(object sender, EventArgs e)
        {
            intiData();
        }

        /// <summary>
        /// Removes the focused path item row from ds only, and makes no database call.
        /// </summary>
        private void btnDelete_Click(object sender, EventArgs e)
        {
            try
            {
                // An empty grid has no row to delete, so the method returns early.
                if (gvCPPathItemDict.RowCount < 1) return;
                // GetDataRow returns null when the focused handle is not a data row, for example
                // when no row is focused or a group row is, hence the null check below.
                DataRow rw = gvCPPathItemDict.GetDataRow(gvCPPathItemDict.FocusedRowHandle);
                if (rw == null) return;
                // For a row loaded from the database, Delete keeps it in the table marked Deleted
                // so it can still be written as a delete. For a row added since the load, Delete
                // removes it from the table outright.
                rw.Delete();
                rw.EndEdit();
                // The catalogue views already exist at this point, so this call only rebinds the
                // grids and filters to the same views.
                refreshGridview(0, false);
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }
    }
}
