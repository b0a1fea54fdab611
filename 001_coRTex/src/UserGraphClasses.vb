''' <summary>
''' Exposes graph and series settings as typed properties for a property grid, with attributes
''' supplying descriptions, categories, display names and editors. UserGraph addresses a graph by
''' the ID it passes to GraphObject, and GraphSeries addresses a series by that ID plus m_iGraph.
''' Neither class caches values: most getters ask UserGraphs_GetGraphProperty or
''' UserGraphs_GetSeriesProperty for a named key, and the setters write straight back under the same
''' key. Colors travel as packed values through RGB2Long and Long2RGB. Series statistics are read
''' for whatever page index is current at the moment of the read. The two UITypeEditor classes open
''' the shared MainForm.DialogOpen modally, seed it from a stored file property and return a file
''' name as the edited value.
''' </summary>
Friend Class UserGraph
    Inherits GraphObject
    ''' <summary>
    ''' Parameterless form addresses graph ID 0.
    ''' </summary>
    Sub New()
        MyBase.New(0)
        SetupOrdering()
    End Sub
    ''' <summary>
    ''' Binds this wrapper to an existing graph; every property below reads and writes through this
    ''' ID.
    ''' </summary>
    Sub New(ByVal ID As Integer)
        MyBase.New(ID)
        SetupOrdering()
    End Sub
    ''' <summary>
    ''' Each string here names a public property of this class, so renaming or adding a property
    ''' means updating this list as well.
    ''' </summary>
    Private Sub SetupOrdering()
        SetPropertyOrder(New String() {"ShowTitle", "Title", "MarginTop", "MarginBottom", "MarginLeft", "MarginRight", "TextColor", "MarginColor", "GraphColor", "GraphAreaStyle", "H_Label", "H_Interval", "H_ShowGrid", "H_ShowNumbers", "H_ShowTickMarks", "H_TimeNormalized", "V_Label", "V_Interval", "V_ShowGrid", "V_ShowNumbers", "V_ShowTickMarks", "V_ScalingOption", "V_MinimumValue", "V_MaximumValue", "ShowMinMax", "MaxDecimalPlacesForMinMax", "Orientation", "CycleDisplay"})
    End Sub
    ''' <summary>
    ''' Reads the same "Name" key that Title uses, so the text shown for this object follows the
    ''' Title setting.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim varProperty As Object = Nothing
        ' varProperty starts as Nothing and is filled through the last argument; the Object is
        ' then converted to the declared return type on return.
        UserGraphs_GetGraphProperty(ID, "Name", varProperty)
        Return varProperty
    End Function
    ''' <summary>
    ''' Stored under the key "ShowName", not "ShowTitle"; the property name and the storage key
    ''' differ here and in several properties below.
    ''' </summary>
    <ComponentModel.Description("Show the graph title")>
    Public Property ShowTitle As Boolean
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "ShowName", varProperty)
            ' The Object is converted implicitly to Boolean, so a value left as Nothing comes back
            ' as False.
            Return varProperty
        End Get
        Set(ByVal value As Boolean)
            UserGraphs_SetGraphProperty(ID, "ShowName", value)
        End Set
    End Property
    ''' <summary>
    ''' The title is stored under "Name", the key ToString also reads.
    ''' </summary>
    <ComponentModel.Description("The text drawn above this graph")>
    Public Property Title As String
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "Name", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As String)
            UserGraphs_SetGraphProperty(ID, "Name", value)
            ' Title is the only setter in this class that refreshes g_GraphProperties after
            ' writing, and it changes the "Name" key that gives this object its displayed text.
            g_GraphProperties.RefreshMe()
        End Set
    End Property
    ''' <summary>
    ''' Stored under the key "LeftLabel".
    ''' </summary>
    <ComponentModel.Category("Axis-Vertical (Data)")>
    <ComponentModel.Description("The text drawn to the left of this graph")>
    Public Property V_Label As String
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "LeftLabel", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As String)
            UserGraphs_SetGraphProperty(ID, "LeftLabel", value)
        End Set
    End Property
    ''' <summary>
    ''' Stored under the key "BottomLabel".
    ''' </summary>
    <ComponentModel.Category("Axis-Horizontal (Time)")>
    <ComponentModel.Description("The text drawn at the bottom of this graph")>
    Public Property H_Label As String
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "BottomLabel", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As String)
            UserGraphs_SetGraphProperty(ID, "BottomLabel", value)
        End Set
    End Property
    ''' <summary>
    ''' The four margin properties use keys identical to their names and hold pixel counts as
    ''' Integer.
    ''' </summary>
    <ComponentModel.Description("The size (in pixels) of the space to the left of the graph area")>
    Public Property MarginLeft As Integer
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "MarginLeft", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Integer)
            UserGraphs_SetGraphProperty(ID, "MarginLeft", value)
        End Set
    End Property
    <ComponentModel.Description("The size (in pixels) of the space above the graph area")>
    Public Property MarginTop As Integer
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "MarginTop", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Integer)
            UserGraphs_SetGraphProperty(ID, "MarginTop", value)
        End Set
    End Property
    <ComponentModel.Description("The size (in pixels) of the space to the right of the graph area")>
    Public Property MarginRight As Integer
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "MarginRight", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Integer)
            UserGraphs_SetGraphProperty(ID, "MarginRight", value)
        End Set
    End Property
    <ComponentModel.Description("The size (in pixels) of the space below the graph area")>
    Public Property MarginBottom As Integer
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "MarginBottom", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Integer)
            UserGraphs_SetGraphProperty(ID, "MarginBottom", value)
        End Set
    End Property
    ''' <summary>
    ''' Colors are stored as one packed value: the setter packs R, G and B with RGB2Long, and the
    ''' getter unpacks it with Long2RGB into a three-byte array.
    ''' </summary>
    <ComponentModel.Description("The color for all of the text associated with this graph. See also MarginColor.")>
    Public Property TextColor As Color
        Get
            Dim bytColor(2) As Byte
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "TextColor", varProperty)
            ' Long2RGB fills bytColor with red, green and blue at indices 0, 1 and 2, which
            ' FromArgb takes in that order.
            Long2RGB(varProperty, bytColor)
            ' Color.FromArgb with three components yields alpha 255, so the getter always returns
            ' an opaque color.
            Return Color.FromArgb(bytColor(0), bytColor(1), bytColor(2))
        End Get
        Set(ByVal value As Color)
            ' Alpha is not passed to RGB2Long; for example, a color with alpha 128 and RGB
            ' 10,20,30 is stored as 10,20,30 and read back with alpha 255.
            UserGraphs_SetGraphProperty(ID, "TextColor", RGB2Long(value.R, value.G, value.B))
        End Set
    End Property
    ''' <summary>
    ''' Same packed-color round trip as TextColor, under the "MarginColor" key.
    ''' </summary>
    <ComponentModel.Description("The background color in the margin around the graph area")>
    Public Property MarginColor As Color
        Get
            Dim bytColor(2) As Byte
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "MarginColor", varProperty)
            Long2RGB(varProperty, bytColor)
            Return Color.FromArgb(bytColor(0), bytColor(1), bytColor(2))
        End Get
        Set(ByVal value As Color)
            UserGraphs_SetGraphProperty(ID, "MarginColor", RGB2Long(value.R, value.G, value.B))
        End Set
    End Property
    ''' <summary>
    ''' Same packed-color round trip as TextColor, under the "GraphColor" key.
    ''' </summary>
    <ComponentModel.Description("The background color of the graph itself")>
    Public Property GraphColor As Color
        Get
            Dim bytColor(2) As Byte
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "GraphColor", varProperty)
            Long2RGB(varProperty, bytColor)
            Return Color.FromArgb(bytColor(0), bytColor(1), bytColor(2))
        End Get
        Set(ByVal value As Color)
            UserGraphs_SetGraphProperty(ID, "GraphColor", RGB2Long(value.R, value.G, value.B))
        End Set
    End Property
    ''' <summary>
    ''' The stored value is converted implicitly from Object to the GraphAreaStyleOptions enum.
    ''' </summary>
    <ComponentModel.Description("The graph can be drawn with left/bottom axes or with an outline all around it")>
    Public Property GraphAreaStyle As GraphAreaStyleOptions
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "GraphAreaStyle", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As GraphAreaStyleOptions)
            UserGraphs_SetGraphProperty(ID, "GraphAreaStyle", value)
        End Set
    End Property
    <ComponentModel.Category("Axis-Horizontal (Time)")>
    <ComponentModel.Description("Draw vertical reference lines from the horizontal axis")>
    Public Property H_ShowGrid As Boolean
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "H_ShowGrid", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Boolean)
            UserGraphs_SetGraphProperty(ID, "H_ShowGrid", value)
        End Set
    End Property
    <ComponentModel.Category("Axis-Horizontal (Time)")>
    <ComponentModel.Description("Draw reference tick-marks from the horizontal axis")>
    Public Property H_ShowTickMarks As Boolean
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "H_ShowTickMarks", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Boolean)
            UserGraphs_SetGraphProperty(ID, "H_ShowTickMarks", value)
        End Set
    End Property
    <ComponentModel.Category("Axis-Horizontal (Time)")>
    <ComponentModel.Description("Numbers, gridlines, and tickmarks are drawn at this interval")>
    Public Property H_Interval As Single
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "H_Interval", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Single)
            UserGraphs_SetGraphProperty(ID, "H_Interval", value)
        End Set
    End Property
    <ComponentModel.Category("Axis-Horizontal (Time)")>
    <ComponentModel.Description("Label the axis with reference numbers")>
    Public Property H_ShowNumbers As Boolean
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "H_ShowNumbers", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Boolean)
            UserGraphs_SetGraphProperty(ID, "H_ShowNumbers", value)
        End Set
    End Property
    ''' <summary>
    ''' Stored under "TimeNormalized", without the H_ prefix used by the other horizontal-axis keys.
    ''' </summary>
    <ComponentModel.Category("Axis-Horizontal (Time)")>
    <ComponentModel.Description("Label the axis as a percent (0% to 100%)")>
    Public Property H_TimeNormalized As Boolean
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "TimeNormalized", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Boolean)
            UserGraphs_SetGraphProperty(ID, "TimeNormalized", value)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)")>
    <ComponentModel.Description("Draw horizontal reference lines from the vertical axis")>
    Public Property V_ShowGrid As Boolean
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "V_ShowGrid", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Boolean)
            UserGraphs_SetGraphProperty(ID, "V_ShowGrid", value)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)")>
    <ComponentModel.Description("Draw reference tick-marks from the vertical axis")>
    Public Property V_ShowTickMarks As Boolean
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "V_ShowTickMarks", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Boolean)
            UserGraphs_SetGraphProperty(ID, "V_ShowTickMarks", value)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)")>
    <ComponentModel.Description("Numbers, gridlines, and tickmarks are drawn at this interval")>
    Public Property V_Interval As Single
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "V_Interval", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Single)
            UserGraphs_SetGraphProperty(ID, "V_Interval", value)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)")>
    <ComponentModel.Description("Label the axis with reference numbers")>
    Public Property V_ShowNumbers As Boolean
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "V_ShowNumbers", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Boolean)
            UserGraphs_SetGraphProperty(ID, "V_ShowNumbers", value)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)")>
    <ComponentModel.Description("The vertical range can be discovered from the data or it can be a fixed range as specified by the Min/Max properties")>
    Public Property V_ScalingOption As ScalingOptions
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "V_ScalingOption", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As ScalingOptions)
            UserGraphs_SetGraphProperty(ID, "V_ScalingOption", value)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)")>
    <ComponentModel.Description("Minimum value for the axis. This requires the V_ScalingOption to be set to AutoScale.")>
    Public Property V_MinimumValue As Single
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "V_MinimumValue", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Single)
            UserGraphs_SetGraphProperty(ID, "V_MinimumValue", value)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)")>
    <ComponentModel.Description("Maximum value for the axis. This requires the V_ScalingOption to be set to AutoScale.")>
    Public Property V_MaximumValue As Single
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "V_MaximumValue", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Single)
            UserGraphs_SetGraphProperty(ID, "V_MaximumValue", value)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)")>
    <ComponentModel.Description("Show the data's minimum and maximum values on the vertical axis")>
    Public Property ShowMinMax As Boolean
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "ShowMinMax", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Boolean)
            UserGraphs_SetGraphProperty(ID, "ShowMinMax", value)
        End Set
    End Property
    <ComponentModel.Category("Axis-Vertical (Data)")>
    <ComponentModel.Description("c")>
    Public Property MaxDecimalPlacesForMinMax As Integer
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "MaxDecimalPlacesForMinMax", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Integer)
            UserGraphs_SetGraphProperty(ID, "MaxDecimalPlacesForMinMax", value)
        End Set
    End Property
    <ComponentModel.Description("Draw the graph horizontally or vertically")>
    Public Property Orientation As eOrientation
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "Orientation", varProperty)
            ' Converted explicitly with CType, whereas the other enum getters rely on implicit
            ' conversion from Object.
            Return CType(varProperty, eOrientation)
        End Get
        Set(ByVal value As eOrientation)
            UserGraphs_SetGraphProperty(ID, "Orientation", value)
        End Set
    End Property
    ''' <summary>
    ''' The grid uses CycleListTypeConverter for this property, but the value itself is kept as a
    ''' plain string under "CycleDisplay".
    ''' </summary>
    <ComponentModel.Category("Cycles")>
    <ComponentModel.TypeConverter(GetType(CycleListTypeConverter))>
    <ComponentModel.Description("Cycles are defined in the Event Editor. This setting is used by the DrawCycles option and the NormalRange calculations")>
    Public Property CycleDisplay As String
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetGraphProperty(ID, "CycleDisplay", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As String)
            UserGraphs_SetGraphProperty(ID, "CycleDisplay", value)
        End Set
    End Property
