// Stand-in for EnhancedGlassButton.GlassButton: a WinForms Button drawn with its outer and inner
// border colours (the alternative focus colour while focused), optionally with a special symbol
// (arrow or return sign) in front of its text. Corners are drawn square and the hover glow is not
// animated; CornerRadius and AnimateGlow are only kept.
using System.Drawing;
using System.Windows.Forms;

namespace EnhancedGlassButton
{
    public class GlassButton : Button
    {
        public enum SpecialSymbols { LeftArrow, RightArrow, Down, Return }

        public Color OuterBorderColor { get; set; } = Color.White;
        public Color InnerBorderColor { get; set; } = Color.Black;
        public Color AlternativeFocusBorderColor { get; set; } = Color.Black;
        public int CornerRadius { get; set; } = 8;
        public bool AnimateGlow { get; set; }
        public bool ShowSpecialSymbol { get; set; }
        public SpecialSymbols SpecialSymbol { get; set; }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var r = new Rectangle(0, 0, Width - 1, Height - 1);
            using (var outer = new Pen(Focused ? AlternativeFocusBorderColor : OuterBorderColor))
            using (var inner = new Pen(Focused ? AlternativeFocusBorderColor : InnerBorderColor))
            {
                e.Graphics.DrawRectangle(outer, r);
                r.Inflate(-1, -1);
                e.Graphics.DrawRectangle(inner, r);
            }
            if (!ShowSpecialSymbol) return;
            int s = System.Math.Min(Height, Width) / 3, x = 6, y = (Height - s) / 2;
            Point[] shape;
            switch (SpecialSymbol)
            {
                case SpecialSymbols.LeftArrow: shape = new[] { new Point(x + s, y), new Point(x, y + s / 2), new Point(x + s, y + s) }; break;
                case SpecialSymbols.RightArrow: shape = new[] { new Point(x, y), new Point(x + s, y + s / 2), new Point(x, y + s) }; break;
                case SpecialSymbols.Down: shape = new[] { new Point(x, y), new Point(x + s, y), new Point(x + s / 2, y + s) }; break;
                default: shape = new[] { new Point(x, y + s / 2), new Point(x + s / 2, y), new Point(x + s / 2, y + s) }; break;
            }
            using (var brush = new SolidBrush(Enabled ? ForeColor : SystemColors.GrayText))
                e.Graphics.FillPolygon(brush, shape);
            if (SpecialSymbol == SpecialSymbols.Return)
                using (var pen = new Pen(Enabled ? ForeColor : SystemColors.GrayText, 2))
                    e.Graphics.DrawLines(pen, new[] { new Point(x + s / 2, y + s / 2), new Point(x + s, y + s / 2), new Point(x + s, y) });
        }
    }
}
