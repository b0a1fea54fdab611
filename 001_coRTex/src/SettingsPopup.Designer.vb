<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsPopup
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsPopup))
        Me.SettingsTabs = New System.Windows.Forms.TabControl()
        Me.Settings_System = New System.Windows.Forms.TabPage()
        Me.Settings_FileStructure = New System.Windows.Forms.TabPage()
        Me.Settings_Cameras = New System.Windows.Forms.TabPage()
        Me.Settings_Calibration = New System.Windows.Forms.TabPage()
        Me.Settings_Tracking = New System.Windows.Forms.TabPage()
        Me.Settings_Playback = New System.Windows.Forms.TabPage()
        Me.Settings_Post = New System.Windows.Forms.TabPage()
        Me.Settings_Plugins = New System.Windows.Forms.TabPage()
        Me.Settings_3dDisplay = New System.Windows.Forms.TabPage()
        Me.SettingsTabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'SettingsTabs
        '
        Me.SettingsTabs.Controls.Add(Me.Settings_System)
        Me.SettingsTabs.Controls.Add(Me.Settings_FileStructure)
        Me.SettingsTabs.Controls.Add(Me.Settings_Cameras)
        Me.SettingsTabs.Controls.Add(Me.Settings_Calibration)
        Me.SettingsTabs.Controls.Add(Me.Settings_Tracking)
        Me.SettingsTabs.Controls.Add(Me.Settings_Playback)
        Me.SettingsTabs.Controls.Add(Me.Settings_Post)
        Me.SettingsTabs.Controls.Add(Me.Settings_Plugins)
        Me.SettingsTabs.Controls.Add(Me.Settings_3dDisplay)
        resources.ApplyResources(Me.SettingsTabs, "SettingsTabs")
        Me.SettingsTabs.Name = "SettingsTabs"
        Me.SettingsTabs.SelectedIndex = 0
        '
        'Settings_System
        '
        Me.Settings_System.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Settings_System, "Settings_System")
        Me.Settings_System.Name = "Settings_System"
        '
        'Settings_FileStructure
        '
        Me.Settings_FileStructure.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Settings_FileStructure, "Settings_FileStructure")
        Me.Settings_FileStructure.Name = "Settings_FileStructure"
        '
        'Settings_Cameras
        '
        Me.Settings_Cameras.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Settings_Cameras, "Settings_Cameras")
        Me.Settings_Cameras.Name = "Settings_Cameras"
        '
        'Settings_Calibration
        '
        Me.Settings_Calibration.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Settings_Calibration, "Settings_Calibration")
        Me.Settings_Calibration.Name = "Settings_Calibration"
        '
        'Settings_Tracking
        '
        Me.Settings_Tracking.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Settings_Tracking, "Settings_Tracking")
        Me.Settings_Tracking.Name = "Settings_Tracking"
        '
        'Settings_Playback
        '
        Me.Settings_Playback.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Settings_Playback, "Settings_Playback")
        Me.Settings_Playback.Name = "Settings_Playback"
        '
        'Settings_Post
        '
        Me.Settings_Post.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Settings_Post, "Settings_Post")
        Me.Settings_Post.Name = "Settings_Post"
        '
        'Settings_Plugins
        '
        Me.Settings_Plugins.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Settings_Plugins, "Settings_Plugins")
        Me.Settings_Plugins.Name = "Settings_Plugins"
        '
        'Settings_3dDisplay
        '
        Me.Settings_3dDisplay.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Settings_3dDisplay, "Settings_3dDisplay")
        Me.Settings_3dDisplay.Name = "Settings_3dDisplay"
        '
        'SettingsPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SettingsTabs)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingsPopup"
        Me.SettingsTabs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Settings_System As System.Windows.Forms.TabPage
    Private WithEvents SettingsTabs As System.Windows.Forms.TabControl
    Friend WithEvents Settings_Playback As System.Windows.Forms.TabPage
    Friend WithEvents Settings_3dDisplay As System.Windows.Forms.TabPage
    Friend WithEvents Settings_Post As System.Windows.Forms.TabPage
    Friend WithEvents Settings_Cameras As System.Windows.Forms.TabPage
    Friend WithEvents Settings_Calibration As System.Windows.Forms.TabPage
    Friend WithEvents Settings_Plugins As System.Windows.Forms.TabPage
    Private WithEvents Settings_Tracking As System.Windows.Forms.TabPage
    Friend WithEvents Settings_FileStructure As System.Windows.Forms.TabPage
End Class
