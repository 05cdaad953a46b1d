/*
 * Keeps the links from clinical path items to advice items, lab items and book entries in one
 * shared DataSet `ds`, and saves the edits through `PathDb`. Focusing a path item rebinds three
 * link grids to views of `CPPathItemVSAdviceItem` for that item. The add buttons copy the selected
 * source rows into new link rows, and the delete buttons remove the focused link. After each
 * change, `gridFilter`, `gridFilter1` or `gridFilter2` rebuilds a "not in" filter so that source
 * rows already linked are hidden. Double-clicks pair each add or delete with an immediate save,
 * and raise `bAutoSave` for that save so no success tip is shown.
 */
using System;
using System.Data;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;
using QuaroLix.Clients;
using QuaroLix.Servers;


namespace 临床路径.Dict
{
    /// <summary>
    /// 临床路径项目与医嘱项目对应关系
    /// </summary>
    public partial class fmPathItemVSAdviceItem : Form
    {

        /// <summary>
        /// Writes every pending row change of `ds` to the database in one `SaveData` call.
        /// </summary>
        private void btnSave_Click(object sender, EventArgs e)
        {
            try
            {
                // Ends any open row edits first, so values still being edited count as changes and
                // `GetChanges` picks them up.
                foreach (DataRow dr in ds.Tables["CPPathItemDict"].Rows)
                {
                    dr.EndEdit();
                }
                foreach (DataRow dr in ds.Tables["CPPathItemVSAdviceItem"].Rows)
                {
                    dr.EndEdit();
                }
                DataSet changedDataSet = ds.GetChanges();
                if (changedDataSet == null)
                {
                    MessageBox.Show("数据没有修改，无需保存！"); return;
                }
                // The copy is renamed and keyed by table position. Index 0 must be the path item
                // table and index 2 the link table, in the same order as in `ds`.
                DataSet SaveDataSet = new DataSet();
                SaveDataSet.Merge(changedDataSet);
                SaveDataSet.Tables[0].TableName = "CPPathItemDict";
                SaveDataSet.Tables["CPPathItemDict"].PrimaryKey = new[] { SaveDataSet.Tables["CPPathItemDict"].Columns["iPathItem"] };
                SaveDataSet.Tables[2].TableName = "CPPathItemVSAdviceItem";
                SaveDataSet.Tables["CPPathItemVSAdviceItem"].PrimaryKey = new[] { SaveDataSet.Tables["CPPathItemVSAdviceItem"].Columns["iPathAdviceId"] };

                using (PathDb pathClass = new PathDb())
                    pathClass.SaveData(SaveDataSet);

                // Runs only after `SaveData` returns. If the save throws, the rows stay Added,
                // Modified or Deleted, and the next save sends them again.
                ds.AcceptChanges();
                // `bAutoSave` is true only while a double-click handler calls this method, so
                // those silent saves show no tip.
                if (!bAutoSave)
                {
                    QuaroLix.Clients.CommonForms.CommonFun.ShowTipInforWithMoveForm("数据保存成功！");
                }
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.Message);
            }
        }


