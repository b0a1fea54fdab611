// Stand-in for the smaller DevComponents DotNetBar controls: LabelX, Balloon, StyleManager and, in
// DotNetBar.Controls, CheckBoxX, CircularProgress, ReflectionImage, Slider, TextBoxX, TextBoxDropDown
// and ComboBoxEx; each over its nearest WinForms control.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>A label with an ElementStyle background and string alignments.</summary>
    public class LabelX : Label
    {
        StringAlignment m_TextAlignment = StringAlignment.Near;
        StringAlignment m_TextLineAlignment = StringAlignment.Center;
        eOrientation m_TextOrientation;

        public LabelX() { AutoSize = false; UpdateAlign(); }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public bool AntiAlias { get; set; } = true;
        public Color SingleLineColor { get; set; } = SystemColors.ControlDark;
        public bool WordWrap { get; set; }
        public StringAlignment TextAlignment { get { return m_TextAlignment; } set { m_TextAlignment = value; UpdateAlign(); } }
        public StringAlignment TextLineAlignment { get { return m_TextLineAlignment; } set { m_TextLineAlignment = value; UpdateAlign(); } }
        public eOrientation TextOrientation { get { return m_TextOrientation; } set { m_TextOrientation = value; Invalidate(); } }

        void UpdateAlign()
        {
            int col = (int)m_TextAlignment, row = (int)m_TextLineAlignment;
            ContentAlignment[,] map = {
                { ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight },
                { ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight },
                { ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight } };
            TextAlign = map[row, col];
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (m_TextOrientation != eOrientation.Vertical) { base.OnPaint(e); return; }
            using (var sf = new StringFormat(StringFormatFlags.DirectionVertical) { Alignment = m_TextAlignment, LineAlignment = m_TextLineAlignment })
            using (var b = new SolidBrush(ForeColor)) e.Graphics.DrawString(Text, Font, b, ClientRectangle, sf);
        }
    }

    /// <summary>A borderless notification window with a caption font and a gradient back.</summary>
    public class Balloon : Form
    {
        public Balloon()
        {
            FormBorderStyle = FormBorderStyle.None;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.Manual;
            TopMost = true;
        }
        public Color BackColor2 { get; set; } = Color.Empty;
        public Color BorderColor { get; set; } = SystemColors.ControlDark;
        public Font CaptionFont { get; set; }
        public eBallonStyle Style { get; set; }
        protected override void OnPaintBackground(PaintEventArgs e)
        {
            var r = ClientRectangle;
            if (r.Width <= 0 || r.Height <= 0) return;
            using (var b = new System.Drawing.Drawing2D.LinearGradientBrush(r, BackColor, BackColor2.IsEmpty ? BackColor : BackColor2, 90f)) e.Graphics.FillRectangle(b, r);
            using (var p = new Pen(BorderColor)) e.Graphics.DrawRectangle(p, 0, 0, r.Width - 1, r.Height - 1);
        }
        protected override void OnClick(EventArgs e) { base.OnClick(e); Close(); }
    }

    /// <summary>Holds the application's colour style (nothing else is themed by it here).</summary>
    [ToolboxItem(false)]
    public class StyleManager : Component
    {
        public StyleManager() { }
        public StyleManager(IContainer container) { container?.Add(this); }
        public eStyle ManagerStyle { get; set; }
        public Metro.ColorTables.MetroColorGeneratorParameters MetroColorParameters { get; set; }
    }
}

namespace DevComponents.DotNetBar.Metro.ColorTables
{
    /// <summary>The two colours a metro colour table is generated from.</summary>
    public struct MetroColorGeneratorParameters
    {
        public MetroColorGeneratorParameters(Color canvasColor, Color baseColor) { CanvasColor = canvasColor; BaseColor = baseColor; }
        public Color CanvasColor { get; set; }
        public Color BaseColor { get; set; }
    }
}

