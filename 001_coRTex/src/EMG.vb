''' <summary>
''' Exposes a graph's display settings and its page's layout settings as typed, designer-friendly
''' properties. The properties keep no state of their own: every read and write is forwarded by
''' property name to EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty or
''' AnalogGraphs_SetGraphProperty. EMGGraph passes 0 as the last argument of each call and
''' EMGGraphPage passes 1, so that number, not the instance, picks the set of settings touched.
''' Colors travel as one packed Long made by RGB2Long and split by Long2RGB, while Boolean, Single
''' and enum values go through unchanged. Each constructor hands SetPropertyOrder a fixed list of
''' names.
''' </summary>
Class EMGGraph : Inherits GraphObject
    Sub New()
        ' The parameterless form gives the base an ID of 0. Both constructors end with
        ' SetupOrdering, so the display order is set whichever one is used.
        MyBase.New(0)
        SetupOrdering()
    End Sub
    Sub New(ByVal ID As Integer)
        ' The ID is handed only to GraphObject; none of the accessors in this class read it, and
        ' each passes a constant 0 to the DLL instead.
        MyBase.new(ID)
        SetupOrdering()
    End Sub
    ''' <summary>
    ''' The strings must be spelled exactly as the property names declared below, because
    ''' SetPropertyOrder receives only the names and not the properties themselves.
    ''' </summary>
    Private Sub SetupOrdering()
        Me.SetPropertyOrder( _
                                New String() _
         { _
                                "TopLabel", _
                                "TextColor", _
                                "MarginColor", _
                                "GraphColor", _
                                "GraphAreaStyle", _
                                "H_Interval", _
                                "H_ShowGrid", _
                                "H_ShowNumbers", _
                                "H_ShowTickMarks", _
                                "V_Interval", _
                                "V_ShowGrid", _
                                "V_ShowNumbers", _
                                "V_ShowTickMarks", _
                                "V_ScalingOption", _
                                "V_MinimumValue", _
                                "V_MaximumValue", _
                                "TraceColor", _
                                "ShowMinMax" _
         })

    End Sub
    Public Overrides Function ToString() As String
        Dim str As Object = Nothing
        ' Reads the same "TopLabel" value as the TopLabel property, so a list or grid showing this
        ' object displays the label text. If the Object is left as Nothing, CStr returns Nothing.
        EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("TopLabel", str, 0)
        Return CStr(str)
    End Function
    ''' <summary>
    ''' The property has no setter, so a property grid shows the label as read-only.
    ''' </summary>
    <ComponentModel.Category("Labels"), ComponentModel.Description("The text drawn above this graph")> ReadOnly Property TopLabel() As String
        Get
            ' The Object starts as Nothing and is passed to receive the value. The same
            ' receive-then-convert pattern repeats in every getter below.
            Dim str As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("TopLabel", str, 0)
            Return CStr(str)
        End Get
    End Property

    ''' <summary>
    ''' These color properties carry no Category attribute, so a property grid places them in its
    ''' default group rather than with Labels or the two axis groups.
    ''' </summary>
    <ComponentModel.Description("The color for all of the text associated with this graph. See also MarginColor.")> Property TextColor() As System.Drawing.Color
        Get
            ' rgb(2) declares three bytes, indices 0 to 2. They are handed to Long2RGB and then
            ' read back as red, green and blue.
            Dim rgb(2) As Byte
            Dim lngRGB As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("TextColor", lngRGB, 0)
            ' CLng of Nothing is 0, so if no value comes back the three bytes are taken from a
            ' packed value of 0.
            Long2RGB(CLng(lngRGB), rgb)
            ' FromArgb with three arguments sets alpha to 255, so the returned color is always
            ' opaque.
            Return System.Drawing.Color.FromArgb(rgb(0), rgb(1), rgb(2))
        End Get

        Set(ByVal value As System.Drawing.Color)
            ' Only R, G and B are packed and the alpha of value is dropped, so a translucent color
            ' reads back opaque. For example, FromArgb(128, 255, 0, 0) comes back as FromArgb(255,
            ' 255, 0, 0).
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("TextColor", RGB2Long(value.R, value.G, value.B), 0)
        End Set
    End Property

    <ComponentModel.Description("The background color in the margin around the graph area")> Property MarginColor() As System.Drawing.Color
        Get
            Dim rgb(2) As Byte
            Dim lngRGB As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("MarginColor", lngRGB, 0)
            Long2RGB(CLng(lngRGB), rgb)
            Return System.Drawing.Color.FromArgb(rgb(0), rgb(1), rgb(2))
        End Get

        Set(ByVal value As System.Drawing.Color)
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("MarginColor", RGB2Long(value.R, value.G, value.B), 0)
        End Set
    End Property

    ''' <summary>
    ''' Same packed-Long round trip as TextColor, stored under the name "GraphColor".
    ''' </summary>
    <ComponentModel.Description("The background color of the graph itself")> Property GraphColor() As System.Drawing.Color
        Get
            Dim rgb(2) As Byte
            Dim lngRGB As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("GraphColor", lngRGB, 0)
            Long2RGB(CLng(lngRGB), rgb)
            Return System.Drawing.Color.FromArgb(rgb(0), rgb(1), rgb(2))
        End Get

        Set(ByVal value As System.Drawing.Color)
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("GraphColor", RGB2Long(value.R, value.G, value.B), 0)
        End Set
    End Property

    <ComponentModel.Description("The  color of the graph trace")> Property TraceColor() As System.Drawing.Color
        Get
            Dim rgb(2) As Byte
            Dim lngRGB As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("TraceColor", lngRGB, 0)
            Long2RGB(CLng(lngRGB), rgb)
            Return System.Drawing.Color.FromArgb(rgb(0), rgb(1), rgb(2))
        End Get

        Set(ByVal value As System.Drawing.Color)
            ' As with the other color setters, alpha is not sent.
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("TraceColor", RGB2Long(value.R, value.G, value.B), 0)
        End Set
    End Property

    <ComponentModel.Description("The graph can be drawn with left/bottom axes or with an outline all around it")> Property GraphAreaStyle() As GraphAreaStyleOptions
        Get
            Dim iStyle As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("GraphAreaStyle", iStyle, 0)
            ' CInt turns the Object into an Integer, which is then widened into
            ' GraphAreaStyleOptions with no range check. A Nothing result becomes 0, and a number
            ' with no matching member still comes back cast to the enum.
            Return CInt(iStyle)
        End Get

        Set(ByVal value As GraphAreaStyleOptions)
            ' The enum value is passed as it is, without conversion.
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("GraphAreaStyle", value, 0)
        End Set
    End Property
    ''' <summary>
    ''' The Category strings group the H_ and V_ properties under two headings in a property grid. A
    ''' heading must match character for character for properties to share a group.
    ''' </summary>
    <ComponentModel.Category("Axis-Horizontal (Time)"), ComponentModel.Description("Draw vertical reference lines from the horizontal axis")> Property H_ShowGrid() As Boolean
        Get
            Dim bShow As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("H_ShowGrid", bShow, 0)
            ' CBool gives False for Nothing or a numeric zero and True for any other number.
            Return CBool(bShow)
        End Get

        Set(ByVal value As Boolean)
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("H_ShowGrid", value, 0)
        End Set
    End Property

    <ComponentModel.Category("Axis-Horizontal (Time)"), ComponentModel.Description("Draw reference tick-marks from the horizontal axis")> Property H_ShowTickMarks() As Boolean
        Get
            Dim bShow As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("H_ShowTickMarks", bShow, 0)
            Return CBool(bShow)
        End Get

        Set(ByVal value As Boolean)
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("H_ShowTickMarks", value, 0)
        End Set
    End Property
    <ComponentModel.Category("Axis-Horizontal (Time)"), ComponentModel.Description("Numbers, gridlines, and tickmarks are drawn at this interval")> Property H_Interval() As Single
        Get
            Dim interval As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("H_Interval", interval, 0)
            ' CSng of Nothing is 0, so a read that returns nothing reports an interval of 0.
            Return CSng(interval)
        End Get

        Set(ByVal value As Single)
            ' The Single is forwarded unchanged; nothing here rejects a zero or negative interval.
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("H_Interval", value, 0)
        End Set
    End Property
    <ComponentModel.Category("Axis-Horizontal (Time)"), ComponentModel.Description("Label the axis with reference numbers")> Property H_ShowNumbers() As Boolean
        Get
            Dim bShow As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("H_ShowNumbers", bShow, 0)
            Return CBool(bShow)
        End Get

        Set(ByVal value As Boolean)
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("H_ShowNumbers", value, 0)
        End Set
    End Property

    <ComponentModel.Category("Axis-Vertical (Data)"), ComponentModel.Description("Draw horizontal reference lines from the vertical axis")> Property V_ShowGrid() As Boolean
        Get
            Dim bShow As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("V_ShowGrid", bShow, 0)
            Return CBool(bShow)
        End Get

        Set(ByVal value As Boolean)
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("V_ShowGrid", value, 0)
        End Set
    End Property

    <ComponentModel.Category("Axis-Vertical (Data)"), ComponentModel.Description("Draw reference tick-marks from the vertical axis")> Property V_ShowTickMarks() As Boolean
        Get
            Dim bShow As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("V_ShowTickMarks", bShow, 0)
            Return CBool(bShow)
        End Get

        Set(ByVal value As Boolean)
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("V_ShowTickMarks", value, 0)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)"), ComponentModel.Description("Numbers, gridlines, and tickmarks are drawn at this interval")> Property V_Interval() As Single
        Get
            Dim interval As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("V_Interval", interval, 0)
            ' The vertical interval converts the same way as H_Interval, so Nothing reads as 0.
            Return CSng(interval)
        End Get

        Set(ByVal value As Single)
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("V_Interval", value, 0)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)"), ComponentModel.Description("Label the axis with reference numbers")> Property V_ShowNumbers() As Boolean
        Get
            Dim bShow As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("V_ShowNumbers", bShow, 0)
            Return CBool(bShow)
        End Get

        Set(ByVal value As Boolean)
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("V_ShowNumbers", value, 0)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)"), ComponentModel.Description("The vertical range can be discovered from the data or it can be a fixed range as specified by the Min/Max properties")> Property V_ScalingOption() As ScalingOptions
        Get
            Dim soScaleOption As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("V_ScalingOption", soScaleOption, 0)
            ' CType converts the returned Object straight to ScalingOptions, whereas
            ' GraphAreaStyle goes through CInt first. A Nothing value becomes the enum's zero
            ' member.
            Return CType(soScaleOption, ScalingOptions)
        End Get
        Set(ByVal value As ScalingOptions)
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("V_ScalingOption", value, 0)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)"), ComponentModel.Description("Minimum value for the axis. This requires the V_ScalingOption to be set to AutoScale.")> Property V_MinimumValue() As Single
        Get
            Dim minValue As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("V_MinimumValue", minValue, 0)
            Return CSng(minValue)
        End Get
        Set(ByVal value As Single)
            ' Minimum and maximum are written independently. Nothing here keeps V_MinimumValue
            ' below V_MaximumValue; each write goes straight to the DLL.
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("V_MinimumValue", value, 0)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)"), ComponentModel.Description("Maximum value for the axis. This requires the V_ScalingOption to be set to AutoScale.")> Property V_MaximumValue() As Single
        Get
            Dim maxValue As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("V_MaximumValue", maxValue, 0)
            Return CSng(maxValue)
        End Get
        Set(ByVal value As Single)
            ' A maximum at or below the current minimum is still sent as given.
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("V_MaximumValue", value, 0)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)"), ComponentModel.Description("Show the data's minimum and maximum values on the vertical axis")> Property ShowMinMax() As Boolean
        Get
            Dim bShow As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("ShowMinMax", bShow, 0)
            ' Last in the order list, so it is shown after the scaling settings.
            Return CBool(bShow)
        End Get

        Set(ByVal value As Boolean)
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("ShowMinMax", value, 0)
        End Set
    End Property

