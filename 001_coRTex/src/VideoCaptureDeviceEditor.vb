' Mirrors one VideoCaptureDevice, taken from the control's Tag, into check boxes, radio buttons
' and combo boxes, and writes the user's changes back to it. RefreshMe reads the device into the
' controls and caches it in myCaptureDevice, which the handlers then use, so RefreshMe must run
' before they touch the device. The format handlers call RefreshMe again after a change so that
' the sound options that depend on the format are recomputed. The audio source and compression
' lists come from native ViewVideo_ enumeration calls. Option Compare Text makes the string
' equality checks on audio source and compression names case-insensitive.
Option Compare Text

Friend Class VideoCaptureDeviceEditor
    ''' <summary>
    ''' Set from Tag by RefreshMe and btnProperties_Click, and cleared by RefreshMe when Tag holds
    ''' no VideoCaptureDevice; handlers other than the two check-box handlers dereference it without
    ''' a null check.
    ''' </summary>
    Dim myCaptureDevice As VideoCaptureDevice

    ''' <summary>
    ''' Returns the device's own reset result, or False when no device is cached, then reloads the
    ''' controls to show the reset state. The cursor saved here is restored as it was;
    ''' btnReset_Click is what shows the wait cursor.
    ''' </summary>
    Function [Reset]() As Boolean
        Dim OldCursor As Cursor = Cursor.Current
        Dim tempResult As Boolean
        If Not myCaptureDevice Is Nothing Then
            tempResult = myCaptureDevice.Reset()
        End If
        RefreshMe()
        Cursor.Current = OldCursor
        Return tempResult
    End Function

    Sub RefreshMe()
        ' TypeOf ... Is is False for Nothing, so an empty Tag takes the Else branch and clears the
        ' cached device.
        If TypeOf Tag Is VideoCaptureDevice Then
            myCaptureDevice = CType(Tag, VideoCaptureDevice)
            If myCaptureDevice Is Nothing Then Exit Sub

            If myCaptureDevice.Enabled Then
                CheckBoxEnable.CheckState = CheckState.Checked
            Else
                CheckBoxEnable.CheckState = CheckState.Unchecked
            End If

            'Format
            RadioButtonVideoOnly.Enabled = myCaptureDevice.IsFormatSupported(DataTypes.DVVideoFormat.DVFORMAT_VIDEO_ONLY)
            RadioButtonInterleaved.Enabled = myCaptureDevice.IsFormatSupported(DataTypes.DVVideoFormat.DVFORMAT_INTERLEAVED)

            ' Video-only format: camera audio is impossible, so a checked Cam button moves to No
            ' sound. Other sound is offered only when embedded audio is supported, and is checked
            ' only when the stored audio source matches a listed item.
            If myCaptureDevice.PreferredFormat = DataTypes.DVVideoFormat.DVFORMAT_VIDEO_ONLY Then
                RadioButtonVideoOnly.Checked = True
                RadioButtonCam.Enabled = False
                If RadioButtonCam.Checked = True Then
                    RadioButtonNoSound.Checked = True
                End If
                RadioButtonNoSound.Enabled = True
                RadioButtonOtherSound.Checked = False
                RadioButtonOtherSound.Enabled = myCaptureDevice.IsEmbeddedAudioSupported()

                If RadioButtonOtherSound.Enabled Then
                    ' Matching needs ComboBoxOtherSound already filled by PopulateSoundDropdown,
                    ' with each item's ToString equal to the stored AudioSource; with no match,
                    ' Other sound stays unchecked.
                    If StrLen(myCaptureDevice.AudioSource) > 0 Then
                        Dim i As Integer
                        For i = 0 To ComboBoxOtherSound.Items.Count - 1
                            If ComboBoxOtherSound.Items(i).ToString = myCaptureDevice.AudioSource Then
                                ComboBoxOtherSound.SelectedIndex = i
                                RadioButtonOtherSound.Checked = True
                                Exit For
                            End If
                        Next
                    End If
                End If
            Else
                ' Any preferred format other than video-only is shown as interleaved, where sound
                ' comes from the camera.
                RadioButtonInterleaved.Checked = True
                RadioButtonCam.Checked = True
                RadioButtonCam.Enabled = True
                RadioButtonNoSound.Enabled = False
                RadioButtonOtherSound.Enabled = False
            End If

            ' Overrides the Cam enabled state set above, using the interleaved button alone; e.g.
            ' interleaved preferred but unsupported leaves Cam checked yet disabled.
            If RadioButtonInterleaved.Enabled = True And RadioButtonInterleaved.Checked = True Then
                RadioButtonCam.Enabled = True
            Else
                RadioButtonCam.Enabled = False
            End If

            'File
            ComboBoxFileOther.Text = myCaptureDevice.GetSaveFilePath()

            If myCaptureDevice.GetUsingSaveFilePath() = True Then
                RadioButtonFileOther.Checked = True
            Else
                RadioButtonFileDefault.Checked = True
            End If

            ComboBoxFileOther.Enabled = RadioButtonFileOther.Checked

            'Compression
            PopulateCompressionDropDown(myCaptureDevice.VideoCompression)

            cbInterlaced.Checked = myCaptureDevice.ForceInterlaced
        Else
            myCaptureDevice = Nothing
        End If
    End Sub

