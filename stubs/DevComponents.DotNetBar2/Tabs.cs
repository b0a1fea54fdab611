// Stand-in for the DevComponents DotNetBar tab control: TabControl (a tab strip painted above the
// area where the selected tab's attached control shows), TabItem, TabControlPanel and their events.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class TabStripTabChangedEventArgs : EventArgs
    {
    }

    public class TabStripActionEventArgs : EventArgs
    {
        public bool Cancel { get; set; }
        public TabItem TabItem { get; set; }
    }

    /// <summary>One tab: its text and image, and the control shown while it is selected.</summary>
    public class TabItem : BaseItem
    {
        Control m_AttachedControl;
        string m_Text = "";
        internal TabControl Owner;

        public TabItem() { }
        public TabItem(IContainer container) { container?.Add(this); }
        public override string Text { get { return m_Text; } set { m_Text = value ?? ""; Owner?.Invalidate(); } }
        public new Image Image { get { return base.Image; } set { base.Image = value; Owner?.Invalidate(); } }
        public Color BackColor { get; set; }
        public Color BackColor2 { get; set; }
        public Color BorderColor { get; set; }
        public Color TextColor { get; set; }
        public Control AttachedControl
        {
            get { return m_AttachedControl; }
            set
            {
                if (m_AttachedControl == value) return;
                m_AttachedControl = value;
                var panel = value as TabControlPanel;
                if (panel != null && panel.TabItem != this) panel.TabItem = this;
                Owner?.SyncPanels();
            }
        }
        public override string ToString() { return m_Text; }
    }

    /// <summary>The tabs of a TabControl, in strip order.</summary>
    public class TabsCollection : Collection<TabItem>
    {
        readonly TabControl m_Owner;
        internal TabsCollection(TabControl owner) { m_Owner = owner; }
        protected override void InsertItem(int index, TabItem item)
        {
            base.InsertItem(index, item);
            item.Owner = m_Owner;
            m_Owner.TabsChanged();
        }
        protected override void RemoveItem(int index)
        {
            this[index].Owner = null;
            base.RemoveItem(index);
            m_Owner.TabsChanged();
        }
        protected override void ClearItems()
        {
            foreach (var t in this) t.Owner = null;
            base.ClearItems();
            m_Owner.TabsChanged();
        }
    }

    /// <summary>The panel a designer attaches to a tab.</summary>
    public class TabControlPanel : Panel
    {
        TabItem m_TabItem;
        public TabControlPanel() { Dock = DockStyle.Fill; }
        public ItemStyle Style { get; } = new ItemStyle();
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public Color DisabledBackColor { get; set; }
        public TabItem TabItem
        {
            get { return m_TabItem; }
            set { m_TabItem = value; if (value != null && value.AttachedControl != this) value.AttachedControl = this; }
        }
        protected override void OnPaintBackground(PaintEventArgs e)
        {
            StylePainter.Paint(e.Graphics, ClientRectangle, Style, BackColor);
        }
    }

    /// <summary>A tab strip (as many rows as its tabs need) above a client area: the selected tab's
    /// AttachedControl shows there and the other child controls are hidden. Clicking a tab selects it; the
    /// close box raises TabItemClose.</summary>
    public class TabControl : Control, ISupportInitialize
    {
        TabItem m_SelectedTab;
        bool m_Syncing;
        int m_Initializing;
        int m_PendingIndex = -1;
        readonly List<Rectangle> m_TabRects = new List<Rectangle>();
        Rectangle m_CloseRect;

        public TabControl()
        {
            Tabs = new TabsCollection(this);
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
        }

        public TabsCollection Tabs { get; }
        public TabColorScheme ColorScheme { get; } = new TabColorScheme();
        public bool AutoCloseTabs { get; set; }
        /// <summary>
        /// CanReorderTabs only holds the value: tabs cannot be dragged to a new place, unlike
        /// DotNetBar's TabControl.
        /// </summary>
        public bool CanReorderTabs { get; set; }
        public bool CloseButtonOnTabsVisible { get; set; }
        public bool CloseButtonVisible { get; set; }
        /// <summary>
        /// CloseButtonPosition is not read; the strip's close box always sits at its right edge or
        /// on the selected tab.
        /// </summary>
        public eTabCloseButtonPosition CloseButtonPosition { get; set; }
        public Font SelectedTabFont { get; set; }
        /// <summary>
        /// Style, TabAlignment and TabLayoutType are held but not read: the strip is always drawn
        /// at the top and wraps into as many rows as needed, while DotNetBar places it by
        /// TabAlignment and lays tabs out by TabLayoutType.
        /// </summary>
        public eTabStripStyle Style { get; set; }
        public eTabStripAlignment TabAlignment { get; set; }
        public eTabLayoutType TabLayoutType { get; set; }

        public event EventHandler<TabStripTabChangedEventArgs> SelectedTabChanged;
        public event EventHandler<TabStripActionEventArgs> TabItemClose;

        public TabItem SelectedTab
        {
            get { return m_SelectedTab; }
            set { Select(value); }
        }
        public int SelectedTabIndex
        {
            get { return m_SelectedTab == null ? -1 : Tabs.IndexOf(m_SelectedTab); }
            set
            {
                if (m_Initializing > 0 || value >= Tabs.Count) { m_PendingIndex = value; return; }
                Select(value < 0 ? null : Tabs[value]);
            }
        }

        public void BeginInit() { m_Initializing++; }
        public void EndInit()
        {
            if (--m_Initializing > 0) return;
            // The selection the designer code set is applied without raising SelectedTabChanged: the form's
            // handlers run only for selections made once it is initialized.
            if (m_PendingIndex >= 0 && m_PendingIndex < Tabs.Count) m_SelectedTab = Tabs[m_PendingIndex];
            m_PendingIndex = -1;
            SyncPanels();
        }

        void Select(TabItem tab)
        {
            if (tab != null && !Tabs.Contains(tab)) return;
            if (tab == m_SelectedTab) { SyncPanels(); return; }
            m_SelectedTab = tab;
            SyncPanels();
            Invalidate();
            SelectedTabChanged?.Invoke(this, new TabStripTabChangedEventArgs());
        }

        internal void TabsChanged()
        {
            if (m_SelectedTab != null && !Tabs.Contains(m_SelectedTab)) m_SelectedTab = null;
            if (m_SelectedTab == null && Tabs.Count > 0 && m_Initializing == 0)
            {
                int i = m_PendingIndex >= 0 && m_PendingIndex < Tabs.Count ? m_PendingIndex : 0;
                m_PendingIndex = -1;
                Select(Tabs[i]);
            }
            SyncPanels();
            Invalidate();
        }

        /// <summary>Shows the selected tab's attached control over the client area and hides the other children.</summary>
        internal void SyncPanels()
        {
            if (m_Syncing) return;
            m_Syncing = true;
            try
            {
                Control shown = m_SelectedTab?.AttachedControl;
                foreach (Control c in Controls)
                {
                    bool visible = c == shown;
                    if (c.Visible != visible) c.Visible = visible;
                }
                if (shown != null && shown.Parent == this) shown.BringToFront();
            }
            finally { m_Syncing = false; }
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            e.Control.VisibleChanged += Child_VisibleChanged;
            SyncPanels();
        }
        protected override void OnControlRemoved(ControlEventArgs e)
        {
            e.Control.VisibleChanged -= Child_VisibleChanged;
            base.OnControlRemoved(e);
        }
        void Child_VisibleChanged(object sender, EventArgs e)
        {
            if (!m_Syncing && IsHandleCreated) BeginInvoke(new MethodInvoker(SyncPanels));
            else if (!m_Syncing) SyncPanels();
        }

        int m_Rows = 1;
        int RowHeight { get { return Math.Max(Font.Height, (SelectedTabFont ?? Font).Height) + 10; } }
        int StripHeight { get { return RowHeight * m_Rows; } }

        public override Rectangle DisplayRectangle
        {
            get { int h = StripHeight; return new Rectangle(0, h, Width, Math.Max(0, Height - h)); }
        }

        /// <summary>Places the tabs in rows, starting a new row where the next tab would pass the right
        /// edge; when the number of rows changes, the client area below the strip is laid out again.</summary>
        void LayoutTabs()
        {
            m_TabRects.Clear();
            int x = 2, h = RowHeight, rows = 1;
            foreach (var tab in Tabs)
            {
                if (!tab.Visible) { m_TabRects.Add(Rectangle.Empty); continue; }
                Font f = tab == m_SelectedTab && SelectedTabFont != null ? SelectedTabFont : Font;
                int w = TextRenderer.MeasureText(tab.Text, f).Width + 16;
                if (tab.Image != null) w += 18;
                if (CloseButtonOnTabsVisible && tab == m_SelectedTab) w += 14;
                if (x > 2 && x + w > Width) { x = 2; rows++; }
                m_TabRects.Add(new Rectangle(x, 2 + (rows - 1) * h, w, h - 2));
                x += w;
            }
            if (rows != m_Rows) { m_Rows = rows; PerformLayout(); Invalidate(); }
            m_CloseRect = Rectangle.Empty;
            if (m_SelectedTab != null && (CloseButtonOnTabsVisible || CloseButtonVisible))
            {
                if (CloseButtonOnTabsVisible)
                {
                    Rectangle r = m_TabRects[Tabs.IndexOf(m_SelectedTab)];
                    m_CloseRect = new Rectangle(r.Right - 16, r.Top + (r.Height - 10) / 2, 10, 10);
                }
                else m_CloseRect = new Rectangle(Width - 16, (h - 10) / 2, 10, 10);
            }
        }

        static Color Or(Color c, Color fallback) { return c.IsEmpty ? fallback : c; }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            LayoutTabs();
            int h = StripHeight;
            using (var b = new SolidBrush(Or(ColorScheme.TabBackground, SystemColors.Control))) g.FillRectangle(b, 0, 0, Width, h);
            using (var b = new SolidBrush(Or(ColorScheme.TabPanelBackground, BackColor))) g.FillRectangle(b, 0, h, Width, Height - h);
            for (int i = 0; i < Tabs.Count; i++)
            {
                Rectangle r = m_TabRects[i];
                if (r.IsEmpty) continue;
                TabItem tab = Tabs[i];
                bool sel = tab == m_SelectedTab;
                // No hot tracking or gradients are drawn: the TabItemHot colours, the second
                // background colours and TabPanelBorder of the ColorScheme are never read, unlike
                // DotNetBar, which uses them for gradient fills and the tab under the mouse.
                Color back = sel ? Or(ColorScheme.TabItemSelectedBackground, SystemColors.Window) : Or(tab.BackColor, Or(ColorScheme.TabItemBackground, SystemColors.ControlLight));
                Color text = sel ? Or(ColorScheme.TabItemSelectedText, Or(tab.TextColor, ForeColor)) : Or(tab.TextColor, Or(ColorScheme.TabItemText, ForeColor));
                using (var b = new SolidBrush(back)) g.FillRectangle(b, r);
                using (var p = new Pen(Or(tab.BorderColor, Or(sel ? ColorScheme.TabItemSelectedBorder : ColorScheme.TabItemBorder, SystemColors.ControlDark))))
                    g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height);
                int tx = r.X + 8;
                if (tab.Image != null) { g.DrawImage(tab.Image, new Rectangle(tx, r.Y + (r.Height - 16) / 2, 16, 16)); tx += 18; }
                Font f = sel && SelectedTabFont != null ? SelectedTabFont : Font;
                TextRenderer.DrawText(g, tab.Text, f, new Rectangle(tx, r.Y, r.Right - tx, r.Height), text, TextFormatFlags.VerticalCenter | TextFormatFlags.Left | TextFormatFlags.EndEllipsis);
            }
            if (!m_CloseRect.IsEmpty)
            {
                g.DrawLine(SystemPens.ControlText, m_CloseRect.Left, m_CloseRect.Top, m_CloseRect.Right, m_CloseRect.Bottom);
                g.DrawLine(SystemPens.ControlText, m_CloseRect.Left, m_CloseRect.Bottom, m_CloseRect.Right, m_CloseRect.Top);
            }
            using (var p = new Pen(Or(ColorScheme.TabBorder, SystemColors.ControlDark))) g.DrawLine(p, 0, h - 1, Width, h - 1);
            base.OnPaint(e);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (e.Button != MouseButtons.Left || e.Y >= StripHeight) return;
            LayoutTabs();
            if (!m_CloseRect.IsEmpty && Rectangle.Inflate(m_CloseRect, 3, 3).Contains(e.Location))
            {
                CloseTab(m_SelectedTab);
                return;
            }
            for (int i = 0; i < m_TabRects.Count; i++)
                if (m_TabRects[i].Contains(e.Location)) { Select(Tabs[i]); break; }
        }

        /// <summary>Raises TabItemClose; unless cancelled and when AutoCloseTabs is set, removes the tab and its control.</summary>
        void CloseTab(TabItem tab)
        {
            if (tab == null) return;
            var args = new TabStripActionEventArgs { TabItem = tab };
            TabItemClose?.Invoke(this, args);
            if (args.Cancel || !AutoCloseTabs) return;
            int index = Tabs.IndexOf(tab);
            Control attached = tab.AttachedControl;
            Tabs.Remove(tab);
            if (attached != null && attached.Parent == this) Controls.Remove(attached);
            if (m_SelectedTab == null && Tabs.Count > 0) Select(Tabs[Math.Min(index, Tabs.Count - 1)]);
        }
    }
}
