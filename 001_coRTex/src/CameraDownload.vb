' Downloads camera software to the connected cameras in one of two ways. The legacy way reboots
' the cameras into a mode that accepts software over FTP. The Raptor way lets the user pick a .cam
' or .ace file and runs the download on a worker thread while the UI keeps pumping messages.
' During a Raptor download, status-bar messages that look like "Camera N:" are copied into the
' progress box. The download method and camera group are kept only in radio buttons and saved
' through ReadExtras/WriteExtras; m_gettingStatusBarEvents and m_showProgressMessages are cleared
' together on close, on refresh and when a download fails to start.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Drawing.Graphics
Imports System.Threading
Imports System.IO
Imports System.IO.File
Imports System.Text
Imports System.Text.RegularExpressions
Imports DevComponents.DotNetBar

Friend Class CameraDownload
	Inherits SmartForm


    ''' <summary>
    ''' Holds two filter entries; FilterIndex = 1 in PrepareFileDialog makes the .cam entry the
    ''' default.
    ''' </summary>
    Private Const CAMERA_FILE_FILTER As String = "Raptor Series Software (.cam)|*.cam|CAR Series Softare (.ace)|*.ace"
    Private Const CAMERA_SW_FOLDER As String = "CameraSoftware"

    ''' <summary>
    ''' Keeps subscribe and unsubscribe paired, so ConnectToStatusBar never adds the handler twice
    ''' or removes one that was never added.
    ''' </summary>
    Private m_gettingStatusBarEvents As Boolean = False
    Private m_showProgressMessages As Boolean = False
    ''' <summary>
    ''' Set for as long as DownloadThread.Start is pumping messages, so a second click on
    ''' btnSelectFile during that time is ignored.
    ''' </summary>
    Private m_downloading As Boolean = False
#Region "Form Overrides"

    ''' <summary>
    ''' Calls Eagle_DownloadExecutable2 on a separate thread, while Start holds the calling UI code
    ''' in a message-pumping loop until the worker stores a result.
    ''' </summary>
    Private Class DownloadThread

        Public Sub New(ByVal path As String, ByVal group As Integer, ByVal type As Integer)
            m_path = path
            m_group = group
            m_type = type
        End Sub

        Public Function Start() As Integer

            MainForm.ToolStripMenuItem_TwoD_ShowGreyscaleImage.Checked = False
            ' -2 marks the result as still pending; the loop below exits as soon as the worker
            ' writes any other value into m_result.
            m_result = -2
            Try
                Dim thread As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf DownloadExecutable))

                thread.Start()
                ' DoEvents keeps the form responsive, so status-bar messages reach tbProgress
                ' during the download; it also lets clicks re-enter the form, which m_downloading
                ' guards against.
                While m_result = -2
                    System.Windows.Forms.Application.DoEvents()
                End While
            Catch e1 As System.Exception
                ' Returned as -1 when creating or starting the thread throws, the same value
                ' StartRaptorDownload treats as a failure to start.
                m_result = -1
            End Try
            Return m_result
        End Function

        Private Sub DownloadExecutable()
            m_result = Eagle_DownloadExecutable2(m_path, m_group, m_type)
        End Sub

        Private m_path As String
        Private m_group As Integer
        Private m_type As Integer
        Private m_result As Integer
    End Class

    Public Enum DownloadMethod
        LegacyCameras = 1
        RaptorCameras = 2
    End Enum
    ''' <summary>
    ''' The CameraGroup getter never returns CurrentCamera, and its setter maps every value other
    ''' than SelectedCameras to AllCameras.
    ''' </summary>
    Public Enum SelectedCameraGroup
        CurrentCamera = 1
        SelectedCameras = 2
        AllCameras = 3
    End Enum

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.DownloadType = DownloadMethod.RaptorCameras
        Me.CameraGroup = SelectedCameraGroup.SelectedCameras

        ' The match is not anchored, so "Camera 12: flash written" matches anywhere inside a
        ' status message.
        m_regEx = New Regex("Camera (\d)+:")

    End Sub

#End Region

    ''' <summary>
    ''' The values are passed as the type argument of Eagle_DownloadExecutable2; StartRaptorDownload
    ''' uses only FirmwareImage and CarImage.
    ''' </summary>
    Private Enum RaptorImageTypes
        SoftwareOnlyImage = 1
        HardwareOnlyImage = 2
        FirmwareImage = 3
        CarImage = 4
    End Enum

