' Keeps one shared settings panel in step with a native capture library and pushes the user's
' edits back into it. RefreshMe reads live values from the library into the controls, the shared
' properties forward writes to the library or cache them, and the event handlers route control
' changes into those properties. The -1 fields act as "not yet read" markers filled lazily from
' the library, and the absolute camera and marker limits are read once when the type is
' initialised. Handlers that check Initialized ignore the changes RefreshMe makes before g_bInit
' is set. With Option Compare Text, the "=" and "<>" string tests below ignore case.
Option Compare Text
#Region "USINGS"
Imports System.Text
#End Region

Friend Class SystemSettings
    Inherits MyUserControl

#Region "MEMBER FIELDS"
    Private Shared m_bSetCurrentFrameToSelFrame, m_bZoomInCursorsFrame As Boolean
    Private Shared m_SDK2HostIPAddress As String
    Private Shared m_SDK2MulticastPort, m_SDK2RequestPort As Integer
    Private Shared m_AVIIPAddress As String
    Private Shared m_bValidSdkIP As Boolean
    Private Shared m_nCards As Integer
    ''' <summary>
    ''' -1 means "not yet read"; RefreshMe and the NumMarkerSlots getter replace it with the
    ''' library's value on first use.
    ''' </summary>
    Private Shared m_nMarkerSlots As Integer = -1
    Private Shared m_nMaxCameras As Integer = -1
    Private Shared m_bMetricRefinementEnabled As Boolean = True
    Private Shared m_iForcesWithoutForcePlatesOption As Integer = 0

    ''' <summary>
    ''' Holds the numeric addresses of the local network cards from the last RefreshMe; only the
    ''' first m_nCards entries are valid.
    ''' </summary>
    Private Shared m_Addresses(9) As Integer

    ''' <summary>
    ''' Loopback address, always offered in both address lists and always treated as a local
    ''' address.
    ''' </summary>
    Private Shared m_SDKDefaultAddress As String = "127.0.0.1"

    ''' <summary>
    ''' Bounds used to clamp the camera and marker counts, read from the library once when the type
    ''' is initialised.
    ''' </summary>
    Private Shared ABS_MIN_CAMS As Integer = EVaRT_dll_Declarations.System_GetAbsMinNumberOfCameras()
    Private Shared ABS_MAX_CAMS As Integer = EVaRT_dll_Declarations.System_GetAbsMaxNumberOfCameras()
    Private Shared ABS_MIN_MARKERS As Integer = EVaRT_dll_Declarations.GetAbsoluteMinNumberOfMarkers()
    Private Shared ABS_MAX_MARKERS As Integer = EVaRT_dll_Declarations.GetAbsoluteMaxNumberOfMarkers()

    ''' <summary>
    ''' The single instance; all shared members work on this object's controls, and the constructor
    ''' is private so no other instance is made.
    ''' </summary>
    Private Shared m_Me As New SystemSettings
    Private Shared m_bShowRestartMsgs As Boolean = True

#End Region

