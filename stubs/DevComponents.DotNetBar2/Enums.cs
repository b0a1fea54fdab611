// Stand-in for the enumerations of the DevComponents DotNetBar suite (DotNetBar, Editors, AdvTree):
// only the names the callers use; the values are what the designers cast to them.
using System;

namespace DevComponents.DotNetBar
{
    public enum eDotNetBarStyle { OfficeXP = 0, Office2007 = 3, Office2010 = 6, StyleManagerControlled = 9, VS2010 = 10, OfficeMobile2014 = 12 }
    public enum eCornerType { Square = 1, Rounded = 2 }
    public enum eButtonColor { Flat = 0, BlueWithBackground = 3, OrangeWithBackground = 4, BlueOrb = 5, Magenta = 6 }
    public enum eColorSchemePart
    {
        None = 0, BarBackground = 1, ButtonHot = 2, ItemCheckedBackground = 3, ItemCheckedBackground2 = 4,
        ItemPressedBackground = 5, ItemPressedBackground2 = 6, ItemPressedBorder = 7, PanelBorder = 8,
        ItemPressedText = 9, ItemText = 10, PanelText = 40, PanelBackground = 51, PanelBackground2 = 52
    }
    public enum eShortcut { F2 = 113 }
    public enum eBorderType { None = 0, SingleLine = 1, Etched = 2 }
    public enum eStyleBorderType { Solid = 1 }
    public enum ePropertySort { Alphabetical = 1, Categorized = 2 }
    public enum eSplitterStyle { Office2007 = 0, Mozilla = 1 }
    public enum eStyleTextAlignment { Near = 0, Center = 1 }
    [Flags] public enum eBorderSide { Left = 1, Right = 2, Top = 4, Bottom = 8, All = 15 }
    public enum eImagePosition { Right = 1, Top = 2 }
    public enum eTabLayoutType { FixedWithNavigationBox = 1 }
    public enum eTabStripStyle { VS2005 = 2, VS2005Document = 3, Office2007Document = 4 }
    public enum ePropertyGridHelpType { None = 0, SuperTooltip = 2 }
    public enum eStyle { Office2007Silver = 1 }
    public enum eTabStripAlignment { Top = 0 }
    public enum eBallonStyle { Office2007Alert = 2 }
    public enum eButtonStyle { ImageAndText = 2 }
    public enum eOrientation { Vertical = 1 }
    public enum eTabCloseButtonPosition { Right = 1 }
    public enum eSliderLabelPosition { Right = 1 }
}

namespace DevComponents.Editors
{
    public enum eHorizontalAlignment { Left = 0 }
}

namespace DevComponents.AdvTree
{
    public enum eExpandButtonType { Triangle = 2 }
    public enum eMultiSelectRule { AnyNode = 1 }
}
