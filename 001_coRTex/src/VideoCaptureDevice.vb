' Wraps a native video capture device handle, passing each property and method to a matching
' ViewVideo_ function. Text comparison makes the string checks in SetAudioSource and
' SetVideoCompression ignore case. Any VideoCaptureDeviceEditor stored in Tag is told about
' changes: a reset for audio, compression and save-path changes, and a refresh for the enabled and
' interlace flags.
Option Compare Text

''' <summary>
''' Each constant equals the literal key passed to DisplayNameAttributeLocalizer on the matching
''' property of VideoCaptureDevice.
''' </summary>
Friend Class VideoCaptureDeviceResourceStrings

    Public Const FriendlyNameString = "strFriendlyName"

    Public Const VideoCompressionString = "strVideoCompression"

    Public Const PreferredFormatString = "strPreferredFormat"

    Public Const ForceInterlacedString = "strForceInterlaced"

    Public Const AudioSourceString = "strAudioSource"
End Class

Friend Class VideoCaptureDevice
    ''' <summary>
    ''' Stays zero until the constructor stores the caller's handle, and every native call in the
    ''' class passes it.
    ''' </summary>
    Dim m_Handle As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' Only a VideoCaptureDeviceEditor here has any effect, and other objects are ignored by
    ''' SendUpdate and SendReset.
    ''' </summary>
    Public Tag As Object

    Public Sub New(ByVal DeviceHandle As IntPtr)
        m_Handle = DeviceHandle
    End Sub

    ''' <summary>
    ''' The device tree is updated before the native reset, and the result is true only when the
    ''' native call returns 0.
    ''' </summary>
    Public Function Reset() As Boolean
        MainForm.ctlDevicesPanel.DevicesTree.UpdateMe()
        Return (ViewVideo_ResetDevice(m_Handle) = 0)
    End Function

    Public Sub SendUpdate()
        If Me.Tag IsNot Nothing Then
            If TypeOf Me.Tag Is VideoCaptureDeviceEditor Then
                Dim CurrentEditor As VideoCaptureDeviceEditor = CType(Tag, VideoCaptureDeviceEditor)
                CurrentEditor.RefreshMe()
            End If
        End If
    End Sub

    Public Function SendReset() As Boolean
        ' With no editor attached this returns True, so the setters that call it report success.
        If Me.Tag IsNot Nothing AndAlso TypeOf Tag Is VideoCaptureDeviceEditor Then
            Return CType(Tag, VideoCaptureDeviceEditor).Reset()
        End If
        Return True
    End Function

    Public Sub SetUsingSaveFilePath(ByVal bUsing As Boolean)
        ViewVideo_SetUsingSaveFilePath(m_Handle, bUsing)
        SendReset() ' Necessary to reconnect the video feed
    End Sub

    Public Function GetUsingSaveFilePath() As Boolean
        Dim bUsing As Integer = 0
        ' A nonzero native status is reported as False, the same as "not using a save path", so a
        ' failed call cannot be told apart from a cleared flag.
        If ViewVideo_GetUsingSaveFilePath(m_Handle, bUsing) <> 0 Then
            Return False
        Else
            Return (bUsing <> 0)
        End If
    End Function

    Public Sub SetSaveFilePath(ByVal sPath As String)
        ViewVideo_SetSaveFilePath(m_Handle, sPath)
        SendReset() ' Necessary to reconnect the video feed
    End Sub

    Public Function GetSaveFilePath() As String
        Dim sPath As New System.Text.StringBuilder(255)
        ViewVideo_GetSaveFilePath(m_Handle, sPath)
        Return sPath.ToString
    End Function

    Public Function IsEmbeddedAudioSupported() As Boolean
        Return (ViewVideo_IsEmbeddedAudioSupported(m_Handle) <> 0)
    End Function

    Public Function SetAudioSource(ByVal Source As String) As Boolean
        ' The current source is read first so the feed is reset only on a real change. For
        ' example, "Mic" and "mic" compare equal under Option Compare Text, so no reset happens.
        Dim CurrentSource As New System.Text.StringBuilder(260)
        ViewVideo_GetAudioSource(m_Handle, CurrentSource)
        If CurrentSource.ToString <> Source Then
            ViewVideo_SetAudioSource(m_Handle, Source)
            Return SendReset()
        End If

        Return True
    End Function

    ''' <summary>
    ''' Unlike the audio and compression setters, this neither checks the current value nor resets
    ''' the editor.
    ''' </summary>
    Public Sub SetPreferredFormat(ByVal Format As DVVideoFormat)
        ViewVideo_SetPreferredFormat(m_Handle, Format)
    End Sub

    Public Function IsFormatSupported(ByVal Format As DVVideoFormat) As Boolean
        Return (ViewVideo_IsFormatSupported(m_Handle, Format) <> 0)
    End Function

    Public Function SetVideoCompression(ByVal CompressionName As String) As Boolean
        ' Same read, compare and reset pattern as SetAudioSource, again ignoring case.
        Dim CurrentCompression As New System.Text.StringBuilder(260)
        ViewVideo_GetVideoCompression(m_Handle, CurrentCompression)
        If CurrentCompression.ToString <> CompressionName Then
            ViewVideo_SetVideoCompression(m_Handle, CompressionName)
            Return SendReset()
        End If

        Return True
    End Function

    Public ReadOnly Property Name() As String
        Get
            Dim sName As New System.Text.StringBuilder(260)
            ViewVideo_GetDeviceName(m_Handle, sName)
            Return sName.ToString
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strAudioSource")>
    Public ReadOnly Property AudioSource() As String
        Get
            Dim AudSrc As New System.Text.StringBuilder(260)
            ViewVideo_GetAudioSource(m_Handle, AudSrc)
            Return AudSrc.ToString
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strVideoCompression")>
    Public ReadOnly Property VideoCompression() As String
        Get
            Dim sName As New System.Text.StringBuilder(260)
            ViewVideo_GetVideoCompression(m_Handle, sName)
            Return sName.ToString
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strPreferredFormat")>
    Public ReadOnly Property PreferredFormat() As DVVideoFormat
        Get
            ' Starts at the enum's default value, which is returned if the native call leaves it
            ' unchanged.
            Dim Format As DVVideoFormat
            ViewVideo_GetPreferredFormat(m_Handle, Format)
            Return Format
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strFriendlyName")>
    Public Property FriendlyName() As String
        Get
            Dim sAlias As New System.Text.StringBuilder(260)
            ' The alias is looked up by the device name from the Name property, not by the handle,
            ' so each access also makes a native name query.
            ViewVideo_GetAlias(Name, sAlias)

            Return sAlias.ToString
        End Get
        Set(ByVal sAlias As String)
            ViewVideo_SetAlias(Name, sAlias)
        End Set
    End Property

    Public Property Enabled() As Boolean
        Get
            Return (ViewVideo_GetEnabled(m_Handle) <> 0)
        End Get
        Set(ByVal bEnabled As Boolean)
            ' Changing the enabled state only refreshes the attached editor and does not reset the
            ' feed.
            ViewVideo_SetEnabled(m_Handle, bEnabled)
            SendUpdate()
        End Set
    End Property

    <DisplayNameAttributeLocalizer("strForceInterlaced")>
    Public Property ForceInterlaced() As Boolean
        Get
            Return (ViewVideo_GetForceInterlaced(m_Handle) <> 0)
        End Get
        Set(ByVal bForce As Boolean)
            ViewVideo_SetForceInterlaced(m_Handle, bForce)
            SendUpdate()
        End Set
    End Property

    Public Sub MakeSelected()
        ViewVideo_SetSelection(m_Handle)
    End Sub
End Class