#Region "STATIC METHODS"
    Public Shared Function GetRef() As SystemSettings
        Return m_Me
    End Function

    Private Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fills every control from the current library state: local addresses, SDK ports and enable
    ''' flag, time code, limits, mouse option, force, gait, join-check, toolbar and frame-reduction
    ''' settings.
    ''' </summary>
    Public Shared Sub RefreshMe()
        Dim iNumIps, ip, nConverted, nLength, n As Integer
        Dim IpAddresses(9) As Integer
        Dim TempBuffer As New StringBuilder(64)

        ' Returns how many addresses were written, at most 10 because that is the size passed and
        ' of the array.
        iNumIps = IPAddress_GetAllOfMine(IpAddresses, 10)
        If m_nMarkerSlots = -1 Then m_nMarkerSlots = System_GetNumberOfMarkerSlots()
        If m_nMaxCameras = -1 Then m_nMaxCameras = System_GetMaxNumberOfCameras()

        m_Me.IPAddressCombo.Items.Clear()
        m_Me.AVI_IP_Combo.Items.Clear()

        m_nCards = iNumIps
        ' Copies the array reference, so IPAddress_IsOneOfMine later checks against exactly the
        ' list shown in the combos.
        m_Addresses = IpAddresses
        For ip = 0 To iNumIps - 1
            nConverted = IPAddress_ConvertLongToString(IpAddresses(ip), TempBuffer)
            ' The conversion returns the number of useful characters, so only that prefix of the
            ' buffer becomes the item.
            m_Me.IPAddressCombo.Items.Add(TempBuffer.ToString.Substring(0, nConverted))
            m_Me.AVI_IP_Combo.Items.Add(TempBuffer.ToString.Substring(0, nConverted))
        Next ip

        m_Me.IPAddressCombo.Items.Add(m_SDKDefaultAddress)
        m_Me.AVI_IP_Combo.Items.Add(m_SDKDefaultAddress)

        ' The value written into nLength is converted as an address, and the result becomes the
        ' combo's shown text even if it is not among the listed items.
        n = SDK2_GetNicCard(nLength)
        nConverted = IPAddress_ConvertLongToString(nLength, TempBuffer)
        m_Me.IPAddressCombo.Text = TempBuffer.ToString
        n = AVI_GetNicCard(nLength)
        nConverted = IPAddress_ConvertLongToString(nLength, TempBuffer)
        m_Me.AVI_IP_Combo.Text = TempBuffer.ToString

        m_Me.SDKEnabledCB.Checked = SDK2_GetEnabled() <> 0
        m_Me.SDK2MulticastPortTB.SetText(CStr(SDK2_GetMulticastPort()))
        m_Me.SDK2RequestPortTB.SetText(CStr(SDK2_GetGeneralRequestPort()))

        m_Me.QuietModeCheckBox.Checked = QuietMode
        n = TimeCode_GetLiveModeStandard()
        ' An out-of-range standard from the library falls back to the first entry, e.g. a value of
        ' 5 with 3 items selects index 0.
        If n >= m_Me.TimeCodeCombo.Items.Count Then n = 0
        m_Me.TimeCodeCombo.SelectedIndex = n

        m_Me.MarkerSlotsTB.SetText(CStr(m_nMarkerSlots))
        m_Me.CamerasTB.SetText(CStr(m_nMaxCameras))

        m_Me.Option_MiddleMouseTrue.Checked = m_bSetCurrentFrameToSelFrame
        ' The two radio buttons always show opposite states.
        m_Me.Option_MiddleMouseFalse.Checked = Not m_Me.Option_MiddleMouseTrue.Checked

        ' These handlers do not check Initialized, so setting the controls here also writes the
        ' values straight back through their setters.
        m_Me.NoForcePlateOption_CB.SelectedIndex = ForcesWithoutForceplatesOption
        m_Me.GaitWalkAxis_CB.SelectedIndex = Gait_GetWalkAxis()

        m_Me.VJoinCheckTemplateEnabledCheckBox.Checked = VJoinCheckTemplateEnabled
        m_Me.LiveToolStripCheckBox.Checked = My.Forms.MainForm.LiveToolStrip.GetUserVisible()

        n = SDK2_GetFrameReduction()
        ' Clamps to 1..500 before it reaches the up-down control, e.g. 0 becomes 1 and 750 becomes
        ' 500.
        If n < 1 Then
            n = 1
        ElseIf n > 500 Then
            n = 500
        End If
        m_Me.FrameReductionUpDown.Value = n

        m_Me.FlirReferenceVideo_CB.Checked = GetFlirReferenceVideo() <> 0
    End Sub
    ''' <summary>
    ''' True only once the global g_bInit flag is set and the singleton exists; handlers use it to
    ''' ignore changes made while the panel is being filled.
    ''' </summary>
    Private ReadOnly Property Initialized() As Boolean
        Get
            Return g_bInit AndAlso m_Me IsNot Nothing
        End Get
    End Property
    Public Shared Property QuietMode() As Boolean
        Get
            Return Sounds_GetQuietMode() <> 0
        End Get
        Set(ByVal Value As Boolean)
            ' CInt(True) is -1 in Visual Basic, so the library receives -1 or 0; the getter treats
            ' any nonzero value as True.
            Sounds_SetQuietMode(CInt(Value))
        End Set
    End Property
    Public Shared Property SetCurrentFrameToSelFrame() As Boolean
        Get
            Return m_bSetCurrentFrameToSelFrame
        End Get
        Set(ByVal Value As Boolean)
            m_bSetCurrentFrameToSelFrame = Value
        End Set
    End Property
    Public Shared Property SDKEnabled() As Boolean
        Get
            Return SDK2_GetEnabled() <> 0
        End Get
        Set(ByVal enabled As Boolean)
            SDK2_SetEnabled(CInt(enabled))
        End Set
    End Property
    ''' <summary>
    ''' The getter returns the last address set here, not what the library reports; RefreshMe reads
    ''' the library directly instead of this field.
    ''' </summary>
    Public Shared Property SDKIPAddress() As String
        Get
            Return m_SDK2HostIPAddress
        End Get
        Set(ByVal address As String)
            m_SDK2HostIPAddress = address
            SDK2_SetNicCard(address)
        End Set
    End Property
    Public Shared Property SDKMulticastPort() As Integer
        Get
            Return m_SDK2MulticastPort
        End Get
        Set(ByVal portNumber As Integer)
            m_SDK2MulticastPort = portNumber
            SDK2_SetMulticastPort(portNumber)
        End Set
    End Property
    Public Shared Property SDKGeneralRequestPort() As Integer
        Get
            Return m_SDK2RequestPort
        End Get
        Set(ByVal portNumber As Integer)
            m_SDK2RequestPort = portNumber
            SDK2_SetGeneralRequestPort(portNumber)
        End Set
    End Property
    Public Shared Property AVIIPAddress() As String
        Get
            Return m_AVIIPAddress
        End Get
        Set(ByVal address As String)
            m_AVIIPAddress = address
            AVI_SetNicCard(address)
        End Set
    End Property
    Public Shared Property TimeCode() As Integer
        Get
            Return TimeCode_GetLiveModeStandard()
        End Get
        Set(ByVal Value As Integer)
            TimeCode_SetLiveModeStandard(Value)
        End Set
    End Property
    ''' <summary>
    ''' The count is cached; the setter stores a clamped value and updates the text box but does not
    ''' pass it to the library, and the message says it applies after a restart.
    ''' </summary>
    Public Shared Property NumMarkerSlots() As Integer
        Get
            If m_nMarkerSlots = -1 Then m_nMarkerSlots = System_GetNumberOfMarkerSlots()
            Return m_nMarkerSlots
        End Get
        Set(ByVal value As Integer)
            Try
                ' Values outside the absolute limits are pulled to the nearest limit, e.g.
                ' anything below ABS_MIN_MARKERS becomes ABS_MIN_MARKERS.
                If value < ABS_MIN_MARKERS Then value = ABS_MIN_MARKERS
                If value > ABS_MAX_MARKERS Then value = ABS_MAX_MARKERS
                m_nMarkerSlots = value
                m_Me.MarkerSlotsTB.SetText(CStr(m_nMarkerSlots))
                If m_bShowRestartMsgs Then MsgBox("This change will take effect after exiting and restarting")
            Catch ex As Exception
                Beep()
                m_Me.MarkerSlotsTB.SetText(CStr(System_GetNumberOfMarkerSlots()))
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Same caching, clamping and restart behaviour as NumMarkerSlots, using the camera limits.
    ''' </summary>
    Public Shared Property MaxNumCameras() As Integer
        Get
            If m_nMaxCameras = -1 Then m_nMaxCameras = System_GetMaxNumberOfCameras()
            Return m_nMaxCameras
        End Get
        Set(ByVal value As Integer)
            Try
                If value < ABS_MIN_CAMS Then value = ABS_MIN_CAMS
                If value > ABS_MAX_CAMS Then value = ABS_MAX_CAMS
                m_nMaxCameras = value
                m_Me.CamerasTB.SetText(CStr(m_nMaxCameras))
                If m_bShowRestartMsgs Then MsgBox("This change will take effect after exiting and restarting")
            Catch ex As Exception
                Beep()
                m_Me.CamerasTB.SetText(CStr(System_GetMaxNumberOfCameras()))
            End Try
        End Set
    End Property
    Public Shared Property ForcesWithoutForceplatesOption() As Integer
        Get
            Return m_iForcesWithoutForcePlatesOption
        End Get
        Set(ByVal value As Integer)
            ' Valid options are 0, 1 and 2; negative values and values above 2 both become 0, e.g.
            ' 5 becomes 0, not 2.
            If value < 0 Then value = 0
            If value > 2 Then value = 0
            m_iForcesWithoutForcePlatesOption = value
            Kinetics_SetForcesWithoutForceplates(value)
        End Set
    End Property
    ''' <summary>
    ''' Lets callers turn off the restart message box shown by the NumMarkerSlots and MaxNumCameras
    ''' setters.
    ''' </summary>
    Public Shared WriteOnly Property ShowRestartMsgs() As Boolean
        Set(ByVal Value As Boolean)
            m_bShowRestartMsgs = Value
        End Set
    End Property
