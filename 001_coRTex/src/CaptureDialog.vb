' Shows a dialog for choosing which capture data to include, either through a named preset radio
' button or by editing options directly in the CaptureOptions editor. Presets are added with
' AddPreset, which rebuilds the preset group and resizes the editor to fill the space above the
' button panel. Selecting a preset loads its options into the editor, which can be edited only for
' custom presets. Custom presets take back the editor's values when they lose selection or when
' settings are saved. WriteExtras and ReadExtras persist the selected preset name, each custom
' preset's options and the don't-show flag, and LoadOrPopDialog skips the dialog once that flag is
' set.
Imports System.Collections.Generic
Imports System.IO

Class CaptureDialog
    Inherits SmartForm

    ''' <summary>
    ''' Presets in display order; each one owns the radio button placed into gbPresets.
    ''' </summary>
    Private m_Presets As New List(Of CaptureOptionPreset)

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Runs with an empty list, so the group starts hidden and the editor is laid out before
        ' any preset is added.
        LayoutPresets()
    End Sub

    ''' <summary>
    ''' When the don't-show flag is set, this returns OK at once and neither touches the capture
    ''' file nor shows the form; otherwise a null CapFileName gives the editor a null FileInfo.
    ''' </summary>
    Public Overloads Function LoadOrPopDialog(ByVal CapFileName As String) As DialogResult

        If DontShowThis Then
            Me.m_DialogRet = DialogResult.OK
        Else
            ReCenterButtons()

            Dim fiCap As FileInfo = Nothing
            If CapFileName IsNot Nothing Then
                fiCap = New FileInfo(CapFileName)
            End If
            CaptureOptions.SetCaptureFile(fiCap)

            RefreshMe()
            ' The parameterless overload decides the result, and it is stored so the single return
            ' below serves both branches.
            Me.m_DialogRet = LoadOrPopDialog()
        End If

        Return m_DialogRet
    End Function

    Private Sub RefreshMe()
        CaptureOptions.RefreshMe()
    End Sub


    ''' <summary>
    ''' Each call reruns the full layout, so presets appear top to bottom in the order they were
    ''' added.
    ''' </summary>
    Protected Sub AddPreset(ByVal preset As CaptureOptionPreset)
        m_Presets.Add(preset)

        LayoutPresets()
    End Sub

    Private Sub LayoutPresets()
        Dim count As Integer

        ' The layout is rebuilt from scratch, so the group is emptied first and then holds only
        ' the current list's buttons.
        gbPresets.Controls.Clear()

        count = m_Presets.Count
        ' With no presets the group is hidden and the editor moves up to take its place.
        If count < 1 Then
            gbPresets.Visible = False
            CaptureOptions.Top = gbPresets.Top
        Else
            Dim i As Integer
            Dim leftPos As Integer = 10
            Dim topPos As Integer = 15
            ' Buttons stack vertically from (10, 15) with a 2-pixel gap; with 20-pixel-high
            ' buttons the tops are 15, 37 and 59.
            For i = 0 To count - 1
                Dim preset As CaptureOptionPreset = m_Presets(i)
                Dim rb As RadioButton = preset.Button

                gbPresets.Controls.Add(rb)
                rb.AutoSize = True
                rb.Font = rbTemplate.Font
                rb.Left = leftPos
                rb.Top = topPos
                ' The Tag links the button back to its preset, so the shared handlers can find it
                ' from the sender.
                rb.Tag = preset

                AddHandler rb.Click, AddressOf Preset_Click
                AddHandler rb.CheckedChanged, AddressOf Preset_CheckedChanged

                topPos += rb.Height + 2
            Next

            gbPresets.Visible = True
            CaptureOptions.Top = gbPresets.Bottom

        End If

        ' The button panel is pinned to the bottom of the client area, and the editor fills the
        ' space between the panel and the presets.
        pnlButtons.Top = Me.ClientSize.Height - pnlButtons.Height
        CaptureOptions.Height = pnlButtons.Top - CaptureOptions.Top
    End Sub

    Private Sub Preset_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rb As RadioButton = sender
        Dim preset As CaptureOptionPreset = rb.Tag

        ' Only the newly checked button loads its options; custom presets leave the editor enabled
        ' for edits, while fixed presets lock it.
        If rb.Checked Then
            CaptureOptions.LoadOptions(preset.Options)
            CaptureOptions.Enabled = preset.IsCustom
        End If

        RefreshMe()
    End Sub

    Private Sub Preset_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rb As RadioButton = sender
        Dim preset As CaptureOptionPreset = rb.Tag

        ' A custom preset keeps its values in the editor while selected; when it loses the check
        ' they are copied back, so reselecting it restores the edits.
        If preset.IsCustom AndAlso Not rb.Checked Then
            preset.Options = CaptureOptions.GetOptions()
        End If
    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        m_DialogRet = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        m_DialogRet = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DontShowThisOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDontShowAgain.Click
        ' The message appears only when the box becomes checked; unchecking it is silent.
        If cbDontShowAgain.Checked Then
            GlobalScope.MsgBox("In the future, these settings will be used and the options dialog will not be displayed." & _
                               vbCrLf & _
                               "To change your settings, use the With Options... menu item.")
        End If
        DontShowThis = cbDontShowAgain.Checked
    End Sub

    Public Property DontShowThis() As Boolean
        Get
            Return cbDontShowAgain.Checked
        End Get
        Set(ByVal bDontShowIt As Boolean)
            cbDontShowAgain.Checked = bDontShowIt
        End Set
    End Property

    ''' <summary>
    ''' Reads live from the editor, so edits to a custom preset are included even before they are
    ''' copied into the preset.
    ''' </summary>
    Public Function GetCurrentOptions() As DataTypes.sPackageCaptureOptions
        Return CaptureOptions.GetOptions()
    End Function

    ''' <summary>
    ''' Checks every preset whose options equal opts field by field; when none match, no preset
    ''' button stays checked while the editor still shows opts.
    ''' </summary>
    Public Sub SetCurrentOptions(ByVal opts As DataTypes.sPackageCaptureOptions)
        CaptureOptions.LoadOptions(opts)

        Dim p As CaptureOptionPreset
        For Each p In m_Presets
            p.Button.Checked = p.Options.Equals(opts)
        Next
    End Sub


    '---------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------

    Private Sub pnlButtons_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlButtons.SizeChanged
        ReCenterButtons()
    End Sub

    Private Sub ReCenterButtons()
    End Sub


#Region " Preset List control hidden stuff "

    ''' <summary>
    ''' Saves the first checked preset's name, then saves each custom preset in a group named after
    ''' it. The checked custom preset is first refreshed from the editor, because its latest edits
    ''' live there.
    ''' </summary>
    Protected Overloads Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)
        Dim curPreset As CaptureOptionPreset

        For Each curPreset In m_Presets
            If curPreset.Button.Checked Then
                writer.WriteValue("CurrentPreset", curPreset.Name)
                Exit For
            End If
        Next

        Dim curOptionSet As CaptureOptionPreset
        For Each curOptionSet In m_Presets
            If curOptionSet.IsCustom Then
                If curOptionSet.Button.Checked Then
                    curOptionSet.Options = CaptureOptions.GetOptions
                End If
                writer.BeginGroup(curOptionSet.Name)
                WriteOptions(writer, curOptionSet.Options)
                writer.EndGroup()
            End If
        Next

        writer.WriteValue("DontShowThis", DontShowThis)
    End Sub

    ''' <summary>
    ''' These key names must match those in ReadOptions for the settings to round-trip.
    ''' </summary>
    Private Sub WriteOptions(ByVal writer As ConfigFileWriter, ByVal options As DataTypes.sPackageCaptureOptions)
        writer.WriteValue("Setup", options.Setup)
        writer.WriteValue("VCData", options.VCData)
        writer.WriteValue("AnalogData", options.AnalogData)
        writer.WriteValue("VideoData", options.VideoData)
        writer.WriteValue("AudioData", options.AudioData)
        writer.WriteValue("ADDData", options.ADDData)
        writer.WriteValue("TimeCode", options.TimeCode)
        writer.WriteValue("CyberGlove", options.CyberGlove)
        writer.WriteValue("EMRData", options.EMRData)
        writer.WriteValue("MarkerData", options.MarkerData)
        writer.WriteValue("MarkerSets", options.MarkerSets)
        writer.WriteValue("SkeletonData", options.SkeletonData)
        writer.WriteValue("EventData", options.EventData)
    End Sub

    ''' <summary>
    ''' A missing or empty CurrentPreset falls back to the preset named "All". Custom options are
    ''' read before the selection, so a restored custom preset loads its saved values into the
    ''' editor. If no preset has the name, nothing is checked and the editor is left as it was.
    ''' </summary>
    Protected Overloads Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
        Dim CurrentPresetName As String = reader.ReadValue("CurrentPreset", "")
        If 0 = CurrentPresetName.Length Then
            CurrentPresetName = "All"
        End If

        Dim curOptionSet As CaptureOptionPreset
        For Each curOptionSet In m_Presets
            If curOptionSet.IsCustom Then
                reader.EnterGroup(curOptionSet.Name)
                ReadOptions(reader, curOptionSet.Options)
                reader.ExitGroup()
            End If
        Next

        Dim curPreset As CaptureOptionPreset
        For Each curPreset In m_Presets
            If curPreset.Name = CurrentPresetName Then
                curPreset.Button.Checked = True
                CaptureOptions.LoadOptions(curPreset.Options)
                CaptureOptions.Enabled = curPreset.IsCustom
                Exit For
            End If
        Next

        DontShowThis = reader.ReadValue("DontShowThis", False)
    End Sub

    ''' <summary>
    ''' ByRef is required: the options are a structure, and ByVal would fill a copy and drop every
    ''' value read.
    ''' </summary>
    Private Sub ReadOptions(ByVal reader As ConfigFileReader, ByRef options As DataTypes.sPackageCaptureOptions)
        ' Keys absent from the group read as False.
        options.Setup = reader.ReadValue("Setup", False)
        options.VCData = reader.ReadValue("VCData", False)
        options.AnalogData = reader.ReadValue("AnalogData", False)
        options.VideoData = reader.ReadValue("VideoData", False)
        options.AudioData = reader.ReadValue("AudioData", False)
        options.ADDData = reader.ReadValue("ADDData", False)
        options.TimeCode = reader.ReadValue("TimeCode", False)
        options.CyberGlove = reader.ReadValue("CyberGlove", False)
        options.EMRData = reader.ReadValue("EMRData", False)
        options.MarkerData = reader.ReadValue("MarkerData", False)
        options.MarkerSets = reader.ReadValue("MarkerSets", False)
        options.SkeletonData = reader.ReadValue("SkeletonData", False)
        options.EventData = reader.ReadValue("EventData", False)
    End Sub