End Class

''' <summary>
''' A series is identified by two numbers: the graph index in m_iGraph and the series index held as
''' the base ID, and both are passed on every series call.
''' </summary>
Friend Class GraphSeries
    Inherits GraphObject
    ''' <summary>
    ''' Left at 0 by the first two constructors, so series built with them address graph 0.
    ''' </summary>
    Public m_iGraph As Integer
    Sub New()
        MyBase.New(0)
        SetupOrdering()
    End Sub
    ''' <summary>
    ''' Sets only the series index; m_iGraph stays 0.
    ''' </summary>
    Sub New(ByVal ID As Integer)
        MyBase.New(ID)
        SetupOrdering()
    End Sub
    ''' <summary>
    ''' The series index goes to the base ID, and the graph index is kept in m_iGraph.
    ''' </summary>
    Sub New(ByVal iGraph As Integer, ByVal iSeries As Integer)
        MyBase.New(iSeries)
        m_iGraph = iGraph
        SetupOrdering()
    End Sub
    ''' <summary>
    ''' Each string names a public property of this class, including the four read-only statistics,
    ''' so the list must track any renamed property.
    ''' </summary>
    Private Sub SetupOrdering()
        SetPropertyOrder(New String() {"Variable", "Color", "LineStyle", "LineWidth", "Minimum", "Maximum", "Mean", "StdDev"})
    End Sub
    ''' <summary>
    ''' Reads the series "Name" key for the graph in m_iGraph.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim varProperty As Object = Nothing
        UserGraphs_GetSeriesProperty(m_iGraph, ID, "Name", varProperty)
        Return varProperty
    End Function
    <ComponentModel.DisplayName("Data Variable")>
    <ComponentModel.Description("This selects a Cortex data variable to drive the series.")>
    Public Property Variable As String
        Get
            ' Unlike the other getters, this resolves a data-variable handle for the series and
            ' asks DataVariable_GetID to write the variable's ID into a 128-character buffer. The
            ' handle is fetched again on each read.
            Dim sID As New System.Text.StringBuilder(128)
            Dim hDV As IntPtr = UserGraphs_GetSeriesDataVariableHandle(m_iGraph, ID)
            DataVariable_GetID(hDV, sID)
            Return sID.ToString
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    ''' <summary>
    ''' Same packed-color round trip as the graph colors, stored per series.
    ''' </summary>
    <ComponentModel.Description("The data is drawn in this color")>
    Public Property Color As Color
        Get
            Dim bytColor(2) As Byte
            Dim varProperty As Object = Nothing
            UserGraphs_GetSeriesProperty(m_iGraph, ID, "Color", varProperty)
            Long2RGB(varProperty, bytColor)
            Return Color.FromArgb(bytColor(0), bytColor(1), bytColor(2))
        End Get
        Set(ByVal value As Color)
            UserGraphs_SetSeriesProperty(m_iGraph, ID, "Color", RGB2Long(value.R, value.G, value.B))
        End Set
    End Property
    ''' <summary>
    ''' The stored value is converted implicitly from Object to the eLineStyle enum.
    ''' </summary>
    <ComponentModel.Description("The data is drawn with this line style")>
    Public Property LineStyle As eLineStyle
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetSeriesProperty(m_iGraph, ID, "LineStyle", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As eLineStyle)
            UserGraphs_SetSeriesProperty(m_iGraph, ID, "LineStyle", value)
        End Set
    End Property
    ''' <summary>
    ''' Stored as Integer; the description states it is the line thickness.
    ''' </summary>
    <ComponentModel.Description("The data is drawn with this line thickness")>
    Public Property LineWidth As Integer
        Get
            Dim varProperty As Object = Nothing
            UserGraphs_GetSeriesProperty(m_iGraph, ID, "LineWidth", varProperty)
            Return varProperty
        End Get
        Set(ByVal value As Integer)
            UserGraphs_SetSeriesProperty(m_iGraph, ID, "LineWidth", value)
        End Set
    End Property
    ''' <summary>
    ''' The four statistics properties are read-only and are recomputed on each read for the page
    ''' returned by UserGraphs_GetPageIndex, so switching pages changes their values.
    ''' </summary>
    <ComponentModel.Category("Statistics")>
    <ComponentModel.Description("Minimum Value for this series")>
    ReadOnly Property Minimum As Single
        Get
            Dim iPage As Integer = UserGraphs_GetPageIndex()
            Dim fValue As Single
            fValue = UserGraphs_GetSeriesStatistics_Minimum(iPage, m_iGraph, ID)
            If fValue = 9999999.0F Then fValue = 0 'Needed when no data is loaded.
            Return fValue
        End Get
    End Property
    <ComponentModel.Category("Statistics")>
    <ComponentModel.Description("Maximum Value for this series")>
    ReadOnly Property Maximum As Single
        Get
            ' The page index is fetched on each read rather than stored with the series.
            Dim iPage As Integer = UserGraphs_GetPageIndex()
            Dim fValue As Single
            fValue = UserGraphs_GetSeriesStatistics_Maximum(iPage, m_iGraph, ID)
            If fValue = 9999999.0F Then fValue = 0 'Needed when no data is loaded.
            Return fValue
        End Get
    End Property
    <ComponentModel.Category("Statistics")>
    <ComponentModel.Description("Mean Value for this series")>
    ReadOnly Property Mean As Single
        Get
            ' Same page-scoped lookup as Minimum, with the same placeholder mapped to 0.
            Dim iPage As Integer = UserGraphs_GetPageIndex()
            Dim fValue As Single
            fValue = UserGraphs_GetSeriesStatistics_Mean(iPage, m_iGraph, ID)
            If fValue = 9999999.0F Then fValue = 0 'Needed when no data is loaded.
            Return fValue
        End Get
    End Property
    <ComponentModel.Category("Statistics")>
    <ComponentModel.Description("Standard Deviation Value for this series")>
    ReadOnly Property StdDev As Single
        Get
            ' Same page-scoped lookup as Minimum, with the same placeholder mapped to 0.
            Dim iPage As Integer = UserGraphs_GetPageIndex()
            Dim fValue As Single
            fValue = UserGraphs_GetSeriesStatistics_StdDev(iPage, m_iGraph, ID)
            If fValue = 9999999.0F Then fValue = 0 'Needed when no data is loaded.
            Return fValue
        End Get
    End Property
