Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ADDGraphsEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ADDGraphsEditor))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ADDDeviceGrid = New System.Windows.Forms.DataGridView()
        Me.Index = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDevice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colShow = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ADDDeviceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.ADDDeviceGrid, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ADDDeviceGrid
        '
        Me.ADDDeviceGrid.AllowUserToAddRows = False
        Me.ADDDeviceGrid.AllowUserToDeleteRows = False
        Me.ADDDeviceGrid.AllowUserToResizeRows = False
        resources.ApplyResources(Me.ADDDeviceGrid, "ADDDeviceGrid")
        Me.ADDDeviceGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.ADDDeviceGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ADDDeviceGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ADDDeviceGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Index, Me.colDType, Me.colDevice, Me.colChannel, Me.colShow})
        Me.ADDDeviceGrid.MultiSelect = False
        Me.ADDDeviceGrid.Name = "ADDDeviceGrid"
        Me.ADDDeviceGrid.RowHeadersVisible = False
        '
        'Index
        '
        resources.ApplyResources(Me.Index, "Index")
        Me.Index.Name = "Index"
        Me.Index.ReadOnly = True
        '
        'colDType
        '
        Me.colDType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colDType, "colDType")
        Me.colDType.Name = "colDType"
        Me.colDType.ReadOnly = True
        '
        'colDevice
        '
        Me.colDevice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colDevice, "colDevice")
        Me.colDevice.Name = "colDevice"
        Me.colDevice.ReadOnly = True
        '
        'colChannel
        '
        Me.colChannel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colChannel, "colChannel")
        Me.colChannel.Name = "colChannel"
        Me.colChannel.ReadOnly = True
        '
        'colShow
        '
        Me.colShow.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.colShow, "colShow")
        Me.colShow.Name = "colShow"
        Me.colShow.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ADDGraphsEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "ADDGraphsEditor"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.ADDDeviceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
    Public WithEvents ADDDeviceGrid As DataGridView
    Friend WithEvents Index As DataGridViewTextBoxColumn
    Friend WithEvents colDType As DataGridViewTextBoxColumn
    Friend WithEvents colDevice As DataGridViewTextBoxColumn
    Friend WithEvents colChannel As DataGridViewTextBoxColumn
    Friend WithEvents colShow As DataGridViewCheckBoxColumn
End Class
