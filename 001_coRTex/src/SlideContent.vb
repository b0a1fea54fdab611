' Holds the state of one slide: the capture and graph files, per-pane content, the selection,
' camera views for four panes, analog graph pages, analysis pairs and quads, additional captures,
' the frame and time zoom, and the play mode. Update copies this state out of the running
' application through the Store* routines. Write saves the fields as nested config groups, and
' Read fills the fields back from that layout. Load pushes the fields back into the application
' through the Load* routines. The private fields are the only link between these paths, so Load
' shows whatever the last Update or Read left. Option Compare Text makes the "=" group-name checks
' in Read case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Text

Friend Class SlideContent

    ''' <summary>
    ''' Fills four Nothing slots so that StoreFiles can assign items 0 to 3 by index. Assigning a
    ''' List item that does not exist yet throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub New()
        For i = 1 To 4
            m_PaneContent.Add(Nothing)
        Next
    End Sub

    ''' <summary>
    ''' Takes a snapshot of the live application into the fields. Each Store routine overwrites its
    ''' own fields, so calling Update again replaces the earlier snapshot instead of adding to it.
    ''' </summary>
    Public Sub Update()
        StoreFiles(True)
        StoreSelection()
        StoreViewParams()
        StoreAnalogGraphInfo()
        StoreFrame()
        StoreAnalysisPopupInfo()
        StoreAdditionalCaptures()
        m_PlaybackState = LoadedTracks_GetPlayMode()
    End Sub

    ' Returns the index of the added/found file
    Public Function AddUserFile(filename As String, Optional bEnsureExists As Boolean = True) As Integer
        ' An empty name is rejected before any disk check. The -1 result matches the value that
        ' GetUserFileName treats as "no file".
        If StrLen(filename) = 0 Then
            Return -1
        End If

        If bEnsureExists Then
            If Not File.Exists(filename) Then
                ' A name that is not on disk is still accepted when it is a URL. Only a missing
                ' name that is not a URL returns -1.
                If IsUrl(filename) Then
                Else
                    Return -1
                End If
            End If
        End If

        ' Duplicates return the existing index. String.Equals is an ordinal, case-sensitive
        ' compare that Option Compare Text does not change, so "A.c3d" and "a.c3d" are kept as two
        ' entries. With ["a.c3d"] stored, adding "a.c3d" returns 0 and adding "b.c3d" returns 1.
        For i As Integer = 0 To m_UserAddedFiles.Count - 1
            If String.Equals(filename, m_UserAddedFiles(i)) Then Return i
        Next
        m_UserAddedFiles.Add(filename)
        Return m_UserAddedFiles.Count - 1
    End Function

    Public Sub RemoveUserFile(iFile As Integer)
        ' Removing an entry moves every later entry down by one, so indices handed out earlier by
        ' AddUserFile for those entries go stale. An index out of range throws.
        m_UserAddedFiles.RemoveAt(iFile)
    End Sub

    Private Sub StoreFiles(maintainUserAdded As Boolean)
        ' The buffer starts at MAX_PATH capacity to receive the capture path for CAP_POST.
        Dim buffer As StringBuilder = New StringBuilder(MAX_PATH)
        Orion_GetCaptureFilename(CAP_POST, buffer)
        m_CaptureFile = buffer.ToString()
        ' check the file exists and if not then delete them
        If Not File.Exists(m_CaptureFile) Then m_CaptureFile = Nothing
        ' Store off the graph file if there are user graphs
        If MainForm.GraphicsControl.DataTypeIsDisplayed(TYPE_PRESENTATION_GRAPHS) Then
            m_GraphsFile = g_GraphProperties.m_DescFilename
            ' A graphs path that no longer exists is dropped to Nothing, as the capture path is
            ' above. LoadDataFiles then clears the user graphs instead of loading them.
            If Not File.Exists(m_GraphsFile) Then m_GraphsFile = Nothing
        End If

        'UPDATE PANE-SPECIFIC DATA FILES
        For i As Integer = 1 To 4
            ' GraphicsControl numbers panes 1 to 4, while the list is 0-based, so pane i goes to
            ' slot i-1.
            m_PaneContent.Item(i - 1) = MainForm.GraphicsControl.GetPaneSpecificContent(i)
        Next i
    End Sub

    Private Sub StoreSelection()
        ' The main marker set is recorded before the per-item indices.
        m_selectedMarkerSet = Orion_GetMainMarkerSet(CAP_POST, 0)

        ' Each list is cleared and rebuilt by testing every index from 0 to count-1. The result is
        ' the exact set of selected indices, for example markers 2 and 5 out of 8 give [2, 5].
        m_selectedMarkers.Clear()
        Dim numMarkers As Integer = Model_GetNumberOfMarkers()
        For i As Integer = 0 To numMarkers - 1
            If Marker_IsSelected(i) Then
                m_selectedMarkers.Add(i)
            End If
        Next

        m_selectedLinks.Clear()
        Dim numLinks As Integer = Model_GetNumberOfLinks()
        For i As Integer = 0 To numLinks - 1
            If Link_IsSelected(i) Then
                m_selectedLinks.Add(i)
            End If
        Next

        m_selectedSegments.Clear()
        Dim numSegments As Integer = ModelControl_GetNumberOfSegments()
        For i As Integer = 0 To numSegments - 1
            If Segment_IsSelected(i) Then
                m_selectedSegments.Add(i)
            End If
        Next

        m_selectedCameras.Clear()
        Dim numCameras As Integer = Project_GetNumberOfCameras()
        For i As Integer = 0 To numCameras - 1
            If Camera_IsSelected(i) Then
                m_selectedCameras.Add(i)
            End If
        Next

        ' The graph page and graph positions are kept as plain indices. LoadSelection passes them
        ' straight back.
        m_selectedGraphPage = UserGraphs_GetPageIndex()
        m_selectedGraph = UserGraphs_GetGraphIndex()
    End Sub

    Private Sub StoreViewParams()
        ' Array slot i holds pane i+1, so slot 0 is pane 1. The loop runs over the four slots that
        ' m_ViewParams is created with.
        For i As Integer = 0 To m_ViewParams.Length - 1
            MainDisplay_GetViewParams(i + 1, m_ViewParams(i).m_elev, m_ViewParams(i).m_azm, _
                             m_ViewParams(i).m_eyeX, m_ViewParams(i).m_eyeY, m_ViewParams(i).m_eyeZ, _
                             m_ViewParams(i).m_eyeDist)
        Next
    End Sub

    Private Sub StoreAnalogGraphInfo()
        ' One 1024-character buffer is reused for every page title and channel name in the loop.
        Dim buffer As StringBuilder = New StringBuilder(1024)
        m_AnalogGraphInfo.Clear()

        Dim selectedPage As Integer = AnalogGraphs_GetSelectedPage()
        Dim numPages As Integer = AnalogGraphs_GetNumberOfPages()
        For i As Integer = 0 To numPages - 1
            ' Scale, line width and row limit come from a fresh AnalogGraphProperties, so each
            ' stored page gets those defaults rather than values read from the live page.
            Dim newPage As AnalogGraphPage = New AnalogGraphPage
            Dim defaultProperties As AnalogGraphProperties = New AnalogGraphProperties
            newPage.AutoScale = defaultProperties.AutoScale
            newPage.UniformScale = defaultProperties.UniformScale
            newPage.LineWidth = defaultProperties.LineWidth
            newPage.MaxRows = defaultProperties.MaxRows

            ' The title and channel queries act on the selected page, so each page is selected in
            ' turn. The original page is reselected after the loop.
            AnalogGraphs_SetSelectedPage(i)
            AnalogGraphs_GetSelectedPageTitle(buffer)
            newPage.Title = buffer.ToString()
            For n As Integer = 0 To MAX_ANA_CHANNELS - 1
                ' A non-zero result from Analog_GetEnabled counts as enabled.
                Dim bEnabled As Boolean = Analog_GetEnabled(n, 0) <> 0
                Context_GetAnalogChannelName(n, buffer)
                Dim channelName As String = buffer.ToString()
                ' A channel is stored only when it is both enabled and graphed on the selected
                ' page. Every channel index up to MAX_ANA_CHANNELS is tested.
                If AnalogGraphs_IsChannelBeingGraphed(channelName) <> 0 AndAlso bEnabled Then
                    newPage.Channels.Add(buffer.ToString())
                End If
            Next

            ' finally copy the new page into the list
            m_AnalogGraphInfo.Add(newPage)
        Next

        ' restore back to the originally selected page
        AnalogGraphs_SetSelectedPage(selectedPage)
    End Sub

    Private Sub StoreFrame()
        ' The current frame and the low and high frames of the time zoom are stored together. Read
        ' defaults all three to -1.
        m_iFrameNumber = LoadedTracks_GetFrameNumber()
        m_iTimeZoomBegin = LoadedTracks_GetLowFrame()
        m_iTimeZoomEnd = LoadedTracks_GetHighFrame()
    End Sub

    Private Sub StoreAnalysisPopupInfo()
        ' get the graph type etc
        AnalysisForm.GetSetup(m_AnalysisType, m_AnalysisRes, m_AnalysisFrames)

        ' get the list of pairs
        Dim pairs As Integer() = Nothing
        Dim quads As Integer() = Nothing
        ' The pair and quad lists are cleared first, so they mirror the form's current contents
        ' exactly.
        m_AnalysisPairs.Clear()
        Dim numPairs As Integer = AnalysisForm.GetNumberOfPairs()
        For i As Integer = 0 To numPairs - 1
            ' Each entry gets a new array, pre-filled with -1. Reusing one array would make every
            ' list entry refer to the same object.
            pairs = New Integer() {-1, -1}
            AnalysisForm.GetPair(i, pairs(0), pairs(1))
            m_AnalysisPairs.Add(pairs)
        Next

        ' get the list of quads
        m_AnalysisQuads.Clear()
        Dim numQuads As Integer = AnalysisForm.GetNumberOfQuads()
        For i As Integer = 0 To numQuads - 1
            ' Quads follow the same pattern as pairs: a new four-element array per entry,
            ' pre-filled with -1.
            quads = New Integer() {-1, -1, -1, -1}
            AnalysisForm.GetQuad(i, quads(0), quads(1), quads(2), quads(3))
            m_AnalysisQuads.Add(quads)
        Next
    End Sub

    Private Sub StoreAdditionalCaptures()
        Dim capture As AdditionalCaptureDescription
        Dim iFile As Integer = CAP_POST

        ' Captures are counted for CAP_POST. A zero handle is skipped, so the stored list can be
        ' shorter than the count.
        m_AdditionalCaptures.Clear()
        Dim numCaptures As Integer = Orion_AdditionalCapture_Count(iFile)
        For i As Integer = 0 To numCaptures - 1
            ' get the capture data
            Dim handle As IntPtr = Orion_AdditionalCapture_GetHandle(iFile, i)
            If handle <> IntPtr.Zero Then
                Dim CaptureInterface As New AdditionalCapture(handle)

                capture = New AdditionalCaptureDescription

                ' display params
                capture.CaptureFileName = CaptureInterface.CaptureFileFullPath
                capture.Offset3dX = CaptureInterface.Offset3dX
                capture.Offset3dY = CaptureInterface.Offset3dY
                capture.Offset3dZ = CaptureInterface.Offset3dZ
                capture.ShadeColorEnabled = CaptureInterface.ShadeColorEnabled
                capture.ShadeColor = CaptureInterface.ShadeColor()
                capture.Opacity = CaptureInterface.Opacity

                ' trigger times
                capture.LiveStartEvent = CaptureInterface.LiveStartEvent
                capture.LiveStartFrame = CaptureInterface.LiveStartFrame
                capture.PostStartEvent = CaptureInterface.PostStartEvent
                capture.PostStartFrame = CaptureInterface.PostStartFrame
                capture.PostEndEvent = CaptureInterface.PostEndEvent
                capture.PostEndFrame = CaptureInterface.PostEndFrame
                capture.TriggerMode = CaptureInterface.TriggerMode()

                ' 3D visibility in different panes
                Dim iPaneSaved As Integer = MainForm.GraphicsControl.GetSelectedPaneIndex()
                MainForm.GraphicsControl.SetSelectedPaneIndex(1)
                capture.Visible3d1 = CaptureInterface.Visible3d
                MainForm.GraphicsControl.SetSelectedPaneIndex(2)
                capture.Visible3d2 = CaptureInterface.Visible3d
                MainForm.GraphicsControl.SetSelectedPaneIndex(3)
                capture.Visible3d3 = CaptureInterface.Visible3d
                MainForm.GraphicsControl.SetSelectedPaneIndex(4)
                capture.Visible3d4 = CaptureInterface.Visible3d
                MainForm.GraphicsControl.SetSelectedPaneIndex(iPaneSaved)

                ' now add to the slide's list
                m_AdditionalCaptures.Add(capture)
            End If
        Next
    End Sub

#Region "File IO"

    ''' <summary>
    ''' One analog graph page as stored in a slide. Channels is created in the constructor, so
    ''' ReadCSVString and LoadAnalogGraphs can use it without a null check.
    ''' </summary>
    Public Class AnalogGraphPage
        Public Title As String
        Public AutoScale As Boolean
        Public UniformScale As Boolean
        Public LineWidth As Integer
        Public MaxRows As Integer
        Public Channels As List(Of String)

        Public Sub New()
            Channels = New List(Of String)
        End Sub
    End Class
#Region "AdditionalCaptureDescription (structure)"
    ''' <summary>
    ''' This is a value type. Reading m_AdditionalCaptures(i) gives a copy, so changing that copy
    ''' leaves the list entry as it was.
    ''' </summary>
    Private Structure AdditionalCaptureDescription
        Dim CaptureFileName As String
        Dim Visible3d1 As Boolean
        Dim Visible3d2 As Boolean
        Dim Visible3d3 As Boolean
        Dim Visible3d4 As Boolean
        Dim Offset3dX As Single
        Dim Offset3dY As Single
        Dim Offset3dZ As Single
        Dim TriggerMode As AdditionalCapture.eTriggerMode
        Dim LiveStartEvent As String
        Dim PostStartEvent As String
        Dim PostEndEvent As String
        Dim LiveStartFrame As Integer
        Dim PostStartFrame As Integer
        Dim PostEndFrame As Integer
        Dim ShadeColorEnabled As Boolean
        Dim ShadeColor As Color
        Dim Opacity As Integer
    End Structure
#End Region

    ''' <summary>
    ''' Expects the reader at the level that holds a "Content" group, a "ViewParams" group and the
    ''' frame values, the same layout that Write produces. Every EnterGroup is matched by an
    ''' ExitGroup; if one is left unmatched, all later reads come from the wrong group.
    ''' </summary>
    Public Sub Read(ByVal reader As coRTex.ConfigFileReader)
        Dim i As Integer

        reader.EnterGroup("Content")

        m_CaptureFile = reader.ReadValue("CaptureFile", "")
        m_GraphsFile = reader.ReadValue("GraphsFile", "")
        ' Empty items are kept here so pane slots keep their positions. For example, ",b.dat,,"
        ' gives four items with "b.dat" at index 1. An empty item comes back as an empty string,
        ' not Nothing.
        ReadCSVString(reader, "PaneContent", m_PaneContent, FileNameConverter, bAllowEmpties:=True)
        ' When the key is missing, splitting "" gives one item, so three Nothing slots are added
        ' to restore the four-pane layout.
        While m_PaneContent.Count < 4
            m_PaneContent.Add(Nothing)
        End While
        ' User files skip empty items, so a missing or empty value leaves the list empty.
        ReadCSVString(reader, "UserFiles", m_UserAddedFiles, FileNameConverter)

        ' read selection info
        m_selectedMarkerSet = reader.ReadValue("SelectedMarkerSet", -1)
        ReadCSVString(reader, "SelectedMarkers", m_selectedMarkers, IntConverter)
        ReadCSVString(reader, "SelectedLinks", m_selectedLinks, IntConverter)
        ReadCSVString(reader, "SelectedSegments", m_selectedSegments, IntConverter)
        ReadCSVString(reader, "SelectedCameras", m_selectedCameras, IntConverter)
        m_selectedGraphPage = reader.ReadValue("SelectedGraphPage", -1)
        m_selectedGraph = reader.ReadValue("SelectedGraph", -1)

        ' read analog graph info 
        m_AnalogGraphInfo.Clear()
        reader.EnterGroup("AnalogGraphs")
        ' Child groups are visited by position, and only those named "AnalogPage" are read.
        ' Missing settings default to AutoScale and UniformScale True, LineWidth 1 and MaxRows 6.
        For iGroup As Integer = 0 To reader.GetNumGroups() - 1
            If reader.GetGroupName(iGroup) = "AnalogPage" Then
                Dim newPage As AnalogGraphPage = New AnalogGraphPage
                reader.EnterGroup(iGroup)
                newPage.Title = reader.ReadValue("Title", "")
                ReadCSVString(reader, "ChannelNames", newPage.Channels, StringConverter)
                newPage.AutoScale = reader.ReadValue("AutoScale", True)
                newPage.UniformScale = reader.ReadValue("UniformScale", True)
                newPage.LineWidth = reader.ReadValue("LineWidth", 1)
                newPage.MaxRows = reader.ReadValue("MaxRows", 6)
                reader.ExitGroup()
                m_AnalogGraphInfo.Add(newPage)
            End If
        Next
        reader.ExitGroup()

        ' "AnalysisGraphs" holds three child groups: "PopupState", "Pairs" and "Quads".
        reader.EnterGroup("AnalysisGraphs")
        ' read popup info
        reader.EnterGroup("PopupState")
        m_AnalysisType = reader.ReadValue("GraphType", 0)
        m_AnalysisRes = reader.ReadValue("OptionRes", False)
        m_AnalysisFrames = reader.ReadValue("Frames", 3)

        reader.ExitGroup()

        ' read pairs for 2 marker analysis
        Dim pair As Integer()
        reader.EnterGroup("Pairs")
        For iGroup As Integer = 0 To reader.GetNumGroups() - 1
            If reader.GetGroupName(iGroup) = "Pair" Then
                reader.EnterGroup(iGroup)
                ' New Integer(1) {} gives a two-element array, because the bound is the upper
                ' index. A missing marker index reads as -1.
                pair = New Integer(1) {}
                pair(0) = reader.ReadValue("M1", -1)
                pair(1) = reader.ReadValue("M2", -1)
                m_AnalysisPairs.Add(pair)
                reader.ExitGroup()
            End If
        Next

        ' This ExitGroup closes "Pairs" so that "Quads" is entered as its sibling.
        reader.ExitGroup()
        reader.EnterGroup("Quads")
        Dim quad() As Integer
        For iGroup As Integer = 0 To reader.GetNumGroups() - 1
            If reader.GetGroupName(iGroup) = "Quad" Then
                reader.EnterGroup(iGroup)
                ' An upper bound of 3 gives four marker indices per quad.
                quad = New Integer(3) {}
                quad(0) = reader.ReadValue("M1", -1)
                quad(1) = reader.ReadValue("M2", -1)
                quad(2) = reader.ReadValue("M3", -1)
                quad(3) = reader.ReadValue("M4", -1)
                m_AnalysisQuads.Add(quad)
                reader.ExitGroup()
            End If
        Next

        ' These two exits close "Quads" and then "AnalysisGraphs".
        reader.ExitGroup()
        reader.ExitGroup()

        ' read additional captures
        reader.EnterGroup("AdditionalCaptures")
        ' Only child groups named "AdditionalCapture" are read. Any other group under
        ' "AdditionalCaptures" is ignored.
        Dim capture As AdditionalCaptureDescription, oldPaneIndex As Integer
        For iGroup As Integer = 0 To reader.GetNumGroups() - 1
            If reader.GetGroupName(iGroup) = "AdditionalCapture" Then
                reader.EnterGroup(iGroup)
                capture = New AdditionalCaptureDescription

                ' display properties
                capture.CaptureFileName = reader.ReadValue("CaptureFileName", "")
                capture.Offset3dX = reader.ReadValue("Offset3dX", 0)
                capture.Offset3dY = reader.ReadValue("Offset3dY", 0)
                capture.Offset3dZ = reader.ReadValue("Offset3dZ", 0)
                capture.ShadeColorEnabled = reader.ReadValue("ShadeColorEnabled", True)
                ' The color is rebuilt from separate R, G and B values with full alpha; opacity is
                ' kept apart. A component outside 0 to 255 makes Color.FromArgb throw
                ' ArgumentException.
                capture.ShadeColor = Color.FromArgb(reader.ReadValue("ShadeColorR", 255), reader.ReadValue("ShadeColorG", 255), reader.ReadValue("ShadeColorB", 255))
                capture.Opacity = reader.ReadValue("Opacity", 255)

                ' trigger times
                capture.LiveStartEvent = reader.ReadValue("LiveStartEvent", "")
                capture.LiveStartFrame = reader.ReadValue("LiveStartFrame", 0)
                capture.PostStartEvent = reader.ReadValue("PostStartEvent", "")
                capture.PostStartFrame = reader.ReadValue("PostStartFrame", 0)
                capture.PostEndEvent = reader.ReadValue("PostEndEvent", "")
                capture.PostEndFrame = reader.ReadValue("PostEndFrame", 0)
                ' The trigger mode is stored as its integer value and defaults to 1 when absent.
                capture.TriggerMode = CType(reader.ReadValue("TriggerMode", 1), AdditionalCapture.eTriggerMode)

                ' 3D visibility in different panes
                oldPaneIndex = MainForm.GraphicsControl.GetSelectedPaneIndex()
                MainForm.GraphicsControl.SetSelectedPaneIndex(1)
                capture.Visible3d1 = reader.ReadValue("VisibleIn3d1", True)
                MainForm.GraphicsControl.SetSelectedPaneIndex(2)
                capture.Visible3d2 = reader.ReadValue("VisibleIn3d2", True)
                MainForm.GraphicsControl.SetSelectedPaneIndex(3)
                capture.Visible3d3 = reader.ReadValue("VisibleIn3d3", True)
                MainForm.GraphicsControl.SetSelectedPaneIndex(4)
                capture.Visible3d4 = reader.ReadValue("VisibleIn3d4", True)
                MainForm.GraphicsControl.SetSelectedPaneIndex(oldPaneIndex)

                ' append capture to list for this slide
                m_AdditionalCaptures.Add(capture)
                reader.ExitGroup()
            End If
        Next
        reader.ExitGroup()

        ' read playback state
        m_PlaybackState = reader.ReadValue("PlaybackState", 0)

        ' Closes "Content". The view parameters and frame values that follow are read from the
        ' level above it.
        reader.ExitGroup()

        ' read 3d view parameters
        reader.EnterGroup("ViewParams")
        ' Each slot first takes values from keys directly under "ViewParams", falling back to Elev
        ' -20 and EyeDist 5000. Its "PaneN" group then overrides any key it contains. If Pane2 has
        ' no Azm, slot 1 keeps the level-wide Azm, or 0.
        For i = 0 To m_ViewParams.Length - 1
            m_ViewParams(i).m_elev = reader.ReadValue("Elev", -20.0)
            m_ViewParams(i).m_azm = reader.ReadValue("Azm", 0.0)
            m_ViewParams(i).m_eyeX = reader.ReadValue("EyeX", 0.0)
            m_ViewParams(i).m_eyeY = reader.ReadValue("EyeY", 0.0)
            m_ViewParams(i).m_eyeZ = reader.ReadValue("EyeZ", 0.0)
            m_ViewParams(i).m_eyeDist = reader.ReadValue("EyeDist", 5000.0)
            reader.EnterGroup("Pane" & (i + 1))
            m_ViewParams(i).m_elev = reader.ReadValue("Elev", m_ViewParams(i).m_elev)
            m_ViewParams(i).m_azm = reader.ReadValue("Azm", m_ViewParams(i).m_azm)
            m_ViewParams(i).m_eyeX = reader.ReadValue("EyeX", m_ViewParams(i).m_eyeX)
            m_ViewParams(i).m_eyeY = reader.ReadValue("EyeY", m_ViewParams(i).m_eyeY)
            m_ViewParams(i).m_eyeZ = reader.ReadValue("EyeZ", m_ViewParams(i).m_eyeZ)
            m_ViewParams(i).m_eyeDist = reader.ReadValue("EyeDist", m_ViewParams(i).m_eyeDist)
            reader.ExitGroup()
        Next
        reader.ExitGroup()

        ' read linked time value
        m_iFrameNumber = reader.ReadValue("FrameNumber", -1)
        m_iTimeZoomBegin = reader.ReadValue("TimeZoomBegin", -1)
        m_iTimeZoomEnd = reader.ReadValue("TimeZoomEnd", -1)
    End Sub

    ''' <summary>
    ''' Clears the target list, splits the value on commas and converts each piece. There is no
    ''' quoting, so an item that contains a comma becomes two items. For example, "3,7,12" with
    ''' IntConverter gives [3, 7, 12]. Empty pieces are skipped unless bAllowEmpties is set, which
    ''' keeps IntConverter from receiving "".
    ''' </summary>
    Private Sub ReadCSVString(Of T)(ByVal reader As coRTex.ConfigFileReader, ByVal valueName As String, ByVal list As List(Of T), ByVal converter As Converter(Of String, T), Optional ByVal bAllowEmpties As Boolean = False)
        list.Clear()

        Dim csvValue As String = reader.ReadValue(valueName, "")
        Dim groupOfItems() As String = csvValue.Split(","c)
        For Each csvItem As String In groupOfItems
            If bAllowEmpties OrElse csvItem.Length > 0 Then
                list.Add(converter.Invoke(csvItem))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the same group layout that Read expects. Only the file entries differ by
    ''' bForPackAndGo; the selection, graphs, analysis, captures, views and frames are written the
    ''' same way in both modes.
    ''' </summary>
    Public Sub Write(ByVal writer As coRTex.ConfigFileWriter, bForPackAndGo As Boolean)
        ' convert files into a minimal unique directory structure
        Dim fileList As List(Of String)
        Dim baseDir As String = ""
        Dim tmp As String = ""

        writer.BeginGroup("Content")

        If bForPackAndGo = False Then
            writer.WriteValue("CaptureFile", m_CaptureFile)
            writer.WriteValue("GraphsFile", m_GraphsFile)
            WriteCSVString(writer, "PaneContent", m_PaneContent)
            WriteCSVString(writer, "UserFiles", m_UserAddedFiles)
        Else
            ' the first call to this gets the base dir
            ParsePath(m_CaptureFile, baseDir, tmp)
            writer.WriteValue("CaptureFile", tmp)
            ParsePath(m_GraphsFile, baseDir, tmp)
            writer.WriteValue("GraphsFile", tmp)

            fileList = New List(Of String)
            ' One output entry is added per pane slot, in order, so the pane positions survive
            ' into the pack-and-go file.
            For Each paneFile As String In m_PaneContent
                ParsePath(paneFile, baseDir, tmp)
                fileList.Add(tmp)
            Next
            WriteCSVString(writer, "PaneContent", fileList)

            fileList = New List(Of String)
            For Each userFile As String In m_UserAddedFiles
                ParsePath(userFile, baseDir, tmp)
                fileList.Add(tmp)
            Next
            WriteCSVString(writer, "UserFiles", fileList)
        End If
        writer.WriteValue("SelectedMarkerSet", m_selectedMarkerSet)
        WriteCSVString(writer, "SelectedMarkers", m_selectedMarkers)
        WriteCSVString(writer, "SelectedLinks", m_selectedLinks)
        WriteCSVString(writer, "SelectedSegments", m_selectedSegments)
        WriteCSVString(writer, "SelectedCameras", m_selectedCameras)
        writer.WriteValue("SelectedGraphPage", m_selectedGraphPage)
        writer.WriteValue("SelectedGraph", m_selectedGraph)
        ' Each page becomes its own "AnalogPage" group, in list order, which Read then rebuilds in
        ' the same order.
        writer.BeginGroup("AnalogGraphs")
        For Each analogPage As AnalogGraphPage In m_AnalogGraphInfo
            writer.BeginGroup("AnalogPage")
            writer.WriteValue("Title", analogPage.Title)
            writer.WriteValue("AutoScale", analogPage.AutoScale)
            writer.WriteValue("UniformScale", analogPage.UniformScale)
            writer.WriteValue("LineWidth", analogPage.LineWidth)
            writer.WriteValue("MaxRows", analogPage.MaxRows)
            WriteCSVString(writer, "ChannelNames", analogPage.Channels)
            writer.EndGroup()
        Next
        writer.EndGroup()
        writer.BeginGroup("AnalysisGraphs")
        writer.BeginGroup("PopupState")
        writer.WriteValue("GraphType", m_AnalysisType)
        writer.WriteValue("OptionRes", m_AnalysisRes)
        writer.WriteValue("Frames", m_AnalysisFrames)
        writer.EndGroup()
        writer.BeginGroup("Pairs")
        ' Each pair is written as M1 and M2, which are the keys Read looks for, with the same -1
        ' default.
        For Each pair() As Integer In m_AnalysisPairs
            writer.BeginGroup("Pair")
            writer.WriteValue("M1", pair(0))
            writer.WriteValue("M2", pair(1))
            writer.EndGroup()
        Next
        writer.EndGroup()
        writer.BeginGroup("Quads")
        For Each quad() As Integer In m_AnalysisQuads
            writer.BeginGroup("Quad")
            writer.WriteValue("M1", quad(0))
            writer.WriteValue("M2", quad(1))
            writer.WriteValue("M3", quad(2))
            writer.WriteValue("M4", quad(3))
            writer.EndGroup()
        Next
        writer.EndGroup()
        ' Closes "AnalysisGraphs". The additional captures are written next, still inside
        ' "Content".
        writer.EndGroup()

        ' write additional captures
        writer.BeginGroup("AdditionalCaptures")
        Dim capture As AdditionalCaptureDescription
        For iCapture As Integer = 0 To m_AdditionalCaptures.Count - 1
            writer.BeginGroup("AdditionalCapture")

            capture = m_AdditionalCaptures(iCapture)
            ' display properties
            writer.WriteValue("CaptureFileName", capture.CaptureFileName)
            writer.WriteValue("Offset3dX", capture.Offset3dX)
            writer.WriteValue("Offset3dY", capture.Offset3dY)
            writer.WriteValue("Offset3dZ", capture.Offset3dZ)
            writer.WriteValue("ShadeColorEnabled", capture.ShadeColorEnabled)
            ' Only R, G and B are written. Read always rebuilds the color with full alpha.
            writer.WriteValue("ShadeColorR", capture.ShadeColor.R)
            writer.WriteValue("ShadeColorG", capture.ShadeColor.G)
            writer.WriteValue("ShadeColorB", capture.ShadeColor.B)
            writer.WriteValue("Opacity", capture.Opacity)

            ' trigger times
            writer.WriteValue("LiveStartEvent", capture.LiveStartEvent)
            writer.WriteValue("LiveStartFrame", capture.LiveStartFrame)
            writer.WriteValue("PostStartEvent", capture.PostStartEvent)
            writer.WriteValue("PostStartFrame", capture.PostStartFrame)
            writer.WriteValue("PostEndEvent", capture.PostEndEvent)
            writer.WriteValue("PostEndFrame", capture.PostEndFrame)
            ' The enum is written as its integer, matching the CType conversion in Read.
            writer.WriteValue("TriggerMode", CInt(capture.TriggerMode))

            ' 3D visibility in different panes
            writer.WriteValue("VisibleIn3d1", capture.Visible3d1)
            writer.WriteValue("VisibleIn3d2", capture.Visible3d2)
            writer.WriteValue("VisibleIn3d3", capture.Visible3d3)
            writer.WriteValue("VisibleIn3d4", capture.Visible3d4)

            writer.EndGroup()
        Next
        writer.EndGroup()

        writer.WriteValue("PlaybackState", m_PlaybackState)
        ' Closes "Content". "ViewParams" and the frame values are written as its siblings.
        writer.EndGroup()

        writer.BeginGroup("ViewParams")
        Dim i As Integer
        For i = 0 To m_ViewParams.Length - 1
            ' Groups are named "Pane1" to "Pane4" from slot index plus one, the names Read enters
            ' for each slot.
            writer.BeginGroup("Pane" & (i + 1))
            writer.WriteValue("Elev", m_ViewParams(i).m_elev)
            writer.WriteValue("Azm", m_ViewParams(i).m_azm)
            writer.WriteValue("EyeX", m_ViewParams(i).m_eyeX)
            writer.WriteValue("EyeY", m_ViewParams(i).m_eyeY)
            writer.WriteValue("EyeZ", m_ViewParams(i).m_eyeZ)
            writer.WriteValue("EyeDist", m_ViewParams(i).m_eyeDist)
            writer.EndGroup()
        Next
        writer.EndGroup()

        ' write linked time value
        writer.WriteValue("FrameNumber", m_iFrameNumber)
        writer.WriteValue("TimeZoomBegin", m_iTimeZoomBegin)
        writer.WriteValue("TimeZoomEnd", m_iTimeZoomEnd)
    End Sub

    ''' <summary>
    ''' Joins the items as CStr(item) &amp; "," and then removes the final comma. For example, [3,
    ''' 7, 12] becomes "3,7,12", and an empty list becomes "". A Nothing item turns into an empty
    ''' field, so four Nothing panes are written as ",,,".
    ''' </summary>
    Private Sub WriteCSVString(Of T)(ByVal writer As coRTex.ConfigFileWriter, ByVal valueName As String, ByVal list As List(Of T))
        Dim listString As String = ""
        For Each item As Object In list
            listString = listString & CStr(item) & ","
        Next

        'Truncate the final comma
        If listString.Length > 0 Then
            listString = listString.Remove(listString.Length - 1)
        End If
        writer.WriteValue(valueName, listString)
    End Sub

    Private Function GetUserFileName(iFile As Integer) As String
        ' -1 is the failure value from AddUserFile and maps to Nothing. Any other out-of-range
        ' index throws.
        If iFile = -1 Then
            Return Nothing
        End If
        Return (m_UserAddedFiles(iFile))
    End Function

