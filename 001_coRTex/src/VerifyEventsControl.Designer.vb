<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VerifyEventsControl
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim Label1 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VerifyEventsControl))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTrial = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbOpenExcel = New System.Windows.Forms.CheckBox()
        Me.cbNormalizedGraphs = New System.Windows.Forms.CheckBox()
        Me.txtCondition = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSummary = New System.Windows.Forms.Button()
        Me.m_TrialsGrid = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.colTrials = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.m_EventsGrid = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnNext = New System.Windows.Forms.Button()
        Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.m_TrialsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_EventsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Label1, "Label1")
        Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblTrial
        '
        resources.ApplyResources(Me.lblTrial, "lblTrial")
        Me.lblTrial.Name = "lblTrial"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cbOpenExcel
        '
        resources.ApplyResources(Me.cbOpenExcel, "cbOpenExcel")
        Me.cbOpenExcel.Name = "cbOpenExcel"
        Me.cbOpenExcel.UseVisualStyleBackColor = True
        '
        'cbNormalizedGraphs
        '
        resources.ApplyResources(Me.cbNormalizedGraphs, "cbNormalizedGraphs")
        Me.cbNormalizedGraphs.Name = "cbNormalizedGraphs"
        Me.cbNormalizedGraphs.UseVisualStyleBackColor = True
        '
        'txtCondition
        '
        resources.ApplyResources(Me.txtCondition, "txtCondition")
        Me.txtCondition.Name = "txtCondition"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnSummary, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.m_TrialsGrid, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.m_EventsGrid, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnNext, 0, 7)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnSummary
        '
        resources.ApplyResources(Me.btnSummary, "btnSummary")
        Me.btnSummary.Name = "btnSummary"
        Me.btnSummary.UseVisualStyleBackColor = True
        '
        'm_TrialsGrid
        '
        Me.m_TrialsGrid.AllowUserToAddRows = False
        Me.m_TrialsGrid.AllowUserToDeleteRows = False
        Me.m_TrialsGrid.AllowUserToResizeColumns = False
        Me.m_TrialsGrid.AllowUserToResizeRows = False
        Me.m_TrialsGrid.BackgroundColor = System.Drawing.SystemColors.Control
        Me.m_TrialsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.m_TrialsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.m_TrialsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.m_TrialsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTrials})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.m_TrialsGrid.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.m_TrialsGrid, "m_TrialsGrid")
        Me.m_TrialsGrid.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.m_TrialsGrid.HighlightSelectedColumnHeaders = False
        Me.m_TrialsGrid.MultiSelect = False
        Me.m_TrialsGrid.Name = "m_TrialsGrid"
        Me.m_TrialsGrid.ReadOnly = True
        Me.m_TrialsGrid.RowHeadersVisible = False
        Me.m_TrialsGrid.SelectAllSignVisible = False
        Me.m_TrialsGrid.ShowCellToolTips = False
        Me.m_TrialsGrid.ShowEditingIcon = False
        Me.m_TrialsGrid.ShowRowErrors = False
        '
        'colTrials
        '
        Me.colTrials.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colTrials, "colTrials")
        Me.colTrials.Name = "colTrials"
        Me.colTrials.ReadOnly = True
        '
        'm_EventsGrid
        '
        Me.m_EventsGrid.AllowUserToAddRows = False
        Me.m_EventsGrid.AllowUserToDeleteRows = False
        Me.m_EventsGrid.AllowUserToResizeColumns = False
        Me.m_EventsGrid.AllowUserToResizeRows = False
        Me.m_EventsGrid.BackgroundColor = System.Drawing.SystemColors.Control
        Me.m_EventsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.m_EventsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.m_EventsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.m_EventsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName})
        Me.m_EventsGrid.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.m_EventsGrid, "m_EventsGrid")
        Me.m_EventsGrid.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.m_EventsGrid.HighlightSelectedColumnHeaders = False
        Me.m_EventsGrid.MultiSelect = False
        Me.m_EventsGrid.Name = "m_EventsGrid"
        Me.m_EventsGrid.ReadOnly = True
        Me.m_EventsGrid.RowHeadersVisible = False
        Me.m_EventsGrid.SelectAllSignVisible = False
        Me.m_EventsGrid.ShowCellToolTips = False
        Me.m_EventsGrid.ShowEditingIcon = False
        Me.m_EventsGrid.ShowRowErrors = False
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colName, "colName")
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.lblTrial)
        Me.Panel4.Controls.Add(Label1)
        Me.Panel4.Name = "Panel4"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.txtCondition)
        Me.Panel2.Controls.Add(Me.cbOpenExcel)
        Me.Panel2.Controls.Add(Me.cbNormalizedGraphs)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Name = "Panel2"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'btnNext
        '
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.Name = "btnNext"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'VerifyEventsControl
        '
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "VerifyEventsControl"
        resources.ApplyResources(Me, "$this")
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.m_TrialsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_EventsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTrial As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbNormalizedGraphs As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents txtCondition As System.Windows.Forms.TextBox
    Private WithEvents cbOpenExcel As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents btnNext As System.Windows.Forms.Button
    Private WithEvents btnSummary As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Private WithEvents m_EventsGrid As DevComponents.DotNetBar.Controls.DataGridViewX
    Private WithEvents m_TrialsGrid As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents colTrials As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