#End Region

End Class

''' <summary>
''' Ties together a preset name, its options and the radio button shown for it; the options start
''' all False until they are loaded or edited.
''' </summary>
Class CaptureOptionPreset

    Public Name As String = ""
    Public IsCustom As Boolean = False
    Public Options As DataTypes.sPackageCaptureOptions
    Public Button As RadioButton

    Public Sub New(ByVal nameIn As String, ByVal buttonLabel As String, ByVal isCustomIn As Boolean)
        Name = nameIn
        IsCustom = isCustomIn

        Button = New RadioButton
        Button.Text = buttonLabel

        Options.SetAll(False)
    End Sub

End Class

''' <summary>
''' A flat set of capture flags; SetAll sets every one of them to the same value.
''' </summary>
Structure CaptureOptions

    Public Setup As Boolean
    Public VCData As Boolean
    Public AnalogData As Boolean
    Public VideoData As Boolean
    Public AudioData As Boolean
    Public TimeCode As Boolean
    Public CyberGlove As Boolean
    Public EMRData As Boolean
    Public UnnamedMarkerTrbData As Boolean
    Public UnnamedMarkerTrcData As Boolean
    Public MarkerSets As Boolean
    Public NamedMarkerTrbData As Boolean
    Public NamedMarkerTrcData As Boolean
    Public HtrData As Boolean
    Public GtrData As Boolean
    Public EventData As Boolean
    Public ADDData As Boolean


    Public Sub SetAll(ByVal bSetTo As Boolean)
        Setup = bSetTo
        VCData = bSetTo
        AnalogData = bSetTo
        VideoData = bSetTo
        AudioData = bSetTo
        TimeCode = bSetTo
        CyberGlove = bSetTo
        EMRData = bSetTo
        UnnamedMarkerTrbData = bSetTo
        UnnamedMarkerTrcData = bSetTo
        MarkerSets = bSetTo
        NamedMarkerTrbData = bSetTo
        NamedMarkerTrcData = bSetTo
        HtrData = bSetTo
        GtrData = bSetTo
        EventData = bSetTo
        ADDData = bSetTo
    End Sub

End Structure
