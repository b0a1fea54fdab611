Imports System.ComponentModel
Partial Class LoadedMarkerSetsOverviewPopup
    Inherits SmartForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoadedMarkerSetsOverviewPopup))
        Me.Overview = New coRTex.LoadedMarkerSetsOverview()
        Me.SuspendLayout()
        '
        'Overview
        '
        resources.ApplyResources(Me.Overview, "Overview")
        Me.Overview.Name = "Overview"
        '
        'LoadedMarkerSetsOverviewPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Overview)
        Me.KeyPreview = True
        Me.Name = "LoadedMarkerSetsOverviewPopup"
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents Overview As LoadedMarkerSetsOverview
End Class
