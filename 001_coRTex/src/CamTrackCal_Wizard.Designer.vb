<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamTrackCal_Wizard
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
        Dim lblFocus As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim lblZoom As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CamTrackCal_Wizard))
        Me.Next_Btn = New System.Windows.Forms.Button()
        Me.Prev_Btn = New System.Windows.Forms.Button()
        Me.Cancel_Btn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumberOfFrames_txt = New System.Windows.Forms.Label()
        Me.InitialSetup = New System.Windows.Forms.GroupBox()
        Me.btnDeleteTable = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblNumCalibrated1 = New System.Windows.Forms.Label()
        Me.ComboBoxEncoder = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cbAutoRecord = New System.Windows.Forms.CheckBox()
        Me.ManualID_CheckBox = New System.Windows.Forms.CheckBox()
        Me.CollectData = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCurFocusZoom = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCurFocus2ID = New System.Windows.Forms.Label()
        Me.AvgResidual_txt = New System.Windows.Forms.Label()
        Me.ManuallyID_TextBox = New System.Windows.Forms.TextBox()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.DeleteFrame_Btn = New System.Windows.Forms.Button()
        Me.AddFrame_Btn = New System.Windows.Forms.Button()
        Me.AddFrames_TextBox = New System.Windows.Forms.TextBox()
        Me.IdealLens_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Finish = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbCorrectVideo = New System.Windows.Forms.RadioButton()
        Me.rbDistortGraphics = New System.Windows.Forms.RadioButton()
        Me.rbNoDistortion = New System.Windows.Forms.RadioButton()
        Me.CamTrakPOV_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Finish_TextBox = New System.Windows.Forms.TextBox()
        Me.InitialSetup_ReferenceVideo = New System.Windows.Forms.GroupBox()
        Me.Remove_RefVidCal_Button = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.SelectFocusZoom = New System.Windows.Forms.GroupBox()
        Me.lblNumCalibrated2 = New System.Windows.Forms.Label()
        Me.CalGrid = New coRTex.CamTrackCalGrid()
        Me.lblFocusValue = New System.Windows.Forms.Label()
        Me.lblZoomValue = New System.Windows.Forms.Label()
        Me.lblCalibratedPositions = New System.Windows.Forms.Label()
        Me.pnlOptions = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        lblFocus = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        lblZoom = New System.Windows.Forms.Label()
        Me.InitialSetup.SuspendLayout()
        Me.CollectData.SuspendLayout()
        Me.Finish.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.InitialSetup_ReferenceVideo.SuspendLayout()
        Me.SelectFocusZoom.SuspendLayout()
        Me.pnlOptions.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFocus
        '
        resources.ApplyResources(lblFocus, "lblFocus")
        lblFocus.Name = "lblFocus"
        '
        'Label8
        '
        resources.ApplyResources(Label8, "Label8")
        Label8.Name = "Label8"
        '
        'lblZoom
        '
        resources.ApplyResources(lblZoom, "lblZoom")
        lblZoom.Name = "lblZoom"
        '
        'Next_Btn
        '
        resources.ApplyResources(Me.Next_Btn, "Next_Btn")
        Me.Next_Btn.Name = "Next_Btn"
        Me.Next_Btn.UseVisualStyleBackColor = True
        '
        'Prev_Btn
        '
        resources.ApplyResources(Me.Prev_Btn, "Prev_Btn")
        Me.Prev_Btn.Name = "Prev_Btn"
        Me.Prev_Btn.UseVisualStyleBackColor = True
        '
        'Cancel_Btn
        '
        resources.ApplyResources(Me.Cancel_Btn, "Cancel_Btn")
        Me.Cancel_Btn.Name = "Cancel_Btn"
        Me.Cancel_Btn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'NumberOfFrames_txt
        '
        resources.ApplyResources(Me.NumberOfFrames_txt, "NumberOfFrames_txt")
        Me.NumberOfFrames_txt.Name = "NumberOfFrames_txt"
        '
        'InitialSetup
        '
        Me.InitialSetup.Controls.Add(Me.btnDeleteTable)
        Me.InitialSetup.Controls.Add(Label8)
        Me.InitialSetup.Controls.Add(Me.Label9)
        Me.InitialSetup.Controls.Add(Me.lblNumCalibrated1)
        Me.InitialSetup.Controls.Add(Me.ComboBoxEncoder)
        Me.InitialSetup.Controls.Add(Me.TextBox1)
        resources.ApplyResources(Me.InitialSetup, "InitialSetup")
        Me.InitialSetup.Name = "InitialSetup"
        Me.InitialSetup.TabStop = False
        '
        'btnDeleteTable
        '
        resources.ApplyResources(Me.btnDeleteTable, "btnDeleteTable")
        Me.btnDeleteTable.Name = "btnDeleteTable"
        Me.btnDeleteTable.UseVisualStyleBackColor = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'lblNumCalibrated1
        '
        resources.ApplyResources(Me.lblNumCalibrated1, "lblNumCalibrated1")
        Me.lblNumCalibrated1.Name = "lblNumCalibrated1"
        '
        'ComboBoxEncoder
        '
        Me.ComboBoxEncoder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEncoder.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxEncoder, "ComboBoxEncoder")
        Me.ComboBoxEncoder.Name = "ComboBoxEncoder"
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        '
        'cbAutoRecord
        '
        resources.ApplyResources(Me.cbAutoRecord, "cbAutoRecord")
        Me.cbAutoRecord.Name = "cbAutoRecord"
        Me.cbAutoRecord.UseVisualStyleBackColor = True
        '
        'ManualID_CheckBox
        '
        resources.ApplyResources(Me.ManualID_CheckBox, "ManualID_CheckBox")
        Me.ManualID_CheckBox.Checked = True
        Me.ManualID_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ManualID_CheckBox.Name = "ManualID_CheckBox"
        Me.ManualID_CheckBox.UseVisualStyleBackColor = True
        '
        'CollectData
        '
        Me.CollectData.Controls.Add(Me.Label3)
        Me.CollectData.Controls.Add(Me.Label1)
        Me.CollectData.Controls.Add(Me.NumberOfFrames_txt)
        Me.CollectData.Controls.Add(Me.lblCurFocusZoom)
        Me.CollectData.Controls.Add(Me.Label2)
        Me.CollectData.Controls.Add(Me.lblCurFocus2ID)
        Me.CollectData.Controls.Add(Me.AvgResidual_txt)
        Me.CollectData.Controls.Add(Me.ManuallyID_TextBox)
        Me.CollectData.Controls.Add(Me.btnColor)
        Me.CollectData.Controls.Add(Me.DeleteFrame_Btn)
        Me.CollectData.Controls.Add(Me.AddFrame_Btn)
        Me.CollectData.Controls.Add(Me.AddFrames_TextBox)
        resources.ApplyResources(Me.CollectData, "CollectData")
        Me.CollectData.Name = "CollectData"
        Me.CollectData.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblCurFocusZoom
        '
        resources.ApplyResources(Me.lblCurFocusZoom, "lblCurFocusZoom")
        Me.lblCurFocusZoom.Name = "lblCurFocusZoom"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblCurFocus2ID
        '
        resources.ApplyResources(Me.lblCurFocus2ID, "lblCurFocus2ID")
        Me.lblCurFocus2ID.Name = "lblCurFocus2ID"
        '
        'AvgResidual_txt
        '
        resources.ApplyResources(Me.AvgResidual_txt, "AvgResidual_txt")
        Me.AvgResidual_txt.Name = "AvgResidual_txt"
        '
        'ManuallyID_TextBox
        '
        Me.ManuallyID_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.ManuallyID_TextBox, "ManuallyID_TextBox")
        Me.ManuallyID_TextBox.Name = "ManuallyID_TextBox"
        '
        'btnColor
        '
        resources.ApplyResources(Me.btnColor, "btnColor")
        Me.btnColor.Name = "btnColor"
        Me.btnColor.UseVisualStyleBackColor = True
        '
        'DeleteFrame_Btn
        '
        resources.ApplyResources(Me.DeleteFrame_Btn, "DeleteFrame_Btn")
        Me.DeleteFrame_Btn.Name = "DeleteFrame_Btn"
        Me.DeleteFrame_Btn.UseVisualStyleBackColor = True
        '
        'AddFrame_Btn
        '
        resources.ApplyResources(Me.AddFrame_Btn, "AddFrame_Btn")
        Me.AddFrame_Btn.Name = "AddFrame_Btn"
        Me.AddFrame_Btn.UseVisualStyleBackColor = True
        '
        'AddFrames_TextBox
        '
        Me.AddFrames_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.AddFrames_TextBox, "AddFrames_TextBox")
        Me.AddFrames_TextBox.Name = "AddFrames_TextBox"
        Me.AddFrames_TextBox.ReadOnly = True
        '
        'IdealLens_CheckBox
        '
        resources.ApplyResources(Me.IdealLens_CheckBox, "IdealLens_CheckBox")
        Me.IdealLens_CheckBox.Checked = True
        Me.IdealLens_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.IdealLens_CheckBox.Name = "IdealLens_CheckBox"
        Me.IdealLens_CheckBox.UseVisualStyleBackColor = True
        '
        'Finish
        '
        Me.Finish.Controls.Add(Me.GroupBox2)
        Me.Finish.Controls.Add(Me.CamTrakPOV_CheckBox)
        Me.Finish.Controls.Add(Me.Finish_TextBox)
        resources.ApplyResources(Me.Finish, "Finish")
        Me.Finish.Name = "Finish"
        Me.Finish.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbCorrectVideo)
        Me.GroupBox2.Controls.Add(Me.rbDistortGraphics)
        Me.GroupBox2.Controls.Add(Me.rbNoDistortion)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rbCorrectVideo
        '
        resources.ApplyResources(Me.rbCorrectVideo, "rbCorrectVideo")
        Me.rbCorrectVideo.Name = "rbCorrectVideo"
        Me.rbCorrectVideo.TabStop = True
        Me.rbCorrectVideo.UseVisualStyleBackColor = True
        '
        'rbDistortGraphics
        '
        resources.ApplyResources(Me.rbDistortGraphics, "rbDistortGraphics")
        Me.rbDistortGraphics.Name = "rbDistortGraphics"
        Me.rbDistortGraphics.TabStop = True
        Me.rbDistortGraphics.UseVisualStyleBackColor = True
        '
        'rbNoDistortion
        '
        resources.ApplyResources(Me.rbNoDistortion, "rbNoDistortion")
        Me.rbNoDistortion.Name = "rbNoDistortion"
        Me.rbNoDistortion.TabStop = True
        Me.rbNoDistortion.UseVisualStyleBackColor = True
        '
        'CamTrakPOV_CheckBox
        '
        resources.ApplyResources(Me.CamTrakPOV_CheckBox, "CamTrakPOV_CheckBox")
        Me.CamTrakPOV_CheckBox.Name = "CamTrakPOV_CheckBox"
        Me.CamTrakPOV_CheckBox.UseVisualStyleBackColor = True
        '
        'Finish_TextBox
        '
        Me.Finish_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Finish_TextBox, "Finish_TextBox")
        Me.Finish_TextBox.Name = "Finish_TextBox"
        Me.Finish_TextBox.ReadOnly = True
        '
        'InitialSetup_ReferenceVideo
        '
        Me.InitialSetup_ReferenceVideo.Controls.Add(Me.Remove_RefVidCal_Button)
        Me.InitialSetup_ReferenceVideo.Controls.Add(Me.TextBox4)
        resources.ApplyResources(Me.InitialSetup_ReferenceVideo, "InitialSetup_ReferenceVideo")
        Me.InitialSetup_ReferenceVideo.Name = "InitialSetup_ReferenceVideo"
        Me.InitialSetup_ReferenceVideo.TabStop = False
        '
        'Remove_RefVidCal_Button
        '
        resources.ApplyResources(Me.Remove_RefVidCal_Button, "Remove_RefVidCal_Button")
        Me.Remove_RefVidCal_Button.Name = "Remove_RefVidCal_Button"
        Me.Remove_RefVidCal_Button.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TextBox4, "TextBox4")
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        '
        'SelectFocusZoom
        '
        Me.SelectFocusZoom.Controls.Add(Me.lblNumCalibrated2)
        Me.SelectFocusZoom.Controls.Add(Me.CalGrid)
        Me.SelectFocusZoom.Controls.Add(Me.lblFocusValue)
        Me.SelectFocusZoom.Controls.Add(Me.lblZoomValue)
        Me.SelectFocusZoom.Controls.Add(lblZoom)
        Me.SelectFocusZoom.Controls.Add(Me.lblCalibratedPositions)
        Me.SelectFocusZoom.Controls.Add(lblFocus)
        resources.ApplyResources(Me.SelectFocusZoom, "SelectFocusZoom")
        Me.SelectFocusZoom.Name = "SelectFocusZoom"
        Me.SelectFocusZoom.TabStop = False
        '
        'lblNumCalibrated2
        '
        resources.ApplyResources(Me.lblNumCalibrated2, "lblNumCalibrated2")
        Me.lblNumCalibrated2.Name = "lblNumCalibrated2"
        '
        'CalGrid
        '
        Me.CalGrid.IsInCalWizard = True
        resources.ApplyResources(Me.CalGrid, "CalGrid")
        Me.CalGrid.Name = "CalGrid"
        Me.CalGrid.ShowDeleteColumn = True
        Me.CalGrid.ShowInfoColumn = True
        '
        'lblFocusValue
        '
        Me.lblFocusValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblFocusValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFocusValue.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.lblFocusValue, "lblFocusValue")
        Me.lblFocusValue.Name = "lblFocusValue"
        '
        'lblZoomValue
        '
        Me.lblZoomValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblZoomValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZoomValue.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.lblZoomValue, "lblZoomValue")
        Me.lblZoomValue.Name = "lblZoomValue"
        '
        'lblCalibratedPositions
        '
        resources.ApplyResources(Me.lblCalibratedPositions, "lblCalibratedPositions")
        Me.lblCalibratedPositions.Name = "lblCalibratedPositions"
        '
        'pnlOptions
        '
        Me.pnlOptions.Controls.Add(Me.cbAutoRecord)
        Me.pnlOptions.Controls.Add(Me.IdealLens_CheckBox)
        Me.pnlOptions.Controls.Add(Me.ManualID_CheckBox)
        resources.ApplyResources(Me.pnlOptions, "pnlOptions")
        Me.pnlOptions.Name = "pnlOptions"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlOptions, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.InitialSetup, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.SelectFocusZoom, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.InitialSetup_ReferenceVideo, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CollectData, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Finish, 3, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Next_Btn, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Prev_Btn, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Cancel_Btn, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'CamTrackCal_Wizard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "CamTrackCal_Wizard"
        Me.ShowInTaskbar = False
        Me.InitialSetup.ResumeLayout(False)
        Me.InitialSetup.PerformLayout()
        Me.CollectData.ResumeLayout(False)
        Me.CollectData.PerformLayout()
        Me.Finish.ResumeLayout(False)
        Me.Finish.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.InitialSetup_ReferenceVideo.ResumeLayout(False)
        Me.InitialSetup_ReferenceVideo.PerformLayout()
        Me.SelectFocusZoom.ResumeLayout(False)
        Me.SelectFocusZoom.PerformLayout()
        Me.pnlOptions.ResumeLayout(False)
        Me.pnlOptions.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumberOfFrames_txt As System.Windows.Forms.Label
    Friend WithEvents InitialSetup As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CollectData As System.Windows.Forms.GroupBox
    Friend WithEvents AddFrames_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddFrame_Btn As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AvgResidual_txt As System.Windows.Forms.Label
    Friend WithEvents Finish As System.Windows.Forms.GroupBox
    Friend WithEvents Finish_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents InitialSetup_ReferenceVideo As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents DeleteFrame_Btn As System.Windows.Forms.Button
    Friend WithEvents ManualID_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ManuallyID_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Remove_RefVidCal_Button As System.Windows.Forms.Button
    Private WithEvents btnColor As System.Windows.Forms.Button
    Private WithEvents IdealLens_CheckBox As System.Windows.Forms.CheckBox
    Private WithEvents SelectFocusZoom As System.Windows.Forms.GroupBox
    Private WithEvents lblFocusValue As System.Windows.Forms.Label
    Private WithEvents lblZoomValue As System.Windows.Forms.Label
    Private WithEvents ComboBoxEncoder As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents lblNumCalibrated1 As System.Windows.Forms.Label
    Private WithEvents CamTrakPOV_CheckBox As System.Windows.Forms.CheckBox
    Private WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents rbCorrectVideo As System.Windows.Forms.RadioButton
    Private WithEvents rbDistortGraphics As System.Windows.Forms.RadioButton
    Private WithEvents rbNoDistortion As System.Windows.Forms.RadioButton
    Private WithEvents lblCurFocusZoom As System.Windows.Forms.Label
    Private WithEvents lblCurFocus2ID As System.Windows.Forms.Label
    Private WithEvents Prev_Btn As System.Windows.Forms.Button
    Private WithEvents Next_Btn As System.Windows.Forms.Button
    Private WithEvents Cancel_Btn As System.Windows.Forms.Button
    Private WithEvents btnDeleteTable As System.Windows.Forms.Button
    Private WithEvents CalGrid As CamTrackCalGrid
    Private WithEvents cbAutoRecord As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents lblCalibratedPositions As System.Windows.Forms.Label
    Private WithEvents lblNumCalibrated2 As System.Windows.Forms.Label
    Private WithEvents pnlOptions As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
End Class
