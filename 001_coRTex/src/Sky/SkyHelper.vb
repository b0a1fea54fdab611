' Option Compare Text makes string comparisons in this file case-insensitive, including the
' empty-name check in Directory and the trailing-backslash check in swTrcResample. The class
' gathers script-facing helpers that mostly forward to frmSky, MainForm and the EVART_DLL tracking
' calls, plus file, dialog, process and sound utilities. The marker searches move the loaded
' tracks' current frame with LoadedTracks_SetFrameNumber and probe Context_GetMarkerPosition, so
' the last frame they set stays current. ValueStore, ValueGet, ValueClear and ValueClearAll share
' frmSky's two stored-object tables and pick one by program mode. That mode comes from
' GetData_ProgramMode, with g_ProgramMode used when it returns -1.
Option Compare Text
Option Explicit On

Imports System.Collections.ObjectModel
Imports System.IO
Imports EVART_DLL
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports DevComponents.DotNetBar


Namespace Sky
Public Class SkyHelper

    ''' <summary>
    ''' The Win32 process calls are declared with Integer handles; the handle from OpenProcess is
    ''' polled by GetExitCodeProcess and released by CloseHandle in ShellandWait.
    ''' </summary>
    Private Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, _
      ByVal bInheritHandle As Integer, _
      ByVal dwProcessId As Integer) As Integer

    Private Declare Function GetExitCodeProcess Lib "kernel32" (ByVal hProcess As Integer, _
      ByRef lpExitCode As Integer) As Integer

    Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer

    ''' <summary>
    ''' GetExitCodeProcess reports this exit code while the process is still running, so
    ''' ShellandWait keeps looping while it sees this value.
    ''' </summary>
    Const STATUS_PENDING As Integer = &H103
    ''' <summary>
    ''' This access right is enough for GetExitCodeProcess to read the exit code.
    ''' </summary>
    Const PROCESS_QUERY_INFORMATION As Short = 1024

    ''' <summary>
    ''' Has no Return statement, so it always yields 0 after forwarding the text to frmSky.Message.
    ''' </summary>
    Public Function Message(ByVal str_Renamed As String) As Integer
        frmSky.Message(str_Renamed)
    End Function

    'internal function
    Public Sub CriticalError(ByVal strError As String)
        ' Always throws, so a caller sees an Exception whose message is strError.
        Throw New Exception(strError)
    End Sub

    ''' <summary>
    ''' Dir(pattern) returns the first match and each Dir() with no arguments continues the same
    ''' search until it returns an empty string. The names are sorted and then copied into a 1-based
    ''' Collection. On any exception the collection is returned as it stands, which is empty if the
    ''' failure came before the copy.
    ''' </summary>
    Public Function Directory(ByRef strPath As Object) As Collection

        Dim iCol As New Collection
        Dim strDir As String
        Dim iList As New ArrayList
        Try
            strDir = Dir(strPath, FileAttribute.Normal)

            Do Until strDir = ""
                iList.Add(strDir)
                strDir = Dir()
            Loop

            ' Sorting happens in the ArrayList because Collection cannot be sorted.
            iList.Sort(New dir_CompareClass)

            Dim i As Integer
            For i = 0 To iList.Count - 1
                strDir = iList(i)
                ' With Nothing for key, before and after, Add appends, so the collection keeps the
                ' sorted order.
                iCol.Add(strDir, Nothing, Nothing, Nothing)
            Next i
            Return iCol
        Catch Exp As System.Exception
            Return iCol
        End Try

    End Function

    ''' <summary>
    ''' Converts both items to strings and lets StringLogicalCompare's result decide the order for
    ''' ArrayList.Sort.
    ''' </summary>
    Private Class dir_CompareClass
        Implements IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim sx As String = CStr(x)
            Dim sy As String = CStr(y)
            Return StringLogicalCompare(sx, sy)
        End Function
    End Class

    ''' <summary>
    ''' Waits in slices of about 10 ms and pumps the message loop after each slice. Values under 10
    ''' are raised to 10, and because the parameter is ByRef, that change is written back to the
    ''' caller's variable. Example: 100 gives iIntervals = 10, and the loop runs i = 0 to 10, which
    ''' is 11 Sleep(10) calls.
    ''' </summary>
    Public Sub GoSleep(ByRef lMilliseconds As Object)

        ' i counts the 10 ms slices of the wait.
        Dim i As Integer
        Dim iIntervals As Integer

        If lMilliseconds < 10 Then lMilliseconds = 10

        ' The division yields a Double and the Integer assignment rounds it to even, so 25 ms
        ' gives 2.5, which becomes 2 intervals.
        iIntervals = lMilliseconds / 10
        If iIntervals < 1 Then iIntervals = 1
        For i = 0 To iIntervals
            Sleep(lMilliseconds / iIntervals)
            System.Windows.Forms.Application.DoEvents()
        Next i

    End Sub

    ''' <summary>
    ''' Returns the process's current working directory.
    ''' </summary>
    Public Function swCurDir() As String

        Return CurDir()

    End Function

    ''' <summary>
    ''' Scans from iFrame for a frame where the marker is seen (result 0), is missing in the
    ''' previous frame (result 1), and is missing again iLen frames later. Frames in between are not
    ''' checked. It returns 0 on success and -1 otherwise, never a frame index. Example: with iFrame
    ''' = 0, iLen = 5 and the marker seen in frames 3 to 7, j = 3 matches: frame 2 misses, frame 3
    ''' spots, frame 8 misses.
    ''' </summary>
    Public Function swPost_SearchOneMarkerForLength(ByRef iMarker As Integer, ByRef iFrame As Integer, ByRef iLen As Integer) As Integer

        ' f only receives the position from each probe; its values are never read here.
        Dim f(3) As Single

        If iLen <= 0 Then
            Message("Trajectory length of " & CStr(iLen) & " is invalid.")
            Return -1
        End If

        ' With no frames loaded, iMaxFrame is -1, the loop does not run, and the result is -1.
        Dim iMaxFrame As Integer = LoadedTracks_GetNumberOfFrames() - 1
        Dim j As Integer
        Dim m1 As Short, m2 As Short, m3 As Short

        For j = iFrame To iMaxFrame
            If j > 0 Then
                LoadedTracks_SetFrameNumber(j - 1)
                m1 = Context_GetMarkerPosition(iMarker, f) 'previous (must miss for starting time)
            Else
                ' Frame 0 has no predecessor, so it counts as a miss and a trajectory starting at
                ' frame 0 can match.
                m1 = 1
            End If
            LoadedTracks_SetFrameNumber(j)
            m2 = Context_GetMarkerPosition(iMarker, f)      'current (must spot for trajectory length)
            ' A check point past the last frame counts as a miss, so a trajectory running to the
            ' end of the data can still match.
            If j + iLen <= iMaxFrame Then
                LoadedTracks_SetFrameNumber(j + iLen)
                m3 = Context_GetMarkerPosition(iMarker, f)  'subsequent  (must miss for enging time)
            Else
                m3 = 1
            End If
            If m1 = 1 And m2 = 0 And m3 = 1 Then
                ' The probes left the current frame at j + iLen, so it is set back to j; callers
                ' find the match as the current frame.
                LoadedTracks_SetFrameNumber(j)
                Return 0
            End If
        Next j
        Return -1
    End Function
    'find pre-gap marker
    Public Function swPost_SearchOneMarkerForPreGap(ByRef iMarker As Integer, ByRef iFrame As Integer, ByRef iLen As Integer) As Integer

        Dim f(3) As Single

        If iLen <= 0 Then
            Message("Length of " & CStr(iLen) & " is invalid.")
            Return -1
        End If

        Dim iMaxFrame As Integer
        iMaxFrame = LoadedTracks_GetNumberOfFrames() - 1

        'check we will end before the end or data
        If iFrame + iLen >= iMaxFrame Then
            Message("Reached end of data")
            swPost_SearchOneMarkerForPreGap = -1
        End If

        Dim j As Integer, m As Integer
        Dim lRes As Short
        Dim fFound As Boolean
        ' Stopping at iMaxFrame - iLen keeps the probe at j + iLen within the last frame.
        For j = iFrame To iMaxFrame - iLen
            LoadedTracks_SetFrameNumber(j + iLen)
            lRes = Context_GetMarkerPosition(iMarker, f) 'if we have found a gap
            If lRes = 0 Then                             'then
                fFound = True
                ' Walks backward from the frame before the seen one; the first spotted frame
                ' rejects this j.
                For m = j + iLen - 1 To j Step -1           'ensure there is no spot before it
                    LoadedTracks_SetFrameNumber(m)
                    lRes = Context_GetMarkerPosition(iMarker, f)
                    If lRes = 0 Then
                        fFound = False
                        Exit For
                    End If
                Next m
                If fFound Then 'we have found a gap before a trajectory so let's make this frame current
                    Post_SetRangeLo(j)
                    Post_SetRangeHi(j + iLen)
                    swPost_SearchOneMarkerForPreGap = j
                    Exit Function
                End If
            End If
        Next j

        ' No match gives -1, and the current frame is left wherever the last probe put it.
        Return -1

    End Function
    'find post-gap marker
    Public Function swPost_SearchOneMarkerForPostGap(ByRef iMarker As Integer, ByRef iFrame As Integer, ByRef iLen As Integer) As Integer

        Dim f(3) As Single

        If iLen <= 0 Then
            Message("Length of " & CStr(iLen) & " is invalid.")
            Return -1
        End If

        Dim iMaxFrame As Integer
        iMaxFrame = LoadedTracks_GetNumberOfFrames() - 1

        'check we will end before the end or data
        If iFrame + iLen >= iMaxFrame Then
            swPost_SearchOneMarkerForPostGap = -1
        End If

        Dim j As Integer, m As Integer
        Dim lRes As Short
        Dim fFound As Boolean
        ' The upper bound keeps the inner probe's last frame, j + iLen, inside the data.
        For j = iFrame To iMaxFrame - iLen
            LoadedTracks_SetFrameNumber(j)
            lRes = Context_GetMarkerPosition(iMarker, f) 'if we have found a gap
            If lRes = 0 Then                            'then
                fFound = True
                For m = j + 1 To j + iLen               'ensure there is no spot before it
                    LoadedTracks_SetFrameNumber(m)
                    lRes = Context_GetMarkerPosition(iMarker, f)
                    If lRes = 0 Then
                        fFound = False
                        Exit For
                    End If
                Next m
                If fFound Then 'we have found a gap before a trajectory so let's make this frame current
                    Post_SetRangeLo(j)
                    Post_SetRangeHi(j + iLen)
                    swPost_SearchOneMarkerForPostGap = j
                    Exit Function
                End If
            End If
        Next j

        Return -1

    End Function

    Public Function DoRecord() As Integer
        ' Passes the start-record message as an offset from WM_USER and returns whatever
        ' SendThisMessage returns.
        DoRecord = SendThisMessage(WM_START_RECORD - WM_USER, 0, 0)
    End Function
    Public Sub DoRun()

        ' Starts playback on the live-mode dashboard; DoPause stops it.
        MainForm.ctlLiveModeDashBoard.Play_Start()
    End Sub
    Public Sub DoPause()

        MainForm.ctlLiveModeDashBoard.Play_Stop()
    End Sub

    Public Function Version() As String
        ' Shows the program name and version text as a message, but returns the assembly version
        ' string.
        Message(g_sCortexNameAndVersion)
        Return My.Application.Info.Version.ToString()
    End Function

    ''' <summary>
    ''' Swaps in a new frmSky timeout and returns the previous value, so a script can restore it
    ''' later. With no declared return type, the result is an Object.
    ''' </summary>
    Public Function swTimeout(ByRef iTO As Integer)
        Dim iVariableValue As Integer
        iVariableValue = frmSky.m_iTimeout
        frmSky.m_iTimeout = iTO
        swTimeout = iVariableValue
    End Function

    ''' <summary>
    ''' Returns Nothing when the dialog is cancelled; otherwise it returns the chosen path. The
    ''' dialog is disposed on both paths.
    ''' </summary>
    Public Function BrowseForFolderByPath(ByRef sPath As String) As String

        BrowseForFolderByPath = Nothing

        Dim dlgSave As New FolderBrowserDialog

        dlgSave.SelectedPath = sPath

        If dlgSave.ShowDialog = DialogResult.OK Then
            BrowseForFolderByPath = dlgSave.SelectedPath
        End If

        dlgSave.Dispose()

    End Function
    ''' <summary>
    ''' The ShowDialog result is not checked; on cancel, FileName keeps its empty default, so the
    ''' result is "".
    ''' </summary>
    Public Function BrowseForFileByPath(ByRef sPath As String, ByRef sFilter As String, ByRef sDefaultExt As String) As String

        Dim objDlg As New OpenFileDialog
        BrowseForFileByPath = ""
        objDlg.RestoreDirectory = True

        Try

            objDlg.Title = "Select File"

            objDlg.DefaultExt = sDefaultExt
            objDlg.Filter = sFilter
            objDlg.InitialDirectory = sPath
            objDlg.ShowDialog()
            BrowseForFileByPath = objDlg.FileName

        Catch exp As System.Exception
            frmSky.SetStatusBarText("Error in BrowseForFileByPath")
        End Try

        objDlg.Dispose()

    End Function
    ''' <summary>
    ''' Same as BrowseForFileByPath, except the caller supplies the dialog title.
    ''' </summary>
    Public Function BrowseForFileByPathTB(ByRef sPath As String, ByRef sFilter As String, ByRef sDefaultExt As String, ByRef sDialogTitle As String) As String

        Dim objDlg As New OpenFileDialog
        BrowseForFileByPathTB = ""
        objDlg.RestoreDirectory = True

        Try

            objDlg.Title = sDialogTitle

            objDlg.DefaultExt = sDefaultExt
            objDlg.Filter = sFilter
            objDlg.InitialDirectory = sPath
            objDlg.ShowDialog()
            BrowseForFileByPathTB = objDlg.FileName

        Catch exp As System.Exception
            frmSky.SetStatusBarText("Error in BrowseForFileByPathTB")
        End Try

        objDlg.Dispose()

    End Function

    ''' <summary>
    ''' Appends one line to sFile and echoes it through Message, or reports FAILED on any error. It
    ''' uses file number 1, so it must not run while that number is open elsewhere.
    ''' </summary>
    Public Sub MessageFile(ByRef sFile As String, ByRef sMessage As String)

        On Error GoTo PROC_ERR

        FileOpen(1, sFile, OpenMode.Append)
        PrintLine(1, sMessage)
        FileClose(1)

        Message(sFile & ": " & sMessage)

        Exit Sub
PROC_ERR:
        Message("FAILED: " & sFile & ": " & sMessage)

    End Sub

    ''' <summary>
    ''' The error label sits directly after Kill, so any failure, including a missing file, passes
    ''' silently.
    ''' </summary>
    Public Sub KillFile(ByRef sFile As String)
        On Error GoTo PROC_ERR

        Kill(sFile)

PROC_ERR:

    End Sub
    Public Sub MakeFolder(ByRef sDir As String)

        ' Turn on error-trapping.
        On Error GoTo PROC_ERR
        MkDir(sDir)
        Exit Sub
PROC_ERR:
        Message("ERROR. Did not make directory: " & sDir)
    End Sub
    Public Sub RemoveFolder(ByRef sDir As String)

        ' Turn on error-trapping.
        On Error GoTo PROC_ERR
        RmDir(sDir)
        Exit Sub
PROC_ERR:
        Message("ERROR. Did not remove directory: " & sDir)
    End Sub

    ''' <summary>
    ''' Starts the command without waiting, then polls its exit code and pumps events until the
    ''' process ends or TimeOutValue seconds pass. It returns True in both of those cases and False
    ''' only when an error is trapped.
    ''' </summary>
    Private Function ShellandWait(ByRef ExeFullPath As String, _
                             Optional ByRef TimeOutValue As Integer = 0) As Boolean

        Dim ProcessID As Integer
        Dim hProcess As Integer
        Dim Ret As Integer
        Dim ExpireTime As Integer
        Dim CurTimerTime As Integer
        Dim Expired As Boolean
        Dim strCommand As String

        On Error GoTo error_handler

        'set the expiration time based
        'on the timeout value

        CurTimerTime = Microsoft.VisualBasic.DateAndTime.Timer
        strCommand = ExeFullPath

        If TimeOutValue > 0 Then
            'handle timer wrap around
            If (CurTimerTime + TimeOutValue) < 86400 Then
                ExpireTime = CurTimerTime + TimeOutValue
            Else
                ExpireTime = CurTimerTime - 86400 + TimeOutValue
                Expired = True
            End If
        End If

        'Start the process

        ProcessID = Shell(strCommand, AppWinStyle.NormalFocus, False)

        'Get the process handle
        hProcess = OpenProcess(PROCESS_QUERY_INFORMATION, 0, ProcessID)
        ' When a timeout is set, timerCover.Start is called on every pass of the loop; the form is
        ' hidden, stopped and disposed after the loop.
        Dim objFrmProgressBar As New frmProgressBar
        Do
            'Returns the current status of the process

            GetExitCodeProcess(hProcess, Ret)
            Application.DoEvents()

            'If the status of the process is PENDING
            'see if an expiration time was passed in.
            'If so, check to see if the timer has expired.
            'If it has, then exit the loop.

            If TimeOutValue > 0 Then
                objFrmProgressBar.timerCover.Start()
                If Microsoft.VisualBasic.DateAndTime.Timer > ExpireTime Then
                    If Expired Then
                        If Microsoft.VisualBasic.DateAndTime.Timer < CurTimerTime Then
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                End If
            End If


        Loop Until Ret <> STATUS_PENDING 'Exits when the function has completed.


        ' Reached either when the process exits or when the timeout breaks the loop; the process
        ' is never terminated here.
        ShellandWait = True
        objFrmProgressBar.Hide()
        objFrmProgressBar.timerCover.Stop()
        objFrmProgressBar.Dispose()
        CloseHandle(hProcess)
        Exit Function

