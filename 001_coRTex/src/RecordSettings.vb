' Holds the recording options and an external trigger on a serial port. Most Record_ properties
' keep no state here: they forward to the GetSave_ and SetSave_ functions, then refresh the
' live-mode dashboard summary. The post-trigger limits are cached in shared fields, where -1 means
' "not yet read"; the getters fill them from the DLL on first use. The shared fields are common to
' every instance, but each instance owns its own serial port. ReadExtras applies every config
' value through its setter, and WriteExtras saves every value through its getter. The port's DSR
' falling edge starts or stops recording, depending on the global recording state.
Option Compare Text

Imports System.IO.Ports

Friend Class RecordSettings

    Public Shared m_nTypesSelected As Integer = 3
    Private Shared m_bOkayToOverwrite As Boolean = False
    Private Shared m_bAutoIncrement As Boolean = True
    Private Shared m_iMinDigits_TrialNumber As Integer = 1
    Private Shared m_bPostTriggerEnabled As Boolean = False
    Private Shared m_nPostTriggerMaxFrames As Integer = -1 ' default = uninitialized (uses default value from DLL)
    ''' <summary>
    ''' Like the frames cache, -1 means not yet read. The getter fills it, and the setter puts -1
    ''' back after a failed allocation.
    ''' </summary>
    Private Shared m_nPostTriggerMaxFileSize As Integer = -1
    Private Shared m_bTurnFanOffWhileRecording As Boolean = False
    Private Shared m_bVJoinCheckTemplateEnabled As Boolean = True
    ''' <summary>
    ''' Only creates the port. It stays closed until COMTriggerEnabled is set True or OpenCOMPort
    ''' runs, and PortName keeps the SerialPort default until it is assigned.
    ''' </summary>
    Public Sub New()
        m_COMTriggerPort = New SerialPort()
        m_COMTriggerPort.DtrEnable = True

        'these aren't used by our init script
        m_COMTriggerPort.ReadBufferSize = 1024
        m_COMTriggerPort.WriteBufferSize = 512
    End Sub
    ''' <summary>
    ''' The getter returns the shared cache, not the DLL's value, so it shows only the last value
    ''' set through this property (False at start).
    ''' </summary>
    Public Property PostTriggerEnabled() As Boolean
        Get
            Return m_bPostTriggerEnabled
        End Get
        Set(value As Boolean)
            m_bPostTriggerEnabled = value
            EVaRT_dll_Declarations.SetSave_PostTriggerMode(value)
            MainForm.ctlLiveModeDashBoard.RefreshSettingsSummary()
        End Set
    End Property

    Public Property PostTrigger_MaxFrames() As Integer
        Get
            ' The first read replaces the -1 marker with the DLL's value, so later reads skip
            ' PostTrigger_GetMaxFrames.
            If (m_nPostTriggerMaxFrames = -1) Then m_nPostTriggerMaxFrames = PostTrigger_GetMaxFrames()
            Return m_nPostTriggerMaxFrames
        End Get
        Set(value As Integer)
            Try
                ' The clamp runs before caching, so the cache and the DLL get the same value; for
                ' example, 100 becomes 256. The config default of 256 passes unchanged.
                If (value < 256) Then value = 256
                m_nPostTriggerMaxFrames = value
                PostTrigger_SetMaxFrames(m_nPostTriggerMaxFrames)
            Catch ex As Exception
                ' An exception only beeps, and the value cached on the line above is kept.
                Beep()
            End Try
        End Set
    End Property
    Public Property PostTrigger_MaxFileSize() As Integer
        Get
            If (m_nPostTriggerMaxFileSize = -1) Then m_nPostTriggerMaxFileSize = PostTrigger_GetMaxFileSize()
            Return m_nPostTriggerMaxFileSize
        End Get
        Set(value As Integer)
            Try
                ' Sizes below the minimum are raised to it, so 500000 becomes 1000000. The config
                ' default of 4000000 passes unchanged.
                If (value < 1000000) Then
                    value = 1000000
                End If
                m_nPostTriggerMaxFileSize = value
                Dim err As Integer = PostTrigger_SetMaxFileSize(m_nPostTriggerMaxFileSize)
                ' A nonzero return means the buffer could not be allocated. PostTrigger_Allocate
                ' is then called, and the cached size is cleared so the getter reads it from the DLL.
                If (err <> 0) Then
                    MsgBox("Unable to allocate memory for post trigger mode." & vbLf & _
                           "Resetting to default values")
                    PostTrigger_Allocate()
                    m_nPostTriggerMaxFileSize = -1
                End If
            Catch ex As Exception
                Beep()
                Return
            End Try
        End Set
    End Property
    ''' <summary>
    ''' OkayToOverwrite, TurnFanOffWhileRecording, AutoIncrement and MinDigits_TrialNumber only
    ''' store into shared fields. These four setters neither call the DLL nor refresh the dashboard.
    ''' </summary>
    Public Property OkayToOverwrite() As Boolean
        Get
            Return m_bOkayToOverwrite
        End Get
        Set(ByVal Value As Boolean)
            m_bOkayToOverwrite = Value
        End Set
    End Property

    Public Property TurnFanOffWhileRecording() As Boolean
        Get
            Return m_bTurnFanOffWhileRecording
        End Get
        Set(ByVal Value As Boolean)
            m_bTurnFanOffWhileRecording = Value
        End Set
    End Property
    Public Property AutoIncrement() As Boolean
        Get
            Return m_bAutoIncrement
        End Get
        Set(ByVal Value As Boolean)
            m_bAutoIncrement = Value
        End Set
    End Property
    Public Property MinDigits_TrialNumber() As Integer
        Get
            Return m_iMinDigits_TrialNumber
        End Get
        Set(ByVal Value As Integer)
            m_iMinDigits_TrialNumber = Value
        End Set
    End Property
    ''' <summary>
    ''' Nothing is cached: each read calls GetSave_Duration and each write goes straight to the DLL.
    ''' </summary>
    Public Property Duration() As Double
        Get
            Return GetSave_Duration()
        End Get
        Set(ByVal Value As Double)
            SetSave_Duration(Value)
            MainForm.ctlLiveModeDashBoard.RefreshSettingsSummary()
        End Set
    End Property

    ''' <summary>
    ''' Counts the ten recording flags afresh, so each read makes ten DLL calls. With the ReadExtras
    ''' defaults (VC, tracked binary and skeleton on), the count is 3.
    ''' </summary>
    Public ReadOnly Property Record_nTypesSelected() As Integer
        Get
            Dim nTypesSelected As Integer
            nTypesSelected = 0
            If Record_VC = True Then nTypesSelected += 1
            If Record_Analog = True Then nTypesSelected += 1
            If Record_Audio = True Then nTypesSelected += 1
            If Record_CyberGloves = True Then nTypesSelected += 1
            If Record_ReferenceVideo = True Then nTypesSelected += 1
            If Record_TrackedBinary = True Then nTypesSelected += 1
            If Record_TrackedAscii = True Then nTypesSelected += 1
            If Record_Skeleton = True Then nTypesSelected += 1
            If Record_Events = True Then nTypesSelected += 1
            If Record_Async = True Then nTypesSelected += 1
            Return nTypesSelected
        End Get
    End Property

    ''' <summary>
    ''' Every Record_ property follows this pattern. Because each setter refreshes
    ''' MainForm.ctlLiveModeDashBoard, that control must exist before any setter runs, including the
    ''' setters called from ReadExtras.
    ''' </summary>
    Public Property Record_VC() As Boolean
        Get
            Return GetSave_VCX()
        End Get
        Set(ByVal Value As Boolean)
            SetSave_VCX(Value)
            MainForm.ctlLiveModeDashBoard.RefreshSettingsSummary()
        End Set
    End Property

    Public Property Record_ReferenceVideo() As Boolean
        Get
            Return GetSave_AVI()
        End Get
        Set(ByVal Value As Boolean)
            SetSave_AVI(Value)
            MainForm.ctlLiveModeDashBoard.RefreshSettingsSummary()
        End Set
    End Property

    Public Property Record_Analog() As Boolean
        Get
            Return GetSave_ANB()
        End Get
        Set(ByVal Value As Boolean)
            SetSave_ANB(Value)
            MainForm.ctlLiveModeDashBoard.RefreshSettingsSummary()
        End Set
    End Property
    Public Property Record_Audio() As Boolean
        Get
            Return GetSave_WAV()
        End Get
        Set(ByVal Value As Boolean)
            SetSave_WAV(Value)
            MainForm.ctlLiveModeDashBoard.RefreshSettingsSummary()
        End Set
    End Property
    Public Property Record_TrackedBinary() As Boolean
        Get
            Return GetSave_TRB()
        End Get
        Set(ByVal Value As Boolean)
            SetSave_TRB(Value)
            MainForm.ctlLiveModeDashBoard.RefreshSettingsSummary()
        End Set
    End Property

    Public Property Record_TrackedAscii() As Boolean
        Get
            Return GetSave_TRC()
        End Get
        Set(ByVal Value As Boolean)
            SetSave_TRC(Value)
            MainForm.ctlLiveModeDashBoard.RefreshSettingsSummary()
        End Set
    End Property

    Public Property Record_Skeleton() As Boolean
        Get
            Return GetSave_GTR()
        End Get
        Set(ByVal Value As Boolean)
            SetSave_GTR(Value)
            MainForm.ctlLiveModeDashBoard.RefreshSettingsSummary()
        End Set
    End Property

    Public Property Record_Events() As Boolean
        Get
            Return GetSave_EVT()
        End Get
        Set(ByVal Value As Boolean)
            ' The license check applies only when turning events on, and turning them off always
            ' goes through. A refused True reaches the DLL as False, so a later WriteExtras also
            ' saves False.
            If (Value = True) AndAlso (Not IsBioFeedTrakLicensed()) Then
                ' enabled, but not bft license
                Value = False
            End If
            SetSave_EVT(Value)
            MainForm.ctlLiveModeDashBoard.RefreshSettingsSummary()
        End Set
    End Property

    Public Property Record_CyberGloves() As Boolean
        Get
            Return GetSave_CGV()
        End Get
        Set(ByVal Value As Boolean)
            SetSave_CGV(Value)
            MainForm.ctlLiveModeDashBoard.RefreshSettingsSummary()
        End Set
    End Property

    Public Property Record_Async() As Boolean
        Get
            Return GetSave_ADD()
        End Get
        Set(ByVal Value As Boolean)
            SetSave_ADD(Value)
            MainForm.ctlLiveModeDashBoard.RefreshSettingsSummary()
        End Set
    End Property

    ''' <summary>
    ''' Each value passes through its property setter, so reading at once updates the DLL and the
    ''' dashboard and may open the serial port. The port name is read before EnableExternalTrigger,
    ''' so the port opens under the stored name.
    ''' </summary>
    Public Sub ReadExtras(reader As ConfigFileReader)
        Record_VC = reader.ReadValue("Record_VC", True)
        Record_Analog = reader.ReadValue("Record_ANB", False)
        Record_ReferenceVideo = reader.ReadValue("Record_AVI", False)
        Record_Audio = reader.ReadValue("Record_WAV", False)
        Record_TrackedAscii = reader.ReadValue("Record_TRC", False)
        Record_TrackedBinary = reader.ReadValue("Record_TRB", True)
        Record_Events = reader.ReadValue("Record_EVT", False)
        ' The config key is Record_HTR, but the DLL call is SetSave_GTR. WriteExtras uses the same
        ' key, so the two must be changed together.
        Record_Skeleton = reader.ReadValue("Record_HTR", True)
        Record_CyberGloves = reader.ReadValue("Record_CGV", False)
        Record_Async = reader.ReadValue("Record_ADD", False)

        ' The current port name is its own default, so a missing key leaves the name unchanged.
        COMTriggerPortName = reader.ReadValue("ExternalTriggerPortName", COMTriggerPortName)
        ' If the port fails to open, OpenCOMPort shows a message and the trigger reads as
        ' disabled, because COMTriggerEnabled reflects IsOpen.
        COMTriggerEnabled = reader.ReadValue("EnableExternalTrigger", False)

        MinDigits_TrialNumber = reader.ReadValue("MinNumTrialDigits", 1)

        PostTriggerEnabled = reader.ReadValue("PostTriggerEnabled", False)
        PostTrigger_MaxFrames = reader.ReadValue("PostTriggerMaxFrames", 256)
        ' An allocation failure here shows a message box while the config is being read, and
        ' leaves the cached size at -1.
        PostTrigger_MaxFileSize = reader.ReadValue("PostTriggerMaxFileSize", 4000000)

        TurnFanOffWhileRecording = reader.ReadValue("TurnFanOffWhileRecording", False)


        ' legacy: from SavingForm (now deprecated)
        Duration = reader.ReadValue("Record_Duration", 60.0)
    End Sub
    ''' <summary>
    ''' Values come from the getters. So the Record_ flags and Duration are the DLL's current
    ''' values, EnableExternalTrigger is whether the port is open now, and a post-trigger limit
    ''' still at -1 is first read from the DLL.
    ''' </summary>
    Public Sub WriteExtras(writer As ConfigFileWriter)
        writer.WriteValue("Record_VC", Record_VC)
        writer.WriteValue("Record_ANB", Record_Analog)
        writer.WriteValue("Record_AVI", Record_ReferenceVideo)
        writer.WriteValue("Record_WAV", Record_Audio)
        writer.WriteValue("Record_TRC", Record_TrackedAscii)
        writer.WriteValue("Record_TRB", Record_TrackedBinary)
        writer.WriteValue("Record_EVT", Record_Events)
        writer.WriteValue("Record_HTR", Record_Skeleton)
        writer.WriteValue("Record_CGV", Record_CyberGloves)
        writer.WriteValue("Record_ADD", Record_Async)

        writer.WriteValue("ExternalTriggerPortName", COMTriggerPortName)
        writer.WriteValue("EnableExternalTrigger", COMTriggerEnabled)

        writer.WriteValue("MinNumTrialDigits", MinDigits_TrialNumber)

        writer.WriteValue("PostTriggerEnabled", PostTriggerEnabled)
        writer.WriteValue("PostTriggerMaxFrames", PostTrigger_MaxFrames)
        writer.WriteValue("PostTriggerMaxFileSize", PostTrigger_MaxFileSize)

        writer.WriteValue("TurnFanOffWhileRecording", TurnFanOffWhileRecording)

        ' legacy: from SavingForm (now deprecated)
        writer.WriteValue("Record_Duration", Duration)
    End Sub