        private void btnExit_Click(object sender, EventArgs e)
        {
            try
            {
                Close();
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.Message);
            }
        }

        /// <summary>
        /// Handles Alt shortcuts by calling the button handlers with null arguments. Alt+O and
        /// Alt+P are caught but do nothing.
        /// </summary>
        private void fmPathItemVSAdviceItem_KeyDown(object sender, KeyEventArgs e)
        {
            try
            {
                if (e.Alt)
                {
                    switch (e.KeyCode)
                    {
                        case Keys.N:
                            btnNew_Click(null, null);
                            break;
                        case Keys.R:
                            btnFlush_Click(null, null);
                            break;
                        case Keys.D:
                            btnDelete_Click(null, null);
                            break;
                        case Keys.S:
                            btnSave_Click(null, null);
                            break;
                        case Keys.Q:
                            btnExit_Click(null, null);
                            break;
                        case Keys.O:
                            break;
                        case Keys.P:
                            break;
                    }
                }
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.Message);
            }
        }

        /// <summary>
        /// Lets the user pick a department in `fmDeptCheck`. On OK, the chosen `_DeptId` is written
        /// into `No_Dept` of the focused path item row. Cancel leaves the row unchanged.
        /// </summary>
        private void btn_InDept_ButtonClick(object sender, DevExpress.XtraEditors.Controls.ButtonPressedEventArgs e)
        {
            try
            {
                if (gvCPPathItemDict.RowCount < 1) return;
                DataRow dr = this.gvCPPathItemDict.GetDataRow(gvCPPathItemDict.FocusedRowHandle);
                if (dr == null) return;

                using (fmDeptCheck fmDept = new fmDeptCheck())
                {
                    if (fmDept.ShowDialog() == DialogResult.OK)
                    {
                        dr["No_Dept"] = fmDept._DeptId;
                        dr.EndEdit();
                    }
                }
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.Message);
            }
        }


        /// <summary>
        /// Creates a new path item row from the focused row of the advice item grid, not from the
        /// row that was clicked.
        /// </summary>
        private void gvCPPathItemDict_DoubleClick(object sender, EventArgs e)
        {
            try
            {
                if (gvPubAdviceItem.RowCount < 1) return;
                DataRow drSource = this.gvPubAdviceItem.GetDataRow(gvPubAdviceItem.FocusedRowHandle);
                if (drSource == null) return;

                DataRow dr = ds.Tables["CPPathItemDict"].NewRow();
                dr["iPathItem"] = QuaroLix.Clients.Commons.IdCenter.GetIdWithTableName("CPPathItemDict");
                dr["iAdviceItemId"] = drSource["iAdviceItemId"];
                dr["iAdviceTypeID"] = drSource["iAdviceTypeID"];
                // Fixed type codes for every path item created this way.
                dr["iPathRunType"] = 1;
                dr["iPathType"] = 2;
                dr["No_Dept"] = QuaroLix.Clients.Dbs.Data.CurrentDeptId;
                dr["cItemCode"] = drSource["cItemCode"];
                dr["cItemName"] = drSource["cName"];
                dr["cInputCode"] = drSource["cInputCode"];
                string sSpellCode = QuaroLix.Clients.Commons.Common.ToChineseSpell(drSource["cName"].ToString());
                // The spell code is cut to its first 10 characters. For example, a 14-character
                // result keeps characters 1–10.
                if (sSpellCode.Length > 10) sSpellCode = sSpellCode.Substring(0, 10);
                dr["cSpellCode"] = sSpellCode;
                dr["bValidFlag"] = 1;
                dr["bKeyFlag"] = 0;
                dr["dCreateDate"] = DateTime.Now;
                dr["iCreateOpId"] = QuaroLix.Clients.Dbs.Data.OPID;
                dr["iDrugDetailId"] = drSource["iDrugDetailId"];
                // The row is added unsaved. It reaches the database only through a later
                // `btnSave_Click`.
                ds.Tables["CPPathItemDict"].Rows.Add(dr);
                gvCPPathItemDict.MoveLast();
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.Message);
            }
        }

        /// <summary>
        /// Rebinds the three link grids to the links of the newly focused path item, one view per
        /// link kind. The kind is chosen by which link column is non-null.
        /// </summary>
        private void gvCPPathItemDict_FocusedRowChanged_1(object sender, FocusedRowChangedEventArgs e)
        {
            if (gvCPPathItemDict.RowCount < 1) return;
            DataRow dr = this.gvCPPathItemDict.GetDataRow(gvCPPathItemDict.FocusedRowHandle);
            if (dr == null) return;
            // Each view is a new object assigned to the grid. `_dvvs` is later overwritten by the
            // filter methods, but the grid keeps the view it was given here.
            _dvvs = new DataView(ds.Tables["CPPathItemVSAdviceItem"]);
            _dvvs.RowFilter = "iPathItem=" + dr["iPathItem"] + "and iAdviceItemId is not null ";
            gridControl1.DataSource = _dvvs;
            _dvvs1 = new DataView(ds.Tables["CPPathItemVSAdviceItem"]);
            _dvvs1.RowFilter = "iPathItem=" + dr["iPathItem"] + "and iLabItem is not null ";
            gridControl4.DataSource = _dvvs1;
            _dvvs2 = new DataView(ds.Tables["CPPathItemVSAdviceItem"]);
            _dvvs2.RowFilter = "iPathItem=" + dr["iPathItem"] + "and iBookId is not null ";
            gridControl6.DataSource = _dvvs2;
            // Refreshes the hiding filter of all three tabs, so a tab shown later hides this step's
            // links too.
            gridFilter1();
            gridFilter();
            gridFilter2();
        }

        /// <summary>
        /// Adds one advice link for each row selected in the advice item grid, all pointing at the
        /// focused path item. Each link gets its own id from `IdCenter`.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            try
            {
                if (this.gvCPPathItemDict.FocusedRowHandle < 0)
                {
                    MessageBox.Show("请指定路径可执行项目", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return;
                }

                Int32[] S_index = this.gvPubAdviceItem.GetSelectedRows();
                for (int i = 0; i < S_index.Length; i++)
                {
                    DataRow dr = this.gvCPPathItemDict.GetDataRow(this.gvCPPathItemDict.FocusedRowHandle);
                    DataRow drSource = this.gvPubAdviceItem.GetDataRow(S_index[i]);

                    DataRow dl = ds.Tables["CPPathItemVSAdviceItem"].NewRow();
                    dl["iPathAdviceId"] = QuaroLix.Clients.Commons.IdCenter.GetIdWithTableName("CPPathItemVSAdviceItem");
                    dl["iPathItem"] = dr["iPathItem"];
                    dl["iAdviceItemId"] = drSource["iAdviceItemId"];
                    ds.Tables["CPPathItemVSAdviceItem"].Rows.Add(dl);
                    dl.EndEdit();
                }
                // Hides the advice items just linked from the advice item list.
                gridFilter();

            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.Message);
            }
        }
        /// <summary>
        /// Narrows `_dvPub` to the advice items not yet linked to the path item of the focused row
        /// in `gridView1`.
        /// </summary>
        void gridFilter()
        {
            try
            {
                // `_dvPub` is created on first use and then kept. Later calls change only its
                // `RowFilter`.
                if (_dvPub == null)
                {
                    _dvPub = new DataView(ds.Tables["pubAdviceItem"]);
                }
                DataRow dr = this.gridView1.GetDataRow(gridView1.FocusedRowHandle);
                // With no focused link row, the filter is cleared and every advice item is shown.
                if (dr == null)
                {
                    _dvPub.RowFilter = "1=1";
                    return;
                }

                // Selects all link rows of that path item, of every kind. Rows without an advice
                // item id are skipped in the loop below. A default DataView leaves out deleted
                // rows, so an item whose link was just deleted shows again.
                _dvvs = new DataView(ds.Tables["CPPathItemVSAdviceItem"]);
                _dvvs.RowFilter = "iPathItem ='" + dr["iPathItem"] + "'";
                DataTable d = _dvvs.ToTable();
                // The '-9999' entry keeps the list non-empty. With links 5 and 8 the filter
                // becomes `iAdviceItemId not in ('-9999','5','8')`. With none it becomes `not in
                // ('-9999')`.
                string sFilter = "('-9999',";
                foreach (DataRow r in d.Rows)
                {
                    if (r["iAdviceItemId"].ToString() == "") continue;
                    sFilter = sFilter + "'" + r["iAdviceItemId"] + "',";
                }
                // Drops the trailing comma left by the last appended value.
                sFilter = sFilter.Substring(0, sFilter.Length - 1);
                sFilter += ")";
                _dvPub.RowFilter = "iAdviceItemId not in " + sFilter;
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.Message);
            }
        }

        /// <summary>
        /// Adds the selected advice items, then saves at once without a tip. `btnSave_Click`
        /// catches its own exceptions, so `bAutoSave` is always reset.
        /// </summary>
        private void gcPubAdviceItem_DoubleClick(object sender, EventArgs e)
        {
            button1_Click(null, null);
            bAutoSave = true;
            btnSave_Click(null, null);
            bAutoSave = false;
        }

        /// <summary>
        /// Deletes the focused advice link. A row added since the last save is removed outright. A
        /// saved row is marked Deleted, and the next save sends that deletion.
        /// </summary>
        private void button2_Click(object sender, EventArgs e)
        {
            try
            {
                DataRow dr = this.gridView1.GetDataRow(gridView1.FocusedRowHandle);
                if (dr == null) return;
                dr.Delete(); dr.EndEdit();
                gridFilter();
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.Message);
            }
        }

        private void gridControl1_DoubleClick(object sender, EventArgs e)
        {
            button2_Click(null, null);
            bAutoSave = true;
            btnSave_Click(null, null);
            bAutoSave = false;
        }

        /// <summary>
        /// Same as `button1_Click`, but for lab items selected in `gridView3`. The lab row's `Num`
        /// is stored in `iLabItem`.
        /// </summary>
        private void button3_Click(object sender, EventArgs e)
        {
            try
            {
                if (this.gvCPPathItemDict.FocusedRowHandle < 0)
                {
                    MessageBox.Show("请指定路径可执行项目", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return;
                }

                Int32[] S_index = this.gridView3.GetSelectedRows();
                for (int i = 0; i < S_index.Length; i++)
                {
                    DataRow dr = this.gvCPPathItemDict.GetDataRow(this.gvCPPathItemDict.FocusedRowHandle);
                    DataRow drSource = this.gridView3.GetDataRow(S_index[i]);

                    DataRow dl = ds.Tables["CPPathItemVSAdviceItem"].NewRow();
                    dl["iPathAdviceId"] = QuaroLix.Clients.Commons.IdCenter.GetIdWithTableName("CPPathItemVSAdviceItem");
                    dl["iPathItem"] = dr["iPathItem"];
                    dl["iLabItem"] = drSource["Num"];
                    ds.Tables["CPPathItemVSAdviceItem"].Rows.Add(dl);
                    dl.EndEdit();
                }
                gridFilter1();

            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.Message);
            }
        }

        /// <summary>
        /// Only replaces the shared `_dvvs` field with a lab-link view of the focused row's path
        /// item. No grid is rebound here.
        /// </summary>
        private void gridView4_FocusedRowChanged(object sender, FocusedRowChangedEventArgs e)
        {
            if (gridView4.RowCount < 1) return;
            DataRow dr = this.gridView4.GetDataRow(gridView4.FocusedRowHandle);
            if (dr == null) return;
            _dvvs = new DataView(ds.Tables["CPPathItemVSAdviceItem"]);
            _dvvs.RowFilter = "iPathItem=" + dr["iPathItem"] + "and iLabItem is not null ";
        }

        /// <summary>
        /// Lab item version of `gridFilter`: hides from `_dvLab` every `Num` already linked to the
        /// path item of the focused row in `gridView4`. It uses the same '-9999' placeholder list.
        /// </summary>
        void gridFilter1()
        {
            try
            {
                if (_dvLab == null)
                {
                    _dvLab = new DataView(ds.Tables["pubDictLabItem"]);
                }
                DataRow dr = this.gridView4.GetDataRow(gridView4.FocusedRowHandle);
                if (dr == null)
                {
                    _dvLab.RowFilter = " 1=1 "; return;
                }
                _dvvs = new DataView(ds.Tables["CPPathItemVSAdviceItem"]);
                _dvvs.RowFilter = "iPathItem ='" + dr["iPathItem"] + "'";
                DataTable d = _dvvs.ToTable();
                string sFilter = "('-9999',";
                foreach (DataRow r in d.Rows)
                {
                    if (r["iLabItem"].ToString() == "") continue;
                    sFilter = sFilter + "'" + r["iLabItem"] + "',";
                }
                sFilter = sFilter.Substring(0, sFilter.Length - 1);
                sFilter += ")";
                _dvLab.RowFilter = "Num not in " + sFilter;
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.Message);
            }
        }

        /// <summary>
        /// Adds the selected lab items, then saves silently.
        /// </summary>
        private void gridControl3_DoubleClick(object sender, EventArgs e)
        {
            button3_Click(null, null);
            bAutoSave = true;
            btnSave_Click(null, null);
            bAutoSave = false;
        }

        /// <summary>
        /// Deletes the focused lab link and shows that lab item again.
        /// </summary>
        private void button4_Click(object sender, EventArgs e)
        {
            try
            {
                DataRow dr = this.gridView4.GetDataRow(gridView4.FocusedRowHandle);
                if (dr == null) return;
                dr.Delete(); dr.EndEdit();
                gridFilter1();
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.Message);
            }
        }

        /// <summary>
        /// Same as `button1_Click`, but for book entries selected in `gridView7`, linked by
        /// `iBookId`.
        /// </summary>
        private void button8_Click(object sender, EventArgs e)
        {
            try
            {
                if (this.gvCPPathItemDict.FocusedRowHandle < 0)
                {
                    MessageBox.Show("请指定路径可执行项目", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return;
                }

                Int32[] S_index = this.gridView7.GetSelectedRows();
                for (int i = 0; i < S_index.Length; i++)
                {
                    DataRow dr = this.gvCPPathItemDict.GetDataRow(this.gvCPPathItemDict.FocusedRowHandle);
                    DataRow drSource = this.gridView7.GetDataRow(S_index[i]);

                    DataRow dl = ds.Tables["CPPathItemVSAdviceItem"].NewRow();
                    dl["iPathAdviceId"] = QuaroLix.Clients.Commons.IdCenter.GetIdWithTableName("CPPathItemVSAdviceItem");
                    dl["iPathItem"] = dr["iPathItem"];
                    dl["iBookId"] = drSource["iBookId"];
                    ds.Tables["CPPathItemVSAdviceItem"].Rows.Add(dl);
                    dl.EndEdit();
                }
                gridFilter2();

            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.Message);
            }
        }

        /// <summary>
        /// Book version of `gridFilter`: hides from `_dvBook` every `iBookId` already linked to the
        /// path item of the focused row in `gridView6`.
        /// </summary>
        void gridFilter2()
        {
            try
            {
                if (_dvBook == null)
                {
                    _dvBook = new DataView(ds.Tables["HRDictBook"]);
                }
                DataRow dr = this.gridView6.GetDataRow(gridView6.FocusedRowHandle);
                if (dr == null)
                {
                    _dvBook.RowFilter = "1=1"; return;
                }
                _dvvs = new DataView(ds.Tables["CPPathItemVSAdviceItem"]);
                _dvvs.RowFilter = "iPathItem ='" + dr["iPathItem"] + "'";
                DataTable d = _dvvs.ToTable();
                string sFilter = "('-9999',";
                foreach (DataRow r in d.Rows)
                {
                    if (r["iBookId"].ToString() == "") continue;
                    sFilter = sFilter + "'" + r["iBookId"] + "',";
                }
                sFilter = sFilter.Substring(0, sFilter.Length - 1);
                sFilter += ")";
                _dvBook.RowFilter = "iBookId not in " + sFilter;
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.Message);
            }
        }

        /// <summary>
        /// Adds the selected book entries, then saves silently.
        /// </summary>
        private void gridControl7_DoubleClick(object sender, EventArgs e)
        {
            button8_Click(null, null);
            bAutoSave = true;
            btnSave_Click(null, null);
            bAutoSave = false;
        }

        /// <summary>
        /// Deletes the focused book link and shows that book entry again.
        /// </summary>
        private void button7_Click(object sender, EventArgs e)
        {
            DataRow dr = this.gridView6.GetDataRow(gridView6.FocusedRowHandle);
            if (dr == null) return;
            dr.Delete(); dr.EndEdit();
            gridFilter2();
        }

        /// <summary>
        /// Deletes the focused book link, then saves silently.
        /// </summary>
        private void gridControl6_DoubleClick(object sender, EventArgs e)
        {
            button7_Click(null, null);
            bAutoSave = true;
            btnSave_Click(null, null);
            bAutoSave = false;
        }

        /// <summary>
        /// Deletes the focused lab link, then saves silently.
        /// </summary>
        private void gridControl4_DoubleClick(object sender, EventArgs e)
        {
            button4_Click(null, null);
            bAutoSave = true;
            btnSave_Click(null, null);
            bAutoSave = false;
        }

        /// <summary>
        /// Cell editing in the path item grid is allowed only while the box is checked.
        /// </summary>
        private void checkBox1_CheckedChanged(object sender, EventArgs e)
        {
            gvCPPathItemDict.OptionsBehavior.Editable = checkBox1.Checked;
        }


        /// <summary>
        /// Disposes the designer's component container, if there is one, before the base form
        /// cleans up.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

    }
}
