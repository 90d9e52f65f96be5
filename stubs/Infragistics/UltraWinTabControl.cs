// Stand-in for Infragistics.Win.UltraWinTabControl: tabs that show their pages, with a close
// button on each tab, built on System.Windows.Forms.TabControl.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabs
{
    public enum TabCloseButtonLocation { None, Tab }
}

namespace Infragistics.Win.UltraWinTabControl
{
    using Infragistics.Win.UltraWinTabs;

    public class UltraTabPageControl : TabPage
    {
    }

    /// <summary>
    /// Controls shown on every tab; the managers put none there.
    /// </summary>
    public class UltraTabSharedControlsPage : Panel
    {
    }

    public class UltraTab : IDisposable
    {
        public UltraTab()
        {
            TabPage = new UltraTabPageControl { Tag = this };
        }

        public UltraTabPageControl TabPage { get; private set; }
        public object Tag { get; set; }

        string _Text = "";
        public string Text
        {
            get { return _Text; }
            set { _Text = value; TabPage.Text = value + "    "; }
        }

        public void Dispose()
        {
            TabPage.Dispose();
        }
    }

    public class TabPageMargins_cls
    {
        public int Left { get; set; }
        public int Right { get; set; }
        public int Top { get; set; }
        public int Bottom { get; set; }
    }

    public class UltraTabsCollection : IEnumerable<UltraTab>
    {
        readonly UltraTabControl Owner;
        readonly List<UltraTab> Tabs = new List<UltraTab>();

        internal UltraTabsCollection(UltraTabControl owner)
        {
            Owner = owner;
        }

        public int Count { get { return Tabs.Count; } }

        public UltraTab this[int index] { get { return Tabs[index]; } }

        public void Add(UltraTab tab)
        {
            Tabs.Add(tab);
            Owner.Inner.TabPages.Add(tab.TabPage);
        }

        internal void Remove(UltraTab tab)
        {
            int index = Tabs.IndexOf(tab);
            bool wasSelected = Owner.Inner.SelectedTab == tab.TabPage;
            Tabs.Remove(tab);
            Owner.Inner.TabPages.Remove(tab.TabPage);
            if (wasSelected && Tabs.Count > 0)
            {
                // The next tab is chosen and shown, as a click on it would do.
                Owner.Inner.SelectedIndex = -1;
                Owner.Inner.SelectedIndex = Math.Min(index, Tabs.Count - 1);
            }
        }

        public void Clear()
        {
            Tabs.Clear();
            Owner.Inner.TabPages.Clear();
        }

        public IEnumerator<UltraTab> GetEnumerator() { return Tabs.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class TabClosedEventArgs : EventArgs
    {
        public TabClosedEventArgs(UltraTab tab) { Tab = tab; }
        public UltraTab Tab { get; private set; }
    }

    public class SelectedTabChangedEventArgs : EventArgs
    {
        public SelectedTabChangedEventArgs(UltraTab tab) { Tab = tab; }
        public UltraTab Tab { get; private set; }
    }

    /// <summary>
    /// Choosing or setting a tab raises SelectedTabChanged; the "x" on a tab removes it and
    /// raises TabClosed.
    /// </summary>
    public class UltraTabControl : Control, ISupportInitialize
    {
        internal readonly TabControl Inner = new TabControl { Dock = DockStyle.Fill, DrawMode = TabDrawMode.OwnerDrawFixed };
        UltraTabSharedControlsPage _SharedControlsPage;

        public UltraTabControl()
        {
            Tabs = new UltraTabsCollection(this);
            Controls.Add(Inner);
            Inner.DrawItem += Inner_DrawItem;
            Inner.MouseDown += Inner_MouseDown;
            Inner.SelectedIndexChanged += (sender, e) =>
            {
                if (SelectedTab != null) SelectedTabChanged?.Invoke(this, new SelectedTabChangedEventArgs(SelectedTab));
            };
        }

        public event EventHandler<TabClosedEventArgs> TabClosed;
        public event EventHandler<SelectedTabChangedEventArgs> SelectedTabChanged;

        public UltraTabsCollection Tabs { get; private set; }
        /// <summary>
        /// AllowTabMoving and TabPadding are only stored in this stub; the inner TabControl never
        /// uses them, unlike Infragistics, which lets tabs be dragged and pads them.
        /// </summary>
        public bool AllowTabMoving { get; set; }
        public TabCloseButtonLocation CloseButtonLocation { get; set; }
        public Size TabPadding { get; set; }
        public TabPageMargins_cls TabPageMargins { get; } = new TabPageMargins_cls();

        public UltraTabSharedControlsPage SharedControlsPage
        {
            get { return _SharedControlsPage; }
            set { _SharedControlsPage = value; value.Visible = false; }
        }

        public UltraTab SelectedTab
        {
            get { return Inner.SelectedTab == null ? null : (UltraTab)Inner.SelectedTab.Tag; }
            set
            {
                if (Inner.SelectedTab == value.TabPage) return;
                Inner.SelectedTab = value.TabPage;
            }
        }

        public void BeginInit() { }
        public void EndInit() { }

        Rectangle CloseButtonRect(int index)
        {
            Rectangle tabRect = Inner.GetTabRect(index);
            return new Rectangle(tabRect.Right - 16, tabRect.Top + (tabRect.Height - 12) / 2, 12, 12);
        }

        void Inner_DrawItem(object sender, DrawItemEventArgs e)
        {
            Rectangle tabRect = Inner.GetTabRect(e.Index);
            TextRenderer.DrawText(e.Graphics, ((UltraTab)Inner.TabPages[e.Index].Tag).Text, Font, tabRect, ForeColor,
                TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
            if (CloseButtonLocation == TabCloseButtonLocation.Tab)
            {
                TextRenderer.DrawText(e.Graphics, "x", Font, CloseButtonRect(e.Index), ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            }
        }

        void Inner_MouseDown(object sender, MouseEventArgs e)
        {
            if (CloseButtonLocation != TabCloseButtonLocation.Tab) return;
            for (int index = 0; index < Inner.TabCount; index++)
            {
                if (CloseButtonRect(index).Contains(e.Location))
                {
                    var tab = (UltraTab)Inner.TabPages[index].Tag;
                    Tabs.Remove(tab);
                    TabClosed?.Invoke(this, new TabClosedEventArgs(tab));
                    return;
                }
            }
        }
    }
}