#Region "External Trigger (using virtual COM-port)"
    ''' <summary>
    ''' WithEvents lets the Handles clauses below follow this field. Field initialisers run before
    ''' the constructor body, so New replaces Nothing with a port before any property is used.
    ''' </summary>
    Dim WithEvents m_COMTriggerPort As SerialPort = Nothing
    Public Property COMTriggerEnabled() As Boolean
        Get
            ' Reads the port's state rather than a stored flag, so a failed open shows as False.
            Return m_COMTriggerPort.IsOpen
        End Get
        Set(value As Boolean)
            If (value = True) Then
                OpenCOMPort()
            Else
                CloseCOMPort()
            End If
        End Set
    End Property
    Public Property COMTriggerPortName() As String
        Get
            Return m_COMTriggerPort.PortName
        End Get
        Set(value As String)
            ' SerialPort does not allow PortName to change while open, so an open port is closed,
            ' renamed and reopened. Under VB string comparison, Nothing and "" are equal, so both
            ' are ignored.
            If (COMTriggerEnabled = True) And (value <> Nothing) Then
                CloseCOMPort()
                m_COMTriggerPort.PortName = value
                OpenCOMPort()
            Else
                If (value <> Nothing) Then
                    m_COMTriggerPort.PortName = value
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' SerialPort raises this event on a worker thread, so the message box appears off the UI
    ''' thread.
    ''' </summary>
    Private Sub COMTriggerPort_ErrorReceived(sender As Object, e As SerialErrorReceivedEventArgs) Handles m_COMTriggerPort.ErrorReceived
        MsgBox("Error received from COM trigger: " & e.ToString())
    End Sub
    Private Sub COMTriggerPort_PinChanged(ByVal sender As Object, ByVal e As SerialPinChangedEventArgs) Handles m_COMTriggerPort.PinChanged
        If e.EventType <> SerialPinChange.DsrChanged Then Exit Sub
        ' Only a drop in DSR acts, so one pulse on the trigger line gives one toggle rather than
        ' two.
        If m_COMTriggerPort.DsrHolding = True Then Exit Sub  'ignore increasing events
        ' An edge while a recording is stopping is dropped, so a stop cannot be turned into a
        ' start before the recording has ended.
        If (g_iRecordingState = STATE_STOPPING) Then Exit Sub
        ' Any state other than RUNNING or STOPPED falls through without sending a message.
        If (g_iRecordingState = STATE_RUNNING) Then
            ' The message is passed as its offset from WM_USER.
            SendThisMessage(WM_STOP_RECORD - WM_USER, 0, 0)
        ElseIf (g_iRecordingState = STATE_STOPPED) Then
            SendThisMessage(WM_START_RECORD - WM_USER, 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Calling this on an open port does nothing. After a failed open the port stays closed, and
    ''' the error reaches the user only as a critical message box.
    ''' </summary>
    Public Sub OpenCOMPort()
        If (m_COMTriggerPort.IsOpen = False) Then
            Try
                m_COMTriggerPort.Open()
            Catch ex As Exception
                MsgBox("Unable to initialize COM port for the external trigger: " & ex.Message, MsgBoxStyle.Critical)
                Return
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Closing an already closed port does nothing, so this can be called in any state.
    ''' </summary>
    Public Sub CloseCOMPort()
        If m_COMTriggerPort.IsOpen Then
            m_COMTriggerPort.Close()
        End If
    End Sub
    ''' <summary>
    ''' SerialPort keeps RtsEnable while closed and applies it when the port opens, so this can be
    ''' called before OpenCOMPort.
    ''' </summary>
    Public Sub SetCOMRtsEnable(enable As Boolean)
        m_COMTriggerPort.RtsEnable = enable
    End Sub

#End Region 'External trigger (virtual COM-port)

End Class
