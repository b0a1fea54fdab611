Imports System.Windows.Forms
Imports MWUtilities
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LegacyDataDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LegacyDataDialog))
        Me.m_DirHistory = New coRTex.DirHistoryList()
        Me.m_lbQuickPrj = New System.Windows.Forms.ListBox()
        Me.m_lbQuickTrx = New System.Windows.Forms.ListBox()
        Me.m_lblQuickTrx = New System.Windows.Forms.Label()
        Me.m_lblQuickPrj = New System.Windows.Forms.Label()
        Me.m_btnRefresh = New System.Windows.Forms.Button()
        Me.m_btnExportPrj = New System.Windows.Forms.Button()
        Me.m_btnExportTrb = New System.Windows.Forms.Button()
        Me.m_btnExportTrc = New System.Windows.Forms.Button()
        Me.m_lblExport = New System.Windows.Forms.Label()
        Me.m_ImportTabs = New System.Windows.Forms.TabControl()
        Me.m_tpQuickLoader = New System.Windows.Forms.TabPage()
        Me.m_tpBatchLoader = New System.Windows.Forms.TabPage()
        Me.m_Split = New System.Windows.Forms.SplitContainer()
        Me.m_gbPreview = New System.Windows.Forms.GroupBox()
        Me.m_lblPrjPreview = New System.Windows.Forms.Label()
        Me.m_gridBatchPreview = New System.Windows.Forms.DataGridView()
        Me.m_colPrj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.m_colTrx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.m_colCal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.m_colCap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.m_btnBatchClear = New System.Windows.Forms.Button()
        Me.m_btnBatchPrj = New System.Windows.Forms.Button()
        Me.m_btnBatchTrxRemove = New System.Windows.Forms.Button()
        Me.m_btnBatchTrx = New System.Windows.Forms.Button()
        Me.m_cbBactchOverwrite = New System.Windows.Forms.CheckBox()
        Me.m_btnBatchImport = New System.Windows.Forms.Button()
        Me.m_gbBatchLog = New System.Windows.Forms.GroupBox()
        Me.m_rtfBatchLog = New System.Windows.Forms.RichTextBox()
        Me.m_lblImport = New System.Windows.Forms.Label()
        Me.PrjOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TrxOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.txtPrefix = New LabeledInput()
        Me.cbMerged = New System.Windows.Forms.CheckBox()
        Me.m_ImportTabs.SuspendLayout()
        Me.m_tpQuickLoader.SuspendLayout()
        Me.m_tpBatchLoader.SuspendLayout()
        CType(Me.m_Split, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_Split.Panel1.SuspendLayout()
        Me.m_Split.Panel2.SuspendLayout()
        Me.m_Split.SuspendLayout()
        Me.m_gbPreview.SuspendLayout()
        CType(Me.m_gridBatchPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_gbBatchLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_DirHistory
        '
        resources.ApplyResources(Me.m_DirHistory, "m_DirHistory")
        Me.m_DirHistory.CurrentDir = Nothing
        Me.m_DirHistory.Label = ""
        Me.m_DirHistory.Name = "m_DirHistory"
        Me.m_DirHistory.ShowButtons = True
        '
        'm_lbQuickPrj
        '
        resources.ApplyResources(Me.m_lbQuickPrj, "m_lbQuickPrj")
        Me.m_lbQuickPrj.FormattingEnabled = True
        Me.m_lbQuickPrj.Name = "m_lbQuickPrj"
        '
        'm_lbQuickTrx
        '
        resources.ApplyResources(Me.m_lbQuickTrx, "m_lbQuickTrx")
        Me.m_lbQuickTrx.FormattingEnabled = True
        Me.m_lbQuickTrx.Name = "m_lbQuickTrx"
        '
        'm_lblQuickTrx
        '
        Me.m_lblQuickTrx.BackColor = System.Drawing.Color.White
        Me.m_lblQuickTrx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.m_lblQuickTrx, "m_lblQuickTrx")
        Me.m_lblQuickTrx.Name = "m_lblQuickTrx"
        '
        'm_lblQuickPrj
        '
        Me.m_lblQuickPrj.BackColor = System.Drawing.Color.White
        Me.m_lblQuickPrj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.m_lblQuickPrj, "m_lblQuickPrj")
        Me.m_lblQuickPrj.Name = "m_lblQuickPrj"
        '
        'm_btnRefresh
        '
        resources.ApplyResources(Me.m_btnRefresh, "m_btnRefresh")
        Me.m_btnRefresh.Name = "m_btnRefresh"
        Me.m_btnRefresh.UseVisualStyleBackColor = True
        '
        'm_btnExportPrj
        '
        resources.ApplyResources(Me.m_btnExportPrj, "m_btnExportPrj")
        Me.m_btnExportPrj.Name = "m_btnExportPrj"
        Me.m_btnExportPrj.UseVisualStyleBackColor = True
        '
        'm_btnExportTrb
        '
        resources.ApplyResources(Me.m_btnExportTrb, "m_btnExportTrb")
        Me.m_btnExportTrb.Name = "m_btnExportTrb"
        Me.m_btnExportTrb.UseVisualStyleBackColor = True
        '
        'm_btnExportTrc
        '
        resources.ApplyResources(Me.m_btnExportTrc, "m_btnExportTrc")
        Me.m_btnExportTrc.Name = "m_btnExportTrc"
        Me.m_btnExportTrc.UseVisualStyleBackColor = True
        '
        'm_lblExport
        '
        resources.ApplyResources(Me.m_lblExport, "m_lblExport")
        Me.m_lblExport.BackColor = System.Drawing.Color.White
        Me.m_lblExport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.m_lblExport.Name = "m_lblExport"
        '
        'm_ImportTabs
        '
        resources.ApplyResources(Me.m_ImportTabs, "m_ImportTabs")
        Me.m_ImportTabs.Controls.Add(Me.m_tpQuickLoader)
        Me.m_ImportTabs.Controls.Add(Me.m_tpBatchLoader)
        Me.m_ImportTabs.Name = "m_ImportTabs"
        Me.m_ImportTabs.SelectedIndex = 0
        '
        'm_tpQuickLoader
        '
        Me.m_tpQuickLoader.Controls.Add(Me.m_lblQuickPrj)
        Me.m_tpQuickLoader.Controls.Add(Me.m_lblQuickTrx)
        Me.m_tpQuickLoader.Controls.Add(Me.m_lbQuickTrx)
        Me.m_tpQuickLoader.Controls.Add(Me.m_lbQuickPrj)
        resources.ApplyResources(Me.m_tpQuickLoader, "m_tpQuickLoader")
        Me.m_tpQuickLoader.Name = "m_tpQuickLoader"
        Me.m_tpQuickLoader.UseVisualStyleBackColor = True
        '
        'm_tpBatchLoader
        '
        Me.m_tpBatchLoader.Controls.Add(Me.m_Split)
        resources.ApplyResources(Me.m_tpBatchLoader, "m_tpBatchLoader")
        Me.m_tpBatchLoader.Name = "m_tpBatchLoader"
        Me.m_tpBatchLoader.UseVisualStyleBackColor = True
        '
        'm_Split
        '
        resources.ApplyResources(Me.m_Split, "m_Split")
        Me.m_Split.Name = "m_Split"
        '
        'm_Split.Panel1
        '
        Me.m_Split.Panel1.Controls.Add(Me.m_gbPreview)
        Me.m_Split.Panel1.Controls.Add(Me.m_btnBatchClear)
        Me.m_Split.Panel1.Controls.Add(Me.m_btnBatchPrj)
        Me.m_Split.Panel1.Controls.Add(Me.m_btnBatchTrxRemove)
        Me.m_Split.Panel1.Controls.Add(Me.m_btnBatchTrx)
        Me.m_Split.Panel1.Controls.Add(Me.m_cbBactchOverwrite)
        Me.m_Split.Panel1.Controls.Add(Me.m_btnBatchImport)
        '
        'm_Split.Panel2
        '
        Me.m_Split.Panel2.Controls.Add(Me.m_gbBatchLog)
        '
        'm_gbPreview
        '
        resources.ApplyResources(Me.m_gbPreview, "m_gbPreview")
        Me.m_gbPreview.Controls.Add(Me.m_lblPrjPreview)
        Me.m_gbPreview.Controls.Add(Me.m_gridBatchPreview)
        Me.m_gbPreview.Name = "m_gbPreview"
        Me.m_gbPreview.TabStop = False
        '
        'm_lblPrjPreview
        '
        resources.ApplyResources(Me.m_lblPrjPreview, "m_lblPrjPreview")
        Me.m_lblPrjPreview.Name = "m_lblPrjPreview"
        '
        'm_gridBatchPreview
        '
        Me.m_gridBatchPreview.AllowUserToAddRows = False
        Me.m_gridBatchPreview.AllowUserToDeleteRows = False
        Me.m_gridBatchPreview.AllowUserToResizeRows = False
        resources.ApplyResources(Me.m_gridBatchPreview, "m_gridBatchPreview")
        Me.m_gridBatchPreview.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.m_gridBatchPreview.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.m_gridBatchPreview.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.m_colPrj, Me.m_colTrx, Me.m_colCal, Me.m_colCap})
        Me.m_gridBatchPreview.Name = "m_gridBatchPreview"
        Me.m_gridBatchPreview.ReadOnly = True
        Me.m_gridBatchPreview.RowHeadersVisible = False
        Me.m_gridBatchPreview.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.m_gridBatchPreview.ShowCellErrors = False
        Me.m_gridBatchPreview.ShowCellToolTips = False
        Me.m_gridBatchPreview.ShowEditingIcon = False
        Me.m_gridBatchPreview.ShowRowErrors = False
        '
        'm_colPrj
        '
        resources.ApplyResources(Me.m_colPrj, "m_colPrj")
        Me.m_colPrj.Name = "m_colPrj"
        Me.m_colPrj.ReadOnly = True
        Me.m_colPrj.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'm_colTrx
        '
        resources.ApplyResources(Me.m_colTrx, "m_colTrx")
        Me.m_colTrx.Name = "m_colTrx"
        Me.m_colTrx.ReadOnly = True
        Me.m_colTrx.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'm_colCal
        '
        resources.ApplyResources(Me.m_colCal, "m_colCal")
        Me.m_colCal.Name = "m_colCal"
        Me.m_colCal.ReadOnly = True
        '
        'm_colCap
        '
        resources.ApplyResources(Me.m_colCap, "m_colCap")
        Me.m_colCap.Name = "m_colCap"
        Me.m_colCap.ReadOnly = True
        Me.m_colCap.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'm_btnBatchClear
        '
        resources.ApplyResources(Me.m_btnBatchClear, "m_btnBatchClear")
        Me.m_btnBatchClear.Name = "m_btnBatchClear"
        Me.m_btnBatchClear.UseVisualStyleBackColor = True
        '
        'm_btnBatchPrj
        '
        resources.ApplyResources(Me.m_btnBatchPrj, "m_btnBatchPrj")
        Me.m_btnBatchPrj.Name = "m_btnBatchPrj"
        Me.m_btnBatchPrj.UseVisualStyleBackColor = True
        '
        'm_btnBatchTrxRemove
        '
        resources.ApplyResources(Me.m_btnBatchTrxRemove, "m_btnBatchTrxRemove")
        Me.m_btnBatchTrxRemove.Name = "m_btnBatchTrxRemove"
        Me.m_btnBatchTrxRemove.UseVisualStyleBackColor = True
        '
        'm_btnBatchTrx
        '
        resources.ApplyResources(Me.m_btnBatchTrx, "m_btnBatchTrx")
        Me.m_btnBatchTrx.Name = "m_btnBatchTrx"
        Me.m_btnBatchTrx.UseVisualStyleBackColor = True
        '
        'm_cbBactchOverwrite
        '
        resources.ApplyResources(Me.m_cbBactchOverwrite, "m_cbBactchOverwrite")
        Me.m_cbBactchOverwrite.Name = "m_cbBactchOverwrite"
        Me.m_cbBactchOverwrite.UseVisualStyleBackColor = True
        '
        'm_btnBatchImport
        '
        resources.ApplyResources(Me.m_btnBatchImport, "m_btnBatchImport")
        Me.m_btnBatchImport.Name = "m_btnBatchImport"
        Me.m_btnBatchImport.UseVisualStyleBackColor = True
        '
        'm_gbBatchLog
        '
        Me.m_gbBatchLog.Controls.Add(Me.m_rtfBatchLog)
        resources.ApplyResources(Me.m_gbBatchLog, "m_gbBatchLog")
        Me.m_gbBatchLog.Name = "m_gbBatchLog"
        Me.m_gbBatchLog.TabStop = False
        '
        'm_rtfBatchLog
        '
        resources.ApplyResources(Me.m_rtfBatchLog, "m_rtfBatchLog")
        Me.m_rtfBatchLog.Name = "m_rtfBatchLog"
        '
        'm_lblImport
        '
        Me.m_lblImport.BackColor = System.Drawing.Color.White
        Me.m_lblImport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.m_lblImport, "m_lblImport")
        Me.m_lblImport.Name = "m_lblImport"
        '
        'PrjOpenFileDialog
        '
        Me.PrjOpenFileDialog.DefaultExt = "*.prj"
        resources.ApplyResources(Me.PrjOpenFileDialog, "PrjOpenFileDialog")
        '
        'TrxOpenFileDialog
        '
        Me.TrxOpenFileDialog.DefaultExt = "*.trb"
        resources.ApplyResources(Me.TrxOpenFileDialog, "TrxOpenFileDialog")
        Me.TrxOpenFileDialog.Multiselect = True
        '
        'txtPrefix
        '
        Me.txtPrefix.Input = "Import_"
        Me.txtPrefix.InputType = MyTextEdit.DataType.Type_String
        Me.txtPrefix.LabelMargin = 80
        Me.txtPrefix.LabelText = "Import Prefix"
        resources.ApplyResources(Me.txtPrefix, "txtPrefix")
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbMerged
        '
        resources.ApplyResources(Me.cbMerged, "cbMerged")
        Me.cbMerged.Name = "cbMerged"
        Me.cbMerged.UseVisualStyleBackColor = True
        '
        'LegacyDataDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cbMerged)
        Me.Controls.Add(Me.txtPrefix)
        Me.Controls.Add(Me.m_lblImport)
        Me.Controls.Add(Me.m_ImportTabs)
        Me.Controls.Add(Me.m_lblExport)
        Me.Controls.Add(Me.m_btnExportTrc)
        Me.Controls.Add(Me.m_btnExportTrb)
        Me.Controls.Add(Me.m_btnExportPrj)
        Me.Controls.Add(Me.m_btnRefresh)
        Me.Controls.Add(Me.m_DirHistory)
        Me.KeyPreview = True
        Me.MainFormAsParent = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LegacyDataDialog"
        Me.m_ImportTabs.ResumeLayout(False)
        Me.m_tpQuickLoader.ResumeLayout(False)
        Me.m_tpBatchLoader.ResumeLayout(False)
        Me.m_Split.Panel1.ResumeLayout(False)
        Me.m_Split.Panel1.PerformLayout()
        Me.m_Split.Panel2.ResumeLayout(False)
        CType(Me.m_Split, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_Split.ResumeLayout(False)
        Me.m_gbPreview.ResumeLayout(False)
        Me.m_gbPreview.PerformLayout()
        CType(Me.m_gridBatchPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_gbBatchLog.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents m_DirHistory As DirHistoryList
    Private WithEvents m_lblQuickTrx As System.Windows.Forms.Label
    Private WithEvents m_lblQuickPrj As System.Windows.Forms.Label
    Private WithEvents m_lbQuickPrj As System.Windows.Forms.ListBox
    Private WithEvents m_lbQuickTrx As System.Windows.Forms.ListBox
    Private WithEvents m_btnRefresh As System.Windows.Forms.Button
    Private WithEvents m_btnExportPrj As System.Windows.Forms.Button
    Private WithEvents m_btnExportTrb As System.Windows.Forms.Button
    Private WithEvents m_btnExportTrc As System.Windows.Forms.Button
    Private WithEvents m_lblExport As System.Windows.Forms.Label
    Private WithEvents m_lblImport As System.Windows.Forms.Label
    Private WithEvents m_ImportTabs As System.Windows.Forms.TabControl
    Private WithEvents m_tpQuickLoader As System.Windows.Forms.TabPage
    Private WithEvents m_tpBatchLoader As System.Windows.Forms.TabPage
    Private WithEvents m_btnBatchPrj As System.Windows.Forms.Button
    Private WithEvents m_btnBatchTrx As System.Windows.Forms.Button
    Private WithEvents m_btnBatchImport As System.Windows.Forms.Button
    Private WithEvents m_cbBactchOverwrite As System.Windows.Forms.CheckBox
    Private WithEvents m_gbBatchLog As System.Windows.Forms.GroupBox
    Private WithEvents m_gbPreview As System.Windows.Forms.GroupBox
    Private WithEvents m_rtfBatchLog As System.Windows.Forms.RichTextBox
    Private WithEvents m_gridBatchPreview As System.Windows.Forms.DataGridView
    Private WithEvents PrjOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents TrxOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents m_btnBatchTrxRemove As System.Windows.Forms.Button
    Private WithEvents m_lblPrjPreview As System.Windows.Forms.Label
    Private WithEvents m_btnBatchClear As System.Windows.Forms.Button
    Private WithEvents m_Split As SplitContainer
    Friend WithEvents m_colPrj As DataGridViewTextBoxColumn
    Friend WithEvents m_colTrx As DataGridViewTextBoxColumn
    Friend WithEvents m_colCal As DataGridViewTextBoxColumn
    Friend WithEvents m_colCap As DataGridViewTextBoxColumn
    Private WithEvents txtPrefix As LabeledInput
    Private WithEvents cbMerged As System.Windows.Forms.CheckBox
End Class
