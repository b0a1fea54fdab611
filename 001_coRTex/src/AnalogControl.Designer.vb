<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnalogControl
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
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
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnalogControl))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._mnuChannelNames_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuChannelNames_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuChannelNames_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuChannelNames_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuChannelNames_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuChannelNames_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuChannelNames_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActivate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPopup = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPopup1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuChannel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChannelsGrid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.mnuChannelNamesHelper = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SampleRateFrame = New System.Windows.Forms.GroupBox()
        Me.MyTextEdit_SampleRateMultiple = New coRTex.MyTextEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SampleRateLabel = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ALabel1 = New System.Windows.Forms.Label()
        Me.TopPanel = New System.Windows.Forms.Panel()
        Me.GB_TerminalConfig = New System.Windows.Forms.GroupBox()
        Me.CB_TerminalConfig = New System.Windows.Forms.ComboBox()
        Me.ForcePlateForces_Button = New System.Windows.Forms.Button()
        Me.btnFPConfig = New System.Windows.Forms.Button()
        CType(Me.ChannelsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SampleRateFrame.SuspendLayout()
        Me.TopPanel.SuspendLayout()
        Me.GB_TerminalConfig.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mnuChannelNames_0
        '
        Me._mnuChannelNames_0.Checked = True
        Me._mnuChannelNames_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me._mnuChannelNames_0.Name = "_mnuChannelNames_0"
        resources.ApplyResources(Me._mnuChannelNames_0, "_mnuChannelNames_0")
        '
        '_mnuChannelNames_1
        '
        Me._mnuChannelNames_1.Name = "_mnuChannelNames_1"
        resources.ApplyResources(Me._mnuChannelNames_1, "_mnuChannelNames_1")
        '
        '_mnuChannelNames_2
        '
        Me._mnuChannelNames_2.Name = "_mnuChannelNames_2"
        resources.ApplyResources(Me._mnuChannelNames_2, "_mnuChannelNames_2")
        '
        '_mnuChannelNames_3
        '
        Me._mnuChannelNames_3.Name = "_mnuChannelNames_3"
        resources.ApplyResources(Me._mnuChannelNames_3, "_mnuChannelNames_3")
        '
        '_mnuChannelNames_4
        '
        Me._mnuChannelNames_4.Name = "_mnuChannelNames_4"
        resources.ApplyResources(Me._mnuChannelNames_4, "_mnuChannelNames_4")
        '
        '_mnuChannelNames_5
        '
        Me._mnuChannelNames_5.Name = "_mnuChannelNames_5"
        resources.ApplyResources(Me._mnuChannelNames_5, "_mnuChannelNames_5")
        '
        '_mnuChannelNames_6
        '
        Me._mnuChannelNames_6.Name = "_mnuChannelNames_6"
        resources.ApplyResources(Me._mnuChannelNames_6, "_mnuChannelNames_6")
        '
        'mnuMain
        '
        Me.mnuMain.Name = "mnuMain"
        resources.ApplyResources(Me.mnuMain, "mnuMain")
        '
        'mnuActivate
        '
        Me.mnuActivate.Name = "mnuActivate"
        resources.ApplyResources(Me.mnuActivate, "mnuActivate")
        '
        'mnuShow
        '
        Me.mnuShow.Checked = True
        Me.mnuShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuShow.Name = "mnuShow"
        resources.ApplyResources(Me.mnuShow, "mnuShow")
        '
        'mnuPopup
        '
        Me.mnuPopup.Name = "mnuPopup"
        resources.ApplyResources(Me.mnuPopup, "mnuPopup")
        '
        'mnuClear
        '
        Me.mnuClear.Name = "mnuClear"
        resources.ApplyResources(Me.mnuClear, "mnuClear")
        '
        'mnuPopup1
        '
        Me.mnuPopup1.Name = "mnuPopup1"
        resources.ApplyResources(Me.mnuPopup1, "mnuPopup1")
        '
        'mnuChannel
        '
        Me.mnuChannel.Name = "mnuChannel"
        resources.ApplyResources(Me.mnuChannel, "mnuChannel")
        '
        'ChannelsGrid
        '
        Me.ChannelsGrid.AllowUserToAddRows = False
        Me.ChannelsGrid.AllowUserToDeleteRows = False
        Me.ChannelsGrid.AllowUserToResizeColumns = False
        Me.ChannelsGrid.AllowUserToResizeRows = False
        resources.ApplyResources(Me.ChannelsGrid, "ChannelsGrid")
        Me.ChannelsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ChannelsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ChannelsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.ChannelsGrid.ContextMenuStrip = Me.mnuChannelNamesHelper
        Me.ChannelsGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.ChannelsGrid.MultiSelect = False
        Me.ChannelsGrid.Name = "ChannelsGrid"
        Me.ChannelsGrid.RowHeadersVisible = False
        '
        'Column1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column3.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column4.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Column4.DisplayStyleForCurrentCellOnly = True
        Me.Column4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.Column4, "Column4")
        Me.Column4.Items.AddRange(New Object() {"+/- 10 V", "+/- 5 V", "+/- 2.5 V", "+/- 1 V", "+/- 500 mV", "+/- 250 mV", "+/- 100 mV", "+/- 50 mV"})
        Me.Column4.Name = "Column4"
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'mnuChannelNamesHelper
        '
        Me.mnuChannelNamesHelper.Name = "mnuChannelNamesHelper"
        resources.ApplyResources(Me.mnuChannelNamesHelper, "mnuChannelNamesHelper")
        '
        'SampleRateFrame
        '
        Me.SampleRateFrame.BackColor = System.Drawing.Color.Transparent
        Me.SampleRateFrame.Controls.Add(Me.MyTextEdit_SampleRateMultiple)
        Me.SampleRateFrame.Controls.Add(Me.Label4)
        Me.SampleRateFrame.Controls.Add(Me.SampleRateLabel)
        Me.SampleRateFrame.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.SampleRateFrame, "SampleRateFrame")
        Me.SampleRateFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SampleRateFrame.Name = "SampleRateFrame"
        Me.SampleRateFrame.TabStop = False
        '
        'MyTextEdit_SampleRateMultiple
        '
        Me.MyTextEdit_SampleRateMultiple.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_SampleRateMultiple.AllowEmpty = False
        Me.MyTextEdit_SampleRateMultiple.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_SampleRateMultiple.BackColorOle = -2147483643
        Me.MyTextEdit_SampleRateMultiple.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEdit_SampleRateMultiple, "MyTextEdit_SampleRateMultiple")
        Me.MyTextEdit_SampleRateMultiple.FontSize = 8.0!
        Me.MyTextEdit_SampleRateMultiple.MinDigits = 1
        Me.MyTextEdit_SampleRateMultiple.Name = "MyTextEdit_SampleRateMultiple"
        Me.MyTextEdit_SampleRateMultiple.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'SampleRateLabel
        '
        resources.ApplyResources(Me.SampleRateLabel, "SampleRateLabel")
        Me.SampleRateLabel.BackColor = System.Drawing.Color.Transparent
        Me.SampleRateLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SampleRateLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SampleRateLabel.Name = "SampleRateLabel"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'ALabel1
        '
        resources.ApplyResources(Me.ALabel1, "ALabel1")
        Me.ALabel1.Name = "ALabel1"
        '
        'TopPanel
        '
        resources.ApplyResources(Me.TopPanel, "TopPanel")
        Me.TopPanel.Controls.Add(Me.ALabel1)
        Me.TopPanel.Controls.Add(Me.ChannelsGrid)
        Me.TopPanel.Name = "TopPanel"
        '
        'GB_TerminalConfig
        '
        Me.GB_TerminalConfig.BackColor = System.Drawing.Color.Transparent
        Me.GB_TerminalConfig.Controls.Add(Me.CB_TerminalConfig)
        resources.ApplyResources(Me.GB_TerminalConfig, "GB_TerminalConfig")
        Me.GB_TerminalConfig.Name = "GB_TerminalConfig"
        Me.GB_TerminalConfig.TabStop = False
        '
        'CB_TerminalConfig
        '
        resources.ApplyResources(Me.CB_TerminalConfig, "CB_TerminalConfig")
        Me.CB_TerminalConfig.FormattingEnabled = True
        Me.CB_TerminalConfig.Items.AddRange(New Object() {resources.GetString("CB_TerminalConfig.Items"), resources.GetString("CB_TerminalConfig.Items1"), resources.GetString("CB_TerminalConfig.Items2")})
        Me.CB_TerminalConfig.Name = "CB_TerminalConfig"
        '
        'ForcePlateForces_Button
        '
        resources.ApplyResources(Me.ForcePlateForces_Button, "ForcePlateForces_Button")
        Me.ForcePlateForces_Button.Name = "ForcePlateForces_Button"
        Me.ForcePlateForces_Button.UseVisualStyleBackColor = True
        '
        'btnFPConfig
        '
        resources.ApplyResources(Me.btnFPConfig, "btnFPConfig")
        Me.btnFPConfig.Name = "btnFPConfig"
        Me.btnFPConfig.UseVisualStyleBackColor = True
        '
        'AnalogControl
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btnFPConfig)
        Me.Controls.Add(Me.ForcePlateForces_Button)
        Me.Controls.Add(Me.GB_TerminalConfig)
        Me.Controls.Add(Me.TopPanel)
        Me.Controls.Add(Me.SampleRateFrame)
        Me.Name = "AnalogControl"
        CType(Me.ChannelsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SampleRateFrame.ResumeLayout(False)
        Me.SampleRateFrame.PerformLayout()
        Me.TopPanel.ResumeLayout(False)
        Me.TopPanel.PerformLayout()
        Me.GB_TerminalConfig.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuActivate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPopup As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPopup1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _mnuChannelNames_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuChannelNames_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuChannelNames_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuChannelNames_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuChannelNames_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuChannelNames_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuChannelNames_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChannel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChannelsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SampleRateFrame As System.Windows.Forms.GroupBox
    Friend WithEvents SampleRateLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyTextEdit_SampleRateMultiple As coRTex.MyTextEdit
    Friend WithEvents mnuChannelNamesHelper As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ALabel1 As System.Windows.Forms.Label
    Private WithEvents TopPanel As Panel
    Friend WithEvents GB_TerminalConfig As GroupBox
    Friend WithEvents CB_TerminalConfig As ComboBox
    Friend WithEvents ForcePlateForces_Button As Button
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewCheckBoxColumn
    Friend WithEvents Column4 As DataGridViewComboBoxColumn
    Friend WithEvents btnFPConfig As Button
End Class
