' Slide captures a named snapshot of the current layout, pane content and thumbnail, and can later
' restore that snapshot into the main window. Update records the live state and recomputes
' m_PackOptions, the set of data kinds a packaged capture should carry, first from the pane view
' types and then narrowed by the capture manifest. PackAndGo copies the slide's files into a
' per-slide folder. For the main capture and each additional capture, it loads the capture, pushes
' and sets the package options, packages the capture and pops the options. Read and Write keep the
' slide in a "Slide" config group; Read recomputes the package flags because Write does not save
' them.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class Slide

    Private m_Name As String
    Private m_Layout As Layout
    Private m_Content As SlideContent
    Private m_Thumbnail As SlideThumbnail
    ''' <summary>
    ''' New slides start as primary; Read keeps that default when the file has no "Primary" value.
    ''' </summary>
    Private m_bIsPrimary As Boolean = True


    ''' <summary>
    ''' Derived state only: UpdatePackageFlags rebuilds it from m_Layout and m_Content, and Write
    ''' does not save it.
    ''' </summary>
    Private m_PackOptions As New DataTypes.sPackageCaptureOptions
    Public Sub New()
        MyBase.New()
        m_Layout = New Layout
        m_Content = New SlideContent
        m_Thumbnail = New SlideThumbnail
    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor first, so the layout, content and thumbnail objects
    ''' exist before Update replaces or refreshes them.
    ''' </summary>
    Public Sub New(ByVal name As String)
        Me.New()
        Update(name)

    End Sub

    Public Sub Update(ByVal name As String)

        m_Name = name

        ' The layout manager stores its splits, configuration and tool visibility before
        ' CloneCurrentLayout, so the clone reflects the window as it is now.
        Call m_LayoutManager.StoreSplits()
        Call m_LayoutManager.StoreConfiguration()
        Call m_LayoutManager.StoreShowPPTools()

        m_Layout = m_LayoutManager.CloneCurrentLayout()
        m_Content.Update()
        m_Thumbnail.UpdateImage()

        ' Runs after the layout clone and content update because it reads both m_Layout pane types
        ' and the content's capture file.
        Call UpdatePackageFlags()

        ' With Option Compare Text in effect this is still an ordinary List.Contains lookup, so
        ' the string must equal the 2D view name exactly.
        If GetVisibleDataViews.Contains(ViewTypeToString(TYPE_2D, Nothing)) Then
            MsgBox("Warning: 2D data files are not included when presentations are pack and go'ed.", vbOKOnly, Nothing)
        End If

    End Sub

    Public Sub LoadIntoUI()

        ' The BEFORE and AFTER events bracket the whole reload, so handlers see the UI before
        ' tracks are unloaded and after the new tracks are announced.
        Call CustomEventManager.HandleEvent(CustomEventManager.CustomEvent.BEFORE_LOAD_SLIDE)

        'Make sure we clear out everything from our current layout!
        Call MainForm.UnloadTracks()

        'Stop additional capture
        Dim ptr As IntPtr
        ' Always takes handle index 0 and unloads it, letting the count shrink until no additional
        ' captures remain.
        While (Orion_AdditionalCapture_Count(-1) > 0)
            ptr = Orion_AdditionalCapture_GetHandle(-1, 0)
            Call Orion_AdditionalCapture_Unload(-1, ptr)
        End While

        ' A non-zero play mode means playback is running; the play-forward hotkey handler is
        ' called before the saved layout and content are restored.
        If (LoadedTracks_GetPlayMode() <> 0) Then
            Call MainForm.ctlPostProcessDashBoard.PlayForward_HotKey()
        End If

        Call m_Layout.Restore()

        Call m_Content.Load()

        ' Marks the displayed data stale so the NewTracksLoaded and capture-changed handlers
        ' redraw from the newly loaded content.
        bDisplayedDataInvalid = True

        Call MainForm.NewTracksLoaded()
        Call Events.RaiseOnCaptureChanged()

        Call CustomEventManager.HandleEvent(CustomEventManager.CustomEvent.AFTER_LOAD_SLIDE)

    End Sub

    Public Sub AddUserFile(ByVal fileName As String)
        Call m_Content.AddUserFile(fileName, True)
    End Sub

    Public Sub RemoveUserFile(ByVal iFile As Integer)
        Call m_Content.RemoveUserFile(iFile)
    End Sub

    Public Function GetUserAddedFiles() As List(Of String)
        Return m_Content.GetUserAddedFiles()
    End Function

    ''' <summary>
    ''' Always returns four entries, one per pane index 0 to 3, each built from the pane's view type
    ''' and its extended type as a string.
    ''' </summary>
    Public Function GetVisibleDataViews() As List(Of String)

        Dim output As New List(Of String)
        For i As Integer = 0 To 3
            output.Add(ViewTypeToString(m_Layout.GetPaneViewType(i), CStr(m_Layout.GetPaneViewTypeEx(i))))
        Next

        Return output

    End Function

    Public Function GetPaneContent() As List(Of String)
        Return m_Content.GetPaneContent()
    End Function

    Public Function GetCaptureFile() As String
        Return m_Content.GetCaptureFile()
    End Function

    Public Function GetGraphsFile() As String
        Return m_Content.GetGraphsFile()
    End Function

    Public Function GetNumberOfAdditionalCaptures() As Integer
        Return m_Content.GetNumberOfAdditionalCaptures()
    End Function

    Public Function GetAdditionalCapture(ByVal iCapture As Integer) As String
        Return m_Content.GetAdditionalCapture(iCapture)
    End Function

    ''' <summary>
    ''' Valid only after Update or Read has called UpdatePackageFlags; before that all fields hold
    ''' their defaults.
    ''' </summary>
    Public Function GetPackOptions() As DataTypes.sPackageCaptureOptions
        Return m_PackOptions
    End Function

    'Pack and go functions

    ''' <summary>
    ''' Packs and goes a slide to a specified folder. Adds any errors to the specified log.
    ''' </summary>
    ''' <param name="packAndGoFolder"></param>
    ''' <param name="log"></param>
    ''' <returns>Number of failed export attempts</returns>
    ''' <remarks>
    ''' All captures/graphs/views/data files are copied to new locations as they are in PPT.
    ''' A thumbnail for the slide's current view setup is exported.
    ''' Data file paths are changed for files that do not already exist (e.g. plots with specified directory).
    ''' A package file with full path locations for the specified capture file and graph file is written out to the proper location.
    ''' No other package files are written out.
    ''' </remarks>
    Public Function PackAndGo(ByVal packAndGoFolder As String, ByVal log As Logger) As Integer

        ' Counts failed exports; directory creation failure returns 1 at once without packaging
        ' anything.
        Dim iErrors As Integer = 0

        ' The slide gets its own folder named after the slide, ending in a separator so file names
        ' can be appended directly, e.g. folder "Out" and slide "Walk" give "Out\Walk\".
        Dim sfolderName As String = packAndGoFolder & System.IO.Path.DirectorySeparatorChar & m_Name & System.IO.Path.DirectorySeparatorChar

        If Not System.IO.Directory.Exists(sfolderName) Then
            Try
                System.IO.Directory.CreateDirectory(sfolderName)
            Catch ex As Exception
                log.LogMessage("Error: Could not create directory " & sfolderName)
                Return 1
            End Try
        End If

        '1. copy all capture data files into folder, change paths to be local in capture file.
        iErrors += PackageTools.PackageFiles(sfolderName, m_Content.GetUserAddedFiles(), log)
        ' User-added files are copied before pane content, and ConvertFilesToLocal runs only after
        ' both copies so paths are rewritten against files already in the folder.
        iErrors += PackageTools.PackageFiles(sfolderName, m_Content.GetPaneContent(), log)
        Call PackageTools.ConvertFilesToLocal(sfolderName, log)

        '2. For original capture and additional captures
        '   create folder for this capture and capture data
        '   load capture
        '   copy all capture data files into folder, change paths to be local in capture file.
        '   create package file with contents of capture file
        '   unload capture

        'original capture
        Dim captureFileName As String = m_Content.GetCaptureFile()
        If StrLen(captureFileName) <> 0 Then
            ' An empty capture file name skips the main capture; additional captures are still
            ' processed.
            Call PackAndGoCapture(captureFileName, False, sfolderName, log, iErrors)
        End If
        'additional captures
        Dim numAddCaptures As Integer = m_Content.GetNumberOfAdditionalCaptures()
        For iCapture As Integer = 0 To numAddCaptures - 1
            Dim acFileName As String = m_Content.GetAdditionalCapture(iCapture)
            If StrLen(acFileName) > 0 Then
                ' Each additional capture is packed into its own subfolder numbered from 1, so
                ' index 0 goes to AdditionalCapture1.
                Call PackAndGoCapture(acFileName, True, sfolderName & "\AdditionalCapture" & (iCapture + 1) & "\", log, iErrors)
            End If
        Next

        '4, export thumbnail as slidename_thumb.jpg
        GetThumbnail().ExportThumbnail(sfolderName & GetDefaultThumbnailName)
        ' Logs only the thumbnail's file name, not its full path, and a failed export is not added
        ' to iErrors.
        log.LogMessage(GetDefaultThumbnailName)

        Return iErrors

    End Function

    Private Sub PackAndGoCapture(ByVal CaptureFileName As String, ByVal bIsAdditional As Boolean,
                                 ByVal PackAndGoFolder As String, ByVal Log As Logger, ByRef nErrors As Integer)

        Log.LogMessage("Loading Capture " & CaptureFileName)
        ' CInt(True) is -1 in VB, so an additional capture passes -1 and the main capture passes
        ' 0; a non-zero return counts one error and skips everything else, including the option
        ' push and pop.
        Dim ret As Integer = Orion_Post_LoadCapture(CaptureFileName, CInt(bIsAdditional))
        If (ret <> 0) Then
            Log.LogMessage("ERROR: Loading " & CaptureFileName & " failed.")
            nErrors = nErrors + 1
        Else
            Log.LogMessage("Applying package settings")
            ' The current package options are pushed before this slide's options are applied, and
            ' the pop below restores them whether or not packing succeeded.
            Orion_Post_Package_PushOptions()
            Orion_Post_Package_SetOptions(m_PackOptions)

            Log.LogMessage("Packing Capture")
            Log.ChangeIndent(1)
            ' Capacity 260 gives the native name routine room to write the capture's file name.
            Dim buffer As New Text.StringBuilder(260)

            Filename_GetName(CaptureFileName, buffer)
            ' The packed capture keeps its original file name but is placed in the given folder.
            Dim packedCaptureFileName As String = PackAndGoFolder & System.IO.Path.DirectorySeparatorChar & buffer.ToString()

            Dim packErrors As Integer = PackageTools.PackageCapture(
                         True,
                         packedCaptureFileName,
                         m_Content.GetGraphsFile(),
                         False,
                         Log,
                         PackageCaptureDialog.bSupportFilesSelected)
            Log.ChangeIndent(-1)
            If (packErrors <> 0) Then
                Log.LogMessage("ERROR: Packing to " & packedCaptureFileName & " failed.")
                nErrors = nErrors + 1
            Else
                Log.LogMessage("Capture Packed.")
            End If

            Call Orion_Post_Package_PopOptions()

            'Now export calcium .mod files
            Log.LogMessage("Exporting mod files")
            Log.ChangeIndent(1)
            ' Mod export runs after packaging, against the marker sets of the capture loaded
            ' above.
            Dim nMarkerSets As Integer = Orion_GetNumberOfMarkerSets(CAP_POST)
            For set_num As Integer = 0 To nMarkerSets - 1
                ' Only calcium marker sets produce a mod file, and sets using the measurements
                ' skeleton are excluded.
                If (MarkerSet_IsCalcium(set_num) <> 0 AndAlso MarkerSet_GetSkeletonType(set_num) <> ModelSkeleton.SKELETON_CORTEXMEASUREMENTS) Then
                    Dim mstrFileName As New Text.StringBuilder(MAX_PATH)
                    Call Orion_GetMarkerSetFileName(CAP_POST, set_num, mstrFileName)
                    ' The full marker set path is saved before the same buffer is overwritten with
                    ' just the file name.
                    Dim markerSetFileName As String = mstrFileName.ToString()

                    Filename_GetName(mstrFileName.ToString(), mstrFileName)
                    Filename_ReplaceSuffix(mstrFileName, "mod")
                    Dim modFileName As String = PackAndGoFolder & System.IO.Path.DirectorySeparatorChar & mstrFileName.ToString()
                    ' A failed mod export is logged but not added to nErrors.
                    Dim ret3 As Integer = Solver_WriteModFileFromMarkerSetFile(markerSetFileName, modFileName)
                    If (ret3 = 0) Then
                        Log.LogMessage("Exported " & modFileName)
                    Else
                        Log.LogMessage("Exported " & modFileName & " failed.")
                    End If
                End If
            Next
            Log.ChangeIndent(-1)
            Log.LogMessage("Mod files exported")

        End If


    End Sub

    ''' <summary>
    ''' Works in two stages: view types in the four panes decide which data kinds are wanted, then,
    ''' if a capture file's manifest reads back successfully, flags are cleared for kinds the
    ''' capture does not contain.
    ''' </summary>
    Private Sub UpdatePackageFlags()

        Dim bHasCapture As Boolean = False
        Dim bHasMarkerSets As Boolean = False
        Dim bHasAnalog As Boolean = False
        Dim bHasEvents As Boolean = False
        Dim bHasVideo As Boolean = False
        Dim bHasADD As Boolean = False
        Dim bHasEMG As Boolean = False
        Dim bHasSkeletonView As Boolean = False
        Dim bHasForcesView As Boolean = False
        Dim bHas3DVideoView As Boolean = False
        Dim bHasSkinView As Boolean = False
        For i As Integer = 0 To 3

            Dim iViewType As Integer = m_Layout.GetPaneViewType(i)
            Dim majorType As Integer = GetMajorType(iViewType)

            bHasCapture = bHasCapture OrElse (majorType = TYPE_3D)
            ' Either XYZ or kinetics graph panes count as needing marker sets.
            bHasMarkerSets = bHasMarkerSets OrElse (majorType = TYPE_XYZ_GRAPHS) OrElse (majorType = TYPE_KINETICS_GRAPHS)
            bHasAnalog = bHasAnalog OrElse (majorType = TYPE_ANALOG)
            bHasEvents = bHasEvents OrElse (majorType = TYPE_ANALYSIS_GRAPHS)
            bHasVideo = bHasVideo OrElse (majorType = TYPE_AVI)
            bHasADD = bHasADD OrElse (majorType = TYPE_ADD_GRAPHS)
            bHasEMG = bHasEMG OrElse (majorType = TYPE_ANALOG)

            If majorType = TYPE_3D Then
                ' View flags are read only for 3D panes and accumulate with OrElse, so one 3D pane
                ' showing skeletons or skin is enough.
                bHasSkeletonView = bHasSkeletonView OrElse CBool(m_Layout.GetFlagForViewType("ShowSkeleton", TYPE_3D))
                bHasForcesView = bHasForcesView OrElse CBool(m_Layout.GetFlagForViewType("ShowForces", TYPE_3D))
                ' Compares the full view type, not the major type, so only a reference-camera 3D pane
                ' counts.
                bHas3DVideoView = bHas3DVideoView OrElse (iViewType = TYPE_3D_REFCAMERA)
                bHasSkinView = bHasSkinView OrElse CBool(m_Layout.GetFlagForViewType("ShowSkin", TYPE_3D))
            End If

        Next


        ' For example, a layout whose only data pane is analog sets Setup, TimeCode, AnalogData,
        ' ADDData, MarkerData, CyberGlove and EMRData, and leaves MarkerSets, EventData,
        ' SkeletonData and VideoData false.
        m_PackOptions.Setup = (bHasCapture Or bHasAnalog Or bHasEvents Or bHasVideo) Or bHasADD
        m_PackOptions.MarkerSets = bHasCapture Or bHasEvents Or bHasADD Or bHasMarkerSets
        m_PackOptions.SkeletonData = (bHasCapture And (bHasSkeletonView Or bHasSkinView)) Or bHasEvents Or bHasADD
        ' Event data is wanted exactly when marker sets are, then narrowed below by whether any
        ' marker set has an event file.
        m_PackOptions.EventData = m_PackOptions.MarkerSets
        m_PackOptions.AnalogData = (bHasCapture And bHasForcesView) Or bHasAnalog
        m_PackOptions.ADDData = (bHasCapture And bHasForcesView) Or bHasAnalog Or bHasADD
        m_PackOptions.VideoData = (bHasCapture And bHas3DVideoView) Or bHasVideo
        m_PackOptions.AudioData = m_PackOptions.AudioData
        m_PackOptions.TimeCode = m_PackOptions.Setup
        ' Marker data also follows from any other flag that depends on marker data, so it is
        ' computed after those.
        m_PackOptions.MarkerData = (bHasCapture Or bHasADD Or bHasMarkerSets) Or m_PackOptions.AnalogData Or m_PackOptions.VideoData Or m_PackOptions.ADDData Or m_PackOptions.SkeletonData
        m_PackOptions.CyberGlove = m_PackOptions.MarkerData
        m_PackOptions.EMRData = m_PackOptions.MarkerData

        ' Without a capture file, or when ReadFromFile returns non-zero, the flags chosen from the
        ' views stand unchanged.
        If StrLen(m_Content.GetCaptureFile()) <> 0 Then

            Dim manifest As New CaptureManifest
            If manifest.ReadFromFile(m_Content.GetCaptureFile()) = 0 Then

                ' Each line but the MarkerData one ANDs with the manifest, so those flags can only
                ' be cleared here, e.g. AnalogData becomes false when the manifest lists no analog
                ' file.
                m_PackOptions.Setup = m_PackOptions.Setup AndAlso StrLen(manifest.SetupFileName) <> 0
                m_PackOptions.AnalogData = m_PackOptions.AnalogData AndAlso StrLen(manifest.AnbFileName) <> 0
                m_PackOptions.VideoData = m_PackOptions.VideoData AndAlso (manifest.NumAviFileNames <> 0)
                m_PackOptions.AudioData = m_PackOptions.AudioData AndAlso (manifest.NumWavFileNames <> 0)
                m_PackOptions.TimeCode = m_PackOptions.TimeCode AndAlso StrLen(manifest.TCFileName) <> 0
                m_PackOptions.MarkerData = (m_PackOptions.MarkerData AndAlso StrLen(manifest.UnnamedTrbFileName) <> 0) OrElse StrLen(manifest.UnnamedTrcFileName) <> 0
                m_PackOptions.CyberGlove = m_PackOptions.CyberGlove AndAlso StrLen(manifest.CGVFileName) <> 0
                m_PackOptions.MarkerSets = m_PackOptions.MarkerSets AndAlso (manifest.NumMarkerSets <> 0)
                m_PackOptions.ADDData = m_PackOptions.ADDData AndAlso (manifest.NumADDFileNames <> 0)

                'check markerset contents!
                Dim hasSkelData As Boolean = False
                Dim hasEMRData As Boolean = False
                Dim hasEventData As Boolean = False
                ' One marker set with any skeleton, EMR or event file is enough to keep the
                ' matching flag.
                For iMarkerSet As Integer = 0 To manifest.NumMarkerSets - 1
                    If StrLen(manifest.MarkerSetFiles(iMarkerSet).HtrFileName) <> 0 Then hasSkelData = True
                    If StrLen(manifest.MarkerSetFiles(iMarkerSet).GtrFileName) <> 0 Then hasSkelData = True
                    If StrLen(manifest.MarkerSetFiles(iMarkerSet).RetargetHtrFileName) <> 0 Then hasSkelData = True
                    If StrLen(manifest.MarkerSetFiles(iMarkerSet).RetargetGtrFileName) <> 0 Then hasSkelData = True
                    If StrLen(manifest.MarkerSetFiles(iMarkerSet).EmrFileName) <> 0 Then hasEMRData = True
                    If StrLen(manifest.MarkerSetFiles(iMarkerSet).EvtFileName) <> 0 Then hasEventData = True
                Next

                m_PackOptions.SkeletonData = m_PackOptions.SkeletonData AndAlso hasSkelData
                m_PackOptions.EMRData = m_PackOptions.EMRData AndAlso hasEMRData
                m_PackOptions.EventData = m_PackOptions.EventData AndAlso hasEventData

            End If
        End If

    End Sub

    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    Public Property Primary() As Boolean
        Get
            Return m_bIsPrimary
        End Get
        Set(ByVal value As Boolean)
            m_bIsPrimary = value
        End Set
    End Property

    Public Function GetThumbnail() As SlideThumbnail
        Return m_Thumbnail
    End Function

    Public Function Read(ByVal reader As ConfigFileReader, ByVal iGroup As Integer) As Boolean

        ' Option Compare Text makes this comparison case-insensitive; a group with another name is
        ' left unread and False is returned without entering it.
        If reader.GetGroupName(iGroup) <> "Slide" Then Return False

        reader.EnterGroup(iGroup)

        m_Name = reader.ReadValue("Name", CStr(Nothing))
        'Default to true so old files don't change "primary" status.
        m_bIsPrimary = reader.ReadValue("Primary", True)
        ' Passes -1 as the group index to Layout.Read, the same value Write passes to
        ' Layout.Write.
        m_Layout.Read(reader, -1)
        m_Content.Read(reader)

        reader.ExitGroup()

        ' Package flags are rebuilt from the just-read layout and content because Write does not
        ' store them.
        Call UpdatePackageFlags()

        Return True

    End Function
    Public Sub Write(ByVal writer As ConfigFileWriter, ByVal bForPackAndGo As Boolean)

        writer.BeginGroup("Slide")
        writer.WriteValue("Name", m_Name)
        writer.WriteValue("Primary", CObj(m_bIsPrimary))
        m_Layout.Write(writer, -1)
        ' bForPackAndGo is passed only to the content writer; name, primary status and layout are
        ' written the same way either way.
        m_Content.Write(writer, bForPackAndGo)
        writer.EndGroup()

    End Sub

    ''' <summary>
    ''' For a slide named "Walk" this gives "Walk_thumb.jpg", the name PackAndGo exports into the
    ''' slide folder.
    ''' </summary>
    Public Function GetDefaultThumbnailName() As String
        Return Name & "_thumb.jpg"
    End Function

End Class
