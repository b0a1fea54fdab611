<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraButtonsControl
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CameraButtonsControl))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_All_On = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_CameraButtons = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Enable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Disable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_EnableForLiveTracking = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DisableForLiveTracking = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_SortByPosition = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_SortByIPAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_SortCamerasManually = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetSelectedCameraAsMaster = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button_Settings = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_CameraButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_All_On
        '
        Me.Button_All_On.BackColor = System.Drawing.SystemColors.Control
        Me.Button_All_On.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Button_All_On, "Button_All_On")
        Me.Button_All_On.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_All_On.Name = "Button_All_On"
        Me.Button_All_On.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip_CameraButtons
        '
        Me.ContextMenuStrip_CameraButtons.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Enable, Me.ToolStripMenuItem_Disable, Me.ToolStripMenuItem_EnableForLiveTracking, Me.ToolStripMenuItem_DisableForLiveTracking, Me.ToolStripMenuItem_SortByPosition, Me.ToolStripMenuItem_SortByIPAddress, Me.ToolStripMenuItem_SortCamerasManually, Me.ToolStripMenuItem_Delete, Me.mnuSetSelectedCameraAsMaster})
        Me.ContextMenuStrip_CameraButtons.Name = "ContextMenuStrip_CameraButtons"
        Me.ContextMenuStrip_CameraButtons.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        resources.ApplyResources(Me.ContextMenuStrip_CameraButtons, "ContextMenuStrip_CameraButtons")
        '
        'ToolStripMenuItem_Enable
        '
        Me.ToolStripMenuItem_Enable.Name = "ToolStripMenuItem_Enable"
        resources.ApplyResources(Me.ToolStripMenuItem_Enable, "ToolStripMenuItem_Enable")
        '
        'ToolStripMenuItem_Disable
        '
        Me.ToolStripMenuItem_Disable.Name = "ToolStripMenuItem_Disable"
        resources.ApplyResources(Me.ToolStripMenuItem_Disable, "ToolStripMenuItem_Disable")
        '
        'ToolStripMenuItem_EnableForLiveTracking
        '
        Me.ToolStripMenuItem_EnableForLiveTracking.Name = "ToolStripMenuItem_EnableForLiveTracking"
        resources.ApplyResources(Me.ToolStripMenuItem_EnableForLiveTracking, "ToolStripMenuItem_EnableForLiveTracking")
        '
        'ToolStripMenuItem_DisableForLiveTracking
        '
        Me.ToolStripMenuItem_DisableForLiveTracking.Name = "ToolStripMenuItem_DisableForLiveTracking"
        resources.ApplyResources(Me.ToolStripMenuItem_DisableForLiveTracking, "ToolStripMenuItem_DisableForLiveTracking")
        '
        'ToolStripMenuItem_SortByPosition
        '
        Me.ToolStripMenuItem_SortByPosition.Name = "ToolStripMenuItem_SortByPosition"
        resources.ApplyResources(Me.ToolStripMenuItem_SortByPosition, "ToolStripMenuItem_SortByPosition")
        '
        'ToolStripMenuItem_SortByIPAddress
        '
        Me.ToolStripMenuItem_SortByIPAddress.Name = "ToolStripMenuItem_SortByIPAddress"
        resources.ApplyResources(Me.ToolStripMenuItem_SortByIPAddress, "ToolStripMenuItem_SortByIPAddress")
        '
        'ToolStripMenuItem_SortCamerasManually
        '
        Me.ToolStripMenuItem_SortCamerasManually.Name = "ToolStripMenuItem_SortCamerasManually"
        resources.ApplyResources(Me.ToolStripMenuItem_SortCamerasManually, "ToolStripMenuItem_SortCamerasManually")
        '
        'ToolStripMenuItem_Delete
        '
        Me.ToolStripMenuItem_Delete.Name = "ToolStripMenuItem_Delete"
        resources.ApplyResources(Me.ToolStripMenuItem_Delete, "ToolStripMenuItem_Delete")
        '
        'mnuSetSelectedCameraAsMaster
        '
        Me.mnuSetSelectedCameraAsMaster.Name = "mnuSetSelectedCameraAsMaster"
        resources.ApplyResources(Me.mnuSetSelectedCameraAsMaster, "mnuSetSelectedCameraAsMaster")
        '
        'Button_Settings
        '
        resources.ApplyResources(Me.Button_Settings, "Button_Settings")
        Me.Button_Settings.Name = "Button_Settings"
        Me.Button_Settings.UseVisualStyleBackColor = True
        '
        'CameraButtonsControl
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Button_All_On)
        Me.Controls.Add(Me.Button_Settings)
        Me.DoubleBuffered = True
        resources.ApplyResources(Me, "$this")
        Me.Name = "CameraButtonsControl"
        Me.ContextMenuStrip_CameraButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip_CameraButtons As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Enable As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Disable As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_EnableForLiveTracking As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DisableForLiveTracking As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_SortByPosition As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_SortByIPAddress As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Delete As ToolStripMenuItem
    Private WithEvents Button_All_On As Button
    Friend WithEvents ToolStripMenuItem_SortCamerasManually As ToolStripMenuItem
    Friend WithEvents Button_Settings As Button
    Friend WithEvents mnuSetSelectedCameraAsMaster As ToolStripMenuItem
End Class
