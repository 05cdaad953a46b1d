using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using DevExpress.XtraGrid;
using Xunit;

namespace 临床路径.Tests
{
    /// <summary>
    /// The pathway items and their orders (items) as the start opens them, on a new copy of the seed
    /// database, used as a user would: rows clicked, cells edited, buttons and keys pressed, grids
    /// double-clicked and each modal dialog answered while it is open. Seed step P003 (血常规、凝血功能)
    /// has the orders 血常规 and 凝血功能 and the lab tests 血常规 and 凝血功能 (Num 1 and 3); P002 has
    /// the document 入院记录.
    /// </summary>
    public class DictTests : FormTest
    {
        const BindingFlags Hidden = BindingFlags.Instance | BindingFlags.NonPublic;

        static Form Open(params string[] args)
        {
            Form f = Program.StartForm(args);
            f.Show();
            Application.DoEvents();
            return f;
        }

        static string[] Column(string sql)
        {
            return Select(sql).Rows.Cast<DataRow>().Select(r => Convert.ToString(r[0])).ToArray();
        }

        static DataGridView Grid(Form f, string name)
        {
            return Find<GridControl>(f, name).Controls.OfType<DataGridView>().Single();
        }

        static DataRowView Row(DataGridViewRow row)
        {
            return (DataRowView)row.DataBoundItem;
        }

        /// <summary>
        /// The field of each row the grid shows.
        /// </summary>
        static string[] Rows(Form f, string grid, string field)
        {
            return Grid(f, grid).Rows.Cast<DataGridViewRow>().Select(r => Convert.ToString(Row(r)[field])).ToArray();
        }

        /// <summary>
        /// The text each row shows in its first column, as a link grid names what it links.
        /// </summary>
        static string[] Shown(Form f, string grid)
        {
            return Grid(f, grid).Rows.Cast<DataGridViewRow>().Select(r => Convert.ToString(r.Cells[0].FormattedValue)).ToArray();
        }

        static DataRowView Focused(Form f, string grid)
        {
            DataGridViewCell cell = Grid(f, grid).CurrentCell;
            return cell == null ? null : Row(cell.OwningRow);
        }

        /// <summary>
        /// A click on the row whose field holds the value; returns the cell clicked, in the column
        /// of that field where it shows.
        /// </summary>
        static DataGridViewCell Click(Form f, string grid, string field, object value, string column = null)
        {
            DataGridView g = Grid(f, grid);
            DataGridViewRow row = g.Rows.Cast<DataGridViewRow>().Single(r => Convert.ToString(Row(r)[field]) == Convert.ToString(value));
            DataGridViewCell cell = row.Cells.Cast<DataGridViewCell>().First(c => column == null || c.OwningColumn.DataPropertyName == column);
            g.CurrentCell = cell;
            Application.DoEvents();
            return cell;
        }

        static void DoubleClick(Form f, string grid)
        {
            typeof(Control).GetMethod("OnDoubleClick", Hidden).Invoke(Grid(f, grid), new object[] { EventArgs.Empty });
            Application.DoEvents();
        }

        static void Key(Form f, Keys key)
        {
            typeof(Control).GetMethod("OnKeyDown", Hidden).Invoke(f, new object[] { new KeyEventArgs(Keys.Alt | key) });
            Application.DoEvents();
        }

        static void Tab(Form f, string name, int index)
        {
            Find<TabControl>(f, name).SelectedIndex = index;
            Application.DoEvents();
        }

        /// <summary>
        /// The menu that a click on a lookup cell opens, with its rows and the editor's other buttons.
        /// </summary>
        static ToolStripItem[] CellMenu(Form f, string grid, DataGridViewCell cell)
        {
            DataGridView g = Grid(f, grid);
            typeof(DataGridView).GetMethod("OnCellClick", Hidden).Invoke(g, new object[] { new DataGridViewCellEventArgs(cell.ColumnIndex, cell.RowIndex) });
            return OpenMenu();
        }