#End Region

#Region "Load"

    ''' <summary>
    ''' Applies the stored fields to the application. The capture and graphs load first and pane
    ''' content second, because the selection, views, graphs and analysis indices that follow refer
    ''' to what those files brought in.
    ''' </summary>
    Public Sub Load()
        Dim oldCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        LoadDataFiles()
        LoadPaneSpecificContent()

        Cursor.Current = Cursors.WaitCursor

        LoadSelection()

        LoadViewParams()
        LoadAnalogGraphs()
        LoadFrame()
        LoadAnalysisPopupInfo()
        LoadAdditionalCaptures()
        ' The play mode is applied last, after the frame and every pane setting are in place.
        MainForm.ctlPostProcessDashBoard.Action_SetPlayMode(m_PlaybackState)
        Cursor.Current = oldCursor
    End Sub

#Region "File loading"

    Private Sub LoadDataFiles()
        ' Compiled scripts are removed before the new graphs file is loaded, and RegisterScripts
        ' runs only after a graphs file has loaded.
        ScriptInterop.RemoveAllCompiledScripts()
        Dim errorCodeCapture As Integer = 0
        If StrLen(m_CaptureFile) > 0 Then
            ' When no capture name is stored, errorCodeCapture stays 0, so no capture error is
            ' reported.
            errorCodeCapture = MainForm.LoadCapture(m_CaptureFile, True, False, False)
        End If
        Dim errorCodeGraphs As Integer
        If StrLen(m_GraphsFile) > 0 Then
            errorCodeGraphs = UserGraphs_Load(m_GraphsFile)
            g_GraphProperties.RegisterScripts()
        Else
            errorCodeGraphs = UserGraphs_Clear()
        End If
        ' GraphPageChanged runs whether the graphs were loaded or cleared.
        g_GraphProperties.GraphPageChanged()

        ' handle errors
        ' NOTE: We no longer include user files, since these should be registered on startup, so don't require hard coding paths at the time to save to slides.
        If errorCodeCapture Then
            MsgBox("Error loading slide capture", MsgBoxStyle.OkOnly, Nothing)
        End If

        If errorCodeGraphs Then
            MsgBox("Error loading slide graphs file", MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Public so it can be called on its own after pane files change. Nothing slots are skipped,
    ''' and slot i goes to pane i+1.
    ''' </summary>
    Public Sub LoadPaneSpecificContent()
        'LOAD PANE-SPECIFIC DATA FILES
        'Load the pane-specific data files after any pane files have been changed,
        'eg by (un)loading a capture, (or reading from a slides file).
        'We don't want the loading to change the pane files (user-added or otherwise) that
        'were defined when creating the slides file so ignore the return value from the 
        'data-loading routine.
        For i = 0 To m_PaneContent.Count - 1
            Dim s As String = m_PaneContent.Item(i)
            If s IsNot Nothing Then MainForm.GraphicsControl.SetPaneSpecificContent(i + 1, s)
        Next i
    End Sub

#End Region

#Region "Selection Setup"

    Private Sub LoadSelection()
        ' selection info
        Model_SelectNone()
        Orion_SetMainMarkerSet(CAP_POST, m_selectedMarkerSet)

        For Each iMarker As Integer In m_selectedMarkers
            Marker_SetSelected(iMarker, True)
        Next

        For Each iLink As Integer In m_selectedLinks
            Link_SetSelected(iLink, True)
        Next

        For Each iSegment As Integer In m_selectedSegments
            Segment_SetSelected(iSegment, True)
        Next

        ' Cameras are set explicitly on or off by checking membership in the saved list. A saved
        ' index at or above the current camera count is never looked at.
        Dim numCameras As Integer = Project_GetNumberOfCameras()
        For i As Integer = 0 To numCameras - 1
            Camera_SetSelected(i, m_selectedCameras.Contains(i))
        Next

        UserGraphs_SetPageIndex(m_selectedGraphPage)
        UserGraphs_SetGraphIndex(m_selectedGraph)
    End Sub

#End Region

#Region "View Setup"

    ''' <summary>
    ''' Slot i is applied to pane i+1, the reverse of StoreViewParams.
    ''' </summary>
    Private Sub LoadViewParams()
        ' view parameters
        Dim iPane As Integer
        For iPane = 0 To m_ViewParams.Length - 1
            MainDisplay_SetViewParams(iPane + 1, m_ViewParams(iPane).m_elev, m_ViewParams(iPane).m_azm, _
                                     m_ViewParams(iPane).m_eyeX, m_ViewParams(iPane).m_eyeY, m_ViewParams(iPane).m_eyeZ, _
                                     m_ViewParams(iPane).m_eyeDist)

        Next iPane

        'Render the change to the view so the markers update correctly to the 
        'changed camera view and the MVCs computed in the adjacent call to 
        'LoadDataFiles() look OK.
        MainForm.RedrawGraphics(0, 0)
    End Sub

