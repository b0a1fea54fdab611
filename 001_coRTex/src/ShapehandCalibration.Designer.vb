<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShapehandCalibration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShapehandCalibration))
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonHoming = New System.Windows.Forms.Button
        Me.ButtonClosedFist = New System.Windows.Forms.Button
        Me.ButtonThumbDown = New System.Windows.Forms.Button
        Me.ButtonThumbIn = New System.Windows.Forms.Button
        Me.ButtonThumbOut = New System.Windows.Forms.Button
        Me.ButtonWristUp = New System.Windows.Forms.Button
        Me.ButtonWristDown = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonDone = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonRomCal = New System.Windows.Forms.Button
        Me.TextBoxCurGlove = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ButtonHoming
        '
        Me.ButtonHoming.ForeColor = System.Drawing.Color.White
        Me.ButtonHoming.Image = My.Resources.Resources.GS_homing
        resources.ApplyResources(Me.ButtonHoming, "ButtonHoming")
        Me.ButtonHoming.Name = "ButtonHoming"
        Me.ButtonHoming.UseVisualStyleBackColor = True
        '
        'ButtonClosedFist
        '
        Me.ButtonClosedFist.ForeColor = System.Drawing.Color.White
        Me.ButtonClosedFist.Image = My.Resources.Resources.GS_fist
        resources.ApplyResources(Me.ButtonClosedFist, "ButtonClosedFist")
        Me.ButtonClosedFist.Name = "ButtonClosedFist"
        Me.ButtonClosedFist.UseVisualStyleBackColor = True
        '
        'ButtonThumbDown
        '
        Me.ButtonThumbDown.ForeColor = System.Drawing.Color.White
        Me.ButtonThumbDown.Image = My.Resources.Resources.GS_thumbdown
        resources.ApplyResources(Me.ButtonThumbDown, "ButtonThumbDown")
        Me.ButtonThumbDown.Name = "ButtonThumbDown"
        Me.ButtonThumbDown.UseVisualStyleBackColor = True
        '
        'ButtonThumbIn
        '
        Me.ButtonThumbIn.ForeColor = System.Drawing.Color.White
        Me.ButtonThumbIn.Image = My.Resources.Resources.GB_thumbin
        resources.ApplyResources(Me.ButtonThumbIn, "ButtonThumbIn")
        Me.ButtonThumbIn.Name = "ButtonThumbIn"
        Me.ButtonThumbIn.UseVisualStyleBackColor = True
        '
        'ButtonThumbOut
        '
        Me.ButtonThumbOut.ForeColor = System.Drawing.Color.White
        Me.ButtonThumbOut.Image = My.Resources.Resources.GT_thumbout
        resources.ApplyResources(Me.ButtonThumbOut, "ButtonThumbOut")
        Me.ButtonThumbOut.Name = "ButtonThumbOut"
        Me.ButtonThumbOut.UseVisualStyleBackColor = True
        '
        'ButtonWristUp
        '
        Me.ButtonWristUp.ForeColor = System.Drawing.Color.White
        Me.ButtonWristUp.Image = My.Resources.Resources.GS_wristup
        resources.ApplyResources(Me.ButtonWristUp, "ButtonWristUp")
        Me.ButtonWristUp.Name = "ButtonWristUp"
        Me.ButtonWristUp.UseVisualStyleBackColor = True
        '
        'ButtonWristDown
        '
        Me.ButtonWristDown.ForeColor = System.Drawing.Color.White
        Me.ButtonWristDown.Image = My.Resources.Resources.GS_wristdown
        resources.ApplyResources(Me.ButtonWristDown, "ButtonWristDown")
        Me.ButtonWristDown.Name = "ButtonWristDown"
        Me.ButtonWristDown.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.ForeColor = System.Drawing.Color.White
        Me.ButtonOK.Image = My.Resources.Resources.GS_thumbtoindex
        resources.ApplyResources(Me.ButtonOK, "ButtonOK")
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonDone
        '
        resources.ApplyResources(Me.ButtonDone, "ButtonDone")
        Me.ButtonDone.Name = "ButtonDone"
        Me.ButtonDone.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'ButtonRomCal
        '
        resources.ApplyResources(Me.ButtonRomCal, "ButtonRomCal")
        Me.ButtonRomCal.Name = "ButtonRomCal"
        Me.ButtonRomCal.UseVisualStyleBackColor = True
        '
        'TextBoxCurGlove
        '
        resources.ApplyResources(Me.TextBoxCurGlove, "TextBoxCurGlove")
        Me.TextBoxCurGlove.Name = "TextBoxCurGlove"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButtonThumbOut)
        Me.GroupBox1.Controls.Add(Me.ButtonThumbIn)
        Me.GroupBox1.Controls.Add(Me.ButtonThumbDown)
        Me.GroupBox1.Controls.Add(Me.ButtonClosedFist)
        Me.GroupBox1.Controls.Add(Me.ButtonHoming)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'ShapehandCalibration
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TextBoxCurGlove)
        Me.Controls.Add(Me.ButtonRomCal)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButtonDone)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonWristDown)
        Me.Controls.Add(Me.ButtonWristUp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ShapehandCalibration"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonHoming As System.Windows.Forms.Button
    Friend WithEvents ButtonClosedFist As System.Windows.Forms.Button
    Friend WithEvents ButtonThumbDown As System.Windows.Forms.Button
    Friend WithEvents ButtonThumbIn As System.Windows.Forms.Button
    Friend WithEvents ButtonThumbOut As System.Windows.Forms.Button
    Friend WithEvents ButtonWristUp As System.Windows.Forms.Button
    Friend WithEvents ButtonWristDown As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonDone As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonRomCal As System.Windows.Forms.Button
    Friend WithEvents TextBoxCurGlove As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
