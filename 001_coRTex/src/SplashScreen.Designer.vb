<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                My.Application.SplashScreen = Nothing
            End If
            If disposing AndAlso (components IsNot Nothing) Then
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashScreen))
        Me.Status = New System.Windows.Forms.Label()
        Me.SubStatus = New System.Windows.Forms.Label()
        Me.Panel_StartupOptions = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_LiveAppOrNMarkerSets = New System.Windows.Forms.Label()
        Me.Label_LastMode = New System.Windows.Forms.Label()
        Me.Label_LastDirectory = New System.Windows.Forms.Label()
        Me.Label_LiveDirectory = New System.Windows.Forms.Label()
        Me.Label_PostDirectory = New System.Windows.Forms.Label()
        Me.Label_PostAppOrCaptureName = New System.Windows.Forms.Label()
        Me.RB_ResumeEditingCapture = New System.Windows.Forms.RadioButton()
        Me.RB_BasicStartup = New System.Windows.Forms.RadioButton()
        Me.RB_StartNewLiveSession = New System.Windows.Forms.RadioButton()
        Me.RB_ResumeLiveSession = New System.Windows.Forms.RadioButton()
        Me.Panel_StartupOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'Status
        '
        resources.ApplyResources(Me.Status, "Status")
        Me.Status.BackColor = System.Drawing.Color.Transparent
        Me.Status.ForeColor = System.Drawing.Color.White
        Me.Status.Name = "Status"
        '
        'SubStatus
        '
        resources.ApplyResources(Me.SubStatus, "SubStatus")
        Me.SubStatus.BackColor = System.Drawing.Color.Transparent
        Me.SubStatus.ForeColor = System.Drawing.Color.White
        Me.SubStatus.Name = "SubStatus"
        '
        'Panel_StartupOptions
        '
        Me.Panel_StartupOptions.BackColor = System.Drawing.Color.Transparent
        Me.Panel_StartupOptions.Controls.Add(Me.Label1)
        Me.Panel_StartupOptions.Controls.Add(Me.Label_LiveAppOrNMarkerSets)
        Me.Panel_StartupOptions.Controls.Add(Me.Label_LastMode)
        Me.Panel_StartupOptions.Controls.Add(Me.Label_LastDirectory)
        Me.Panel_StartupOptions.Controls.Add(Me.Label_LiveDirectory)
        Me.Panel_StartupOptions.Controls.Add(Me.Label_PostDirectory)
        Me.Panel_StartupOptions.Controls.Add(Me.Label_PostAppOrCaptureName)
        Me.Panel_StartupOptions.Controls.Add(Me.RB_ResumeEditingCapture)
        Me.Panel_StartupOptions.Controls.Add(Me.RB_BasicStartup)
        Me.Panel_StartupOptions.Controls.Add(Me.RB_StartNewLiveSession)
        Me.Panel_StartupOptions.Controls.Add(Me.RB_ResumeLiveSession)
        Me.Panel_StartupOptions.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Panel_StartupOptions, "Panel_StartupOptions")
        Me.Panel_StartupOptions.Name = "Panel_StartupOptions"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'Label_LiveAppOrNMarkerSets
        '
        resources.ApplyResources(Me.Label_LiveAppOrNMarkerSets, "Label_LiveAppOrNMarkerSets")
        Me.Label_LiveAppOrNMarkerSets.BackColor = System.Drawing.Color.Transparent
        Me.Label_LiveAppOrNMarkerSets.Name = "Label_LiveAppOrNMarkerSets"
        '
        'Label_LastMode
        '
        resources.ApplyResources(Me.Label_LastMode, "Label_LastMode")
        Me.Label_LastMode.BackColor = System.Drawing.Color.Transparent
        Me.Label_LastMode.Name = "Label_LastMode"
        '
        'Label_LastDirectory
        '
        resources.ApplyResources(Me.Label_LastDirectory, "Label_LastDirectory")
        Me.Label_LastDirectory.BackColor = System.Drawing.Color.Transparent
        Me.Label_LastDirectory.Name = "Label_LastDirectory"
        '
        'Label_LiveDirectory
        '
        resources.ApplyResources(Me.Label_LiveDirectory, "Label_LiveDirectory")
        Me.Label_LiveDirectory.BackColor = System.Drawing.Color.Transparent
        Me.Label_LiveDirectory.Name = "Label_LiveDirectory"
        '
        'Label_PostDirectory
        '
        resources.ApplyResources(Me.Label_PostDirectory, "Label_PostDirectory")
        Me.Label_PostDirectory.BackColor = System.Drawing.Color.Transparent
        Me.Label_PostDirectory.Name = "Label_PostDirectory"
        '
        'Label_PostAppOrCaptureName
        '
        resources.ApplyResources(Me.Label_PostAppOrCaptureName, "Label_PostAppOrCaptureName")
        Me.Label_PostAppOrCaptureName.BackColor = System.Drawing.Color.Transparent
        Me.Label_PostAppOrCaptureName.Name = "Label_PostAppOrCaptureName"
        '
        'RB_ResumeEditingCapture
        '
        resources.ApplyResources(Me.RB_ResumeEditingCapture, "RB_ResumeEditingCapture")
        Me.RB_ResumeEditingCapture.BackColor = System.Drawing.Color.Transparent
        Me.RB_ResumeEditingCapture.Name = "RB_ResumeEditingCapture"
        Me.RB_ResumeEditingCapture.UseVisualStyleBackColor = False
        '
        'RB_BasicStartup
        '
        resources.ApplyResources(Me.RB_BasicStartup, "RB_BasicStartup")
        Me.RB_BasicStartup.BackColor = System.Drawing.Color.Transparent
        Me.RB_BasicStartup.Checked = True
        Me.RB_BasicStartup.Name = "RB_BasicStartup"
        Me.RB_BasicStartup.TabStop = True
        Me.RB_BasicStartup.UseVisualStyleBackColor = False
        '
        'RB_StartNewLiveSession
        '
        resources.ApplyResources(Me.RB_StartNewLiveSession, "RB_StartNewLiveSession")
        Me.RB_StartNewLiveSession.BackColor = System.Drawing.Color.Transparent
        Me.RB_StartNewLiveSession.Name = "RB_StartNewLiveSession"
        Me.RB_StartNewLiveSession.UseVisualStyleBackColor = False
        '
        'RB_ResumeLiveSession
        '
        resources.ApplyResources(Me.RB_ResumeLiveSession, "RB_ResumeLiveSession")
        Me.RB_ResumeLiveSession.BackColor = System.Drawing.Color.Transparent
        Me.RB_ResumeLiveSession.Name = "RB_ResumeLiveSession"
        Me.RB_ResumeLiveSession.UseVisualStyleBackColor = False
        '
        'SplashScreen
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = My.Resources.Resources.Splash
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel_StartupOptions)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.SubStatus)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen"
        Me.ShowInTaskbar = False
        Me.Panel_StartupOptions.ResumeLayout(False)
        Me.Panel_StartupOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Status As System.Windows.Forms.Label
    Private WithEvents SubStatus As System.Windows.Forms.Label
    Friend WithEvents Panel_StartupOptions As System.Windows.Forms.Panel
    Friend WithEvents Label_LastMode As System.Windows.Forms.Label
    Friend WithEvents Label_LastDirectory As System.Windows.Forms.Label
    Friend WithEvents Label_LiveDirectory As System.Windows.Forms.Label
    Friend WithEvents Label_PostDirectory As System.Windows.Forms.Label
    Friend WithEvents Label_PostAppOrCaptureName As System.Windows.Forms.Label
    Friend WithEvents RB_ResumeEditingCapture As System.Windows.Forms.RadioButton
    Friend WithEvents RB_BasicStartup As System.Windows.Forms.RadioButton
    Friend WithEvents RB_StartNewLiveSession As System.Windows.Forms.RadioButton
    Friend WithEvents RB_ResumeLiveSession As System.Windows.Forms.RadioButton
    Friend WithEvents Label_LiveAppOrNMarkerSets As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
