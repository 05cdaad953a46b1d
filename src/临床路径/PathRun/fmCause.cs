/*
 * Modal dialog that asks for a cancellation reason. 确定 (or Enter) stores the trimmed text in str
 * and closes with OK. 取消 or Escape closes with Cancel and leaves str empty, so callers should read
 * str only after OK.
 */
using System;
using System.Windows.Forms;

namespace 临床路径.PathRun
{
    /// <summary>
    /// 取消原因: why a run row is taken back; it is kept in cCause.
    /// </summary>
    public class fmCause : Form
    {
        /// <summary>
        /// The reason, set by 确定.
        /// </summary>
        public string str = "";
        private TextBox tb_cause;
        private Label label1;
        private Button bt_ok;
        private Button bt_cancel;

        public fmCause()
        {
            InitializeComponent();
        }

        private void bt_ok_Click(object sender, EventArgs e)
        {
            // Whitespace-only input counts as empty.
            if (tb_cause.Text.Trim() == "")
            {
                MessageBox.Show("请输入取消原因！");
                return;
            }
            str = tb_cause.Text.Trim();
            DialogResult = DialogResult.OK;
        }

        private void InitializeComponent()
        {
            this.label1 = new Label { Text = "取消原因", Location = new System.Drawing.Point(12, 12), AutoSize = true };
            this.tb_cause = new TextBox { Name = "tb_cause", Multiline = true, Location = new System.Drawing.Point(12, 32), Size = new System.Drawing.Size(290, 60) };
            this.bt_ok = new Button { Name = "bt_ok", Text = "确定", Location = new System.Drawing.Point(146, 102) };
            this.bt_cancel = new Button { Name = "bt_cancel", Text = "取消", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(227, 102) };
            this.bt_ok.Click += new EventHandler(this.bt_ok_Click);
            this.Controls.AddRange(new Control[] { this.label1, this.tb_cause, this.bt_ok, this.bt_cancel });
            this.AcceptButton = this.bt_ok;
            this.CancelButton = this.bt_cancel;
            this.ClientSize = new System.Drawing.Size(314, 138);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "取消执行";
        }
    }
}
