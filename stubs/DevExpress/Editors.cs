// Stand-in for DevExpress XtraEditors, which cannot be had: a button, a group panel with a caption, a
// date editor, and the grid's lookup and check editors.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors
{
    public class SimpleButton : Button
    {
    }

    /// <summary>
    /// A date and time picker whose EditValue is its date and time.
    /// </summary>
    public class DateEdit : DateTimePicker
    {
        public DateEdit()
        {
            Format = DateTimePickerFormat.Custom;
            CustomFormat = "yyyy-MM-dd HH:mm";
        }

        public object EditValue
        {
            get { return Value; }
            set { Value = (DateTime)value; }
        }
    }

    /// <summary>
    /// A panel with a border and, unless ShowCaption is off, its Text as a caption on top.
    /// </summary>
    public class GroupControl : Panel, ISupportInitialize
    {
        bool showCaption;

        public GroupControl()
        {
            BorderStyle = BorderStyle.FixedSingle;
            ShowCaption = true;
        }

        public bool ShowCaption
        {
            get { return showCaption; }
            set
            {
                showCaption = value;
                Padding = new Padding(2, value ? Font.Height + 6 : 2, 2, 2);
                Invalidate();
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (showCaption) TextRenderer.DrawText(e.Graphics, Text, Font, new Point(4, 3), ForeColor);
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            Invalidate();
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace DevExpress.XtraEditors.Controls
{
    public enum ButtonPredefines { Combo, Ellipsis, Glyph }

    public class EditorButton
    {
        public EditorButton(ButtonPredefines kind)
        {
            Kind = kind;
        }

        public ButtonPredefines Kind { get; set; }
    }

    public class LookUpColumnInfo
    {
        public LookUpColumnInfo(string fieldName)
        {
            FieldName = fieldName;
        }

        public string FieldName { get; set; }
    }

    public class ButtonPressedEventArgs : EventArgs
    {
        public ButtonPressedEventArgs(EditorButton button)
        {
            Button = button;
        }

        public EditorButton Button { get; private set; }
    }

    public delegate void ButtonPressedEventHandler(object sender, ButtonPressedEventArgs e);
}

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItem : Component, ISupportInitialize
    {
        public string Name { get; set; }
        public bool AutoHeight { get; set; } = true;
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>
    /// A check box for values that are ValueChecked or ValueUnchecked.
    /// </summary>
    public class RepositoryItemCheckEdit : RepositoryItem
    {
        public object ValueChecked { get; set; } = true;
        public object ValueUnchecked { get; set; } = false;

        internal bool IsChecked(object value)
        {
            return value is bool ? (bool)value : Convert.ToString(value) == Convert.ToString(ValueChecked);
        }
    }

    /// <summary>
    /// Shows, for a value, the DisplayMember of the DataSource row whose ValueMember holds it, and
    /// offers those rows to choose from; buttons other than the drop-down one raise ButtonClick.
    /// </summary>
    public class RepositoryItemLookUpEdit : RepositoryItem
    {
        public object DataSource { get; set; }
        public string DisplayMember { get; set; }
        public string ValueMember { get; set; }
        public string NullText { get; set; } = "";
        public List<LookUpColumnInfo> Columns { get; } = new List<LookUpColumnInfo>();
        public List<EditorButton> Buttons { get; } = new List<EditorButton>();
        public event ButtonPressedEventHandler ButtonClick;

        internal IEnumerable<KeyValuePair<object, string>> Items()
        {
            DataView view = DataSource as DataView ?? (DataSource as DataTable)?.DefaultView;
            if (view == null || ValueMember == null || DisplayMember == null) yield break;
            foreach (DataRowView row in view)
                yield return new KeyValuePair<object, string>(row[ValueMember], Convert.ToString(row[DisplayMember]));
        }

        internal string GetDisplayText(object value)
        {
            if (value == null || value == DBNull.Value) return NullText;
            foreach (KeyValuePair<object, string> item in Items())
                if (Convert.ToString(item.Key) == Convert.ToString(value)) return item.Value;
            return "";
        }

        internal void PressButton(EditorButton button)
        {
            ButtonClick?.Invoke(this, new ButtonPressedEventArgs(button));
        }
    }
}
