' Lets the user either type the name of a new capture file, with an overwrite checkbox, or pick an
' existing .cap or .vc1 file from a combo. When the collection source is 3, the text box is shown;
' for any other source the combo is shown. Source changes, text edits, checkbox clicks and reloads
' all end in CheckIfReady. CheckIfReady stores IsReady's verdict in m_bReady and m_Comment and
' raises Change for the host. Option Compare Text makes the = and Select Case comparisons on
' extensions case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Text
Imports CortexTypes

Partial Friend Class FilenameWithOverwrite
    Inherits coRTex.MyUserControl

    ''' <summary>
    ''' Filename returns this value; the setter, Reload, SetDefaultFilename and IsReady's E1 branch
    ''' all write it.
    ''' </summary>
    Private m_Filename As String
    ''' <summary>
    ''' True only while FileCombo_RefreshFilename rebuilds the combo.
    ''' </summary>
    Private m_bRefreshing As Boolean
    Private m_DefaultFilename As String
    ''' <summary>
    ''' Cached copy of the source, used by the Filename setter; Reload and IsReady read
    ''' g_iCollectionSource directly instead.
    ''' </summary>
    Private m_iSource As Integer
    Private m_bInit As Boolean

    Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        coRTex.Events.CollectionSourceChangedSubscribe(New coRTex.Events.OnCollectionSourceChangedEventHandler(AddressOf CollectionSourceChangedHandler))
        m_iSource = g_iCollectionSource

    End Sub

    ''' <summary>
    ''' Source 3 enables typed entry; any other source refills the combo from the current capture
    ''' file before readiness is rechecked.
    ''' </summary>
    Private Sub CollectionSourceChangedHandler(ByVal iSource As Integer)
        m_iSource = iSource
        TB_FileName.Enabled = iSource = 3
        CB_OverWriteOK.Enabled = iSource = 3
        If iSource = 3 Then
            TB_FileName.Visible = True
            CaptureFileCombo.Visible = False
        Else
            TB_FileName.Visible = False
            CaptureFileCombo.Visible = True
            FileCombo_RefreshFilename()
        End If
        CheckIfReady()
    End Sub

    Public Property Filename() As String

        Get
            Return m_Filename
        End Get
        Set(ByVal Value As String)
            ' Before g_bInit is set, assignments are dropped and m_Filename keeps its old value.
            If Not g_bInit Then Exit Property

            ' Source 3 only fills the text box. Other sources pause threads and load the file, and
            ' then m_Filename is set to Value even if Reload cleared it.
            If m_iSource = 3 Then
                TB_FileName.Text = Value
                CheckIfReady()
            Else
                Dim res As Integer = Threads_PossiblyPause()
                Reload(Value)
            End If
            m_Filename = Value
        End Set

    End Property

    Public Sub RefreshMe()
        CollectionSourceChangedHandler(g_iCollectionSource)
    End Sub


    Public Sub Reload(ByVal fName As String)
        ' Under SOURCE_E1 nothing is loaded and m_Filename is left untouched.
        If g_iCollectionSource = SOURCE_E1 Then
            CheckIfReady()
            Exit Sub
        End If

        Dim fInfo As FileInfo = Nothing
        Dim res As Integer
        Try
            fInfo = New FileInfo(fName)
        Catch ex As Exception
            fInfo = Nothing
        End Try

        res = Threads_PossiblyPause()

        ' A missing file clears the combo and the live capture name and passes the empty text to
        ' MainForm.
        If fInfo Is Nothing OrElse Not fInfo.Exists Then
            CaptureFileCombo.Text = ""
            Orion_ClearCaptureFilename(CAP_LIVE)
            My.Forms.MainForm.UseTheseRawVideoFiles(CaptureFileCombo.Text)
            m_Filename = ""
        Else
            ' Because of Option Compare Text, "Run.CAP" takes the .cap branch. For .vc1 only the
            ' bare name, without its folder, is passed on. Any other extension just shows a
            ' message.
            Select Case fInfo.Extension
                Case ".vc1"
                    Orion_ClearCaptureFilename(CAP_LIVE)
                    My.Forms.MainForm.UseTheseRawVideoFiles(fInfo.Name)
                Case ".cap"
                    My.Forms.MainForm.LoadCaptureLive(fInfo.FullName, False, False)
                Case Else
                    MsgBox(My.Resources.strSelectedFile & " " & fName & " " & My.Resources.strIsNotVCorCAP, MsgBoxStyle.OkOnly, Nothing)
            End Select
        End If

        m_Filename = fName
        CheckIfReady()
    End Sub

    ''' <summary>
    ''' Unchecking raises CheckedChanged, which recomputes readiness.
    ''' </summary>
    Public Sub SetNotReady()
        CB_OverWriteOK.Checked = False
    End Sub

    ''' <summary>
    ''' Results of the last readiness check, read by the host after Change.
    ''' </summary>
    Public m_Comment As String
    Public m_bReady As Boolean

    Private Sub CheckIfReady()
        m_bReady = IsReady()
        RaiseChange()
    End Sub

    Public Sub SetDefaultFilename(ByVal str As String)
        m_DefaultFilename = str
        TB_FileName.SetText(str)
        If g_iCollectionSource = SOURCE_E1 Then
            m_Filename = str
        End If
    End Sub

    Public Sub SetFilename(ByVal str As String)
        TB_FileName.Text = str
    End Sub

    ''' <summary>
    ''' Besides deciding readiness this sets control state and m_Comment, the reason when not ready.
    ''' Sources other than SOURCE_NONE, SOURCE_RAWFILES and SOURCE_E1 return False and leave m_Comment as it was.
    ''' </summary>
    Private Function IsReady() As Boolean
        Select Case g_iCollectionSource
            Case SOURCE_NONE
                ' Dummy source
                TB_FileName.Enabled = False
                CB_OverWriteOK.Visible = False
                m_Comment = My.Resources.strYouAreNeitherConnectedToCamerasOr
                Return False
            ' Example: text "run1", box unchecked, and run1.cap exists. The box is enabled, the
            ' overwrite comment is set, and the result is False. Once the box is checked, True is
            ' returned without testing the file.
            Case SOURCE_E1
                ' Real Source
                TB_FileName.Enabled = True
                CB_OverWriteOK.Visible = True
                If TB_FileName.Text = "" Then
                    ' No Filename specified
                    CB_OverWriteOK.Enabled = False
                    m_Comment = My.Resources.strThereIsNoFilenameSpecified
                    Return False
                End If

                If Not CB_OverWriteOK.Checked Then
                    ' The existence test uses the name plus ".cap", but m_Filename keeps the text
                    ' without the extension.
                    Dim c As String = TB_FileName.Text & ".cap"
                    m_Filename = TB_FileName.Text

                    If Filename_Exists(c) <> 0 Then
                        ' File exists, but overwrite not checked
                        CB_OverWriteOK.Enabled = True
                        m_Comment = My.Resources.strToOverwriteYouMustCheckTheBox
                        Return False
                    End If
                    ' File does not exist - No checkbox necessary for overwriting
                    CB_OverWriteOK.Enabled = False
                End If
                m_Comment = ""
                Return True
            Case SOURCE_RAWFILES
                ' Live 
                TB_FileName.Enabled = False
                CB_OverWriteOK.Visible = False
                m_Comment = ""
                Return True
        End Select
        Return False
    End Function

    Private Sub TB_FileName_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_FileName.Change
        CheckIfReady()
    End Sub

    Private Sub CB_OverWriteOK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_OverWriteOK.CheckedChanged
        CheckIfReady()
    End Sub

    Public Delegate Sub ChangeEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    Public Event Change As ChangeEventHandler

    Private Sub RaiseChange()
        RaiseEvent Change(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Lists the current directory's .cap files first, then its .vc1 files. An exception is shown
    ''' in a message box, and the list may be left partly filled.
    ''' </summary>
    Private Sub FileCombo_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CaptureFileCombo.DropDown
        Try
            CaptureFileCombo.Items.Clear()

            Dim di As DirectoryInfo = New DirectoryInfo(CurDir())
            Dim afi() As FileInfo = di.GetFiles
            Dim fi As FileInfo
            For Each fi In afi
                If (fi.Extension = ".cap") Then
                    CaptureFileCombo.Items.Add(fi.Name)
                End If
            Next
            For Each fi In di.GetFiles
                If (fi.Extension = ".vc1") Then
                    CaptureFileCombo.Items.Add(fi.Name)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(My.Resources.strExceptionThrownInFileSelectionCombo & " " & ex.ToString)
        End Try
    End Sub

    Private Sub FileCombo_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles CaptureFileCombo.DropDownClosed
        ' Closing with no selection restores the last accepted name. A selection goes through the
        ' Filename setter, which reloads the file.
        If CaptureFileCombo.SelectedIndex = -1 Then
            ' restore to current filename
            CaptureFileCombo.Text = Filename
        Else
            Filename = CaptureFileCombo.Text
        End If
    End Sub

    Public Sub FileCombo_RefreshFilename()
        m_bRefreshing = True
        Dim strFilename As New StringBuilder(MAX_PATH)
        Dim res As Integer
        ' A result of 0 means no live capture file, so the video filename is tried next. If both
        ' return 0, the combo stays empty.
        res = Orion_GetCaptureFilename(CAP_LIVE, strFilename)
        If res = 0 Then
            res = GetVideoFilename(strFilename)
        End If
        CaptureFileCombo.Items.Clear()
        If res <> 0 Then
            Filename_MakeRelative(strFilename)
            Dim strFN As String = strFilename.ToString
            ' A name ending in ".vc" gets "1" appended, giving ".vc1". For any other name, a note
            ' is added when the live manifest has no VC file.
            If strFN.EndsWith(".vc") Then
                strFN = strFN & "1"
            Else
                Dim manifest As New CaptureManifest
                manifest.ReadFromDLLLive()
                If manifest.VCFileName Is Nothing OrElse manifest.VCFileName.Length = 0 Then
                    strFN = strFN & " (" & My.Resources.strNoVCFilesLoaded & ")"
                End If
            End If
            CaptureFileCombo.Items.Add(strFN)
            CaptureFileCombo.SelectedIndex = 0
        End If
        m_bRefreshing = False
    End Sub

End Class