#End Region

#Region "Analog Graph Setup"

    Private Sub LoadAnalogGraphs()
        ' Remove all current analog graphs
        Dim numPages As Integer = AnalogGraphs_GetNumberOfPages()
        ' The page count is read once, and page 0 is removed that many times, which empties the
        ' page list whatever its length.
        While numPages > 0
            AnalogGraphs_SetSelectedPage(0)
            AnalogGraphs_RemoveCurrentPage()
            numPages -= 1
        End While

        ' Reload analog graphs
        For Each savedPage As AnalogGraphPage In m_AnalogGraphInfo
            ' Each saved page is added, given its title and then filled with its channels in saved
            ' order.
            AnalogGraphs_AddPage()
            AnalogGraphs_SetSelectedPageTitle(savedPage.Title)

            Dim properties As AnalogGraphProperties = New AnalogGraphProperties
            properties.AutoScale = savedPage.AutoScale
            properties.UniformScale = savedPage.UniformScale
            properties.LineWidth = savedPage.LineWidth
            properties.MaxRows = savedPage.MaxRows

            For Each channame As String In savedPage.Channels
                AnalogGraphs_AddAnalogChannelToCurrentPage(channame)
            Next
        Next
    End Sub

#End Region

#Region "Time Setup"

    Private Sub LoadFrame()
        ' The time zoom is applied only when both bounds are 0 or more, and it is set before the
        ' frame. For example, begin 100, end 500 and frame 250 apply all three, while a -1 bound
        ' skips the zoom but still sets frame 250.
        If m_iTimeZoomBegin >= 0 AndAlso m_iTimeZoomEnd >= 0 Then
            LoadedTracks_SetLowFrame(m_iTimeZoomBegin)
            LoadedTracks_SetHighFrame(m_iTimeZoomEnd)
        End If
        If m_iFrameNumber >= 0 Then
            LoadedTracks_SetFrameNumber(m_iFrameNumber)
        End If
    End Sub

