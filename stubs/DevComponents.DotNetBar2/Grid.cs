// Stand-in for the DevComponents DotNetBar grid pieces in DotNetBar.Controls: DataGridViewX and its
// ButtonX, LabelX and DoubleInput columns, over the WinForms DataGridView and its columns.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar.Controls
{
    /// <summary>A DataGridView with the suite's selection-painting switches.</summary>
    public class DataGridViewX : DataGridView
    {
        public bool HighlightSelectedColumnHeaders { get; set; } = true;
        public bool PaintEnhancedSelection { get; set; } = true;
        public bool SelectAllSignVisible { get; set; } = true;
        public bool UseCustomBackgroundColor { get; set; }
    }

    public class BeforeCellPaintEventArgs : EventArgs
    {
    }

    /// <summary>A column of buttons that show the column's Image (and Text when set).</summary>
    public class DataGridViewButtonXColumn : DataGridViewButtonColumn
    {
        public DataGridViewButtonXColumn() { CellTemplate = new DataGridViewButtonXCell(); }
        public Image Image { get; set; }
        /// <summary>
        /// ImagePosition is only stored here: the cell always centres the image over the button,
        /// whereas DotNetBar lays the image out beside the text according to it.
        /// </summary>
        public eImagePosition ImagePosition { get; set; }
        public new string Text
        {
            get { return base.Text; }
            set { base.Text = value; UseColumnTextForButtonValue = value != null; }
        }
    }

    public class DataGridViewButtonXCell : DataGridViewButtonCell
    {
        protected override void Paint(Graphics graphics, Rectangle clipBounds, Rectangle cellBounds, int rowIndex, DataGridViewElementStates elementState,
            object value, object formattedValue, string errorText, DataGridViewCellStyle cellStyle, DataGridViewAdvancedBorderStyle advancedBorderStyle, DataGridViewPaintParts paintParts)
        {
            base.Paint(graphics, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts);
            var col = OwningColumn as DataGridViewButtonXColumn;
            Image img = col?.Image;
            if (img == null) return;
            int w = Math.Min(img.Width, cellBounds.Width - 4), h = Math.Min(img.Height, cellBounds.Height - 4);
            if (w <= 0 || h <= 0) return;
            graphics.DrawImage(img, new Rectangle(cellBounds.X + (cellBounds.Width - w) / 2, cellBounds.Y + (cellBounds.Height - h) / 2, w, h));
        }
    }

    /// <summary>A read-only text column; Text shows in cells with no value.</summary>
    public class DataGridViewLabelXColumn : DataGridViewTextBoxColumn
    {
        StringAlignment m_TextAlignment;
        public DataGridViewLabelXColumn() { ReadOnly = true; }
        public string Text
        {
            get { return DefaultCellStyle.NullValue as string; }
            set { DefaultCellStyle.NullValue = value; }
        }
        public StringAlignment TextAlignment
        {
            get { return m_TextAlignment; }
            set
            {
                m_TextAlignment = value;
                DefaultCellStyle.Alignment = value == StringAlignment.Center ? DataGridViewContentAlignment.MiddleCenter
                    : value == StringAlignment.Far ? DataGridViewContentAlignment.MiddleRight : DataGridViewContentAlignment.MiddleLeft;
            }
        }
    }

    /// <summary>A column of double values, edited as text and parsed as double.</summary>
    public class DataGridViewDoubleInputColumn : DataGridViewTextBoxColumn
    {
        public DataGridViewDoubleInputColumn() { ValueType = typeof(double); }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        /// <summary>
        /// Cells here are edited as plain text and Increment is only stored, whereas DotNetBar
        /// edits them in a DoubleInput control that steps by Increment.
        /// </summary>
        public double Increment { get; set; } = 1;
        public Editors.eHorizontalAlignment InputHorizontalAlignment { get; set; }
    }
}
