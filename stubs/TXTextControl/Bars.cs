// Stand-in for TX Text Control's ButtonBar, RulerBar and StatusBar: the bars a TextControl is
// attached to. The button bar sets bold, italic and underline on the selection, the ruler shows
// centimetres, the status bar shows the line and column of the input position.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace TXTextControl
{
    /// <summary>
    /// Three Windows Forms bars that a TextControl hands itself to through Attach. Each button
    /// flips its own font style on the selection font (or the control's font) by exclusive or, and
    /// does nothing while the control is read-only. The ruler draws a tick every 5 mm from the text
    /// box's left edge, using the screen DPI. The status bar recounts the line and column from the
    /// text on every SelectionChanged.
    /// </summary>
    public class ButtonBar : ToolStrip
    {
        private TextControl m_text;

        public ButtonBar()
        {
            Items.Add(StyleButton("B", FontStyle.Bold));
            Items.Add(StyleButton("I", FontStyle.Italic));
            Items.Add(StyleButton("U", FontStyle.Underline));
        }

        internal void Attach(TextControl text) => m_text = text;

        private ToolStripButton StyleButton(string caption, FontStyle style)
        {
            var button = new ToolStripButton(caption) { Font = new Font(Font, style) };
            button.Click += (s, e) =>
            {
                if (m_text == null || m_text.ReadOnly) return;
                Font f = m_text.SelectionFont ?? m_text.Font;
                m_text.SelectionFont = new Font(f, f.Style ^ style);
                m_text.Focus();
            };
            return button;
        }
    }

    public class RulerBar : Control
    {
        private TextControl m_text;

        public RulerBar() { Height = 20; DoubleBuffered = true; }

        internal void Attach(TextControl text) => m_text = text;

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            float perCm = e.Graphics.DpiX / 2.54f;
            int left = m_text != null ? m_text.Left - Left : 0;
            using (var pen = new Pen(ForeColor))
            using (var brush = new SolidBrush(ForeColor))
            {
                for (int mm = 0; left + mm * perCm / 10 < Width; mm += 5)
                {
                    float x = left + mm * perCm / 10;
                    bool cm = mm % 10 == 0;
                    e.Graphics.DrawLine(pen, x, Height - 1, x, Height - (cm ? 8 : 4));
                    if (cm && mm > 0) e.Graphics.DrawString((mm / 10).ToString(), Font, brush, x - 4, 0);
                }
            }
        }
    }

    public class StatusBar : StatusStrip
    {
        private readonly ToolStripStatusLabel m_position = new ToolStripStatusLabel();
        private TextControl m_text;

        public StatusBar() { Items.Add(m_position); }

        internal void Attach(TextControl text)
        {
            if (m_text != null) m_text.SelectionChanged -= ShowPosition;
            m_text = text;
            text.SelectionChanged += ShowPosition;
            ShowPosition(text, EventArgs.Empty);
        }

        private void ShowPosition(object sender, EventArgs e)
        {
            // Counted from the text itself (the box's own line functions count from 1 under Mono).
            string text = m_text.Text;
            int pos = Math.Min(m_text.SelectionStart, text.Length);
            int line = 0, lineStart = 0;
            for (int i = 0; i < pos; i++) if (text[i] == '\n') { line++; lineStart = i + 1; }
            m_position.Text = "Line " + (line + 1) + ", Column " + (pos - lineStart + 1);
        }
    }
}
