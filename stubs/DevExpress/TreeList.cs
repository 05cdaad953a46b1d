// Stand-in for DevExpress XtraTreeList, the tree that cannot be had: a Windows Forms TreeView that
// shows the rows of its data source, each under the row whose KeyFieldName is its ParentFieldName,
// with the visible columns' values as the node's text. A right click on a node offers those columns
// to edit: one with a lookup offers the lookup's rows, another a box whose text is written when the
// menu closes (Enter or a click elsewhere).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraTreeList.Columns;
using DevExpress.XtraTreeList.Nodes;

namespace DevExpress.XtraTreeList
{
    public class TreeList : TreeView, ISupportInitialize
    {
        DataView view;

        public TreeList()
        {
            HideSelection = false;
        }

        public string KeyFieldName { get; set; } = "ID";
        public string ParentFieldName { get; set; } = "ParentID";
        public List<TreeListColumn> Columns { get; } = new List<TreeListColumn>();

        public object DataSource
        {
            get { return view; }
            set
            {
                if (view != null) view.ListChanged -= DataChanged;
                view = value as DataView ?? (value as DataTable)?.DefaultView;
                if (view != null) view.ListChanged += DataChanged;
                Fill();
            }
        }

        public TreeListNode FocusedNode
        {
            get { return SelectedNode as TreeListNode; }
        }

        /// <summary>
        /// The node's DataRowView, or null for no node.
        /// </summary>
        public object GetDataRecordByNode(TreeListNode node)
        {
            return node == null ? null : node.Tag;
        }

        /// <summary>
        /// Deletes the node's row from the data source.
        /// </summary>
        public void DeleteNode(TreeListNode node)
        {
            ((DataRowView)node.Tag).Delete();
        }

        protected override void OnNodeMouseClick(TreeNodeMouseClickEventArgs e)
        {
            base.OnNodeMouseClick(e);
            if (e.Button != MouseButtons.Right) return;
            SelectedNode = e.Node;
            DataRowView row = (DataRowView)e.Node.Tag;
            ContextMenuStrip menu = new ContextMenuStrip();
            foreach (TreeListColumn c in Columns.Where(c => c.Visible).OrderBy(c => c.VisibleIndex))
            {
                string field = c.FieldName;
                ToolStripMenuItem cell = new ToolStripMenuItem(c.Caption + ": " + CellText(row, c));
                RepositoryItemLookUpEdit lookUp = c.ColumnEdit as RepositoryItemLookUpEdit;
                if (lookUp != null)
                    foreach (KeyValuePair<object, string> item in lookUp.Items())
                    {
                        object value = item.Key;
                        cell.DropDownItems.Add(item.Value, null, delegate { row.Row[field] = value; });
                    }
                else
                {
                    ToolStripTextBox box = new ToolStripTextBox { Text = Convert.ToString(row[field]) };
                    // Mono leaves the menu open when a click elsewhere closes the box's drop-down.
                    cell.DropDown.Closed += (sender, closed) =>
                    {
                        if (closed.CloseReason == ToolStripDropDownCloseReason.AppClicked) menu.Close();
                        // Escape leaves the cell as it was.
                        if (closed.CloseReason == ToolStripDropDownCloseReason.Keyboard) box.Text = Convert.ToString(row[field]);
                    };
                    menu.Closed += delegate
                    {
                        // Text the column cannot take is dropped, as the grid drops it.
                        try
                        {
                            if (box.Text != Convert.ToString(row[field])) row.Row[field] = box.Text == "" ? DBNull.Value : (object)box.Text;
                        }
                        catch (ArgumentException)
                        {
                        }
                    };
                    cell.DropDownItems.Add(box);
                }
                menu.Items.Add(cell);
            }
            menu.Show(this, e.Location);
        }

        void DataChanged(object sender, ListChangedEventArgs e)
        {
            Fill();
        }

        /// <summary>
        /// A row whose parent is itself or not among the rows is a root; all nodes show expanded. The
        /// focus stays on its row.
        /// </summary>
        void Fill()
        {
            DataRow focused = FocusedNode == null ? null : ((DataRowView)FocusedNode.Tag).Row;
            List<TreeListNode> all = new List<TreeListNode>();
            Dictionary<string, TreeListNode> byKey = new Dictionary<string, TreeListNode>();
            if (view != null)
                foreach (DataRowView row in view)
                {
                    TreeListNode node = new TreeListNode { Tag = row, Text = string.Join("  ", Columns.Where(c => c.Visible).OrderBy(c => c.VisibleIndex).Select(c => CellText(row, c))) };
                    all.Add(node);
                    byKey[Convert.ToString(row[KeyFieldName])] = node;
                }
            BeginUpdate();
            Nodes.Clear();
            foreach (TreeListNode node in all)
            {
                DataRowView row = (DataRowView)node.Tag;
                string parent = Convert.ToString(row[ParentFieldName]);
                TreeListNode parentNode;
                if (parent != Convert.ToString(row[KeyFieldName]) && byKey.TryGetValue(parent, out parentNode)) parentNode.Nodes.Add(node);
                else Nodes.Add(node);
            }
            EndUpdate();
            ExpandAll();
            SelectedNode = all.FirstOrDefault(n => ((DataRowView)n.Tag).Row == focused) ?? (Nodes.Count > 0 ? Nodes[0] : null);
        }

        static string CellText(DataRowView row, TreeListColumn c)
        {
            object value = row.DataView.Table.Columns.Contains(c.FieldName) ? row[c.FieldName] : null;
            RepositoryItemLookUpEdit lookUp = c.ColumnEdit as RepositoryItemLookUpEdit;
            return lookUp != null ? lookUp.GetDisplayText(value) : Convert.ToString(value);
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace DevExpress.XtraTreeList.Nodes
{
    public class TreeListNode : TreeNode
    {
    }
}

namespace DevExpress.XtraTreeList.Columns
{
    public class TreeListColumn
    {
        public string Name { get; set; }
        public string Caption { get; set; }
        public string FieldName { get; set; } = "";
        public bool Visible { get; set; }
        public int VisibleIndex { get; set; } = -1;
        public int Width { get; set; } = 75;
        public RepositoryItem ColumnEdit { get; set; }
    }
}
