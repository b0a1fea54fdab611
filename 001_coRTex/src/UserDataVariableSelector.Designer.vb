Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserDataVariableSelector
    Inherits VariableSelector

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserDataVariableSelector))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gridUserVariables = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.NameCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserDataVariableBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnAdd = New DevComponents.DotNetBar.ButtonX()
        Me.btnRemove = New DevComponents.DotNetBar.ButtonX()
        Me.btnDown = New DevComponents.DotNetBar.ButtonX()
        Me.btnUp = New DevComponents.DotNetBar.ButtonX()
        Me.m_Props = New DevComponents.DotNetBar.AdvPropertyGrid()
        CType(Me.gridUserVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserDataVariableBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_Props, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSelect
        '
        Me.btnSelect.Image = My.Resources.Resources.CheckMark
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        '
        'gridUserVariables
        '
        Me.gridUserVariables.AllowUserToAddRows = False
        Me.gridUserVariables.AllowUserToDeleteRows = False
        Me.gridUserVariables.AllowUserToResizeRows = False
        resources.ApplyResources(Me.gridUserVariables, "gridUserVariables")
        Me.gridUserVariables.AutoGenerateColumns = False
        Me.gridUserVariables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridUserVariables.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameCol})
        Me.gridUserVariables.DataSource = Me.UserDataVariableBindingSource
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridUserVariables.DefaultCellStyle = DataGridViewCellStyle2
        Me.gridUserVariables.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.gridUserVariables.HighlightSelectedColumnHeaders = False
        Me.gridUserVariables.MultiSelect = False
        Me.gridUserVariables.Name = "gridUserVariables"
        Me.gridUserVariables.RowHeadersVisible = False
        Me.gridUserVariables.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'NameCol
        '
        Me.NameCol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameCol.DataPropertyName = "Name"
        resources.ApplyResources(Me.NameCol, "NameCol")
        Me.NameCol.Name = "NameCol"
        Me.NameCol.ReadOnly = True
        '
        'UserDataVariableBindingSource
        '
        Me.UserDataVariableBindingSource.DataSource = GetType(UserCalculation)
        '
        'btnAdd
        '
        Me.btnAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnAdd.Image = My.Resources.Resources.SB_New
        Me.btnAdd.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'btnRemove
        '
        Me.btnRemove.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnRemove, "btnRemove")
        Me.btnRemove.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnRemove.Image = My.Resources.Resources.SB_Remove
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'btnDown
        '
        Me.btnDown.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnDown, "btnDown")
        Me.btnDown.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnDown.Image = My.Resources.Resources.SB_MoveDown
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'btnUp
        '
        Me.btnUp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnUp, "btnUp")
        Me.btnUp.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnUp.Image = My.Resources.Resources.SB_MoveUp
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'm_Props
        '
        resources.ApplyResources(Me.m_Props, "m_Props")
        Me.m_Props.GridLinesColor = System.Drawing.Color.WhiteSmoke
        Me.m_Props.Name = "m_Props"
        Me.m_Props.PropertySort = DevComponents.DotNetBar.ePropertySort.Alphabetical
        Me.m_Props.ToolbarVisible = False
        '
        'UserDataVariableSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.m_Props)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.gridUserVariables)
        Me.Name = "UserDataVariableSelector"
        Me.Controls.SetChildIndex(Me.gridUserVariables, 0)
        Me.Controls.SetChildIndex(Me.btnAdd, 0)
        Me.Controls.SetChildIndex(Me.btnSelect, 0)
        Me.Controls.SetChildIndex(Me.cboXYZ, 0)
        Me.Controls.SetChildIndex(Me.btnRemove, 0)
        Me.Controls.SetChildIndex(Me.btnUp, 0)
        Me.Controls.SetChildIndex(Me.btnDown, 0)
        Me.Controls.SetChildIndex(Me.m_Props, 0)
        CType(Me.gridUserVariables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserDataVariableBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_Props, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents gridUserVariables As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents UserDataVariableBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents btnAdd As ButtonX
    Private WithEvents btnRemove As ButtonX
    Private WithEvents btnDown As ButtonX
    Private WithEvents btnUp As ButtonX
    Private WithEvents m_Props As AdvPropertyGrid
    Friend WithEvents NameCol As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
