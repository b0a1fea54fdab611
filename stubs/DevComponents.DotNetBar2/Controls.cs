// Stand-in for the smaller DevComponents DotNetBar controls: LabelX, Balloon, StyleManager and, in
// DotNetBar.Controls, CheckBoxX, CircularProgress, ReflectionImage, Slider, TextBoxX, TextBoxDropDown
// and ComboBoxEx; each over its nearest WinForms control.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>A label with string alignments and, set Vertical, its text drawn top to bottom.</summary>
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

    /// <summary>A borderless notification window with a gradient back and a border; a click closes it.</summary>
    public class Balloon : Form
    {
        public Balloon()
        {
            FormBorderStyle = FormBorderStyle.None;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.Manual;
            TopMost = true;
        }
        public Color BackColor2 { get; set; }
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
    public class StyleManager : Component
    {
        public StyleManager(IContainer container) { container?.Add(this); }
        public eStyle ManagerStyle { get; set; }
        public Metro.ColorTables.MetroColorGeneratorParameters MetroColorParameters { get; set; }
    }
}

namespace DevComponents.DotNetBar.Metro.ColorTables
{
    /// <summary>The two colours a metro colour table is generated from (nothing reads them here).</summary>
    public struct MetroColorGeneratorParameters
    {
        public MetroColorGeneratorParameters(Color canvasColor, Color baseColor) { }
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

    /// <summary>A progress indicator (Value 0..100) over a ProgressBar; ProgressColor is its bar colour.</summary>
    public class CircularProgress : ProgressBar
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public new eDotNetBarStyle Style { get; set; }
        public bool FocusCuesEnabled { get; set; }
        public Color ProgressColor { get { return ForeColor; } set { ForeColor = value; } }
    }

    /// <summary>An image shown fitted in a PictureBox.</summary>
    public class ReflectionImage : PictureBox
    {
        public ReflectionImage() { SizeMode = PictureBoxSizeMode.Zoom; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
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

    /// <summary>A text box.</summary>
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
