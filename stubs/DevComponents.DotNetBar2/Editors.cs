// Stand-in for DevComponents.Editors: ComboItem (an item of a ComboBoxEx) and the numeric inputs
// DoubleInput and IntegerInput (over WinForms NumericUpDown; Value typed double / int).
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.Editors
{
    /// <summary>A combo-box item: text and colour; shown by its text.</summary>
    public class ComboItem
    {
        public ComboItem() { }
        public ComboItem(string text) { Text = text; }
        public ComboItem(string text, Color foreColor) { Text = text; ForeColor = foreColor; }
        public string Text { get; set; } = "";
        public Color ForeColor { get; set; }
        public override string ToString() { return Text; }
    }

    /// <summary>Numeric input over NumericUpDown: MinValue/MaxValue bound it, a value outside them is clamped.</summary>
    public abstract class NumericInputBase : NumericUpDown
    {
        protected NumericInputBase()
        {
            Minimum = -1000000000000m;
            Maximum = 1000000000000m;
        }
        public DevComponents.DotNetBar.ElementStyle BackgroundStyle { get; } = new DevComponents.DotNetBar.ElementStyle();
        public InputButtonSettings ButtonFreeText { get; } = new InputButtonSettings();
        public bool ShowUpDown { get; set; }
        public bool AllowEmptyState { get; set; }
        protected decimal Clamp(decimal v) { return Math.Max(Minimum, Math.Min(Maximum, v)); }
    }

    /// <summary>An input of a double value.</summary>
    public class DoubleInput : NumericInputBase
    {
        public DoubleInput() { DecimalPlaces = 2; base.Increment = 1m; }
        public new double Value
        {
            get { return (double)base.Value; }
            set { base.Value = Clamp(ToDecimal(value)); }
        }
        public double MinValue
        {
            get { return (double)Minimum; }
            set { Minimum = ToDecimal(value); }
        }
        public double MaxValue
        {
            get { return (double)Maximum; }
            set { Maximum = ToDecimal(value); }
        }
        /// <summary>The step of the up/down keys; the shown decimals follow it (at least 2).</summary>
        public new double Increment
        {
            get { return (double)base.Increment; }
            set
            {
                base.Increment = ToDecimal(value);
                int places = 0;
                for (decimal d = base.Increment; d != decimal.Truncate(d) && places < 6; d *= 10) places++;
                DecimalPlaces = Math.Max(2, places);
            }
        }
        static decimal ToDecimal(double v)
        {
            if (double.IsNaN(v)) return 0m;
            if (v >= (double)decimal.MaxValue) return decimal.MaxValue;
            if (v <= (double)decimal.MinValue) return decimal.MinValue;
            return (decimal)v;
        }
    }

    /// <summary>An input of an integer value.</summary>
    public class IntegerInput : NumericInputBase
    {
        public IntegerInput() { DecimalPlaces = 0; }
        public new int Value
        {
            get { return (int)base.Value; }
            set { base.Value = Clamp(value); }
        }
        public int MinValue { get { return (int)Minimum; } set { Minimum = value; } }
        public int MaxValue { get { return (int)Maximum; } set { Maximum = value; } }
        public new int Increment { get { return (int)base.Increment; } set { base.Increment = value; } }
    }
}