End Class

''' <summary>
''' Lets the grid edit a script file name through a file-open dialog rather than as typed text.
''' </summary>
Friend Class ScriptNameEditor2
    Inherits System.Drawing.Design.UITypeEditor

    Public Overloads Overrides Function GetEditStyle(ByVal context As _
     System.ComponentModel.ITypeDescriptorContext) As _
     System.Drawing.Design.UITypeEditorEditStyle

        ' Modal style makes the grid show a button that calls EditValue.
        Return Drawing.Design.UITypeEditorEditStyle.Modal

    End Function

    ''' <summary>
    ''' Ignores the incoming value and reads the current file from the "ScriptFile" setting instead.
    ''' Cancelling returns the literal text "&lt;Canceled&gt;", whereas NormalRangeFileEditor
    ''' returns the previous file name.
    ''' </summary>
    Public Overloads Overrides Function EditValue(ByVal context As _
     System.ComponentModel.ITypeDescriptorContext, ByVal provider As _
     System.IServiceProvider, ByVal value As Object) As Object

        '--- Setup, etc.
        MainForm.DialogOpen.RestoreDirectory = True
        ' MainForm.DialogOpen is shared with other editors, and only RestoreDirectory and Filter
        ' are set here, so settings such as Title or CheckFileExists keep whatever an earlier
        ' caller left.
        MainForm.DialogOpen.Filter = "Sky Scripts|*.sky"

        '--- Get current value
        Dim varName As Object = Nothing
        UserGraphs_GetProperty("ScriptFile", varName)
        ' RemovePathSymbols turns the stored name into a usable path before it is split for the
        ' dialog.
        Dim sOldFile As String = RemovePathSymbols(varName)

        ' An empty setting opens the dialog in the SkyFiles folder under g_UserFilesDir with no
        ' file preselected.
        If StrLen(sOldFile) = 0 Then
            'Nothing there, so let some defaults go
            MainForm.DialogOpen.FileName = ""
            MainForm.DialogOpen.InitialDirectory = g_UserFilesDir & "\SkyFiles"
        Else
            'Something there, so use it
            Dim FI As New System.IO.FileInfo(sOldFile)
            ' FileInfo splits the stored path so the dialog opens in the file's folder with its
            ' name preselected; a relative path is resolved against the current directory.
            MainForm.DialogOpen.FileName = FI.Name
            MainForm.DialogOpen.InitialDirectory = FI.DirectoryName
        End If

        '--- Show dialog
        Dim res As DialogResult = MainForm.DialogOpen.ShowDialog
        ' Any result other than OK, including closing the dialog, counts as a cancel.
        If res = DialogResult.OK Then
            'Return filename
            Return MainForm.DialogOpen.FileName
        Else
            Return "<Canceled>"
        End If
    End Function

