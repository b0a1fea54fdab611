<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SoundManager
    Inherits coRTex.SmartForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SoundManager))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxRefName = New System.Windows.Forms.TextBox()
        Me.TextBoxWavFile = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnPlay = New System.Windows.Forms.Button()
        Me.btnOff = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TrackBarVolume = New System.Windows.Forms.TrackBar()
        Me.TrackBarPitch = New System.Windows.Forms.TrackBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBoxLoop = New System.Windows.Forms.CheckBox()
        Me.TextBoxVolume = New System.Windows.Forms.TextBox()
        Me.TextBoxPitch = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.TrackBarVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarPitch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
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
        'TextBoxRefName
        '
        resources.ApplyResources(Me.TextBoxRefName, "TextBoxRefName")
        Me.TextBoxRefName.Name = "TextBoxRefName"
        Me.TextBoxRefName.ReadOnly = True
        '
        'TextBoxWavFile
        '
        resources.ApplyResources(Me.TextBoxWavFile, "TextBoxWavFile")
        Me.TextBoxWavFile.Name = "TextBoxWavFile"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnPlay
        '
        Me.btnPlay.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnPlay, "btnPlay")
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.UseVisualStyleBackColor = False
        '
        'btnOff
        '
        Me.btnOff.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnOff, "btnOff")
        Me.btnOff.Name = "btnOff"
        Me.btnOff.UseVisualStyleBackColor = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'TrackBarVolume
        '
        resources.ApplyResources(Me.TrackBarVolume, "TrackBarVolume")
        Me.TrackBarVolume.Maximum = 10000
        Me.TrackBarVolume.Minimum = -10000
        Me.TrackBarVolume.Name = "TrackBarVolume"
        Me.TrackBarVolume.TickFrequency = 2500
        '
        'TrackBarPitch
        '
        resources.ApplyResources(Me.TrackBarPitch, "TrackBarPitch")
        Me.TrackBarPitch.LargeChange = 100
        Me.TrackBarPitch.Maximum = 10000
        Me.TrackBarPitch.Minimum = -10000
        Me.TrackBarPitch.Name = "TrackBarPitch"
        Me.TrackBarPitch.TickFrequency = 2500
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'CheckBoxLoop
        '
        resources.ApplyResources(Me.CheckBoxLoop, "CheckBoxLoop")
        Me.CheckBoxLoop.Name = "CheckBoxLoop"
        Me.CheckBoxLoop.UseVisualStyleBackColor = True
        '
        'TextBoxVolume
        '
        resources.ApplyResources(Me.TextBoxVolume, "TextBoxVolume")
        Me.TextBoxVolume.Name = "TextBoxVolume"
        '
        'TextBoxPitch
        '
        resources.ApplyResources(Me.TextBoxPitch, "TextBoxPitch")
        Me.TextBoxPitch.Name = "TextBoxPitch"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TextBoxPitch)
        Me.GroupBox1.Controls.Add(Me.TextBoxVolume)
        Me.GroupBox1.Controls.Add(Me.CheckBoxLoop)
        Me.GroupBox1.Controls.Add(Me.TrackBarPitch)
        Me.GroupBox1.Controls.Add(Me.TrackBarVolume)
        Me.GroupBox1.Controls.Add(Me.TextBoxWavFile)
        Me.GroupBox1.Controls.Add(Me.TextBoxRefName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label6.Name = "Label6"
        '
        'SoundManager
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnOff)
        Me.Controls.Add(Me.btnPlay)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "SoundManager"
        CType(Me.TrackBarVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarPitch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRefName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxWavFile As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents btnOff As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TrackBarVolume As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarPitch As System.Windows.Forms.TrackBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxLoop As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxVolume As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPitch As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
