/*
 * Lets the user pick a department from DictDept in a list; OK or a double-click stores its No_Dept
 * in _DeptId and closes with DialogResult.OK.
 */
using System;
using System.Windows.Forms;
using QuaroLix.Clients.Dbs;

namespace 临床路径.Dict
{
    /// <summary>
    /// 选择科室：确定后 _DeptId 为所选科室的编号（DictDept.No_Dept）
    /// </summary>
    public partial class fmDeptCheck : Form
    {
        public int _DeptId;

        public fmDeptCheck()
        {
            InitializeComponent();
        }

        private void fmDeptCheck_Load(object sender, EventArgs e)
        {
            lstDept.DataSource = Data.GetDataView("DictDept");
            lstDept.DisplayMember = "DeptName";
            lstDept.ValueMember = "No_Dept";
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            // With nothing selected the click is ignored and _DeptId keeps its prior value.
            if (lstDept.SelectedValue == null) return;
            _DeptId = Convert.ToInt32(lstDept.SelectedValue);
            DialogResult = DialogResult.OK;
        }
    }
}
