' A user control that shows a drop-down of recent directories, taken from MainForm's history plus
' the samples folder, and lets the user switch the working directory by picking one. Opening the
' drop-down rebuilds the list, and closing it applies the chosen entry through
' PossiblyUpdateCurDir. That method checks that the folder exists, passes it to
' MainForm.SetWorkingDirectory and raises DirectoryChanged only when it differs from the stored
' directory. ShowButtons and Label re-run the layout.
Option Compare Text

'''<summary>
''' Directory history trace
'''</summary>
Friend Class DirHistoryList
    Inherits MyUserControl

#Region "Constructor"
    Public Sub New()
        Call InitializeComponent()
    End Sub
#End Region

#Region "Event Declarations: "
    Public Event DirectoryChanged(ByVal newDir As String)
#End Region

#Region "Global variables"


    Private m_bShowButtons As Boolean = True
    ''' <summary>
    ''' Stays Nothing until a directory is applied, and is compared against each new choice so that
    ''' picking the same folder again raises no event.
    ''' </summary>
    Private m_strCurDir As String = Nothing

#End Region

#Region "Public Properties"

    Public Property ShowButtons As Boolean
        Get
            Return m_bShowButtons
        End Get
        Set(value As Boolean)
            m_bShowButtons = value
            RefreshMe()
        End Set
    End Property

    Public Property Label As String
        Get
            Return Me.lblCurDir.Text
        End Get
        Set(value As String)
            Me.lblCurDir.Text = value
            RefreshMe()
        End Set
    End Property

    Public Property CurrentDir As String
        Get
            Return m_strCurDir
        End Get
        Set(value As String)
            ' Stores the value only, without checking it, changing the working directory or
            ' raising DirectoryChanged.
            m_strCurDir = value
        End Set
    End Property

#End Region


    Private Sub RefreshMe()
        btnBrowse.Visible = m_bShowButtons
        ' The list starts at the label's right edge and stops 1 pixel short of the browse button
        ' or the control's edge. For example, with the label's right edge at 80 and the button's
        ' left edge at 400, the width is 319.
        HistoryList.Left = lblCurDir.Right

        If (m_bShowButtons) Then
            HistoryList.Width = btnBrowse.Left - HistoryList.Left - 1
        Else
            HistoryList.Width = Me.Width - HistoryList.Left - 1
        End If
    End Sub

#Region "Show History List"

    Public Sub LoadDirHistory()
        Try

            ' The list is cleared first so that repeated drop-downs do not duplicate entries.
            Me.HistoryList.Items.Clear()

            For i = 0 To MainForm.iTotalHistoryCount - 1
                Me.HistoryList.Items.Add(MainForm.DirHistory(i))
            Next

            ' The samples folder is appended last, as a full path.
            Me.HistoryList.Items.Add(System.IO.Path.GetFullPath(g_SamplesDir))

            ' Shows and applies the newest history entry, then overwrites CurrentDir with the
            ' value CurDir() returns.
            Me.HistoryList.Text = MainForm.DirHistory(0)
            PossiblyUpdateCurDir(MainForm.DirHistory(0))
            CurrentDir = CurDir()
        Catch ex As System.Exception
            MessageBox.Show("UpdateDirectoryHistory Exception thrown = " + ex.ToString)
        End Try
    End Sub

    Private Sub HistoryList_DropDown(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles HistoryList.DropDown
        LoadDirHistory()
    End Sub

    Private Sub HistoryList_DropDownClosed(sender As Object, e As EventArgs) Handles HistoryList.DropDownClosed
        Try
            Dim strCmd As String

            strCmd = HistoryList.SelectedItem.ToString()

            ' An empty selection leaves the directory unchanged.
            If strCmd <> "" Then
                PossiblyUpdateCurDir(strCmd)
                CurrentDir = CurDir()
            End If
        Catch ex As Exception
            GlobalScope.MsgBox("ComboBoxHistory_DropDownClosed exception " + ex.ToString, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Action_PopupQuickFiles()
    End Sub

    Private Sub PossiblyUpdateCurDir(ByVal newDir As String)
        ' Null or empty input is ignored silently, while a missing folder is reported on the
        ' status bar and nothing changes.
        If (IsNothing(newDir) = False AndAlso newDir.Length > 0) Then

            Dim TempDir As String
            If (System.IO.Directory.Exists(newDir) = False) Then
                SetStatusBarText("'" & newDir & "' does not exist.", True)
                Exit Sub
            End If

            TempDir = newDir

            ' Option Compare Text makes this comparison case-insensitive, so "C:\Data" after
            ' "c:\data" counts as unchanged.
            If (m_strCurDir <> newDir) Then
                m_strCurDir = newDir
                MainForm.SetWorkingDirectory(TempDir)

                RaiseEvent DirectoryChanged(newDir)
            End If
        End If
    End Sub
#End Region
End Class
