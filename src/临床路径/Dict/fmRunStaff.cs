/*
 * Modal dialog where the user picks a staff member of the given run type and an execution time.
 * After ShowDialog returns OK, the caller reads opid and UpDateTime.
 */
using System;
using System.Data;
using System.Windows.Forms;
using QuaroLix.Clients.Commons;

namespace 临床路径.Dict
{
    /// <summary>
    /// 执行人: who ran the chosen rows, among the staff of their run type, and when.
    /// </summary>
    public class fmRunStaff : Form
    {
        /// <summary>
        /// 执行人 (pubDictStaff.No_Staff), set by 确定.
        /// </summary>
        public int opid;
        /// <summary>
        /// 执行时间, now until changed.
        /// </summary>
        public DevExpress.XtraEditors.DateEdit UpDateTime;
        private ComboBox cb_staff;
        private Label label1;
        private Label label2;
        private Button bt_ok;
        private Button bt_cancel;

        /// <summary>
        /// Offers the staff whose iPathRunType is the rows' run type, the signed-in operator first
        /// chosen when among them.
        /// </summary>
        public fmRunStaff(int iPathRunType)
        {
            InitializeComponent();
            DataView dv = QuaroLix.Clients.Dbs.Data.GetDataView("pubDictStaff");
            dv.RowFilter = "iPathRunType=" + iPathRunType;
            // DataView.Find searches on the Sort key, so the view must be sorted by No_Staff
            // before the lookup below.
            dv.Sort = "No_Staff";
            cb_staff.DisplayMember = "cName";
            cb_staff.ValueMember = "No_Staff";
            cb_staff.DataSource = dv;
            // The combo is bound to this same view, so the found index is also the combo index. If
            // the operator is absent, the first row is chosen; an empty view gives -1.
            int i = dv.Find(QuaroLix.Clients.Dbs.Data.OPID);
            cb_staff.SelectedIndex = i >= 0 ? i : dv.Count > 0 ? 0 : -1;
            UpDateTime.EditValue = DateTime.Now;
        }

        private void bt_ok_Click(object sender, EventArgs e)
        {
            if (cb_staff.SelectedIndex < 0)
            {
                MessageBox.Show("请选择执行人！");
                return;
            }
            // opid is written only here, so a cancelled dialog leaves it unchanged.
            opid = Common.ToInt(cb_staff.SelectedValue);
            DialogResult = DialogResult.OK;
        }

        private void InitializeComponent()
        {
            this.label1 = new Label { Text = "执行人", Location = new System.Drawing.Point(12, 15), AutoSize = true };
            this.cb_staff = new ComboBox { Name = "cb_staff", DropDownStyle = ComboBoxStyle.DropDownList, Location = new System.Drawing.Point(80, 12), Width = 170 };
            this.label2 = new Label { Text = "执行时间", Location = new System.Drawing.Point(12, 47), AutoSize = true };
            this.UpDateTime = new DevExpress.XtraEditors.DateEdit { Name = "UpDateTime", Location = new System.Drawing.Point(80, 44), Width = 170 };
            this.bt_ok = new Button { Name = "bt_ok", Text = "确定", Location = new System.Drawing.Point(94, 82) };
            this.bt_cancel = new Button { Name = "bt_cancel", Text = "取消", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(175, 82) };
            this.bt_ok.Click += new EventHandler(this.bt_ok_Click);
            this.Controls.AddRange(new Control[] { this.label1, this.cb_staff, this.label2, this.UpDateTime, this.bt_ok, this.bt_cancel });
            this.AcceptButton = this.bt_ok;
            this.CancelButton = this.bt_cancel;
            this.ClientSize = new System.Drawing.Size(264, 118);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "执行人";
        }
    }
}
