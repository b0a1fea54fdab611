Option Compare Text

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports coRTex.GlobalScope

''' <summary>
''' Shows the loaded capture as the first combo entry; opening the drop-down replaces it with the
''' capture files of the current directory, and closing it loads the chosen file.
''' </summary>
Friend Class LoadCaptureHelper
    Inherits MyUserControl

#Region "Global Data"
    Private m_bLoadSetupSetting As Boolean = True ' load the setup data stored with a capture file
#End Region


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        '// next is temporary code, until this object is embedded in wall panel with channel data-list...
        coRTex.Events.CaptureChangedSubscribe(New Events.OnCaptureChangedEventHandler(AddressOf RefreshMe))
        coRTex.Events.RunStateChangedSubscribe(New Events.OnRunStateChangedEventHandler(AddressOf RefreshEnabledFlags))
        coRTex.Events.ProgramModeChangedSubscribe(New Events.OnProgramModeChangedEventHandler(AddressOf RefreshEnabledFlags))
        ' The lambda drops the event's arguments because RefreshMe takes none.
        coRTex.Events.CollectionSourceChangedSubscribe(New Events.OnCollectionSourceChangedEventHandler(Sub() RefreshMe()))

        ' Replaces the designer's literal label with the resource string.
        DirHistoryList1.Label = My.Resources.strCurrentDirectory
    End Sub


    ''' <summary>
    ''' The argument is ignored; the state comes from the globals, so the same handler serves both
    ''' events.
    ''' </summary>
    Private Sub RefreshEnabledFlags(ByVal iDummy As Integer)
        ' The combo is locked only while live mode is running; in any other mode it stays enabled.
        If g_ProgramMode = LIVEMODE And g_iRunningState <> STATE_STOPPED Then
            CurDirCaptures.Enabled = False
        Else
            CurDirCaptures.Enabled = True
        End If
    End Sub

    Public Sub RefreshMe()
        Dim s As StringBuilder
        Dim l As CaptureManifest

        '// get the info on the current capture

        '// if in LIVE mode, current capture is RAW st VC and maybe CAP
        '//  with maybe status events

        '// if in POST mode, current capture is VC and maybe MANIIFEST/BASE
        '//  and maybe status events

        CurDirCaptures.Items.Clear()
        If (g_ProgramMode = LIVEMODE) Then
            ' Sources other than SOURCE_NONE, SOURCE_RAWFILES and SOURCE_E1 add nothing here and end up with the blank fallback
            ' entry.
            Select Case g_iCollectionSource
                Case SOURCE_NONE
                    CurDirCaptures.Items.Add("[" & My.Resources.strNoCaptureLoadedForRetracking & "]")

                Case SOURCE_E1
                    CurDirCaptures.Items.Add("")

                Case SOURCE_RAWFILES

                    l = New CaptureManifest
                    l.ReadFromDLLLive()

                    s = New StringBuilder(256)

                    ' A manifest name is shown only when a VC name also exists; a manifest without
                    ' a VC adds nothing.
                    If StrLen(l.ManifestFileName) > 0 Then
                        If StrLen(l.VCFileName) > 0 Then
                            s.Append(l.ManifestFileName)

                            Filename_MakeRelative(s)

                            CurDirCaptures.Items.Add(s.ToString)
                        End If
                        '// should also look for a CAP file if no VC
                        '// dont bother for the new CAP format, CAP loading is fast episodic reading
                    ElseIf StrLen(l.VCFileName) > 0 Then
                        s.Append(l.VCFileName)

                        Filename_MakeRelative(s)

                        CurDirCaptures.Items.Add(s.ToString)
                    Else
                        CurDirCaptures.Items.Add("")
                    End If
            End Select

        Else
            l = New CaptureManifest

            l.ReadFromDLLPost()

            If StrLen(l.ManifestFileName) = 0 Then
                CurDirCaptures.Items.Add("[" & My.Resources.strNoCaptureLoaded & "]")
            Else
                s = New StringBuilder(256)
                s.Append(l.ManifestFileName)
                Filename_MakeRelative(s)

                CurDirCaptures.Items.Add(s.ToString)
            End If
        End If

        '// if nothing else, one blank entry
        If CurDirCaptures.Items.Count = 0 Then CurDirCaptures.Items.Add("")

        ' Index 0 always exists because an empty list gets a blank entry just above.
        CurDirCaptures.SelectedIndex = 0
    End Sub

    Public Property LoadSetupSetting() As Boolean
        Get
            LoadSetupSetting = m_bLoadSetupSetting
        End Get
        Set(ByVal Value As Boolean)
            m_bLoadSetupSetting = Value
        End Set
    End Property

    Private Sub CurDirCaptures_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles CurDirCaptures.DropDownClosed
        Dim s As String

        Dim iret As DialogResult

        Try
            ' The drop-down cleared the list, so with no pick the current-capture entry must be
            ' rebuilt.
            If CurDirCaptures.SelectedItem Is Nothing Then
                RefreshMe()
                Exit Sub
            End If

            s = CurDirCaptures.SelectedItem.ToString

            '// if an existing selection, process it
            If s <> "" Then
                '// if live capture, check for RAW or VC and load it
                ' this will leave the overlay state alone
                If g_ProgramMode = LIVEMODE Then
                    ' Live mode aborts on any result other than OK.
                    iret = MarkerSetTools.QuerySaveLiveModeMarkerSets(True)

                    If iret <> Windows.Forms.DialogResult.OK Then
                        '// reset the current display
                        RefreshMe()
                        Exit Sub
                    End If

                    LoadCaptureLive(s)

                    '// if a post capture (VC and maybe CAP), load it
                Else
                    iret = MainForm.QuerySaveCurrentCapture()
                    ' Only Cancel stops the load; any other answer goes on to load the file.
                    Select Case iret
                        Case DialogResult.Cancel
                            '// reset the current display
                            RefreshMe()

                            Exit Sub
                    End Select

                    '// need the post load to handle all the types of input plus a Base file
                    MainForm.LoadCapture(s, m_bLoadSetupSetting, False, False)

                End If
            End If
        Catch exec As System.Exception
            ' Errors are shown and swallowed, so the event never propagates an exception.
            MsgBox("CurDirCaptures_DropDownClosed exception " & exec.ToString, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Public Sub LoadCaptureLive(ByVal Filename As String)

        Dim fi As FileInfo

        fi = Nothing
        ' The constructor throws on a malformed path; that case falls through to the message
        ' below.
        Try
            '// check for existence of the file
            fi = New FileInfo(Filename)
        Catch x As System.Exception
            fi = Nothing
        End Try

        If fi Is Nothing Then
            MsgBox("Selected file " & Filename & " is not valid", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        ' Option Compare Text makes these string comparisons case-insensitive, so ".VC1" and
        ' ".CAP" match too.
        If fi.Extension = ".vc1" Then
            '// VC files need no extra processing
            Orion_ClearCaptureFilename(CAP_LIVE)
            ' Only the bare name is passed, unlike the .cap branch, which passes the full path.
            MainForm.UseTheseRawVideoFiles(fi.Name)
            '// if a psx file, will need some conversion in live mode, i think
        ElseIf fi.Extension = ".cap" Then
            MainForm.LoadCaptureLive(fi.FullName, m_bLoadSetupSetting, False)
        Else
            MsgBox("Selected file " & Filename & " is not a VC or cap file", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Side effect: clears the combo. On an exception the partly built, unsorted list is returned.
    ''' </summary>
    Private Function BuildSortedArray() As ArrayList
        'Inputs - none
        'outputs - a sorted list of the .cap files (and in live mode also the .vc1 files) in the current directory

        Dim SortedArray As ArrayList

        SortedArray = New ArrayList

        Try

            ' This drops the current-capture entry, so the open drop-down lists only directory
            ' files.
            CurDirCaptures.Items.Clear()

            Dim currDirectory As String = FileSystem.CurDir()
            Dim di As DirectoryInfo = New DirectoryInfo(currDirectory)
            Dim afi As FileInfo() = di.GetFiles()
            Dim fi As FileInfo
            For Each fi In afi
                If fi.Extension = ".cap" Then
                    SortedArray.Add(fi.Name.ToString)
                End If
            Next

            ' .vc1 files are offered only in live mode; post mode lists .cap files alone.
            If (g_ProgramMode = LIVEMODE) Then
                Dim afi2 As FileInfo() = di.GetFiles()
                Dim fi2 As FileInfo
                For Each fi2 In afi2
                    If fi2.Extension = ".vc1" Then
                        SortedArray.Add(fi2.Name)
                    End If
                Next
            End If

            ' .cap and .vc1 names are sorted together, not grouped by type.
            SortedArray.Sort(New FileSortComparer())
        Catch exec As System.Exception
            MessageBox.Show("exception thrown in File Selection combo = " & exec.ToString)
        End Try

        Return SortedArray
    End Function

    Private Sub CurDirCaptures_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CurDirCaptures.DropDown
        'Inputs - none
        'outputs - none
        'Purpose: to build array of capture files in current directory
        '         and put them in the drop down list on the live top bar


        Dim LiveTopBarComboItem As String
        Dim SortedArray As ArrayList

        Try
            '// this is essentially verifying the contents of the combo box

            SortedArray = BuildSortedArray()
            ' Entries are bare file names, so loading them depends on the current directory
            ' staying unchanged.
            For Each LiveTopBarComboItem In SortedArray
                CurDirCaptures.Items.Add(LiveTopBarComboItem)
            Next
        Catch exec As System.Exception
            MessageBox.Show("exception thrown in File Selection combo = " & exec.ToString)
        End Try
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Actions.Action_PopupQuickFiles()
    End Sub

    Private Sub LoadCaptureHelper_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Overrides the designer's ShowButtons = True once the control loads.
        DirHistoryList1.ShowButtons = False
    End Sub

    Private Sub CurDirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurDirToolStripMenuItem.Click
        MainForm.ExploreDir(FileSystem.CurDir())
    End Sub

    Private Sub ExeDirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExeDirToolStripMenuItem.Click
        MainForm.ExploreDir(My.Application.Info.DirectoryPath)
    End Sub

    Private Sub MacDirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MacDirToolStripMenuItem.Click
        ' Returns Nothing when MAC_DIR is not set.
        MainForm.ExploreDir(Environment.GetEnvironmentVariable("MAC_DIR"))
    End Sub

    Private Sub UserFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserFilesToolStripMenuItem.Click
        MainForm.ExploreDir(g_UserFilesDir)
    End Sub

    Private Sub SamplesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SamplesToolStripMenuItem.Click
        MainForm.ExploreDir(g_SamplesDir)
    End Sub

    Private Sub TutorialsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MainForm.ExploreDir(g_TutorialsDir)
    End Sub

    Public Sub ShowCaptureLoader(bShowIt As Boolean)
        SplitContainer1.Panel2Collapsed = Not bShowIt
    End Sub

    Public Sub ShowDirectoryHistory(bShowIt As Boolean)
        SplitContainer1.Panel1Collapsed = Not bShowIt
    End Sub

    Public Sub ShowQuickFiles(bShowIt As Boolean)
        btnBrowse.Visible = bShowIt
    End Sub

    Private Sub BtnExplorer_Click(sender As Object, e As EventArgs) Handles BtnExplorer.Click
        ' A single click opens the folder menu at the button's top-left corner; a double click
        ' opens the current directory directly.
        ContextMenuStrip1.Show(BtnExplorer, New Point(0, 0))
    End Sub

    Private Sub BtnExplorer_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles BtnExplorer.MouseDoubleClick
        MainForm.ExploreDir(FileSystem.CurDir())
    End Sub

    Private Sub btnExtraCaptures_Click(sender As Object, e As EventArgs) Handles btnExtraCaptures.Click
        AdditionalCapturesDialog.LoadOrPop(Nothing)
    End Sub
End Class
