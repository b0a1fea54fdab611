<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StabilizeMarkersPopup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StabilizeMarkersPopup))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnStabilize = New System.Windows.Forms.Button()
        Me.gridMarkers = New coRTex.DefGrid()
        Me.cbSegments = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btnStabilize
        '
        resources.ApplyResources(Me.btnStabilize, "btnStabilize")
        Me.btnStabilize.Name = "btnStabilize"
        Me.btnStabilize.UseVisualStyleBackColor = True
        '
        'gridMarkers
        '
        resources.ApplyResources(Me.gridMarkers, "gridMarkers")
        Me.gridMarkers.ColHeaderText1 = "Index"
        Me.gridMarkers.ColHeaderText2 = "Name"
        Me.gridMarkers.HandleSelectionChanged = True
        Me.gridMarkers.IsEditable = False
        Me.gridMarkers.Name = "gridMarkers"
        Me.gridMarkers.UseHeaderSelection = True
        '
        'cbSegments
        '
        resources.ApplyResources(Me.cbSegments, "cbSegments")
        Me.cbSegments.DisplayMember = "Text"
        Me.cbSegments.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbSegments.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSegments.FormattingEnabled = True
        Me.cbSegments.Name = "cbSegments"
        Me.cbSegments.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'StabilizeMarkersPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cbSegments)
        Me.Controls.Add(Me.gridMarkers)
        Me.Controls.Add(Me.btnStabilize)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "StabilizeMarkersPopup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents btnStabilize As System.Windows.Forms.Button
    Private WithEvents gridMarkers As DefGrid
    Private WithEvents cbSegments As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
