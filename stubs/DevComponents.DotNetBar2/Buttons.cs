// Stand-in for the DevComponents DotNetBar buttons: BaseItem/ButtonItem (menu items of a button),
// ButtonX (a WinForms Button that drops its sub-items down as a menu) and ColorPickerButton.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>An item of a bar or of a button's drop-down.</summary>
    public class BaseItem : Component
    {
        public string Name { get; set; }
        public virtual string Text { get; set; }
        public bool Visible { get; set; } = true;
        public bool GlobalItem { get; set; }
        public Image Image { get; set; }
        public event EventHandler Click;
        /// <summary>Raises Click as a user click on the item does.</summary>
        internal void RaiseClick() { OnClick(EventArgs.Empty); }
        protected virtual void OnClick(EventArgs e) { Click?.Invoke(this, e); }
    }

    /// <summary>A button item: a checkable entry of a button's drop-down menu.</summary>
    public class ButtonItem : BaseItem
    {
        public bool AutoCheckOnClick { get; set; }
        public bool Checked { get; set; }
        public eButtonStyle ButtonStyle { get; set; }
        public eImagePosition ImagePosition { get; set; }
        protected override void OnClick(EventArgs e)
        {
            if (AutoCheckOnClick) Checked = !Checked;
            base.OnClick(e);
        }
    }

    /// <summary>The sub-items of a button.</summary>
    public class SubItemsCollection : Collection<BaseItem>
    {
        public void AddRange(BaseItem[] items) { foreach (var i in items) Add(i); }
    }

    /// <summary>A push button. With sub-items it drops them down as a menu: on the arrow part of a split
    /// button, or on any click when it is not split or AutoExpandOnClick is set.</summary>
    public class ButtonX : Button
    {
        const int ArrowWidth = 14;
        eImagePosition m_ImagePosition;
        string m_Tooltip;
        ToolTip m_ToolTip;

        public ButtonX()
        {
            ImageAlign = ContentAlignment.MiddleLeft;
            TextImageRelation = TextImageRelation.ImageBeforeText;
        }
        public eButtonColor ColorTable { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public bool SplitButton { get; set; }
        public bool AutoExpandOnClick { get; set; }
        public Color SymbolColor { get; set; }
        public SubItemsCollection SubItems { get; } = new SubItemsCollection();
        public eImagePosition ImagePosition
        {
            get { return m_ImagePosition; }
            set
            {
                m_ImagePosition = value;
                switch (value)
                {
                    case eImagePosition.Right: TextImageRelation = TextImageRelation.TextBeforeImage; ImageAlign = ContentAlignment.MiddleRight; break;
                    case eImagePosition.Top: TextImageRelation = TextImageRelation.ImageAboveText; ImageAlign = ContentAlignment.TopCenter; break;
                    default: TextImageRelation = TextImageRelation.ImageBeforeText; ImageAlign = ContentAlignment.MiddleLeft; break;
                }
            }
        }
        public string Tooltip
        {
            get { return m_Tooltip; }
            set
            {
                m_Tooltip = value;
                if (m_ToolTip == null) m_ToolTip = new ToolTip();
                m_ToolTip.SetToolTip(this, value);
            }
        }

        bool HasMenu()
        {
            foreach (var item in SubItems) if (item.Visible) return true;
            return false;
        }

        protected override void OnClick(EventArgs e)
        {
            if (HasMenu())
            {
                Point p = PointToClient(Cursor.Position);
                bool onArrow = p.X >= Width - ArrowWidth;
                if (!SplitButton || AutoExpandOnClick || onArrow)
                {
                    ShowDropDown();
                    return;
                }
            }
            base.OnClick(e);
        }

        /// <summary>Shows the visible sub-items as a menu under the button; choosing one raises its Click.</summary>
        void ShowDropDown()
        {
            var menu = new ContextMenuStrip();
            foreach (var item in SubItems)
            {
                if (!item.Visible) continue;
                var source = item;
                var mi = new ToolStripMenuItem(item.Text ?? item.Name, item.Image);
                var bi = item as ButtonItem;
                if (bi != null) mi.Checked = bi.Checked;
                mi.Click += (s, a) => source.RaiseClick();
                menu.Items.Add(mi);
            }
            menu.Closed += (s, a) => BeginInvokeDispose(menu);
            menu.Show(this, new Point(0, Height));
        }

        void BeginInvokeDispose(ContextMenuStrip menu)
        {
            if (IsHandleCreated) BeginInvoke(new MethodInvoker(menu.Dispose)); else menu.Dispose();
        }

        protected override void OnPaint(PaintEventArgs pevent)
        {
            base.OnPaint(pevent);
            if (HasMenu())
            {
                int cx = Width - ArrowWidth / 2 - 2, cy = Height / 2;
                var pts = new[] { new Point(cx - 3, cy - 1), new Point(cx + 4, cy - 1), new Point(cx, cy + 3) };
                using (var b = new SolidBrush(Enabled ? ForeColor : SystemColors.GrayText)) pevent.Graphics.FillPolygon(b, pts);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && m_ToolTip != null) m_ToolTip.Dispose();
            base.Dispose(disposing);
        }
    }

    /// <summary>A button that shows and picks a colour (a colour dialog on click).</summary>
    public class ColorPickerButton : ButtonX
    {
        Color m_SelectedColor;
        public Rectangle SelectedColorImageRectangle { get; set; } = new Rectangle(2, 2, 12, 12);
        public Color SelectedColor
        {
            get { return m_SelectedColor; }
            set { m_SelectedColor = value; Invalidate(); }
        }
        protected override void OnClick(EventArgs e)
        {
            using (var dlg = new ColorDialog { Color = m_SelectedColor })
            {
                if (dlg.ShowDialog(FindForm()) == DialogResult.OK) SelectedColor = dlg.Color;
            }
            base.OnClick(e);
        }
        protected override void OnPaint(PaintEventArgs pevent)
        {
            base.OnPaint(pevent);
            Rectangle r = SelectedColorImageRectangle;
            // The swatch is drawn on the image, which ButtonX sets at the left before the text (4 px in).
            if (Image != null) r.Offset(4, (Height - Image.Height) / 2);
            using (var b = new SolidBrush(m_SelectedColor.IsEmpty ? BackColor : m_SelectedColor)) pevent.Graphics.FillRectangle(b, r);
            pevent.Graphics.DrawRectangle(SystemPens.ControlDark, r);
        }
    }
}
