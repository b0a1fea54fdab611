' A single hidden instance of this panel shows post-processing settings and writes changes back.
' RefreshMe copies the stored values into the controls. They come from the class's shared fields
' and from external getter routines. Each control's change handler sends the new value back
' through a shared property or a setter routine. Some setters then redraw the XYZ graphs or
' refresh the main tool strip. Handlers do nothing until Initialized is true. Once it is, a
' control that RefreshMe changes raises its handler, which writes that same value back.
Option Strict On

Partial Friend Class PostSettings
    Inherits MyUserControl

    ''' <summary>
    ''' Each value is a separate bit, so values can be combined with Or; GAP Or SPIKE gives 3.
    ''' </summary>
    Public Enum SearchTypes
        GAP = &H1
        SPIKE = &H2
        [SWITCH] = &H4
        BIG_ACCEL = &H8
    End Enum


    ''' <summary>
    ''' RefreshMe's Select and the smoothing radio handler both map these values to the three filter
    ''' buttons.
    ''' </summary>
    Public Enum FilterTypes
        BUTTERWORTH = 0
        THREE_POINT = 1
        FIVE_POINT = 2
    End Enum

    ''' <summary>
    ''' These values are compared with the integer from Post_GRF_Filter_GetMethod and passed to
    ''' Post_GRF_Filter_SetMethod.
    ''' </summary>
    Public Enum GRFFilterTypes
        NONE = 0
        GCV = 1
        BUTTERWORTH = 2
    End Enum

    ''' <summary>
    ''' Page indexes of SSTab1, meant for callers of SetTab.
    ''' </summary>
    Public Const TAB_SMOOTHING As Integer = 0
    Public Const TAB_SEARCH As Integer = 1
    Public Const TAB_UNDO As Integer = 2
    Public Const TAB_TOOLSTRIP As Integer = 3

    ''' <summary>
    ''' The class's only instance, created when the class is first used. The constructor is private,
    ''' so every shared member acts on this object.
    ''' </summary>
    Private Shared m_Me As New PostSettings

    Public Shared Sub SetTab(i As Integer)
        m_Me.SSTab1.SelectedIndex = i
    End Sub
    Public Shared Function GetRef() As PostSettings
        Return m_Me
    End Function


    ''' <summary>
    ''' Opens on the first page, TAB_SMOOTHING.
    ''' </summary>
    Private Sub New()
        Me.InitializeComponent()
        SSTab1.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Call this after settings change elsewhere so the panel shows current values. A control whose
    ''' value changes may raise its handler, which stores the value again and can redraw the graphs
    ''' or the tool strip.
    ''' </summary>
    Public Shared Sub RefreshMe()

        ' If the field holds none of the three values, the buttons are left as they are.
        Select Case m_iFilterType
            Case FilterTypes.BUTTERWORTH : m_Me._FilterTypeOption_0.Checked = True
            Case FilterTypes.THREE_POINT : m_Me._FilterTypeOption_1.Checked = True
            Case FilterTypes.FIVE_POINT : m_Me._FilterTypeOption_2.Checked = True
        End Select
        m_Me.ButterworthUpDown.Value = m_sngSmoothFreq

        m_Me.ValidateJoinsOption.Checked = ValidateJoins

        'Ggap regenerating info
        Dim strGetBadSearchUsesFrame As New System.Text.StringBuilder(256)
        Dim strGetNewID As New System.Text.StringBuilder(256)
        TemplateControl_GetLinkStretchParm(strGetBadSearchUsesFrame, strGetNewID)
        m_Me.LinkStretchBadUpDown.Value = CInt(strGetBadSearchUsesFrame.ToString)
        m_Me.LinkStretchNewIDUpDown.Value = CInt(strGetNewID.ToString)

        ' The units text is appended in brackets, so units U give a title ending "(U)".
        Dim szUnits As System.Text.StringBuilder = New System.Text.StringBuilder(256)
        Call Project_GetUnits(szUnits)

        m_Me.GroupBox_MinSizeOfSpikes.Text = My.Resources.strMinSizeOfSpikes & "(" & szUnits.ToString & ")"
        m_Me.GroupBox_MinSizeOfSwitches.Text = "Min. Size of Switches (" & szUnits.ToString & ")"

        m_Me.MyUpDown_SizeOfSpikes.Value = m_sngSizeOfSpikes
        m_Me.MyUpDown_SizeOfSwitches.Value = m_sngSizeOfSwitches
        m_Me.MyUpDown_SizeOfBigAccel.Value = m_sngSizeOfBigAccel
        ' The two buttons are always set as opposites, so exactly one target is selected.
        m_Me.Option_SearchAllMarkers.Checked = m_bSearchAllMarkers
        m_Me.Option_SearchOneMarker.Checked = Not m_bSearchAllMarkers

        m_Me.Check_AutoCenter3D.Checked = m_bAutoCenter3D

        ' Each box is set to match its flag, so a False flag clears the box.
        m_Me.Check_Gaps.Checked = m_bSearchForGaps
        m_Me.Check_Spikes.Checked = m_bSearchForSpikes
        m_Me.Check_Switches.Checked = m_bSearchForSwitches
        m_Me.Check_BigAccel.Checked = m_bSearchForBigAccel

        'LMAC undo
        m_Me.Option_StoreEditsDisable.Checked = PostUndo_GetActive() = 0
        m_Me.Option_StoreEditsEnable.Checked = PostUndo_GetActive() <> 0

        m_Me.UpdateMemoryGauge()

        m_Me.m_PostToolStripSettings.RefreshMe()


        ' GRF Filtering GUI
        Dim grfMethod As Integer = Post_GRF_Filter_GetMethod()
        m_Me.rbGRFFilter_None.Checked = grfMethod = GRFFilterTypes.NONE
        m_Me.rbGRFFilter_GCV.Checked = grfMethod = GRFFilterTypes.GCV
        m_Me.rbGRFFilter_Butterworth.Checked = grfMethod = GRFFilterTypes.BUTTERWORTH
        m_Me.m_udOrder.SetValue(Post_GRF_Filter_GCV_GetSplineOrder())
        m_Me.m_udGRFButterworth.SetValue(Post_GRF_Filter_Butterworth_GetCutoff())

    End Sub
    ''' <summary>
    ''' Handlers use this to ignore events raised while the form is built and before g_bInit is set.
    ''' </summary>
    Private ReadOnly Property Initialized() As Boolean
        Get
            Return (g_bInit AndAlso m_Me IsNot Nothing)
        End Get
    End Property

    'Smoothing
    Private Sub _FilterTypeOption_0_CheckedChanged(sender As Object, e As EventArgs) Handles _FilterTypeOption_2.CheckedChanged,
        _FilterTypeOption_1.CheckedChanged,
        _FilterTypeOption_0.CheckedChanged
        ' One button going off and another going on raises this twice. Each call reads the current
        ' state, so the final stored type is the checked button.
        If Not Initialized Then Exit Sub
        If _FilterTypeOption_0.Checked Then
            PostSettings.FilterType = FilterTypes.BUTTERWORTH
        ElseIf _FilterTypeOption_1.Checked Then
            PostSettings.FilterType = FilterTypes.THREE_POINT
        Else
            PostSettings.FilterType = FilterTypes.FIVE_POINT
        End If
    End Sub
    Private Sub ButterworthUpDown_ValueChanged(sender As Object, e As EventArgs) Handles ButterworthUpDown.ValueChanged
        If Not Initialized Then Exit Sub
        PostSettings.SmoothFreq = CSng(ButterworthUpDown.Value)
    End Sub
    ''' <summary>
    ''' These shared fields back the public properties. They start as False and zero until set.
    ''' </summary>
    Private Shared m_bSearchForGaps As Boolean
    Private Shared m_bSearchForSpikes As Boolean
    Private Shared m_bSearchForSwitches As Boolean
    Private Shared m_bSearchForBigAccel As Boolean
    Private Shared m_bSearchAllMarkers As Boolean
    Private Shared m_bAutoCenter3D As Boolean
    'Smoothing
    Private Shared m_sngSmoothFreq As Single
    Private Shared m_iFilterType As FilterTypes

    Private Sub ValidateJoinsOption_Click(sender As Object, e As EventArgs) Handles ValidateJoinsOption.Click
        ' Click has no Initialized guard. It is not raised when RefreshMe sets Checked in code, so
        ' only user clicks store the value.
        ValidateJoins = DirectCast(sender, CheckBox).Checked
    End Sub


    Private Sub UpDown_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LinkStretchBadUpDown.ValueChanged, LinkStretchNewIDUpDown.ValueChanged
        If Not Initialized Then Exit Sub
        'Gap regenerating info
        Dim strBadSearchFrame As String = CStr(Me.LinkStretchBadUpDown.Value)
        Dim strNewId As String = CStr(Me.LinkStretchNewIDUpDown.Value)
        Call TemplateControl_SetLinkStretchParm(strBadSearchFrame, strNewId)
    End Sub


    'Search Tab
    Private Sub Check_Gaps_CheckedChanged(sender As Object, e As EventArgs) Handles Check_Gaps.CheckedChanged
        If Not Initialized Then Exit Sub
        PostSettings.SearchForGaps = Check_Gaps.Checked
        ' The tool strip is refreshed so it matches the new search flag.
        MainForm.PPToolStrip.RefreshMe()
    End Sub
    Private Sub Check_Spikes_CheckedChanged(sender As Object, e As EventArgs) Handles Check_Spikes.CheckedChanged
        If Not Initialized Then Exit Sub
        PostSettings.SearchForSpikes = Check_Spikes.Checked
        MainForm.PPToolStrip.RefreshMe()
    End Sub
    Private Sub Check_Switches_CheckedChanged(sender As Object, e As EventArgs) Handles Check_Switches.CheckedChanged
        If Not Initialized Then Exit Sub
        PostSettings.SearchForSwitches = Check_Switches.Checked
        MainForm.PPToolStrip.RefreshMe()
    End Sub
    Private Sub Check_BigAccel_CheckedChanged(sender As Object, e As EventArgs) Handles Check_BigAccel.CheckedChanged
        If Not Initialized Then Exit Sub
        PostSettings.SearchForBigAccel = Check_BigAccel.Checked
        MainForm.PPToolStrip.RefreshMe()
    End Sub

    ''' <summary>
    ''' The setter only stores the flag; unlike the size properties, it does not redraw.
    ''' </summary>
    Public Shared Property SearchForGaps() As Boolean
        Get
            Return m_bSearchForGaps
        End Get

        Set(Value As Boolean)
            m_bSearchForGaps = Value
        End Set
    End Property

    Public Shared Property SearchForSpikes() As Boolean
        Get
            Return m_bSearchForSpikes
        End Get

        Set(Value As Boolean)
            m_bSearchForSpikes = Value
        End Set
    End Property
    Private Shared m_sngSizeOfSpikes As Single
    Private Sub MyUpDown_Spikes_ValueChanged(sender As Object, e As EventArgs) Handles MyUpDown_SizeOfSpikes.ValueChanged
        If Not Initialized Then Exit Sub
        PostSettings.SizeOfSpikes = CSng(MyUpDown_SizeOfSpikes.Value)
    End Sub
    Public Shared Property SizeOfSpikes() As Single
        Get
            Return m_sngSizeOfSpikes
        End Get
        Set(Value As Single)
            ' The graphs get the new threshold and are redrawn straight away.
            m_sngSizeOfSpikes = Value
            XYZGraphs_SetSizeOfSpikes(m_sngSizeOfSpikes)
            MainForm.RedrawGraphics(TYPE_XYZ_GRAPHS, 0)
        End Set
    End Property
    Public Shared Property SearchForSwitches() As Boolean
        Get
            Return m_bSearchForSwitches
        End Get

        Set(Value As Boolean)
            m_bSearchForSwitches = Value
        End Set
    End Property
    Private Shared m_sngSizeOfSwitches As Single
    Private Sub MyUpDown_Switches_ValueChanged(sender As Object, e As EventArgs) Handles MyUpDown_SizeOfSwitches.ValueChanged
        If Not Initialized Then Exit Sub
        PostSettings.SizeOfSwitches = CSng(MyUpDown_SizeOfSwitches.Value)
    End Sub
    Public Shared Property SizeOfSwitches() As Single
        Get
            Return m_sngSizeOfSwitches
        End Get
        Set(Value As Single)
            m_sngSizeOfSwitches = Value
            XYZGraphs_SetSizeOfSwitches(m_sngSizeOfSwitches)
            MainForm.RedrawGraphics(TYPE_XYZ_GRAPHS, 0)
        End Set
    End Property
    Public Shared Property SearchForBigAccel() As Boolean
        Get
            Return m_bSearchForBigAccel
        End Get

        Set(Value As Boolean)
            m_bSearchForBigAccel = Value
        End Set
    End Property
    Private Shared m_sngSizeOfBigAccel As Single
    Private Sub MyUpDown_BigAccel_ValueChanged(sender As Object, e As EventArgs) Handles MyUpDown_SizeOfBigAccel.ValueChanged
        If Not Initialized Then Exit Sub
        PostSettings.SizeOfBigAccel = CSng(MyUpDown_SizeOfBigAccel.Value)
    End Sub
    Public Shared Property SizeOfBigAccel() As Single
        Get
            Return m_sngSizeOfBigAccel
        End Get
        Set(Value As Single)
            m_sngSizeOfBigAccel = Value
            ' This size is passed to the accel-for-spikes setter.
            XYZGraphs_SetAccelForSpikes(m_sngSizeOfBigAccel)
            MainForm.RedrawGraphics(TYPE_XYZ_GRAPHS, 0)
        End Set
    End Property
    Public Shared Property SearchAllMarkers() As Boolean
        Get
            Return m_bSearchAllMarkers
        End Get

        Set(Value As Boolean)
            m_bSearchAllMarkers = Value
        End Set
    End Property
    Private Sub Check_AutoCenter3D_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles Check_AutoCenter3D.CheckedChanged
        If Not Initialized Then Exit Sub
        PostSettings.AutoCenter3D = m_Me.Check_AutoCenter3D.Checked
    End Sub
    ''' <summary>
    ''' Both option buttons raise this, and switching between them raises it twice. Each call stores
    ''' the current All Markers state.
    ''' </summary>
    Private Sub Option_SearchTargetChanged(eventSender As Object, eventArgs As EventArgs) Handles Option_SearchOneMarker.CheckedChanged, Option_SearchAllMarkers.CheckedChanged
        If Not Initialized Then Exit Sub
        PostSettings.SearchAllMarkers = m_Me.Option_SearchAllMarkers.Checked
    End Sub
    ''' <summary>
    ''' Only the Enable button is handled. Choosing Disable unchecks Enable, which raises this
    ''' handler.
    ''' </summary>
    Private Sub OptionUndoEnabledChanged(eventSender As Object, eventArgs As EventArgs) Handles Option_StoreEditsEnable.CheckedChanged
        If Not Initialized Then Exit Sub
        ' The user is asked only when undo entries exist and storage is being turned off.
        If PostUndo_GetNumberAvailable() > 0 AndAlso Not Option_StoreEditsEnable.Checked Then
            'ask if ok to nuke undo buffer
            Dim response As MsgBoxResult = MsgBox("This will clear the undo buffer. Do you wish to continue?", MsgBoxStyle.YesNo, Nothing)
            If response = MsgBoxResult.No Then
                ' Re-checking Enable raises this handler again with Checked True, which skips the
                ' prompt and keeps undo active. Exit Sub stops the switch-off from going ahead.
                Option_StoreEditsEnable.Checked = True
                Exit Sub
            End If
        End If
        PostSettings.UndoEnabled = Option_StoreEditsEnable.Checked
        UpdateMemoryGauge()
        MainForm.PPToolStrip.RefreshMe()
    End Sub
    Private Sub Button_InitUndo_Click(eventSender As Object, eventArgs As EventArgs) Handles Button_InitUndo.Click
        ' The buffer is cleared without a prompt, and the tool strip's undo is disabled because
        ' nothing is left to undo.
        PostUndo_Reset()
        MainForm.PPToolStrip.UndoEnabled = False
        UpdateMemoryGauge()
    End Sub

    Public Shared Property AutoCenter3D() As Boolean
        Get
            Return m_bAutoCenter3D
        End Get

        Set(ByVal value As Boolean)
            m_bAutoCenter3D = value
        End Set
    End Property

    Public Shared Property SmoothFreq() As Single
        Get
            Return m_sngSmoothFreq
        End Get
        Set(ByVal value As Single)
            m_sngSmoothFreq = value
            ' The smoothing tooltip and tool strip are refreshed so they show the new frequency.
            PostProcessTools.PPT_UpdateSmoothToolTip()
            MainForm.PPToolStrip.RefreshMe()
        End Set
    End Property
    Public Shared Property FilterType() As FilterTypes
        Get
            Return m_iFilterType
        End Get
        Set(ByVal value As FilterTypes)
            m_iFilterType = value
            PostProcessTools.PPT_UpdateSmoothToolTip()
            MainForm.PPToolStrip.RefreshMe()
        End Set
    End Property
    ''' <summary>
    ''' A higher status value moves the level shape further down the panel. For example, 40 with a
    ''' panel height of 200 gives CInt(0.5 + 80) = CInt(80.5) = 80, because VB rounds halves to
    ''' even.
    ''' </summary>
    Private Sub UpdateMemoryGauge()
        Dim frac As Double = GetGlobalMemoryStatus() / 100.0# ' returns big number 0..100
        Me.ShapeLevel.Top = CInt(0.5 + frac * Me.Panel_MemoryGauge.Height)
    End Sub
    Public Shared Property UndoEnabled() As Boolean
        Get
            Return PostUndo_GetActive() <> 0
        End Get
        Set(ByVal value As Boolean)
            ' CInt(True) is -1 and CInt(False) is 0. The setter call is skipped only when the
            ' active value already equals that number.
            If PostUndo_GetActive() = CInt(value) Then Exit Property
            PostUndo_SetActive(CInt(value))
        End Set
    End Property
    Public Shared Property ValidateJoins() As Boolean
        Get
            Return Post_GetValidateJoins() <> 0
        End Get
        Set(ByVal value As Boolean)
            ' True is passed as -1 and False as 0.
            Post_SetValidateJoins(CInt(value))
        End Set
    End Property
    Private Sub SSTab1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SSTab1.VisibleChanged
        ' The panel reloads every time the tabs become visible, so values changed elsewhere are
        ' shown.
        If SSTab1.Visible Then
            RefreshMe()
        End If
    End Sub

    'GRF Filering
    Private Sub rbGRFFilter_None_CheckedChanged(sender As Object, e As EventArgs) Handles rbGRFFilter_None.CheckedChanged
        If Not Initialized Then Exit Sub
        ' Only the newly checked button acts. The button being unchecked is ignored, so each
        ' switch sets the method once.
        If rbGRFFilter_None.Checked Then Post_GRF_Filter_SetMethod(PostSettings.GRFFilterTypes.NONE)
    End Sub
    Private Sub rbGRFFilter_GCV_CheckedChanged(sender As Object, e As EventArgs) Handles rbGRFFilter_GCV.CheckedChanged
        If Not Initialized Then Exit Sub
        If rbGRFFilter_GCV.Checked Then Post_GRF_Filter_SetMethod(PostSettings.GRFFilterTypes.GCV)
    End Sub
    Private Sub rbGRFFilter_Butterworth_CheckedChanged(sender As Object, e As EventArgs) Handles rbGRFFilter_Butterworth.CheckedChanged
        If Not Initialized Then Exit Sub
        If rbGRFFilter_Butterworth.Checked Then Post_GRF_Filter_SetMethod(PostSettings.GRFFilterTypes.BUTTERWORTH)
    End Sub
    Private Sub m_udOrder_ValueChanged(sender As Object, e As EventArgs) Handles m_udOrder.ValueChanged
        If Not Initialized Then Exit Sub
        ' CInt rounds the up-down value to the nearest whole number, with halves going to the even
        ' number.
        Post_GRF_Filter_GCV_SetSplineOrder(CInt(m_udOrder.Value))
    End Sub
    Private Sub m_udGRFButterworth_ValueChanged(sender As Object, e As EventArgs) Handles m_udGRFButterworth.ValueChanged
        If Not Initialized Then Exit Sub
        ' The cutoff is passed on as a Single without any range check here.
        Post_GRF_Filter_Butterworth_SetCutoff(CSng(m_udGRFButterworth.Value))
    End Sub
End Class
