' Manages an ordered list of slides: creating, updating, reordering and deleting them, saving and
' loading them as an XML presentation, and packing them with their support files into a folder or
' zip. m_Slides is the shared state. SlideView1 is given the same list instance at startup, and
' RefreshMe rebuilds the tree from it, while m_objActiveSlide tracks which slide was last loaded
' into the UI. Every edit goes through CurrentDirty, which keeps a trailing asterisk on PresLabel
' in step with m_bPresChanged, and New and Open first call PromptSaveIfDirty. Option Compare Text
' makes string = and <> comparisons case-insensitive, including slide-name lookups.
Option Compare Text

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports coRTex.DataTypes

'--- COM visibility ------------------------------------------
<ProgId("UserControl1_NET.UserControl1")>
Partial Friend Class ComposerControl
    Inherits MyUserControl

#Region "Function Constants & Variables"

    ''' <summary>
    ''' Holds the program mode captured by EnablePreviewMode(True) so that EnablePreviewMode(False)
    ''' can return to it.
    ''' </summary>
    Public ProgramMode_SAVED As Integer = 0

    'Tree node icons
    Const IMG_SECONDARY_SLIDE As Integer = 0
    Const IMG_PRIMARY_SLIDE As Integer = 1
    Const IMG_PLAIN_FILE As Integer = 2
    Const IMG_HTML_FILE As Integer = 3
    Const IMG_STICKY_FILE As Integer = 4
    Const IMG_DATA_VIEW As Integer = 5
    Const IMG_DATA_TYPE As Integer = 6
    Const IMG_FILE_GROUP As Integer = 7

    Private m_bPreviewMode As Boolean
    ''' <summary>
    ''' Folder of the current presentation, also used as the start folder for dialogs and as the
    ''' thumbnail location. It is concatenated directly with file names, so it is expected to end
    ''' with a separator. ReadSettings gives it its initial value.
    ''' </summary>
    Private m_strCurrentFolder As String
    ''' <summary>
    ''' File name offered in save and pack dialogs while the presentation is untitled.
    ''' </summary>
    Private m_strDefaultPresentation As String = "MyPresentation.xml"
    ''' <summary>
    ''' File name only, without the folder. It is Nothing while untitled, which makes the Save
    ''' button fall back to Save As.
    ''' </summary>
    Private m_strCurrentPresentation As String
    Private m_Slides As New List(Of Slide)
    ''' <summary>
    ''' Compared by reference in SetActiveSlide, so selecting the slide that is already active does
    ''' not reload it into the UI.
    ''' </summary>
    Private m_objActiveSlide As Slide
    ''' <summary>
    ''' Slides removed since the last regular save. Their thumbnail files are deleted only when that
    ''' save succeeds.
    ''' </summary>
    Private m_DeletedSlides As New ArrayList
    ''' <summary>
    ''' Change this only through CurrentDirty, because the asterisk on PresLabel is added and
    ''' removed on transitions of this flag.
    ''' </summary>
    Private m_bPresChanged As Boolean = False
    ''' <summary>
    ''' Pack-and-go progress messages go to the message form's text through AppendText. SetIndent
    ''' and ChangeIndent control the nesting of each slide's entries.
    ''' </summary>
    Private m_Log As New Logger(AddressOf ZipMessageForm.AppendText, "  ")
    ''' <summary>
    ''' Slide index under the cursor when the context menu opened, or -1. It is set in
    ''' ContextMenuSlideView_Opening and read by the menu click handlers.
    ''' </summary>
    Private m_iContextMenuSlideSelection As Integer = -1
    ''' <summary>
    ''' Index of the clicked child node among its parent's children, or -1 when a slide node or
    ''' empty space was clicked.
    ''' </summary>
    Private m_iContextMenuFileSelection As Integer = -1

#End Region

