/*
 * A read-only dialog that lists the rows of the first table of the given DataSet in four fixed
 * columns; the close button, also the form's cancel button, dismisses it.
 */
using System;
using System.Data;
using System.Windows.Forms;
using DevExpress.XtraGrid.Columns;

namespace 临床路径.PathRun
{
    /// <summary>
    /// 提示: the patient's due items flagged for a tip (stage, item, plan date, remark).
    /// </summary>
    public class fmShowTip : Form
    {
        private DevExpress.XtraGrid.GridControl gridControl1;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView1;
        private Button bt_close;

        public fmShowTip(DataSet tips)
        {
            InitializeComponent();
            // Only Tables[0] is shown, and its columns must carry those four field names to fill
            // the grid.
            gridControl1.DataSource = tips.Tables[0];
        }

        private void InitializeComponent()
        {
            this.gridControl1 = new DevExpress.XtraGrid.GridControl();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.bt_close = new Button { Name = "bt_close", Text = "关闭", DialogResult = DialogResult.Cancel, Dock = DockStyle.Bottom };
            this.gridControl1.Dock = DockStyle.Fill;
            this.gridControl1.MainView = this.gridView1;
            this.gridView1.OptionsBehavior.Editable = false;
            this.gridView1.OptionsView.ShowIndicator = false;
            string[] fields = { "cTimeName", "cItemName", "dPlanDate", "cRemark" };
            string[] captions = { "阶段", "项目名称", "计划时间", "备注" };
            for (int i = 0; i < fields.Length; i++)
                this.gridView1.Columns.Add(new GridColumn { Caption = captions[i], FieldName = fields[i], Visible = true, VisibleIndex = i });
            this.gridView1.Columns[2].DisplayFormat.FormatString = "yyyy-MM-dd";
            this.Controls.Add(this.gridControl1);
            this.Controls.Add(this.bt_close);
            this.CancelButton = this.bt_close;
            this.ClientSize = new System.Drawing.Size(480, 220);
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "临床路径提示";
        }
    }
}
