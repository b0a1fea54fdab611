' Holds the program's fixed colour values: indexes 0 to 15 for a colour table, Color values for
' dark and light themes, and packed integer colours for the 3D views. InitColors must run before
' EVaColor is used. It writes sixteen packed RGB integers into the LIVEMODE row of EVa_Colors, and
' EVaColor reads them back by index. The theme fields are set once when the module initialises and
' are only read after that.
Imports System.Drawing.Color

Module ColorModule

    ' Constants used as indexes
    Public Const NAVY_BLUE = 0
    Public Const FOREST_GREEN = 1
    Public Const STEEL_BLUE = 2
    Public Const INDIAN_RED = 3
    Public Const DARK_MAGENTA = 4
    Public Const BROWN = 5
    Public Const SLATE_GRAY = 6
    Public Const DARK_SLATE_GRAY = 7
    Public Const DARK_GOLDENROD = 8
    Public Const DARK_GREEN = 9
    Public Const VIOLET_RED = 10
    Public Const CHOCOLATE = 11
    Public Const PURPLE = 12
    Public Const ORCHID = 13
    Public Const RED = 14
    ''' <summary>
    ''' ROYAL_BLUE is the highest index, so a new colour needs the value 16 and a larger second
    ''' bound on EVa_Colors, or EVaColor will throw.
    ''' </summary>
    Public Const ROYAL_BLUE = 15

    ' Primary Black Based Palette
    Public ReadOnly DarkModePrimaryBackground As Color = System.Drawing.ColorTranslator.FromHtml("#263238")
    ''' <summary>
    ''' FromHtml parses each "#rrggbb" string into an opaque Color when the module initialises.
    ''' </summary>
    Public ReadOnly DarkModePrimaryDarkAccent As Color = System.Drawing.ColorTranslator.FromHtml("#000a12")
    Public ReadOnly DarkModePrimaryLightAccent As Color = System.Drawing.ColorTranslator.FromHtml("#4f5b62")

    Public ReadOnly DarkModePrimaryTextColor As Color = System.Drawing.ColorTranslator.FromHtml("#ffffff")


    ' Anchored Accent
    Public ReadOnly DarkModeAccentBackground As Color = System.Drawing.ColorTranslator.FromHtml("#0d47a1")
    Public ReadOnly DarkModeDarkAccent As Color = System.Drawing.ColorTranslator.FromHtml("#002171")
    Public ReadOnly DarkModeLightAccent As Color = System.Drawing.ColorTranslator.FromHtml("#5472d3")
    Public ReadOnly DarkModeAccentTextColor As Color = System.Drawing.ColorTranslator.FromHtml("#F8F8F8")

    Public ReadOnly DarkModeBackground As Color = System.Drawing.ColorTranslator.FromHtml("#121212")
    Public ReadOnly DarkModeForeground As Color = System.Drawing.ColorTranslator.FromHtml("#AAFFFF")


    ' 3D Colors
    Public ReadOnly DarkMode3DFloorRT As Integer = Convert.ToUInt32("8F9F8F", 16)
    ''' <summary>
    ''' Convert.ToUInt32 reads the six hex digits as one base-16 number, with the first pair as the
    ''' highest byte. Six digits stay below 2^24, so narrowing the result to Integer cannot
    ''' overflow.
    ''' </summary>
    Public ReadOnly DarkMode3DFloorPost As Integer = Convert.ToUInt32("5F4F4F", 16)
    Public ReadOnly DarkMode3DBackground As Integer = Convert.ToUInt32("212121", 16)

    Public ReadOnly LightMode3DFloorRT As Integer = Convert.ToUInt32("C0E0C0", 16)
    Public ReadOnly LightMode3DFloorPost As Integer = Convert.ToUInt32("E0C0C0", 16)
    Public ReadOnly LightMode3DBackground As Integer = Convert.ToUInt32("FFFFFF", 16)

    ''' <summary>
    ''' Light-mode values come from SystemColors rather than hex codes, so they follow the Windows
    ''' system colours.
    ''' </summary>
    Public ReadOnly LightModeBackground As Color = System.Drawing.SystemColors.Control
    Public ReadOnly LightModeSecondaryBackground As Color = System.Drawing.Color.White
    Public ReadOnly LightModeForeground As Color = System.Drawing.SystemColors.ControlText
    ''' <summary>
    ''' With three arguments, FromArgb sets alpha to 255, so this colour is fully opaque.
    ''' </summary>
    Public ReadOnly LightModeLiveModeDashBoardBackColor As Color = System.Drawing.Color.FromArgb(200, 230, 200)
    ''' <summary>
    ''' Color.Transparent has alpha 0, so controls using it show their parent's background.
    ''' </summary>
    Public ReadOnly LightModeTransparentBackground As Color = System.Drawing.Color.Transparent
    Public ReadOnly LightModeDarkBackground As Color = System.Drawing.SystemColors.ControlDark


    ''' <summary>
    ''' Bounds of 2 and 15 give 3 rows by 16 colours, with the second index taken from the constants
    ''' above (0 to 15). InitColors fills only the LIVEMODE row; the other rows stay 0.
    ''' </summary>
    Public EVa_Colors(2, 15) As Integer
    ''' <summary>
    ''' Always reads the LIVEMODE row, whatever the current mode. It returns 0 before InitColors runs,
    ''' and an Index outside 0 to 15 throws IndexOutOfRangeException.
    ''' </summary>
    Public Function EVaColor(ByRef Index As Short) As Integer
        ' Index is only read here, so ByRef has no effect; the Short widens to Integer for the
        ' array lookup.
        EVaColor = EVa_Colors(LIVEMODE, Index)
    End Function
    Public Sub InitColors()
        ' RGB puts red in the low byte, so RGB(0, 0, 204) = 204 * 65536 = 13369344 is the value
        ' stored for NAVY_BLUE.
        EVa_Colors(LIVEMODE, NAVY_BLUE) = RGB(0, 0, 204)
        EVa_Colors(LIVEMODE, FOREST_GREEN) = RGB(0, 204, 0)
        EVa_Colors(LIVEMODE, STEEL_BLUE) = RGB(25, 25, 255)
        EVa_Colors(LIVEMODE, INDIAN_RED) = RGB(178, 0, 0)
        EVa_Colors(LIVEMODE, DARK_MAGENTA) = RGB(204, 0, 204)
        EVa_Colors(LIVEMODE, BROWN) = RGB(204, 38, 38)
        EVa_Colors(LIVEMODE, SLATE_GRAY) = RGB(153, 153, 153)
        EVa_Colors(LIVEMODE, DARK_SLATE_GRAY) = RGB(102, 102, 102)
        EVa_Colors(LIVEMODE, DARK_GOLDENROD) = RGB(204, 204, 0)
        EVa_Colors(LIVEMODE, DARK_GREEN) = RGB(0, 102, 0)
        EVa_Colors(LIVEMODE, VIOLET_RED) = RGB(204, 0, 38)
        EVa_Colors(LIVEMODE, CHOCOLATE) = RGB(128, 28, 28)
        EVa_Colors(LIVEMODE, PURPLE) = RGB(127, 0, 204)
        EVa_Colors(LIVEMODE, ORCHID) = RGB(204, 112, 112)
        ' RGB(255, 0, 0) is just 255, since only the low (red) byte is set.
        EVa_Colors(LIVEMODE, RED) = RGB(255, 0, 0)
        EVa_Colors(LIVEMODE, ROYAL_BLUE) = RGB(0, 0, 255)

    End Sub

End Module
