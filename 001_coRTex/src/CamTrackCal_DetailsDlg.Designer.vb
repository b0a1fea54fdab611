<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamTrackCal_Details
    Inherits SmartForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CamTrackCal_Details))
        Me.DetailsGrid = New coRTex.CamTrackCal_DetailsGrid()
        Me.SuspendLayout()
        '
        'DetailsGrid
        '
        resources.ApplyResources(Me.DetailsGrid, "DetailsGrid")
        Me.DetailsGrid.Name = "DetailsGrid"
        '
        'CamTrackCal_Details
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.DetailsGrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "CamTrackCal_Details"
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents DetailsGrid As CamTrackCal_DetailsGrid
End Class
