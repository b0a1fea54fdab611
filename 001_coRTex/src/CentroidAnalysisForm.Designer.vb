<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CentroidAnalysisForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CentroidAnalysisForm))
        Me.CentroidCount_Label = New System.Windows.Forms.Label()
        Me.AvgStdDevU_Value = New System.Windows.Forms.Label()
        Me.AvgStdDevU_Label = New System.Windows.Forms.Label()
        Me.nCentroids_Value = New System.Windows.Forms.Label()
        Me.AvgStdDevV_Label = New System.Windows.Forms.Label()
        Me.AvgStdDevV_Value = New System.Windows.Forms.Label()
        Me.nFrames_Value = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nJittersDetected_Value = New System.Windows.Forms.Label()
        Me.AvgSize_Label = New System.Windows.Forms.Label()
        Me.AvgSize_Value = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CentroidCount_Label
        '
        resources.ApplyResources(Me.CentroidCount_Label, "CentroidCount_Label")
        Me.CentroidCount_Label.Name = "CentroidCount_Label"
        '
        'AvgStdDevU_Value
        '
        resources.ApplyResources(Me.AvgStdDevU_Value, "AvgStdDevU_Value")
        Me.AvgStdDevU_Value.Name = "AvgStdDevU_Value"
        '
        'AvgStdDevU_Label
        '
        resources.ApplyResources(Me.AvgStdDevU_Label, "AvgStdDevU_Label")
        Me.AvgStdDevU_Label.Name = "AvgStdDevU_Label"
        '
        'nCentroids_Value
        '
        resources.ApplyResources(Me.nCentroids_Value, "nCentroids_Value")
        Me.nCentroids_Value.Name = "nCentroids_Value"
        '
        'AvgStdDevV_Label
        '
        resources.ApplyResources(Me.AvgStdDevV_Label, "AvgStdDevV_Label")
        Me.AvgStdDevV_Label.Name = "AvgStdDevV_Label"
        '
        'AvgStdDevV_Value
        '
        resources.ApplyResources(Me.AvgStdDevV_Value, "AvgStdDevV_Value")
        Me.AvgStdDevV_Value.Name = "AvgStdDevV_Value"
        '
        'nFrames_Value
        '
        resources.ApplyResources(Me.nFrames_Value, "nFrames_Value")
        Me.nFrames_Value.Name = "nFrames_Value"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'nJittersDetected_Value
        '
        resources.ApplyResources(Me.nJittersDetected_Value, "nJittersDetected_Value")
        Me.nJittersDetected_Value.Name = "nJittersDetected_Value"
        '
        'AvgSize_Label
        '
        resources.ApplyResources(Me.AvgSize_Label, "AvgSize_Label")
        Me.AvgSize_Label.Name = "AvgSize_Label"
        '
        'AvgSize_Value
        '
        resources.ApplyResources(Me.AvgSize_Value, "AvgSize_Value")
        Me.AvgSize_Value.Name = "AvgSize_Value"
        '
        'CentroidAnalysisForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.AvgSize_Label)
        Me.Controls.Add(Me.AvgSize_Value)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nJittersDetected_Value)
        Me.Controls.Add(Me.nFrames_Value)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.AvgStdDevV_Label)
        Me.Controls.Add(Me.AvgStdDevV_Value)
        Me.Controls.Add(Me.nCentroids_Value)
        Me.Controls.Add(Me.AvgStdDevU_Label)
        Me.Controls.Add(Me.AvgStdDevU_Value)
        Me.Controls.Add(Me.CentroidCount_Label)
        Me.KeyPreview = True
        Me.Name = "CentroidAnalysisForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CentroidCount_Label As System.Windows.Forms.Label
    Friend WithEvents AvgStdDevU_Value As System.Windows.Forms.Label
    Friend WithEvents AvgStdDevU_Label As System.Windows.Forms.Label
    Friend WithEvents nCentroids_Value As System.Windows.Forms.Label
    Friend WithEvents AvgStdDevV_Label As System.Windows.Forms.Label
    Friend WithEvents AvgStdDevV_Value As System.Windows.Forms.Label
    Friend WithEvents nFrames_Value As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nJittersDetected_Value As System.Windows.Forms.Label
    Friend WithEvents AvgSize_Label As System.Windows.Forms.Label
    Friend WithEvents AvgSize_Value As System.Windows.Forms.Label
End Class
