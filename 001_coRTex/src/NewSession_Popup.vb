Option Compare Text
''' <summary>
''' Dialog that creates a date-named session folder, copies the selected .mars and .prop files into
''' it and switches the program to mode 1.
''' </summary>
Friend Class NewSession_Popup

    Private m_SystemObjectsDir As IO.DirectoryInfo  'The directory infos.  
    Private m_CurDirInfo As IO.DirectoryInfo
    Private m_ParentDirInfo As IO.DirectoryInfo
    Private m_SelectedSystemMarkerSets() As String  'The list of selected markersets
    Private m_nSelectedSystemMarkerSets As Integer = 0
    Private m_NewDirInfo As IO.DirectoryInfo  'The info object for the new directory

    Public Sub New()
        InitializeComponent()
        ' Closed rather than hidden when shown as a dialog: under Mono only a close gives back
        ' the forms a dialog disabled, and a dialog's close there comes as a user's close.
        HandleClosing = False
    End Sub


    ''' <summary>
    ''' Rebuilt on every show so the date, the parent folder and the selection are current.
    ''' </summary>
    Private Sub NewSession_Popup_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Mono's modal show disables every open form, this one too when it was shown before.
            Enabled = True
            'Render the form.
            RefreshMe()
        End If
    End Sub

    Private Sub ConfirmSystemObjectsDir()
        Try
            ' A failure is only reported; the file listing that follows then fails and shows its
            ' own message.
            If (Not m_SystemObjectsDir.Exists) Then m_SystemObjectsDir.Create()
        Catch ex As Exception
            MsgBox("System Objects Directory does not exist, and could not be created")
        End Try

    End Sub

    Public Sub Freeze()
        'This method is done under duress to prevent users from doing things during playback
        On Error Resume Next
        Dim ctl As Windows.Forms.Control
        For Each ctl In Me.Controls
            ctl.Enabled = False
        Next
    End Sub

    Public Sub Thaw()
        'This method is done under duress to prevent users from doing things during playback
        On Error Resume Next
        Dim ctl As Windows.Forms.Control
        For Each ctl In Me.Controls
            ctl.Enabled = True
        Next
    End Sub

    Public Sub RefreshMe()
        Dim strDay, strMonth, strYear As String
        Dim defaultdatadirectory As String

        NewDirectoryName.LabelText = My.Resources.strNewDirectoryName
        ParentDirectory.LabelText = My.Resources.strInParentDirectory

        strDay = Date.Now.Date.Day.ToString
        ' Zero-padded so folder names sort by date, for example day 7 becomes "07".
        If strDay.Length < 2 Then strDay = "0" + strDay

        strMonth = Date.Now.Date.Month.ToString
        If strMonth.Length < 2 Then strMonth = "0" + strMonth

        strYear = Date.Now.Date.Year.ToString

        NewDirectoryName.Input = strYear + "-" + strMonth + "-" + strDay
        defaultdatadirectory = MainForm.DefaultDataDirectory
        m_CurDirInfo = New IO.DirectoryInfo(CurDir())
        m_ParentDirInfo = m_CurDirInfo.Parent

        ' At a drive root there is no parent. A parent that is the drive root (C:\, or / under
        ' Mono) is also replaced by the current folder.
        If m_ParentDirInfo Is Nothing Then
            m_ParentDirInfo = m_CurDirInfo
        Else
            If m_CurDirInfo.Parent.FullName = m_CurDirInfo.Root.FullName Then
                m_ParentDirInfo = m_CurDirInfo
            End If
        End If

        ParentDirectory.Input = m_ParentDirInfo.FullName
        m_SystemObjectsDir = New IO.DirectoryInfo(g_UserFilesDir & "\SystemObjects")
        ConfirmSystemObjectsDir()

        ' Any other mode leaves the controls' enabled state as it was.
        If g_ProgramMode = LIVEMODE Then
            If IsRealTime() <> 0 Then
                Freeze()
            Else
                Thaw()
            End If
        ElseIf g_ProgramMode = POSTPROCESSMODE Then
            If Post_IsPlayingBack() Then
                Freeze()
            Else
                Thaw()
            End If
        End If
        RefreshSystemCheckedList()
    End Sub

    Private Sub RefreshSystemCheckedList()
        Dim info As IO.FileInfo
        Dim i As Integer
        Dim CheckListItem As String

        Try
            List_SystemObjects.Items.Clear()
            'First add all of the new session names to the list
            For Each info In m_SystemObjectsDir.GetFiles("*.mars")
                List_SystemObjects.Items.Add(info.Name)
            Next
            For Each info In m_SystemObjectsDir.GetFiles("*.prop")
                List_SystemObjects.Items.Add(info.Name)
            Next

            'Now check off all of the items we need to create.
            For i = 0 To SplashScreen.m_nNewSessionMarkerSets - 1
                For Each checkitem As Object In List_SystemObjects.Items
                    CheckListItem = checkitem.ToString
                    ' String.Equals ignores Option Compare Text, so names must match case exactly;
                    ' stored names with no matching file are skipped.
                    If (CheckListItem.Equals(SplashScreen.m_NewSessionMarkerSets(i))) Then
                        List_SystemObjects.SelectedItems.Add(checkitem)
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox("Error refreshing the system markerset lists: " & ex.Message)
        End Try

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim ErrorString As String

        If (Not IO.Directory.Exists(ParentDirectory.Input)) Then
            MsgBox("The selected parent directory doesn't exist")
            Exit Sub
        End If

        ' A non-Nothing result is the message explaining why the name is rejected.
        ErrorString = FilenameIsValid(NewDirectoryName.Input)
        If ErrorString IsNot Nothing Then
            MsgBox(ErrorString)
            Exit Sub
        End If

        m_NewDirInfo = New IO.DirectoryInfo(IO.Path.Combine(ParentDirectory.Input, NewDirectoryName.Input))
        ' Refused rather than merged, since the copy below overwrites files of the same name.
        If m_NewDirInfo.Exists Then
            MsgBox("Directory already exists.")
            Exit Sub
        End If

        CreateNewSession()
        ' A failed creation leaves no session folder; the dialog stays open and reports no OK.
        m_NewDirInfo.Refresh()
        If Not m_NewDirInfo.Exists Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Visible = False

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Visible = False
    End Sub

    Public Sub CreateNewSession()
        Dim item As Object
        Dim SMSetFileName As String
        Dim OutFileName As String

        Try
            m_NewDirInfo.Create()
            ' DirectoryInfo caches Exists; without Refresh the check below would still see the folder
            ' as missing.
            m_NewDirInfo.Refresh()

            If Not m_NewDirInfo.Exists Then
                MsgBox("Unable to create the directory. Please check permissions.")
                Exit Sub
            End If

            'Copy the files to the new directory.
            For Each item In List_SystemObjects.SelectedItems
                SMSetFileName = m_SystemObjectsDir.FullName & "\" & item.ToString
                OutFileName = m_NewDirInfo.FullName & "\" & item.ToString
                IO.File.Copy(SMSetFileName, OutFileName, True)
            Next item
        Catch ex As Exception
            ' Remove the partly built session folder so the same name can be used again.
            Try
                m_NewDirInfo.Refresh()
                If m_NewDirInfo.Exists Then m_NewDirInfo.Delete(True)
            Catch
            End Try
            MsgBox("Unable to create the new session: " & ex.Message)
            Exit Sub
        End Try

        'change the main directory to the new one
        MainForm.SetProgramMode(LIVEMODE)
        MainForm.DirectoryChanged(m_NewDirInfo.FullName)
        SplashScreen.SessionInfo_StoreNewSessionInfo(List_SystemObjects.SelectedItems)
    End Sub

    Private Sub Button_SelectNone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_SelectNone.Click
        List_SystemObjects.SelectedItems.Clear()
    End Sub

    Private Sub Button_SelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_SelectAll.Click
        Dim i As Integer
        Dim nCount As Integer
        nCount = List_SystemObjects.Items.Count
        For i = 0 To nCount - 1
            List_SystemObjects.SetSelected(i, True)
        Next
    End Sub

    Private Sub Button_FolderBrowser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_FolderBrowser.Click
        FolderBrowserDialog1.SelectedPath = ParentDirectory.Input
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ParentDirectory.Input = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

End Class