namespace DevComponents.DotNetBar.Controls
{
    /// <summary>A check box with a TextColor (its fore colour).</summary>
    public class CheckBoxX : CheckBox
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public Color TextColor { get { return ForeColor; } set { ForeColor = value; } }
    }

    /// <summary>A round progress indicator: Value 0..Maximum drawn as a filled arc.</summary>
    public class CircularProgress : Control
    {
        int m_Value;
        public CircularProgress()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.SupportsTransparentBackColor, true);
        }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public bool FocusCuesEnabled { get; set; } = true;
        public Color ProgressColor { get; set; } = Color.DarkSlateGray;
        public int Minimum { get; set; }
        public int Maximum { get; set; } = 100;
        public int Value
        {
            get { return m_Value; }
            set { m_Value = Math.Max(Minimum, Math.Min(Maximum, value)); Invalidate(); }
        }
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            int d = Math.Min(Width, Height) - 4;
            if (d <= 0) return;
            var r = new Rectangle((Width - d) / 2, (Height - d) / 2, d, d);
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
            using (var p = new Pen(Color.FromArgb(60, ProgressColor), 2)) e.Graphics.DrawEllipse(p, r);
            float sweep = Maximum > Minimum ? 360f * (m_Value - Minimum) / (Maximum - Minimum) : 0f;
            if (sweep > 0) using (var b = new SolidBrush(ProgressColor)) e.Graphics.FillPie(b, r, -90f, sweep);
        }
    }

    /// <summary>An image drawn with its reflection below it.</summary>
    public class ReflectionImage : Control
    {
        Image m_Image;
        public ReflectionImage()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.SupportsTransparentBackColor, true);
        }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public Image Image { get { return m_Image; } set { m_Image = value; Invalidate(); } }
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (m_Image == null) return;
            int h = Math.Min(m_Image.Height, Height * 2 / 3), w = Math.Min(m_Image.Width, Width);
            e.Graphics.DrawImage(m_Image, new Rectangle((Width - w) / 2, 0, w, h));
            var attr = new System.Drawing.Imaging.ImageAttributes();
            attr.SetColorMatrix(new System.Drawing.Imaging.ColorMatrix { Matrix33 = 0.3f });
            var dest = new Rectangle((Width - w) / 2, h, w, Math.Min(h / 2, Height - h));
            e.Graphics.DrawImage(m_Image, dest, 0, m_Image.Height, m_Image.Width, -m_Image.Height / 2, GraphicsUnit.Pixel, attr);
        }
    }

    /// <summary>A horizontal slider (Minimum, Maximum, Value, ValueChanged) over a TrackBar.</summary>
    public class Slider : TrackBar
    {
        public Slider()
        {
            AutoSize = false;
            TickStyle = TickStyle.None;
        }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public eSliderLabelPosition LabelPosition { get; set; }
        public int LabelWidth { get; set; }
        public new int Value
        {
            get { return base.Value; }
            set { base.Value = Math.Max(Minimum, Math.Min(Maximum, value)); }
        }
    }

    /// <summary>A text box with an ElementStyle border.</summary>
    public class TextBoxX : TextBox
    {
    }

    /// <summary>A text box with a custom button at its right: clicking the button raises ButtonCustomClick.</summary>
    public class TextBoxDropDown : UserControl
    {
        readonly TextBox m_Text = new TextBox();
        readonly Button m_Button = new Button();

        public TextBoxDropDown()
        {
            m_Text.BorderStyle = BorderStyle.FixedSingle;
            m_Text.Dock = DockStyle.Fill;
            m_Button.Dock = DockStyle.Right;
            m_Button.Width = 22;
            m_Button.Text = "...";
            m_Button.Visible = false;
            m_Button.Click += (s, e) => ButtonCustomClick?.Invoke(this, EventArgs.Empty);
            m_Text.TextChanged += (s, e) => OnTextChanged(e);
            Controls.Add(m_Text);
            Controls.Add(m_Button);
            Height = m_Text.PreferredHeight;
            ButtonCustom.Changed += (s, e) => m_Button.Visible = ButtonCustom.Visible;
        }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public Editors.InputButtonSettings ButtonCustom { get; } = new Editors.InputButtonSettings();
        public event EventHandler ButtonCustomClick;
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always)]
        public override string Text { get { return m_Text.Text; } set { m_Text.Text = value; } }
    }

    /// <summary>A combo box that draws its items itself (ComboItem text and colour) when owner-drawn.</summary>
    public class ComboBoxEx : ComboBox
    {
        public eDotNetBarStyle Style { get; set; }
        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            base.OnDrawItem(e);
            e.DrawBackground();
            if (e.Index >= 0 && e.Index < Items.Count)
            {
                object item = Items[e.Index];
                Color fore = e.ForeColor;
                var ci = item as Editors.ComboItem;
                if (ci != null && !ci.ForeColor.IsEmpty && (e.State & DrawItemState.Selected) == 0) fore = ci.ForeColor;
                TextRenderer.DrawText(e.Graphics, GetItemText(item), e.Font ?? Font, e.Bounds, fore, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
            }
            e.DrawFocusRectangle();
        }
    }
}
