// Stand-in for Infragistics.Win.UltraWinListView: a details list with a main column, sub item
// columns and item images, built on System.Windows.Forms.ListView.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinListView
{
    public enum UltraListViewStyle { List, Details, Icons }

    public enum Sorting { None, Ascending, Descending }

    public class UltraListViewColumnBase
    {
        public DefaultableBoolean AllowMoving { get; set; }
        public DefaultableBoolean AllowSizing { get; set; }
        public DefaultableBoolean AllowSorting { get; set; }
        public string Key { get; set; }
        public string Text { get; set; }
        public int Width { get; set; } = 100;
    }

    public class UltraListViewMainColumn : UltraListViewColumnBase
    {
        public Appearance ItemAppearance { get; set; }
        public Sorting Sorting { get; set; }
    }

    public class UltraListViewSubItemColumn : UltraListViewColumnBase
    {
        public UltraListViewSubItemColumn(string key) { Key = key; }
        public Appearance SubItemAppearance { get; set; }
    }

    public class UltraListViewSubItemColumnsCollection : IEnumerable<UltraListViewSubItemColumn>
    {
        readonly UltraListView Owner;
        readonly List<UltraListViewSubItemColumn> Columns = new List<UltraListViewSubItemColumn>();

        internal UltraListViewSubItemColumnsCollection(UltraListView owner) { Owner = owner; }

        public UltraListViewSubItemColumn this[string key] { get { return Columns.First(column => column.Key == key); } }

        internal int IndexOf(UltraListViewSubItemColumn column) { return Columns.IndexOf(column); }

        public void AddRange(UltraListViewSubItemColumn[] columns)
        {
            Columns.AddRange(columns);
            Owner.BuildColumns();
        }

        public IEnumerator<UltraListViewSubItemColumn> GetEnumerator() { return Columns.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class UltraListViewSubItem
    {
        readonly ListViewItem.ListViewSubItem Cell;

        internal UltraListViewSubItem(ListViewItem.ListViewSubItem cell) { Cell = cell; }

        public object Value
        {
            get { return Cell.Tag; }
            set { Cell.Tag = value; Cell.Text = Convert.ToString(value); }
        }
    }

    /// <summary>
    /// A row: Value is the main column's text, Appearance.Image the index of its image.
    /// </summary>
    public class UltraListViewItem
    {
        internal readonly ListViewItem Row = new ListViewItem();
        readonly UltraListView Owner;
        object _Value;

        internal UltraListViewItem(UltraListView owner, object value)
        {
            Owner = owner;
            Row.Tag = this;
            Value = value;
            Appearance.Changed += (sender, e) => Row.ImageIndex = Convert.ToInt32(Appearance.Image);
        }

        public object Tag { get; set; }
        public Appearance Appearance { get; } = new Appearance();
        public string Text { get { return Row.Text; } }

        public object Value
        {
            get { return _Value; }
            set { _Value = value; Row.Text = Convert.ToString(value); }
        }

        public UltraListViewSubItem SubItems(UltraListViewSubItemColumn column)
        {
            int index = Owner.SubItemColumns.IndexOf(column) + 1;
            while (Row.SubItems.Count <= index) Row.SubItems.Add("");
            return new UltraListViewSubItem(Row.SubItems[index]);
        }
    }

    public class UltraListViewItemsCollection : IEnumerable<UltraListViewItem>
    {
        readonly UltraListView Owner;

        internal UltraListViewItemsCollection(UltraListView owner) { Owner = owner; }

        /// <summary>
        /// The key argument is ignored in this stub, unlike Infragistics, which keeps it on the
        /// item for lookup by key.
        /// </summary>
        public UltraListViewItem Add(string key, object value)
        {
            var item = new UltraListViewItem(Owner, value);
            Owner.Inner.Items.Add(item.Row);
            return item;
        }

        public void Clear() { Owner.Inner.Items.Clear(); }

        public IEnumerator<UltraListViewItem> GetEnumerator()
        {
            return Owner.Inner.Items.Cast<ListViewItem>().Select(row => (UltraListViewItem)row.Tag).ToList().GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class UltraListViewSelectedItems
    {
        readonly UltraListView Owner;

        internal UltraListViewSelectedItems(UltraListView owner) { Owner = owner; }

        public object[] All
        {
            get { return Owner.Inner.SelectedItems.Cast<ListViewItem>().Select(row => row.Tag).ToArray(); }
        }
    }

    public class UltraListViewItemSettings
    {
        public DefaultableBoolean AllowEdit { get; set; }
    }

    public class UltraListViewViewSettings
    {
        readonly ListView Inner;

        internal UltraListViewViewSettings(ListView inner) { Inner = inner; }

        public ImageList ImageList
        {
            get { return Inner.SmallImageList; }
            set { Inner.SmallImageList = value; }
        }

        public Size ImageSize { get; set; }
    }

    public class ItemDoubleClickEventArgs : EventArgs
    {
        public ItemDoubleClickEventArgs(UltraListViewItem item) { Item = item; }
        public UltraListViewItem Item { get; private set; }
    }

    public class UltraListView : Control, ISupportInitialize
    {
        /// <summary>
        /// The inner ListView always shows details; the View property set on this control is stored
        /// but never applied in this stub, unlike Infragistics, which switches the display style.
        /// </summary>
        internal readonly ListView Inner = new ListView { Dock = DockStyle.Fill, View = System.Windows.Forms.View.Details, FullRowSelect = true, HideSelection = false };

        public UltraListView()
        {
            Items = new UltraListViewItemsCollection(this);
            SubItemColumns = new UltraListViewSubItemColumnsCollection(this);
            SelectedItems = new UltraListViewSelectedItems(this);
            ViewSettingsDetails = new UltraListViewViewSettings(Inner);
            // All three view settings wrap the same inner ListView, so an ImageList set on any of
            // them replaces the one small image list for all views; ImageSize is stored but never
            // applied.
            ViewSettingsIcons = new UltraListViewViewSettings(Inner);
            ViewSettingsList = new UltraListViewViewSettings(Inner);
            Controls.Add(Inner);
            Inner.MouseDoubleClick += (sender, e) =>
            {
                ListViewItem row = Inner.GetItemAt(e.X, e.Y);
                if (row != null) ItemDoubleClick?.Invoke(this, new ItemDoubleClickEventArgs((UltraListViewItem)row.Tag));
            };
        }

        public event EventHandler<ItemDoubleClickEventArgs> ItemDoubleClick;

        public UltraListViewMainColumn MainColumn { get; } = new UltraListViewMainColumn();
        public UltraListViewSubItemColumnsCollection SubItemColumns { get; private set; }
        public UltraListViewItemsCollection Items { get; private set; }
        public UltraListViewSelectedItems SelectedItems { get; private set; }
        public UltraListViewItemSettings ItemSettings { get; } = new UltraListViewItemSettings();
        public UltraListViewViewSettings ViewSettingsDetails { get; private set; }
        public UltraListViewViewSettings ViewSettingsIcons { get; private set; }
        public UltraListViewViewSettings ViewSettingsList { get; private set; }
        public UltraListViewStyle View { get; set; }

        internal void BuildColumns()
        {
            Inner.Columns.Clear();
            Inner.Columns.Add(MainColumn.Text, MainColumn.Width);
            foreach (UltraListViewSubItemColumn column in SubItemColumns)
            {
                Inner.Columns.Add(column.Text, column.Width, column.SubItemAppearance?.TextHAlignAsString == "Right" ? HorizontalAlignment.Right : HorizontalAlignment.Left);
            }
        }

        public void BeginInit() { }

        public void EndInit()
        {
            Inner.Sorting = (SortOrder)MainColumn.Sorting;
        }
    }
}
