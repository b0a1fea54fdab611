' Lets the user pick a package format (folder or zip) and which capture data to include, using two
' fixed presets and two editable custom presets, each tied to a radio button through its Tag.
' Checking a preset loads its options into the CaptureOptions control and pushes them to the
' native library. RefreshMe reads the library's current options back into the control. Custom
' presets keep the user's edits by copying the control's options back when their button is
' unchecked. WriteExtras and ReadExtras save and restore the package type, the current preset
' name, both custom option sets and the don't-show flag.
Option Compare Text

Partial Friend Class PackageCaptureDialog
    Inherits SmartForm

    Public Enum CapturePackageType
        Folder = 0
        Zip = 1
    End Enum

    ''' <summary>
    ''' Pairs a named option set with its radio button; IsCustom marks the presets whose options the
    ''' user may edit in the CaptureOptions control.
    ''' </summary>
    Public Class CaptureOptionPreset
        Public Name As String = ""
        Public IsCustom As Boolean = False
        Public Options As DataTypes.sPackageCaptureOptions
        Public Button As RadioButton

        Public Sub New(ByVal nameIn As String, ByVal isCustomIn As Boolean, ByVal ButtonIn As RadioButton)
            Name = nameIn
            IsCustom = isCustomIn
            Button = ButtonIn
            Options.SetAll(False)
        End Sub
    End Class

    Private m_All As CaptureOptionPreset
    Private m_NoRaw As CaptureOptionPreset
    Private m_Custom1 As CaptureOptionPreset
    Private m_Custom2 As CaptureOptionPreset
    ''' <summary>
    ''' The order of this array decides which preset WriteExtras records as current and which one
    ''' ReadExtras matches by name.
    ''' </summary>
    Private m_Presets() As CaptureOptionPreset

    Public Sub New()
        InitializeComponent()

        m_All = New CaptureOptionPreset("All", False, rbEntireCapture)
        m_All.Options.SetAll(True)

        ' NoRaw enables every option except VCData and VideoData.
        m_NoRaw = New CaptureOptionPreset("NoRaw", False, rbNoRaw)
        m_NoRaw.Options.SetAll(True)
        m_NoRaw.Options.VCData = False
        m_NoRaw.Options.VideoData = False

        ' Custom presets start with everything off until ReadExtras loads saved values or the user
        ' edits them.
        m_Custom1 = New CaptureOptionPreset("Custom1", True, rbCustom1)
        m_Custom1.Options.SetAll(False)

        m_Custom2 = New CaptureOptionPreset("Custom2", True, rbCustom2)
        m_Custom2.Options.SetAll(False)

        ' The shared CheckedChanged handler and the save and load loops find each preset through
        ' its button's Tag.
        Me.rbEntireCapture.Tag = m_All
        Me.rbNoRaw.Tag = m_NoRaw
        Me.rbCustom1.Tag = m_Custom1
        Me.rbCustom2.Tag = m_Custom2

        m_Presets = {m_All, m_NoRaw, m_Custom1, m_Custom2}
    End Sub

    ''' <summary>
    ''' The result is Zip only when rbZip is checked; otherwise it is Folder, including when neither
    ''' button is checked.
    ''' </summary>
    Public Function GetPackageType() As CapturePackageType
        If Me.rbZip.Checked Then
            Return CapturePackageType.Zip
        Else
            Return CapturePackageType.Folder
        End If
    End Function

    Public Sub RefreshMe()
        '----Get the actual state from the dll----
        Dim Options As DataTypes.sPackageCaptureOptions = New DataTypes.sPackageCaptureOptions
        ' Options are cleared first, so any field the library call leaves untouched reads as
        ' False.
        Options.SetAll(False)
        EVaRT_dll_Declarations.Orion_Post_Package_GetOptions(Options)
        Me.CaptureOptions.LoadOptions(Options)
        ' The support-file flag is read after the new options are loaded and before the control
        ' refreshes itself.
        Me.bSupportFilesSelected = Me.CaptureOptions.GetSupportFilesSelected()
        Me.CaptureOptions.RefreshMe()
    End Sub

    Public Sub SendOptionsToDLL()
        ' Sends whatever the control currently shows, whichever preset is selected.
        Dim Options As DataTypes.sPackageCaptureOptions = Me.CaptureOptions.GetOptions

        EVaRT_dll_Declarations.Orion_Post_Package_SetOptions(Options)
    End Sub

    Public Overloads Function LoadOrPopDialog(ByVal CapFileName As String) As DialogResult
        ' With the don't-show flag set, the form is skipped and OK is returned, so the settings
        ' already in the library are used.
        If DontShowThis Then
            Me.m_DialogRet = DialogResult.OK
        Else
            Me.ReCenterButtons()
            Dim f As IO.FileInfo = Nothing
            ' A Nothing file name passes Nothing on to SetCaptureFile.
            If CapFileName IsNot Nothing Then
                f = New IO.FileInfo(CapFileName)
            End If
            CaptureOptions.SetCaptureFile(f)
            Me.RefreshMe()
            Me.m_DialogRet = Me.LoadOrPopDialog()
        End If

        Return m_DialogRet
    End Function

    Private Sub Preset_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbEntireCapture.CheckedChanged, rbCustom2.CheckedChanged, rbCustom1.CheckedChanged, rbNoRaw.CheckedChanged
        Dim rbChanged As RadioButton = sender
        Dim preset As CaptureOptionPreset = rbChanged.Tag
        ' Checking a preset loads its options, enables the control only for custom presets, and
        ' sends the options to the library straight away.
        If rbChanged.Checked Then
            CaptureOptions.LoadOptions(preset.Options)
            CaptureOptions.Enabled = preset.IsCustom
            SendOptionsToDLL()
        Else
            ' Unchecking a custom preset saves the control's current contents into it. This is
            ' correct only while the control still shows that preset, before the newly checked
            ' preset loads its own options.
            If preset.IsCustom Then
                preset.Options = CaptureOptions.GetOptions()
            End If
        End If
    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        m_DialogRet = DialogResult.OK

        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        m_DialogRet = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DontShowThisOption_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbDontShowAgain.Click
        If cbDontShowAgain.Checked Then
            MsgBox("In the future, these settings will be used and the options dialog will not be displayed." & vbCrLf & _
                        "To change your settings, use the With Options... menu item.")
        End If
        ' The checkbox is already toggled by the click, so this assignment keeps the property and
        ' the checkbox in step.
        Me.DontShowThis = cbDontShowAgain.Checked
    End Sub

    ''' <summary>
    ''' Backed directly by the checkbox, so setting the property in ReadExtras or LoadOrPopDialog
    ''' also updates the UI.
    ''' </summary>
    Public Property DontShowThis() As Boolean
        Get
            Return cbDontShowAgain.Checked
        End Get
        Set(ByVal value As Boolean)
            cbDontShowAgain.Checked = value
        End Set
    End Property

    Private Sub pnlButtons_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles pnlButtons.SizeChanged
        ReCenterButtons()
    End Sub

    Private Sub ReCenterButtons()
    End Sub

    Protected Overrides Sub WriteExtras(ByVal writer As coRTex.ConfigFileWriter)
        MyBase.WriteExtras(writer)
        ' The package type is stored as its integer value: Folder 0, Zip 1.
        writer.WriteValue("PackageType", CInt(Me.GetPackageType()))
        For Each p As CaptureOptionPreset In m_Presets
            ' Only the first checked preset is recorded; if no button is checked, CurrentPreset is
            ' not written.
            If p.Button.Checked Then
                writer.WriteValue("CurrentPreset", p.Name)
                Exit For
            End If
        Next

        'write out the options. Force changes to options to be saved by calling get options
        For Each p As CaptureOptionPreset In m_Presets
            If p.IsCustom Then
                ' The checked custom preset has not been through its unchecked handler, so its
                ' pending edits are copied from the control here.
                If p.Button.Checked Then
                    p.Options = CaptureOptions.GetOptions()
                End If
                writer.BeginGroup(p.Name)
                WriteOptions(writer, p.Options)
                writer.EndGroup()
            End If
        Next

        writer.WriteValue("DontShowThis", Me.DontShowThis())
    End Sub

    Private Sub WriteOptions(ByVal writer As coRTex.ConfigFileWriter, ByVal options As DataTypes.sPackageCaptureOptions)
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
        ' SkeletonData is written under the key SegmentData; ReadOptions reads it back from the
        ' same key.
        writer.WriteValue("SegmentData", options.SkeletonData)
        writer.WriteValue("EventData", options.EventData)
    End Sub

    Protected Overrides Sub ReadExtras(ByVal reader As coRTex.ConfigFileReader)
        MyBase.ReadExtras(reader)
        ' A missing PackageType gives -1, which is not Zip, so the dialog falls back to Folder.
        Dim nPackageType As Integer = reader.ReadValue("PackageType", -1)
        rbZip.Checked = (nPackageType = CapturePackageType.Zip)
        rbFolder.Checked = Not (rbZip.Checked)


        '-- get the name of the current preset --
        Dim sPreset As String = reader.ReadValue("CurrentPreset", "")
        ' A missing or empty preset name selects All.
        If sPreset.Length < 1 Then
            sPreset = "All"
        End If

        '--- load custom options
        reader.EnterGroup("Custom1")
        ReadOptions(reader, m_Custom1.Options)
        reader.ExitGroup()

        reader.EnterGroup("Custom2")
        ReadOptions(reader, m_Custom2.Options)
        reader.ExitGroup()

        '-- Select the current preset--
        For Each p As CaptureOptionPreset In m_Presets
            ' Option Compare Text makes this match case-insensitive. An unknown name matches
            ' nothing, so no button changes and the control keeps its contents. The explicit
            ' LoadOptions is still needed because checking an already checked button raises no
            ' CheckedChanged.
            If p.Name = sPreset Then
                p.Button.Checked = True
                CaptureOptions.LoadOptions(p.Options)
                CaptureOptions.Enabled = p.IsCustom
                Exit For
            End If
        Next
        Me.DontShowThis = reader.ReadValue("DontShowThis", False)
    End Sub

    ''' <summary>
    ''' options is ByRef, so the values read land in the preset field that is passed in.
    ''' </summary>
    Private Sub ReadOptions(ByVal reader As coRTex.ConfigFileReader, ByRef options As DataTypes.sPackageCaptureOptions)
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
        options.SkeletonData = reader.ReadValue("SegmentData", False)
        options.EventData = reader.ReadValue("EventData", False)

        ' These keys override the values read above only when they are present. For example, if
        ' MarkerData was read as False, UnnamedMarkerTrbData is absent and NamedMarkerTrcData is
        ' True, the result is True.
        options.MarkerData = reader.ReadValue("UnnamedMarkerTrbData", options.MarkerData)
        options.MarkerData = reader.ReadValue("UnnamedMarkerTrcData", options.MarkerData)
        options.MarkerData = reader.ReadValue("NamedMarkerTrbData", options.MarkerData)
        options.MarkerData = reader.ReadValue("NamedMarkerTrcData", options.MarkerData)
        options.SkeletonData = reader.ReadValue("SkeletonData", options.SkeletonData)
        options.SkeletonData = reader.ReadValue("HtrData", options.SkeletonData)
        options.SkeletonData = reader.ReadValue("GtrData", options.SkeletonData)
    End Sub

    ''' <summary>
    ''' Set by RefreshMe from the CaptureOptions control after each load of the library's options.
    ''' </summary>
    Public Property bSupportFilesSelected As Boolean
End Class
