Friend Class SettingsPopup
    Inherits SmartForm
    ''' <summary>
    ''' Values other than LAST_SHOWN are used directly as SelectedIndex, so they must match the
    ''' order in which the pages are added to SettingsTabs.
    ''' </summary>
    Enum TabID
        LAST_SHOWN = -1
        SYSTEM = 0
        FILE_STRUCTURE = 1
        CAMERAS = 2
        CALIBRATION = 3
        TRACKING = 4
        TWOD_PLAYBACK = 5
        POST = 6
        PLUGINS = 7
        THREED_SHOW = 8
    End Enum
    ''' <summary>
    ''' Shared, so the tab survives closing and reopening and is used when LoadOrPop is given
    ''' LAST_SHOWN.
    ''' </summary>
    Shared m_iLastTab As Integer = 0 ' The index of the last tab viewed by the user
    ''' <summary>
    ''' One help popup is shared by every instance of this form.
    ''' </summary>
    Private Shared WithEvents m_helpPopup As New RTFPopup

    ''' <summary>
    ''' Taken from the selected page's Name, so renaming a tab page changes which help file loads.
    ''' </summary>
    Private m_HelpFilename As String ' The filename of the help text to load
    Public Sub New()
        ' Only initialize once
        Static bInitialized As Boolean = False
        If bInitialized Then Return
        bInitialized = True

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' add setting dialogs to the parent pages
        Settings_Calibration.Controls.Add(CalibSettings.GetRef)
        Settings_FileStructure.Controls.Add(OutputStructureSettings.GetRef)
        Settings_Tracking.Controls.Add(TrackingSettings.GetRef)
        Settings_Cameras.Controls.Add(CameraSettings.GetRef)
        Settings_Playback.Controls.Add(PlaybackSettings.GetRef)
        Settings_3dDisplay.Controls.Add(Show3DSettings.GetRef)
        Settings_Post.Controls.Add(PostSettings.GetRef)
        Settings_System.Controls.Add(SystemSettings.GetRef)
        Settings_Plugins.Controls.Add(PluginsSettings.GetRef)

        ' dock the settings to the top of the tab 
        CalibSettings.GetRef().Dock = System.Windows.Forms.DockStyle.Top
        OutputStructureSettings.GetRef().Dock = System.Windows.Forms.DockStyle.Top
        TrackingSettings.GetRef().Dock = System.Windows.Forms.DockStyle.Top
        CameraSettings.GetRef().Dock = System.Windows.Forms.DockStyle.Top
        PlaybackSettings.GetRef().Dock = System.Windows.Forms.DockStyle.Top
        Show3DSettings.GetRef().Dock = System.Windows.Forms.DockStyle.Top
        PostSettings.GetRef().Dock = System.Windows.Forms.DockStyle.Top
        SystemSettings.GetRef().Dock = System.Windows.Forms.DockStyle.Top
        RectifySettings.GetRef().Dock = System.Windows.Forms.DockStyle.Top
        PluginsSettings.GetRef().Dock = System.Windows.Forms.DockStyle.Top

    End Sub

    'The base SmartForm method has been overloaded here to automatically set SelectedIndex to the parameter
    Public Overloads Sub LoadOrPop(Optional ByVal tab As TabID = TabID.LAST_SHOWN, Optional ByVal subtab As TabID = TabID.LAST_SHOWN)
        ' Redimension this form to accommodate the tab APIs
        RefreshMe()

        ' Show the specified tab
        If tab = TabID.LAST_SHOWN Then
            ' Setting SelectedIndex raises SelectedIndexChanged, which clears the cameras tab if
            ' it was the one last shown.
            SettingsTabs.SelectedIndex = m_iLastTab ' The last selected tab
        Else '
            SettingsTabs.SelectedIndex = tab ' The requested tab
        End If

        ' Handle the cameras tab's subtab "last shown"
        If SettingsTabs.SelectedIndex = TabID.CAMERAS Then
            ' A LAST_SHOWN subtab leaves the cameras tab on its current subtab, and a subtab is
            ' ignored when another tab is selected.
            If (subtab <> TabID.LAST_SHOWN) Then
                CameraSettings.SetTab(subtab)
            End If
        End If

        ' Always show the tab we last showed
        m_iLastTab = SettingsTabs.SelectedIndex

        ' Show the window
        MyBase.LoadOrPop(Nothing)
    End Sub
    Public Sub RefreshMe()
        ' cycle through all settings blocks and get them to refresh themselves
        CalibSettings.RefreshMe()
        OutputStructureSettings.RefreshMe()
        TrackingSettings.RefreshMe()
        CameraSettings.RefreshMe()
        PlaybackSettings.RefreshMe()
        Show3DSettings.RefreshMe()
        PostSettings.RefreshMe()
        SystemSettings.RefreshMe()
        RectifySettings.RefreshMe()
        PluginsSettings.RefreshMe()
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' save the last tab
        ' If we are on the cameras tab, clear the properties interface
        m_iLastTab = SettingsTabs.SelectedIndex
        ' Closing does not raise SelectedIndexChanged, so the cameras tab is cleared here as well.
        If m_iLastTab = TabID.CAMERAS Then
            CameraSettings.ClearPropertySelection()
            EVaRT_dll_Declarations.GizmoManager_DisableAllGizmos()
        End If

    End Sub

    'The CurTab property allows this panel to be displayed nontextually
    Public Property CurTab() As Integer
        Get
            ' If the panel is now visible, return SelectedPhase
            If Me.Visible Then
                Return SettingsTabs.SelectedIndex
            Else ' Else return the last selected phase
                Return m_iLastTab
            End If
        End Get
        Set(ByVal value As Integer)
            ' If the panel is now visible, set SelectedPhase
            If Me.Visible Then
                ' While hidden, the tab is only stored and is applied by the next LoadOrPop with
                ' LAST_SHOWN.
                SettingsTabs.SelectedIndex = value
            Else ' Else store the last selected phase
                m_iLastTab = value
            End If

        End Set
    End Property
    Private Sub SettingsTabs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsTabs.SelectedIndexChanged
        ' If we are leaving the cameras tab, clear the properties interface
        If m_iLastTab = TabID.CAMERAS Then
            CameraSettings.ClearPropertySelection()
            EVaRT_dll_Declarations.GizmoManager_DisableAllGizmos()
        End If

        m_iLastTab = SettingsTabs.SelectedIndex

        ' refresh the help popup
        If m_helpPopup.Visible Then RefreshHelp()
    End Sub
    ' Show help for the current tab
    Protected Sub ShowHelp()
        ' Find the RTF filename that corresponds to this panel
        m_HelpFilename = SettingsTabs.TabPages(SettingsTabs.SelectedIndex).Name

        ' Make the text popup
        m_helpPopup.LoadOrPop("Popup Help for " + Me.Name, m_HelpFilename)

    End Sub
    Private Sub RefreshHelp()
        ' If this popup isn't visible, dismiss help
        If Not Me.Visible Then
            ' Help for a hidden settings window is dismissed rather than reloaded.
            m_helpPopup.Visible = False
        Else
            ShowHelp()
        End If
    End Sub

    Private Sub SettingsPopup_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ShowHelp()
    End Sub
End Class