        static ToolStripItem[] OpenMenu()
        {
            List<WeakReference> strips = (List<WeakReference>)typeof(ToolStripManager).GetField("toolstrips", BindingFlags.Static | BindingFlags.NonPublic).GetValue(null);
            ContextMenuStrip menu = strips.Select(w => w.Target).OfType<ContextMenuStrip>().LastOrDefault(m => m.Visible);
            return menu == null ? new ToolStripItem[0] : menu.Items.Cast<ToolStripItem>().ToArray();
        }

        [Fact]
        public void ItemsNewRefreshDeleteSaveAndExit()
        {
            Form f = Open("items");
            Assert.Equal(new[] { "P001", "P002", "P003", "P004", "P005", "P006", "P007", "P008", "P009" }, Rows(f, "gcCPPathItemDict", "cItemCode"));
            Press(f, "btnNew");
            DataRowView added = Focused(f, "gcCPPathItemDict");
            Assert.Equal("101 1 1 101 1", added["cItemCode"] + " " + added["iPathRunType"] + " " + added["iPathType"] + " " + added["No_Dept"] + " " + added["iCreateOpId"]);
            // A refresh shows the catalogue as it now is.
            using (QuaroLix.Servers.PathDb db = new QuaroLix.Servers.PathDb())
                db.ExecuteSqlCmd("INSERT INTO pubAdviceItem VALUES (9, 5, 'H003', '三级护理', 'SJHL', 'SJHL', NULL)");
            Press(f, "btnFlush");
            Assert.DoesNotContain("101", Rows(f, "gcCPPathItemDict", "cItemCode"));
            Assert.Contains("三级护理", Rows(f, "gcPubAdviceItem", "cName"));

            // A new item is named in its cell, which takes typing only while 编辑路径项目 is ticked.
            Press(f, "btnNew");
            DataGridView grid = Grid(f, "gcCPPathItemDict");
            Assert.False(grid.BeginEdit(false));
            Find<CheckBox>(f, "checkBox1").Checked = true;
            Click(f, "gcCPPathItemDict", "cItemCode", "102", "cItemName");
            Assert.True(grid.BeginEdit(false));
            grid.EditingControl.Text = "术前准备";
            grid.EndEdit();
            Press(f, "btnSave");
            Assert.Equal(new[] { "术前准备 1" }, Column("SELECT cItemName || ' ' || bValidFlag FROM CPPathItemDict WHERE iPathItem=102"));

            Click(f, "gcCPPathItemDict", "cItemCode", "P008");
            Press(f, "btnDelete");
            Assert.DoesNotContain("P008", Rows(f, "gcCPPathItemDict", "cItemCode"));
            Press(f, "btnSave");
            Assert.Empty(Column("SELECT iPathItem FROM CPPathItemDict WHERE iPathItem=8"));
            Answering(() => Press(f, "btnSave"), Reply("数据没有修改，无需保存！"));

            Press(f, "btnExit");
            Assert.True(f.IsDisposed);
        }