#Region "Events handling"
    ''' <summary>
    ''' Uses Click rather than CheckedChanged, so RefreshMe setting CheckState does not write back
    ''' to the device.
    ''' </summary>
    Private Sub CheckBoxEnable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxEnable.Click
        If myCaptureDevice Is Nothing = False Then
            myCaptureDevice.Enabled = (CheckBoxEnable.Checked())
        End If
    End Sub

    ''' <summary>
    ''' Bound to CheckedChanged, so when RefreshMe assigns a different value this also fires and
    ''' writes the value it just read back to the device.
    ''' </summary>
    Private Sub cbInterlaced_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbInterlaced.CheckedChanged
        If myCaptureDevice Is Nothing = False Then
            myCaptureDevice.ForceInterlaced = cbInterlaced.Checked
        End If
    End Sub

    ''' <summary>
    ''' Zero handles are skipped, so list positions need not match native indexes. RefreshMe's
    ''' audio-source lookup can only match entries added here.
    ''' </summary>
    Sub PopulateSoundDropdown()
        ComboBoxOtherSound.Items.Clear()

        Dim i As Integer
        Dim iNumDevices As Integer
        Dim hThisDevice As System.IntPtr
        Dim thisDevice As AudioCaptureDevice

        iNumDevices = ViewVideo_GetDeviceCount(DataTypes.DVDeviceType.AUDIO_RECORDER)

        For i = 0 To iNumDevices - 1

            hThisDevice = ViewVideo_GetDeviceHandleFromIndex(i, DataTypes.DVDeviceType.AUDIO_RECORDER)
            If hThisDevice <> System.IntPtr.Zero Then
                thisDevice = New AudioCaptureDevice(hThisDevice)
                ComboBoxOtherSound.Items.Add(thisDevice)
            End If
        Next

        If ComboBoxOtherSound.Items.Count > 0 And ComboBoxOtherSound.Text = "" Then
            ComboBoxOtherSound.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Click fires only from the user, not when RefreshMe sets Checked; after storing the format,
    ''' RefreshMe recomputes the dependent sound buttons.
    ''' </summary>
    Private Sub RadioButtonInterleaved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonInterleaved.Click
        If RadioButtonInterleaved.Checked = True Then
            myCaptureDevice.SetPreferredFormat(DataTypes.DVVideoFormat.DVFORMAT_INTERLEAVED)
        End If
        RefreshMe()
    End Sub

    Private Sub RadioButtonDV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonVideoOnly.Click
        If RadioButtonVideoOnly.Checked = True Then
            myCaptureDevice.SetPreferredFormat(DataTypes.DVVideoFormat.DVFORMAT_VIDEO_ONLY)
        End If
        RefreshMe()
    End Sub

    ''' <summary>
    ''' Opening the path combo's list opens a folder browser instead; cancelling leaves both the
    ''' text and the device unchanged.
    ''' </summary>
    Private Sub ComboBoxFileOther_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxFileOther.DropDown
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ComboBoxFileOther.Text = FolderBrowserDialog1.SelectedPath
            myCaptureDevice.SetSaveFilePath(ComboBoxFileOther.Text)
        End If
    End Sub

    ''' <summary>
    ''' Pushes whatever text is shown, even when the user closed the list without changing it.
    ''' </summary>
    Private Sub ComboBoxOtherSound_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxOtherSound.DropDownClosed
        myCaptureDevice.SetAudioSource(ComboBoxOtherSound.Text)
    End Sub

#End Region

    ''' <summary>
    ''' Reset restores the cursor it captured, which is the wait cursor, so the original cursor is
    ''' restored here.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Dim OldCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        Reset()

        Cursor.Current = OldCursor
    End Sub

    ''' <summary>
    ''' Reads Tag directly instead of the cached field, so it works even before RefreshMe has run.
    ''' </summary>
    Private Sub btnProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProperties.Click
        If TypeOf Tag Is VideoCaptureDevice Then
            myCaptureDevice = CType(Tag, VideoCaptureDevice)
            If myCaptureDevice Is Nothing = False Then
                myCaptureDevice.MakeSelected()
                MainForm.DisplaySettingsForSelectedReferenceVideo()
            End If
        End If
    End Sub

    Private Sub RadioButtonFileDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonFileDefault.Click
        ComboBoxFileOther.Enabled = False
        myCaptureDevice.SetUsingSaveFilePath(False)
    End Sub

    Private Sub RadioButtonFileOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonFileOther.Click
        ComboBoxFileOther.Enabled = True
        myCaptureDevice.SetUsingSaveFilePath(True)
    End Sub

    ''' <summary>
    ''' Cam and No sound both clear the audio source; which one applies is carried by the preferred
    ''' format, not by the source string.
    ''' </summary>
    Private Sub RadioButtonCam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCam.Click
        ComboBoxOtherSound.Enabled = False
        myCaptureDevice.SetAudioSource("")
    End Sub

    Private Sub RadioButtonNoSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonNoSound.Click
        ComboBoxOtherSound.Enabled = False
        myCaptureDevice.SetAudioSource("")
    End Sub


    ''' <summary>
    ''' Uses the combo's current text, which may be the first device preselected by
    ''' PopulateSoundDropdown.
    ''' </summary>
    Private Sub RadioButtonOtherSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonOtherSound.Click
        ComboBoxOtherSound.Enabled = True
        myCaptureDevice.SetAudioSource(ComboBoxOtherSound.Text)
    End Sub

    ''' <summary>
    ''' Rebuilds the list on every open and reselects the device's current compression.
    ''' </summary>
    Private Sub ComboBoxCompression_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxCompression.DropDown
        PopulateCompressionDropDown(myCaptureDevice.VideoCompression)
    End Sub

    ''' <summary>
    ''' With nothing selected it falls back to index 0, "&lt;NONE&gt;". An unchanged name returns
    ''' early to skip the slow device call. If SetVideoCompression rejects the new name, the old
    ''' name is set again and the list reselects it.
    ''' </summary>
    Private Sub ComboBoxCompression_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxCompression.DropDownClosed
        If ComboBoxCompression.SelectedItem Is Nothing Then
            ComboBoxCompression.SelectedIndex = 0
        End If
        Dim OldVal As String = myCaptureDevice.VideoCompression
        Dim NewVal As String = ComboBoxCompression.SelectedItem.ToString
        If NewVal = OldVal Then
            Exit Sub
        End If
        Dim OldCursor As Cursor = Cursor.Current
        Dim tempVal As Boolean
        Cursor.Current = Cursors.WaitCursor
        tempVal = myCaptureDevice.SetVideoCompression(NewVal)
        Cursor.Current = OldCursor

        If tempVal = False Then
            MsgBox("This type of compression is not supported for this device.")
            OldCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            myCaptureDevice.SetVideoCompression(OldVal)
            Cursor.Current = OldCursor
            PopulateCompressionDropDown(OldVal)
        End If
    End Sub


    ''' <summary>
    ''' Index 0 is always "&lt;NONE&gt;", so filter i sits at index i + 1; e.g. with three filters
    ''' and SelectedFilter equal to the second (i = 1), index 2 is selected. With no match, index 0
    ''' stays selected, and if a name repeats, the last match wins. Each name is read into a new
    ''' 2056-character buffer.
    ''' </summary>
    Private Sub PopulateCompressionDropDown(ByVal SelectedFilter As String)
        ComboBoxCompression.Items.Clear()

        Dim iNumFilters As Integer
        Dim i As Integer
        Dim sbFilterName As System.Text.StringBuilder

        iNumFilters = ViewVideo_GetNumberOfCompressionFilters()
        Dim iSelectedIndex As Integer = 0

        ComboBoxCompression.Items.Add("<NONE>")

        For i = 0 To iNumFilters - 1
            sbFilterName = New System.Text.StringBuilder(2056)
            ViewVideo_GetCompressionFilterName(i, sbFilterName)

            ComboBoxCompression.Items.Add(sbFilterName.ToString())
            If sbFilterName.ToString() = SelectedFilter Then
                iSelectedIndex = i + 1
            End If
        Next
        ComboBoxCompression.SelectedIndex = iSelectedIndex
    End Sub

    ''' <summary>
    ''' Opens the reference video calibration popup through Actions; this editor's device is not
    ''' passed to it.
    ''' </summary>
    Private Sub btnCalibrate_Click(sender As Object, e As EventArgs) Handles btnCalibrate.Click
        Actions.Action_PopupReferenceVideoCalib()
    End Sub

End Class
