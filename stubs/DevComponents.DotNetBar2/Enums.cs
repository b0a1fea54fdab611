// Stand-in for the enumerations of the DevComponents DotNetBar suite (DotNetBar, Editors, AdvTree):
// only the names the callers use; the values are what the designers cast to them.
using System;

namespace DevComponents.DotNetBar
{
    public enum eDotNetBarStyle { OfficeXP = 0, Office2003 = 1, VS2005 = 2, Office2007 = 3, Office2010 = 6, StyleManagerControlled = 9, VS2010 = 10, OfficeMobile2014 = 12 }
    public enum eCornerType { Inherit = 0, Square = 1, Rounded = 2, Diagonal = 3 }
    public enum eButtonColor { Flat = 0, BlueWithBackground = 3, OrangeWithBackground = 4, BlueOrb = 5, Magenta = 6 }
    public enum eColorSchemePart
    {
        None = 0, BarBackground = 1, ButtonHot = 2, ItemCheckedBackground = 3, ItemCheckedBackground2 = 4,
        ItemPressedBackground = 5, ItemPressedBackground2 = 6, ItemPressedBorder = 7, PanelBorder = 8,
        ItemPressedText = 9, ItemText = 10, PanelText = 40, PanelBackground = 51, PanelBackground2 = 52
    }
    public enum eShortcut { None = 0, F2 = 113 }
    public enum eBorderType { None = 0, SingleLine = 1, Etched = 2, Raised = 3, Sunken = 4 }
    public enum eStyleBorderType { None = 0, Solid = 1, Dash = 2, Dot = 3 }
    public enum ePropertySort { NoSort = 0, Alphabetical = 1, Categorized = 2 }
    public enum eSplitterStyle { Office2007 = 0, Mozilla = 1 }
    public enum eStyleTextAlignment { Near = 0, Center = 1, Far = 2 }
    [Flags] public enum eBorderSide { None = 0, Left = 1, Right = 2, Top = 4, Bottom = 8, All = 15 }
    public enum eImagePosition { Left = 0, Right = 1, Top = 2, Bottom = 3 }
    public enum eTabLayoutType { FitContainer = 0, FixedWithNavigationBox = 1, MultilineWithNavigationBox = 2 }
    public enum eTabStripStyle { Flat = 0, Office2003 = 1, VS2005 = 2, VS2005Document = 3, Office2007Document = 4 }
    public enum ePropertyGridHelpType { None = 0, Panel = 1, SuperTooltip = 2 }
    public enum eStyle { Office2007Blue = 0, Office2007Silver = 1, Office2007Black = 2 }
    public enum eTabStripAlignment { Top = 0, Bottom = 1, Left = 2, Right = 3 }
    public enum eBallonStyle { Balloon = 0, Alert = 1, Office2007Alert = 2 }
    public enum eButtonStyle { Default = 0, TextOnlyAlways = 1, ImageAndText = 2 }
    public enum eOrientation { Horizontal = 0, Vertical = 1 }
    public enum eTabCloseButtonPosition { Left = 0, Right = 1 }
    public enum eSliderLabelPosition { Left = 0, Right = 1, Top = 2, Bottom = 3 }
}

namespace DevComponents.Editors
{
    public enum eHorizontalAlignment { Left = 0, Center = 1, Right = 2 }
}

namespace DevComponents.AdvTree
{
    public enum eExpandButtonType { Rectangle = 0, Ellipse = 1, Triangle = 2 }
    public enum eMultiSelectRule { SameParent = 0, AnyNode = 1 }
}