#End Region

#Region "Analysis Setup"


    ''' <summary>
    ''' The pair and quad lists in the form are cleared before refilling, so loading the same slide
    ''' again does not add duplicates.
    ''' </summary>
    Private Sub LoadAnalysisPopupInfo()
        ' get the graph type etc
        AnalysisForm.SetSetup(m_AnalysisType, m_AnalysisRes, m_AnalysisFrames)

        ' set the list of pairs
        AnalysisForm.ClearPairs()
        For Each pair As Integer() In m_AnalysisPairs
            AnalysisForm.AddPair(pair)
        Next

        ' set the list of quads
        AnalysisForm.ClearQuads()
        For Each quad As Integer() In m_AnalysisQuads
            AnalysisForm.AddQuad(quad)
        Next
    End Sub

    Private Sub LoadAdditionalCaptures()
        Dim handle As IntPtr
        Dim capture As AdditionalCaptureDescription

        For iCapture As Integer = 0 To m_AdditionalCaptures.Count - 1
            ' load the capture
            capture = m_AdditionalCaptures(iCapture)
            ' Each capture is loaded by file name into CAP_POST. A zero handle means the load
            ' failed, and that capture's stored settings are then not applied.
            handle = Orion_AdditionalCapture_Load(CAP_POST, capture.CaptureFileName)

            ' add the capture to the main capture
            If handle <> IntPtr.Zero Then
                Dim CaptureInterface As New AdditionalCapture(handle)

                ' display properties
                CaptureInterface.Offset3dX = capture.Offset3dX
                CaptureInterface.Offset3dY = capture.Offset3dY
                CaptureInterface.Offset3dZ = capture.Offset3dZ
                CaptureInterface.ShadeColorEnabled = capture.ShadeColorEnabled
                CaptureInterface.ShadeColor = capture.ShadeColor
                CaptureInterface.Opacity = capture.Opacity

                ' trigger times
                CaptureInterface.LiveStartEvent = capture.LiveStartEvent
                CaptureInterface.LiveStartFrame = capture.LiveStartFrame
                CaptureInterface.PostStartEvent = capture.PostStartEvent
                CaptureInterface.PostStartFrame = capture.PostStartFrame
                CaptureInterface.PostEndEvent = capture.PostEndEvent
                CaptureInterface.PostEndFrame = capture.PostEndFrame
                CaptureInterface.TriggerMode = capture.TriggerMode

                ' 3D visibility in different panes
                Dim iPaneSaved As Integer = MainForm.GraphicsControl.GetSelectedPaneIndex()
                MainForm.GraphicsControl.SetSelectedPaneIndex(1)
                CaptureInterface.Visible3d = capture.Visible3d1
                MainForm.GraphicsControl.SetSelectedPaneIndex(2)
                CaptureInterface.Visible3d = capture.Visible3d2
                MainForm.GraphicsControl.SetSelectedPaneIndex(3)
                CaptureInterface.Visible3d = capture.Visible3d3
                MainForm.GraphicsControl.SetSelectedPaneIndex(4)
                CaptureInterface.Visible3d = capture.Visible3d4
                MainForm.GraphicsControl.SetSelectedPaneIndex(iPaneSaved)
            End If
        Next ' loop over additional captures loaded in this slide
    End Sub

