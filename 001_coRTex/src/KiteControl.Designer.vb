<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KiteControl
    Inherits coRTex.LiveStreamControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'TrialNameTextBox
        '
        Me.TrialNameTextBox.Size = New System.Drawing.Size(322, 18)
        '
        'KiteControl
        '
        Me.CheckNumberOfCamerasWhenConnecting = False
        Me.HideCustomWhenEmpty = False
        Me.MinimumSize = New System.Drawing.Size(440, 0)
        Me.Name = "KiteControl"
        Me.NoMarkerSetsMessage = "No Studio Objects" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Found"
        Me.ObjectsPanelTitle = "Studio Objects"
        Me.ShowCalibrationStatus = False
        Me.Size = New System.Drawing.Size(440, 880)
        Me.Title = "Kite"
        Me.TypeCoumnWidth = 50
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
