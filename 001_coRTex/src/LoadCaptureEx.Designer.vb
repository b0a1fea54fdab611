<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoadCaptureEx
    Inherits FileDialogExtenders.FileDialogControlBase

    'Control overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoadCaptureEx))
        Me.m_cbLoadCal = New System.Windows.Forms.CheckBox()
        Me.m_gbPreview = New System.Windows.Forms.GroupBox()
        Me.m_Outline = New coRTex.CaptureFileOutline()
        Me.m_cbLoadVCPost = New System.Windows.Forms.CheckBox()
        Me.m_gbPreview.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_cbLoadCal
        '
        resources.ApplyResources(Me.m_cbLoadCal, "m_cbLoadCal")
        Me.m_cbLoadCal.BackColor = System.Drawing.Color.Transparent
        Me.m_cbLoadCal.Name = "m_cbLoadCal"
        Me.m_cbLoadCal.UseVisualStyleBackColor = False
        '
        'm_gbPreview
        '
        resources.ApplyResources(Me.m_gbPreview, "m_gbPreview")
        Me.m_gbPreview.BackColor = System.Drawing.Color.Transparent
        Me.m_gbPreview.Controls.Add(Me.m_Outline)
        Me.m_gbPreview.Name = "m_gbPreview"
        Me.m_gbPreview.TabStop = False
        '
        'm_Outline
        '
        resources.ApplyResources(Me.m_Outline, "m_Outline")
        Me.m_Outline.Name = "m_Outline"
        '
        'm_cbLoadVCPost
        '
        resources.ApplyResources(Me.m_cbLoadVCPost, "m_cbLoadVCPost")
        Me.m_cbLoadVCPost.BackColor = System.Drawing.Color.Transparent
        Me.m_cbLoadVCPost.Name = "m_cbLoadVCPost"
        Me.m_cbLoadVCPost.UseVisualStyleBackColor = False
        '
        'LoadCaptureEx
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.m_cbLoadVCPost)
        Me.Controls.Add(Me.m_gbPreview)
        Me.Controls.Add(Me.m_cbLoadCal)
        Me.FileDlgCaption = "Load Capture"
        Me.FileDlgDefaultExt = """.cap"""
        Me.FileDlgDefaultViewMode = Win32Types.FolderViewMode.fvm_Tiles
        Me.FileDlgFilter = "Capture files (*.cap)|*.cap"
        Me.FileDlgStartLocation = FileDialogExtenders.AddonWindowLocation.WindowRightOfDialog
        Me.FileDlgType = Win32Types.FileDialogType.FileOpen
        Me.Name = "LoadCaptureEx"
        resources.ApplyResources(Me, "$this")
        Me.m_gbPreview.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents m_Outline As CaptureFileOutline
    Private WithEvents m_cbLoadCal As System.Windows.Forms.CheckBox
    Private WithEvents m_gbPreview As System.Windows.Forms.GroupBox
    Private WithEvents m_cbLoadVCPost As System.Windows.Forms.CheckBox
End Class
