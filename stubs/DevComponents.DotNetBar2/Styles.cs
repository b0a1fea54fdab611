// Stand-in for the DevComponents DotNetBar style objects (ElementStyle, ItemStyle with its ColorEx
// colours, TabColorScheme, the input-button settings): plain holders of the values the callers set,
// read back by the stand-in controls where they paint.
using System;
using System.Drawing;

namespace DevComponents.DotNetBar
{
    /// <summary>Style of a control's background, border and text (BackgroundStyle, GroupPanel.Style, node styles).</summary>
    public class ElementStyle
    {
        public string Name { get; set; }
        public string Class { get; set; } = "";
        public string Description { get; set; }
        public Color BackColor { get; set; }
        public Color BackColor2 { get; set; }
        public int BackColorGradientAngle { get; set; }
        public eColorSchemePart BackColorSchemePart { get; set; }
        public eColorSchemePart BackColor2SchemePart { get; set; }
        public Color BorderColor { get; set; }
        public Color BorderLeftColor { get; set; }
        public eColorSchemePart BorderColorSchemePart { get; set; }
        public int BorderLightGradientAngle { get; set; }
        public eStyleBorderType BorderTop { get; set; }
        public eStyleBorderType BorderLeft { get; set; }
        public eStyleBorderType BorderRight { get; set; }
        public eStyleBorderType BorderBottom { get; set; }
        public int BorderTopWidth { get; set; }
        public int BorderLeftWidth { get; set; }
        public int BorderRightWidth { get; set; }
        public int BorderBottomWidth { get; set; }
        public eCornerType CornerType { get; set; }
        public int CornerDiameter { get; set; }
        public Color TextColor { get; set; }
        public eColorSchemePart TextColorSchemePart { get; set; }
        public eStyleTextAlignment TextAlignment { get; set; }
        public eStyleTextAlignment TextLineAlignment { get; set; }
        public int PaddingTop { get; set; }
        public int PaddingLeft { get; set; }
        public int PaddingRight { get; set; }
        public int PaddingBottom { get; set; }
    }

    /// <summary>A colour that may instead come from a part of the colour scheme.</summary>
    public class ColorEx
    {
        public Color Color { get; set; }
        public eColorSchemePart ColorSchemePart { get; set; }
    }

    /// <summary>Style of PanelEx, ExpandablePanel (and its title) and TabControlPanel.</summary>
    public class ItemStyle
    {
        public ColorEx BackColor1 { get; } = new ColorEx();
        public ColorEx BackColor2 { get; } = new ColorEx();
        public ColorEx BorderColor { get; } = new ColorEx();
        public ColorEx ForeColor { get; } = new ColorEx();
        public eBorderType Border { get; set; }
        public int BorderWidth { get; set; } = 1;
        public eBorderSide BorderSide { get; set; } = eBorderSide.All;
        public int GradientAngle { get; set; }
        public StringAlignment Alignment { get; set; }
        public eCornerType CornerType { get; set; }
        public int CornerDiameter { get; set; }
        public int MarginBottom { get; set; }
        public Font Font { get; set; }
    }

    /// <summary>Colours of a DotNetBar TabControl's strip, tabs and panel.</summary>
    public class TabColorScheme
    {
        public Color TabBackground { get; set; }
        public Color TabBackground2 { get; set; }
        public Color TabBorder { get; set; }
        public Color TabPanelBackground { get; set; }
        public Color TabPanelBackground2 { get; set; }
        public Color TabPanelBorder { get; set; }
        public Color TabItemBackground { get; set; }
        public Color TabItemBackground2 { get; set; }
        public Color TabItemBorder { get; set; }
        public Color TabItemBorderDark { get; set; }
        public Color TabItemText { get; set; }
        public Color TabItemHotBackground { get; set; }
        public Color TabItemHotBackground2 { get; set; }
        public Color TabItemHotBorder { get; set; }
        public Color TabItemHotBorderDark { get; set; }
        public Color TabItemHotBorderLight { get; set; }
        public Color TabItemHotText { get; set; }
        public Color TabItemSelectedBackground { get; set; }
        public Color TabItemSelectedBackground2 { get; set; }
        public Color TabItemSelectedBorder { get; set; }
        public Color TabItemSelectedText { get; set; }
    }
}

namespace DevComponents.Editors
{
    /// <summary>Settings of one of an input control's buttons (ButtonFreeText, ButtonCustom, ButtonDropDown).</summary>
    public class InputButtonSettings
    {
        internal event EventHandler Changed;
        bool m_Visible;
        public bool Visible { get { return m_Visible; } set { m_Visible = value; Changed?.Invoke(this, EventArgs.Empty); } }
        public DevComponents.DotNetBar.eShortcut Shortcut { get; set; }
    }
}
