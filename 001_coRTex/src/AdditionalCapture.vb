''' <summary>
''' Wraps one additional capture held by the native library and exposes its file name, 3D visibility
''' and offset, shading, opacity and trigger settings as properties for a property editor. Every
''' property reads or writes straight through a native call using the stored handle, so no values
''' are cached in this class. The constructor stores the handle and then builds the ordered list of
''' displayed properties. Changing TriggerMode rebuilds that list and raises
''' DisplayedPropertiesChanged so a view can refresh. Which trigger fields are listed depends on the
''' program mode and on the current trigger mode.
''' </summary>
Friend Class AdditionalCapture
    Inherits coRTex.OrderedPropertyTypeDescriptor

    ''' <summary>
    ''' Handle passed as the first argument to every native call; it is set once in the constructor
    ''' and not changed afterwards.
    ''' </summary>
    Private m_Handle As IntPtr
    Public Sub New(ByVal Handle As IntPtr)
        m_Handle = Handle

        ' Must run after m_Handle is set, because building the list reads TriggerMode through the
        ' handle. No outside handler can be attached yet, so the event raised at its end reaches
        ' no listener here.
        SetDisplayedProperties()
    End Sub

    Public ReadOnly Property Handle As IntPtr
        Get
            Return m_Handle
        End Get
    End Property

    ''' <summary>
    ''' File name of the additional capture, without its folder.
    ''' </summary>
    ''' 
    Public ReadOnly Property CaptureFileName As String
        Get
            ' Derived from the full path, so each read still makes the native call in
            ' CaptureFileFullPath.
            Return IO.Path.GetFileName(Me.CaptureFileFullPath)
        End Get
    End Property

    ''' <summary>
    ''' File name of the additional capture, absolute path.
    ''' </summary>
    ''' 
    Public ReadOnly Property CaptureFileFullPath As String
        Get
            ' The buffer is given a capacity of MAX_PATH and the native call fills it; the result
            ' is whatever text the buffer holds afterwards.
            Dim strFileName As New Text.StringBuilder(MAX_PATH)
            EVaRT_dll_Declarations.Orion_AdditionalCapture_GetFileName(m_Handle, strFileName)
            Return strFileName.ToString
        End Get
    End Property

    <System.ComponentModel.DisplayName("Visible in 3d")> _
    Public Property Visible3d As Boolean
        Get
            'only takes action if/when type is 3D
            If (GlobalScope.GetMajorType(MainForm.GraphicsControl.GetPaneDataType(0)) = TYPE_3D) Then

                ' Both getter and setter look only at the first pane: its data type decides
                ' whether 3D applies, and its context is passed along with the handle.
                Dim iContext As Integer = MainForm.GraphicsControl.GetPaneContextByIndex(0)

                ' The native call returns an integer, and any nonzero value counts as visible.
                Return EVaRT_dll_Declarations.Orion_AdditionalCapture_GetVisible3d(m_Handle, iContext) <> 0
            Else
                ' When the first pane is not 3D the getter reports False whatever the stored
                ' setting is, and the setter ignores the value.
                Return False
            End If
        End Get
        Set(Value As Boolean)
            'only takes action if/when type is 3D
            If (GlobalScope.GetMajorType(MainForm.GraphicsControl.GetPaneDataType(0)) = TYPE_3D) Then

                Dim iContext As Integer = MainForm.GraphicsControl.GetPaneContextByIndex(0)

                EVaRT_dll_Declarations.Orion_AdditionalCapture_SetVisible3d(m_Handle, iContext, Value)
            End If
        End Set
    End Property

    <System.ComponentModel.DisplayName("3d Offset X")> _
    Public Property Offset3dX As Single
        Get
            Dim fX As Single, fY As Single, fZ As Single

            ' The native call fills all three axes at once; this getter keeps only X, and the Y
            ' and Z getters repeat the same read.
            EVaRT_dll_Declarations.Orion_AdditionalCapture_GetOffset3d(m_Handle, fX, fY, fZ)

            Return fX
        End Get
        Set(Value As Single)
            Dim fX As Single, fY As Single, fZ As Single

            ' Reads the current offset first so that writing back replaces only X; an offset of
            ' (1, 2, 3) set with Value 5 becomes (5, 2, 3).
            EVaRT_dll_Declarations.Orion_AdditionalCapture_GetOffset3d(m_Handle, fX, fY, fZ)

            EVaRT_dll_Declarations.Orion_AdditionalCapture_SetOffset3d(m_Handle, Value, fY, fZ)
        End Set
    End Property

    <System.ComponentModel.DisplayName("3d Offset Y")> _
    Public Property Offset3dY As Single
        Get
            Dim fX As Single, fY As Single, fZ As Single

            EVaRT_dll_Declarations.Orion_AdditionalCapture_GetOffset3d(m_Handle, fX, fY, fZ)

            Return fY
        End Get
        Set(Value As Single)
            Dim fX As Single, fY As Single, fZ As Single

            ' Same read-then-write pattern, so only Y changes and X and Z are written back
            ' unchanged.
            EVaRT_dll_Declarations.Orion_AdditionalCapture_GetOffset3d(m_Handle, fX, fY, fZ)

            EVaRT_dll_Declarations.Orion_AdditionalCapture_SetOffset3d(m_Handle, fX, Value, fZ)
        End Set
    End Property

    <System.ComponentModel.DisplayName("3d Offset Z")> _
    Public Property Offset3dZ As Single
        Get
            Dim fX As Single, fY As Single, fZ As Single

            EVaRT_dll_Declarations.Orion_AdditionalCapture_GetOffset3d(m_Handle, fX, fY, fZ)

            Return fZ
        End Get
        Set(Value As Single)
            Dim fX As Single, fY As Single, fZ As Single

            ' Same read-then-write pattern, so only Z changes and X and Y are written back
            ' unchanged.
            EVaRT_dll_Declarations.Orion_AdditionalCapture_GetOffset3d(m_Handle, fX, fY, fZ)

            EVaRT_dll_Declarations.Orion_AdditionalCapture_SetOffset3d(m_Handle, fX, fY, Value)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Trigger Mode")> _
    Public Property TriggerMode As eTriggerMode
        Get
            Return EVaRT_dll_Declarations.Orion_AdditionalCapture_GetTriggerMode(m_Handle)
        End Get
        Set(Value As eTriggerMode)
            EVaRT_dll_Declarations.Orion_AdditionalCapture_SetTriggerMode(m_Handle, Value)

            ' Rebuilds the displayed list, because frame-based and event-based trigger fields are
            ' swapped according to the mode just set.
            SetDisplayedProperties()
        End Set
    End Property
    ''' <summary>
    ''' Values are the integers used by the native library, so they must not be renumbered.
    ''' </summary>
    Public Enum eTriggerMode
        ''' <summary>
        ''' Defined eTriggerMode as integer (used within dll)
        ''' </summary>
        ''' 

        TRIGGER_MODE_FRAMES = 0 ' capture analog(s) repeatedly for given number of frames
        TRIGGER_MODE_EVENTS = 1 ' capture analog(s) repeatedly between given events
    End Enum


    ''' <summary>
    ''' Raised at the end of every SetDisplayedProperties call, letting a view reload the property
    ''' list after the trigger mode changes.
    ''' </summary>
    Public Event DisplayedPropertiesChanged()

    <System.ComponentModel.DisplayName("Live Start Event")> _
    <System.ComponentModel.TypeConverter(GetType(EventListTypeConverter))> _
    Public Property LiveStartEvent As String
        Get
            ' Event names are read into a 1024-character buffer; the post start and post end event
            ' getters use the same pattern.
            Dim strLiveStartEvent As New Text.StringBuilder(1024)
            EVaRT_dll_Declarations.Orion_AdditionalCapture_GetLiveStartEvent(m_Handle, strLiveStartEvent)
            Return strLiveStartEvent.ToString
        End Get
        Set(Value As String)
            EVaRT_dll_Declarations.Orion_AdditionalCapture_SetLiveStartEvent(m_Handle, Value)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Post Start Event")> _
    <System.ComponentModel.TypeConverter(GetType(EventListTypeConverter))> _
    Public Property PostStartEvent As String
        Get
            Dim strPostStartEvent As New Text.StringBuilder(1024)
            EVaRT_dll_Declarations.Orion_AdditionalCapture_GetPostStartEvent(m_Handle, strPostStartEvent)
            Return strPostStartEvent.ToString
        End Get
        Set(Value As String)
            EVaRT_dll_Declarations.Orion_AdditionalCapture_SetPostStartEvent(m_Handle, Value)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Post End Event")> _
    <System.ComponentModel.TypeConverter(GetType(EventListTypeConverter))> _
    Public Property PostEndEvent As String
        Get
            Dim strPostEndEvent As New Text.StringBuilder(1024)
            EVaRT_dll_Declarations.Orion_AdditionalCapture_GetPostEndEvent(m_Handle, strPostEndEvent)
            Return strPostEndEvent.ToString
        End Get
        Set(Value As String)
            EVaRT_dll_Declarations.Orion_AdditionalCapture_SetPostEndEvent(m_Handle, Value)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Live Start Frame")> _
    Public Property LiveStartFrame As Integer
        Get
            'Orion starts numbering at 0, but the user expects the number to start at 1
            Return 1 + EVaRT_dll_Declarations.Orion_AdditionalCapture_GetLiveStartFrame(m_Handle)
        End Get
        Set(Value As Integer)
            ' Converts back to the zero-based native frame, so a user frame of 10 is stored as 9.
            EVaRT_dll_Declarations.Orion_AdditionalCapture_SetLiveStartFrame(m_Handle, Value - 1)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Post Start Frame")> _
    Public Property PostStartFrame As Integer
        Get
            'Orion starts numbering at 0, but the user expects the number to start at 1
            Return 1 + EVaRT_dll_Declarations.Orion_AdditionalCapture_GetPostStartFrame(m_Handle)
        End Get
        Set(Value As Integer)
            ' Same one-based to zero-based shift as LiveStartFrame.
            EVaRT_dll_Declarations.Orion_AdditionalCapture_SetPostStartFrame(m_Handle, Value - 1)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Post End Frame")> _
    Public Property PostEndFrame As Integer
        Get
            'Orion starts numbering at 0, but the user expects the number to start at 1
            Return 1 + EVaRT_dll_Declarations.Orion_AdditionalCapture_GetPostEndFrame(m_Handle)
        End Get
        Set(Value As Integer)
            ' Same one-based to zero-based shift as LiveStartFrame.
            EVaRT_dll_Declarations.Orion_AdditionalCapture_SetPostEndFrame(m_Handle, Value - 1)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Shading Enabled")> _
    Public Property ShadeColorEnabled As Boolean
        Get
            ' Any nonzero integer from the native call means shading is on.
            Return EVaRT_dll_Declarations.Orion_AdditionalCapture_GetShadeColorEnabled(m_Handle) <> 0
        End Get
        Set(Value As Boolean)
            EVaRT_dll_Declarations.Orion_AdditionalCapture_SetShadeColorEnabled(m_Handle, Value)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Color Shading")> _
    Public Property ShadeColor As System.Drawing.Color
        Get
            Dim fR As Single, fG As Single, fB As Single

            ' Each channel is scaled by 255 and rounded by CInt, which rounds halves to even; a
            ' channel of 0.5 gives 127.5 and becomes 128.
            EVaRT_dll_Declarations.Orion_AdditionalCapture_GetShadeColor(m_Handle, fR, fG, fB)

            'These are 0-1. Translate to 0-255.
            Return Drawing.Color.FromArgb(CInt(fR * 255), CInt(fG * 255), CInt(fB * 255))
        End Get
        Set(Value As System.Drawing.Color)
            ' Reverse scaling, so R = 128 becomes about 0.502. The alpha channel is not passed, so
            ' transparency is set only through Opacity.
            EVaRT_dll_Declarations.Orion_AdditionalCapture_SetShadeColor(m_Handle, CSng(Value.R / 255), CSng(Value.G / 255), CSng(Value.B / 255))
        End Set
    End Property

    <System.ComponentModel.DisplayName("Opacity Factor (%)")> _
    Public Property Opacity As Integer
        Get
            ' The native opacity is a 0-1 fraction shown as a percentage; 0.375 gives 37.5, which
            ' CInt rounds to 38.
            Return CInt(EVaRT_dll_Declarations.Orion_AdditionalCapture_GetOpacity(m_Handle) * 100.0F)
        End Get
        Set(Value As Integer)
            ' Clamps to 0-100 before dividing, so 150 is stored as 1.0 and -5 as 0.
            If Value < 0 Then Value = 0
            If Value > 100 Then Value = 100

            EVaRT_dll_Declarations.Orion_AdditionalCapture_SetOpacity(m_Handle, Value / 100.0F)
        End Set
    End Property

    Private Sub SetDisplayedProperties()
        ' Chooses one of four lists from two tests, program mode and trigger mode. Each list
        ' starts with the same seven display properties followed by TriggerMode, and only the
        ' trailing trigger fields differ.
        If (g_ProgramMode = POSTPROCESSMODE) Then
            'Don't show trigger options because they will likely be different in CleanView.
            'Show new options for post-start and post-end triggers, since CleanView doesn't need to be live.

            If Me.TriggerMode = eTriggerMode.TRIGGER_MODE_FRAMES Then
                ' Post-process mode with frame triggering lists the post start and post end
                ' frames.
                SetPropertyOrder( _
                    "Visible3d", "Offset3dX", "Offset3dY", "Offset3dZ", _
                    "ShadeColorEnabled", "ShadeColor", "Opacity", _
                    "TriggerMode", "PostStartFrame", "PostEndFrame" _
                )
            Else
                'events
                SetPropertyOrder( _
                    "Visible3d", "Offset3dX", "Offset3dY", "Offset3dZ", _
                    "ShadeColorEnabled", "ShadeColor", "Opacity", _
                    "TriggerMode", "PostStartEvent", "PostEndEvent" _
                )
            End If
        Else
            'Show all trigger options, since VST likely uses the same Nexus session, which needs the same triggers.

            If Me.TriggerMode = eTriggerMode.TRIGGER_MODE_FRAMES Then
                ' Outside post-process mode only the single live start field for the chosen
                ' trigger mode is listed. The strings are the declared property names, so renaming
                ' a property means changing them here too.
                SetPropertyOrder( _
                    "Visible3d", "Offset3dX", "Offset3dY", "Offset3dZ", _
                    "ShadeColorEnabled", "ShadeColor", "Opacity", _
                    "TriggerMode", "LiveStartFrame" _
                )
            Else
                'events
                SetPropertyOrder( _
                    "Visible3d", "Offset3dX", "Offset3dY", "Offset3dZ", _
                    "ShadeColorEnabled", "ShadeColor", "Opacity", _
                    "TriggerMode", "LiveStartEvent" _
                )
            End If
        End If

        RaiseEvent DisplayedPropertiesChanged()
    End Sub

End Class
