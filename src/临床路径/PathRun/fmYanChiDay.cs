/*
 * A small fixed dialog that asks for a whole number of days from 0 to 365, starting at 1; 确定
 * copies it into idays and closes with OK, while 取消 or Escape leaves idays at 0.
 */
using System;
using System.Windows.Forms;

namespace 临床路径.PathRun
{
    /// <summary>
    /// 整体延后: by how many days the plan is put off.
    /// </summary>
    public class fmYanChiDay : Form
    {
        /// <summary>
        /// The days, set by 确定.
        /// </summary>
        public int idays = 0;
        private NumericUpDown nu_days;
        private Label label1;
        private Button bt_ok;
        private Button bt_cancel;

        public fmYanChiDay()
        {
            InitializeComponent();
        }

        private void bt_ok_Click(object sender, EventArgs e)
        {
            idays = (int)nu_days.Value;
            DialogResult = DialogResult.OK;
        }

        private void InitializeComponent()
        {
            this.label1 = new Label { Text = "延后天数", Location = new System.Drawing.Point(12, 15), AutoSize = true };
            this.nu_days = new NumericUpDown { Name = "nu_days", Minimum = 0, Maximum = 365, Value = 1, Location = new System.Drawing.Point(80, 12), Width = 80 };
            this.bt_ok = new Button { Name = "bt_ok", Text = "确定", Location = new System.Drawing.Point(24, 50) };
            this.bt_cancel = new Button { Name = "bt_cancel", Text = "取消", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(105, 50) };
            this.bt_ok.Click += new EventHandler(this.bt_ok_Click);
            this.Controls.AddRange(new Control[] { this.label1, this.nu_days, this.bt_ok, this.bt_cancel });
            this.AcceptButton = this.bt_ok;
            this.CancelButton = this.bt_cancel;
            this.ClientSize = new System.Drawing.Size(194, 86);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "整体延后";
        }
    }
}
