// Stand-in for DevExpress XtraTreeList, the tree that cannot be had: a Windows Forms TreeView that
// shows the rows of its data source, each under the row whose KeyFieldName is its ParentFieldName,
// with the visible columns' values as the node's text.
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