End Class

''' <summary>
''' Page-level settings for the area in which graphs are arranged, addressed with 1 as the last DLL
''' argument. Because that value is constant, every EMGGraphPage instance reads and writes the same
''' settings.
''' </summary>
Class EMGGraphPage : Inherits GraphObject
    Sub New()
        MyBase.New(0)
        SetupOrdering()
    End Sub
    Sub New(ByVal ID As Integer)
        MyBase.new(ID)
        SetupOrdering()
    End Sub
    ''' <summary>
    ''' The page order puts the title settings first, then layout (rows, indent, margin, border
    ''' width), then the two colors.
    ''' </summary>
    Private Sub SetupOrdering()
        Me.SetPropertyOrder( _
                                New String() _
         { _
                                "ShowTitle", _
                                "Title", _
                                "Rows", _
                                "Indented", _
                                "Margin", _
                                "BorderWidth", _
                                "BkgColor", _
                                "BorderColor" _
         })

    End Sub
    Public Overrides Function ToString() As String
        Dim str As Object = Nothing
        ' Uses the name "TopLabel" but with 1, so the text comes from the page settings rather
        ' than from a graph's.
        EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("TopLabel", str, 1)
        Return CStr(str)
    End Function
    <ComponentModel.Description("The graphs are arranged with this number of rows")> Property Rows() As Integer
        Get
            Dim i As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("Rows", i, 1)
            ' CInt of Nothing is 0, so a missing value reports zero rows.
            Return CInt(i)
        End Get
        Set(ByVal value As Integer)
            ' No lower bound is enforced here; 0 or a negative row count is passed straight to the
            ' DLL.
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("Rows", value, 1)
        End Set
    End Property
    <ComponentModel.Description("The border of each graph will be drawn indented")> Property Indented() As Boolean
        Get
            Dim b As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("Indented", b, 1)
            Return CBool(b)
        End Get
        Set(ByVal value As Boolean)
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("Indented", value, 1)
        End Set
    End Property
    <ComponentModel.Description("The graphs are separated by this number of pixels")> Property Margin() As Integer
        Get
            Dim i As Object = Nothing
            ' The margin is an Integer pixel count, read through the same CInt conversion as Rows.
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("Margin", i, 1)
            Return CInt(i)
        End Get
        Set(ByVal value As Integer)
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("Margin", value, 1)
        End Set
    End Property
    <ComponentModel.Description("Each graph has a border (solid outline or indent) of this thickness.")> Property BorderWidth() As Integer
        Get
            Dim i As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("BorderWidth", i, 1)
            Return CInt(i)
        End Get
        Set(ByVal value As Integer)
            ' The width is forwarded as given, with no range check.
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("BorderWidth", value, 1)
        End Set
    End Property
    <ComponentModel.Description("The margin between graphs will be drawn with this color")> Property BkgColor() As System.Drawing.Color
        Get
            Dim rgb(2) As Byte
            Dim lngRGB As Object = Nothing
            ' Same packed-Long color path as EMGGraph, read with 1 as the last argument.
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("BkgColor", lngRGB, 1)
            Long2RGB(CLng(lngRGB), rgb)
            Return System.Drawing.Color.FromArgb(rgb(0), rgb(1), rgb(2))
        End Get

        Set(ByVal value As System.Drawing.Color)
            ' Alpha is dropped here as well, so the page color always reads back opaque.
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("BkgColor", RGB2Long(value.R, value.G, value.B), 1)
        End Set
    End Property
    <ComponentModel.Description("The border outline will be drawn in this color")> Property BorderColor() As System.Drawing.Color
        Get
            Dim rgb(2) As Byte
            Dim lngRGB As Object = Nothing
            EVaRT_dll_Declarations.AnalogGraphs_GetGraphProperty("BorderColor", lngRGB, 1)
            Long2RGB(CLng(lngRGB), rgb)
            Return System.Drawing.Color.FromArgb(rgb(0), rgb(1), rgb(2))
        End Get

        Set(ByVal value As System.Drawing.Color)
            ' Packs only red, green and blue, as in BkgColor.
            EVaRT_dll_Declarations.AnalogGraphs_SetGraphProperty("BorderColor", RGB2Long(value.R, value.G, value.B), 1)
        End Set
    End Property

End Class
