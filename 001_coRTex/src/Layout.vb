' Keeps a snapshot of the graphics window arrangement: the pane configuration, which pane is
' maximized, the splitter fractions, the view type and extension of each data pane, and one flag
' object per view type. Store methods copy live state from MainForm.GraphicsControl into the
' snapshot, and Restore pushes it back. Read and Write move the snapshot to and from nested config
' file groups. Read begins with RestoreDefaults, so any value missing from the file keeps its
' default. Text compare makes the extension comparison in Restore case-insensitive.
Option Compare Text

Imports coRTex.GraphicsDisplay

Class Layout
  Implements ICloneable

  ''' <summary>
  ''' Arrays here index panes from 0, while the graphics control numbers them from 1, so every call
  ''' to the control adds 1.
  ''' </summary>
  Public Const NUM_DATA_PANES = 4  ' Number of primary data panes.

  ''' <summary>
  ''' SetFlagForViewType compares the sender with IsNot, which checks reference identity, so callers
  ''' pass these constants themselves.
  ''' </summary>
  Public Const SENDER_DLL As String = "DLL"
  Public Const SENDER_UI As String = "UI"
  Public Const SENDER_FILE As String = "File"

    ' Data view flags
    Dim m_dataViewFlags(15) As DataViewFlags

  ' View types of panes
  Dim m_paneViewTypes(NUM_DATA_PANES - 1) As Integer
  ''' <summary>
  ''' For 3D panes this holds the backdrop device name, which the config file stores under its own
  ''' key.
  ''' </summary>
  Dim m_paneViewTypeExs(NUM_DATA_PANES - 1) As String

  ' Layout items for root pane
  Dim m_iConfig As PaneConfiguration
  ''' <summary>
  ''' This is the zero-based index of the maximized pane, or -1 when all panes show. Restore passes
  ''' it plus 1, so -1 becomes 0.
  ''' </summary>
  Dim m_iOnePane As Integer
  Dim m_bShowPPTools As Boolean = True

  ' Splitter positions
  Dim m_SplitterFractions(2) As Single

  ' Dimension name for this subject layout.
  Public m_sName As String

  ''' <summary>
  ''' Each slot is indexed by a view type constant, and slots left Nothing are skipped by every
  ''' loop. Type constants must stay below 16 to fit the array.
  ''' </summary>
  Public Sub New()

    m_dataViewFlags(TYPE_EMPTY) = Nothing
    m_dataViewFlags(TYPE_AVI) = New ViewVideoFlags
    m_dataViewFlags(TYPE_2D) = New View2DFlags
    m_dataViewFlags(TYPE_3D) = New View3DFlags
    m_dataViewFlags(TYPE_XYZ_GRAPHS) = New ViewXYZFlags
    m_dataViewFlags(TYPE_ANALOG) = New ViewAnalogFlags
    m_dataViewFlags(TYPE_KINETICS_GRAPHS) = New ViewHTRFlags
    m_dataViewFlags(TYPE_PLUGIN) = New ViewPluginFlags
    m_dataViewFlags(TYPE_PRESENTATION_GRAPHS) = New ViewUserGraphsFlags
    m_dataViewFlags(TYPE_DOC) = New ViewDocFlags
    m_dataViewFlags(TYPE_WEB) = New ViewWebFlags
    m_dataViewFlags(TYPE_ANALYSIS_GRAPHS) = New ViewAnalysisFlags
    m_dataViewFlags(TYPE_ADD_GRAPHS) = New ViewADDFlags
    m_dataViewFlags(TYPE_SOLVERSTATS_GRAPHS) = Nothing

  End Sub

  ''' <summary>
  ''' This resets only the configuration, pane 0's view type and extension, the flag objects and the
  ''' one-pane index. It leaves the other panes, the splits, m_bShowPPTools and the name as they
  ''' were.
  ''' </summary>
  Public Sub RestoreDefaults(ByVal bNotifyUI As Boolean, ByVal bNotifyDLL As Boolean)

    m_iConfig = PaneConfiguration.SinglePane
    m_paneViewTypes(0) = TYPE_3D

    ' Must set view type extension to null because 3D view requires
    ' that this variable be set with a unique ID in order to safecast the dataView.
    m_paneViewTypeExs(0) = Nothing

    For Each dFlags In m_dataViewFlags
      If dFlags IsNot Nothing Then
        dFlags.RestoreDefaults(bNotifyUI, bNotifyDLL)
      End If
    Next

    m_iOnePane = -1

  End Sub

  ' Return a copy of this layout
  Public Function Clone() As Object Implements ICloneable.Clone
    ' Flag objects are copied through their own Clone, so changing the copy's flags leaves this
    ' layout's flags unchanged.
    Dim copy As New Layout

    copy.m_iConfig = m_iConfig
    copy.m_iOnePane = m_iOnePane
    ' m_bShowPPTools and m_sName are copied as well.
    copy.m_bShowPPTools = m_bShowPPTools
    copy.m_sName = m_sName
    Array.Copy(m_SplitterFractions, copy.m_SplitterFractions, m_SplitterFractions.Length)
    For i As Integer = 0 To m_dataViewFlags.Length - 1
      If m_dataViewFlags(i) Is Nothing Then
        copy.m_dataViewFlags(i) = Nothing
      Else
        copy.m_dataViewFlags(i) = CType(m_dataViewFlags(i).Clone(), DataViewFlags)
      End If
    Next

    For i As Integer = 0 To NUM_DATA_PANES - 1
      copy.m_paneViewTypes(i) = m_paneViewTypes(i)
      copy.m_paneViewTypeExs(i) = m_paneViewTypeExs(i)
    Next

    Return copy

  End Function

  ''' <summary>
  ''' It returns True on every path shown. When id is above 0 it opens the Layout group tagged with
  ''' that id, otherwise it opens an untagged one. Each EnterGroup is paired with an ExitGroup in
  ''' nesting order.
  ''' </summary>
  Public Function Read(ByVal reader As ConfigFileReader, ByVal id As Integer) As Boolean
    Dim iView As Integer
    Dim sConfig As String
    Dim sPane As String

    RestoreDefaults(False, False)

    If id > 0 Then
      reader.EnterGroup("Layout", New String() {"id", CStr(id)})
    Else
      reader.EnterGroup("Layout")
    End If

    ' The default is passed as text, so a missing entry parses back to a single pane.
    sConfig = ConfigToString(PaneConfiguration.SinglePane)
    sConfig = reader.ReadValue("Configuration", sConfig)
    m_iConfig = StringToConfig(sConfig)
    m_bShowPPTools = reader.ReadValue("ShowPostProcessTools", True)
    m_iOnePane = reader.ReadValue("SinglePane", -1)
    For iView = 0 To m_SplitterFractions.Length - 1
      ' A missing fraction reads as 0.5, which places that splitter midway.
      m_SplitterFractions(iView) = reader.ReadValue("SplitFraction" & CStr(iView), 0.5)
    Next iView

    reader.EnterGroup("ViewFlags")
    For iView = 0 To m_dataViewFlags.Length - 1
      If m_dataViewFlags(iView) IsNot Nothing Then
        m_dataViewFlags(iView).Read(reader, -1)
      End If
    Next iView
    reader.ExitGroup()

    reader.EnterGroup("PaneViewTypes")
    For iView = 0 To m_paneViewTypes.Length - 1
      reader.EnterGroup("Pane" & CStr(iView))
      sPane = reader.ReadValue("ViewType", "")
      ' StringToViewType fills in both the type and the extension for this pane.
      StringToViewType(sPane, m_paneViewTypes(iView), m_paneViewTypeExs(iView))

      ' For 3D panes the extension is replaced by BackdropDeviceName, which becomes empty if
      ' absent.
      If GetMajorType(m_paneViewTypes(iView)) = TYPE_3D Then
        m_paneViewTypeExs(iView) = reader.ReadValue("BackdropDeviceName", "")
      End If
 
      reader.ExitGroup()
    Next

    ' These close PaneViewTypes and then Layout.
    reader.ExitGroup()
    reader.ExitGroup()

    Return True


  End Function

  ''' <summary>
  ''' This writes the same group nesting that Read expects.
  ''' </summary>
  Public Sub Write(ByVal writer As ConfigFileWriter, ByVal id As Integer)
    Dim iView As Integer
    Dim sPane As String
    Dim aiSplitterDistances(2) As Integer

    If id > 0 Then
      writer.BeginGroup("Layout", New String() {"id", CStr(id)})
    Else
      writer.BeginGroup("Layout")
    End If
    writer.WriteValue("Configuration", ConfigToString(m_iConfig))
    writer.WriteValue("ShowPostProcessTools", m_bShowPPTools)
    writer.WriteValue("SinglePane", m_iOnePane)
    ' Pixel distances are taken from the live control and saved next to the fractions, but Read
    ' never loads them back.
    MainForm.GraphicsControl.GetSplitterDistances(aiSplitterDistances)
    For iView = 0 To m_SplitterFractions.Length - 1
      writer.WriteValue("SplitFraction" & CStr(iView), m_SplitterFractions(iView))
      writer.WriteValue("SplitDistance" & CStr(iView), aiSplitterDistances(iView))
    Next iView

    writer.BeginGroup("ViewFlags")
    For iView = 0 To m_dataViewFlags.Length - 1
      If m_dataViewFlags(iView) IsNot Nothing Then
        m_dataViewFlags(iView).Write(writer)
      End If
    Next iView
    writer.EndGroup()

    writer.BeginGroup("PaneViewTypes")
    For iView = 0 To m_paneViewTypes.Length - 1
      writer.BeginGroup("Pane" & CStr(iView))

      sPane = ViewTypeToString(m_paneViewTypes(iView), m_paneViewTypeExs(iView))
      writer.WriteValue("ViewType", sPane)

      ' The 3D extension is written both inside ViewType and here. Read takes this copy.
      If GetMajorType(m_paneViewTypes(iView)) = TYPE_3D Then
        writer.WriteValue("BackdropDeviceName", m_paneViewTypeExs(iView))
      End If

      writer.EndGroup()
    Next
    writer.EndGroup()

    writer.EndGroup()

  End Sub

  ''' <summary>
  ''' Notification depends on the sender. A UI sender notifies only the DLL, a DLL sender notifies
  ''' only the UI, a File sender notifies neither, and any other sender notifies both. It returns
  ''' False when the view type has no flag object.
  ''' </summary>
  Public Function SetFlagForViewType(ByVal sender As String, _
                                     ByVal flagName As String, _
                                     ByVal flagVal As String, _
                                     ByVal viewType As Integer) As Boolean

    Dim dFlags As DataViewFlags
    Dim bNotifyDLL As Boolean
    Dim bNotifyUI As Boolean
    Dim bChanged As Boolean = True

    bNotifyUI = ((sender IsNot SENDER_UI) AndAlso (sender IsNot SENDER_FILE))
    bNotifyDLL = ((sender IsNot SENDER_DLL) AndAlso (sender IsNot SENDER_FILE))

    ' GetMajorType maps a view type to its flag slot.
    dFlags = m_dataViewFlags(GetMajorType(viewType))
    If dFlags Is Nothing Then
      Return False
    Else
      Return dFlags.SetField(flagName, flagVal, bNotifyDLL, bNotifyUI)
    End If

  End Function

  ''' <summary>
  ''' It returns Nothing when the view type has no flag object.
  ''' </summary>
  Public Function GetFlagForViewType(ByVal flagName As String, _
                                     ByVal viewType As Integer) As Object

    Dim dFlags As DataViewFlags

    dFlags = m_dataViewFlags(GetMajorType(viewType))
    If dFlags Is Nothing Then
      Return Nothing
    Else
      Return dFlags.GetField(flagName)
    End If

  End Function
  ''' <summary>
  ''' Order matters: the configuration comes first, then the flags, then panes whose type or
  ''' extension differs are unbound. All panes are bound next, and the display is marked invalid and
  ''' redrawn.
  ''' </summary>
  Public Sub Restore()
    Dim iPane As Integer
    Dim iCurrType As Integer
    Dim iDesiredType As Integer
    Dim sCurrTypeEx As String
    Dim sDesiredTypeEx As String

    ' First restore configuration
    MainForm.GraphicsControl.ChangePaneConfiguration(m_iConfig, m_SplitterFractions, CShort(m_iOnePane + 1))
    ' The menu check follows the control's one-pane state as it is after the change.
    MainForm.ToolStripMenuItem_Layouts_Toggle_One_Pane.Checked = MainForm.GraphicsControl.GetOnePane()

    For Each dFlags In m_dataViewFlags
      If dFlags IsNot Nothing Then
        dFlags.Restore()
      End If
    Next

    ' Do not restore view types and extensions if they previously matched
    For iPane = 0 To m_paneViewTypes.Length - 1
      iCurrType = MainForm.GraphicsControl.GetPaneDataType(iPane + 1)
      sCurrTypeEx = MainForm.GraphicsControl.GetPaneDataTypeExtension(iPane + 1)
      iDesiredType = m_paneViewTypes(iPane)
      sDesiredTypeEx = m_paneViewTypeExs(iPane)
      ' Panes that already match stay bound, yet BindPane below is still called for every pane.
      If (iCurrType <> iDesiredType) OrElse (sCurrTypeEx <> sDesiredTypeEx) Then
        MainForm.GraphicsControl.UnbindPaneByIndex(iPane + 1)
      End If
    Next

    For iPane = 0 To m_paneViewTypes.Length - 1
      MainForm.GraphicsControl.BindPane(iPane + 1, m_paneViewTypes(iPane), m_paneViewTypeExs(iPane), "")
    Next

    ' Marks the displayed data invalid before the redraw.
    bDisplayedDataInvalid = True
    MainForm.RedrawGraphics(0, 3)

  End Sub

  ''' <summary>
  ''' iPane is zero-based here, and the control receives iPane + 1.
  ''' </summary>
  Public Sub StorePaneViewType(ByVal iPane As Integer)

    m_paneViewTypes(iPane) = MainForm.GraphicsControl.GetPaneDataType(iPane + 1)
    m_paneViewTypeExs(iPane) = MainForm.GraphicsControl.GetPaneDataTypeExtension(iPane + 1)

  End Sub

  Public Function GetPaneViewType(ByVal iPane As Integer) As Integer

    Return m_paneViewTypes(iPane)

  End Function

  Public Function GetPaneViewTypeEx(ByVal iPane As Integer) As Object

    Return m_paneViewTypeExs(iPane)

  End Function

  Public Sub StoreSplits()

    ' Fractions are only captured when no pane is maximized, so the full layout's splits survive
    ' while one pane fills the window.
    If m_iOnePane = -1 Then
      MainForm.GraphicsControl.GetSplitterFractions(m_SplitterFractions)
    End If

  End Sub

  Public Sub StoreConfiguration()

    m_iConfig = MainForm.GraphicsControl.GetPaneConfig()
    If MainForm.GraphicsControl.GetOnePane() Then
      ' The control's selected index is one-based, so a selected pane 2 is stored as 1.
      m_iOnePane = MainForm.GraphicsControl.GetSelectedPaneIndex() - 1
    Else
      m_iOnePane = -1
    End If

  End Sub

  Public Sub RefreshFromPanes()

    For iPane As Integer = 0 To m_paneViewTypes.Length - 1
      StorePaneViewType(iPane)

    Next

  End Sub

  ''' <summary>
  ''' splits must hold at least as many elements as m_SplitterFractions, which is three.
  ''' </summary>
  Public Sub GetSplits(ByVal splits() As Single)

    Array.Copy(m_SplitterFractions, splits, m_SplitterFractions.Length)

  End Sub

End Class
