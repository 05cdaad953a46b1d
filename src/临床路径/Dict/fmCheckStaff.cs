/*
 * Asks for a staff code and returns DialogResult.OK only if pubDictStaff has that code with an
 * iPathRunType equal to the given type or a No_Staff equal to the given operator id.
 */
using System;
using System.Data;
using System.Windows.Forms;

namespace 临床路径.Dict
{
    /// <summary>
    /// 核对人: before a row is taken back, a staff member allowed to do so gives their code (工号):
    /// one whose iPathRunType is the given type, or the one who ran the row.
    /// </summary>
    public class fmCheckStaff : Form
    {
        private int _iPathRunType;
        private int _iRunOpId;
        private TextBox tb_code;
        private Label label1;
        private Button bt_ok;
        private Button bt_cancel;

        public fmCheckStaff(int iPathRunType, int iRunOpId)
        {
            InitializeComponent();
            _iPathRunType = iPathRunType;
            _iRunOpId = iRunOpId;
        }

        private void bt_ok_Click(object sender, EventArgs e)
        {
            DataView dv = QuaroLix.Clients.Dbs.Data.GetDataView("pubDictStaff");
            // Quotes are doubled to keep the typed code inside its literal; e.g. code 007, type 2,
            // operator 15 gives cCode='007' and (iPathRunType=2 or No_Staff=15).
            dv.RowFilter = string.Format("cCode='{0}' and (iPathRunType={1} or No_Staff={2})", tb_code.Text.Trim().Replace("'", "''"), _iPathRunType, _iRunOpId);
            if (dv.Count < 1)
            {
                MessageBox.Show("此工号不能取消执行！");
                return;
            }
            // Setting DialogResult closes the modal dialog.
            DialogResult = DialogResult.OK;
        }

        private void InitializeComponent()
        {
            this.label1 = new Label { Text = "核对人工号", Location = new System.Drawing.Point(12, 15), AutoSize = true };
            this.tb_code = new TextBox { Name = "tb_code", Location = new System.Drawing.Point(90, 12), Width = 160 };
            this.bt_ok = new Button { Name = "bt_ok", Text = "确定", Location = new System.Drawing.Point(94, 50) };
            this.bt_cancel = new Button { Name = "bt_cancel", Text = "取消", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(175, 50) };
            this.bt_ok.Click += new EventHandler(this.bt_ok_Click);
            this.Controls.AddRange(new Control[] { this.label1, this.tb_code, this.bt_ok, this.bt_cancel });
            this.AcceptButton = this.bt_ok;
            this.CancelButton = this.bt_cancel;
            this.ClientSize = new System.Drawing.Size(264, 86);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "核对人";
        }
    }
}
