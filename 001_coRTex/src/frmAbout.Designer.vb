<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdSysInfo As System.Windows.Forms.Button
	Public WithEvents ThanksLabel As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents lblDisclaimer As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.lblDate = New System.Windows.Forms.Label()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.cmdSysInfo = New System.Windows.Forms.Button()
		Me.ThanksLabel = New System.Windows.Forms.Label()
		Me.lblTitle = New System.Windows.Forms.Label()
		Me.lblVersion = New System.Windows.Forms.Label()
		Me.lblDisclaimer = New System.Windows.Forms.Label()
		Me.lblAdditionalThanks = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'lblDate
		'
		Me.lblDate.BackColor = System.Drawing.Color.Transparent
		Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.lblDate, "lblDate")
		Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.Name = "lblDate"
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
		resources.ApplyResources(Me.cmdOK, "cmdOK")
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'cmdSysInfo
		'
		Me.cmdSysInfo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSysInfo.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.cmdSysInfo, "cmdSysInfo")
		Me.cmdSysInfo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSysInfo.Name = "cmdSysInfo"
		Me.cmdSysInfo.UseVisualStyleBackColor = False
		'
		'ThanksLabel
		'
		resources.ApplyResources(Me.ThanksLabel, "ThanksLabel")
		Me.ThanksLabel.BackColor = System.Drawing.Color.Transparent
		Me.ThanksLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.ThanksLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ThanksLabel.Name = "ThanksLabel"
		'
		'lblTitle
		'
		Me.lblTitle.BackColor = System.Drawing.Color.Transparent
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.lblTitle, "lblTitle")
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitle.Name = "lblTitle"
		'
		'lblVersion
		'
		Me.lblVersion.BackColor = System.Drawing.Color.Transparent
		Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.lblVersion, "lblVersion")
		Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVersion.Name = "lblVersion"
		'
		'lblDisclaimer
		'
		Me.lblDisclaimer.BackColor = System.Drawing.Color.Transparent
		Me.lblDisclaimer.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.lblDisclaimer, "lblDisclaimer")
		Me.lblDisclaimer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDisclaimer.Name = "lblDisclaimer"
		'
		'lblAdditionalThanks
		'
		resources.ApplyResources(Me.lblAdditionalThanks, "lblAdditionalThanks")
		Me.lblAdditionalThanks.BackColor = System.Drawing.Color.Transparent
		Me.lblAdditionalThanks.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAdditionalThanks.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAdditionalThanks.Name = "lblAdditionalThanks"
		'
		'frmAbout
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.BackgroundImage = My.Resources.Splash
		Me.Controls.Add(Me.lblAdditionalThanks)
		Me.Controls.Add(Me.lblDate)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdSysInfo)
		Me.Controls.Add(Me.ThanksLabel)
		Me.Controls.Add(Me.lblTitle)
		Me.Controls.Add(Me.lblVersion)
		Me.Controls.Add(Me.lblDisclaimer)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.DoubleBuffered = True
		Me.ForeColor = System.Drawing.Color.White
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAbout"
		Me.ShowInTaskbar = False
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents lblDate As System.Windows.Forms.Label
	Public WithEvents lblAdditionalThanks As System.Windows.Forms.Label
#End Region
End Class
