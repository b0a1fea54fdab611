<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VideoDeviceSelectorPopup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VideoDeviceSelectorPopup))
        Me.m_DeviceSelector = New coRTex.VideoDeviceSelector()
        Me.SuspendLayout()
        '
        'm_DeviceSelector
        '
        resources.ApplyResources(Me.m_DeviceSelector, "m_DeviceSelector")
        Me.m_DeviceSelector.Name = "m_DeviceSelector"
        '
        'VideoDeviceSelectorPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.m_DeviceSelector)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "VideoDeviceSelectorPopup"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_DeviceSelector As VideoDeviceSelector

End Class
