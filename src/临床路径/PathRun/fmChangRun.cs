/*
 * Modal dialog for recording a variation on the selected run rows. The constructor lists each
 * row's cItemName, binds the reason list to the CPDictPathVariation view and builds the result
 * list locally. bt_ok_Click requires both a reason and a result, then fills sArray and selenum and
 * closes with OK. After Cancel, sArray stays all null and selenum stays 0.
 */
using System;
using System.Data;
using System.Windows.Forms;

namespace 临床路径.PathRun
{
    /// <summary>
    /// 变异: the reason (CPDictPathVariation), a note and the result for the chosen rows, and
    /// whether the patient leaves the pathway with it.
    /// </summary>
    public class fmChangRun : Form
    {
        /// <summary>
        /// iVariation, cVariation and iVariationResult (1 延后执行, 2 忽略, 3 终止), set by 确定.
        /// </summary>
        public string[] sArray = new string[3];
        /// <summary>
        /// 1 when the patient leaves the pathway (退出路径), else 0.
        /// </summary>
        public int selenum = 0;
        private ListBox lb_items;
        private ComboBox cb_variation;
        private TextBox tb_variation;
        private ComboBox cb_result;
        private CheckBox cb_quit;
        private Label label1;
        private Label label2;
        private Label label3;
        private Label label4;
        private Button bt_ok;
        private Button bt_cancel;

        /// <summary>
        /// Shows the rows' items. 延后执行 is offered only when a later stage exists to take the
        /// postponed rows.
        /// </summary>
        public fmChangRun(DataRow[] rows, int iClinicPath, bool hasNextStage)
        {
            InitializeComponent();
            foreach (DataRow dr in rows)
                lb_items.Items.Add(dr["cItemName"].ToString());
            cb_variation.DisplayMember = "cName";
            cb_variation.ValueMember = "iVariation";
            cb_variation.DataSource = QuaroLix.Clients.Dbs.Data.GetDataView("CPDictPathVariation");
            // Binding a DataSource selects the first row; resetting to -1 forces an explicit
            // choice, which bt_ok_Click enforces.
            cb_variation.SelectedIndex = -1;
            DataTable dt = new DataTable();
            dt.Columns.Add("id", typeof(short));
            dt.Columns.Add("Name", typeof(string));
            // Without a later stage the list holds only ids 2 and 3, so list positions no longer
            // match ids; results are read by SelectedValue.
            if (hasNextStage)
                dt.Rows.Add(new object[] { 1, "延后执行" });
            dt.Rows.Add(new object[] { 2, "忽略" });
            dt.Rows.Add(new object[] { 3, "终止" });
            cb_result.DisplayMember = "Name";
            cb_result.ValueMember = "id";
            cb_result.DataSource = dt;
            cb_result.SelectedIndex = -1;
        }

        private void bt_ok_Click(object sender, EventArgs e)
        {
            if (cb_variation.SelectedIndex < 0 || cb_result.SelectedIndex < 0)
            {
                MessageBox.Show("请选择变异原因和变异结果！");
                return;
            }
            sArray[0] = cb_variation.SelectedValue.ToString();
            // The note is kept untrimmed and may be empty.
            sArray[1] = tb_variation.Text;
            sArray[2] = cb_result.SelectedValue.ToString();
            // This is set independently of the chosen result, so any result can be combined with
            // leaving the pathway.
            selenum = cb_quit.Checked ? 1 : 0;
            DialogResult = DialogResult.OK;
        }

        private void InitializeComponent()
        {
            this.label1 = new Label { Text = "变异项目", Location = new System.Drawing.Point(12, 12), AutoSize = true };
            this.lb_items = new ListBox { Name = "lb_items", Location = new System.Drawing.Point(80, 10), Size = new System.Drawing.Size(220, 64) };
            this.label2 = new Label { Text = "变异原因", Location = new System.Drawing.Point(12, 87), AutoSize = true };
            this.cb_variation = new ComboBox { Name = "cb_variation", DropDownStyle = ComboBoxStyle.DropDownList, Location = new System.Drawing.Point(80, 84), Width = 220 };
            this.label3 = new Label { Text = "变异说明", Location = new System.Drawing.Point(12, 119), AutoSize = true };
            this.tb_variation = new TextBox { Name = "tb_variation", Location = new System.Drawing.Point(80, 116), Width = 220 };
            this.label4 = new Label { Text = "变异结果", Location = new System.Drawing.Point(12, 151), AutoSize = true };
            this.cb_result = new ComboBox { Name = "cb_result", DropDownStyle = ComboBoxStyle.DropDownList, Location = new System.Drawing.Point(80, 148), Width = 220 };
            this.cb_quit = new CheckBox { Name = "cb_quit", Text = "退出路径", Location = new System.Drawing.Point(80, 178), AutoSize = true };
            this.bt_ok = new Button { Name = "bt_ok", Text = "确定", Location = new System.Drawing.Point(144, 212) };
            this.bt_cancel = new Button { Name = "bt_cancel", Text = "取消", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(225, 212) };
            this.bt_ok.Click += new EventHandler(this.bt_ok_Click);
            this.Controls.AddRange(new Control[] { this.label1, this.lb_items, this.label2, this.cb_variation, this.label3, this.tb_variation, this.label4, this.cb_result, this.cb_quit, this.bt_ok, this.bt_cancel });
            this.AcceptButton = this.bt_ok;
            this.CancelButton = this.bt_cancel;
            this.ClientSize = new System.Drawing.Size(314, 248);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "变异";
        }
    }
}
