' Shows the startup splash window with four ways to launch: basic startup, resume the live
' session, resume editing the last capture, or start a new live session. It remembers those
' choices between runs in a SessionInfo.txt key=value file under the user files folder. The
' constructor centres the form and calls SessionInfo_Read, which parses the file into shared
' fields and enables, labels or preselects the radio buttons; CleanupDefaults then hides whatever
' was not recorded. The radio handlers store the selection in m_StartupOption, and the shared
' SessionInfo_Store* methods refresh the shared fields and call SessionInfo_Write to rewrite the
' file. Status and message-box helpers marshal work onto the form's thread through Invoke, and
' Option Compare Text makes the = string comparisons here case-insensitive, so file keys match
' regardless of case.
Option Compare Text
Friend NotInheritable Class SplashScreen


    ''' <summary>
    ''' These five fields carry MsgBox's arguments and result across the Invoke call, because
    ''' DoMsgBox runs on the form's thread and takes no parameters.
    ''' </summary>
    Dim m_mbText As String
    Dim m_mbTitle As String
    Dim m_mbButtons As System.Windows.Forms.MessageBoxButtons
    Dim m_mbIcon As System.Windows.Forms.MessageBoxIcon
    Dim m_mbReturn As System.Windows.Forms.DialogResult
    ''' <summary>
    ''' Status texts are shared so the static setters can store them before marshalling the label
    ''' update to the form.
    ''' </summary>
    Private Shared m_Status As String = ""
    Private Shared m_SubStatus As String = ""
    ''' <summary>
    ''' m_LastStartupOption is the option read from the file, while m_StartupOption is the one
    ''' picked now by the radio handlers and written back on save.
    ''' </summary>
    Public Shared m_LastStartupOption As String = ""
    Public Shared m_StartupOption As String = ""
    Public Shared m_LastDirectory As String = ""
    Public Shared m_LastMode As Integer = LIVEMODE
    Public Shared m_bIsConnected As Boolean = False
    Public Shared m_LiveModeDirectory As String = ""
    ''' <summary>
    ''' Holds m_nLiveSessionMarkerSets valid entries; it stays Nothing until a marker set is read or
    ''' stored, so always loop on the count rather than on the array's bounds.
    ''' </summary>
    Public Shared m_LiveSessionMarkerSets() As String
    Public Shared m_nLiveSessionMarkerSets As Integer = 0
    ''' <summary>
    ''' When m_bLiveApp is True, the live section is saved and shown as an application name instead
    ''' of marker sets; m_bPostApp does the same for the post-process section.
    ''' </summary>
    Public Shared m_bLiveApp As Boolean = False
    Public Shared m_LiveAppName As String = ""

    Public Shared m_LastLoadedCapture As String = ""
    Public Shared m_bPostApp As Boolean = False
    Public Shared m_PostAppName As String = ""
    Public Shared m_NewSessionMarkerSets() As String
    Public Shared m_nNewSessionMarkerSets As Integer = 0

    Public Sub New()


        InitializeComponent()

        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        ' Centres on the primary screen's working area with integer division, for example a
        ' 1920-wide area and a 600-wide form give x = (1920 - 600) \ 2 = 660.
        Me.Location = New System.Drawing.Point((System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2, (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2)
        ' The file is read after InitializeComponent, because parsing sets radio buttons and
        ' labels that must already exist.
        SessionInfo_Read()
    End Sub
    Private Delegate Sub UpdateStatusLabelDel()
    ''' <summary>
    ''' Runs on the form's thread only, reached through Invoke from the shared setters.
    ''' </summary>
    Private Sub UpdateStatusLabel()

        ' With no sub-status, the main line sits 14 pixels above the sub-status label; with one,
        ' it moves to 20 pixels so the two lines do not crowd.
        If m_SubStatus = "" Then
            Me.Status.Top = Me.SubStatus.Top - 14
        Else
            Me.Status.Top = Me.SubStatus.Top - 20
        End If

        Me.Status.Text = m_Status
        Me.SubStatus.Text = m_SubStatus

    End Sub

    Public Shared Sub SetLoadStatus(ByVal status As String)
        m_Status = status
        ' A new main status always clears any previous sub-status.
        m_SubStatus = ""
        ' Invoke blocks until the label update has run on the splash form's thread, so this may be
        ' called from the loading thread, but only while the splash form exists with a window
        ' handle.
        My.Application.SplashScreen.Invoke(New UpdateStatusLabelDel(AddressOf My.Forms.SplashScreen.UpdateStatusLabel))
    End Sub
    Public Shared Sub SetLoadSubStatus(ByVal status As String)
        m_SubStatus = status
        My.Application.SplashScreen.Invoke(New UpdateStatusLabelDel(AddressOf My.Forms.SplashScreen.UpdateStatusLabel))
    End Sub

    ''' <summary>
    ''' Mirrors the Visual Basic MsgBox signature while showing the box on the splash form's thread,
    ''' owned by the splash window.
    ''' </summary>
    Public Function MsgBox(ByVal [Prompt] As Object, Optional ByVal Options As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = Nothing) As MsgBoxResult

        m_mbText = CType([Prompt], String)
        m_mbTitle = CType(Title, String)
        ' MsgBoxStyle packs buttons in the low four bits and the icon in the next four, for
        ' example YesNo + Exclamation = 4 + 48 = 52 gives buttons 52 And &HF = 4 (YesNo) and icon
        ' 52 And &HF0 = 48 (Exclamation).
        m_mbButtons = CType((Options And &HF), MessageBoxButtons)
        m_mbIcon = CType((Options And &HF0), MessageBoxIcon)
        Me.Invoke(New MethodInvoker(AddressOf DoMsgBox))
        ' Invoke is synchronous, so m_mbReturn is already set here; DialogResult and MsgBoxResult
        ' share numeric values, so the cast keeps the answer.
        Return CType(m_mbReturn, MsgBoxResult)

    End Function
    Private Sub DoMsgBox()
        m_mbReturn = System.Windows.Forms.MessageBox.Show(Me, m_mbText, m_mbTitle, m_mbButtons, m_mbIcon)
    End Sub

    Private Sub SplashScreen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Done on Load, when the window handle exists, so the native library receives this form's
        ' handle.
        EVaRT_dll_Declarations.Popups_SetParentWindow(Handle)
    End Sub

    Public Shared Sub RefreshMe()
    End Sub
    Private Sub _RefreshMe()

        ' Any startup mode other than the two named leaves the mode text empty.
        Dim sModeText As String = ""
        If MainForm.m_StartupProgramMode = LIVEMODE Then
            sModeText = "Live Mode"
        ElseIf MainForm.m_StartupProgramMode = POSTPROCESSMODE Then
            sModeText = "Post Process"
        End If

        Me.RB_BasicStartup.Text = "Basic Startup: " & sModeText & " in " & CurDir()
    End Sub


    ''' <summary>
    ''' Called after parsing, so every section whose key was absent or empty in the file ends up
    ''' hidden or disabled; when no file exists, all three fields are still empty and all three
    ''' sections are hidden.
    ''' </summary>
    Public Sub CleanupDefaults()

        If SplashScreen.m_LastDirectory = "" Then
            Label_LastMode.Visible = False
            Label_LastDirectory.Visible = False
        End If

        If SplashScreen.m_LiveModeDirectory = "" Then
            RB_ResumeLiveSession.Enabled = False
            Label_LiveAppOrNMarkerSets.Visible = False
            Label_LiveDirectory.Visible = False
        End If

        If SplashScreen.m_LastLoadedCapture = "" Then
            RB_ResumeEditingCapture.Enabled = False
            Label_PostDirectory.Visible = False
            Label_PostAppOrCaptureName.Visible = False
        End If
    End Sub

    Public Shared Sub SetUserFilesDir()
        Dim bUseAllUsersDir As Boolean = True

        If bUseAllUsersDir Then
            ' As the flag is set, user files sit under the machine-wide common application data
            ' folder; the alternative resolves a UserFiles folder one level above the application
            ' directory.
            g_UserFilesDir = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\FenvoLin\Cortex9\UserFiles"
        Else
            g_UserFilesDir = New System.IO.DirectoryInfo(My.Application.Info.DirectoryPath + "\..\UserFiles").FullName
        End If
    End Sub
    ''' <summary>
    ''' Each line is split at its first "=", so values may themselves contain "=", and lines without
    ''' one, such as the "#" lines the writer emits, are skipped. Several keys depend on keys read
    ''' earlier, and SessionInfo_Write emits them in the needed order: LastDirectory before
    ''' LastMode, and LastStartupOption before the live and post sections that may move the checked
    ''' option.
    ''' </summary>
    Private Sub SessionInfo_Read()
        Dim sr As System.IO.StreamReader
        Dim fi As System.IO.FileInfo = Nothing

        ' g_UserFilesDir must be set before the path is built; SessionInfo_Write relies on this
        ' call having happened first.
        SetUserFilesDir()
        Dim SessionInfoFile As String = g_UserFilesDir + "\System\SessionInfo.txt"

        If Not System.IO.File.Exists(SessionInfoFile) Then
            CleanupDefaults()

            ' With no saved session, only the new-live-session option is preselected and basic
            ' startup is turned off as well.
            RB_BasicStartup.Enabled = False
            RB_StartNewLiveSession.Checked = True
        Else

            fi = New System.IO.FileInfo(SessionInfoFile)
            sr = fi.OpenText()

            While Not sr.EndOfStream
                Dim sLine As String
                sLine = sr.ReadLine()

                ' The try covers one line only: a bad line, such as LastMode=abc failing CInt,
                ' falls back to the new-live-session option and parsing continues with the next
                ' line.
                Try
                    Dim sDataName As String
                    Dim sDataValue As String
                    Dim npos As Integer = sLine.IndexOf("=")
                    If npos <> -1 Then
                        sDataName = sLine.Substring(0, npos)

                        sDataValue = sLine.Substring(npos + 1)

                        If sDataName = "LastStartupOption" Then

                            SplashScreen.m_LastStartupOption = sDataValue
                            If sDataValue = "BasicStartup" Then
                                RB_BasicStartup.Checked = True
                            ElseIf sDataValue = "ResumeLiveSession" Then
                                RB_ResumeLiveSession.Checked = True
                            ElseIf sDataValue = "ResumeEditingCapture" Then
                                RB_ResumeEditingCapture.Checked = True
                            ElseIf sDataValue = "StartNewLiveSession" Then
                                RB_BasicStartup.Checked = True
                            Else
                                RB_StartNewLiveSession.Checked = True
                            End If
                        ElseIf sDataName = "LastDirectory" Then
                            ' A saved directory that no longer exists disables every option except
                            ' starting a new live session.
                            If Not IO.Directory.Exists(sDataValue) Then
                                SetAllRadioButtonsEnabled(False)
                                RB_StartNewLiveSession.Enabled = True
                                RB_StartNewLiveSession.Checked = True
                                Label_LastDirectory.Visible = False
                            Else
                                Label_LastDirectory.Visible = True
                                SplashScreen.m_LastDirectory = sDataValue
                                Label_LastDirectory.Text = "in " + sDataValue
                            End If
                        ElseIf sDataName = "LastMode" Then
                            SplashScreen.m_LastMode = CInt(sDataValue)
                            ' Uses the directory read from the earlier LastDirectory line; if that
                            ' line was absent, the field is empty, Exists returns False and the
                            ' mode label is hidden.
                            If Not IO.Directory.Exists(m_LastDirectory) Then
                                Label_LastMode.Visible = False
                            ElseIf m_LastMode = POSTPROCESSMODE Then
                                Label_LastMode.Text = "Post Process"
                            ElseIf SplashScreen.m_LastMode = LIVEMODE Then
                                Label_LastMode.Text = "Live Mode"
                            Else
                                Label_LastMode.Visible = False
                            End If


                        ElseIf sDataName = "LiveAppName" Then
                            SplashScreen.m_bLiveApp = True
                            SplashScreen.m_LiveAppName = sDataValue


                        ElseIf sDataName = "LiveModeDirectory" Then
                            ' An empty value disables the option here, and a non-empty one is
                            ' stored so CleanupDefaults keeps the labels visible.
                            If sDataValue = "" Then
                                RB_ResumeLiveSession.Enabled = False
                                Label_LiveAppOrNMarkerSets.Visible = False
                                Label_LiveDirectory.Visible = False
                            Else
                                SplashScreen.m_LiveModeDirectory = sDataValue

                                Dim di As New System.IO.DirectoryInfo(m_LiveModeDirectory)


                                Label_LiveDirectory.Text = "in " + sDataValue
                                ' A recorded but missing directory stays visible in red with "
                                ' (Missing)" appended, and the option is disabled; if it was
                                ' preselected, selection moves to a new live session.
                                If Not di.Exists Then
                                    Label_LiveAppOrNMarkerSets.ForeColor = Color.Red
                                    Label_LiveDirectory.ForeColor = Color.Red
                                    RB_ResumeLiveSession.Text += " (Missing)"
                                    RB_ResumeLiveSession.Enabled = False
                                    If RB_ResumeLiveSession.Checked = True Then
                                        RB_StartNewLiveSession.Checked = True
                                    End If
                                End If
                            End If
                        ElseIf sDataName = "MarkerSet" Or sDataName = "LiveSessionMarkerSet" Then
                            ' Both key spellings feed the same list, which grows by one slot per
                            ' line; three marker set lines give indices 0 to 2 and a count of 3.
                            ReDim Preserve m_LiveSessionMarkerSets(m_nLiveSessionMarkerSets)
                            m_LiveSessionMarkerSets(m_nLiveSessionMarkerSets) = sDataValue
                            m_nLiveSessionMarkerSets = m_nLiveSessionMarkerSets + 1

                        ElseIf sDataName = "PostAppName" Then
                            SplashScreen.m_bPostApp = True
                            SplashScreen.m_PostAppName = sDataValue

                        ElseIf sDataName = "LastLoadedCapture" Then
                            If sDataValue = "" Then
                                RB_ResumeEditingCapture.Enabled = False
                                Label_PostDirectory.Visible = False
                                Label_PostAppOrCaptureName.Visible = False
                            Else
                                SplashScreen.m_LastLoadedCapture = sDataValue

                                ' FileInfo only splits the path here, for example D:\Caps\run1.cap
                                ' gives the name run1.cap and the text "in D:\Caps"; the file need
                                ' not exist.
                                Dim di As New System.IO.FileInfo(SplashScreen.m_LastLoadedCapture)


                                Label_PostAppOrCaptureName.Text = di.Name
                                Label_PostDirectory.Text = "in " + di.Directory.ToString

                                If Not di.Exists Then
                                    Label_PostDirectory.ForeColor = Color.Red
                                    Label_PostAppOrCaptureName.ForeColor = Color.Red
                                    RB_ResumeEditingCapture.Text += " (Missing)"
                                    RB_ResumeEditingCapture.Enabled = False
                                    If RB_ResumeEditingCapture.Checked = True Then
                                        RB_StartNewLiveSession.Checked = True
                                    End If
                                End If
                            End If
                        ElseIf sDataName = "NewSessionMarkerSet" Then
                            ' Grows one slot per line, just like the live marker set list.
                            ReDim Preserve m_NewSessionMarkerSets(m_nNewSessionMarkerSets)
                            m_NewSessionMarkerSets(m_nNewSessionMarkerSets) = sDataValue
                            m_nNewSessionMarkerSets = m_nNewSessionMarkerSets + 1
                        End If
                    End If
                Catch ex As Exception
                    RB_StartNewLiveSession.Checked = True
                End Try


            End While

            sr.Close()

            CleanupDefaults()


            ' An application name takes precedence over marker sets; otherwise the count picks the
            ' text, for example 0 gives "(No MarkerSets were loaded)", 1 gives "One MarkerSet" and
            ' 3 gives "3 MarkerSets".
            If SplashScreen.m_bLiveApp Then
                Label_LiveAppOrNMarkerSets.Text = "Start " + SplashScreen.m_LiveAppName + " application"
            ElseIf SplashScreen.m_nLiveSessionMarkerSets = 0 Then
                Label_LiveAppOrNMarkerSets.Text = "(No MarkerSets were loaded)"
            ElseIf SplashScreen.m_nLiveSessionMarkerSets = 1 Then
                Label_LiveAppOrNMarkerSets.Text = "One MarkerSet"
            Else
                Label_LiveAppOrNMarkerSets.Text = CStr(m_nLiveSessionMarkerSets) + " MarkerSets"
            End If

            If SplashScreen.m_bPostApp Then
                ' The post application name replaces the capture file name set during parsing.
                Label_PostAppOrCaptureName.Text = "Start " + SplashScreen.m_PostAppName + " application"
            End If
        End If

    End Sub


    ''' <summary>
    ''' Rewrites the whole file on each call, and CreateText throws if the System folder does not
    ''' exist. Callers in this class catch failures and reset only the section they had just stored.
    ''' </summary>
    Public Shared Sub SessionInfo_Write()

        Dim sw As System.IO.StreamWriter
        Dim fi As System.IO.FileInfo = Nothing

        Dim SessionInfoFile As String = g_UserFilesDir + "\System\SessionInfo.txt"
        fi = New System.IO.FileInfo(SessionInfoFile)
        sw = fi.CreateText()

        Dim iMarkerSet As Integer
        ' Starting a new session does not overwrite the remembered option, so the next launch
        ' still preselects the earlier choice.
        If m_StartupOption = "StartNewLiveSession" Then
            m_StartupOption = m_LastStartupOption
        End If

        sw.WriteLine("#SessionInfoFile")
        sw.WriteLine("#")
        sw.WriteLine("LastStartupOption=" & m_StartupOption)
        sw.WriteLine("#")
        sw.WriteLine("#BasicStartup Option")
        ' Records the current directory and program mode at save time, not values read at startup.
        sw.WriteLine("LastDirectory=" + CurDir())
        sw.WriteLine("LastMode=" + CStr(g_ProgramMode))
        sw.WriteLine("#")
        sw.WriteLine("#LiveMode Option")
        sw.WriteLine("LiveModeDirectory=" + SplashScreen.m_LiveModeDirectory)

        ' Each section stores either an application name or its data, never both, so the reader's
        ' flags and lists stay consistent.
        If m_bLiveApp Then
            sw.WriteLine("LiveAppName=" + m_LiveAppName)
        Else
            For iMarkerSet = 0 To m_nLiveSessionMarkerSets - 1

                sw.WriteLine("LiveSessionMarkerSet=" & m_LiveSessionMarkerSets(iMarkerSet))
            Next

        End If


        sw.WriteLine("#")
        sw.WriteLine("#PostProcess Option")
        If m_bPostApp Then
            sw.WriteLine("PostAppName=" + m_PostAppName)
        Else
            sw.WriteLine("LastLoadedCapture=" + m_LastLoadedCapture)
        End If


        sw.WriteLine("#")
        sw.WriteLine("#NewSession Option")
        For iMarkerSet = 0 To m_nNewSessionMarkerSets - 1

            sw.WriteLine("NewSessionMarkerSet=" & m_NewSessionMarkerSets(iMarkerSet))
        Next

        sw.Close()
    End Sub

    Public Shared Sub SessionInfo_StoreLiveInfo()

        Try
            m_bLiveApp = False
            ' Rebuilds the live record from the native library's current live marker sets; a count
            ' of 0 makes the ReDim below produce an empty array.
            m_nLiveSessionMarkerSets = EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CAP_LIVE)

            ReDim m_LiveSessionMarkerSets(m_nLiveSessionMarkerSets - 1)

            Dim I As Integer
            ' One buffer of MAX_PATH capacity is reused for every file name the library returns.
            Dim out As New System.Text.StringBuilder(MAX_PATH)
            For I = 0 To m_nLiveSessionMarkerSets - 1
                EVaRT_dll_Declarations.Orion_GetMarkerSetFileName(CAP_LIVE, I, out)
                m_LiveSessionMarkerSets(I) = out.ToString
            Next
            ' The current directory becomes the live session directory shown and checked on the
            ' next launch.
            m_LiveModeDirectory = CurDir()

            SessionInfo_Write()
        Catch ex As Exception
            m_nLiveSessionMarkerSets = 0
            m_LiveModeDirectory = ""
        End Try
    End Sub

    ''' <summary>
    ''' Only updates the shared fields; the name reaches the file on the next SessionInfo_Write
    ''' call, and modes other than the two named change nothing.
    ''' </summary>
    Public Shared Sub SessionInfo_StoreAppInfo(ByVal Mode As Integer, ByRef AppName As String)
        If Mode = POSTPROCESSMODE Then
            m_bPostApp = True
            m_PostAppName = AppName

        ElseIf Mode = LIVEMODE Then
            m_bLiveApp = True
            m_LiveAppName = AppName

        End If
    End Sub
    Public Shared Sub SessionInfo_StorePostInfo()

        Try
            ' Clearing the flag makes the writer save the capture path instead of an application
            ' name.
            m_bPostApp = False

            Dim out As New System.Text.StringBuilder(MAX_PATH)
            EVaRT_dll_Declarations.Orion_GetCaptureFilename(CAP_POST, out)
            m_LastLoadedCapture = out.ToString


            SessionInfo_Write()
        Catch ex As Exception
            m_LastLoadedCapture = ""
        End Try
    End Sub

    ''' <summary>
    ''' Saves the marker sets currently selected for a new session; an empty selection gives a count
    ''' of 0 and an empty array.
    ''' </summary>
    Public Shared Sub SessionInfo_StoreNewSessionInfo(ByVal List As System.Windows.Forms.ListBox.SelectedObjectCollection)

        Try
            m_nNewSessionMarkerSets = List.Count

            ReDim m_NewSessionMarkerSets(m_nNewSessionMarkerSets - 1)

            Dim I As Integer
            I = 0
            For Each mf As Object In List
                ' Each selected item is stored as its ToString text.
                m_NewSessionMarkerSets(I) = mf.ToString()
                I += 1
            Next

            SessionInfo_Write()
        Catch ex As Exception
            ' On failure the list is treated as empty, though the array may still hold earlier
            ' entries.
            m_nNewSessionMarkerSets = 0
        End Try
    End Sub


    Private Sub SetAllRadioButtonsEnabled(ByVal bStatus As Boolean)
        RB_BasicStartup.Enabled = bStatus
        RB_ResumeLiveSession.Enabled = bStatus
        RB_ResumeEditingCapture.Enabled = bStatus
        RB_StartNewLiveSession.Enabled = bStatus
    End Sub
    ''' <summary>
    ''' Each radio handler runs for both the checked and the unchecked button, so the chosen option
    ''' grows to 15.75 point while the previous one returns to 14.25; only the checked side updates
    ''' m_StartupOption.
    ''' </summary>
    Private Sub RB_ResumeEditingCapture_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_ResumeEditingCapture.CheckedChanged
        If RB_ResumeEditingCapture.Checked Then
            m_StartupOption = "ResumeEditingCapture"
            RB_ResumeEditingCapture.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Else
            RB_ResumeEditingCapture.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        End If

    End Sub

    Private Sub RB_ResumeLiveSession_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_ResumeLiveSession.CheckedChanged
        If RB_ResumeLiveSession.Checked Then
            m_StartupOption = "ResumeLiveSession"
            RB_ResumeLiveSession.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Else
            RB_ResumeLiveSession.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub

    Private Sub RB_BasicStartup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_BasicStartup.CheckedChanged
        If RB_BasicStartup.Checked Then
            m_StartupOption = "BasicStartup"
            RB_BasicStartup.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Else
            RB_BasicStartup.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub


    ''' <summary>
    ''' Shortens a directory label that runs past its parent's right edge by replacing one folder
    ''' level after the drive or after "in " with "...\". For example, "in C:\Data\Sessions\Day1"
    ''' becomes "in C:\...\Sessions\Day1", and if that resize fires the handler again, "in
    ''' C:\...\Day1".
    ''' </summary>
    Private Sub Directory_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Label_LastDirectory.SizeChanged, Label_LiveDirectory.SizeChanged, Label_PostDirectory.SizeChanged
        Dim lbl As Label = TryCast(sender, Label)
        If lbl Is Nothing Then Return

        Dim textPrev As String = lbl.Text
        Try
            If lbl.Right > lbl.Parent.Width Then
                Dim newText As String = lbl.Text
                Dim offset As Integer = 2

                Dim slashIndex As Integer = newText.IndexOf(":\")
                If slashIndex = -1 Then
                    slashIndex = newText.IndexOf("in ")
                    offset = 3
                End If
                ' Text with neither marker is left as it is.
                If slashIndex = -1 Then Exit Sub

                'get directory tree 1 levels down
                slashIndex += offset
                Dim nextSlashIndex As Integer
                ' An existing "...\" is skipped by starting the search five characters later, so
                ' each pass removes one more folder instead of re-shortening the ellipsis.
                If newText.Substring(slashIndex).StartsWith("...\") Then
                    nextSlashIndex = newText.IndexOf("\"c, slashIndex + 5)
                Else
                    nextSlashIndex = newText.IndexOf("\"c, slashIndex)
                End If
                ' With no further backslash there is nothing left to remove, and the text is set
                ' back unchanged.
                If nextSlashIndex <> -1 Then
                    newText = newText.Substring(0, slashIndex) + "...\" + newText.Substring(nextSlashIndex + 1)
                End If

                lbl.Text = newText
            End If
        Catch ex As Exception
            ' Any exception, for example a label without a parent, restores the text the label had
            ' on entry.
            lbl.Text = textPrev
        End Try

    End Sub

    Private Sub RB_StartNewLiveSession_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_StartNewLiveSession.CheckedChanged
        If RB_StartNewLiveSession.Checked Then
            m_StartupOption = "StartNewLiveSession"
            RB_StartNewLiveSession.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Else
            RB_StartNewLiveSession.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub

End Class
