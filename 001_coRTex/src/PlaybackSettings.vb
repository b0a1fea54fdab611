' Exposes one shared instance of a user control that shows and edits playback options held by the
' native library: the raw-file speed mode, a debug-looping flag, and the AVI and WAV frame
' offsets. RefreshMe pulls the current values from the library into the controls, and the event
' handlers push user edits back through the shared setters. Every handler returns early until
' g_bInit is set, so control changes made during start-up never reach the library. The looping
' flag is cached in m_bLoopRaw and is cleared whenever speed option 1 is chosen.
Option Strict On
Option Explicit On

Friend Class PlaybackSettings
    Inherits MyUserControl

    Private Shared m_bLoopRaw As Boolean = False
    ''' <summary>
    ''' Created on first use of the class; because the constructor is private, every shared member
    ''' works against this one control.
    ''' </summary>
    Private Shared m_Me As New PlaybackSettings

    Public Shared Function GetRef() As PlaybackSettings
        Return m_Me
    End Function
    Private Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Shared Sub RefreshMe()
        Dim speedOpt As Integer
        speedOpt = EVaRT_dll_Declarations.RawFiles_GetSpeedOption()
        ' Option 1 maps to the CPU-speed button and disables looping; any other value, not only 2,
        ' selects the real-time button.
        If (speedOpt = 1) Then
            m_Me.radiobutton_CPU_Speed.Checked = True
            m_Me.DebugLooping.Enabled = False
            m_bLoopRaw = False
        Else
            m_Me.radiobutton_Real_Time.Checked = True
            m_Me.DebugLooping.Enabled = True
        End If
        If (m_bLoopRaw = True) Then
            m_Me.DebugLooping.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            m_Me.DebugLooping.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        ' Setting Value raises ValueChanged and re-enters the handlers, which act only once
        ' g_bInit is set; a value outside the control's Minimum and Maximum throws.
        m_Me.AVIFrameOffsetUpDown.Value = EVaRT_dll_Declarations.ViewVideo_GetFrameOffset()
        m_Me.WAVFrameOffsetUpDown.Value = EVaRT_dll_Declarations.ViewVideo_GetWavFrameOffset()
    End Sub

    Private ReadOnly Property Initialized As Boolean
        Get
            Return g_bInit AndAlso (m_Me IsNot Nothing)
        End Get
    End Property

    Public Shared ReadOnly Property RawFilesPlaybackSpeed() As Integer
        Get
            Return EVaRT_dll_Declarations.RawFiles_GetSpeedOption()
        End Get
    End Property

    Public Shared Property DebugLoopingEnabled() As Boolean
        Get
            Return m_bLoopRaw
        End Get
        Set(ByVal Value As Boolean)
            m_bLoopRaw = Value
            ' CInt(True) is -1 in Visual Basic, so the library receives -1 or 0.
            EVaRT_dll_Declarations.SetDebugLooping(CInt(Value))
        End Set
    End Property

    Public Shared ReadOnly Property AVIFrameOffset As Integer
        Get
            Return EVaRT_dll_Declarations.ViewVideo_GetFrameOffset()
        End Get
    End Property
    Public Shared ReadOnly Property WAVFrameOffset As Integer
        Get
            Return EVaRT_dll_Declarations.ViewVideo_GetWavFrameOffset()
        End Get
    End Property

    Public Shared Sub SetAVIFrameOffset(ByVal val As Short)
        EVaRT_dll_Declarations.ViewVideo_SetFrameOffset(val)
        ' Only the AVI offset is also stored in the layout manager; the WAV setter updates the
        ' library alone.
        m_LayoutManager.SetFlagValue(TYPE_AVI, "FrameOffset", val, "UI")
    End Sub

    Public Shared Sub SetWAVFrameOffset(ByVal val As Short)
        EVaRT_dll_Declarations.ViewVideo_SetWavFrameOffset(val)
    End Sub

    Private Sub radiobutton_CPU_Speed_CheckedChanged(sender As Object, e As EventArgs) Handles radiobutton_CPU_Speed.CheckedChanged
        If (Initialized = False) Then Return
        EVaRT_dll_Declarations.RawFiles_SetSpeedOption(1)

        ' Unchecking raises CheckStateChanged, which then clears m_bLoopRaw.
        DebugLooping.Checked = False
        DebugLooping.Enabled = False
    End Sub

    Private Sub radiobutton_Real_Time_CheckedChanged(sender As Object, e As EventArgs) Handles radiobutton_Real_Time.CheckedChanged
        If (Initialized = False) Then Return
        EVaRT_dll_Declarations.RawFiles_SetSpeedOption(2)
        DebugLooping.Enabled = True
    End Sub

    Private Sub DebugLooping_CheckStateChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles DebugLooping.CheckStateChanged
        If (Initialized = False) Then Return
        ' Unchecked gives False, while Checked and Indeterminate give True; this updates only the
        ' cached flag and does not call SetDebugLooping.
        m_bLoopRaw = CBool(DebugLooping.CheckState)
    End Sub

    Private Sub AVIFrameOffsetUpDown_ValueChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles AVIFrameOffsetUpDown.ValueChanged
        If (Initialized = False) Then Return
        ' CShort rounds halves to even, so 2.5 becomes 2, and it throws OverflowException outside
        ' -32768 to 32767.
        SetAVIFrameOffset(CShort(AVIFrameOffsetUpDown.Value))
    End Sub

    Private Sub WAVFrameOffsetUpDown_ValueChanged(sender As Object, e As EventArgs) Handles WAVFrameOffsetUpDown.ValueChanged
        If (Initialized = False) Then Return
        SetWAVFrameOffset(CShort(WAVFrameOffsetUpDown.Value))
    End Sub
End Class