#Region "Form Procedures and Functions"
    ''' <summary>
    ''' UserControl_Initialize touches designer-created controls, so it must run after
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        UserControl_Initialize()

    End Sub


    ''' <summary>
    ''' Wires up the shared slide list, starts an empty presentation and loads localized texts. Any
    ''' exception is reported through MainForm.InternalError rather than thrown out of the
    ''' constructor.
    ''' </summary>
    Private Sub UserControl_Initialize()
        Try
            ' SlideView1 keeps a reference to this same list, so later Add, Remove and Insert
            ' calls on m_Slides are visible to it after RefreshMe.
            SlideView1.SetSlideList(m_Slides)
            m_objActiveSlide = Nothing
            ' m_bPresChanged is still False at this point, so PromptSaveIfDirty returns 0 without
            ' prompting.
            NewProject()
            TabControl1.SelectTab(0)
            'Set menu and tooltip strings

            menuNewSlide.Text = My.Resources.strNewSlide
            menuLoadSlide.Text = My.Resources.strLoadSlide
            menuUpdateSlide.Text = My.Resources.strUpdateSlide
            menuRemoveSlide.Text = My.Resources.strRemoveSlide
            menuMoveUp.Text = My.Resources.strMoveUp
            menuMoveDown.Text = My.Resources.strMoveDown
            menuInclude.Text = My.Resources.strIncludeInSlideShow
            menuExclude.Text = My.Resources.strExcludeFromSlideShow
            menuAddFiles.Text = My.Resources.strAddFiles
            menuRemoveFile.Text = My.Resources.strRemoveFiles

            NewButton.ToolTipText = My.Resources.strNewPresentation
            OpenButton.ToolTipText = My.Resources.strOpenPresentation
            SaveButton.ToolTipText = My.Resources.strSavePresentation
            SaveAsButton.ToolTipText = My.Resources.strSavePresentationAs
            PackAndGoButton.ToolTipText = My.Resources.strPackAndGo
            PreviewButton.ToolTipText = My.Resources.strPreview
            NewSlideButton.ToolTipText = My.Resources.strNewSlide
            UpdateSlideButton.ToolTipText = My.Resources.strUpdateSlide
            RemoveSlideButton.ToolTipText = My.Resources.strRemoveSlide

            TabDetails.Text = My.Resources.strDetails
            TabThumbnails.Text = My.Resources.strThumbnails

        Catch Ex As Exception
            MainForm.InternalError("Composer initialization error : " + Ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Forces the rebuild, because RebuildTree skips its work while the tree is hidden, for example
    ''' while the thumbnails tab is shown.
    ''' </summary>
    Private Sub RefreshMe()
        RebuildTree(True)
        SlideView1.RefreshMe()
    End Sub


    ''' <summary>
    ''' In the Cortex mode (1) the authoring panel is shown, with the thumbnails on their tab. In
    ''' every other mode only BrowserPanel is shown, with SlideView1 moved into it and filling it.
    ''' </summary>
    Public Sub SetMode(ByVal iMode As Integer)
        If iMode = CortexDataTypes.Composer_Modes.Cortex Then
            BrowserPanel.Visible = False
            ' Setting Parent moves the single SlideView1 instance between containers; no second
            ' view is created.
            SlideView1.Parent = TabThumbnails
            SlideView1.Dock = DockStyle.Fill
            AuthoringPanel.Visible = True
        Else
            AuthoringPanel.Visible = False
            BrowserPanel.Visible = True
            SlideView1.Parent = BrowserPanel
            SlideView1.Dock = DockStyle.Fill
            SlideView1.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Starts an untitled, empty presentation unless the user cancels the save prompt. If the user
    ''' answered No, the dirty flag is still set when UpdateCurrentPresentation runs, so the label
    ''' becomes the untitled text plus "*", and CurrentDirty(False) then strips that asterisk.
    ''' </summary>
    Public Sub NewProject()
        If (PromptSaveIfDirty() = -1) Then Exit Sub

        UpdateCurrentPresentation(Nothing)

        m_Slides.Clear()
        RefreshMe()

        CurrentDirty(False)
    End Sub

    ''' <summary>
    ''' Asks whether to save changes, then shows the open dialog. A cancelled dialog or an empty
    ''' file name leaves the current presentation untouched.
    ''' </summary>
    Public Sub LoadProject()
        Dim res As DialogResult

        If (PromptSaveIfDirty() = -1) Then Exit Sub

        res = OpenPresDialog.ShowDialog()
        If (res <> DialogResult.Cancel) Then
            If (OpenPresDialog.FileName <> "") Then
                LoadProject(OpenPresDialog.FileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates the file before touching state. The root must be "Presentation" and a non-empty
    ''' CortexVersion value must be present; only then are both slide lists cleared and rebuilt from
    ''' the file's groups, one slide per group.
    ''' </summary>
    Public Sub LoadProject(ByRef strFilename As String)
        Dim savedCursor As Cursor
        Dim reader As ConfigFileReader
        Dim i As Integer
        Dim objSlide As Slide

        savedCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        reader = New ConfigFileReader
        If (Not reader.BeginRead(strFilename, "Presentation")) Then
            MsgBox("The selected file is not a valid Motion Composer presentation.", MsgBoxStyle.OkOnly, Nothing)
            SetStatusBarText("Loading project failed", True)
        Else
            Dim CortexVersionStr As String
            CortexVersionStr = reader.ReadValue("CortexVersion", "")
            If StrLen(CortexVersionStr) = 0 Then
                MsgBox("The Motion Composer presentation you are trying to load is not compatible with this software version.", MsgBoxStyle.OkOnly, Nothing)
                SetStatusBarText("Loading project failed", True)
                reader.EndRead()
                System.Windows.Forms.Cursor.Current = savedCursor
                Return
            End If

            ' m_DeletedSlides is cleared too, so thumbnails of slides removed from the previous
            ' presentation are no longer deleted by a later save.
            m_Slides.Clear()
            m_DeletedSlides.Clear()

            ' Must run before the loop, because it sets m_strCurrentFolder, which the thumbnail
            ' paths below are built from.
            UpdateCurrentPresentation(strFilename)

            For i = 0 To reader.GetNumGroups() - 1
                objSlide = New Slide
                ' A group whose Read returns False is skipped, so the slide count can be lower
                ' than GetNumGroups.
                If (objSlide.Read(reader, i)) Then
                    objSlide.GetThumbnail().Read(m_strCurrentFolder + objSlide.GetDefaultThumbnailName())
                    m_Slides.Add(objSlide)
                End If
            Next

            reader.EndRead()
            ' With zero slides loaded, GetSlide(0) returns Nothing and no slide is activated.
            SetActiveSlide(0)
            ' The presentation control's buttons are removed and then re-created, so they match
            ' the newly loaded slide list.
            PresentationControl1.RemoveSlideButtons()
            PresentationControl1.AddSlideButtons()

            RefreshMe()
            coRTex.Events.RaiseOnCaptureChanged()

            ' Cleared last, so none of the refresh work above leaves the freshly loaded
            ' presentation marked as changed.
            CurrentDirty(False)

            System.Windows.Forms.Cursor.Current = savedCursor
        End If
    End Sub

    ''' <summary>
    ''' Returns -1 when the caller must abort (Cancel, or Yes followed by a cancelled save dialog),
    ''' 1 after a save and 0 when nothing was dirty or the user chose No.
    ''' </summary>
    Private Function PromptSaveIfDirty(Optional ByVal useRelativePaths As Boolean = False) As Integer
        Dim res As MsgBoxResult

        If (m_bPresChanged) Then
            res = MsgBox("Your presentation has changed." + ChrW(13) + ChrW(10) + "Save changes?", MsgBoxStyle.YesNoCancel, "Save Presentation?")
            If res = MsgBoxResult.Yes Then
                ' A cancelled Save As dialog after answering Yes is treated like Cancel, so the
                ' caller stops and the changes stay in memory.
                If SaveProjectAs() Then Return 1
                Return -1
            End If
            If res = MsgBoxResult.Cancel Then Return -1
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Returns True once SaveProject has been called with the chosen name, and False when the
    ''' dialog is cancelled or the name is empty.
    ''' </summary>
    Private Function SaveProjectAs() As Boolean
        Dim res As DialogResult

        res = SavePresDialog.ShowDialog()
        If (res <> DialogResult.Cancel) Then
            If (SavePresDialog.FileName <> "") Then
                SaveProject(SavePresDialog.FileName)
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' strFilename is ByRef, so the ".xml" suffix added here is also seen by the caller. With
    ''' bForPackAndGo, the current name, the dirty flag and m_DeletedSlides are left untouched, and
    ''' thumbnails are exported as copies next to the written file.
    ''' </summary>
    Public Sub SaveProject(ByRef strFilename As String, Optional bForPackAndGo As Boolean = False)
        Dim i As Integer
        Dim lastBSIndex As Integer
        Dim currentFolder As String
        Dim writer As ConfigFileWriter

        'If the unit is not licensed, disable Save:
        If IsLicensed("Motion Composer") < 0 Then
            MsgBox("Save disabled in unlicensed version." + vbCrLf + "Contact Northwind Labs for a software license.", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
        'END if not licensed, skip saving script

        If Not strFilename.EndsWith(".xml") Then
            strFilename = strFilename & ".xml"
        End If

        If Not bForPackAndGo Then
            UpdateCurrentPresentation(strFilename)
        End If

        'Save the current folder, so that we'll know where the thumbnails should be saved.
        lastBSIndex = InStrRev(strFilename, "\")
        currentFolder = strFilename.Substring(0, lastBSIndex)

        ' Thumbnails are written before the XML file, so they are already on disk even when
        ' BeginWrite fails below. For a regular save, m_strCurrentFolder has just been set from
        ' strFilename and equals currentFolder.
        For Each objSlide In m_Slides
            ' Thumbnails go to the folder part of strFilename. For a pack-and-go save that is
            ' the package data folder, and only a copy is written there.
            If bForPackAndGo Then
                objSlide.GetThumbnail().ExportThumbnail(currentFolder + objSlide.GetDefaultThumbnailName())
            Else
                objSlide.GetThumbnail().Save(m_strCurrentFolder + objSlide.GetDefaultThumbnailName())
            End If
        Next

        writer = New ConfigFileWriter
        If (Not writer.BeginWrite(strFilename, "Presentation", True)) Then
            SetStatusBarText("Writing presentation failed", True)
        Else
            ' LoadProject rejects files without this value, so it must be written for the file to
            ' be reopened.
            writer.WriteValue("CortexVersion", My.Application.Info.Version.ToString())

            ' Slides are written in list order. LoadProject reads them back by group index, which
            ' keeps the presentation order.
            For i = 0 To m_Slides.Count - 1
                m_Slides(i).Write(writer, bForPackAndGo)
            Next

            ' A pack-and-go save writes only a copy, so the presentation keeps its dirty
            ' state.
            If Not bForPackAndGo Then
                CurrentDirty(False)
            End If

            writer.EndWrite()

            'Now delete thumbnail images associated with deleted slides
            If Not bForPackAndGo Then
                For Each objSlide As Slide In m_DeletedSlides
                    objSlide.GetThumbnail().DeleteFile()
                Next
                m_DeletedSlides.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a self-contained package. The user picks a package type and a destination, and the
    ''' code writes the settings, color profile, a copy of the presentation, the graph setup and
    ''' each slide's data, then the viewer executable and optional extras, and finally zips the
    ''' result when requested. Each failed step adds to failureCount and is logged, but packing
    ''' continues. Exceptions outside the inner Try blocks end packing and are reported as internal
    ''' errors.
    ''' </summary>
    Private Sub PackAndGo()
        Dim motionViewFolder As String
        Dim fullTargetDir As String
        Dim failureCount As Integer = 0
        Dim fastZip As ICSharpCode.SharpZipLib.Zip.FastZip

        m_Log.SetIndent(0)

        'Disable PackAndGo in unlicensed builds
        If IsLicensed("Motion Composer") < 0 Then
            MsgBox("Pack And Go disabled in unlicensed version." & vbCrLf & "Contact Northwind Labs for a software license.", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        Dim loadedPresName As String
        ' An untitled presentation is packed under the default name.
        If m_strCurrentPresentation Is Nothing Then
            loadedPresName = m_strDefaultPresentation
        Else
            loadedPresName = m_strCurrentPresentation
        End If

        Dim parentDir As String = Nothing
        Dim outputName As String = Nothing

        Try
            'Get settings from user
            frmSelectPackageType.ShowDialog()
            If Not frmSelectPackageType.bOK Then Exit Sub
            Dim bZip As Boolean 'else save to folder
            ' Package type 0 means a plain folder; any other value means a zip.
            If frmSelectPackageType.iPackageType = 0 Then
                bZip = False
            Else
                bZip = True
            End If
            Dim bAutoRun As Boolean = frmSelectPackageType.bAutoRun
            Dim bHuffy As Boolean = frmSelectPackageType.bHuffy

            'Get output name and directory here
            Dim res As DialogResult

            Do 'Until return is called (returns only on Cancel) or until a valid output directory is selected

                ' In zip mode the files are first staged in a new folder next to the chosen zip
                ' path: MC_PackAndGoTemp0, or MC_PackAndGoTemp1 if that exists, and so on.
                ' parentDir then points at that empty folder, so the non-empty check below never
                ' fires for zips.
                If bZip = True Then
                    SaveZipDialog.FileName = MyCopyAndReplaceSuffix(loadedPresName, "zip")
                    SaveZipDialog.InitialDirectory = m_strCurrentFolder
                    res = SaveZipDialog.ShowDialog()
                    If res = DialogResult.Cancel Then Exit Sub
                    ParsePath(SaveZipDialog.FileName, parentDir, outputName)
                    'Here we use a temp directory because we don't know a name for the zip yet
                    Dim n As Integer = 0
                    Dim testPath As String
                    Do
                        testPath = parentDir + "MC_PackAndGoTemp" & n
                        n += 1
                    Loop While Directory.Exists(testPath)
                    parentDir = testPath & Path.DirectorySeparatorChar
                    Directory.CreateDirectory(parentDir)
                Else
                    ' The folder dialog's result is checked after the If block, together with the
                    ' zip branch's result.
                    FolderDialog.ShowNewFolderButton = True
                    FolderDialog.SelectedPath = m_strCurrentFolder
                    res = FolderDialog.ShowDialog()
                    parentDir = FolderDialog.SelectedPath & Path.DirectorySeparatorChar
                    outputName = loadedPresName
                End If

                If res = DialogResult.Cancel Then Exit Sub

                ' String.Compare here is case-sensitive, so only an exact match with the project
                ' folder is refused. Answering OK repeats the loop and shows the dialog again.
                If (String.Compare(parentDir, m_strCurrentFolder) = 0) Then
                    'Do not save package into current folder
                    Dim ans = MsgBox("Please select an output folder that is different from your current project folder.", _
                        MsgBoxStyle.OkCancel, "Composer")
                    If ans = MsgBoxResult.Cancel Then Exit Sub
                Else
                    'Check if files exist in the chosen path
                    Dim fileCount As Integer = Directory.GetFiles(parentDir).Length
                    Dim dirCount As Integer = Directory.GetDirectories(parentDir).Length
                    Dim total As Integer = fileCount + dirCount
                    If total > 0 Then
                        Dim ans = MsgBox("The selected folder is not empty. Do you wish to use it anyways?", _
                            MsgBoxStyle.YesNoCancel, "Composer")
                        ' No reopens the dialog, Cancel abandons packing, and Yes falls through to
                        ' Exit Do and packs into the non-empty folder.
                        If ans = MsgBoxResult.No Then Continue Do
                        If ans = MsgBoxResult.Cancel Then Exit Sub
                    End If
                    Exit Do
                End If

            Loop

            'fullTargetDir is the "data" directory that gets zipped up
            fullTargetDir = parentDir & "data\"
            Directory.CreateDirectory(fullTargetDir)

            ZipMessageForm.ClearText()
            ZipMessageForm.ShowProgressBar()
            ZipMessageForm.ShowProgressBarLabel()

            ' The progress bar runs from 0 to 100. It is set to 10 here, 20 after the setup files,
            ' rises by per-slide steps during copying, is set to 40 (zip) or 80 (folder)
            ' afterwards and to 90 once zipping ends.
            ZipMessageForm.SetProgressBarRange(0, 100)
            ZipMessageForm.SetProgressBar(10)
            ZipMessageForm.SetOkEnabled(False)
            ZipMessageForm.Show()

            m_Log.LogMessage("Begin packaging presentation to " & parentDir)

            'Create Cortex.Settings.xml
            Dim bCortexSettingsSaved As Boolean
            ' The settings file is written at the package root, next to the viewer executable.
            bCortexSettingsSaved = MainForm.SaveCortexSettingsForPackAndGo(parentDir)
            If Not bCortexSettingsSaved Then
                m_Log.LogMessage(vbCrLf)
                m_Log.LogMessage("Error creating " + g_MotionViewerXmlFileName + " for presentation.")
                failureCount += 1
            End If

            'Create profile
            Dim CortexProfileFolder As String = parentDir & "profile\"
            Dim ColorsFilename As String = CortexProfileFolder + "colors.xml"
            Dim bProfileSaved As Boolean
            Directory.CreateDirectory(CortexProfileFolder)
            ' The color profile is written into the package's "profile" folder.
            bProfileSaved = ColorsForm.WriteColors(ColorsFilename)
            If Not bProfileSaved Then
                m_Log.LogMessage(vbCrLf)
                m_Log.LogMessage("Error creating profile for presentation.")
                failureCount += 1
            End If

            'SaveProject. Save the presentation into the "data" folder. This file gets packaged
            'into the zip file for MotionViewer to extract and read. I prepend the "data" folder to the
            'full path for the new presentation into fullTargetDir here for that reason.
            Dim presPathName As String = fullTargetDir & outputName
            ' The suffix is set to xml, because outputName can be the zip name chosen in zip mode.
            presPathName = MyCopyAndReplaceSuffix(presPathName, "xml")

            ' The pack-and-go flag keeps the open presentation's name, dirty state and pending
            ' thumbnail deletions unchanged. The license check inside SaveProject runs again here.
            SaveProject(presPathName, True) 'Save via the bForPackAndGo override. Only save projects with slides in them.

            'Save the setup
            Dim AnalogGraphsFilename As String = parentDir + "Analog.graph"
            AnalogGraphs_Save(AnalogGraphsFilename)

            m_Log.LogMessage(vbCrLf)
            m_Log.LogMessage("Copying data files...")
            ' DoEvents lets the message form repaint during this long synchronous work; other UI
            ' events can also be handled while packing runs.
            Application.DoEvents()
            ZipMessageForm.SetProgressBar(20)

            'Calculate the proportionality factor for the progress bar
            Dim totalProgress As Integer
            If bZip Then
                'If Zipping, then the file copy usually only makes 2/3 of the progress
                totalProgress = 20
            Else
                'Unzipped files may take more time (when copied to a network location), so
                'allot a bigger chunk of the progress bar to copying files.
                totalProgress = 60
            End If

            Dim prog As Double
            Dim i As Integer
            ' Each slide is loaded into the UI before its own PackAndGo runs, and the value that
            ' call returns is added to the failure count. The two ChangeIndent(1) calls nest the
            ' slide name and the slide's messages, and ChangeIndent(-2) undoes both.
            For i = 0 To m_Slides.Count - 1
                ' Example with 4 slides and totalProgress 20: each slide adds 5. CInt rounds a
                ' .5 to the nearest even integer.
                prog = (1 / m_Slides.Count) * totalProgress
                ZipMessageForm.IncrementProgressBar(CInt(prog))
                Application.DoEvents()
                m_Log.ChangeIndent(1)
                m_Log.LogMessage("Packing Slide: " & m_Slides(i).Name)
                m_Log.ChangeIndent(1)
                m_Slides(i).LoadIntoUI()

                'Copy the data (capture, graphs, files) associated with this slide.
                failureCount = failureCount + m_Slides(i).PackAndGo(fullTargetDir, m_Log)

                m_Log.ChangeIndent(-2)
            Next

            If bZip Then
                ZipMessageForm.SetProgressBar(40)
            Else
                ZipMessageForm.SetProgressBar(80)
            End If

            'Copy MotionViewer.exe
            motionViewFolder = GetMotionViewFolder()
            Dim srcExeFile As String
            Dim destExeFile As String

            srcExeFile = motionViewFolder & "bin\" & "MotionViewer.exe"
            destExeFile = parentDir & "MotionViewer.exe"
            Try
                File.Copy(srcExeFile, destExeFile, True)
                File.SetAttributes(destExeFile, File.GetAttributes(destExeFile) And Not FileAttributes.ReadOnly)
            Catch ex As Exception
                m_Log.LogMessage("Error copying MotionViewer: " & ex.Message)
                failureCount += 1
            End Try

            'Copy autorun file
            If bAutoRun Then
                ' File.Copy without overwrite throws if AutoRun.inf already exists in the target,
                ' and that counts as a failure.
                Dim inFile As String = GetMotionViewFolder() & "AutoRun.inf"
                Dim outFile As String = parentDir & "AutoRun.inf"

                Try
                    File.Copy(inFile, outFile)
                    Dim fi As New FileInfo(outFile)
                    fi.IsReadOnly = False
                Catch ex As Exception
                    m_Log.LogMessage("Error copying AutoRun.inf: " & ex.Message)
                    failureCount += 1
                End Try
            End If

            ' Huffyuv codec in case we need it
            If bHuffy Then
                ' Paths are relative to both the viewer folder and the package root, so the
                ' "32-Bit" subfolder is created in the package when needed.
                Dim HuffFiles() As String = {"32-Bit\huffyuv.dll", "32-Bit\huffyuv.inf", "BASSLER_README.txt"}
                Dim huffFile As String

                For Each huffFile In HuffFiles
                    Try
                        Dim inFile As String = GetMotionViewFolder() & huffFile
                        ' A missing source file is only logged and skipped; it does not add to
                        ' failureCount.
                        If Not File.Exists(inFile) Then
                            m_Log.LogMessage("Error file " + inFile + " does not exist to copy. Skipping.")
                            Continue For
                        End If
                        Dim outFile As String = parentDir & huffFile
                        Dim fi As New FileInfo(outFile)
                        If Not fi.Directory.Exists Then
                            fi.Directory.Create()
                        End If
                        File.Copy(inFile, outFile)
                    Catch ex As Exception
                        m_Log.LogMessage("Error copying " & huffFile & ": " & ex.Message)
                        failureCount += 1
                    End Try
                Next
            End If

            ' Create the zip file
            Dim zipPath As String = Nothing
            If bZip Then
                ' parentDir ends with a separator, so "..\" steps out of the staging folder and
                ' the zip lands in the folder chosen in the dialog. For example,
                ' "D:\out\MC_PackAndGoTemp0\..\show.zip".
                zipPath = parentDir & ".." & Path.DirectorySeparatorChar & outputName ' Path to Zip file
                zipPath = MyCopyAndReplaceSuffix(zipPath, "zip")
                Try
                    fastZip = New ICSharpCode.SharpZipLib.Zip.FastZip
                    fastZip.CreateEmptyDirectories = True
                    ' FastZip zips the staging folder recursively, with an empty filter, and keeps
                    ' empty subfolders.
                    fastZip.CreateZip(zipPath, parentDir, True, "")

                    If Not File.Exists(zipPath) Then
                        'Failure
                        m_Log.LogMessage("Error creating zip file.")
                        m_Log.LogMessage("Pack-And-Go'ed presentation can be found in: " & parentDir)
                        failureCount += 1
                    Else
                        'Success. Clean intermediate files.
                        m_Log.LogMessage("Cleaning intermediate files from " & parentDir & "...")
                        ' The staging folder is removed only when the zip file exists. On any
                        ' failure it is kept, and its path is logged so the packed files can still
                        ' be found.
                        Directory.Delete(parentDir, True)
                    End If
                Catch ex As Exception
                    'Failure
                    m_Log.LogMessage("Error creating zip file: " & ex.Message)
                    m_Log.LogMessage("Pack-And-Go'ed presentation can be found in: " & parentDir)
                    failureCount += 1
                End Try
                ZipMessageForm.SetProgressBar(90)
            End If

            ' One or more logged errors turn the final message into a failure report, even if the
            ' zip or folder was produced.
            If failureCount = 0 Then
                m_Log.LogMessage("Done!")
                If bZip Then
                    m_Log.LogMessage("Zip file " & zipPath & " created.")
                Else
                    m_Log.LogMessage("Package " & parentDir & " created.")
                End If
            Else
                m_Log.LogMessage(vbCrLf)
                m_Log.LogMessage("Pack-And-Go failed. (" & CStr(failureCount) & ") errors were encountered.")
            End If

            ' The message form stays open. Enabling OK at the end is what lets the user close it
            ' after reading the log.
            ZipMessageForm.SetProgressBarToMax()
            ZipMessageForm.HideProgressBar()
            ZipMessageForm.HideProgressBarLabel()
            ZipMessageForm.SetOkEnabled(True)

        Catch ex As Exception
            Dim msg As String = "Error in PackAndGo packing: " & ex.ToString()
            MainForm.InternalError(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the files matching searchPattern from the top level of srcDir into targetDir,
    ''' overwriting existing ones. Each failed copy is logged and counted, and the total number of
    ''' failures is returned. targetDir is concatenated with the file name, so it must end with a
    ''' separator.
    ''' </summary>
    Private Function CopyDirectoryForPackAndGo(ByVal srcDir As String, ByVal targetDir As String, ByVal searchPattern As String, ByVal excludeSuffix As String) As Integer
        Dim failureCount As Integer = 0
        m_Log.LogMessage("Copying files from " & srcDir & "...")

        Dim srcDirectory As New DirectoryInfo(srcDir)
        Dim srcFile As FileInfo
        For Each srcFile In srcDirectory.GetFiles(searchPattern, SearchOption.TopDirectoryOnly)
            ' FileInfo.Extension includes the dot, so excludeSuffix is given like ".tmp". The
            ' comparison ignores case, so ".tmp" also excludes "a.TMP".
            If excludeSuffix IsNot Nothing AndAlso String.Compare(srcFile.Extension, excludeSuffix, True) <> 0 Then
                Application.DoEvents()
                Try
                    'NOTE: copies file to targetDir.  File.copy still won't let you 
                    'give a new name to a copied file.
                    Dim copiedFile As FileInfo = srcFile.CopyTo(targetDir & srcFile.Name, True)
                    ' The copy is made writable, so read-only attributes from the source do not
                    ' carry into the package.
                    MakeFileWritable(copiedFile.FullName)
                Catch e As Exception
                    m_Log.LogMessage("Error copying " & srcFile.Name & ": " & e.Message)
                    failureCount += 1
                    Continue For
                End Try
                m_Log.LogMessage(srcFile.Name)
            End If
        Next

        Return failureCount
    End Function

    ''' <summary>
    ''' Creates a slide from the current UI state. This requires post-process mode, and any edited
    ''' capture or edited presentation-graph setup must be saved first. The new slide is appended to
    ''' the end of the list.
    ''' </summary>
    Public Sub MakeSlide(Optional ByVal slideName As String = Nothing)
        Dim res As MsgBoxResult
        Dim objSlide As Slide
        Dim ctr As Integer
        Dim newName As String

        If g_ProgramMode <> POSTPROCESSMODE Then
            MsgBox("Must be in post process mode to create slides.", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        ' A nonzero result means the capture has unsaved edits. A nonzero result from
        ' Orion_Post_SaveCapture is treated as failure, and no slide is made.
        If Orion_Post_CaptureIsEdited(1, 1, 1) <> 0 Then
            res = MsgBox("This capture has been edited, but not saved. The capture must be saved before making a slide. Do you wish to save the capture and continue?", MsgBoxStyle.OkCancel, "Save Capture?")
            If res = MsgBoxResult.Ok Then
                If Orion_Post_SaveCapture() <> 0 Then
                    MsgBox("Saving the capture failed. The slide will not be created. See the status log for more information.", MsgBoxStyle.OkOnly, Nothing)
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        ' The graph-setup check runs only when this call returns a nonzero value.
        If MainForm.GraphicsControl.GetIndexOfDataType(TYPE_PRESENTATION_GRAPHS) <> 0 Then
            If UserGraphs_IsDirty() <> 0 Then
                res = MsgBox("The Presentation Graphs setup has been edited, but not saved. It must be saved before making a slide. Do you wish to save the setup and continue?", MsgBoxStyle.OkCancel, "Save Presentation Graphs setup?")
                If res = MsgBoxResult.Ok Then
                    ' Saving goes through the graph properties menu handler. If the setup is still
                    ' dirty afterwards, that is taken as a cancel from the user.
                    g_GraphProperties.mnuSaveGraphsFile_Click(Nothing, Nothing)
                    If UserGraphs_IsDirty() <> 0 Then Exit Sub 'User canceled
                Else
                    Exit Sub
                End If

            End If

        End If


        newName = slideName

        ' An empty name or a name already in use gets a generated one, starting at count + 1. With
        ' 3 slides and "Slide-4" taken, the loop tries Slide-4 and then settles on Slide-5.
        ' Because of Option Compare Text, "slide-4" also counts as taken.
        If (StrLen(slideName) = 0) OrElse (Not IsNothing(GetSlide(slideName))) Then
            ctr = m_Slides.Count + 1
            Dim candidateName As String
            Do
                candidateName = "Slide-" & ctr
                ctr = ctr + 1
            Loop While (GetSlide(candidateName) IsNot Nothing)
            newName = candidateName
        End If

        objSlide = New Slide(newName)
        m_Slides.Add(objSlide)
        ' Only the new node is appended instead of rebuilding the whole tree. SlideView1 shares
        ' the list, so a refresh is enough for it to show the new slide.
        AddSlideNode(objSlide)
        SlideView1.RefreshMe()

        CurrentDirty(True)
    End Sub

    ''' <summary>
    ''' The slide is updated under its existing name, then both views are refreshed and the
    ''' presentation is marked changed.
    ''' </summary>
    Private Sub UpdateSlide(ByVal s As Slide)
        s.Update(s.Name)
        RefreshMe()
        CurrentDirty(True)
    End Sub

    ''' <summary>
    ''' An out-of-range index is ignored, because GetSlide returns Nothing.
    ''' </summary>
    Public Sub DestroySlide(ByVal iSlide As Integer)
        Dim s As Slide

        s = GetSlide(iSlide)
        If Not s Is Nothing Then
            DestroySlide(s)
        End If
    End Sub

    Private Sub DestroySlide(ByVal s As Slide)
        ' The removed slide is kept so that its thumbnail file can be deleted at the next regular
        ' save.
        m_DeletedSlides.Add(s)
        m_Slides.Remove(s)
        RefreshMe()
        CurrentDirty(True)
    End Sub

    ''' <summary>
    ''' Moves one slide by removing it and inserting it at the new index. The selection fix-up
    ''' assumes adjacent moves, which is all the menu handlers do: moving index 2 up to 1 while
    ''' index 1 is selected moves the selection to 2.
    ''' </summary>
    Private Sub ChangeSlideOrder(ByRef iCurrentIndex As Integer, ByRef iNewIndex As Integer)
        Dim objSlide As Slide

        objSlide = GetSlide(iCurrentIndex)
        m_Slides.RemoveAt(iCurrentIndex)
        m_Slides.Insert(iNewIndex, objSlide)

        RefreshMe()

        CurrentDirty(True)

        If (SlideView1.SelectedIndex = iCurrentIndex) Then
            SlideView1.SetSelected(iNewIndex)
        ElseIf SlideView1.SelectedIndex = iNewIndex Then
            SlideView1.SetSelected(iCurrentIndex)
        End If
    End Sub

    Private Sub SlideView1_SelectionChanged(ByVal Sender As Object, ByVal e As SlideView.SelectionChangedEventArgs) Handles SlideView1.SelectionChanged
        ' Selecting a thumbnail activates the slide with the same index in m_Slides.
        SetActiveSlide(e.Index)
    End Sub

    ''' <summary>
    ''' An index out of range is ignored. Exceptions thrown while loading the slide into the UI are
    ''' reported, not rethrown.
    ''' </summary>
    Public Sub SetActiveSlide(ByVal index As Integer)
        Try
            Dim s As Slide = GetSlide(index)
            If Not s Is Nothing Then
                SetActiveSlide(s, False)
            End If
        Catch e As Exception
            MainForm.InternalError("Error loading slide into UI: " + e.Message)
        End Try
    End Sub

    Public Sub SetActiveSlide(ByVal slideName As String)
        Try
            Dim s As Slide = GetSlide(slideName)
            If Not s Is Nothing Then
                SetActiveSlide(s, False)
            End If
        Catch e As Exception
            MainForm.InternalError("Error loading slide into UI: " + e.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both views' selection is always synced, even for the already active slide, but LoadIntoUI
    ''' runs only when the active slide changes and ChangedFromUI is False. A slide that is not in
    ''' the list is ignored.
    ''' </summary>
    Private Sub SetActiveSlide(ByVal objSlide As Slide, Optional ByRef ChangedFromUI As Boolean = False)
        Dim iSlide As Integer = GetSlideIndex(objSlide)

        If iSlide = -1 Then Return

        Dim savedCursor As Cursor
        Dim targetNodes As TreeNode()
        savedCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        SlideView1.SetSelected(iSlide)

        PresentationControl1.SetSelected(iSlide)

        If (objSlide Is m_objActiveSlide) Then
            System.Windows.Forms.Cursor.Current = savedCursor
            Exit Sub
        End If

        If ChangedFromUI = False Then 'If it has, then we don't want to update the UI.
            objSlide.LoadIntoUI()
        End If

        m_objActiveSlide = objSlide

        ' The lookup uses the node's Name key, which AddSlideNode sets to the slide name.
        targetNodes = TreeView1.Nodes.Find(objSlide.Name, True)
        If targetNodes.Length > 0 Then
            TreeView1.SelectedNode = targetNodes(0)
            TreeView1.SelectedNode.EnsureVisible()
        End If

        System.Windows.Forms.Cursor.Current = savedCursor
    End Sub

    ''' <summary>
    ''' Steps back to the nearest earlier primary slide and skips slides excluded from the show.
    ''' With primaries at 0 and 3 and the active slide at 2, index 0 is activated. If no earlier
    ''' primary exists, the active slide stays.
    ''' </summary>
    Public Sub PrevSlide()
        Dim currentIndex As Integer = GetSlideIndex(m_objActiveSlide)
        Dim iPreviousPrimary As Integer = -1

        If currentIndex = -1 Then Return

        For i As Integer = currentIndex - 1 To 0 Step -1
            If GetSlide(i).Primary Then
                iPreviousPrimary = i
                Exit For
            End If
        Next i
        If iPreviousPrimary >= 0 Then
            SetActiveSlide(iPreviousPrimary)
        End If

    End Sub

    ''' <summary>
    ''' Steps forward to the nearest later primary slide. If there is none, or no slide is active,
    ''' the active slide stays.
    ''' </summary>
    Public Sub NextSlide()
        Dim currentIndex As Integer = GetSlideIndex(m_objActiveSlide)
        Dim iNextPrimary As Integer = -1

        If currentIndex = -1 Then Return

        For i As Integer = currentIndex + 1 To m_Slides.Count - 1
            If GetSlide(i).Primary Then
                iNextPrimary = i
                Exit For
            End If
        Next
        If iNextPrimary >= 0 Then
            SetActiveSlide(iNextPrimary)
        End If

    End Sub

    Public Function GetNumSlides() As Integer
        Return m_Slides.Count
    End Function

    ''' <summary>
    ''' iSlide must be in range; otherwise GetSlide returns Nothing and reading Name throws.
    ''' </summary>
    Public Function GetSlideName(ByVal iSlide As Integer) As String
        Dim objSlide As Slide

        objSlide = GetSlide(iSlide)
        Return objSlide.Name

    End Function

    ''' <summary>
    ''' Out-of-range indexes, negative ones included, return Nothing instead of throwing.
    ''' </summary>
    Private Function GetSlide(ByVal iSlide As Integer) As Slide
        If (iSlide < 0 Or iSlide > m_Slides.Count - 1) Then
            Return Nothing
        End If

        Return m_Slides(iSlide)
    End Function

    ''' <summary>
    ''' Returns the first slide whose name matches. The match ignores case because of Option Compare
    ''' Text.
    ''' </summary>
    Private Function GetSlide(ByVal slideName As String) As Slide
        For Each objSlide In m_Slides
            If (objSlide.Name = slideName) Then
                Return objSlide
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Matches by reference, not by name. Returns -1 for Nothing or for a slide that is not in the
    ''' list.
    ''' </summary>
    Private Function GetSlideIndex(ByVal objSlide As Slide) As Integer
        Dim iSlide As Integer = -1

        For iSlide = 0 To m_Slides.Count - 1
            If (m_Slides(iSlide) Is objSlide) Then
                Return iSlide
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Entering preview stores the current program mode before switching. Leaving restores the
    ''' authoring layout and the stored mode, which is 0 if preview was never entered. Returns
    ''' whether the program is now in presentation mode.
    ''' </summary>
    Public Function EnablePreviewMode(ByRef bPreview As Boolean) As Boolean
        If bPreview = True Then
            ProgramMode_SAVED = g_ProgramMode
            MainForm.SetProgramMode(PRESENTATIONMODE)
        Else
            SetMode(CortexDataTypes.Composer_Modes.Cortex)
            MainForm.SetProgramMode(ProgramMode_SAVED)
        End If

        Return g_ProgramMode = PRESENTATIONMODE
    End Function

    ''' <summary>
    ''' iSlide must be in range; otherwise reading Primary on Nothing throws.
    ''' </summary>
    Public Function IsSlidePrimary(ByVal iSlide As Integer) As Boolean
        Dim objSlide As Slide
        objSlide = GetSlide(iSlide)

        Return objSlide.Primary

    End Function

#End Region

#Region "Tree View Handling"

    Private Sub TreeView1_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.BeforeLabelEdit 'Disallows editing of file and datatype names
        ' Only top-level slide nodes can be renamed; data-view, capture and file nodes cannot.
        If e.Node.Parent IsNot Nothing Then
            e.CancelEdit = True
        End If
    End Sub

    ''' <summary>
    ''' A Nothing label means the edit ended without a new text. The duplicate check ignores case
    ''' and matches every slide, the edited one included, so a rename that only changes
    ''' capitalization is refused. The node's Index is used as the slide index, because the
    ''' top-level nodes are built in list order.
    ''' </summary>
    Private Sub TreeView1_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.AfterLabelEdit 'Allows user to redefine a slide name in the TreeView
        If e.Label Is Nothing Then Exit Sub 'Check for null label (happens if user simply clicks away)
        If e.Label.Length < 1 Then Exit Sub 'Don't assign empty name to slide

        If GetSlide(e.Label) Is Nothing Then 'Check for existing slide name
            GetSlide(e.Node.Index).Name = e.Label
            e.Node.Name = e.Label
            e.Node.Text = e.Label 'autmatically shows edited label ...
            CurrentDirty(True)
        Else
            MsgBox("A slide of this name alreay exists", MsgBoxStyle.OkOnly, Nothing)
            e.CancelEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every node from m_Slides and then tries to reselect the previously selected node.
    ''' Without bForce, the rebuild is skipped while the tree is hidden.
    ''' </summary>
    Private Sub RebuildTree(Optional ByVal bForce As Boolean = False)
        Try
            If Not bForce Then
                If Not TreeView1.Visible Then Exit Sub
            End If
            Dim oldSelectionStack As String = ""
            Dim oldSelectionParentStack As String = ""

            If TreeView1.SelectedNode IsNot Nothing Then
                oldSelectionStack = TreeView1.SelectedNode.Text
                If TreeView1.SelectedNode.Parent IsNot Nothing Then
                    oldSelectionParentStack = TreeView1.SelectedNode.Parent.Text
                End If
            End If

            TreeView1.Nodes.Clear()

            For Each s In m_Slides
                AddSlideNode(s)
            Next

            Dim targetNode As TreeNode = Nothing
            Dim targetNodes As TreeNode()

            ' Find matches Name keys, while the saved values are node texts. That works for slide
            ' and file nodes, whose Name is set to their text.
            targetNodes = TreeView1.Nodes.Find(oldSelectionParentStack, True)
            If targetNodes.Length > 0 Then
                targetNode = targetNodes(0)
                targetNodes = targetNode.Nodes.Find(oldSelectionStack, True)
                If targetNodes.Length > 0 Then
                    targetNode = targetNodes(0)
                End If
            End If

            If targetNode IsNot Nothing Then
                TreeView1.SelectedNode = targetNode
                TreeView1.SelectedNode.EnsureVisible()
            End If
        Catch ex As Exception
            MainForm.InternalError("Error in Composer.RebuildTree: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The Name key lets SetActiveSlide find the node, and Tag keeps the slide itself. Children are
    ''' added in a fixed order: data views, capture, graphs file, user files, then additional
    ''' captures.
    ''' </summary>
    Private Sub AddSlideNode(ByVal curSlide As Slide)
        Dim slideTreeNode As TreeNode = TreeView1.Nodes.Add(curSlide.Name)
        slideTreeNode.Name = curSlide.Name
        slideTreeNode.Tag = curSlide
        If curSlide.Primary Then
            slideTreeNode.ImageIndex = IMG_PRIMARY_SLIDE
        Else
            slideTreeNode.ImageIndex = IMG_SECONDARY_SLIDE
        End If
        slideTreeNode.SelectedImageIndex = slideTreeNode.ImageIndex

        AddDataViewNodes(slideTreeNode, curSlide)

        AddCaptureNodes(curSlide.GetCaptureFile(), slideTreeNode, curSlide)
        AddFileNode(slideTreeNode, curSlide.GetGraphsFile())
        AddUserAddedFileNodes(slideTreeNode, curSlide)
        AddAdditionalCaptureNoes(slideTreeNode, curSlide)
        slideTreeNode.ExpandAll()
    End Sub

    ''' <summary>
    ''' The two lists are parallel by index, so the pane list must be at least as long as the name
    ''' list. Views named "Empty" get no node.
    ''' </summary>
    Private Sub AddDataViewNodes(ByVal root As TreeNode, ByVal curSlide As Slide)
        Dim dataViewNames As List(Of String)
        Dim dataViewPanes As List(Of String)

        dataViewNames = curSlide.GetVisibleDataViews()
        dataViewPanes = curSlide.GetPaneContent()

        For i As Integer = 0 To dataViewNames.Count - 1
            If dataViewNames(i) <> "Empty" Then
                Dim node As TreeNode
                node = root.Nodes.Add(dataViewNames(i))
                node.ImageIndex = IMG_DATA_VIEW
                node.SelectedImageIndex = node.ImageIndex
                AddFileNode(node, dataViewPanes(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' No node is added when the capture name is empty. Otherwise the capture node gets one "[...
    ''' Data]" child per data kind enabled in the slide's pack options, in the fixed order below.
    ''' </summary>
    Private Sub AddCaptureNodes(ByVal CaptureFileName As String, ByVal root As TreeNode, ByVal curSlide As Slide)
        Dim captureNode As TreeNode
        Dim dataTypeNames As New List(Of String)
        Dim datatypeNode As TreeNode
        Dim datatypeName As String
        Dim PackAndGoOptions As sPackageCaptureOptions


        captureNode = AddFileNode(root, CaptureFileName)
        If captureNode IsNot Nothing Then
            PackAndGoOptions = curSlide.GetPackOptions()
            If PackAndGoOptions.MarkerData Then UniqueAdd("Tracks", dataTypeNames, False)
            If PackAndGoOptions.AnalogData Then UniqueAdd("Analog", dataTypeNames, False)
            If PackAndGoOptions.SkeletonData Then UniqueAdd("Skeleton", dataTypeNames, False)
            If PackAndGoOptions.EventData Then UniqueAdd("Event", dataTypeNames, False)
            If PackAndGoOptions.VideoData Then UniqueAdd("Video", dataTypeNames, False)
            If PackAndGoOptions.AudioData Then UniqueAdd("Audio", dataTypeNames, False)
            If PackAndGoOptions.CyberGlove Then UniqueAdd("Glove", dataTypeNames, False)
            If PackAndGoOptions.EMRData Then UniqueAdd("EMR", dataTypeNames, False)
            If PackAndGoOptions.ADDData Then UniqueAdd("ADD", dataTypeNames, False)

            For Each datatypeName In dataTypeNames
                datatypeNode = captureNode.Nodes.Add("[" & datatypeName & " Data]")
                datatypeNode.ImageIndex = IMG_DATA_TYPE
                datatypeNode.SelectedImageIndex = datatypeNode.ImageIndex
            Next
        End If
    End Sub

    Private Sub AddUserAddedFileNodes(ByVal root As TreeNode, ByVal curSlide As Slide)
        AddFileNodes(root, curSlide.GetUserAddedFiles())
    End Sub

    ''' <summary>
    ''' The "Additional Captures" group node is created only when the slide has at least one extra
    ''' capture. Each extra capture gets its data-type children from the same slide's pack options.
    ''' </summary>
    Private Sub AddAdditionalCaptureNoes(ByVal root As TreeNode, ByVal curSlide As Slide)
        Dim iCount As Integer = curSlide.GetNumberOfAdditionalCaptures()
        Dim node As TreeNode

        If iCount > 0 Then
            node = root.Nodes.Add("Additional Captures")
            node.ImageIndex = IMG_FILE_GROUP
            node.SelectedImageIndex = node.ImageIndex

            For i As Integer = 0 To iCount - 1
                AddCaptureNodes(curSlide.GetAdditionalCapture(i), node, curSlide)
            Next
        End If
    End Sub

    Private Sub AddFileNodes(ByVal rootNode As TreeNode, ByVal fileNames As List(Of String), Optional ByVal bSticky As Boolean = False)
        For Each fileName As String In fileNames
            AddFileNode(rootNode, fileName, bSticky)
        Next
    End Sub

    ''' <summary>
    ''' Returns Nothing for an empty name; otherwise it returns the new node so callers can attach
    ''' children. The node shows the short name from Filename_GetName and keeps the full path as its
    ''' tooltip. A sticky file takes precedence over a URL for the icon.
    ''' </summary>
    Private Function AddFileNode(ByVal rootNode As TreeNode, ByVal fileName As String, Optional ByVal bSticky As Boolean = False) As TreeNode
        If StrLen(fileName) > 0 Then
            Dim curFilename As New StringBuilder(260)
            Filename_GetName(fileName, curFilename)
            Dim node As TreeNode = rootNode.Nodes.Add(curFilename.ToString())
            node.Name = curFilename.ToString()
            node.ToolTipText = fileName
            If bSticky Then
                node.ImageIndex = IMG_STICKY_FILE
            ElseIf IsUrl(fileName) Then
                node.ImageIndex = IMG_HTML_FILE
            Else
                node.ImageIndex = IMG_PLAIN_FILE
            End If
            node.SelectedImageIndex = node.ImageIndex
            Return node
        End If

        Return Nothing
    End Function

#End Region

#Region "Context Menu and Dynamic Menu Handling"
    ''' <summary>
    ''' Works out which slide and file the menu applies to before any item is clicked. The
    ''' selections are reset first, so a click on empty space leaves both at -1. Add Files is
    ''' enabled only on the details tab.
    ''' </summary>
    Private Sub ContextMenuSlideView_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuSlideView.Opening
        'Get the cursor location
        Dim cursorLocation As Point
        Dim clickedNode As TreeNode

        cursorLocation = System.Windows.Forms.Cursor.Position
        m_iContextMenuSlideSelection = -1
        m_iContextMenuFileSelection = -1
        menuRemoveFile.Enabled = False
        menuAddFiles.Enabled = False

        If TabControl1.SelectedTab Is TabDetails Then 'TreeView detail mode is active
            clickedNode = TreeView1.GetNodeAt(TreeView1.PointToClient(cursorLocation))
            If clickedNode Is Nothing Then 'Clicked outside TreeNodes
                TreeView1.SelectedNode = Nothing
            Else
                menuAddFiles.Enabled = True
                ' For a file node, the slide index is taken from the top-level ancestor, and the
                ' file index is the node's position among its immediate parent's children.
                If clickedNode.Parent IsNot Nothing Then 'Cursor is on a file node
                    menuRemoveFile.Enabled = True
                    Dim slideNode As TreeNode = clickedNode
                    Do While slideNode.Parent IsNot Nothing
                        slideNode = slideNode.Parent
                    Loop
                    m_iContextMenuSlideSelection = slideNode.Index
                    m_iContextMenuFileSelection = clickedNode.Index
                Else 'Cursor is on a slide node
                    m_iContextMenuSlideSelection = clickedNode.Index
                End If
            End If
        Else 'SlideView is active
            ' On the thumbnails tab, the slide index comes from SlideView1's hit test at the
            ' cursor, and no file index is set.
            m_iContextMenuSlideSelection = SlideView1.SlideIndexByLocation(cursorLocation)
        End If

    End Sub
    Private Sub menuNewSlide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNewSlide.Click
        MakeSlide()
    End Sub

    Private Sub menuUpdateSlide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuUpdateSlide.Click
        Try
            If m_iContextMenuSlideSelection = -1 Then Exit Sub

            Dim s As Slide = GetSlide(m_iContextMenuSlideSelection)
            If Not s Is Nothing Then
                UpdateSlide(s)
            End If

        Catch ex As Exception
            MsgBox("Error updating slide: " + ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try

    End Sub

    Private Sub menuLoadSlide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuLoadSlide.Click
        If m_iContextMenuSlideSelection = -1 Then Exit Sub

        SetActiveSlide(m_iContextMenuSlideSelection)
    End Sub

    Private Sub menuRemoveSlide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRemoveSlide.Click
        Try
            If m_iContextMenuSlideSelection = -1 Then Exit Sub

            DestroySlide(m_iContextMenuSlideSelection)
        Catch ex As Exception
            MsgBox("Motion Composer encountered an error while deleting a slide.  " + ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub menuMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuMoveUp.Click
        ' The <= 0 test rejects both "no selection" (-1) and the first slide, which cannot move
        ' up.
        If m_iContextMenuSlideSelection <= 0 Then Exit Sub

        ChangeSlideOrder(m_iContextMenuSlideSelection, m_iContextMenuSlideSelection - 1)
    End Sub

    Private Sub menuMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuMoveDown.Click
        If m_iContextMenuSlideSelection = -1 Then Exit Sub

        ' The last slide cannot move down.
        If m_iContextMenuSlideSelection >= m_Slides.Count - 1 Then Exit Sub

        ChangeSlideOrder(m_iContextMenuSlideSelection, m_iContextMenuSlideSelection + 1)
    End Sub

    Private Sub menuAddFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAddFiles.Click
        Dim result As DialogResult
        Dim s As Slide

        ' The selection is checked against the current list, because slides may have been removed
        ' since the menu opened.
        If m_iContextMenuSlideSelection < 0 OrElse m_iContextMenuSlideSelection > m_Slides.Count - 1 Then Exit Sub

        result = FileImport.ShowDialog()
        If result = DialogResult.Cancel Then
            Exit Sub
        End If

        s = GetSlide(m_iContextMenuSlideSelection)

        ' The import dialog can return several files, and each one is added to the selected slide.
        For Each filename As String In FileImport.FileNames
            s.AddUserFile(filename)
        Next

        CurrentDirty(True)

        RefreshMe()
    End Sub
    Private Sub menuRemoveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRemoveFile.Click
        If m_iContextMenuSlideSelection = -1 OrElse m_iContextMenuSlideSelection > m_Slides.Count - 1 Then Exit Sub
        If m_iContextMenuFileSelection = -1 Then Exit Sub
        CurrentDirty(True)
        RefreshMe()
    End Sub

    Private Sub menuInclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuInclude.Click
        If m_iContextMenuSlideSelection = -1 OrElse m_iContextMenuSlideSelection > m_Slides.Count - 1 Then Exit Sub

        ' Primary slides get the primary icon and are the only ones PrevSlide and NextSlide land
        ' on.
        GetSlide(m_iContextMenuSlideSelection).Primary = True
        CurrentDirty(True)
        RefreshMe()
    End Sub

    Private Sub menuExclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExclude.Click
        If m_iContextMenuSlideSelection = -1 OrElse m_iContextMenuSlideSelection > m_Slides.Count - 1 Then Exit Sub

        GetSlide(m_iContextMenuSlideSelection).Primary = False
        CurrentDirty(True)
        RefreshMe()
    End Sub
#End Region


    ''' <summary>
    ''' Handles all six toolbar buttons in one method. The start folder and default name of both
    ''' dialogs are set before dispatching, and any exception is shown in a message box.
    ''' </summary>
    Private Sub ToolbarButtons_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles PreviewButton.Click, SaveAsButton.Click, SaveButton.Click, PackAndGoButton.Click, OpenButton.Click, NewButton.Click
        Dim clickedItem As ToolStripItem = CType(eventSender, ToolStripItem)

        Try
            OpenPresDialog.InitialDirectory = m_strCurrentFolder
            SavePresDialog.InitialDirectory = m_strCurrentFolder

            If m_strCurrentPresentation Is Nothing Then
                SavePresDialog.FileName = m_strDefaultPresentation
            Else
                SavePresDialog.FileName = m_strCurrentPresentation
            End If

            If eventSender Is NewButton Then
                NewProject()

            ElseIf eventSender Is OpenButton Then
                LoadProject()

            ElseIf eventSender Is SaveButton Then
                ' Without a file name, Save falls back to Save As; otherwise it writes to the
                ' current folder plus the current name.
                If m_strCurrentPresentation Is Nothing Then
                    SaveProjectAs()
                Else
                    SaveProject(m_strCurrentFolder + m_strCurrentPresentation)
                End If

            ElseIf eventSender Is SaveAsButton Then
                SaveProjectAs()

            ElseIf eventSender Is PackAndGoButton Then
                PackAndGo()
            ElseIf eventSender Is PreviewButton Then

                EnablePreviewMode(True)

            End If
        Catch ex As Exception
            MessageBox.Show("Composer encountered the following exception: " + ex.Message)
        End Try

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Index 1 is the thumbnails tab. The view is refreshed when it is shown, because changes
        ' made while it was hidden may not have been drawn.
        If TabControl1.SelectedIndex = 1 Then
            SlideView1.RefreshMe()
        End If
    End Sub

    Private Sub TreeView1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseClick
        Dim oNode As TreeNode

        ' Clicking a node syncs the thumbnail selection. The loop climbs to the top-level
        ' ancestor, so the final SelectedIndex is the index of the slide the node belongs to.
        oNode = TreeView1.GetNodeAt(e.Location)
        If oNode IsNot Nothing Then
            TreeView1.SelectedNode = oNode
            If oNode.Parent Is Nothing Then
                SlideView1.SelectedIndex = oNode.Index
            Else
                Do While oNode.Parent IsNot Nothing
                    SlideView1.SelectedIndex = oNode.Parent.Index
                    oNode = oNode.Parent
                Loop
            End If
        End If
    End Sub

    Private Sub BrowserPanel_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowserPanel.Resize
        ' SlideView1 sits in BrowserPanel only outside the authoring mode, so only then does a
        ' resize of that panel need a redraw.
        If BrowserPanel.Controls.Contains(SlideView1) Then
            SlideView1.RefreshMe()
        End If
    End Sub

    ''' <summary>
    ''' Nothing marks the presentation untitled and keeps m_strCurrentFolder. Otherwise the path is
    ''' split into folder and name. The asterisk is added here because CurrentDirty only changes the
    ''' label on transitions of the flag.
    ''' </summary>
    Private Sub UpdateCurrentPresentation(ByVal strFilename As String)
        If (strFilename Is Nothing) Then
            m_strCurrentPresentation = Nothing
            PresLabel.Text = My.Resources.strUntitled
            PresToolTip.SetToolTip(PresLabel, PresLabel.Text)
        Else
            ParsePath(strFilename, m_strCurrentFolder, m_strCurrentPresentation)
            PresLabel.Text = m_strCurrentPresentation
            PresToolTip.SetToolTip(PresLabel, (m_strCurrentFolder + m_strCurrentPresentation))
        End If

        If (m_bPresChanged) Then
            PresLabel.Text += "*"
        End If
    End Sub

    ''' <summary>
    ''' Going from dirty to clean removes the label's last character, which relies on the asterisk
    ''' being last: "show.xml*" becomes "show.xml". Setting the same state twice leaves the label
    ''' unchanged.
    ''' </summary>
    Private Sub CurrentDirty(ByVal bIsDirty As Boolean)
        Dim bWasDirty As Boolean

        bWasDirty = m_bPresChanged
        m_bPresChanged = bIsDirty

        If (bWasDirty AndAlso Not bIsDirty) Then
            PresLabel.Text = PresLabel.Text.Remove(PresLabel.Text.Length - 1, 1)
        ElseIf (Not bWasDirty AndAlso bIsDirty) Then
            PresLabel.Text += "*"
        End If
    End Sub

    ''' <summary>
    ''' Reads the "Composer" group that WriteSettings writes. CurFolder defaults to the process's
    ''' current directory when the value is missing.
    ''' </summary>
    Public Sub ReadSettings(ByVal reader As ConfigFileReader)
        reader.EnterGroup("Composer")
        m_strCurrentFolder = reader.ReadValue("CurFolder", CurDir())
        reader.ExitGroup()
    End Sub

    Public Sub WriteSettings(ByVal writer As ConfigFileWriter)
        writer.BeginGroup("Composer")
        writer.WriteValue("CurFolder", m_strCurrentFolder)
        writer.EndGroup()
    End Sub

    Private Sub SlideView1_SlideMoved(ByVal Sender As Object, ByVal e As SlideView.SlideMovedEventArgs) Handles SlideView1.SlideMoved

        ' Rebuilds the tree after a drag in SlideView1, so its order follows the shared list
        ' again.
        RefreshMe()

    End Sub


    Private Sub NewSlideButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewSlideButton.Click
        MakeSlide()
    End Sub

    Private Sub UpdateSlideButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateSlideButton.Click
        ' Uses SlideView1's selection rather than the context-menu selection, so the button works
        ' without opening the menu.
        If (SlideView1.SelectedIndex >= 0) AndAlso (SlideView1.SelectedIndex < GetNumSlides()) Then
            UpdateSlide(GetSlide(SlideView1.SelectedIndex))
        End If
    End Sub

    Private Sub RemoveSlideButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSlideButton.Click
        If (SlideView1.SelectedIndex >= 0) AndAlso (SlideView1.SelectedIndex < GetNumSlides()) Then
            DestroySlide(SlideView1.SelectedIndex)
        End If
        ' Both selections are cleared afterwards, so neither view keeps pointing at an index that
        ' may now belong to a different slide.
        SlideView1.SelectedIndex = -1
        TreeView1.SelectedNode = Nothing
    End Sub

    Public Structure Cycle
        Public Name As String
        Public StartFrame As Integer
        Public EndFrame As Integer
    End Structure

#Region "Events"

    ''' <summary>
    ''' The ProgId attributes fix the COM names of these event-argument classes. Each constructor
    ''' only copies its ByRef parameters into public fields, so the caller's variables are never
    ''' changed.
    ''' </summary>
    <ProgId("RequestObjectEventArgs_NET.RequestObjectEventArgs")> Public NotInheritable Class RequestObjectEventArgs 'COM visible
        Inherits EventArgs
        Public PaneIndex As Short
        Public Sub New(ByRef PaneIndex As Short)
            Me.PaneIndex = PaneIndex
        End Sub
    End Class

    <ProgId("SendMessageToContainerEventArgs_NET.SendMessageToContainerEventArgs")> Public NotInheritable Class SendMessageToContainerEventArgs 'COM visible
        Inherits EventArgs
        Public strMessage As String
        Public strData As String
        Public Sub New(ByRef strMessage As String, ByRef strData As String)
            Me.strMessage = strMessage
            Me.strData = strData
        End Sub
    End Class

    <ProgId("ChangePaneDataEventArgs_NET.ChangePaneDataEventArgs")> Public NotInheritable Class ChangePaneDataEventArgs 'COM visible
        Inherits EventArgs
        Public PaneIndex As Short
        Public strDataType As String
        Public strData As String
        Public bNoSlideupdate As Boolean
        Public Sub New(ByRef PaneIndex As Short, ByRef strDataType As String, ByRef strData As String, ByRef bNoSlideupdate As Boolean)
            Me.PaneIndex = PaneIndex
            Me.strDataType = strDataType
            Me.strData = strData
            Me.bNoSlideupdate = bNoSlideupdate
        End Sub
    End Class

    <ProgId("ChangePaneLayoutEventArgs_NET.ChangePaneLayoutEventArgs")> Public NotInheritable Class ChangePaneLayoutEventArgs 'COM visible
        Inherits EventArgs
        Public LayoutIndex As Short
        Public PaneSizeArray As String
        Public Sub New(ByRef LayoutIndex As Short, ByRef PaneSizeArray As String)
            Me.LayoutIndex = LayoutIndex
            Me.PaneSizeArray = PaneSizeArray
        End Sub
    End Class

#End Region

End Class
