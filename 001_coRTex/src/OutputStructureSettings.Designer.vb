<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OutputStructureSettings
    Inherits MyUserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OutputStructureSettings))
        Me.m_gbFolders = New System.Windows.Forms.GroupBox()
        Me.m_ADDFolderInput = New coRTex.LabeledInput()
        Me.m_ENCFolderInput = New coRTex.LabeledInput()
        Me.m_cbAddHTR = New System.Windows.Forms.CheckBox()
        Me.m_cbLegacy = New System.Windows.Forms.CheckBox()
        Me.m_btnVCFolderPreset = New System.Windows.Forms.Button()
        Me.m_EMRFolderInput = New coRTex.LabeledInput()
        Me.m_CGVFolderInput = New coRTex.LabeledInput()
        Me.m_HTRFolderInput = New coRTex.LabeledInput()
        Me.m_TCFolderInput = New coRTex.LabeledInput()
        Me.m_btnNoFoldersDefault = New System.Windows.Forms.Button()
        Me.m_btnCaptureDefault = New System.Windows.Forms.Button()
        Me.m_VCFolderInput = New coRTex.LabeledInput()
        Me.m_ANBFolderInput = New coRTex.LabeledInput()
        Me.m_EVTFolderInput = New coRTex.LabeledInput()
        Me.m_AVIFolderInput = New coRTex.LabeledInput()
        Me.m_TRBFolderInput = New coRTex.LabeledInput()
        Me.m_WAVFolderInput = New coRTex.LabeledInput()
        Me.m_TRCFolderInput = New coRTex.LabeledInput()
        Me.m_EMGFolderInput = New coRTex.LabeledInput()
        Me.m_gbOutline = New System.Windows.Forms.GroupBox()
        Me.m_PreviewTree = New System.Windows.Forms.TreeView()
        Me.m_gbFolders.SuspendLayout()
        Me.m_gbOutline.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_gbFolders
        '
        resources.ApplyResources(Me.m_gbFolders, "m_gbFolders")
        Me.m_gbFolders.Controls.Add(Me.m_ADDFolderInput)
        Me.m_gbFolders.Controls.Add(Me.m_ENCFolderInput)
        Me.m_gbFolders.Controls.Add(Me.m_cbAddHTR)
        Me.m_gbFolders.Controls.Add(Me.m_cbLegacy)
        Me.m_gbFolders.Controls.Add(Me.m_btnVCFolderPreset)
        Me.m_gbFolders.Controls.Add(Me.m_EMRFolderInput)
        Me.m_gbFolders.Controls.Add(Me.m_CGVFolderInput)
        Me.m_gbFolders.Controls.Add(Me.m_HTRFolderInput)
        Me.m_gbFolders.Controls.Add(Me.m_TCFolderInput)
        Me.m_gbFolders.Controls.Add(Me.m_btnNoFoldersDefault)
        Me.m_gbFolders.Controls.Add(Me.m_btnCaptureDefault)
        Me.m_gbFolders.Controls.Add(Me.m_VCFolderInput)
        Me.m_gbFolders.Controls.Add(Me.m_ANBFolderInput)
        Me.m_gbFolders.Controls.Add(Me.m_EVTFolderInput)
        Me.m_gbFolders.Controls.Add(Me.m_AVIFolderInput)
        Me.m_gbFolders.Controls.Add(Me.m_TRBFolderInput)
        Me.m_gbFolders.Controls.Add(Me.m_WAVFolderInput)
        Me.m_gbFolders.Controls.Add(Me.m_TRCFolderInput)
        Me.m_gbFolders.Controls.Add(Me.m_EMGFolderInput)
        Me.m_gbFolders.Name = "m_gbFolders"
        Me.m_gbFolders.TabStop = False
        '
        'm_ADDFolderInput
        '
        resources.ApplyResources(Me.m_ADDFolderInput, "m_ADDFolderInput")
        Me.m_ADDFolderInput.Input = ""
        Me.m_ADDFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_ADDFolderInput.LabelMargin = 35
        Me.m_ADDFolderInput.LabelText = "ADD"
        Me.m_ADDFolderInput.Name = "m_ADDFolderInput"
        Me.m_ADDFolderInput.Tag = "11"
        Me.m_ADDFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_ENCFolderInput
        '
        resources.ApplyResources(Me.m_ENCFolderInput, "m_ENCFolderInput")
        Me.m_ENCFolderInput.Input = ""
        Me.m_ENCFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_ENCFolderInput.LabelMargin = 35
        Me.m_ENCFolderInput.LabelText = "ENC"
        Me.m_ENCFolderInput.Name = "m_ENCFolderInput"
        Me.m_ENCFolderInput.Tag = "11"
        Me.m_ENCFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_cbAddHTR
        '
        resources.ApplyResources(Me.m_cbAddHTR, "m_cbAddHTR")
        Me.m_cbAddHTR.Name = "m_cbAddHTR"
        Me.m_cbAddHTR.UseVisualStyleBackColor = True
        '
        'm_cbLegacy
        '
        resources.ApplyResources(Me.m_cbLegacy, "m_cbLegacy")
        Me.m_cbLegacy.Name = "m_cbLegacy"
        Me.m_cbLegacy.UseVisualStyleBackColor = True
        '
        'm_btnVCFolderPreset
        '
        resources.ApplyResources(Me.m_btnVCFolderPreset, "m_btnVCFolderPreset")
        Me.m_btnVCFolderPreset.Name = "m_btnVCFolderPreset"
        Me.m_btnVCFolderPreset.UseVisualStyleBackColor = True
        '
        'm_EMRFolderInput
        '
        resources.ApplyResources(Me.m_EMRFolderInput, "m_EMRFolderInput")
        Me.m_EMRFolderInput.Input = ""
        Me.m_EMRFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_EMRFolderInput.LabelMargin = 35
        Me.m_EMRFolderInput.LabelText = "EMR"
        Me.m_EMRFolderInput.Name = "m_EMRFolderInput"
        Me.m_EMRFolderInput.Tag = "11"
        Me.m_EMRFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_CGVFolderInput
        '
        resources.ApplyResources(Me.m_CGVFolderInput, "m_CGVFolderInput")
        Me.m_CGVFolderInput.Input = ""
        Me.m_CGVFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_CGVFolderInput.LabelMargin = 35
        Me.m_CGVFolderInput.LabelText = "CGV"
        Me.m_CGVFolderInput.Name = "m_CGVFolderInput"
        Me.m_CGVFolderInput.Tag = "2"
        Me.m_CGVFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_HTRFolderInput
        '
        resources.ApplyResources(Me.m_HTRFolderInput, "m_HTRFolderInput")
        Me.m_HTRFolderInput.Input = ""
        Me.m_HTRFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_HTRFolderInput.LabelMargin = 35
        Me.m_HTRFolderInput.LabelText = "HTR"
        Me.m_HTRFolderInput.Name = "m_HTRFolderInput"
        Me.m_HTRFolderInput.Tag = "8"
        Me.m_HTRFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_TCFolderInput
        '
        resources.ApplyResources(Me.m_TCFolderInput, "m_TCFolderInput")
        Me.m_TCFolderInput.Input = ""
        Me.m_TCFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_TCFolderInput.LabelMargin = 35
        Me.m_TCFolderInput.LabelText = "TC"
        Me.m_TCFolderInput.Name = "m_TCFolderInput"
        Me.m_TCFolderInput.Tag = "1"
        Me.m_TCFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_btnNoFoldersDefault
        '
        resources.ApplyResources(Me.m_btnNoFoldersDefault, "m_btnNoFoldersDefault")
        Me.m_btnNoFoldersDefault.Name = "m_btnNoFoldersDefault"
        Me.m_btnNoFoldersDefault.UseVisualStyleBackColor = True
        '
        'm_btnCaptureDefault
        '
        resources.ApplyResources(Me.m_btnCaptureDefault, "m_btnCaptureDefault")
        Me.m_btnCaptureDefault.Name = "m_btnCaptureDefault"
        Me.m_btnCaptureDefault.UseVisualStyleBackColor = True
        '
        'm_VCFolderInput
        '
        resources.ApplyResources(Me.m_VCFolderInput, "m_VCFolderInput")
        Me.m_VCFolderInput.Input = ""
        Me.m_VCFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_VCFolderInput.LabelMargin = 35
        Me.m_VCFolderInput.LabelText = "VC"
        Me.m_VCFolderInput.Name = "m_VCFolderInput"
        Me.m_VCFolderInput.Tag = "0"
        Me.m_VCFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_ANBFolderInput
        '
        resources.ApplyResources(Me.m_ANBFolderInput, "m_ANBFolderInput")
        Me.m_ANBFolderInput.Input = ""
        Me.m_ANBFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_ANBFolderInput.LabelMargin = 35
        Me.m_ANBFolderInput.LabelText = "ANB"
        Me.m_ANBFolderInput.Name = "m_ANBFolderInput"
        Me.m_ANBFolderInput.Tag = "3"
        Me.m_ANBFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_EVTFolderInput
        '
        resources.ApplyResources(Me.m_EVTFolderInput, "m_EVTFolderInput")
        Me.m_EVTFolderInput.Input = ""
        Me.m_EVTFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_EVTFolderInput.LabelMargin = 35
        Me.m_EVTFolderInput.LabelText = "EVT"
        Me.m_EVTFolderInput.Name = "m_EVTFolderInput"
        Me.m_EVTFolderInput.Tag = "9"
        Me.m_EVTFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_AVIFolderInput
        '
        resources.ApplyResources(Me.m_AVIFolderInput, "m_AVIFolderInput")
        Me.m_AVIFolderInput.Input = ""
        Me.m_AVIFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_AVIFolderInput.LabelMargin = 35
        Me.m_AVIFolderInput.LabelText = "AVI"
        Me.m_AVIFolderInput.Name = "m_AVIFolderInput"
        Me.m_AVIFolderInput.Tag = "4"
        Me.m_AVIFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_TRBFolderInput
        '
        resources.ApplyResources(Me.m_TRBFolderInput, "m_TRBFolderInput")
        Me.m_TRBFolderInput.Input = ""
        Me.m_TRBFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_TRBFolderInput.LabelMargin = 35
        Me.m_TRBFolderInput.LabelText = "TRB"
        Me.m_TRBFolderInput.Name = "m_TRBFolderInput"
        Me.m_TRBFolderInput.Tag = "6"
        Me.m_TRBFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_WAVFolderInput
        '
        resources.ApplyResources(Me.m_WAVFolderInput, "m_WAVFolderInput")
        Me.m_WAVFolderInput.Input = ""
        Me.m_WAVFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_WAVFolderInput.LabelMargin = 35
        Me.m_WAVFolderInput.LabelText = "WAV"
        Me.m_WAVFolderInput.Name = "m_WAVFolderInput"
        Me.m_WAVFolderInput.Tag = "5"
        Me.m_WAVFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_TRCFolderInput
        '
        resources.ApplyResources(Me.m_TRCFolderInput, "m_TRCFolderInput")
        Me.m_TRCFolderInput.Input = ""
        Me.m_TRCFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_TRCFolderInput.LabelMargin = 35
        Me.m_TRCFolderInput.LabelText = "TRC"
        Me.m_TRCFolderInput.Name = "m_TRCFolderInput"
        Me.m_TRCFolderInput.Tag = "7"
        Me.m_TRCFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_EMGFolderInput
        '
        resources.ApplyResources(Me.m_EMGFolderInput, "m_EMGFolderInput")
        Me.m_EMGFolderInput.Input = ""
        Me.m_EMGFolderInput.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_EMGFolderInput.LabelMargin = 35
        Me.m_EMGFolderInput.LabelText = "EMG"
        Me.m_EMGFolderInput.Name = "m_EMGFolderInput"
        Me.m_EMGFolderInput.Tag = "10"
        Me.m_EMGFolderInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'm_gbOutline
        '
        resources.ApplyResources(Me.m_gbOutline, "m_gbOutline")
        Me.m_gbOutline.Controls.Add(Me.m_PreviewTree)
        Me.m_gbOutline.Name = "m_gbOutline"
        Me.m_gbOutline.TabStop = False
        '
        'm_PreviewTree
        '
        resources.ApplyResources(Me.m_PreviewTree, "m_PreviewTree")
        Me.m_PreviewTree.Name = "m_PreviewTree"
        Me.m_PreviewTree.ShowPlusMinus = False
        Me.m_PreviewTree.ShowRootLines = False
        '
        'OutputStructureSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.m_gbOutline)
        Me.Controls.Add(Me.m_gbFolders)
        Me.Name = "OutputStructureSettings"
        Me.m_gbFolders.ResumeLayout(False)
        Me.m_gbFolders.PerformLayout()
        Me.m_gbOutline.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents m_VCFolderInput As LabeledInput
    Private WithEvents m_ANBFolderInput As LabeledInput
    Private WithEvents m_AVIFolderInput As LabeledInput
    Private WithEvents m_WAVFolderInput As LabeledInput
    Private WithEvents m_TRCFolderInput As LabeledInput
    Private WithEvents m_TRBFolderInput As LabeledInput
    Private WithEvents m_EVTFolderInput As LabeledInput
    Private WithEvents m_gbFolders As System.Windows.Forms.GroupBox
    Private WithEvents m_gbOutline As System.Windows.Forms.GroupBox
    Private WithEvents m_PreviewTree As System.Windows.Forms.TreeView
    Private WithEvents m_btnNoFoldersDefault As System.Windows.Forms.Button
    Private WithEvents m_btnCaptureDefault As System.Windows.Forms.Button
    Private WithEvents m_HTRFolderInput As LabeledInput
    Private WithEvents m_TCFolderInput As LabeledInput
    Private WithEvents m_CGVFolderInput As LabeledInput
    Private WithEvents m_EMRFolderInput As LabeledInput
    Private WithEvents m_btnVCFolderPreset As System.Windows.Forms.Button
    Private WithEvents m_cbLegacy As System.Windows.Forms.CheckBox
    Private WithEvents m_EMGFolderInput As LabeledInput
    Private WithEvents m_cbAddHTR As System.Windows.Forms.CheckBox
    Private WithEvents m_ENCFolderInput As LabeledInput
    Private WithEvents m_ADDFolderInput As LabeledInput
End Class
