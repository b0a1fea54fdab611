' Exposes one page of user graphs to a property grid by turning each typed property into a keyed
' read or write through UserGraphs_GetProperty and UserGraphs_SetProperty. Apart from the
' m_bRefreshTheTree flag, the class keeps no page data of its own. Colors are packed into one
' number with RGB2Long and unpacked with Long2RGB. File paths are stored with InsertPathSymbols
' applied and read back through RemovePathSymbols. Both constructors fix the order in which the
' grid shows the properties, and a few setters redraw the presentation graphs or raise the flag
' when the layout changes.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Friend Class UserGraphPage
    Inherits GraphObject
    ''' <summary>
    ''' Starts False in both constructors and is raised only by the NumberOfGraphs and Rows setters,
    ''' the two changes that alter how the graphs are arranged. Nothing in this class clears it
    ''' again.
    ''' </summary>
    Public m_bRefreshTheTree As Boolean

    ''' <summary>
    ''' The parameterless form passes ID 0 to GraphObject and then does the same setup as the other
    ''' constructor.
    ''' </summary>
    Sub New()
        MyBase.New(0)
        m_bRefreshTheTree = False
        SetupOrdering()
    End Sub

    Sub New(ByVal ID As Integer)
        MyBase.New(ID)
        m_bRefreshTheTree = False
        SetupOrdering()
    End Sub

    ''' <summary>
    ''' The list uses this class's property names, not the stored keys, so NR_File appears here
    ''' while its value is kept under NormalRange_File. Columns is listed even though it is
    ''' read-only and derived. Both constructors call this, so every instance gets the same
    ''' sequence.
    ''' </summary>
    Private Sub SetupOrdering()
        SetPropertyOrder(New String() {"ScriptFile", "NumberOfGraphs", "Rows", "Columns", "ShowValues", "UniformScale", "Margin", "BorderWidth", "Indented", "BkgColor", "BorderColor",
                         "NR_File", "NR_StdDevs", "NR_Color", "NR_MinMax_Color", "NR_MinMax_LineStyle", "NR_MinMax_LineWidth", "NR_Avg_Color", "NR_Avg_LineStyle", "NR_Avg_LineWidth",
                         "PrintLeft", "PrintTop", "PrintWidth", "PrintHeight", "PrintOrientation", "TimeAxisUnits"})
    End Sub

    ''' <summary>
    ''' Shows the stored "Name" value instead of the type name. With Option Strict Off, the Object
    ''' is converted to String at run time on return.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim sVal As Object = Nothing
        UserGraphs_GetProperty("Name", sVal)
        Return sVal
    End Function

    ''' <summary>
    ''' Unlike the print, layout and most NormalRange setters, this setter redraws the presentation
    ''' graphs immediately after storing the value. The other setters that redraw are ScriptFile and
    ''' NR_File.
    ''' </summary>
    <Description("Show the value at the current frame")>
    Public Property ShowValues() As Boolean
        Get
            ' The stored value comes back as Object and is converted to Boolean only when
            ' returned. A stored value that cannot convert raises an exception here, not when it
            ' was set.
            Dim bVal As Object = Nothing
            UserGraphs_GetProperty("ShowValues", bVal)
            Return bVal
        End Get
        Set(ByVal Value As Boolean)
            UserGraphs_SetProperty("ShowValues", Value)
            MainForm.RedrawGraphics(TYPE_PRESENTATION_GRAPHS, 0)
        End Set
    End Property

    ''' <summary>
    ''' Left, Top, Width and Height follow one pattern: a Single stored under a key identical to the
    ''' property name, with no redraw when it changes.
    ''' </summary>
    <Category("Printing")>
    <Description("The page of graphs is positioned and scaled on the page. This is the Left of the printed graph.")>
    Public Property PrintLeft() As Single
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("PrintLeft", Val)
            Return Val
        End Get
        Set(ByVal Value As Single)
            UserGraphs_SetProperty("PrintLeft", Value)
        End Set
    End Property

    <Category("Printing")>
    <Description("The page of graphs is positioned and scaled on the page. This is the Top of the printed graph.")>
    Public Property PrintTop() As Single
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("PrintTop", Val)
            Return Val
        End Get
        Set(ByVal Value As Single)
            UserGraphs_SetProperty("PrintTop", Value)
        End Set
    End Property

    <Category("Printing")>
    <Description("The page of graphs is positioned and scaled on the page. This is the Width of the printed graph.")>
    Public Property PrintWidth() As Single
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("PrintWidth", Val)
            Return Val
        End Get
        Set(ByVal Value As Single)
            UserGraphs_SetProperty("PrintWidth", Value)
        End Set
    End Property

    <Category("Printing")>
    <Description("The page of graphs is positioned and scaled on the page. This is the Height of the printed graph.")>
    Public Property PrintHeight() As Single
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("PrintHeight", Val)
            Return Val
        End Get
        Set(ByVal Value As Single)
            UserGraphs_SetProperty("PrintHeight", Value)
        End Set
    End Property

    ''' <summary>
    ''' The Object read back is converted to the ePrintOrientation enum at run time. A stored number
    ''' outside the enum's names still converts; it just has no named member.
    ''' </summary>
    <Category("Printing")>
    <Description("Portrait is normal orientation. Landscape rotates the graph 90 degrees on the page.")>
    Public Property PrintOrientation() As ePrintOrientation
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("PrintOrientation", Val)
            Return Val
        End Get
        Set(ByVal Value As ePrintOrientation)
            UserGraphs_SetProperty("PrintOrientation", Value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike ScriptFile, returns the whole path after RemovePathSymbols. Any exception during the
    ''' read or the conversion yields Nothing instead of propagating.
    ''' </summary>
    Public Function GetScriptFile() As String   '*** WORKS BOTH BEFORE AND AFTER ScriptFile is turned into a DIR/FILE property ***
        Try
            Dim FullSpec As Object = Nothing
            UserGraphs_GetProperty("ScriptFile", FullSpec)
            GetScriptFile = RemovePathSymbols(FullSpec)
        Catch e As Exception
            GetScriptFile = Nothing
        End Try
    End Function

    <Editor(GetType(ScriptNameEditor2), GetType(System.Drawing.Design.UITypeEditor))>
    <Description("All the data on the graph page comes from this script. It is run on every frame being graphed.  Set the filename here, and edit the file with the Sky Script Editor (Tools->Sky...).")>
    Public Property ScriptFile() As String
        Get
            Dim FullSpec As Object = Nothing
            UserGraphs_GetProperty("ScriptFile", FullSpec)
            ' An empty string is the result both when nothing is stored and when the path cannot
            ' be parsed. For example, a stored path whose RemovePathSymbols form is scripts\a.txt
            ' yields a.txt, because FileInfo.Name drops the directory.
            ScriptFile = "" ' default
            If StrLen(FullSpec) > 0 Then
                Try
                    Dim sFullSpec As String = RemovePathSymbols(FullSpec)
                    Dim finfo As System.IO.FileInfo = Nothing
                    ' The inner Catch swallows a rejected path and leaves finfo as Nothing.
                    ' Reading finfo.Name then throws a NullReferenceException, which the outer
                    ' Catch turns into "".
                    Try
                        finfo = New System.IO.FileInfo(sFullSpec)
                    Catch
                    End Try
                    ScriptFile = finfo.Name
                Catch ex As Exception
                    ScriptFile = ""
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            ' Option Compare Text makes this comparison case-insensitive, so "<canceled>" in any
            ' casing also leaves the stored script, the registration and the display unchanged.
            If Value <> "<Canceled>" Then
                ' The path is stored and registered with ScriptInterop in its InsertPathSymbols
                ' form. The graphs are then redrawn, and frmSky.SkyForm_Show receives the name
                ' exactly as it was entered.
                Dim FullSpec As String = InsertPathSymbols(Value)
                UserGraphs_SetProperty("ScriptFile", FullSpec)
                ScriptInterop.RegisterScript(FullSpec)
                MainForm.RedrawGraphics(TYPE_PRESENTATION_GRAPHS, 0)
                frmSky.SkyForm_Show(Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Performs the same read as GetScriptFile but without its Try, so a failure in
    ''' RemovePathSymbols or the conversion reaches the caller.
    ''' </summary>
    Public ReadOnly Property ScriptFileLong() As String
        Get
            Dim FullSpec As Object = Nothing
            UserGraphs_GetProperty("ScriptFile", FullSpec)
            ScriptFileLong = RemovePathSymbols(FullSpec)
        End Get
    End Property

    <Category("NormalRange")>
    <Editor(GetType(NormalRangeFileEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <Description("Name of the file containing statistics from multiple cycles or captures")>
    Public Property NR_File() As String
        Get
            Dim FullSpec As Object = Nothing
            UserGraphs_GetProperty("NormalRange_File", FullSpec)
            NR_File = "" ' default
            If StrLen(FullSpec) > 0 Then
                Try
                    Dim sFullSpec As String = RemovePathSymbols(FullSpec)
                    Dim finfo As System.IO.FileInfo = Nothing
                    ' Here Name is read inside the inner Try, so a rejected path just leaves the
                    ' "" default. The outer Catch then covers only RemovePathSymbols.
                    Try
                        finfo = New System.IO.FileInfo(sFullSpec)
                        NR_File = finfo.Name
                    Catch
                    End Try
                Catch ex As Exception
                    NR_File = ""
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            ' Stores under the key NormalRange_File rather than NR_File, then redraws the
            ' presentation graphs. No "<Canceled>" check is made here, so any text given is
            ' stored.
            Dim sFullSpec As String = InsertPathSymbols(Value)
            UserGraphs_SetProperty("NormalRange_File", sFullSpec)
            MainForm.RedrawGraphics(TYPE_PRESENTATION_GRAPHS, 0)
        End Set
    End Property

    ''' <summary>
    ''' Every NR_ property keeps its value under a key that starts with NormalRange_ in place of
    ''' NR_. Apart from NR_File, none of them redraw on change.
    ''' </summary>
    <Category("NormalRange")>
    <Description("The drawing width is this value times the standard-deviations in the normal range file")>
    Public Property NR_StdDevs() As Single
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("NormalRange_StdDevs", Val)
            Return Val
        End Get
        Set(ByVal Value As Single)
            UserGraphs_SetProperty("NormalRange_StdDevs", Value)
        End Set
    End Property

    <Category("NormalRange")>
    <Description("Color used to highlight the normal range area")>
    Public Property NR_Color() As System.Drawing.Color
        Get
            ' aTmp(2) declares three bytes, indices 0 to 2, which Long2RGB fills as red, green and
            ' blue in that order. FromArgb with three arguments makes the result fully opaque.
            Dim aTmp(2) As Byte
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("NormalRange_Color", Val)
            Long2RGB(Val, aTmp)
            Return System.Drawing.Color.FromArgb(aTmp(0), aTmp(1), aTmp(2))
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Only R, G and B are packed, so the alpha channel is lost. A half-transparent color
            ' set here comes back opaque from the getter.
            UserGraphs_SetProperty("NormalRange_Color", RGB2Long(Value.R, Value.G, Value.B))
        End Set
    End Property

    ''' <summary>
    ''' Uses the same three-byte packing as NR_Color, under its own key.
    ''' </summary>
    <Category("NormalRange")>
    <Description("Color used to in drawing the top and bottom line of the range")>
    Public Property NR_MinMax_Color() As System.Drawing.Color
        Get
            Dim aTmp(2) As Byte
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("NormalRange_MinMax_Color", Val)
            Long2RGB(Val, aTmp)
            Return System.Drawing.Color.FromArgb(aTmp(0), aTmp(1), aTmp(2))
        End Get
        Set(ByVal Value As System.Drawing.Color)
            UserGraphs_SetProperty("NormalRange_MinMax_Color", RGB2Long(Value.R, Value.G, Value.B))
        End Set
    End Property

    <Category("NormalRange")>
    <Description("The  top and bottom lines of the normal range are drawn with this line style")>
    Public Property NR_MinMax_LineStyle() As eLineStyle
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("NormalRange_MinMax_LineStyle", Val)
            Return Val
        End Get
        Set(ByVal Value As eLineStyle)
            UserGraphs_SetProperty("NormalRange_MinMax_LineStyle", Value)
        End Set
    End Property

    ''' <summary>
    ''' The width is an Integer taken as stored. No range is enforced here, so zero or negative
    ''' values pass through to whatever draws the lines.
    ''' </summary>
    <Category("NormalRange")>
    <Description("The top and bottom lines of the normal range are drawn with this line thickness")>
    Public Property NR_MinMax_LineWidth() As Integer
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("NormalRange_MinMax_LineWidth", Val)
            Return Val
        End Get
        Set(ByVal Value As Integer)
            UserGraphs_SetProperty("NormalRange_MinMax_LineWidth", Value)
        End Set
    End Property

    <Category("NormalRange")>
    <Description("Color used to draw the MIDDLE (average) line of the range")>
    Public Property NR_Avg_Color() As System.Drawing.Color
        Get
            Dim aTmp(2) As Byte
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("NormalRange_Avg_Color", Val)
            Long2RGB(Val, aTmp)
            Return System.Drawing.Color.FromArgb(aTmp(0), aTmp(1), aTmp(2))
        End Get
        Set(ByVal Value As System.Drawing.Color)
            UserGraphs_SetProperty("NormalRange_Avg_Color", RGB2Long(Value.R, Value.G, Value.B))
        End Set
    End Property

    <Category("NormalRange")>
    <Description("The AVERAGE line of the normal range is drawn with this line style")>
    Public Property NR_Avg_LineStyle() As eLineStyle
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("NormalRange_Avg_LineStyle", Val)
            Return Val
        End Get
        Set(ByVal Value As eLineStyle)
            UserGraphs_SetProperty("NormalRange_Avg_LineStyle", Value)
        End Set
    End Property

    <Category("NormalRange")>
    <Description("The AVERAGE line of the normal range is drawn with this line thickness")>
    Public Property NR_Avg_LineWidth() As Integer
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("NormalRange_Avg_LineWidth", Val)
            Return Val
        End Get
        Set(ByVal Value As Integer)
            UserGraphs_SetProperty("NormalRange_Avg_LineWidth", Value)
        End Set
    End Property

    ' ----- Added 8/25/04
    <Description("The number of graphs on this graph page")>
    Public Property NumberOfGraphs() As Integer
        Get
            ' The graph count is read and written through its own dedicated functions, not through
            ' the keyed property store used elsewhere in this class.
            NumberOfGraphs = UserGraphs_GetNumberOfGraphs()
        End Get
        Set(ByVal Value As Integer)
            UserGraphs_SetNumberOfGraphs(Value)
            ' Besides raising the flag, this changes the derived Columns value, which is computed
            ' from NumberOfGraphs each time it is read.
            m_bRefreshTheTree = True
        End Set
    End Property

    <Description("The graphs are arranged with this maximum number of rows")>
    Public Property Rows() As Integer
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("Rows", Val)
            Return Val
        End Get
        Set(ByVal Value As Integer)
            ' Rows also feeds Columns. A stored 0 is treated there as a single row, so it does not
            ' cause a division by zero.
            UserGraphs_SetProperty("Rows", Value)
            m_bRefreshTheTree = True
        End Set
    End Property

    <Description("The graphs are arranged with this number of columns (NOT USED)")>
    ReadOnly Property Columns() As Integer
        Get
            ' Rounds up NumberOfGraphs / Rows with integer division. For example, 7 graphs in 3
            ' rows give 1 + 6 \ 3 = 3 columns, and 0 graphs give 1 + (-1) \ 3 = 1. A Rows value of
            ' 0 is treated as 1 row, and this getter is evaluated whenever the grid reads
            ' it.
            Dim nRows As Integer = Rows
            If nRows = 0 Then nRows = 1
            Columns = 1 + (NumberOfGraphs - 1) \ nRows
        End Get
    End Property


    ''' <summary>
    ''' Margin, BorderWidth, UniformScale and Indented are plain keyed values. They neither redraw
    ''' nor raise m_bRefreshTheTree when set.
    ''' </summary>
    <Description("The graphs are separated by this number of pixels")>
    Public Property Margin() As Integer
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("Margin", Val)
            Return Val
        End Get
        Set(ByVal Value As Integer)
            UserGraphs_SetProperty("Margin", Value)
        End Set
    End Property

    <Description("Each graph has a border (solid outline or indent) of this thickness.")>
    Public Property BorderWidth() As Integer
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("BorderWidth", Val)
            Return Val
        End Get
        Set(ByVal Value As Integer)
            UserGraphs_SetProperty("BorderWidth", Value)
        End Set
    End Property

    <Description("Graphs that are AutoScaled and have this enabled will all have the same vertical scale")>
    Public Property UniformScale() As Boolean
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("UniformScale", Val)
            Return Val
        End Get
        Set(ByVal Value As Boolean)
            UserGraphs_SetProperty("UniformScale", Value)
        End Set
    End Property

    <Description("The border of each graph will be drawn indented")>
    Public Property Indented() As Boolean
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("Indented", Val)
            Return Val
        End Get
        Set(ByVal Value As Boolean)
            UserGraphs_SetProperty("Indented", Value)
        End Set
    End Property

    <Description("The margin between graphs will be drawn with this color")>
    Public Property BkgColor() As System.Drawing.Color
        Get
            ' Uses the same three-byte unpacking as the NormalRange colors. The setter likewise
            ' drops alpha.
            Dim aTmp(2) As Byte
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("BkgColor", Val)
            Long2RGB(Val, aTmp)
            Return System.Drawing.Color.FromArgb(aTmp(0), aTmp(1), aTmp(2))
        End Get
        Set(ByVal Value As System.Drawing.Color)
            UserGraphs_SetProperty("BkgColor", RGB2Long(Value.R, Value.G, Value.B))
        End Set
    End Property

    <Description("The border outline will be drawn in this color")>
    Public Property BorderColor() As System.Drawing.Color
        Get
            Dim aTmp(2) As Byte
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("BorderColor", Val)
            Long2RGB(Val, aTmp)
            Return System.Drawing.Color.FromArgb(aTmp(0), aTmp(1), aTmp(2))
        End Get
        Set(ByVal Value As System.Drawing.Color)
            UserGraphs_SetProperty("BorderColor", RGB2Long(Value.R, Value.G, Value.B))
        End Set
    End Property

    ' ----- Added 8/25/04
    <Description("The units marked on the time axis")>
    Public Property TimeAxisUnits() As eTimeAxisUnits
        Get
            Dim Val As Object = Nothing
            UserGraphs_GetProperty("TimeAxisUnits", Val)
            Return Val
        End Get
        Set(ByVal Value As eTimeAxisUnits)
            UserGraphs_SetProperty("TimeAxisUnits", Value)
        End Set
    End Property

    ''' <summary>
    ''' Shared, so it needs no page instance. Filename_GetDirectory writes into the builder. When it
    ''' leaves the builder empty, the caller's default is returned; for example, an empty result
    ''' with sDefaultDir "scripts" gives "scripts". The 256 is only the builder's starting capacity.
    ''' </summary>
    Public Shared Function GetDirectory(ByVal sName As String, ByVal sDefaultDir As String) As String
        Dim sTmp As New System.Text.StringBuilder(256)
        Filename_GetDirectory(sName, sTmp)
        If sTmp.Length = 0 Then
            Return sDefaultDir
        Else
            Return sTmp.ToString
        End If
    End Function
End Class