        [Fact]
        public void ItemsLinkAndUnlinkOrdersLabTestsAndDocuments()
        {
            Form f = Open("items");
            Click(f, "gcCPPathItemDict", "cItemCode", "P003");
            Assert.Equal(new[] { "血常规", "凝血功能" }, Shown(f, "gridControl1"));
            Assert.Equal(new[] { "注射用头孢呋辛钠", "甲硝唑氯化钠注射液", "腹部B超", "阑尾切除术", "一级护理", "二级护理" }, Rows(f, "gcPubAdviceItem", "cName"));
            Click(f, "gcPubAdviceItem", "cName", "腹部B超");
            Press(f, "button1");
            Assert.Equal(new[] { "血常规", "凝血功能", "腹部B超" }, Shown(f, "gridControl1"));
            Assert.DoesNotContain("腹部B超", Rows(f, "gcPubAdviceItem", "cName"));
            Click(f, "gridControl1", "iAdviceItemId", 4);
            Press(f, "button2");
            Assert.Equal(new[] { "血常规", "腹部B超" }, Shown(f, "gridControl1"));
            Assert.Contains("凝血功能", Rows(f, "gcPubAdviceItem", "cName"));
            Press(f, "btnSave");
            Assert.Equal(new[] { "3", "5" }, Column("SELECT iAdviceItemId FROM CPPathItemVSAdviceItem WHERE iPathItem=3 AND iAdviceItemId IS NOT NULL ORDER BY 1"));

            // A double-click links or unlinks and saves at once; the unlinked test is the one clicked.
            Tab(f, "tabControl2", 2);
            Click(f, "gridControl3", "TestClassName", "肝肾功能");
            DoubleClick(f, "gridControl3");
            Assert.Equal(new[] { "血常规", "凝血功能", "肝肾功能" }, Shown(f, "gridControl4"));
            Click(f, "gridControl4", "iLabItem", 3);
            DoubleClick(f, "gridControl4");
            Assert.Equal(new[] { "血常规", "肝肾功能" }, Shown(f, "gridControl4"));
            Assert.Equal(new[] { "尿常规", "凝血功能" }, Rows(f, "gridControl3", "TestClassName"));
            Assert.Equal(new[] { "1", "4" }, Column("SELECT iLabItem FROM CPPathItemVSAdviceItem WHERE iPathItem=3 AND iLabItem IS NOT NULL ORDER BY 1"));

            Tab(f, "tabControl2", 1);
            Click(f, "gridControl7", "cName", "手术记录");
            Press(f, "button8");
            Click(f, "gridControl7", "cName", "首次病程记录");
            DoubleClick(f, "gridControl7");
            Assert.Equal(new[] { "手术记录", "首次病程记录" }, Shown(f, "gridControl6"));
            Assert.Equal(new[] { "入院记录", "出院小结" }, Rows(f, "gridControl7", "cName"));
            Click(f, "gridControl6", "iBookId", 3);
            Press(f, "button7");
            Press(f, "btnSave");
            Assert.Equal(new[] { "2" }, Column("SELECT iBookId FROM CPPathItemVSAdviceItem WHERE iPathItem=3 AND iBookId IS NOT NULL"));
        }

        /// <summary>
        /// The item is made from the order focused before the double-click refilters the orders.
        /// </summary>
        [Fact]
        public void ItemMadeFromAnOrderByDoubleClick()
        {
            Form f = Open("items");
            Click(f, "gcPubAdviceItem", "cName", "腹部B超");
            Click(f, "gcCPPathItemDict", "cItemCode", "P003");
            DoubleClick(f, "gcCPPathItemDict");
            Press(f, "btnSave");
            Assert.Equal(new[] { "C001 腹部B超 FBBC FBBC 5 3 2 101" }, Column("SELECT cItemCode || ' ' || cItemName || ' ' || cSpellCode || ' ' || cInputCode || ' ' || iAdviceItemId || ' ' || iAdviceTypeID || ' ' || iPathType || ' ' || No_Dept FROM CPPathItemDict WHERE iPathItem=101"));
        }

        [Fact]
        public void ItemsDepartmentPickedInItsDialog()
        {
            Form f = Open("items");
            Find<CheckBox>(f, "checkBox1").Checked = true;
            DataGridViewCell dept = Click(f, "gcCPPathItemDict", "cItemCode", "P002", "No_Dept");
            Answering(() => CellMenu(f, "gcCPPathItemDict", dept).Single(i => i.Text == "...").PerformClick(), dialog =>
            {
                ListBox list = Find<ListBox>(dialog, "lstDept");
                Assert.Equal(new[] { "普外科", "骨科", "护理部" }, list.Items.Cast<object>().Select(list.GetItemText).ToArray());
                list.SelectedIndex = 1;
                Press(dialog, "btnOK");
            });
            Assert.Equal("骨科", dept.FormattedValue);
            Answering(() => CellMenu(f, "gcCPPathItemDict", dept).Single(i => i.Text == "...").PerformClick(), dialog =>
            {
                Find<ListBox>(dialog, "lstDept").SelectedIndex = 2;
                Press(dialog, "btnCancel");
            });
            Assert.Equal("骨科", dept.FormattedValue);
            Press(f, "btnSave");
            Assert.Equal(new[] { "102" }, Column("SELECT No_Dept FROM CPPathItemDict WHERE iPathItem=2"));
        }

