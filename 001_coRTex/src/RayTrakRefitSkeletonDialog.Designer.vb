<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RayTrakRefitSkeletonDialog
    Inherits SmartForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents m_SegmentLabel As System.Windows.Forms.Label
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents m_txtTranslation As System.Windows.Forms.TextBox
    Private WithEvents m_txtRotationAngle As System.Windows.Forms.TextBox
    Private WithEvents m_txtRotationAxis As System.Windows.Forms.TextBox
    Private WithEvents m_txtLength As System.Windows.Forms.TextBox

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RayTrakRefitSkeletonDialog))
        Me.Label1 = New System.Windows.Forms.Label
        Me.m_SegmentLabel = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.m_txtLength = New System.Windows.Forms.TextBox
        Me.m_txtRotationAxis = New System.Windows.Forms.TextBox
        Me.m_txtRotationAngle = New System.Windows.Forms.TextBox
        Me.m_txtTranslation = New System.Windows.Forms.TextBox
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Label5 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        resources.ApplyResources(Label2, "Label2")
        Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Label3, "Label3")
        Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Label4, "Label4")
        Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Label5, "Label5")
        Label5.Name = "Label5"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'm_SegmentLabel
        '
        resources.ApplyResources(Me.m_SegmentLabel, "m_SegmentLabel")
        Me.m_SegmentLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.m_SegmentLabel.Name = "m_SegmentLabel"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Label5)
        Me.Panel1.Controls.Add(Me.m_txtLength)
        Me.Panel1.Controls.Add(Label4)
        Me.Panel1.Controls.Add(Label3)
        Me.Panel1.Controls.Add(Me.m_txtRotationAxis)
        Me.Panel1.Controls.Add(Me.m_txtRotationAngle)
        Me.Panel1.Controls.Add(Label2)
        Me.Panel1.Controls.Add(Me.m_txtTranslation)
        Me.Panel1.Name = "Panel1"
        '
        'm_txtLength
        '
        resources.ApplyResources(Me.m_txtLength, "m_txtLength")
        Me.m_txtLength.Name = "m_txtLength"
        '
        'm_txtRotationAxis
        '
        resources.ApplyResources(Me.m_txtRotationAxis, "m_txtRotationAxis")
        Me.m_txtRotationAxis.Name = "m_txtRotationAxis"
        '
        'm_txtRotationAngle
        '
        resources.ApplyResources(Me.m_txtRotationAngle, "m_txtRotationAngle")
        Me.m_txtRotationAngle.Name = "m_txtRotationAngle"
        '
        'm_txtTranslation
        '
        resources.ApplyResources(Me.m_txtTranslation, "m_txtTranslation")
        Me.m_txtTranslation.Name = "m_txtTranslation"
        '
        'RayTrakRefitSkeletonDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.m_SegmentLabel)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "RayTrakRefitSkeletonDialog"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
