Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RayTrakControl
    Inherits LiveStreamControl

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        SuspendLayout()
        '
        'm_diagCalibration
        '
        Me.m_diagCalibration.Size = New Size(343, 23)
        '
        'm_diagCameraNetwork
        '
        Me.m_diagCameraNetwork.Size = New Size(343, 23)
        '
        'TrialNameTextBox
        '
        Me.TrialNameTextBox.Size = New Size(243, 18)
        '
        'RayTrakControl
        '
        Me.Name = "RayTrakControl"
        Me.ShowEncodersPanel = False
        Me.Size = New System.Drawing.Size(361, 783)
        Me.Title = "RayTrak"
        ResumeLayout(False)

    End Sub
End Class
