Imports System.Drawing
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewSubject
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Gender_Label As System.Windows.Forms.Label
    Public WithEvents Height_Label As System.Windows.Forms.Label
    Public WithEvents Weight_Label As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents UpdateGlobalScale_Option As System.Windows.Forms.RadioButton
    Public WithEvents ResetSkeleton_CheckBox As System.Windows.Forms.CheckBox
    Public WithEvents UpdateSegmentLengths_Option As System.Windows.Forms.RadioButton
    Public WithEvents UpdateZeroPose_Option As System.Windows.Forms.RadioButton
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Template_CheckBox As System.Windows.Forms.CheckBox
    Public WithEvents Cancel_Button As System.Windows.Forms.Button
    Public WithEvents UpdateTemplate_Button As System.Windows.Forms.Button
    Public WithEvents UsePoseID_CheckBox As System.Windows.Forms.CheckBox
    Public WithEvents ModifyTemplate_Button As System.Windows.Forms.Button
    Public WithEvents StoreActorPose_Button As System.Windows.Forms.Button
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents StoreModelPose_Button As System.Windows.Forms.Button
    Public WithEvents DeletePose_Button As System.Windows.Forms.Button
    Public WithEvents ShowModelPose_CheckBox As System.Windows.Forms.CheckBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents ScaleFactor_TextBox As MyTextEdit
    Public WithEvents ScaleFactor_DynamicOption As System.Windows.Forms.RadioButton
    Public WithEvents ScaleFactor_FixedOption As System.Windows.Forms.RadioButton
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Close_Button As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewSubject))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.Height_Text = New MyTextEdit()
        Me.Weight_Text = New MyTextEdit()
        Me.Name_Text = New MyTextEdit()
        Me.HeightUnits_Label = New System.Windows.Forms.Label()
        Me.WeightUnits_Label = New System.Windows.Forms.Label()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Gender_Label = New System.Windows.Forms.Label()
        Me.Height_Label = New System.Windows.Forms.Label()
        Me.Weight_Label = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AutoFitModel_Button = New System.Windows.Forms.Button()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.UpdateGlobalScale_Option = New System.Windows.Forms.RadioButton()
        Me.ResetSkeleton_CheckBox = New System.Windows.Forms.CheckBox()
        Me.UpdateSegmentLengths_Option = New System.Windows.Forms.RadioButton()
        Me.UpdateZeroPose_Option = New System.Windows.Forms.RadioButton()
        Me.Template_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.UpdateTemplate_Button = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.UsePoseID_CheckBox = New System.Windows.Forms.CheckBox()
        Me.ModifyTemplate_Button = New System.Windows.Forms.Button()
        Me.StoreActorPose_Button = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.StoreModelPose_Button = New System.Windows.Forms.Button()
        Me.DeletePose_Button = New System.Windows.Forms.Button()
        Me.ShowModelPose_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.ScaleFactor_TextBox = New MyTextEdit()
        Me.ScaleFactor_DynamicOption = New System.Windows.Forms.RadioButton()
        Me.ScaleFactor_FixedOption = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.UnitsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MetricToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PoseID_Button = New System.Windows.Forms.Button()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.Color.Transparent
        Me.Frame5.Controls.Add(Me.Height_Text)
        Me.Frame5.Controls.Add(Me.Weight_Text)
        Me.Frame5.Controls.Add(Me.Name_Text)
        Me.Frame5.Controls.Add(Me.HeightUnits_Label)
        Me.Frame5.Controls.Add(Me.WeightUnits_Label)
        Me.Frame5.Controls.Add(Me.Option3)
        Me.Frame5.Controls.Add(Me.Option2)
        Me.Frame5.Controls.Add(Me.Gender_Label)
        Me.Frame5.Controls.Add(Me.Height_Label)
        Me.Frame5.Controls.Add(Me.Weight_Label)
        Me.Frame5.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.Frame5, "Frame5")
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Name = "Frame5"
        Me.Frame5.TabStop = False
        '
        'Height_Text
        '
        Me.Height_Text.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Height_Text.AllowEmpty = False
        Me.Height_Text.BackColor = System.Drawing.SystemColors.Window
        Me.Height_Text.BackColorOle = -2147483643
        Me.Height_Text.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Height_Text, "Height_Text")
        Me.Height_Text.FontSize = 8.0!
        Me.Height_Text.MinDigits = 1
        Me.Height_Text.Name = "Height_Text"
        Me.Height_Text.Type = MyTextEdit.DataType.Type_String
        '
        'Weight_Text
        '
        Me.Weight_Text.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Weight_Text.AllowEmpty = False
        Me.Weight_Text.BackColor = System.Drawing.SystemColors.Window
        Me.Weight_Text.BackColorOle = -2147483643
        Me.Weight_Text.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Weight_Text, "Weight_Text")
        Me.Weight_Text.FontSize = 8.0!
        Me.Weight_Text.MinDigits = 1
        Me.Weight_Text.Name = "Weight_Text"
        Me.Weight_Text.Type = MyTextEdit.DataType.Type_String
        '
        'Name_Text
        '
        Me.Name_Text.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Name_Text.AllowEmpty = False
        Me.Name_Text.BackColor = System.Drawing.SystemColors.Window
        Me.Name_Text.BackColorOle = -2147483643
        Me.Name_Text.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Name_Text, "Name_Text")
        Me.Name_Text.FontSize = 8.0!
        Me.Name_Text.MinDigits = 1
        Me.Name_Text.Name = "Name_Text"
        Me.Name_Text.Type = MyTextEdit.DataType.Type_String
        '
        'HeightUnits_Label
        '
        resources.ApplyResources(Me.HeightUnits_Label, "HeightUnits_Label")
        Me.HeightUnits_Label.BackColor = System.Drawing.Color.Transparent
        Me.HeightUnits_Label.Name = "HeightUnits_Label"
        '
        'WeightUnits_Label
        '
        resources.ApplyResources(Me.WeightUnits_Label, "WeightUnits_Label")
        Me.WeightUnits_Label.BackColor = System.Drawing.Color.Transparent
        Me.WeightUnits_Label.Name = "WeightUnits_Label"
        '
        'Option3
        '
        Me.Option3.BackColor = System.Drawing.Color.Transparent
        Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Option3, "Option3")
        Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.Name = "Option3"
        Me.Option3.TabStop = True
        Me.Option3.UseVisualStyleBackColor = False
        '
        'Option2
        '
        Me.Option2.BackColor = System.Drawing.Color.Transparent
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Option2, "Option2")
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Name = "Option2"
        Me.Option2.TabStop = True
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Gender_Label
        '
        resources.ApplyResources(Me.Gender_Label, "Gender_Label")
        Me.Gender_Label.BackColor = System.Drawing.Color.Transparent
        Me.Gender_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.Gender_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Gender_Label.Name = "Gender_Label"
        '
        'Height_Label
        '
        resources.ApplyResources(Me.Height_Label, "Height_Label")
        Me.Height_Label.BackColor = System.Drawing.Color.Transparent
        Me.Height_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.Height_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Height_Label.Name = "Height_Label"
        '
        'Weight_Label
        '
        resources.ApplyResources(Me.Weight_Label, "Weight_Label")
        Me.Weight_Label.BackColor = System.Drawing.Color.Transparent
        Me.Weight_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.Weight_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Weight_Label.Name = "Weight_Label"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'AutoFitModel_Button
        '
        Me.AutoFitModel_Button.BackColor = System.Drawing.Color.Transparent
        Me.AutoFitModel_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.AutoFitModel_Button, "AutoFitModel_Button")
        Me.AutoFitModel_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AutoFitModel_Button.Name = "AutoFitModel_Button"
        Me.AutoFitModel_Button.UseVisualStyleBackColor = False
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Combo1, "Combo1")
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Items.AddRange(New Object() {resources.GetString("Combo1.Items"), resources.GetString("Combo1.Items1"), resources.GetString("Combo1.Items2"), resources.GetString("Combo1.Items3")})
        Me.Combo1.Name = "Combo1"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.Transparent
        Me.Frame4.Controls.Add(Me.UpdateGlobalScale_Option)
        Me.Frame4.Controls.Add(Me.ResetSkeleton_CheckBox)
        Me.Frame4.Controls.Add(Me.UpdateSegmentLengths_Option)
        Me.Frame4.Controls.Add(Me.UpdateZeroPose_Option)
        Me.Frame4.Controls.Add(Me.Template_CheckBox)
        resources.ApplyResources(Me.Frame4, "Frame4")
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Name = "Frame4"
        Me.Frame4.TabStop = False
        '
        'UpdateGlobalScale_Option
        '
        Me.UpdateGlobalScale_Option.BackColor = System.Drawing.Color.Transparent
        Me.UpdateGlobalScale_Option.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.UpdateGlobalScale_Option, "UpdateGlobalScale_Option")
        Me.UpdateGlobalScale_Option.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpdateGlobalScale_Option.Name = "UpdateGlobalScale_Option"
        Me.UpdateGlobalScale_Option.TabStop = True
        Me.UpdateGlobalScale_Option.UseVisualStyleBackColor = False
        '
        'ResetSkeleton_CheckBox
        '
        Me.ResetSkeleton_CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.ResetSkeleton_CheckBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ResetSkeleton_CheckBox, "ResetSkeleton_CheckBox")
        Me.ResetSkeleton_CheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResetSkeleton_CheckBox.Name = "ResetSkeleton_CheckBox"
        Me.ResetSkeleton_CheckBox.UseVisualStyleBackColor = False
        '
        'UpdateSegmentLengths_Option
        '
        Me.UpdateSegmentLengths_Option.BackColor = System.Drawing.Color.Transparent
        Me.UpdateSegmentLengths_Option.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.UpdateSegmentLengths_Option, "UpdateSegmentLengths_Option")
        Me.UpdateSegmentLengths_Option.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpdateSegmentLengths_Option.Name = "UpdateSegmentLengths_Option"
        Me.UpdateSegmentLengths_Option.TabStop = True
        Me.UpdateSegmentLengths_Option.UseVisualStyleBackColor = False
        '
        'UpdateZeroPose_Option
        '
        Me.UpdateZeroPose_Option.BackColor = System.Drawing.Color.Transparent
        Me.UpdateZeroPose_Option.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.UpdateZeroPose_Option, "UpdateZeroPose_Option")
        Me.UpdateZeroPose_Option.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpdateZeroPose_Option.Name = "UpdateZeroPose_Option"
        Me.UpdateZeroPose_Option.TabStop = True
        Me.UpdateZeroPose_Option.UseVisualStyleBackColor = False
        '
        'Template_CheckBox
        '
        Me.Template_CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.Template_CheckBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Template_CheckBox, "Template_CheckBox")
        Me.Template_CheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Template_CheckBox.Name = "Template_CheckBox"
        Me.Template_CheckBox.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'UpdateTemplate_Button
        '
        Me.UpdateTemplate_Button.BackColor = System.Drawing.SystemColors.Control
        Me.UpdateTemplate_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.UpdateTemplate_Button, "UpdateTemplate_Button")
        Me.UpdateTemplate_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpdateTemplate_Button.Name = "UpdateTemplate_Button"
        Me.UpdateTemplate_Button.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.UsePoseID_CheckBox)
        Me.Frame3.Controls.Add(Me.ModifyTemplate_Button)
        Me.Frame3.Controls.Add(Me.StoreActorPose_Button)
        resources.ApplyResources(Me.Frame3, "Frame3")
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Name = "Frame3"
        Me.Frame3.TabStop = False
        '
        'UsePoseID_CheckBox
        '
        Me.UsePoseID_CheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.UsePoseID_CheckBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.UsePoseID_CheckBox, "UsePoseID_CheckBox")
        Me.UsePoseID_CheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UsePoseID_CheckBox.Name = "UsePoseID_CheckBox"
        Me.UsePoseID_CheckBox.UseVisualStyleBackColor = False
        '
        'ModifyTemplate_Button
        '
        Me.ModifyTemplate_Button.BackColor = System.Drawing.SystemColors.Control
        Me.ModifyTemplate_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ModifyTemplate_Button, "ModifyTemplate_Button")
        Me.ModifyTemplate_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModifyTemplate_Button.Name = "ModifyTemplate_Button"
        Me.ModifyTemplate_Button.UseVisualStyleBackColor = False
        '
        'StoreActorPose_Button
        '
        Me.StoreActorPose_Button.BackColor = System.Drawing.SystemColors.Control
        Me.StoreActorPose_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.StoreActorPose_Button, "StoreActorPose_Button")
        Me.StoreActorPose_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StoreActorPose_Button.Name = "StoreActorPose_Button"
        Me.StoreActorPose_Button.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.StoreModelPose_Button)
        Me.Frame2.Controls.Add(Me.DeletePose_Button)
        Me.Frame2.Controls.Add(Me.ShowModelPose_CheckBox)
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Name = "Frame2"
        Me.Frame2.TabStop = False
        '
        'StoreModelPose_Button
        '
        Me.StoreModelPose_Button.BackColor = System.Drawing.SystemColors.Control
        Me.StoreModelPose_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.StoreModelPose_Button, "StoreModelPose_Button")
        Me.StoreModelPose_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StoreModelPose_Button.Name = "StoreModelPose_Button"
        Me.StoreModelPose_Button.UseVisualStyleBackColor = False
        '
        'DeletePose_Button
        '
        Me.DeletePose_Button.BackColor = System.Drawing.SystemColors.Control
        Me.DeletePose_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.DeletePose_Button, "DeletePose_Button")
        Me.DeletePose_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeletePose_Button.Name = "DeletePose_Button"
        Me.DeletePose_Button.UseVisualStyleBackColor = False
        '
        'ShowModelPose_CheckBox
        '
        Me.ShowModelPose_CheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.ShowModelPose_CheckBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ShowModelPose_CheckBox, "ShowModelPose_CheckBox")
        Me.ShowModelPose_CheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowModelPose_CheckBox.Name = "ShowModelPose_CheckBox"
        Me.ShowModelPose_CheckBox.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.ScaleFactor_TextBox)
        Me.Frame1.Controls.Add(Me.ScaleFactor_DynamicOption)
        Me.Frame1.Controls.Add(Me.ScaleFactor_FixedOption)
        Me.Frame1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'ScaleFactor_TextBox
        '
        Me.ScaleFactor_TextBox.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ScaleFactor_TextBox.AllowEmpty = False
        Me.ScaleFactor_TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ScaleFactor_TextBox.BackColorOle = -2147483643
        resources.ApplyResources(Me.ScaleFactor_TextBox, "ScaleFactor_TextBox")
        Me.ScaleFactor_TextBox.FontSize = 8.0!
        Me.ScaleFactor_TextBox.MinDigits = 1
        Me.ScaleFactor_TextBox.Name = "ScaleFactor_TextBox"
        Me.ScaleFactor_TextBox.Type = MyTextEdit.DataType.Type_String
        '
        'ScaleFactor_DynamicOption
        '
        Me.ScaleFactor_DynamicOption.BackColor = System.Drawing.SystemColors.Control
        Me.ScaleFactor_DynamicOption.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ScaleFactor_DynamicOption, "ScaleFactor_DynamicOption")
        Me.ScaleFactor_DynamicOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ScaleFactor_DynamicOption.Name = "ScaleFactor_DynamicOption"
        Me.ScaleFactor_DynamicOption.TabStop = True
        Me.ScaleFactor_DynamicOption.UseVisualStyleBackColor = False
        '
        'ScaleFactor_FixedOption
        '
        Me.ScaleFactor_FixedOption.BackColor = System.Drawing.SystemColors.Control
        Me.ScaleFactor_FixedOption.Checked = True
        Me.ScaleFactor_FixedOption.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ScaleFactor_FixedOption, "ScaleFactor_FixedOption")
        Me.ScaleFactor_FixedOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ScaleFactor_FixedOption.Name = "ScaleFactor_FixedOption"
        Me.ScaleFactor_FixedOption.TabStop = True
        Me.ScaleFactor_FixedOption.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'Close_Button
        '
        Me.Close_Button.BackColor = System.Drawing.SystemColors.Control
        Me.Close_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Close_Button, "Close_Button")
        Me.Close_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnitsToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'UnitsToolStripMenuItem
        '
        Me.UnitsToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.UnitsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MetricToolStripMenuItem, Me.NonToolStripMenuItem})
        Me.UnitsToolStripMenuItem.Name = "UnitsToolStripMenuItem"
        resources.ApplyResources(Me.UnitsToolStripMenuItem, "UnitsToolStripMenuItem")
        '
        'MetricToolStripMenuItem
        '
        Me.MetricToolStripMenuItem.Name = "MetricToolStripMenuItem"
        resources.ApplyResources(Me.MetricToolStripMenuItem, "MetricToolStripMenuItem")
        '
        'NonToolStripMenuItem
        '
        Me.NonToolStripMenuItem.Name = "NonToolStripMenuItem"
        resources.ApplyResources(Me.NonToolStripMenuItem, "NonToolStripMenuItem")
        '
        'PoseID_Button
        '
        Me.PoseID_Button.BackColor = System.Drawing.Color.Transparent
        Me.PoseID_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.PoseID_Button, "PoseID_Button")
        Me.PoseID_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PoseID_Button.Name = "PoseID_Button"
        Me.PoseID_Button.UseVisualStyleBackColor = False
        '
        'NewSubject
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.PoseID_Button)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.AutoFitModel_Button)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.UpdateTemplate_Button)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Close_Button)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.HelpFile = "NewSubject"
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewSubject"
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents UnitsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MetricToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeightUnits_Label As System.Windows.Forms.Label
    Friend WithEvents HeightUnits_Label As System.Windows.Forms.Label
    Friend WithEvents Name_Text As MyTextEdit
    Friend WithEvents Height_Text As MyTextEdit
    Friend WithEvents Weight_Text As MyTextEdit
    Private WithEvents AutoFitModel_Button As Button
    Private WithEvents PoseID_Button As Button
End Class
