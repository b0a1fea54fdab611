<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PostProcessDashBoard
    Inherits MyUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Friend WithEvents TimeCodeborderBottom As System.Windows.Forms.Label
    Friend WithEvents TimeCodeborderRight As System.Windows.Forms.Label
    Friend WithEvents TimeCodeborderTop As System.Windows.Forms.Label
    Friend WithEvents TimeCodeborderLeft As System.Windows.Forms.Label
    Friend WithEvents TimeCodeDisplay As System.Windows.Forms.Label
    Friend WithEvents PanelPostEditMain As System.Windows.Forms.Panel
    Public WithEvents MyTextEdit_RangeHigh As MyTextEdit
    Public WithEvents MyTextEdit_RangeLow As MyTextEdit
    Friend WithEvents Label_VisibleHigh As System.Windows.Forms.Label
    Friend WithEvents Label_SelectedHigh As System.Windows.Forms.Label
    Friend WithEvents Label_SelectedLow As System.Windows.Forms.Label
    Friend WithEvents Label_VisibleLow As System.Windows.Forms.Label

    Friend WithEvents mnuLockVisibleFrames As ToolStripMenuItem
    Friend WithEvents mnuUnlockVisibleFrames As ToolStripMenuItem
    Friend WithEvents mnuPopupMenus As ToolStripMenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PostProcessDashBoard))
        Me.Label_VisibleHigh = New System.Windows.Forms.Label()
        Me.Label_SelectedHigh = New System.Windows.Forms.Label()
        Me.Label_SelectedLow = New System.Windows.Forms.Label()
        Me.Label_VisibleLow = New System.Windows.Forms.Label()
        Me.PlayForwardImages = New System.Windows.Forms.ImageList(Me.components)
        Me.PlayBackwardImages = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelPostEditMain = New System.Windows.Forms.Panel()
        Me.FrameNumber_TB = New coRTex.MyTextEdit()
        Me.lbl_ForwardOne = New System.Windows.Forms.Label()
        Me.lbl_BackOne = New System.Windows.Forms.Label()
        Me.lbl_LastFrame = New System.Windows.Forms.Label()
        Me.lbl_FirstFrame = New System.Windows.Forms.Label()
        Me.lbl_PlayForward = New System.Windows.Forms.Label()
        Me.lbl_PlayBackward = New System.Windows.Forms.Label()
        Me.numericUpDown_Speed = New coRTex.MyUpDown()
        Me.TimeCodeDisplay = New System.Windows.Forms.Label()
        Me.mnuPopupMenus = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLockVisibleFrames = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUnlockVisibleFrames = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimeZoomPanel = New System.Windows.Forms.Panel()
        Me.mnuLockFrames = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuItemLockFrames = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuItemUnlockFrames = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FramePicker = New System.Windows.Forms.Panel()
        Me.Calculate_Panel = New System.Windows.Forms.Panel()
        Me.CalcKinetics_CheckBox = New System.Windows.Forms.CheckBox()
        Me.CalculateButtonX = New DevComponents.DotNetBar.ButtonX()
        Me.AllMarkerSets = New DevComponents.DotNetBar.ButtonItem()
        Me.SelectedMarkerSet = New DevComponents.DotNetBar.ButtonItem()
        Me.CalcSkeleton_CheckBox = New System.Windows.Forms.CheckBox()
        Me.CalcVMs_CheckBox = New System.Windows.Forms.CheckBox()
        Me.MyTextEdit_VisibleHigh = New coRTex.MyTextEdit()
        Me.MyTextEdit_VisibleLow = New coRTex.MyTextEdit()
        Me.MyTextEdit_RangeHigh = New coRTex.MyTextEdit()
        Me.MyTextEdit_RangeLow = New coRTex.MyTextEdit()
        Me.m_EventsContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddInstance = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveFrame = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAllFramesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelPostEditMain.SuspendLayout()
        Me.TimeZoomPanel.SuspendLayout()
        Me.mnuLockFrames.SuspendLayout()
        Me.Calculate_Panel.SuspendLayout()
        Me.m_EventsContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_VisibleHigh
        '
        resources.ApplyResources(Me.Label_VisibleHigh, "Label_VisibleHigh")
        Me.Label_VisibleHigh.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label_VisibleHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_VisibleHigh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label_VisibleHigh.ForeColor = System.Drawing.Color.White
        Me.Label_VisibleHigh.Name = "Label_VisibleHigh"
        '
        'Label_SelectedHigh
        '
        resources.ApplyResources(Me.Label_SelectedHigh, "Label_SelectedHigh")
        Me.Label_SelectedHigh.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label_SelectedHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_SelectedHigh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label_SelectedHigh.ForeColor = System.Drawing.Color.White
        Me.Label_SelectedHigh.Name = "Label_SelectedHigh"
        '
        'Label_SelectedLow
        '
        resources.ApplyResources(Me.Label_SelectedLow, "Label_SelectedLow")
        Me.Label_SelectedLow.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label_SelectedLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_SelectedLow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label_SelectedLow.ForeColor = System.Drawing.Color.White
        Me.Label_SelectedLow.Name = "Label_SelectedLow"
        '
        'Label_VisibleLow
        '
        resources.ApplyResources(Me.Label_VisibleLow, "Label_VisibleLow")
        Me.Label_VisibleLow.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label_VisibleLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_VisibleLow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label_VisibleLow.ForeColor = System.Drawing.Color.White
        Me.Label_VisibleLow.Name = "Label_VisibleLow"
        '
        'PlayForwardImages
        '
        Me.PlayForwardImages.ImageStream = CType(resources.GetObject("PlayForwardImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.PlayForwardImages.TransparentColor = System.Drawing.Color.Transparent
        Me.PlayForwardImages.Images.SetKeyName(0, "Actions-PlayForward-24x24.png")
        Me.PlayForwardImages.Images.SetKeyName(1, "Stop.png")
        '
        'PlayBackwardImages
        '
        Me.PlayBackwardImages.ImageStream = CType(resources.GetObject("PlayBackwardImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.PlayBackwardImages.TransparentColor = System.Drawing.Color.Transparent
        Me.PlayBackwardImages.Images.SetKeyName(0, "Actions-PlayBackwards-24x24.png")
        Me.PlayBackwardImages.Images.SetKeyName(1, "Stop.png")
        '
        'PanelPostEditMain
        '
        resources.ApplyResources(Me.PanelPostEditMain, "PanelPostEditMain")
        Me.PanelPostEditMain.BackColor = System.Drawing.SystemColors.Control
        Me.PanelPostEditMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPostEditMain.Controls.Add(Me.FrameNumber_TB)
        Me.PanelPostEditMain.Controls.Add(Me.lbl_ForwardOne)
        Me.PanelPostEditMain.Controls.Add(Me.lbl_BackOne)
        Me.PanelPostEditMain.Controls.Add(Me.lbl_LastFrame)
        Me.PanelPostEditMain.Controls.Add(Me.lbl_FirstFrame)
        Me.PanelPostEditMain.Controls.Add(Me.lbl_PlayForward)
        Me.PanelPostEditMain.Controls.Add(Me.lbl_PlayBackward)
        Me.PanelPostEditMain.Controls.Add(Me.numericUpDown_Speed)
        Me.PanelPostEditMain.Controls.Add(Me.TimeCodeDisplay)
        Me.PanelPostEditMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelPostEditMain.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PanelPostEditMain.Name = "PanelPostEditMain"
        Me.PanelPostEditMain.TabStop = True
        '
        'FrameNumber_TB
        '
        Me.FrameNumber_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.FrameNumber_TB.AllowEmpty = False
        Me.FrameNumber_TB.BackColor = System.Drawing.SystemColors.Window
        Me.FrameNumber_TB.BackColorOle = -2147483643
        Me.FrameNumber_TB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.FrameNumber_TB, "FrameNumber_TB")
        Me.FrameNumber_TB.FontSize = 8.0!
        Me.FrameNumber_TB.MinDigits = 1
        Me.FrameNumber_TB.Name = "FrameNumber_TB"
        Me.FrameNumber_TB.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'lbl_ForwardOne
        '
        resources.ApplyResources(Me.lbl_ForwardOne, "lbl_ForwardOne")
        Me.lbl_ForwardOne.Name = "lbl_ForwardOne"
        '
        'lbl_BackOne
        '
        resources.ApplyResources(Me.lbl_BackOne, "lbl_BackOne")
        Me.lbl_BackOne.Name = "lbl_BackOne"
        '
        'lbl_LastFrame
        '
        resources.ApplyResources(Me.lbl_LastFrame, "lbl_LastFrame")
        Me.lbl_LastFrame.Name = "lbl_LastFrame"
        '
        'lbl_FirstFrame
        '
        resources.ApplyResources(Me.lbl_FirstFrame, "lbl_FirstFrame")
        Me.lbl_FirstFrame.Name = "lbl_FirstFrame"
        '
        'lbl_PlayForward
        '
        resources.ApplyResources(Me.lbl_PlayForward, "lbl_PlayForward")
        Me.lbl_PlayForward.ImageList = Me.PlayForwardImages
        Me.lbl_PlayForward.Name = "lbl_PlayForward"
        '
        'lbl_PlayBackward
        '
        resources.ApplyResources(Me.lbl_PlayBackward, "lbl_PlayBackward")
        Me.lbl_PlayBackward.ImageList = Me.PlayBackwardImages
        Me.lbl_PlayBackward.Name = "lbl_PlayBackward"
        '
        'numericUpDown_Speed
        '
        Me.numericUpDown_Speed.BackColor = System.Drawing.Color.Transparent
        Me.numericUpDown_Speed.DecimalPlaces = 0
        Me.numericUpDown_Speed.EnableButtons = True
        Me.numericUpDown_Speed.EnableSlider = False
        Me.numericUpDown_Speed.EnableVirtualSlider = False
        resources.ApplyResources(Me.numericUpDown_Speed, "numericUpDown_Speed")
        Me.numericUpDown_Speed.Maximum = 100.0R
        Me.numericUpDown_Speed.MinDigits = 1
        Me.numericUpDown_Speed.Minimum = -100.0R
        Me.numericUpDown_Speed.Name = "numericUpDown_Speed"
        Me.numericUpDown_Speed.StepSize = 1.0R
        Me.numericUpDown_Speed.TextBoxWidth = 19
        Me.numericUpDown_Speed.Value = 0.0R
        '
        'TimeCodeDisplay
        '
        Me.TimeCodeDisplay.BackColor = System.Drawing.Color.Transparent
        Me.TimeCodeDisplay.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TimeCodeDisplay, "TimeCodeDisplay")
        Me.TimeCodeDisplay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TimeCodeDisplay.Name = "TimeCodeDisplay"
        '
        'mnuPopupMenus
        '
        Me.mnuPopupMenus.Name = "mnuPopupMenus"
        resources.ApplyResources(Me.mnuPopupMenus, "mnuPopupMenus")
        '
        'mnuLockVisibleFrames
        '
        Me.mnuLockVisibleFrames.Name = "mnuLockVisibleFrames"
        resources.ApplyResources(Me.mnuLockVisibleFrames, "mnuLockVisibleFrames")
        '
        'mnuUnlockVisibleFrames
        '
        Me.mnuUnlockVisibleFrames.Name = "mnuUnlockVisibleFrames"
        resources.ApplyResources(Me.mnuUnlockVisibleFrames, "mnuUnlockVisibleFrames")
        '
        'TimeZoomPanel
        '
        resources.ApplyResources(Me.TimeZoomPanel, "TimeZoomPanel")
        Me.TimeZoomPanel.BackColor = System.Drawing.Color.Transparent
        Me.TimeZoomPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TimeZoomPanel.ContextMenuStrip = Me.mnuLockFrames
        Me.TimeZoomPanel.Controls.Add(Me.Label1)
        Me.TimeZoomPanel.Controls.Add(Me.Label2)
        Me.TimeZoomPanel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TimeZoomPanel.ForeColor = System.Drawing.SystemColors.Window
        Me.TimeZoomPanel.Name = "TimeZoomPanel"
        '
        'mnuLockFrames
        '
        Me.mnuLockFrames.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuItemLockFrames, Me.mnuItemUnlockFrames})
        Me.mnuLockFrames.Name = "mnuLockFrames"
        resources.ApplyResources(Me.mnuLockFrames, "mnuLockFrames")
        '
        'mnuItemLockFrames
        '
        Me.mnuItemLockFrames.Name = "mnuItemLockFrames"
        resources.ApplyResources(Me.mnuItemLockFrames, "mnuItemLockFrames")
        '
        'mnuItemUnlockFrames
        '
        Me.mnuItemUnlockFrames.Name = "mnuItemUnlockFrames"
        resources.ApplyResources(Me.mnuItemUnlockFrames, "mnuItemUnlockFrames")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'FramePicker
        '
        resources.ApplyResources(Me.FramePicker, "FramePicker")
        Me.FramePicker.BackColor = System.Drawing.Color.Transparent
        Me.FramePicker.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FramePicker.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePicker.ForeColor = System.Drawing.SystemColors.Window
        Me.FramePicker.Name = "FramePicker"
        '
        'Calculate_Panel
        '
        resources.ApplyResources(Me.Calculate_Panel, "Calculate_Panel")
        Me.Calculate_Panel.Controls.Add(Me.CalcKinetics_CheckBox)
        Me.Calculate_Panel.Controls.Add(Me.CalculateButtonX)
        Me.Calculate_Panel.Controls.Add(Me.CalcSkeleton_CheckBox)
        Me.Calculate_Panel.Controls.Add(Me.CalcVMs_CheckBox)
        Me.Calculate_Panel.Name = "Calculate_Panel"
        Me.Calculate_Panel.TabStop = True
        '
        'CalcKinetics_CheckBox
        '
        resources.ApplyResources(Me.CalcKinetics_CheckBox, "CalcKinetics_CheckBox")
        Me.CalcKinetics_CheckBox.Name = "CalcKinetics_CheckBox"
        Me.CalcKinetics_CheckBox.UseVisualStyleBackColor = True
        '
        'CalculateButtonX
        '
        Me.CalculateButtonX.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.CalculateButtonX, "CalculateButtonX")
        Me.CalculateButtonX.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.CalculateButtonX.Name = "CalculateButtonX"
        Me.CalculateButtonX.SplitButton = True
        Me.CalculateButtonX.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CalculateButtonX.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.AllMarkerSets, Me.SelectedMarkerSet})
        '
        'AllMarkerSets
        '
        Me.AllMarkerSets.AutoCheckOnClick = True
        Me.AllMarkerSets.Checked = True
        Me.AllMarkerSets.Name = "AllMarkerSets"
        resources.ApplyResources(Me.AllMarkerSets, "AllMarkerSets")
        '
        'SelectedMarkerSet
        '
        Me.SelectedMarkerSet.AutoCheckOnClick = True
        Me.SelectedMarkerSet.Name = "SelectedMarkerSet"
        resources.ApplyResources(Me.SelectedMarkerSet, "SelectedMarkerSet")
        '
        'CalcSkeleton_CheckBox
        '
        resources.ApplyResources(Me.CalcSkeleton_CheckBox, "CalcSkeleton_CheckBox")
        Me.CalcSkeleton_CheckBox.Name = "CalcSkeleton_CheckBox"
        Me.CalcSkeleton_CheckBox.UseVisualStyleBackColor = True
        '
        'CalcVMs_CheckBox
        '
        resources.ApplyResources(Me.CalcVMs_CheckBox, "CalcVMs_CheckBox")
        Me.CalcVMs_CheckBox.Name = "CalcVMs_CheckBox"
        Me.CalcVMs_CheckBox.UseVisualStyleBackColor = True
        '
        'MyTextEdit_VisibleHigh
        '
        Me.MyTextEdit_VisibleHigh.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_VisibleHigh.AllowEmpty = False
        resources.ApplyResources(Me.MyTextEdit_VisibleHigh, "MyTextEdit_VisibleHigh")
        Me.MyTextEdit_VisibleHigh.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_VisibleHigh.BackColorOle = -2147483643
        Me.MyTextEdit_VisibleHigh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MyTextEdit_VisibleHigh.FontSize = 8.0!
        Me.MyTextEdit_VisibleHigh.MinDigits = 1
        Me.MyTextEdit_VisibleHigh.Name = "MyTextEdit_VisibleHigh"
        Me.MyTextEdit_VisibleHigh.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'MyTextEdit_VisibleLow
        '
        Me.MyTextEdit_VisibleLow.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_VisibleLow.AllowEmpty = False
        resources.ApplyResources(Me.MyTextEdit_VisibleLow, "MyTextEdit_VisibleLow")
        Me.MyTextEdit_VisibleLow.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_VisibleLow.BackColorOle = -2147483643
        Me.MyTextEdit_VisibleLow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MyTextEdit_VisibleLow.FontSize = 8.0!
        Me.MyTextEdit_VisibleLow.MinDigits = 1
        Me.MyTextEdit_VisibleLow.Name = "MyTextEdit_VisibleLow"
        Me.MyTextEdit_VisibleLow.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'MyTextEdit_RangeHigh
        '
        Me.MyTextEdit_RangeHigh.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_RangeHigh.AllowEmpty = False
        resources.ApplyResources(Me.MyTextEdit_RangeHigh, "MyTextEdit_RangeHigh")
        Me.MyTextEdit_RangeHigh.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_RangeHigh.BackColorOle = -2147483643
        Me.MyTextEdit_RangeHigh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MyTextEdit_RangeHigh.FontSize = 8.0!
        Me.MyTextEdit_RangeHigh.MinDigits = 1
        Me.MyTextEdit_RangeHigh.Name = "MyTextEdit_RangeHigh"
        Me.MyTextEdit_RangeHigh.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'MyTextEdit_RangeLow
        '
        Me.MyTextEdit_RangeLow.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_RangeLow.AllowEmpty = False
        resources.ApplyResources(Me.MyTextEdit_RangeLow, "MyTextEdit_RangeLow")
        Me.MyTextEdit_RangeLow.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_RangeLow.BackColorOle = -2147483643
        Me.MyTextEdit_RangeLow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MyTextEdit_RangeLow.FontSize = 8.0!
        Me.MyTextEdit_RangeLow.MinDigits = 1
        Me.MyTextEdit_RangeLow.Name = "MyTextEdit_RangeLow"
        Me.MyTextEdit_RangeLow.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'm_EventsContextMenu
        '
        Me.m_EventsContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddInstance, Me.mnuRemoveFrame, Me.RemoveAllFramesToolStripMenuItem})
        Me.m_EventsContextMenu.Name = "m_EventsContextMenu"
        resources.ApplyResources(Me.m_EventsContextMenu, "m_EventsContextMenu")
        '
        'mnuAddInstance
        '
        Me.mnuAddInstance.Name = "mnuAddInstance"
        resources.ApplyResources(Me.mnuAddInstance, "mnuAddInstance")
        '
        'mnuRemoveFrame
        '
        Me.mnuRemoveFrame.Name = "mnuRemoveFrame"
        resources.ApplyResources(Me.mnuRemoveFrame, "mnuRemoveFrame")
        '
        'RemoveAllFramesToolStripMenuItem
        '
        Me.RemoveAllFramesToolStripMenuItem.Name = "RemoveAllFramesToolStripMenuItem"
        resources.ApplyResources(Me.RemoveAllFramesToolStripMenuItem, "RemoveAllFramesToolStripMenuItem")
        '
        'PostProcessDashBoard
        '
        Me.Controls.Add(Me.Calculate_Panel)
        Me.Controls.Add(Me.TimeZoomPanel)
        Me.Controls.Add(Me.PanelPostEditMain)
        Me.Controls.Add(Me.MyTextEdit_VisibleHigh)
        Me.Controls.Add(Me.MyTextEdit_VisibleLow)
        Me.Controls.Add(Me.MyTextEdit_RangeHigh)
        Me.Controls.Add(Me.FramePicker)
        Me.Controls.Add(Me.MyTextEdit_RangeLow)
        Me.Controls.Add(Me.Label_VisibleHigh)
        Me.Controls.Add(Me.Label_SelectedHigh)
        Me.Controls.Add(Me.Label_SelectedLow)
        Me.Controls.Add(Me.Label_VisibleLow)
        Me.DoubleBuffered = True
        resources.ApplyResources(Me, "$this")
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "PostProcessDashBoard"
        Me.PanelPostEditMain.ResumeLayout(False)
        Me.TimeZoomPanel.ResumeLayout(False)
        Me.TimeZoomPanel.PerformLayout()
        Me.mnuLockFrames.ResumeLayout(False)
        Me.Calculate_Panel.ResumeLayout(False)
        Me.Calculate_Panel.PerformLayout()
        Me.m_EventsContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyTextEdit_VisibleLow As MyTextEdit
    Friend WithEvents MyTextEdit_VisibleHigh As MyTextEdit
    Friend WithEvents TimeZoomPanel As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PlayForwardImages As System.Windows.Forms.ImageList
    Friend WithEvents PlayBackwardImages As System.Windows.Forms.ImageList
    Friend WithEvents FramePicker As System.Windows.Forms.Panel
    Friend WithEvents numericUpDown_Speed As MyUpDown
    Friend WithEvents Calculate_Panel As System.Windows.Forms.Panel
    Friend WithEvents CalcKinetics_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CalcSkeleton_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CalcVMs_CheckBox As System.Windows.Forms.CheckBox
    Private WithEvents mnuLockFrames As System.Windows.Forms.ContextMenuStrip
    Private WithEvents mnuItemLockFrames As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuItemUnlockFrames As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_PlayForward As System.Windows.Forms.Label
    Friend WithEvents lbl_PlayBackward As System.Windows.Forms.Label
    Friend WithEvents lbl_ForwardOne As System.Windows.Forms.Label
    Friend WithEvents lbl_BackOne As System.Windows.Forms.Label
    Friend WithEvents lbl_LastFrame As System.Windows.Forms.Label
    Friend WithEvents lbl_FirstFrame As System.Windows.Forms.Label
    Friend WithEvents FrameNumber_TB As MyTextEdit
    Private WithEvents CalculateButtonX As DevComponents.DotNetBar.ButtonX
    Private WithEvents AllMarkerSets As DevComponents.DotNetBar.ButtonItem
    Private WithEvents SelectedMarkerSet As DevComponents.DotNetBar.ButtonItem
    Private WithEvents m_EventsContextMenu As System.Windows.Forms.ContextMenuStrip
    Private WithEvents mnuAddInstance As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuRemoveFrame As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveAllFramesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
