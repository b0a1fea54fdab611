// Stand-in for the DevComponents DotNetBar panels: PanelEx, ExpandablePanel (a panel with a title bar),
// Controls.GroupPanel (a captioned group) and ExpandableSplitter (a splitter that collapses the control
// it sits beside), over WinForms Panel, GroupBox and Splitter.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class ExpandedChangeEventArgs : EventArgs
    {
    }

    static class StylePainter
    {
        /// <summary>
        /// A ColorEx that names only a ColorSchemePart counts as unset here and gives the fallback,
        /// whereas DotNetBar takes such a colour from the colour scheme.
        /// </summary>
        internal static Color Pick(ColorEx c, Color fallback) { return c == null || c.Color.IsEmpty ? fallback : c.Color; }

        /// <summary>Fills r with the style's two-colour gradient and draws its border.</summary>
        internal static void Paint(Graphics g, Rectangle r, ItemStyle s, Color back)
        {
            if (r.Width <= 0 || r.Height <= 0) return;
            Color c1 = Pick(s.BackColor1, back), c2 = Pick(s.BackColor2, c1);
            using (var b = new LinearGradientBrush(r, c1, c2, s.GradientAngle)) g.FillRectangle(b, r);
            if (s.Border != eBorderType.None)
            {
                // Every border type but None is drawn as a one-pixel line with square corners,
                // since BorderWidth, CornerType and CornerDiameter are not read; DotNetBar draws
                // the chosen border type, width and rounded corners.
                using (var p = new Pen(Pick(s.BorderColor, SystemColors.ControlDark)))
                {
                    Rectangle e = new Rectangle(r.X, r.Y, r.Width - 1, r.Height - 1);
                    if ((s.BorderSide & eBorderSide.Left) != 0) g.DrawLine(p, e.Left, e.Top, e.Left, e.Bottom);
                    if ((s.BorderSide & eBorderSide.Right) != 0) g.DrawLine(p, e.Right, e.Top, e.Right, e.Bottom);
                    if ((s.BorderSide & eBorderSide.Top) != 0) g.DrawLine(p, e.Left, e.Top, e.Right, e.Top);
                    if ((s.BorderSide & eBorderSide.Bottom) != 0) g.DrawLine(p, e.Left, e.Bottom, e.Right, e.Bottom);
                }
            }
        }

        internal static void Text(Graphics g, Rectangle r, string text, Font f, Color c, StringAlignment a)
        {
            if (string.IsNullOrEmpty(text)) return;
            using (var sf = new StringFormat { Alignment = a, LineAlignment = StringAlignment.Center, Trimming = StringTrimming.EllipsisCharacter })
            using (var b = new SolidBrush(c)) g.DrawString(text, f, b, r, sf);
        }
    }

    /// <summary>A panel painted with an ItemStyle (gradient, border) that shows its Text.</summary>
    public class PanelEx : Panel
    {
        public PanelEx()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint, true);
        }
        public ItemStyle Style { get; } = new ItemStyle();
        /// <summary>
        /// StyleMouseOver and StyleMouseDown are stored but never applied, unlike DotNetBar's
        /// PanelEx, which paints with them while the mouse is over or pressed on it.
        /// </summary>
        public ItemStyle StyleMouseOver { get; } = new ItemStyle();
        public ItemStyle StyleMouseDown { get; } = new ItemStyle();
        public Color CanvasColor { get; set; } = SystemColors.Control;
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public Color DisabledBackColor { get; set; }
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always)]
        public override string Text { get { return base.Text; } set { base.Text = value; Invalidate(); } }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            Color back = !Enabled && !DisabledBackColor.IsEmpty ? DisabledBackColor : BackColor;
            StylePainter.Paint(e.Graphics, ClientRectangle, Style, back);
        }
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            StylePainter.Text(e.Graphics, ClientRectangle, Text, Style.Font ?? Font, StylePainter.Pick(Style.ForeColor, ForeColor), Style.Alignment);
        }
    }

    /// <summary>A panel with a title bar (TitleText, TitleStyle) above its contents; its expand button
    /// collapses it to the title bar and expands it again.</summary>
    public class ExpandablePanel : Panel
    {
        string m_TitleText = "";
        bool m_Expanded = true;
        int m_ExpandedHeight;

        public ExpandablePanel()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint, true);
            TitleStyle.Border = eBorderType.SingleLine;
        }
        public ItemStyle Style { get; } = new ItemStyle();
        public ItemStyle TitleStyle { get; } = new ItemStyle();
        public Color CanvasColor { get; set; } = SystemColors.Control;
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public Color DisabledBackColor { get; set; }
        public bool ExpandButtonVisible { get; set; } = true;
        public bool HideControlsWhenCollapsed { get; set; }
        const int TitleHeight = 26;
        public string TitleText
        {
            get { return m_TitleText; }
            set { m_TitleText = value ?? ""; Invalidate(new Rectangle(0, 0, Width, TitleHeight)); }
        }
        public override Rectangle DisplayRectangle
        {
            get { Rectangle r = base.DisplayRectangle; r.Y += TitleHeight; r.Height = Math.Max(0, r.Height - TitleHeight); return r; }
        }
        protected override void OnPaintBackground(PaintEventArgs e)
        {
            StylePainter.Paint(e.Graphics, ClientRectangle, Style, BackColor);
            StylePainter.Paint(e.Graphics, new Rectangle(0, 0, Width, TitleHeight), TitleStyle, SystemColors.ActiveCaption);
        }
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var r = new Rectangle(4, 0, Width - (ExpandButtonVisible ? 24 : 8), TitleHeight);
            StylePainter.Text(e.Graphics, r, m_TitleText, TitleStyle.Font ?? Font, StylePainter.Pick(TitleStyle.ForeColor, ForeColor), TitleStyle.Alignment);
            if (ExpandButtonVisible)
            {
                int cx = Width - 12, cy = TitleHeight / 2;
                var pts = m_Expanded ? new[] { new Point(cx - 4, cy + 2), new Point(cx + 4, cy + 2), new Point(cx, cy - 2) }
                                     : new[] { new Point(cx - 4, cy - 2), new Point(cx + 4, cy - 2), new Point(cx, cy + 2) };
                e.Graphics.FillPolygon(SystemBrushes.ControlText, pts);
            }
        }
        /// <summary>
        /// Collapsing here is immediate and raises no event, unlike DotNetBar's ExpandablePanel,
        /// which reports it through ExpandedChanged.
        /// </summary>
        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            if (!ExpandButtonVisible || e.Y >= TitleHeight || e.X <= Width - 24) return;
            m_Expanded = !m_Expanded;
            if (!m_Expanded) { m_ExpandedHeight = Height; Height = TitleHeight; }
            else Height = m_ExpandedHeight;
            if (HideControlsWhenCollapsed) foreach (Control c in Controls) c.Visible = m_Expanded;
        }
    }

    /// <summary>A splitter that collapses (hides) its ExpandableControl and shows it again: double-click
    /// it or set Expanded.</summary>
    public class ExpandableSplitter : Splitter
    {
        Control m_ExpandableControl;
        bool m_Expanded = true;

        public Control ExpandableControl
        {
            get { return m_ExpandableControl; }
            set { m_ExpandableControl = value; if (value != null && !m_Expanded) value.Visible = false; }
        }
        public bool Expanded
        {
            get { return m_Expanded; }
            set
            {
                if (m_Expanded == value) return;
                m_Expanded = value;
                if (m_ExpandableControl != null) m_ExpandableControl.Visible = value;
                Invalidate();
                ExpandedChanged?.Invoke(this, new ExpandedChangeEventArgs());
            }
        }
        public event EventHandler<ExpandedChangeEventArgs> ExpandedChanged;

        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            Expanded = !m_Expanded;
        }
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var r = ClientRectangle;
            if (r.Width <= 0 || r.Height <= 0) return;
            Color c1 = BackColor, c2 = BackColor2.IsEmpty ? BackColor : BackColor2;
            bool vertical = Dock == DockStyle.Left || Dock == DockStyle.Right;
            using (var b = new LinearGradientBrush(r, c1, c2, vertical ? 0f : 90f)) e.Graphics.FillRectangle(b, r);
            // grip: a short row of dots in the middle
            using (var dark = new SolidBrush(GripDarkColor.IsEmpty ? SystemColors.ControlDark : GripDarkColor))
            {
                for (int i = -3; i <= 3; i++)
                {
                    int x = vertical ? r.Width / 2 - 1 : r.Width / 2 + i * 4, y = vertical ? r.Height / 2 + i * 4 : r.Height / 2 - 1;
                    e.Graphics.FillRectangle(dark, x, y, 2, 2);
                }
            }
        }

        public eSplitterStyle Style { get; set; }
        public Color BackColor2 { get; set; }
        public eColorSchemePart BackColorSchemePart { get; set; }
        public eColorSchemePart BackColor2SchemePart { get; set; }
        /// <summary>
        /// The expand, grip-light and hot colours and every scheme part are held but never read,
        /// and no expand button is drawn; DotNetBar's ExpandableSplitter paints with them.
        /// </summary>
        public Color ExpandFillColor { get; set; }
        public eColorSchemePart ExpandFillColorSchemePart { get; set; }
        public Color ExpandLineColor { get; set; }
        public eColorSchemePart ExpandLineColorSchemePart { get; set; }
        public Color GripDarkColor { get; set; }
        public eColorSchemePart GripDarkColorSchemePart { get; set; }
        public Color GripLightColor { get; set; }
        public eColorSchemePart GripLightColorSchemePart { get; set; }
        public Color HotBackColor { get; set; }
        public Color HotBackColor2 { get; set; }
        public eColorSchemePart HotBackColorSchemePart { get; set; }
        public eColorSchemePart HotBackColor2SchemePart { get; set; }
        public Color HotExpandFillColor { get; set; }
        public eColorSchemePart HotExpandFillColorSchemePart { get; set; }
        public Color HotExpandLineColor { get; set; }
        public eColorSchemePart HotExpandLineColorSchemePart { get; set; }
        public Color HotGripDarkColor { get; set; }
        public eColorSchemePart HotGripDarkColorSchemePart { get; set; }
        public Color HotGripLightColor { get; set; }
        public eColorSchemePart HotGripLightColorSchemePart { get; set; }
    }
}

namespace DevComponents.DotNetBar.Controls
{
    /// <summary>A captioned group of controls over a GroupBox (its styles are held, not painted).</summary>
    public class GroupPanel : GroupBox
    {
        /// <summary>
        /// These styles are only stored; the GroupBox base draws its own frame and caption, unlike
        /// DotNetBar's GroupPanel, which paints from Style.
        /// </summary>
        public ElementStyle Style { get; } = new ElementStyle();
        public ElementStyle StyleMouseOver { get; } = new ElementStyle();
        public ElementStyle StyleMouseDown { get; } = new ElementStyle();
        public Color CanvasColor { get; set; } = SystemColors.Control;
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public Color DisabledBackColor { get; set; }
    }
}
