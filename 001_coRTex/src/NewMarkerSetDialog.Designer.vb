<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewMarkerSetDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewMarkerSetDialog))
        Me.m_txtName = New MyTextEdit()
        Me.m_lblName = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.m_rbNewCamTrak = New System.Windows.Forms.RadioButton()
        Me.m_rbNewCalcium = New System.Windows.Forms.RadioButton()
        Me.m_rbNewProp = New System.Windows.Forms.RadioButton()
        Me.m_rbNewTemplate = New System.Windows.Forms.RadioButton()
        Me.m_btnCreate = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_txtName
        '
        Me.m_txtName.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.m_txtName.AllowEmpty = False
        Me.m_txtName.BackColor = System.Drawing.SystemColors.Window
        Me.m_txtName.BackColorOle = -2147483643
        Me.m_txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.m_txtName, "m_txtName")
        Me.m_txtName.FontSize = 8.0!
        Me.m_txtName.MinDigits = 1
        Me.m_txtName.Name = "m_txtName"
        Me.m_txtName.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'm_lblName
        '
        resources.ApplyResources(Me.m_lblName, "m_lblName")
        Me.m_lblName.Name = "m_lblName"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.m_rbNewCamTrak)
        Me.GroupBox1.Controls.Add(Me.m_rbNewCalcium)
        Me.GroupBox1.Controls.Add(Me.m_rbNewProp)
        Me.GroupBox1.Controls.Add(Me.m_rbNewTemplate)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'm_rbNewCamTrak
        '
        resources.ApplyResources(Me.m_rbNewCamTrak, "m_rbNewCamTrak")
        Me.m_rbNewCamTrak.Name = "m_rbNewCamTrak"
        Me.m_rbNewCamTrak.UseVisualStyleBackColor = True
        '
        'm_rbNewCalcium
        '
        resources.ApplyResources(Me.m_rbNewCalcium, "m_rbNewCalcium")
        Me.m_rbNewCalcium.Name = "m_rbNewCalcium"
        Me.m_rbNewCalcium.UseVisualStyleBackColor = True
        '
        'm_rbNewProp
        '
        resources.ApplyResources(Me.m_rbNewProp, "m_rbNewProp")
        Me.m_rbNewProp.Name = "m_rbNewProp"
        Me.m_rbNewProp.UseVisualStyleBackColor = True
        '
        'm_rbNewTemplate
        '
        resources.ApplyResources(Me.m_rbNewTemplate, "m_rbNewTemplate")
        Me.m_rbNewTemplate.Checked = True
        Me.m_rbNewTemplate.Name = "m_rbNewTemplate"
        Me.m_rbNewTemplate.TabStop = True
        Me.m_rbNewTemplate.UseVisualStyleBackColor = True
        '
        'm_btnCreate
        '
        resources.ApplyResources(Me.m_btnCreate, "m_btnCreate")
        Me.m_btnCreate.Name = "m_btnCreate"
        Me.m_btnCreate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'NewMarkerSetDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.m_btnCreate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.m_lblName)
        Me.Controls.Add(Me.m_txtName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewMarkerSetDialog"
        Me.OnlyOneOfThese = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents m_txtName As coRTex.MyTextEdit
    Friend WithEvents m_lblName As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents m_rbNewTemplate As System.Windows.Forms.RadioButton
    Private WithEvents m_btnCreate As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents m_rbNewCalcium As System.Windows.Forms.RadioButton
    Private WithEvents m_rbNewProp As System.Windows.Forms.RadioButton
    Private WithEvents m_rbNewCamTrak As System.Windows.Forms.RadioButton
End Class