' Releases the process handle and the progress form only if they were created before the error.
error_handler:
        ShellandWait = False
        If hProcess <> 0 Then CloseHandle(hProcess)
        If objFrmProgressBar IsNot Nothing Then objFrmProgressBar.Dispose()

    End Function


    ''' <summary>
    ''' Waits at most 60 seconds and ignores ShellandWait's result.
    ''' </summary>
    Public Sub swExecuteProcess(ByRef strCmd As String)

        ShellandWait(strCmd, 60)

    End Sub

    ''' <summary>
    ''' Starts the process without waiting; a failure is shown in the status bar panel, not raised.
    ''' </summary>
    Public Sub swProcessStart(ByRef strProc As String, ByRef strArgs As String)
        Try
            System.Diagnostics.Process.Start(strProc, strArgs)
        Catch ex As Exception
            frmSky.SetStatusBarPanelText("Error - could not start process " & strProc & ". With " & strArgs)
        End Try
    End Sub


    'Resamples Trajectory at specified Hz
    'Parameters: strInputFile, iHz, strOutputFile
    Public Sub swTrcResample(ByRef strInputFile As String, ByRef iHz As Short, ByRef strOutputFile As String)

        Dim strCmd As String

        strCmd = Environ("MAC_DIR")
        If Right(strCmd, 1) = "\" Then
            strCmd = strCmd & "bin\TrcResample"
        Else
            strCmd = strCmd & "\bin\TrcResample"
        End If
        ' Each path is wrapped in quotes so spaces in it do not split the command line.
        strCmd = """" & strCmd & """ """ & strInputFile & """"
        strCmd = strCmd & " " & CInt(iHz)
        strCmd = strCmd & " """ & strOutputFile & """"

        ShellandWait(strCmd, 60)

    End Sub


    ''' <summary>
    ''' Stores oValue under sValueName in the table for the current mode. A string longer than 2047
    ''' characters is replaced by an error message, which is also shown in the status bar.
    ''' </summary>
    Public Sub ValueStore(ByVal sValueName As String, ByVal oValue As Object)

        Dim iProgramState As Integer
        ' A result of -1 from GetData_ProgramMode means no mode is reported, so the global
        ' g_ProgramMode decides.
        iProgramState = GetData_ProgramMode()
        If iProgramState = -1 Then
            iProgramState = g_ProgramMode
        End If

        If TypeOf oValue Is String Then
            If oValue.ToString.Length > 2047 Then
                ' So as not to violate language, registry or file requirements, Sky restricts the length of string VALUES and VALUE
                ' NAMES to 2047 characters.  Please make shorter observer names, layers names, marker names, etc. (and Your
                ' Valuename = Yourvaluevalue) so they fit within the 2K character limits when the name and its value are combined.
                Dim strMessage As String = "Value assigned to """ & sValueName & """ is too large."
                SetStatusBarText(strMessage, True)
                oValue = strMessage
            End If
        End If
        If iProgramState = POSTPROCESSMODE Then
            frmSky.m_StoredObjects_Post(sValueName) = oValue
        Else
            frmSky.m_StoredObjects_Live(sValueName) = oValue
        End If

    End Sub

    ''' <summary>
    ''' Reads from the table for the current mode only, so a value stored in post-process mode is
    ''' not seen in live mode, and the reverse.
    ''' </summary>
    Public Function ValueGet(ByVal sValueName As String) As Object

        Dim iProgramState As Integer
        iProgramState = GetData_ProgramMode()
        If iProgramState = -1 Then
            iProgramState = g_ProgramMode
        End If

        If iProgramState = POSTPROCESSMODE Then
            Return (frmSky.m_StoredObjects_Post(sValueName))
        Else
            Return (frmSky.m_StoredObjects_Live(sValueName))
        End If
    End Function

    ''' <summary>
    ''' Removes the name only from the current mode's table.
    ''' </summary>
    Public Sub ValueClear(ByVal sValueName As String)

        Dim iProgramState As Integer
        iProgramState = GetData_ProgramMode()
        If iProgramState = -1 Then
            iProgramState = g_ProgramMode
        End If

        If iProgramState = POSTPROCESSMODE Then
            frmSky.m_StoredObjects_Post.Remove(sValueName)
        Else
            frmSky.m_StoredObjects_Live.Remove(sValueName)
        End If

    End Sub

    ''' <summary>
    ''' Empties only the current mode's table; the other mode's values remain.
    ''' </summary>
    Public Sub ValueClearAll()

        Dim iProgramState As Integer
        iProgramState = GetData_ProgramMode()
        If iProgramState = -1 Then
            iProgramState = g_ProgramMode
        End If

        If iProgramState = POSTPROCESSMODE Then
            frmSky.m_StoredObjects_Post.Clear()
        Else
            frmSky.m_StoredObjects_Live.Clear()
        End If

    End Sub
    ''' <summary>
    ''' Runs Post_AutoID on every frame with popups in quiet mode, and restores quiet mode 0 on both
    ''' the normal exit and the early exit. It checks g_bPostStopIt after each frame so a stop
    ''' request ends the run.
    ''' </summary>
    Public Sub swAutoIDAllFrames()

        Popups_SetQuietMode(1)
        Dim i As Integer
        Dim iMax As Integer = LoadedTracks_GetNumberOfFrames() - 1
        For i = 0 To iMax
            LoadedTracks_SetFrameNumber(i)
            Post_AutoID()
            If g_bPostStopIt Then
                Popups_SetQuietMode(0)
                Exit Sub
            End If
            ' Reports progress at frames 0, 500, 1000 and so on.
            If i Mod 500 = 0 Then
                Message("Processed " & CStr(i))
            End If

        Next i
        Popups_SetQuietMode(0)
    End Sub
    Public Function SourceScript(ByVal strFile As String) As Integer
        Return frmSky.SourceScript(strFile)
    End Function

    ''' <summary>
    ''' Plays the named sound if a handle is found and does nothing otherwise. Pitch is applied only
    ''' when above 0 and volume only when 0 or above, so the -1 defaults leave those settings as
    ''' they were. Any exception is swallowed without a message.
    ''' </summary>
    Public Sub SoundPlay(ByVal strName As String, Optional ByVal dPitch As Double = -1, Optional ByVal dVolume As Double = -1, Optional ByVal bLoop As Boolean = False)
        Try
            Dim bfmHandle As IntPtr = BioFeedMedia_GetSoundByName(strName)
            If bfmHandle <> IntPtr.Zero Then
                If bLoop Then
                    BioFeedMedia_SetInfiniteRepeat(bfmHandle)
                Else
                    BioFeedMedia_SetRepeats(bfmHandle, 0)
                End If
                If dPitch > 0 Then
                    BioFeedMedia_SetPitch(bfmHandle, dPitch)
                End If
                If dVolume >= 0 Then
                    BioFeedMedia_SetVolume(bfmHandle, dVolume)
                End If
                BioFeedMedia_Play(bfmHandle)
            Else
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Unlike SoundPlay, a failure here is reported through Message.
    ''' </summary>
    Public Sub SoundStop(ByVal strName As String)
        Try
            Dim bfmHandle As IntPtr = BioFeedMedia_GetSoundByName(strName)
            If bfmHandle <> IntPtr.Zero Then
                BioFeedMedia_Abort(bfmHandle)
            End If
        Catch ex As Exception
            Message("sw_SoundStop Error")
        End Try
    End Sub
    Public Sub PopupFont(ByVal iFontSize As Integer)
        frmSky.SetPopupFontSize(iFontSize)
    End Sub
    ''' <summary>
    ''' The -1 defaults are passed through to frmSky.SetPopupColor unchanged, and that method
    ''' decides what they mean.
    ''' </summary>
    Public Sub PopupColor(Optional ByVal Red As Integer = -1, Optional ByVal Green As Integer = -1, Optional ByVal Blue As Integer = -1)
        frmSky.SetPopupColor(Red, Green, Blue)
    End Sub
    Public Sub PopupText(ByVal sText As String)
        frmSky.SetPopupText(sText)
    End Sub
    Public Sub PopupTextColor(ByVal Red As Integer, ByVal Green As Integer, ByVal Blue As Integer)
        frmSky.SetPopupTextColor(Red, Green, Blue)
    End Sub
    Public Sub PopupShow()
        frmSky.SetPopupVisible(True)
    End Sub
    Public Sub PopupHide()
        frmSky.SetPopupVisible(False)
    End Sub
    Public Sub SkyFeedbackPaneFont(ByVal iFontSize As Integer)
        frmSky.SetSkyPaneFontSize(iFontSize)
    End Sub
    ''' <summary>
    ''' As with PopupColor, the -1 defaults go to frmSky unchanged.
    ''' </summary>
    Public Sub SkyFeedbackPaneColor(Optional ByVal Red As Integer = -1, Optional ByVal Green As Integer = -1, Optional ByVal Blue As Integer = -1)
        frmSky.SetSkyPaneColor(Red, Green, Blue)
    End Sub
    Public Sub SkyFeedbackPaneText(ByVal sText As String)
        frmSky.SetSkyPaneText(sText)
    End Sub
    Public Sub SkyFeedbackPaneTextColor(ByVal Red As Integer, ByVal Green As Integer, ByVal Blue As Integer)
        frmSky.SetSkyPaneTextColor(Red, Green, Blue)
    End Sub
    Public Sub SkyFeedbackPaneClear()
        frmSky.ClearSkyPaneText()

    End Sub
    ''' <summary>
    ''' Forwards the text to frmSky's status-bar log.
    ''' </summary>
    Public Sub WriteToStatusBarLog(ByVal txt As String)
        frmSky.WriteToStatusBarLog(txt)
    End Sub

End Class
End Namespace