        [Fact]
        public void ItemsAltShortcuts()
        {
            Form f = Open("items");
            Key(f, Keys.N);
            Key(f, Keys.D);
            Assert.Equal(9, Grid(f, "gcCPPathItemDict").Rows.Count);
            Key(f, Keys.N);
            Key(f, Keys.S);
            Assert.Equal(new[] { "102" }, Column("SELECT cItemCode FROM CPPathItemDict WHERE iPathItem > 100"));
            Click(f, "gcCPPathItemDict", "cItemCode", "P001");
            Key(f, Keys.D);
            Key(f, Keys.R);
            Assert.Contains("P001", Rows(f, "gcCPPathItemDict", "cItemCode"));
            Answering(() => Key(f, Keys.S), Reply("数据没有修改，无需保存！"));
            Key(f, Keys.Q);
            Assert.True(f.IsDisposed);
        }

        /// <summary>
        /// Whichever tab shows, each list hides what the focused step links of its kind, and each
        /// link grid shows just that, also on the tabs not shown when the step took the focus.
        /// </summary>
        [Fact]
        public void ItemsListsHideTheFocusedStepsLinksOnEveryTab()
        {
            Form f = Open("items");
            Click(f, "gcCPPathItemDict", "cItemCode", "P002");
            Assert.Empty(Rows(f, "gridControl1", "iAdviceItemId"));
            Assert.Equal(8, Rows(f, "gcPubAdviceItem", "iAdviceItemId").Length);
            Tab(f, "tabControl2", 1);
            Assert.Equal(new[] { "1" }, Rows(f, "gridControl6", "iBookId"));
            Assert.Equal(new[] { "2", "3", "4" }, Rows(f, "gridControl7", "iBookId"));
            Tab(f, "tabControl2", 2);
            Assert.Empty(Rows(f, "gridControl4", "iLabItem"));
            Assert.Equal(4, Rows(f, "gridControl3", "Num").Length);

            // With no step shown there is none to link to.
            Tab(f, "tabControl2", 0);
            Find<TextBox>(f, "textBoxFilter1").Text = "无此项目";
            Answering(() => Press(f, "button1"), Reply("请指定路径可执行项目"));
        }

        /// <summary>
        /// The details tree: each drug's name, its group's drugs indented under the group's first.
        /// </summary>
        static string[] Tree(Form f)
        {
            List<string> names = new List<string>();
            Action<TreeNodeCollection, string> walk = null;
            walk = (nodes, indent) =>
            {
                foreach (TreeNode n in nodes)
                {
                    names.Add(indent + ((DataRowView)n.Tag)["DrAdviceName"]);
                    walk(n.Nodes, indent + "  ");
                }
            };
            walk(Find<TreeView>(f, "treeList2").Nodes, "");
            return names.ToArray();
        }

        /// <summary>
        /// A click on the drug's last node.
        /// </summary>
        static void Node(Form f, string drug)
        {
            TreeView tree = Find<TreeView>(f, "treeList2");
            Func<TreeNodeCollection, IEnumerable<TreeNode>> all = null;
            all = nodes => nodes.Cast<TreeNode>().SelectMany(n => new[] { n }.Concat(all(n.Nodes)));
            tree.SelectedNode = all(tree.Nodes).Last(n => ((DataRowView)n.Tag)["DrAdviceName"].Equals(drug));
            Application.DoEvents();
        }

        /// <summary>
        /// The column's item in the menu that a right click on the drug's node opens.
        /// </summary>
        static ToolStripMenuItem Cell(Form f, string drug, string caption)
        {
            Node(f, drug);
            TreeView tree = Find<TreeView>(f, "treeList2");
            typeof(TreeView).GetMethod("OnNodeMouseClick", Hidden).Invoke(tree, new object[] { new TreeNodeMouseClickEventArgs(tree.SelectedNode, MouseButtons.Right, 1, 0, 0) });
            return OpenMenu().OfType<ToolStripMenuItem>().Single(i => i.Text.StartsWith(caption + ":"));
        }