#Region "Public Interface"

    ''' <summary>
    ''' Has no backing field; the radio buttons are the only store, so setting the property is also
    ''' what updates the UI.
    ''' </summary>
    Public Property DownloadType() As DownloadMethod
        Get

            If rbLegacyType.Checked Then
                Return DownloadMethod.LegacyCameras
            Else
                Return DownloadMethod.RaptorCameras
            End If
        End Get
        Set(ByVal value As DownloadMethod)
            If (value = DownloadMethod.LegacyCameras) Then
                rbLegacyType.Checked = True
            Else
                rbRaptorType.Checked = True
            End If
        End Set
    End Property
    Public Property CameraGroup() As SelectedCameraGroup
        Get

            If rbSelectedCameras.Checked Then
                Return SelectedCameraGroup.SelectedCameras
            Else
                Return SelectedCameraGroup.AllCameras
            End If
        End Get
        Set(ByVal value As SelectedCameraGroup)
            If value = SelectedCameraGroup.SelectedCameras Then
                rbSelectedCameras.Checked = True
            Else
                rbAllCameras.Checked = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Enables the Raptor controls when Raptor is checked, otherwise only the legacy start button.
    ''' It runs from rbRaptorType.CheckedChanged, which fires on both check and uncheck, so
    ''' switching to legacy also updates the UI.
    ''' </summary>
    Private Sub UpdateUI()
        Dim dlgEnabled = rbRaptorType.Checked
        grpWhichCameras.Enabled = dlgEnabled
        btnSelectFile.Enabled = dlgEnabled
        grpProgress.Enabled = dlgEnabled
        btnStartLegacyProcess.Enabled = Not dlgEnabled
    End Sub

#End Region

#Region "Control Event Handlers"
    Private Sub rbRaptorType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRaptorType.CheckedChanged
        UpdateUI()
    End Sub

    Private Sub btnStartLegacyProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartLegacyProcess.Click

        StartLegacyDownload()
    End Sub

    ''' <summary>
    ''' The user must confirm with OK; the form then closes before Eagle_RomToRam runs, with a wait
    ''' cursor shown for the length of that call.
    ''' </summary>
    Private Sub StartLegacyDownload()
        Dim text = "This will cause the cameras to reboot into a mode where they are ready" & ControlChars.Cr & _
                    "to accept new software via the FTP program." & ControlChars.Cr & ControlChars.Cr & _
                    "1) WARNING:  Do not turn power OFF to the cameras until" & ControlChars.Cr & _
                    "     1: Software is downloaded AND" & ControlChars.Cr & _
                    "     2: ALL the cameras are rebooted." & ControlChars.Cr & ControlChars.Cr & _
                    "2) Type in each camera's IP Address, User=(none), Password=<blank>" & ControlChars.Cr & ControlChars.Cr & _
                    "3) The cameras will reboot automatically and show their camera number." & ControlChars.Cr & ControlChars.Cr & _
                    "4) Press Download again if you get a ""send failed"" message." & ControlChars.Cr
        Dim response = MsgBox(text, MsgBoxStyle.OkCancel, "Start Download Process")

        If response <> MsgBoxResult.Ok Then
            Return
        End If

        Me.Close()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Eagle_RomToRam()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
#End Region

#Region "File Selection Dialog Management"
    Private Sub PrepareFileDialog()
        dlgSelectFile.CheckFileExists = True
        dlgSelectFile.CheckPathExists = True
        dlgSelectFile.Filter = CAMERA_FILE_FILTER
        dlgSelectFile.FilterIndex = 1
        dlgSelectFile.Multiselect = False
        dlgSelectFile.Title = "Select Camera Software"
        dlgSelectFile.RestoreDirectory = True
        SetInitialDirectory()
    End Sub
    Private Sub SetInitialDirectory()
        Dim initialFolder As String
        initialFolder = My.Application.Info.DirectoryPath + "\" + CAMERA_SW_FOLDER
        ' Applied only while InitialDirectory is still empty and the CameraSoftware folder exists
        ' next to the application, so it is set once and a missing folder leaves the dialog's
        ' default.
        If (dlgSelectFile.InitialDirectory.Length = 0) AndAlso Directory.Exists(initialFolder) Then
            dlgSelectFile.InitialDirectory = initialFolder
        End If
    End Sub

    ''' <summary>
    ''' Shows dialog used to select file to download to cameras.
    ''' </summary>
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        If m_downloading Then
            Return
        End If
        ' The real-time check comes first, so a running system is reported even when the cameras
        ' are connected.
        If IsRealTime() Then
            MessageBox.Show("Please pause the system before starting software download", "System Must be Paused", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf ConnectedToCameras() Then
            ShowRaptorInstructions()
            StartRaptorDownload()
        Else
            MessageBox.Show("Please connect to cameras before starting software download", "Connect to Cameras First", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ShowRaptorInstructions()
        Dim text = "Instructions for downloading software to Raptor cameras:" & vbCr & vbCr & _
                    "1) Select the file to download" & vbCr & _
                    "2) Each camera will confirm when it has downloaded the file successfully" & vbCr & _
                    "3) Wait for each camera to confirm that it has successfully written the file to flash" & vbCr & _
                    "4) Reboot the cameras once all of them have confirmed their flash writing is complete" & vbCr & vbCr & _
                    "IMPORTANT: Do not cycle power while any camera is in the flash writing process"

        MessageBox.Show(text, "Raptor Download Instructions", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Subscribes to the status bar before the download starts, so messages the cameras send during
    ''' the download are captured. The file suffix picks the image type, and the blocking Start call
    ''' returns the download result.
    ''' </summary>
    Private Sub StartRaptorDownload()
        Dim ret As System.Windows.Forms.DialogResult = Nothing
        Dim result As Integer
        Dim th As DownloadThread = Nothing
        PrepareFileDialog()
        ret = Me.dlgSelectFile.ShowDialog(MainForm)
        If ret = Windows.Forms.DialogResult.OK Then
            tbProgress.Clear()
            m_showProgressMessages = True
            ConnectToStatusBar(True)
            Dim format As New StringBuilder(256)
            Filename_GetSuffix(dlgSelectFile.FileName, format)
            Dim suffix As String = format.ToString()
            ' Option Compare Text makes this comparison case-insensitive, so "ACE" also matches.
            ' Any other suffix leaves th as Nothing and result becomes -1.
            If suffix = "ace" Then
                th = New DownloadThread(Me.dlgSelectFile.FileName, Me.CameraGroup, RaptorImageTypes.CarImage)
            ElseIf suffix = "cam" Then
                th = New DownloadThread(Me.dlgSelectFile.FileName, Me.CameraGroup, RaptorImageTypes.FirmwareImage)
            End If
            If Not th Is Nothing Then
                m_downloading = True
                Try
                    result = th.Start()
                Finally
                    m_downloading = False
                End Try
            Else
                result = -1
            End If
            ' Only -1 unsubscribes and warns. Any other result leaves progress messages on, so
            ' later camera confirmations keep appearing until the form closes or is refreshed.
            If result = -1 Then
                m_showProgressMessages = False
                ConnectToStatusBar(False)
                MessageBox.Show("Download could not start, please see status bar for details", "Download Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

    End Sub
#End Region

#Region "Event Handling"

    Private Function ConnectedToCameras() As Boolean
        ' True only while the raw data source is SOURCE_E1.
        ConnectedToCameras = (RawData_GetSource() = SOURCE_E1)
    End Function

    Private Sub ConnectToStatusBar(ByVal connect As Boolean)
        Try
            If connect And Not m_gettingStatusBarEvents Then
                coRTex.Events.StatusBarUpdateSubscribe(New coRTex.Events.OnStatusBarUpdateEventHandler(AddressOf StatusBarEventHandler))
                m_gettingStatusBarEvents = True
            ElseIf Not connect And m_gettingStatusBarEvents Then
                'Status bar update handling is still in the old style
                coRTex.Events.StatusBarUpdateUnsubscribe(New coRTex.Events.OnStatusBarUpdateEventHandler(AddressOf StatusBarEventHandler))
                m_gettingStatusBarEvents = False
            End If
        Catch ex As Exception
            ' Cleared on failure, so the next call with connect = True tries to subscribe again.
            m_gettingStatusBarEvents = False
        End Try
    End Sub


    Dim m_regEx As Regex

    Private Sub StatusBarEventHandler(ByVal msg As String)
        ' Both conditions must hold: progress messages must be switched on and the text must match
        ' the "Camera N:" pattern; anything else is dropped silently.
        If m_showProgressMessages AndAlso MessageIsFromCamera(msg) Then
            tbProgress.AppendText(msg & ControlChars.CrLf)
        End If
    End Sub

    Private Function MessageIsFromCamera(ByVal msg As String) As Boolean
        Return m_regEx.IsMatch(msg)
    End Function


    ''' <summary>
    ''' Missing keys fall back to the Raptor and SelectedCameras names. An unparsable value makes
    ''' Enum.Parse throw, which resets both settings to those defaults. Option Strict Off allows the
    ''' Object result of Enum.Parse to be assigned to the enum properties.
    ''' </summary>
    Protected Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
        Try
            Dim value = reader.ReadValue("DownloadType", DownloadMethod.RaptorCameras.ToString)
            Me.DownloadType = [Enum].Parse(Me.DownloadType.GetType, value)
            value = reader.ReadValue("CameraGroup", SelectedCameraGroup.SelectedCameras.ToString)
            Me.CameraGroup = [Enum].Parse(Me.CameraGroup.GetType, value)
        Catch ex As Exception
            'Press on regardless
            Me.DownloadType = DownloadMethod.RaptorCameras
            Me.CameraGroup = SelectedCameraGroup.SelectedCameras
        End Try
    End Sub
    ''' <summary>
    ''' Writes the enum names, which is the format ReadExtras parses back with Enum.Parse.
    ''' </summary>
    Protected Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)
        writer.WriteValue("DownloadType", Me.DownloadType.ToString)
        writer.WriteValue("CameraGroup", Me.CameraGroup.ToString)
    End Sub


    ''' <summary>
    ''' Stops progress output and unsubscribes, so no handler stays registered to a closed form.
    ''' </summary>
    Public Sub CameraDownload_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        m_showProgressMessages = False
        ConnectToStatusBar(False)
    End Sub


    ''' <summary>
    ''' Restores the form's idle state: no subscription, no progress messages and an empty progress
    ''' box.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        m_showProgressMessages = False
        ConnectToStatusBar(False)
        tbProgress.Clear()
    End Sub
#End Region

End Class
