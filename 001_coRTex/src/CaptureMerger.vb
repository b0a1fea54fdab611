' A form that builds a list of capture files, each with its own frame offset, and merges them
' through native calls. Each capture lives in a tab page whose Tag holds its CaptureMerge control,
' and the tab collection is the only list. Index-based getters read each file and offset from it.
' Merging clears and refills the native list in tab order, runs the native merge, logs its text
' and result, and then notifies the rest of the program. Option Compare Text makes string =
' comparisons ignore case, so duplicate paths are matched regardless of case.
Option Compare Text
Option Strict On

Friend Class CaptureMerger

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub m_btnAddCapture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_btnAddCapture.Click
        AddCaptureToMergeList()
    End Sub

    Private Sub m_btnRemoveCapture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_btnRemoveCapture.Click
        RemoveSelectedCaptureFromMergeList()
    End Sub

    Private Sub m_btnMerge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_btnMerge.Click
        MergeCaptures()
    End Sub

    Private Sub m_btnClearLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_btnClearLog.Click
        ClearLog()
    End Sub

    ''' <summary>
    ''' Rebuilds the native merge list from scratch in tab order, so tab order is the order in which
    ''' captures are handed over. Clearing first stops entries from an earlier merge from being
    ''' kept.
    ''' </summary>
    Private Sub SendMergeListToDLL()

        EVaRT_dll_Declarations.Orion_MergeCapture_Clear()

        Dim nCaptures As Integer = Me.GetNumberOfCapturesToMerge()
        Dim iCap As Integer
        For iCap = 0 To nCaptures - 1
            Dim capFile As String = Me.GetCaptureToMerge(iCap).FullName
            Dim frameOffset As Integer = Me.GetCaptureToMergeOffset(iCap)

            EVaRT_dll_Declarations.Orion_MergeCapture_Add(capFile, frameOffset)
        Next

    End Sub

    ''' <summary>
    ''' Opens the capture dialog in post mode without the setup checkbox, pre-filled with a *.cap
    ''' pattern in the current folder. For example, C:\data becomes C:\data\*.cap. Cancel adds
    ''' nothing.
    ''' </summary>
    Private Sub AddCaptureToMergeList()

        Const bPost As Boolean = True, bLoadCal As Boolean = False
        Dim fileDlg As New LoadCaptureEx(bPost, bLoadCal)

        Dim fld As String = CurDir()
        If Not fld.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
            fld &= System.IO.Path.DirectorySeparatorChar
        End If
        fld &= "*.cap"

        fileDlg.FileDlgFileName = fld

        Dim dr As DialogResult = fileDlg.ShowDialog()
        If dr = Windows.Forms.DialogResult.Cancel Then
            Return
        End If

        AddCaptureToMergeList(fileDlg.FileDlgFileName)

    End Sub
    ''' <summary>
    ''' A file whose full path is already in the list is refused with a message. Otherwise a new tab
    ''' named after the file is created, filled by a CaptureMerge control and selected.
    ''' </summary>
    Private Sub AddCaptureToMergeList(ByVal capFileName As String)

        Dim newCapture As New IO.FileInfo(capFileName)
        Dim iCap As Integer = FindCaptureInList(newCapture)
        If (iCap <> -1) Then
            MsgBox("This capture is already in the merge list", MsgBoxStyle.OkOnly, Nothing)
            Return
        End If

        Dim oCapMerge As New CaptureMerge(newCapture)
        oCapMerge.Dock = System.Windows.Forms.DockStyle.Fill
        oCapMerge.BorderStyle = BorderStyle.None
        Dim oTabPage As New TabPage(newCapture.Name)
        ' GetCaptureToMerge and GetCaptureToMergeOffset cast Tag back to CaptureMerge, so every
        ' page added here must carry one.
        oTabPage.Tag = oCapMerge
        oTabPage.Controls.Add(oCapMerge)
        m_CapturesToMerge.TabPages.Add(oTabPage)
        m_CapturesToMerge.SelectedTab = oTabPage

    End Sub

    ''' <summary>
    ''' With no tab selected, SelectedIndex is -1 and nothing happens. The page is disposed after it
    ''' is removed, which also disposes its CaptureMerge child.
    ''' </summary>
    Private Sub RemoveSelectedCaptureFromMergeList()
        Dim iCap As Integer = m_CapturesToMerge.SelectedIndex
        If iCap < 0 Then
            Return
        End If
        Dim oTabPage As TabPage = m_CapturesToMerge.TabPages(iCap)
        m_CapturesToMerge.TabPages.RemoveAt(iCap)
        oTabPage.Dispose()
    End Sub

    Private Function GetNumberOfCapturesToMerge() As Integer
        Return m_CapturesToMerge.TabPages.Count
    End Function
    Private Function GetCaptureToMerge(ByVal iCap As Integer) As IO.FileInfo
        Dim oCapMerge As CaptureMerge = CType(m_CapturesToMerge.TabPages(iCap).Tag, CaptureMerge)
        Return oCapMerge.CapureFile
    End Function
    Private Function GetCaptureToMergeOffset(ByVal iCap As Integer) As Integer
        Dim oCapMerge As CaptureMerge = CType(m_CapturesToMerge.TabPages(iCap).Tag, CaptureMerge)
        Return oCapMerge.FrameOffset
    End Function

    ''' <summary>
    ''' Returns the index of the first tab whose file has the same full path, or -1 if none. Under
    ''' Option Compare Text, C:\A.cap and c:\a.cap match.
    ''' </summary>
    Private Function FindCaptureInList(ByVal findCap As IO.FileInfo) As Integer

        Dim nCaps As Integer = GetNumberOfCapturesToMerge()
        Dim iCap As Integer
        For iCap = 0 To nCaps - 1
            Dim curCap As IO.FileInfo = GetCaptureToMerge(iCap)
            If curCap.FullName = findCap.FullName Then
                Return iCap
            End If
        Next

        Return -1

    End Function

    Private Sub MergeCaptures()

        ' The list is sent before the save prompt, so cancelling at the prompt leaves the native
        ' list filled but not merged.
        SendMergeListToDLL()

        Const bufSize As Integer = 2056
        Dim buf As New System.Text.StringBuilder(bufSize)
        Dim bufCap As Integer = buf.Capacity

        Dim dr As DialogResult = MainForm.QuerySaveCurrentCapture
        If dr = Windows.Forms.DialogResult.Cancel Then
            Return
        End If

        AppendLog("Merging Captures...")

        ' The native merge writes its log text into buf, up to bufCap characters. Any nonzero
        ' return is reported as a failure.
        Dim resultFlags As Integer = EVaRT_dll_Declarations.Orion_MergeCapture_Merge(buf, bufCap)
        AppendLog(buf.ToString)
        If (resultFlags <> 0) Then
            AppendLog(vbCrLf + "Merge failed")
        Else
            AppendLog(vbCrLf + "Merge complete")
        End If

        ' These run after either outcome, so listeners and the main form refresh even when the
        ' merge failed.
        coRTex.Events.RaiseOnCaptureChanged()
        MainForm.NewTracksLoaded()

    End Sub

    Private Sub ClearLog()
        m_txtLog.Clear()
    End Sub

    Private Sub AppendLog(ByVal txt As String)
        m_txtLog.AppendText(txt + vbCrLf)
    End Sub

End Class