#End Region

    ''' <summary>
    ''' Converts file names for ReadCSVString. An empty value is returned unchanged. A name with no
    ''' directory part gets the current directory in front, so "run.c3d" under "C:\work" becomes
    ''' "C:\work\run.c3d".
    ''' </summary>
    Private Shared Function StringToFileName(val As String) As String
        If StrLen(val) = 0 Then
            Return val
        End If
        Dim buffer As StringBuilder = New StringBuilder(256)
        Filename_GetDirectory(val, buffer)
        If buffer Is Nothing OrElse buffer.Length < 1 Then
            val = CurDir() & "\" & val
        End If
        Return val
    End Function

    Private Shared Function StringToInt(val As String) As Integer
        ' CInt throws InvalidCastException on text that is not numeric, which is why ReadCSVString
        ' skips empty items for integer lists.
        Return CInt(val)
    End Function

    Private Shared Function StringToBoolean(val As String) As Boolean
        Return CBool(val)
    End Function

    Private Shared Function StringToString(val As String) As String
        Return val
    End Function

#End Region

    ' "GETTER" Methods
    Public Function GetCaptureFile() As String
        Return m_CaptureFile
    End Function

    Public Function GetGraphsFile() As String
        Return m_GraphsFile
    End Function

    Public Function GetPaneContent() As List(Of String)
        ' Returns the field itself, not a copy, so any change the caller makes changes this
        ' slide's pane content.
        Return m_PaneContent
    End Function

    Public Function GetUserAddedFiles() As List(Of String)
        Return m_UserAddedFiles
    End Function

    Public Function GetNumberOfAdditionalCaptures() As Integer
        Return m_AdditionalCaptures.Count
    End Function

    Public Function GetAdditionalCapture(iCapture As Integer) As String
        ' Throws when iCapture is not below GetNumberOfAdditionalCaptures.
        Return m_AdditionalCaptures(iCapture).CaptureFileName
    End Function

#Region "Member Variables"


#Region "3D Data Selection"

    ''' <summary>
    ''' These hold the indices recorded by StoreSelection or Read, which LoadSelection selects
    ''' again.
    ''' </summary>
    Private m_selectedMarkerSet As Integer
    Private m_selectedMarkers As List(Of Integer) = New List(Of Integer)
    Private m_selectedLinks As List(Of Integer) = New List(Of Integer)
    Private m_selectedSegments As List(Of Integer) = New List(Of Integer)
    Private m_selectedCameras As List(Of Integer) = New List(Of Integer)
    Private m_selectedGraphPage As Integer
    Private m_selectedGraph As Integer

#End Region

#Region "2D Graph Setup"

    Private m_AnalogGraphInfo As List(Of AnalogGraphPage) = New List(Of AnalogGraphPage)

#End Region

#Region "Analysis Popup Info"

    ''' <summary>
    ''' Each pair entry is a two-element array and each quad entry a four-element array of marker
    ''' indices, with -1 where none was set.
    ''' </summary>
    Private m_AnalysisPairs As List(Of Integer()) = New List(Of Integer())
    Private m_AnalysisQuads As List(Of Integer()) = New List(Of Integer())
    Private m_AnalysisType As Integer
    Private m_AnalysisRes As Boolean
    Private m_AnalysisFrames As Integer

#End Region

#Region "Time"

    ''' <summary>
    ''' A value of -1 means "not stored", and LoadFrame skips it.
    ''' </summary>
    Private m_iFrameNumber As Integer
    Private m_iTimeZoomBegin As Integer
    Private m_iTimeZoomEnd As Integer

