' Manages the sounds held by the BioFeedMedia library: the user picks a wav file, names it,
' previews it and adjusts its base volume and pitch. The library owns the sounds, and the form
' keeps only a handle to the selected one in SelectedWavSound. UpdateSelectedSound reads that
' sound's name, file, repeats and levels back from the library into the controls. RefreshMe
' rebuilds the combo box in library index order, and ReadExtras and WriteExtras store each sound
' as a numbered Sound-N config group. Option Compare Text makes this file's string comparisons,
' such as the empty-name check, case-insensitive.
Option Compare Text
Imports System.Text
Friend Class SoundManager

    ''' <summary>
    ''' Handle of the sound shown in the editor, or IntPtr.Zero when none is selected; the action
    ''' buttons check it before calling into the library.
    ''' </summary>
    Dim SelectedWavSound As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' Last base volume and pitch read from or written to the selected sound; 1 is the level the
    ''' trackbars are centred on.
    ''' </summary>
    Dim dVolume As Double
    Dim dPitch As Double

    Dim sBrowseDirectory As String = GlobalScope.g_UserFilesDir & "\Sounds\"

    ''' <summary>
    ''' Set by Initialize so the dialog setup runs once.
    ''' </summary>
    Dim bInitialized As Boolean = False


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Aborts each sound the library reports by index and skips null handles. Unlike
    ''' ReturnSoundsToDefault, it leaves repeats, volume and pitch as they are.
    ''' </summary>
    Public Sub StopAllSounds()

        Dim numSounds As Integer = BioFeedMedia_GetNumberOfSounds()
        Dim i As Integer
        Dim sound As IntPtr
        For i = 0 To numSounds - 1
            sound = BioFeedMedia_GetSoundByIndex(i)
            If sound <> IntPtr.Zero Then
                Call BioFeedMedia_Abort(sound)
            End If
        Next


    End Sub

    Private Sub Initialize()
        If bInitialized = True Then
            Exit Sub
        End If

        OpenFileDialog1.Filter = "Sound Files (*.wav)|*.wav"
        OpenFileDialog1.FileName = "440.wav"
        ' RestoreDirectory puts the process's current directory back after the dialog closes.
        OpenFileDialog1.RestoreDirectory = True

        bInitialized = True
    End Sub

    ''' <summary>
    ''' Shows the picker at sBrowseDirectory and copies the path into TextBoxWavFile only on OK.
    ''' Callers read the path from that text box, not from the return value.
    ''' </summary>
    Private Function GetWavFile() As Boolean
        Dim bResult As Boolean = False

        OpenFileDialog1.InitialDirectory = sBrowseDirectory

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            bResult = True

            TextBoxWavFile.Text = OpenFileDialog1.FileName

        End If


        Return bResult

    End Function

    ''' <summary>
    ''' Reads groups Sound-0, Sound-1 and so on until a group has an empty Name, creating a library
    ''' sound for each. A gap ends loading: if Sound-1 has no name, Sound-2 is never read. Volume
    ''' and pitch are applied only when present and the sound was created, and they are parsed as
    ''' Single by CType.
    ''' </summary>
    Protected Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
        Dim i As Integer
        Dim group As String
        Dim sValue(3) As String
        Dim sSection As String

        i = 0
        ' sSection never changes, so the loop ends only through the Exit Do on an empty name.
        sSection = "Yes"

        Do While sSection = "Yes"

            group = "Sound-" + i.ToString
            reader.EnterGroup(group)

            sValue(0) = reader.ReadValue("Name", "")
            sValue(1) = reader.ReadValue("File", "")
            sValue(2) = reader.ReadValue("Volume", "")
            sValue(3) = reader.ReadValue("Pitch", "")

            If sValue(0) = "" Then
                ' ExitGroup is called on both paths so each EnterGroup is balanced.
                reader.ExitGroup()
                Exit Do
            End If

            i = i + 1

            ' The sound has not yet been added, so create it
            Dim sound As IntPtr = BioFeedMedia_MakeSound(sValue(0), sValue(1))

            If (sound <> IntPtr.Zero) Then
                ' Set this sound to whatever was saved
                If sValue(2) <> "" Then
                    BioFeedMedia_SetBaseVolume(sound, CType(sValue(2), Single))
                End If

                If sValue(3) <> "" Then
                    BioFeedMedia_SetBasePitch(sound, CType(sValue(3), Single))
                End If
            End If

            reader.ExitGroup()

        Loop

    End Sub

    ''' <summary>
    ''' Writes one group per non-null sound, numbered by library index, so ReadExtras walks them
    ''' back in order. The name and path buffers are reused for every sound, and capacity minus one
    ''' is passed as the length limit.
    ''' </summary>
    Protected Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)

        Dim i As Integer
        Dim sounds As Integer
        Dim sName As StringBuilder = New StringBuilder(260)
        Dim sPath As StringBuilder = New StringBuilder(MAX_PATH)
        Dim group As String
        Dim Sound As IntPtr

        sounds = BioFeedMedia_GetNumberOfSounds()

        For i = 0 To sounds - 1

            group = "Sound-" + i.ToString

            Sound = BioFeedMedia_GetSoundByIndex(i)

            If Sound <> IntPtr.Zero Then
                Call BioFeedMedia_GetName(Sound, sName, sName.Capacity - 1)
                Call BioFeedMedia_GetFileName(Sound, sPath, sPath.Capacity - 1)

                writer.BeginGroup(group)
                writer.WriteValue("Name", sName.ToString)
                writer.WriteValue("File", sPath.ToString)
                ' Base volume and pitch are saved, not the live values that ReturnSoundsToDefault
                ' resets.
                writer.WriteValue("Volume", BioFeedMedia_GetBaseVolume(Sound).ToString)
                writer.WriteValue("Pitch", BioFeedMedia_GetBasePitch(Sound).ToString)
                writer.EndGroup()

            End If


        Next


    End Sub

    ''' <summary>
    ''' Order matters: the dialog is set up and all sounds are silenced and reset before RefreshMe
    ''' reads their state back.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        Initialize()
        ReturnSoundsToDefault()
        RefreshMe()
    End Sub

    ''' <summary>
    ''' Refills the combo box with the names of the non-null sounds, then reselects SelectedWavSound
    ''' by name or clears the selection. UpdateSelectedSound then syncs the editor. Setting
    ''' SelectedItem can raise SelectedIndexChanged, which looks the handle up by name again.
    ''' </summary>
    Public Sub RefreshMe()

        Dim i As Integer
        Dim Sounds As Integer
        Dim sDisplayName As StringBuilder = New StringBuilder(260)
        ComboBox1.Items.Clear()
        ComboBox1.Text = ""
        Sounds = BioFeedMedia_GetNumberOfSounds()

        For i = 0 To Sounds - 1
            Dim Sound As IntPtr = BioFeedMedia_GetSoundByIndex(i)

            If Sound <> IntPtr.Zero Then

                Call BioFeedMedia_GetName(Sound, sDisplayName, sDisplayName.Capacity - 1)
                ComboBox1.Items.Add(sDisplayName.ToString)

            End If

        Next

        If SelectedWavSound = IntPtr.Zero Then
            ComboBox1.SelectedIndex = -1
        Else


            Call BioFeedMedia_GetName(SelectedWavSound, sDisplayName, sDisplayName.Capacity - 1)
            ComboBox1.SelectedItem = sDisplayName.ToString

        End If

        UpdateSelectedSound()


    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Copies the selected sound's state into the editor, or blanks and disables the controls when
    ''' nothing is selected.
    ''' </summary>
    Private Sub UpdateSelectedSound()

        If SelectedWavSound <> IntPtr.Zero Then

            Dim iRepeats As Integer


            Dim sName As StringBuilder = New StringBuilder(260)
            Dim sPath As StringBuilder = New StringBuilder(MAX_PATH)

            Call BioFeedMedia_GetName(SelectedWavSound, sName, sName.Capacity - 1)
            Call BioFeedMedia_GetFileName(SelectedWavSound, sPath, sPath.Capacity - 1)

            TextBoxRefName.Text = sName.ToString
            TextBoxWavFile.Text = sPath.ToString
            iRepeats = BioFeedMedia_GetRepeats(SelectedWavSound)
            ' The checkbox shows looping only when the library reports exactly 255 repeats.
            CheckBoxLoop.Checked = (iRepeats = 255)

            dVolume = BioFeedMedia_GetBaseVolume(SelectedWavSound)
            dPitch = BioFeedMedia_GetBasePitch(SelectedWavSound)

            TextBoxVolume.Text = dVolume.ToString("0.####")
            TextBoxPitch.Text = dPitch.ToString("0.####")

            ' The trackbars hold the offset from 1 scaled by 10000, so a volume of 1.25 gives 2500
            ' and a pitch of 0.9 gives -1000. SetVolume and SetPitch invert this. A changed Value
            ' fires ValueChanged, which writes the level back to the library.
            TrackBarVolume.Value = CInt((dVolume - 1) * 10000)
            TrackBarPitch.Value = CInt((dPitch - 1) * 10000)

            Dim iPlaying As Integer

            iPlaying = BioFeedMedia_IsPlaying(SelectedWavSound)

            ' Play and Off take opposite states, set by whether the sound is playing now.
            btnOff.Enabled = (iPlaying <> 0)
            btnPlay.Enabled = Not btnOff.Enabled

            btnDelete.Enabled = True
        Else
            TextBoxRefName.Text = ""
            TextBoxWavFile.Text = ""
            ComboBox1.Text = ""
            CheckBoxLoop.Checked = False
            TextBoxVolume.Text = ""
            TextBoxPitch.Text = ""

            TrackBarVolume.Value = 0
            TrackBarPitch.Value = 0

            btnOff.Enabled = False
            btnPlay.Enabled = False
            btnDelete.Enabled = False

        End If


    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If Not ComboBox1 Is Nothing Then
            ' Empty or missing selections are ignored, so clearing the list in RefreshMe does not
            ' clear SelectedWavSound.
            If ComboBox1.SelectedItem IsNot Nothing AndAlso ComboBox1.SelectedItem.ToString <> "" Then
                SelectedWavSound = BioFeedMedia_GetSoundByName(ComboBox1.SelectedItem.ToString)
                UpdateSelectedSound()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a sound from a picked file. The suggested name is the last path segment without
    ''' .wav, so C:\Sounds\tone.wav suggests tone. String.Replace ignores Option Compare Text, so an
    ''' upper-case .WAV stays in the suggestion.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        If Not GetWavFile() Then
            Exit Sub
        End If

        Dim sFile() As String = TextBoxWavFile.Text.Split("\"c)

        If sFile.Length = 0 Then
            Exit Sub
        End If
        TextBoxRefName.Text = InputBox("Enter a name for your new sound:", "Create a new sound", sFile(sFile.Length - 1).Replace(".wav", ""))

        SelectedWavSound = BioFeedMedia_MakeSound(TextBoxRefName.Text, TextBoxWavFile.Text)

        If SelectedWavSound <> IntPtr.Zero Then

            UpdateSelectedSound()
            RefreshMe()

            Dim sSelected As StringBuilder = New StringBuilder(260)

            Call BioFeedMedia_GetName(SelectedWavSound, sSelected, sSelected.Capacity - 1)

            ' Reselects by the name the library stored, which keeps the combo box matched to the
            ' handle.
            ComboBox1.SelectedItem = sSelected.ToString


        End If


    End Sub

    ''' <summary>
    ''' Turns the trackbar position back into a base volume, so 2500 gives 1.25, and shows it to at
    ''' most four decimal places.
    ''' </summary>
    Private Sub SetVolume()
        If SelectedWavSound <> IntPtr.Zero Then
            dVolume = 1 + (TrackBarVolume.Value / 10000)
            Call BioFeedMedia_SetBaseVolume(SelectedWavSound, CSng(dVolume))
            TextBoxVolume.Text = dVolume.ToString("0.####")

        End If

    End Sub

    Private Sub SetPitch()
        If SelectedWavSound <> IntPtr.Zero Then
            ' The same mapping as volume: -1000 gives a pitch of 0.9.
            dPitch = 1 + (TrackBarPitch.Value / 10000)
            Call BioFeedMedia_SetBasePitch(SelectedWavSound, CSng(dPitch))
            TextBoxPitch.Text = dPitch.ToString("0.####")


        End If

    End Sub

    ''' <summary>
    ''' Stops each sound and resets its repeats and live volume and pitch to 1. The base values,
    ''' which WriteExtras saves, are kept.
    ''' </summary>
    Public Sub ReturnSoundsToDefault()
        Dim i As Integer
        Dim numSounds As Integer
        Dim sound As IntPtr

        numSounds = BioFeedMedia_GetNumberOfSounds()
        For i = 0 To numSounds - 1
            sound = BioFeedMedia_GetSoundByIndex(i)

            If sound <> IntPtr.Zero Then
                BioFeedMedia_Abort(sound)
                BioFeedMedia_SetRepeats(sound, 0)
                BioFeedMedia_SetVolume(sound, 1.0F)
                BioFeedMedia_SetPitch(sound, 1.0F)
            End If

        Next

    End Sub

    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click
        If SelectedWavSound <> IntPtr.Zero Then

            ' Loop state and trackbar levels are applied before Play so the sound starts with what
            ' the editor shows.
            If CheckBoxLoop.Checked = True Then
                BioFeedMedia_SetInfiniteRepeat(SelectedWavSound)
            Else
                BioFeedMedia_SetRepeats(SelectedWavSound, 0)
            End If


            btnOff.Enabled = True

            SetVolume()
            SetPitch()
            Call BioFeedMedia_Play(SelectedWavSound)

        End If

    End Sub

    Private Sub btnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOff.Click

        If SelectedWavSound <> IntPtr.Zero Then

            BioFeedMedia_Abort(SelectedWavSound)
            btnPlay.Enabled = True
            btnOff.Enabled = False
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        ' Aborts first, gets the name from the handle, deletes by that name, then clears the
        ' handle so RefreshMe blanks the editor.
        If SelectedWavSound <> IntPtr.Zero Then
            Call BioFeedMedia_Abort(SelectedWavSound)
            Dim sName As StringBuilder = New StringBuilder(260)
            Call BioFeedMedia_GetName(SelectedWavSound, sName, sName.Capacity - 1)
            Call BioFeedMedia_DeleteSound(sName.ToString)
            SelectedWavSound = IntPtr.Zero
            RefreshMe()
        End If

    End Sub

    ''' <summary>
    ''' Runs on both Enter and Click. On OK it makes a sound from the current reference name and the
    ''' new path, and it selects that handle without rebuilding the list.
    ''' </summary>
    Private Sub TextBoxWavFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxWavFile.Enter, TextBoxWavFile.Click
        If GetWavFile() = True Then
            SelectedWavSound = BioFeedMedia_MakeSound(TextBoxRefName.Text, TextBoxWavFile.Text)
        End If

    End Sub

    Private Sub TrackBarPitch_MouseUp(sender As Object, e As MouseEventArgs) Handles TrackBarPitch.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Right-click puts the pitch back to 1, and ValueChanged then applies it.
            TrackBarPitch.Value = 0
        End If
    End Sub

    Private Sub TrackBarPitch_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarPitch.ValueChanged

        SetPitch()

    End Sub

    Private Sub TrackBarVolume_MouseUp(sender As Object, e As MouseEventArgs) Handles TrackBarVolume.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Right-click puts the volume back to 1 through ValueChanged.
            TrackBarVolume.Value = 0
        End If
    End Sub

    Private Sub TrackBarVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarVolume.ValueChanged
        SetVolume()

    End Sub

    Private Sub SoundManager_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Silences and resets the sounds so previews stop when the form closes.
        ReturnSoundsToDefault()

    End Sub

End Class