        /// <summary>
        /// Selects the drugs of the catalogue, as a click on the first and a shift-click on the last do.
        /// </summary>
        static void Drugs(Form f, params string[] drugs)
        {
            DataGridView g = Grid(f, "gridControl4");
            Click(f, "gridControl4", "zm", drugs[0]);
            foreach (DataGridViewRow r in g.Rows)
                r.Selected = drugs.Contains(Convert.ToString(Row(r)["zm"]));
        }

        /// <summary>
        /// Pathway 1 on its second stage (住院第2天), whose order 术前抗菌药物 has the group 注射用头孢呋辛钠
        /// with 0.9%氯化钠注射液 and whose order 术后观察切口 has no 长/临 type yet.
        /// </summary>
        static Form Drugs()
        {
            Form f = Open("drugs", "1");
            Tab(f, "tabControl1", 1);
            return f;
        }

        [Fact]
        public void DrugsShowThePathwayAndOneTabPerStage()
        {
            Form f = Open("drugs", "1");
            Assert.Equal("急性单纯性阑尾炎临床路径 急性单纯性阑尾炎（K35.902）", Find<TextBox>(f, "txtcPathName").Text + " " + Find<TextBox>(f, "txtcICDName").Text);
            Assert.Equal(new[] { "住院第1天", "住院第2天（手术日）", "住院第3天（术后第1天）", "住院第4-5天（出院日）" }, Find<TabControl>(f, "tabControl1").TabPages.Cast<TabPage>().Select(p => p.Text).ToArray());
            Assert.Equal(new[] { "药品" }, Find<TabControl>(f, "tabControl2").TabPages.Cast<TabPage>().Select(p => p.Text).ToArray());
            Assert.Equal(new[] { "询问病史及体格检查", "完成入院记录", "血常规、凝血功能", "一级护理" }, Rows(f, "gridControl1", "cItemName"));
            // A stage's orders by type.
            Tab(f, "tabControl1", 1);
            Assert.Equal(new[] { "阑尾切除术", "术前抗菌药物", "一级护理", "术后观察切口" }, Rows(f, "gridControl1", "cItemName"));
        }

        /// <summary>
        /// The order needs its 长/临 type; then the drugs selected become its details, one group,
        /// whose cells take what is typed or picked.
        /// </summary>
        [Fact]
        public void DrugsAddedAsDetailsOfTheOrder()
        {
            Form f = Drugs();
            DataGridViewCell type = Click(f, "gridControl1", "cItemName", "术后观察切口", "DrAdviceType");
            Drugs(f, "甲硝唑氯化钠注射液", "0.9%氯化钠注射液");
            Answering(() => Press(f, "button1"), Reply("请先选择医嘱长期临时"));
            Assert.Empty(Tree(f));
            CellMenu(f, "gridControl1", type).Single(i => i.Text == "长").PerformClick();
            Drugs(f, "甲硝唑氯化钠注射液", "0.9%氯化钠注射液");
            Press(f, "button1");
            Assert.Equal(new[] { "甲硝唑氯化钠注射液", "  0.9%氯化钠注射液" }, Tree(f));
            ToolStripMenuItem dose = Cell(f, "甲硝唑氯化钠注射液", "剂量");
            dose.DropDownItems[0].Text = "0.5";
            ((ToolStripDropDown)dose.Owner).Close();
            Cell(f, "甲硝唑氯化钠注射液", "用法").DropDownItems.Cast<ToolStripItem>().Single(i => i.Text == "口服").PerformClick();
            Answering(() => Press(f, "bt_save"), Reply("数据保存成功！"));
            Assert.Equal(new[] { "0.5 2" }, Column("SELECT Dosage || ' ' || No_MedicineWay FROM CPPathItemDetails WHERE iItemDetailId=101"));
            Assert.Equal(new[] { "101 8 101 1 2 甲硝唑氯化钠注射液 100ml:0.5g 0.5 g 1", "102 8 101 1 3 0.9%氯化钠注射液 100ml 100 ml 1" },
                Column("SELECT iItemDetailId || ' ' || iPathAdvice || ' ' || Parent || ' ' || DrAdviceType || ' ' || CorNo_Item || ' ' || DrAdviceName || ' ' || cDgspecification || ' ' || jlxs || ' ' || DosageUnit || ' ' || iDrugTyper FROM CPPathItemDetails WHERE iPathAdvice=8"));
            Assert.Equal(new[] { "1" }, Column("SELECT DrAdviceType FROM CPDictPathItem WHERE iPathAdvice=8"));
        }