#End Region

#Region "Files"

    Private m_CaptureFile As String
    Private m_GraphsFile As String
    ''' <summary>
    ''' The constructor argument is only an initial capacity. The constructor, and padding in Read,
    ''' guarantee four slots.
    ''' </summary>
    Private m_PaneContent As List(Of String) = New List(Of String)(3)
    Private m_UserAddedFiles As List(Of String) = New List(Of String)
    ''' <summary>
    ''' These shared delegates are passed to ReadCSVString to turn each comma-separated piece into a
    ''' list item.
    ''' </summary>
    Private Shared FileNameConverter As Converter(Of String, String) = AddressOf StringToFileName

    Private Shared IntConverter As Converter(Of String, Integer) = AddressOf StringToInt
    Private Shared BooleanConverter As Converter(Of String, Boolean) = AddressOf StringToBoolean
    Private Shared StringConverter As Converter(Of String, String) = AddressOf StringToString
#End Region

#Region "View Params"
    Private Structure ViewParams
        Public m_elev As Single
        Public m_azm As Single
        Public m_eyeX As Single
        Public m_eyeY As Single
        Public m_eyeZ As Single
        Public m_eyeDist As Single
    End Structure

    ''' <summary>
    ''' New ViewParams(3) {} creates four elements, one for each of panes 1 to 4.
    ''' </summary>
    Private m_ViewParams() As ViewParams = New ViewParams(3) {}

#End Region

#Region " Additional Captures"
    '   allcapture info for a given slide is stored here
    '   The member is a simple list. There is no unique ID of each capture...identification is based upon the capture file name.
    Private m_AdditionalCaptures As List(Of AdditionalCaptureDescription) = New List(Of AdditionalCaptureDescription)
#End Region

#Region "Play mode"
    ''' <summary>
    ''' Holds the play mode from LoadedTracks_GetPlayMode or Read, which Load passes to
    ''' Action_SetPlayMode.
    ''' </summary>
    Private m_PlaybackState As Integer
#End Region

#End Region

End Class
