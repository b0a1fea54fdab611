' Manages named settings profiles, each stored as a subdirectory of a profile directory with one
' XML file per part (hotkeys, live and PP tool strips, layouts, colors). Initialize picks or
' creates the directory and profile at startup, and the button handlers create, delete, load, save
' and import profiles from the form's list. Loading and saving hand each part's file to the form
' or manager that owns that part. The PROFILE_* bit flags choose which parts a load, import or
' reset touches. The shared m_ProfileDir and m_CurrentProfile fields are the state every path
' reads, and they drive the list, label and Save button.
Option Compare Text

Imports System.IO

Partial Class ProfileManager
    Inherits SmartForm

    ''' <summary>
    ''' Built once when the class is first used, from g_UserFilesDir at that time.
    ''' </summary>
    Public Shared DEFAULT_PROFILE_DIR As String = g_UserFilesDir & "\Profiles"
    Public Shared DEFAULT_PROFILE As String = "CortexUser"
    ''' <summary>
    ''' Can become Nothing when Initialize cannot create the default directory; RefreshProfileList
    ''' then finds no directory and leaves the list empty.
    ''' </summary>
    Private Shared m_ProfileDir As String = DEFAULT_PROFILE_DIR
    ''' <summary>
    ''' Nothing means no profile is loaded; SaveCurrent refuses to save in that state and the Save
    ''' button is disabled.
    ''' </summary>
    Private Shared m_CurrentProfile As String

    ''' <summary>
    ''' Each part has its own bit so parts can be combined, e.g. LAYOUTS Or COLORS = 1 Or 8 = 9.
    ''' </summary>
    Public Const PROFILE_LAYOUTS As Integer = 1
    Public Const PROFILE_HOTKEYS As Integer = 2
    Public Const PROFILE_PPTOOLSTRIP As Integer = 4
    Public Const PROFILE_COLORS As Integer = 8
    Public Const PROFILE_LIVETOOLSTRIP As Integer = 16
    Public Const PROFILE_NONE As Integer = 0
    ''' <summary>
    ''' -1 has every bit set, so each And test in LoadProfile and LoadDefaults is nonzero and all
    ''' parts are selected.
    ''' </summary>
    Public Const PROFILE_ALL As Integer = -1

    ''' <summary>
    ''' After a failed load, ONFAIL_DEFAULT resets the failed parts to factory values, while
    ''' ONFAIL_RESTORE reloads them from the profile that was current before.
    ''' </summary>
    Private Const ONFAIL_DEFAULT As Integer = 0
    Private Const ONFAIL_RESTORE As Integer = 1

    Public Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Returns False when no usable directory or profile results; on True the profile is loaded and
    ''' current.
    ''' </summary>
    Public Function Initialize(ByVal dir As String, ByVal prof As String) As Boolean

        Dim d As DirectoryInfo
        ' A missing directory argument falls back to the default location. Only the default
        ' location is created if absent; a caller-given path is never created.
        If dir Is Nothing OrElse Not Directory.Exists(dir) Then
            Output("Profile directory """ & dir & """ does not exist. Using default location.")
            dir = DEFAULT_PROFILE_DIR
            If Not Directory.Exists(dir) Then
                Output("Default profile directory does not exist. It will be created.")
                Try
                    d = Directory.CreateDirectory(dir)
                Catch ex As Exception
                    Output("Default profile directory could not be created, ensure the location is not ReadOnly.")
                    d = Nothing
                End Try
                If d Is Nothing Then
                    ' Clears the directory so later lookups do not use a stale path;
                    ' RefreshProfileList then reports the missing directory and leaves the list
                    ' empty.
                    SetProfileDir(Nothing, False)
                    Return False
                End If
            End If
        End If
        ' The directory is known to exist at this point, so passing create=False cannot fail.
        SetProfileDir(dir, False)

        ' No current profile exists. Create a default
        If prof Is Nothing OrElse Not ProfileExists(prof) Then
            Output("Profile """ & prof & """ does not exist. Creating from default settings.")
            ' CreateProfile writes factory defaults to disk, so the LoadProfile call below reads
            ' back files that were just written.
            If Not CreateProfile(prof, True) Then
                Output("Creating profile failed. No profile loaded.")
                SetCurrentProfile(Nothing)
                Return False
            End If
        End If

        ' ONFAIL_DEFAULT is used because at startup there is no earlier profile to fall back to.
        LoadProfile(prof, PROFILE_ALL, ONFAIL_DEFAULT)
        SetCurrentProfile(prof)
        Return True

    End Function

    Public Function SaveCurrent() As Boolean
        If m_CurrentProfile Is Nothing Then
            Output("SaveCurrent called with no current profile.")
            Return False
        End If
        Return SaveProfile(m_CurrentProfile)
    End Function

    Public Function GetCurrentProfile() As String
        Return m_CurrentProfile
    End Function

    Public Function GetProfileDir() As String
        Return m_ProfileDir
    End Function

    ''' <summary>
    ''' Re-applies the label and Save button state and re-reads the directory, so the form shows the
    ''' current state when it is shown again.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        SetCurrentProfile(m_CurrentProfile)
        RefreshProfileList()
    End Sub

#Region "Directories"

    Private Function SetProfileDir(ByVal dir As String, ByVal create As Boolean) As Boolean

        ' A Nothing directory skips the existence check and is stored as is.
        If dir IsNot Nothing AndAlso Not Directory.Exists(dir) Then
            If Not create Then
                Output("Setting profile dir failed. Directory """ & dir & """ does not exist.")
                Return False
            End If
            Try
                Directory.CreateDirectory(dir)
            Catch ex As Exception
                Output("Creating directory """ & dir & """ failed.")
                Return False
            End Try
        End If

        m_ProfileDir = dir
        RefreshProfileList()
        Return True

    End Function

    ''' <summary>
    ''' Every change of current profile goes through here so the label and the Save button's enabled
    ''' state stay in step with m_CurrentProfile.
    ''' </summary>
    Private Sub SetCurrentProfile(ByVal name As String)
        m_CurrentProfile = name
        If name Is Nothing Then
            CurrentLabel.Text = My.Resources.strNoProfileLoaded
            SaveButton.Enabled = False
            Exit Sub
        End If
        CurrentLabel.Text = My.Resources.strCurrentProfile & ": " & name
        SaveButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Each immediate subdirectory counts as a profile, whether or not it holds any settings files.
    ''' The item's Tag keeps its DirectoryInfo.
    ''' </summary>
    Private Sub RefreshProfileList()
        ProfileList.Clear()
        If Not Directory.Exists(m_ProfileDir) Then
            Output("Profile Directory: " & m_ProfileDir & " could not be found.")
            Exit Sub
        End If
        Dim di As New DirectoryInfo(m_ProfileDir)
        Dim dirs As DirectoryInfo() = di.GetDirectories()

        Dim dir As DirectoryInfo
        For Each dir In dirs
            Dim item As ListViewItem = ProfileList.Items.Add(dir.Name)
            item.Tag = dir
        Next
    End Sub

    Private Function GetProfilePath(ByVal name As String) As String
        ' Plain concatenation with no check on the name, so every per-part file path below depends
        ' on m_ProfileDir being set.
        Return m_ProfileDir & "\" & name
    End Function

    Private Function GetHotKeyFile(ByVal profName As String) As String
        Return GetProfilePath(profName) & "\hotkeys.xml"
    End Function

    Private Function GetLayoutFile(ByVal profName As String) As String
        Return GetProfilePath(profName) & "\layout.xml"
    End Function

    Private Function GetLiveToolStripFile(ByVal profName As String) As String
        Return GetProfilePath(profName) & "\livetoolstrip.xml"
    End Function

    Private Function GetPPToolStripFile(ByVal profName As String) As String
        Return GetProfilePath(profName) & "\pptoolstrip.xml"
    End Function

    Private Function GetSettingsFile(ByVal profName As String) As String
        Return GetProfilePath(profName) & "\settings.xml"
    End Function

    Private Function GetColorsFile(ByVal profName As String) As String
        Return GetProfilePath(profName) & "\colors.xml"
    End Function

    ''' <summary>
    ''' Callers must pass this check before SelectedProfileName, which indexes item 0 and would
    ''' throw on an empty selection.
    ''' </summary>
    Private Function VerifyProfileSelection() As Boolean
        If ProfileList.SelectedItems.Count = 0 Then
            Output("No profile selected")
            Return False
        End If
        Return True
    End Function

    Private Function SelectedProfileName() As String
        ' With several items selected, only the first is used.
        Return ProfileList.SelectedItems(0).Text
    End Function

#End Region

    Private Sub Output(ByVal msg As String)
        ' Messages go to the status bar, which the failure message box tells the user to check.
        SetStatusBarText(msg, True)
    End Sub

    Private Sub OutputGUIOperationFailed(ByVal op As String)
        MsgBox(op & " profile failed. See status log for more information.", MsgBoxStyle.OkOnly, Nothing)
    End Sub

#Region "Profile IO"

    Private Function ProfileExists(ByVal name As String) As Boolean
        Return Directory.Exists(GetProfilePath(name))
    End Function

    ''' <summary>
    ''' When initializeToFactory is False, the settings currently in memory are saved into the new
    ''' profile instead of defaults.
    ''' </summary>
    Private Function CreateProfile(ByVal name As String, ByVal initializeToFactory As Boolean) As Boolean

        If ProfileExists(name) Then
            Output("A profile named: " & name & " already exists.")
            Return False
        End If
        Try
            ' The new directory is created before anything else, so a later save failure leaves an
            ' existing but partly written profile.
            Directory.CreateDirectory(GetProfilePath(name))
        Catch ex As Exception
            Output("Could not create profile directory.")
            Return False
        End Try

        ' Set this as the current profile.
        SetCurrentProfile(name)

        ' Set the values to factory setting.
        If initializeToFactory Then LoadDefaults(PROFILE_ALL)

        ' Save profile settings as the current. 
        Dim bSaved As Boolean = SaveProfile(name)

        ' Refresh profile list. 
        RefreshProfileList()
        Return bSaved

    End Function

    Private Function DeleteProfile(ByVal name As String) As Boolean

        ' Option Compare Text makes this comparison case-insensitive, so "cortexuser" matches
        ' "CortexUser".
        If name = m_CurrentProfile Then
            Output("Cannot delete the current profile")
            Return False
        End If

        Dim p As String = GetProfilePath(name)
        Try
            ' Recursive delete removes the profile's files together with its directory.
            Directory.Delete(p, True)
        Catch ex As Exception
            Output("Could not delete profile: " & name & ".  It may be ReadOnly.")
            Return False
        End Try

        RefreshProfileList()
        Return True

    End Function

    ''' <summary>
    ''' Each selected part loads on its own and failed parts collect in iFailedFlags. For example, a
    ''' missing hotkeys file plus a failed colour read gives 2 Or 8 = 10. LoadProfile never changes
    ''' m_CurrentProfile; callers set it afterwards.
    ''' </summary>
    Private Sub LoadProfile(ByVal name As String, ByVal flags As Integer, ByVal iOnFailAction As Integer)

        If Not ProfileExists(name) Then
            Output("Profile """ & name & """ does not exist. Not loading.")
            Exit Sub
        End If

        Dim bLoadHotKeys As Boolean = (flags And PROFILE_HOTKEYS) <> 0
        Dim bLoadLiveToolStrip As Boolean = (flags And PROFILE_LIVETOOLSTRIP) <> 0
        Dim bLoadPPToolStrip As Boolean = (flags And PROFILE_PPTOOLSTRIP) <> 0
        Dim bLoadLayouts As Boolean = (flags And PROFILE_LAYOUTS) <> 0
        Dim bLoadColors As Boolean = (flags And PROFILE_COLORS) <> 0

        Dim iFailedFlags As Integer = 0

        ' For the restore policy, remember the profile that was loaded before this one
        Dim prevProfile As String = m_CurrentProfile

        Try
            ' Load settings.
            If bLoadHotKeys AndAlso Not LoadHotKeys(name) Then iFailedFlags = iFailedFlags Or PROFILE_HOTKEYS
            If bLoadLiveToolStrip AndAlso Not LoadLiveToolStrip(name) Then iFailedFlags = iFailedFlags Or PROFILE_LIVETOOLSTRIP
            If bLoadPPToolStrip AndAlso Not LoadPPToolStrip(name) Then iFailedFlags = iFailedFlags Or PROFILE_PPTOOLSTRIP
            If bLoadLayouts AndAlso Not LoadLayouts(name) Then iFailedFlags = iFailedFlags Or PROFILE_LAYOUTS
            If bLoadColors AndAlso Not LoadColors(name) Then iFailedFlags = iFailedFlags Or PROFILE_COLORS

            ' If every selected part loaded, nothing more is done.
            If iFailedFlags = 0 Then Exit Sub
            ' Writes an empty line to separate the messages below from the per-part messages.
            Output("")

            If iOnFailAction = ONFAIL_RESTORE AndAlso prevProfile <> Nothing Then
                Output("Using the values from the previously loaded profile: " & prevProfile)
                ' Only the failed parts are reloaded, using ONFAIL_DEFAULT so a second failure
                ' falls back to defaults rather than restoring again. With RESTORE and no previous
                ' profile, neither branch runs and the failed parts keep their old values.
                LoadProfile(prevProfile, iFailedFlags, ONFAIL_DEFAULT)
            ElseIf iOnFailAction = ONFAIL_DEFAULT Then
                ' resets the failed parts to default settings.
                Output("Using the default values")
                LoadDefaults(iFailedFlags)
            End If

        Catch ex As Exception
            Output("Some portions of the profile could not be loaded.")
            Output("Using the default values")
            ' After an exception, every part named in flags is reset, including parts that had
            ' already loaded.
            LoadDefaults(flags)
        End Try

    End Sub

    ''' <summary>
    ''' Returns False only when the file is missing; once the file exists the read is counted as a
    ''' success.
    ''' </summary>
    Private Function LoadHotKeys(ByVal name As String) As Boolean

        Dim filename As String = GetHotKeyFile(name)

        If Not File.Exists(filename) Then
            Output("No HotKey settings are saved for profile: " & name)
            Return False
        End If

        g_HotKeysForm.ReadHotKeyConfig(filename)
        Return True

    End Function

    Private Function LoadLiveToolStrip(ByVal name As String) As Boolean

        Dim filename As String = GetLiveToolStripFile(name)

        If Not File.Exists(filename) Then
            Output("No Live Tool Strip settings are saved for profile: " & name)
            Return False
        End If

        ' As with hotkeys, an existing file always counts as a success; errors inside the read can
        ' only surface as exceptions, which LoadProfile catches.
        MainForm.LiveToolStrip.ReadSettings(filename)
        Return True

    End Function

    Private Function LoadPPToolStrip(ByVal name As String) As Boolean

        Dim filename As String = GetPPToolStripFile(name)

        If Not File.Exists(filename) Then
            Output("No PP Tool Strip settings are saved for profile: " & name)
            Return False
        End If

        MainForm.PPToolStrip.ReadSettings(filename)
        Return True

    End Function

    Private Function LoadLayouts(ByVal name As String) As Boolean

        Dim filename As String = GetLayoutFile(name)

        If Not File.Exists(filename) Then
            Output("No Layout settings are saved for profile: " & name)
            Return False
        End If

        ' Unlike hotkeys and tool strips, layouts report whether the read itself worked.
        Return m_LayoutManager.ReadLayouts(filename)

    End Function

    Private Function LoadColors(ByVal name As String) As Boolean

        Dim filename As String = GetColorsFile(name)

        If Not File.Exists(filename) Then
            Output("No color settings are saved for profile: " & name)
            Return False
        End If

        Return ColorsForm.ReadColors(filename)

    End Function

    ''' <summary>
    ''' Uses the same bit decoding as LoadProfile, so LoadDefaults(10) resets hotkeys (2) and colors
    ''' (8) only.
    ''' </summary>
    Private Sub LoadDefaults(ByVal Flags As Integer)

        Dim bLoadHotKeys As Boolean = (Flags And PROFILE_HOTKEYS) <> 0
        Dim bLoadLiveToolStrip As Boolean = (Flags And PROFILE_LIVETOOLSTRIP) <> 0
        Dim bLoadPPToolStrip As Boolean = (Flags And PROFILE_PPTOOLSTRIP) <> 0
        Dim bLoadLayouts As Boolean = (Flags And PROFILE_LAYOUTS) <> 0
        Dim bLoadColors As Boolean = (Flags And PROFILE_COLORS) <> 0

        If bLoadHotKeys Then
            g_HotKeysForm.RestoreDefaults()
        End If
        If bLoadLiveToolStrip Then
            MainForm.LiveToolStrip.RestoreDefaults()
        End If
        If bLoadPPToolStrip Then
            MainForm.PPToolStrip.RestoreDefaults()
        End If
        If bLoadLayouts Then
            m_LayoutManager.RestoreDefaults()
        End If
        If bLoadColors Then
            ColorsForm.LoadDefaultColors()
        End If

    End Sub

    ''' <summary>
    ''' VB's And does not short-circuit, so every part is written even after one fails. For example,
    ''' if the layout write fails, the colors are still written and the result is False.
    ''' </summary>
    Private Function SaveProfile(ByVal pName As String) As Boolean
        Dim b As Boolean = True
        b = b And SaveHotKeys(pName)
        b = b And SaveLiveToolStrip(pName)
        b = b And SavePPToolStrip(pName)
        b = b And SaveLayouts(pName)
        b = b And SaveColors(pName)
        Return b
    End Function

    Private Function SaveProfileAs(ByVal name As String) As Boolean

        ' Ensure the profile did not already exist and we were able to create it.
        If Not CreateProfile(name, False) Then
            Return False
        End If

        ' Set the new profile as the current
        SetCurrentProfile(name)

        ' Save the settings, done.
        Return SaveProfile(name)

    End Function

    Private Function SaveHotKeys(ByVal name As String) As Boolean
        Dim filename As String = GetHotKeyFile(name)
        Return g_HotKeysForm.WriteHotKeyConfig(filename, True)
    End Function

    Private Function SaveLiveToolStrip(ByVal name As String) As Boolean
        Dim filename As String = GetLiveToolStripFile(name)
        Return MainForm.LiveToolStrip.WriteSettings(filename)
    End Function

    Private Function SavePPToolStrip(ByVal name As String) As Boolean
        Dim filename As String = GetPPToolStripFile(name)
        Return MainForm.PPToolStrip.WriteSettings(filename)
    End Function

    Private Function SaveLayouts(ByVal name As String) As Boolean
        Dim filename As String = GetLayoutFile(name)
        Return m_LayoutManager.WriteLayouts(filename)
    End Function

    Private Function SaveColors(ByVal name As String) As Boolean
        Dim filename As String = GetColorsFile(name)
        Return ColorsForm.WriteColors(filename)
    End Function

#End Region

    Private Sub Me_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        PanelHelp.RefreshMe()
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Hiding keeps the single form instance and its state for reuse.
        Me.Visible = False ' simply make invisible so we don't recreate each time.
    End Sub

    Private Sub CreateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateButton.Click

        ' get the name before proceeding
        Dim dr As DialogResult = ProfileNameDialog.ShowDialog
        ' A new profile made from the button starts from factory defaults and becomes the current
        ' profile.
        If dr = System.Windows.Forms.DialogResult.OK Then
            If Not CreateProfile(ProfileNameDialog.ProfileName, True) Then
                OutputGUIOperationFailed("Creating")
            End If
        End If
        ' Runs even after Cancel, so the dialog always opens empty next time.
        ProfileNameDialog.ProfileName = "" ' reset

    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click

        If Not VerifyProfileSelection() Then Exit Sub

        Dim dr As DialogResult = MessageBox.Show("Are you sure you wish to delete profile: " & _
                                                 SelectedProfileName() & "?", "Delete Profile?", _
                                                 MessageBoxButtons.YesNo, _
                                                 MessageBoxIcon.Warning)
        ' Only Yes and No can be returned here, so any answer other than No goes on to delete.
        ' DeleteProfile itself refuses the current profile.
        If dr = System.Windows.Forms.DialogResult.No Then Exit Sub
        If Not DeleteProfile(SelectedProfileName()) Then
            OutputGUIOperationFailed("Deleting")
        End If

    End Sub

    Private Sub LoadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadButton.Click

        If Not VerifyProfileSelection() Then Exit Sub

        ' Save the current profile if it has been changed, otherwise changes 
        ' will be lost with no recourse.
        Dim prevProfile As String = SelectedProfileName()
        ' Yes saves the settings in memory under the current profile's name before they are
        ' replaced; Cancel aborts the whole load.
        Dim dr As DialogResult = MessageBox.Show("The current profile may have changed. Do you want to save it before loading?", "Save Profile?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
        If dr = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        If dr = System.Windows.Forms.DialogResult.Yes Then
            SaveCurrent()
        End If

        ' Loaded before changing the current profile, so ONFAIL_RESTORE refills failed parts from
        ' the profile being left.
        LoadProfile(SelectedProfileName(), PROFILE_ALL, ONFAIL_RESTORE)
        ' Set even if some parts failed, because failed parts were restored or reset.
        SetCurrentProfile(SelectedProfileName())

    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        ' Writes every part of the profile in place; the button is enabled only while a current
        ' profile is set.
        If Not SaveProfile(m_CurrentProfile) Then
            OutputGUIOperationFailed("Saving")
        End If

    End Sub

    Private Sub SaveAsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsButton.Click

        ' get the name before proceeding
        Dim dr As DialogResult = ProfileNameDialog.ShowDialog
        If dr = System.Windows.Forms.DialogResult.OK Then
            ' SaveProfileAs fails if the name already exists; on success the new profile becomes
            ' current.
            If Not SaveProfileAs(ProfileNameDialog.ProfileName) Then
                OutputGUIOperationFailed("Saving")
            End If
        End If
        ' Cleared whatever the outcome, as in the create handler.
        ProfileNameDialog.ProfileName = "" ' reset

    End Sub

    ''' <summary>
    ''' Copies only the parts chosen in the import dialog from the selected profile into memory. The
    ''' current profile's name does not change, so a later save writes the imported parts under it.
    ''' </summary>
    Private Sub ImportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportButton.Click

        If Not VerifyProfileSelection() Then Exit Sub

        ' get the flags before proceeding
        Dim dr As DialogResult = ProfileImportDialog.ShowDialog()
        If dr <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        Dim flags As Integer = ProfileImportDialog.ImportFlags
        ' Only the parts that fail are restored from the current profile, which is the one the
        ' import is going into.
        LoadProfile(SelectedProfileName(), flags, ONFAIL_RESTORE)

    End Sub

End Class