End Class

''' <summary>
''' Lets the grid choose a normal-range file. The dialog also accepts a name that does not exist
''' yet, so a new file can be named.
''' </summary>
Friend Class NormalRangeFileEditor
    Inherits System.Drawing.Design.UITypeEditor

    Public Overloads Overrides Function GetEditStyle(ByVal context As _
           System.ComponentModel.ITypeDescriptorContext) As _
           System.Drawing.Design.UITypeEditorEditStyle

        ' Modal style makes the grid show a button that calls EditValue.
        Return Drawing.Design.UITypeEditorEditStyle.Modal

    End Function

    Public Overloads Overrides Function EditValue(ByVal context As _
               System.ComponentModel.ITypeDescriptorContext, ByVal provider As _
               System.IServiceProvider, ByVal value As Object) As Object

        '---  Setup, etc.
        MainForm.DialogOpen.Title = "Normal Range File"
        ' Together with AddExtension, a name typed without an extension gets .norm added.
        MainForm.DialogOpen.Filter = "Normal Range Files(*.norm)|*.norm"
        MainForm.DialogOpen.AddExtension = True
        ' The file need not exist, but its folder must.
        MainForm.DialogOpen.CheckFileExists = False
        MainForm.DialogOpen.CheckPathExists = True
        MainForm.DialogOpen.RestoreDirectory = True

        '---  Get current value
        Dim varName As Object = Nothing
        ' The stored "NormalRange_File" value is written into the value parameter, replacing what
        ' the grid passed in.
        UserGraphs_GetProperty("NormalRange_File", value)
        ' sOldFile keeps the stored text before path symbols are removed, and that raw text is
        ' what a cancel returns.
        Dim sOldFile As String = value

        ' An empty setting opens the dialog in the Graphs folder under g_UserFilesDir with no file
        ' preselected.
        If StrLen(sOldFile) = 0 Then
            'Nothing there, so let some defaults go
            MainForm.DialogOpen.FileName = ""
            MainForm.DialogOpen.InitialDirectory = g_UserFilesDir & "\Graphs"
        Else
            'Something there, so use it
            Dim sb As New Text.StringBuilder(MAX_PATH)
            Filename_RemovePathSymbols(CType(value, String), sb)
            ' The expanded path supplies the preselected file name and the starting folder.
            Dim FI As New System.IO.FileInfo(sb.ToString())
            MainForm.DialogOpen.FileName = FI.Name
            MainForm.DialogOpen.InitialDirectory = FI.DirectoryName
        End If

        '---  Show dialog
        Dim res As DialogResult = MainForm.DialogOpen.ShowDialog
        ' Only OK returns the new name; any other result falls through to the old value.
        If res = DialogResult.OK Then
            'Return filename
            Return MainForm.DialogOpen.FileName
        Else
            ' Returning the unexpanded stored text leaves the setting as it was when the dialog is
            ' cancelled.
            Return sOldFile
        End If

    End Function

End Class
