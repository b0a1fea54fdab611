<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamTrackCal_EncoderTable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CamTrackCal_EncoderTable))
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.lblFocusValue = New System.Windows.Forms.Label()
        Me.CalGrid = New coRTex.CamTrackCalGrid()
        Me.lblZoomValue = New System.Windows.Forms.Label()
        Me.IterProps = New coRTex.CamTrackCal_DetailsGrid()
        Me.cboCurrent = New System.Windows.Forms.ComboBox()
        Me.btnExportHeatMap = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboResolution = New System.Windows.Forms.ComboBox()
        Me.cboHeatMap = New System.Windows.Forms.ComboBox()
        Me.pnlRenderTableBorder = New System.Windows.Forms.Panel()
        Me.pnlTableRender = New coRTex.RenderPanel()
        Me.lblMinZoom = New System.Windows.Forms.Label()
        Me.lblMaxZoom = New System.Windows.Forms.Label()
        Me.lblMinFocus = New System.Windows.Forms.Label()
        Me.lblMaxFocus = New System.Windows.Forms.Label()
        Dim Label2 As System.Windows.Forms.Label
        Dim lblZoom As System.Windows.Forms.Label
        Dim lblFocus As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim GroupBox3 As System.Windows.Forms.GroupBox
        Dim GroupBox1 As System.Windows.Forms.GroupBox
        Label2 = New System.Windows.Forms.Label()
        lblZoom = New System.Windows.Forms.Label()
        lblFocus = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        GroupBox3 = New System.Windows.Forms.GroupBox()
        GroupBox1 = New System.Windows.Forms.GroupBox()
        GroupBox3.SuspendLayout()
        GroupBox1.SuspendLayout()
        Me.pnlRenderTableBorder.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.TextOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        '
        'Label2
        '
        resources.ApplyResources(Label2, "Label2")
        Label2.Name = "Label2"
        '
        'lblZoom
        '
        resources.ApplyResources(lblZoom, "lblZoom")
        lblZoom.Name = "lblZoom"
        '
        'lblFocus
        '
        resources.ApplyResources(lblFocus, "lblFocus")
        lblFocus.Name = "lblFocus"
        '
        'Label1
        '
        resources.ApplyResources(Label1, "Label1")
        Label1.Name = "Label1"
        '
        'GroupBox3
        '
        resources.ApplyResources(GroupBox3, "GroupBox3")
        GroupBox3.Controls.Add(Me.lblFocusValue)
        GroupBox3.Controls.Add(Me.CalGrid)
        GroupBox3.Controls.Add(lblZoom)
        GroupBox3.Controls.Add(Me.lblZoomValue)
        GroupBox3.Controls.Add(Me.IterProps)
        GroupBox3.Controls.Add(lblFocus)
        GroupBox3.Controls.Add(Me.cboCurrent)
        GroupBox3.Controls.Add(Label1)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.TabStop = False
        '
        'lblFocusValue
        '
        Me.lblFocusValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblFocusValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFocusValue.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.lblFocusValue, "lblFocusValue")
        Me.lblFocusValue.Name = "lblFocusValue"
        '
        'CalGrid
        '
        resources.ApplyResources(Me.CalGrid, "CalGrid")
        Me.CalGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CalGrid.IsInCalWizard = False
        Me.CalGrid.Name = "CalGrid"
        Me.CalGrid.ShowDeleteColumn = True
        Me.CalGrid.ShowInfoColumn = False
        '
        'lblZoomValue
        '
        Me.lblZoomValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblZoomValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZoomValue.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.lblZoomValue, "lblZoomValue")
        Me.lblZoomValue.Name = "lblZoomValue"
        '
        'IterProps
        '
        resources.ApplyResources(Me.IterProps, "IterProps")
        Me.IterProps.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.IterProps.Name = "IterProps"
        '
        'cboCurrent
        '
        resources.ApplyResources(Me.cboCurrent, "cboCurrent")
        Me.cboCurrent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrent.FormattingEnabled = True
        Me.cboCurrent.Items.AddRange(New Object() {resources.GetString("cboCurrent.Items"), resources.GetString("cboCurrent.Items1"), resources.GetString("cboCurrent.Items2")})
        Me.cboCurrent.Name = "cboCurrent"
        '
        'GroupBox1
        '
        resources.ApplyResources(GroupBox1, "GroupBox1")
        GroupBox1.Controls.Add(Me.btnExportHeatMap)
        GroupBox1.Controls.Add(Me.Label4)
        GroupBox1.Controls.Add(Me.Label3)
        GroupBox1.Controls.Add(Me.cboResolution)
        GroupBox1.Controls.Add(Me.cboHeatMap)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.TabStop = False
        '
        'btnExportHeatMap
        '
        resources.ApplyResources(Me.btnExportHeatMap, "btnExportHeatMap")
        Me.btnExportHeatMap.Name = "btnExportHeatMap"
        Me.btnExportHeatMap.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cboResolution
        '
        resources.ApplyResources(Me.cboResolution, "cboResolution")
        Me.cboResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResolution.FormattingEnabled = True
        Me.cboResolution.Items.AddRange(New Object() {resources.GetString("cboResolution.Items"), resources.GetString("cboResolution.Items1"), resources.GetString("cboResolution.Items2"), resources.GetString("cboResolution.Items3"), resources.GetString("cboResolution.Items4")})
        Me.cboResolution.Name = "cboResolution"
        '
        'cboHeatMap
        '
        resources.ApplyResources(Me.cboHeatMap, "cboHeatMap")
        Me.cboHeatMap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHeatMap.FormattingEnabled = True
        Me.cboHeatMap.Items.AddRange(New Object() {resources.GetString("cboHeatMap.Items"), resources.GetString("cboHeatMap.Items1"), resources.GetString("cboHeatMap.Items2"), resources.GetString("cboHeatMap.Items3"), resources.GetString("cboHeatMap.Items4"), resources.GetString("cboHeatMap.Items5"), resources.GetString("cboHeatMap.Items6"), resources.GetString("cboHeatMap.Items7"), resources.GetString("cboHeatMap.Items8"), resources.GetString("cboHeatMap.Items9"), resources.GetString("cboHeatMap.Items10"), resources.GetString("cboHeatMap.Items11"), resources.GetString("cboHeatMap.Items12"), resources.GetString("cboHeatMap.Items13"), resources.GetString("cboHeatMap.Items14")})
        Me.cboHeatMap.Name = "cboHeatMap"
        '
        'pnlRenderTableBorder
        '
        resources.ApplyResources(Me.pnlRenderTableBorder, "pnlRenderTableBorder")
        Me.pnlRenderTableBorder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlRenderTableBorder.Controls.Add(Me.pnlTableRender)
        Me.pnlRenderTableBorder.Name = "pnlRenderTableBorder"
        '
        'pnlTableRender
        '
        Me.pnlTableRender.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.pnlTableRender, "pnlTableRender")
        Me.pnlTableRender.Name = "pnlTableRender"
        '
        'lblMinZoom
        '
        resources.ApplyResources(Me.lblMinZoom, "lblMinZoom")
        Me.lblMinZoom.Name = "lblMinZoom"
        '
        'lblMaxZoom
        '
        resources.ApplyResources(Me.lblMaxZoom, "lblMaxZoom")
        Me.lblMaxZoom.Name = "lblMaxZoom"
        '
        'lblMinFocus
        '
        resources.ApplyResources(Me.lblMinFocus, "lblMinFocus")
        Me.lblMinFocus.Name = "lblMinFocus"
        '
        'lblMaxFocus
        '
        resources.ApplyResources(Me.lblMaxFocus, "lblMaxFocus")
        Me.lblMaxFocus.Name = "lblMaxFocus"
        '
        'CamTrackCal_EncoderTable
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.pnlRenderTableBorder)
        Me.Controls.Add(GroupBox3)
        Me.Controls.Add(GroupBox1)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.lblMaxFocus)
        Me.Controls.Add(Me.lblMinFocus)
        Me.Controls.Add(Me.lblMaxZoom)
        Me.Controls.Add(Me.lblMinZoom)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Name = "CamTrackCal_EncoderTable"
        GroupBox3.ResumeLayout(False)
        GroupBox3.PerformLayout()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        Me.pnlRenderTableBorder.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlTableRender As RenderPanel
    Private WithEvents lblMinFocus As System.Windows.Forms.Label
    Private WithEvents lblMaxFocus As System.Windows.Forms.Label
    Private WithEvents lblMinZoom As System.Windows.Forms.Label
    Private WithEvents lblMaxZoom As System.Windows.Forms.Label
    Private WithEvents cboCurrent As System.Windows.Forms.ComboBox
    Private WithEvents lblFocusValue As System.Windows.Forms.Label
    Private WithEvents lblZoomValue As System.Windows.Forms.Label
    Private WithEvents cboHeatMap As System.Windows.Forms.ComboBox
    Private WithEvents CalGrid As coRTex.CamTrackCalGrid

    Private WithEvents IterProps As coRTex.CamTrackCal_DetailsGrid
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents cboResolution As System.Windows.Forms.ComboBox
    Private WithEvents pnlRenderTableBorder As System.Windows.Forms.Panel
    Private WithEvents btnExportHeatMap As System.Windows.Forms.Button
    Private WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
End Class