#End Region

#Region "EVENTS"
    Private Sub QuietModeCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuietModeCheckBox.CheckedChanged
        If Not Initialized Then Exit Sub
        QuietMode = m_Me.QuietModeCheckBox.Checked
    End Sub
    Private Sub SDKEnabled_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SDKEnabledCB.CheckStateChanged
        If Not Initialized Then Exit Sub
        ' CheckState is 0 for Unchecked, so both Checked and Indeterminate enable the SDK.
        SDKEnabled = CUInt(SDKEnabledCB.CheckState) <> 0
    End Sub
    Private Sub IPAddressCombo_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles IPAddressCombo.SelectedIndexChanged
        If Not Initialized Then Exit Sub
        SDKIPAddress = IPAddressCombo.Text
    End Sub
    Private Sub SDK2MulticastPortTB_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SDK2MulticastPortTB.Change
        If Not Initialized Then Exit Sub
        ' The port text is converted with CInt before the setter runs, so the text must hold a
        ' number.
        SDKMulticastPort = CInt(SDK2MulticastPortTB.Text)
    End Sub
    Private Sub SDK2RequestPortTB_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SDK2RequestPortTB.Change
        If Not Initialized Then Exit Sub
        SDKGeneralRequestPort = CInt(SDK2RequestPortTB.Text)
    End Sub
    Private Sub AVIAddressCombo_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles AVI_IP_Combo.SelectedIndexChanged
        If Not Initialized Then Exit Sub
        AVIIPAddress = AVI_IP_Combo.Text
    End Sub
    Private Sub TimeCodeCombo_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TimeCodeCombo.SelectedIndexChanged
        If Not Initialized Then Exit Sub
        TimeCode = TimeCodeCombo.SelectedIndex
    End Sub

    Private Sub MarkerSlotsTB_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MarkerSlotsTB.Change
        If Not Initialized Then Exit Sub
        NumMarkerSlots = CInt(MarkerSlotsTB.Text)
    End Sub

    Private Sub CamerasTB_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CamerasTB.Change
        If Not Initialized Then Exit Sub
        MaxNumCameras = CInt(CamerasTB.Text)
    End Sub
    ''' <summary>
    ''' Handles both radio buttons, but reads only the "true" one, which is enough because they are
    ''' mutually exclusive.
    ''' </summary>
    Private Sub Option_FollowMiddleMouseChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Option_MiddleMouseTrue.CheckedChanged, Option_MiddleMouseFalse.CheckedChanged
        If Not Initialized Then Exit Sub
        SetCurrentFrameToSelFrame = Option_MiddleMouseTrue.Checked
    End Sub
    Private Sub NoForcePlateOption_CB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoForcePlateOption_CB.SelectedIndexChanged
        ForcesWithoutForceplatesOption = NoForcePlateOption_CB.SelectedIndex
    End Sub
    Private Sub VJoinCheckTemplateEnabledCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VJoinCheckTemplateEnabledCheckBox.CheckedChanged
        VJoinCheckTemplateEnabled = VJoinCheckTemplateEnabledCheckBox.Checked
    End Sub
    Public Shared Property VJoinCheckTemplateEnabled() As Boolean
        Get
            Return Streaming_GetValidateJoins() <> 0
        End Get
        Set(ByVal Value As Boolean)
            Streaming_SetValidateJoins(CInt(Value))
        End Set
    End Property

    Private Sub LiveToolStripCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiveToolStripCheckBox.CheckedChanged
        My.Forms.MainForm.LiveToolStrip.SetUserVisible(LiveToolStripCheckBox.Checked)
    End Sub

    ''' <summary>
    ''' Unlike most handlers this one writes to the library even before initialisation; only the
    ''' tracker panel refresh waits for g_bInit.
    ''' </summary>
    Private Sub FrameReductionUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrameReductionUpDown.ValueChanged
        SDK2_SetFrameReduction(Decimal.ToInt32(FrameReductionUpDown.Value))
        If g_bInit Then My.Forms.MainForm.ctlCameraTrackerPanel.RefreshMe()
    End Sub
    ''' <summary>
    ''' Owner-draws each address entry, painting in red addresses that are neither local nor
    ''' loopback so the user sees an unusable choice.
    ''' </summary>
    Private Sub IPAddressComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles IPAddressCombo.DrawItem
        ' Index -1 means no item is being drawn, such as the empty edit area, so only the
        ' background is painted.
        If e.Index < 0 Then
            e.DrawBackground()
            Exit Sub
        End If
        Dim itemText As String = IPAddressCombo.Items.Item(e.Index).ToString()
        Dim itemBrush As SolidBrush = New SolidBrush(Color.Black)
        Dim selText As String = ""
        ' With no selected index the shown text was typed or set directly; an item matching the
        ' selected text is drawn red unless it is loopback.
        If m_Me.IPAddressCombo.SelectedIndex = -1 Then
            selText = m_Me.IPAddressCombo.SelectedText
            If itemText = m_SDKDefaultAddress Then
                itemBrush.Color = Color.Black
            ElseIf itemText = selText Then
                itemBrush.Color = Color.Red
            End If
        Else
            ' This check also sets m_bValidSdkIP, so after drawing, the flag holds the result for
            ' the last item checked here.
            If Not IPAddress_IsOneOfMine(IPAddressCombo.Items.Item(e.Index)) Then
                If IPAddressCombo.Items.Item(e.Index).ToString <> m_SDKDefaultAddress Then
                    itemBrush.Color = Color.Red
                End If
            Else
                m_Me.IPAddressCombo.ForeColor = Color.Black
            End If
        End If
        e.DrawBackground()
        e.Graphics.DrawString(itemText, IPAddressCombo.Font, itemBrush, New PointF(e.Bounds.X, e.Bounds.Y))
        e.DrawFocusRectangle()
        ' The brush is created per item, so it is disposed here after each draw.
        itemBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Returns True for the loopback address or any address in the cached card list, and records
    ''' the result in m_bValidSdkIP for IPAddressCombo_DropDownClosed.
    ''' </summary>
    Private Function IPAddress_IsOneOfMine(ByVal Address As Object) As Boolean
        Dim Tmp As String, Temp As New StringBuilder(64), nConverted As Integer, nID As Integer
        If Address.ToString = m_SDKDefaultAddress Then
            m_bValidSdkIP = True
            Return True
        End If
        For nID = 0 To m_nCards - 1
            nConverted = IPAddress_ConvertLongToString(m_Addresses(nID), Temp)
            Tmp = Temp.ToString.Substring(0, nConverted)
            ' Equals on the item object compares its string exactly, case-sensitively, unlike the
            ' "=" test above it.
            If Address.Equals(Tmp) Then
                m_bValidSdkIP = True
                Return True
            End If
        Next nID
        m_bValidSdkIP = False
        Return False
    End Function
    ''' <summary>
    ''' Colours the combo's text by the last validity result from IPAddress_IsOneOfMine, set while
    ''' items were drawn.
    ''' </summary>
    Private Sub IPAddressCombo_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IPAddressCombo.DropDownClosed
        If Not m_bValidSdkIP Then
            IPAddressCombo.ForeColor = Color.Red
        Else
            IPAddressCombo.ForeColor = Color.Black
        End If
    End Sub

    Private Sub GaitWalkAxis_CB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GaitWalkAxis_CB.SelectedIndexChanged
        Gait_SetWalkAxis(GaitWalkAxis_CB.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Bound to MouseClick rather than CheckedChanged, so the assignment in RefreshMe does not
    ''' write the value back; only a user click does.
    ''' </summary>
    Private Sub FlirReferenceVideo_CB_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlirReferenceVideo_CB.MouseClick
        SetFlirReferenceVideo(CInt(FlirReferenceVideo_CB.Checked))
    End Sub

#End Region

End Class
