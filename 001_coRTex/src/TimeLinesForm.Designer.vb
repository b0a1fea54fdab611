<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeLinesForm
    Inherits coRTex.SmartForm

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TimeLinesForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ScrollingContainer = New System.Windows.Forms.Panel()
        Me.DrawingArea = New coRTex.RenderPanel()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.gbRenderOptions = New System.Windows.Forms.GroupBox()
        Me.rbUnnamed = New System.Windows.Forms.RadioButton()
        Me.rbNamed = New System.Windows.Forms.RadioButton()
        Me.rbBoth = New System.Windows.Forms.RadioButton()
        Me.ScrollingContainer.SuspendLayout()
        Me.gbRenderOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'ScrollingContainer
        '
        resources.ApplyResources(Me.ScrollingContainer, "ScrollingContainer")
        Me.ScrollingContainer.Controls.Add(Me.DrawingArea)
        Me.ScrollingContainer.Name = "ScrollingContainer"
        '
        'DrawingArea
        '
        resources.ApplyResources(Me.DrawingArea, "DrawingArea")
        Me.DrawingArea.Name = "DrawingArea"
        '
        'RefreshButton
        '
        resources.ApplyResources(Me.RefreshButton, "RefreshButton")
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.UseVisualStyleBackColor = True
        '
        'gbRenderOptions
        '
        Me.gbRenderOptions.Controls.Add(Me.rbUnnamed)
        Me.gbRenderOptions.Controls.Add(Me.rbNamed)
        Me.gbRenderOptions.Controls.Add(Me.rbBoth)
        resources.ApplyResources(Me.gbRenderOptions, "gbRenderOptions")
        Me.gbRenderOptions.Name = "gbRenderOptions"
        Me.gbRenderOptions.TabStop = False
        '
        'rbUnnamed
        '
        resources.ApplyResources(Me.rbUnnamed, "rbUnnamed")
        Me.rbUnnamed.Name = "rbUnnamed"
        Me.rbUnnamed.TabStop = True
        Me.rbUnnamed.UseVisualStyleBackColor = True
        '
        'rbNamed
        '
        resources.ApplyResources(Me.rbNamed, "rbNamed")
        Me.rbNamed.Name = "rbNamed"
        Me.rbNamed.TabStop = True
        Me.rbNamed.UseVisualStyleBackColor = True
        '
        'rbBoth
        '
        resources.ApplyResources(Me.rbBoth, "rbBoth")
        Me.rbBoth.Checked = True
        Me.rbBoth.Name = "rbBoth"
        Me.rbBoth.TabStop = True
        Me.rbBoth.UseVisualStyleBackColor = True
        '
        'TimeLinesForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.gbRenderOptions)
        Me.Controls.Add(Me.RefreshButton)
        Me.Controls.Add(Me.ScrollingContainer)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "TimeLinesForm"
        Me.ScrollingContainer.ResumeLayout(False)
        Me.gbRenderOptions.ResumeLayout(False)
        Me.gbRenderOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ScrollingContainer As System.Windows.Forms.Panel
    Friend WithEvents DrawingArea As RenderPanel
    Private WithEvents RefreshButton As System.Windows.Forms.Button
    Private WithEvents gbRenderOptions As System.Windows.Forms.GroupBox
    Private WithEvents rbNamed As System.Windows.Forms.RadioButton
    Private WithEvents rbBoth As System.Windows.Forms.RadioButton
    Private WithEvents rbUnnamed As System.Windows.Forms.RadioButton
End Class