        /// <summary>
        /// A new group starts with the next drug, 加入组 adds to the focused drug's group, and a group's
        /// first drug goes only after the rest; a double-click deletes too.
        /// </summary>
        [Fact]
        public void DrugsGroupsAndDeletes()
        {
            Form f = Drugs();
            Click(f, "gridControl1", "cItemName", "术前抗菌药物");
            Drugs(f, "甲硝唑氯化钠注射液");
            Press(f, "button1");
            Drugs(f, "盐酸哌替啶注射液");
            Press(f, "button1");
            Press(f, "button3");
            Drugs(f, "注射用头孢呋辛钠");
            Press(f, "button1");
            Node(f, "0.9%氯化钠注射液");
            Press(f, "button4");
            Drugs(f, "盐酸哌替啶注射液");
            Press(f, "button1");
            Assert.Equal(new[] { "注射用头孢呋辛钠", "  0.9%氯化钠注射液", "  盐酸哌替啶注射液", "甲硝唑氯化钠注射液", "  盐酸哌替啶注射液", "注射用头孢呋辛钠" }, Tree(f));

            Node(f, "甲硝唑氯化钠注射液");
            Press(f, "button2");
            Assert.Contains(Application.OpenForms.Cast<Form>(), t => t.Text == "提示" && t.Controls.Cast<Control>().Any(c => c.Text == "请先删除子医嘱！"));
            Node(f, "0.9%氯化钠注射液");
            Press(f, "button2");
            Node(f, "注射用头孢呋辛钠");
            typeof(Control).GetMethod("OnDoubleClick", Hidden).Invoke(Find<TreeView>(f, "treeList2"), new object[] { EventArgs.Empty });
            Assert.Equal(new[] { "注射用头孢呋辛钠", "  盐酸哌替啶注射液", "甲硝唑氯化钠注射液", "  盐酸哌替啶注射液" }, Tree(f));
            Answering(() => Press(f, "bt_save"), Reply("数据保存成功！"));
            Assert.Equal(new[] { "1 1", "101 101", "102 101", "104 1" }, Column("SELECT iItemDetailId || ' ' || Parent FROM CPPathItemDetails WHERE iPathAdvice=5 ORDER BY iItemDetailId"));
        }

        /// <summary>
        /// A drug added after a change of stage goes to the stage's first order, in a group of its own.
        /// </summary>
        [Fact]
        public void DrugsAddedAfterAStageChangeGoToItsFirstOrderAndShortcutsSave()
        {
            Form f = Open("drugs", "1");
            Answering(() => Key(f, Keys.S), Reply("数据没有修改，无需保存！"));
            CellMenu(f, "gridControl1", Click(f, "gridControl1", "cItemName", "询问病史及体格检查", "DrAdviceType")).Single(i => i.Text == "长").PerformClick();
            Drugs(f, "甲硝唑氯化钠注射液");
            Press(f, "button1");
            Tab(f, "tabControl1", 1);
            Assert.Empty(Tree(f));
            Drugs(f, "盐酸哌替啶注射液");
            Press(f, "button1");
            Answering(() => Key(f, Keys.S), Reply("数据保存成功！"));
            Assert.Equal(new[] { "101 1 101", "102 6 102" }, Column("SELECT iItemDetailId || ' ' || iPathAdvice || ' ' || Parent FROM CPPathItemDetails WHERE iItemDetailId > 100 ORDER BY 1"));
            Key(f, Keys.Q);
            Assert.True(f.IsDisposed);
        }
    }
}
