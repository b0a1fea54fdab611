<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilenameWithOverwrite
    Inherits coRTex.MyUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilenameWithOverwrite))
        Me.CB_OverWriteOK = New System.Windows.Forms.CheckBox
        Me.labelCalibrate_filename_Square = New System.Windows.Forms.Label
        Me.TB_FileName = New coRTex.MyTextEdit
        Me.CaptureFileCombo = New coRTex.cComboBoxAdv
        Me.SuspendLayout()
        '
        'CB_OverWriteOK
        '
        Me.CB_OverWriteOK.BackColor = System.Drawing.Color.Transparent
        Me.CB_OverWriteOK.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.CB_OverWriteOK, "CB_OverWriteOK")
        Me.CB_OverWriteOK.ForeColor = System.Drawing.Color.Red
        Me.CB_OverWriteOK.Name = "CB_OverWriteOK"
        Me.CB_OverWriteOK.Tag = "Square"
        Me.CB_OverWriteOK.UseVisualStyleBackColor = False
        '
        'labelCalibrate_filename_Square
        '
        resources.ApplyResources(Me.labelCalibrate_filename_Square, "labelCalibrate_filename_Square")
        Me.labelCalibrate_filename_Square.BackColor = System.Drawing.Color.Transparent
        Me.labelCalibrate_filename_Square.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelCalibrate_filename_Square.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelCalibrate_filename_Square.Name = "labelCalibrate_filename_Square"
        '
        'TB_FileName
        '
        Me.TB_FileName.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.TB_FileName.AllowEmpty = False
        resources.ApplyResources(Me.TB_FileName, "TB_FileName")
        Me.TB_FileName.BackColor = System.Drawing.SystemColors.Window
        Me.TB_FileName.BackColorOle = -2147483643
        Me.TB_FileName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TB_FileName.FontSize = 8!
        Me.TB_FileName.MinDigits = 1
        Me.TB_FileName.Name = "TB_FileName"
        Me.TB_FileName.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'CaptureFileCombo
        '
        resources.ApplyResources(Me.CaptureFileCombo, "CaptureFileCombo")
        Me.CaptureFileCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CaptureFileCombo.DropDownWidth = 250
        Me.CaptureFileCombo.Name = "CaptureFileCombo"
        '
        'FilenameWithOverwrite
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TB_FileName)
        Me.Controls.Add(Me.CB_OverWriteOK)
        Me.Controls.Add(Me.labelCalibrate_filename_Square)
        Me.Controls.Add(Me.CaptureFileCombo)
        Me.Name = "FilenameWithOverwrite"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TB_FileName As coRTex.MyTextEdit
    Friend WithEvents CB_OverWriteOK As System.Windows.Forms.CheckBox
    Friend WithEvents labelCalibrate_filename_Square As System.Windows.Forms.Label
    Friend WithEvents CaptureFileCombo As coRTex.cComboBoxAdv

End Class
