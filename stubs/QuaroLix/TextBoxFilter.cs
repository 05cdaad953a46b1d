// Stand-in for QuaroLix.UI.TextBoxFilter, the client's search box that cannot be had: a text box that
// filters a DataView by what is typed, together with the view's own filter, also one set later.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace QuaroLix.UI
{
    public class TextBoxFilter : TextBox
    {
        DataView view;
        List<string> fields;
        string baseFilter = "", ownFilter;

        /// <summary>
        /// From now on the text filters the view: it keeps the rows where one of the fields holds
        /// it, among those that the view's own filter keeps, also when that filter changes.
        /// </summary>
        public void Init(DataView view, List<string> fields)
        {
            if (this.view != null) this.view.ListChanged -= ViewChanged;
            view.ListChanged += ViewChanged;
            this.view = view;
            this.fields = fields;
            ownFilter = null;
            if (Text != "") Filter();
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            if (view != null) Filter();
        }

        void ViewChanged(object sender, ListChangedEventArgs e)
        {
            if (Text != "" && view.RowFilter != ownFilter) Filter();
        }

        void Filter()
        {
            // A filter that this box did not set is the view's own, set since this box last filtered.
            if (view.RowFilter != ownFilter) baseFilter = view.RowFilter;
            string text = Regex.Replace(Text.Trim(), @"[\[\]\*%]", "[$0]").Replace("'", "''");
            List<string> likes = new List<string>();
            if (text != "")
                foreach (string field in fields)
                    likes.Add("Convert([" + field + "], 'System.String') LIKE '%" + text + "%'");
            string search = likes.Count == 0 ? "" : "(" + string.Join(" OR ", likes) + ")";
            ownFilter = baseFilter == "" || search == "" ? baseFilter + search : "(" + baseFilter + ") AND " + search;
            view.RowFilter = ownFilter;
        }
    }
}
