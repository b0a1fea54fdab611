<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalWiz_WandProcessing
    Inherits WizardPage_Base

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

    'Windows Form Designer benötigt den folgenden Prozeduren
    'Kann mit dem Windows Form Designer modifiziert werden.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AvgResidualText As System.Windows.Forms.Label
    Friend WithEvents DevResidualText As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents AvgLengthText As System.Windows.Forms.Label
    Friend WithEvents DevLengthText As System.Windows.Forms.Label
    Friend WithEvents DataGridView_UV_ResidualTable As System.Windows.Forms.DataGridView
    Private components As System.ComponentModel.IContainer
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalWiz_WandProcessing))
        Me.StopButton = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AvgResidualText = New System.Windows.Forms.Label()
        Me.DevResidualText = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.AvgLengthText = New System.Windows.Forms.Label()
        Me.DevLengthText = New System.Windows.Forms.Label()
        Me.DataGridView_UV_ResidualTable = New System.Windows.Forms.DataGridView()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.DataGridView_UV_ResidualTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StopButton
        '
        Me.StopButton.BackColor = System.Drawing.Color.Transparent
        Me.StopButton.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.StopButton, "StopButton")
        Me.StopButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StopButton.Name = "StopButton"
        Me.StopButton.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.AvgResidualText)
        Me.Frame1.Controls.Add(Me.DevResidualText)
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'AvgResidualText
        '
        Me.AvgResidualText.BackColor = System.Drawing.Color.Transparent
        Me.AvgResidualText.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.AvgResidualText, "AvgResidualText")
        Me.AvgResidualText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AvgResidualText.Name = "AvgResidualText"
        '
        'DevResidualText
        '
        Me.DevResidualText.BackColor = System.Drawing.Color.Transparent
        Me.DevResidualText.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.DevResidualText, "DevResidualText")
        Me.DevResidualText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DevResidualText.Name = "DevResidualText"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.AvgLengthText)
        Me.Frame2.Controls.Add(Me.DevLengthText)
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Name = "Frame2"
        Me.Frame2.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'AvgLengthText
        '
        Me.AvgLengthText.BackColor = System.Drawing.Color.Transparent
        Me.AvgLengthText.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.AvgLengthText, "AvgLengthText")
        Me.AvgLengthText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AvgLengthText.Name = "AvgLengthText"
        '
        'DevLengthText
        '
        Me.DevLengthText.BackColor = System.Drawing.Color.Transparent
        Me.DevLengthText.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.DevLengthText, "DevLengthText")
        Me.DevLengthText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DevLengthText.Name = "DevLengthText"
        '
        'DataGridView_UV_ResidualTable
        '
        Me.DataGridView_UV_ResidualTable.AllowUserToAddRows = False
        Me.DataGridView_UV_ResidualTable.AllowUserToDeleteRows = False
        Me.DataGridView_UV_ResidualTable.AllowUserToResizeColumns = False
        Me.DataGridView_UV_ResidualTable.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DataGridView_UV_ResidualTable, "DataGridView_UV_ResidualTable")
        Me.DataGridView_UV_ResidualTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_UV_ResidualTable.MultiSelect = False
        Me.DataGridView_UV_ResidualTable.Name = "DataGridView_UV_ResidualTable"
        Me.DataGridView_UV_ResidualTable.ReadOnly = True
        Me.DataGridView_UV_ResidualTable.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_UV_ResidualTable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView_UV_ResidualTable.ShowCellToolTips = False
        Me.DataGridView_UV_ResidualTable.ShowEditingIcon = False
        Me.DataGridView_UV_ResidualTable.ShowRowErrors = False
        '
        'CalWiz_WandProcessing
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.DataGridView_UV_ResidualTable)
        Me.Name = "CalWiz_WandProcessing"
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        CType(Me.DataGridView_UV_ResidualTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
