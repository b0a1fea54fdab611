<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnalogPopup
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnalogPopup))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PropertyGrid1 = New DevComponents.DotNetBar.AdvPropertyGrid()
        Me.AnalogGrid = New System.Windows.Forms.DataGridView()
        Me.AdjustAlignment_Button = New DevComponents.DotNetBar.ButtonX()
        Me.Index = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnNames = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnAdd = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColumnRange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PropertyGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnalogGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.PropertyGrid1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.AnalogGrid, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.AdjustAlignment_Button, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.GridLinesColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.PropertyGrid1, "PropertyGrid1")
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.PropertySort = DevComponents.DotNetBar.ePropertySort.Categorized
        Me.PropertyGrid1.SubPropertiesDefaultSort = DevComponents.DotNetBar.ePropertySort.Categorized
        Me.PropertyGrid1.ToolbarVisible = False
        '
        'AnalogGrid
        '
        Me.AnalogGrid.AllowUserToAddRows = False
        Me.AnalogGrid.AllowUserToDeleteRows = False
        Me.AnalogGrid.AllowUserToResizeRows = False
        resources.ApplyResources(Me.AnalogGrid, "AnalogGrid")
        Me.AnalogGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.AnalogGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.AnalogGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.AnalogGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Index, Me.ColumnNames, Me.ColumnAdd, Me.ColumnRange})
        Me.AnalogGrid.MultiSelect = False
        Me.AnalogGrid.Name = "AnalogGrid"
        Me.AnalogGrid.RowHeadersVisible = False
        '
        'AdjustAlignment_Button
        '
        Me.AdjustAlignment_Button.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.AdjustAlignment_Button, "AdjustAlignment_Button")
        Me.AdjustAlignment_Button.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.AdjustAlignment_Button.Name = "AdjustAlignment_Button"
        Me.AdjustAlignment_Button.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Index
        '
        resources.ApplyResources(Me.Index, "Index")
        Me.Index.Name = "Index"
        Me.Index.ReadOnly = True
        '
        'ColumnNames
        '
        Me.ColumnNames.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColumnNames, "ColumnNames")
        Me.ColumnNames.Name = "ColumnNames"
        Me.ColumnNames.ReadOnly = True
        '
        'ColumnAdd
        '
        resources.ApplyResources(Me.ColumnAdd, "ColumnAdd")
        Me.ColumnAdd.Name = "ColumnAdd"
        Me.ColumnAdd.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ColumnRange
        '
        resources.ApplyResources(Me.ColumnRange, "ColumnRange")
        Me.ColumnRange.Name = "ColumnRange"
        Me.ColumnRange.ReadOnly = True
        '
        'AnalogPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.KeyPreview = True
        Me.Name = "AnalogPopup"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PropertyGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnalogGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents AnalogGrid As DataGridView
    Friend WithEvents PropertyGrid1 As DevComponents.DotNetBar.AdvPropertyGrid
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Index As DataGridViewTextBoxColumn
    Friend WithEvents ColumnNames As DataGridViewTextBoxColumn
    Friend WithEvents ColumnAdd As DataGridViewCheckBoxColumn
    Friend WithEvents ColumnRange As DataGridViewTextBoxColumn
    Private WithEvents AdjustAlignment_Button As DevComponents.DotNetBar.ButtonX
End Class
