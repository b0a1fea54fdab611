<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventDefPopup
    Inherits coRTex.SmartForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EventDefPopup))
        Me.m_EventSplit = New System.Windows.Forms.SplitContainer()
        Me.m_EventGrid = New coRTex.DefGrid()
        Me.m_Editor = New DevComponents.DotNetBar.AdvPropertyGrid()
        Me.btnAdd = New DevComponents.DotNetBar.ButtonX()
        Me.btnAddUserEvent = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddThresholdEvent = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddGaitEvents = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddCamTrak = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddCycle = New DevComponents.DotNetBar.ButtonItem()
        Me.btnRemove = New DevComponents.DotNetBar.ButtonX()
        Me.lblEvents = New System.Windows.Forms.Label()
        Me.lblScripts = New System.Windows.Forms.Label()
        Me.m_ScriptsGrid = New System.Windows.Forms.DataGridView()
        Me.FileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastCompiled = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RuntimeError = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.m_MainSplit = New System.Windows.Forms.SplitContainer()
        Me.btnEventTimeline = New DevComponents.DotNetBar.ButtonX()
        Me.cbAutoLoadScript = New System.Windows.Forms.CheckBox()
        Me.btnCompile = New System.Windows.Forms.Button()
        CType(Me.m_EventSplit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_EventSplit.Panel1.SuspendLayout()
        Me.m_EventSplit.Panel2.SuspendLayout()
        Me.m_EventSplit.SuspendLayout()
        CType(Me.m_Editor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_ScriptsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_MainSplit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_MainSplit.Panel1.SuspendLayout()
        Me.m_MainSplit.Panel2.SuspendLayout()
        Me.m_MainSplit.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_EventSplit
        '
        resources.ApplyResources(Me.m_EventSplit, "m_EventSplit")
        Me.m_EventSplit.BackColor = System.Drawing.SystemColors.Control
        Me.m_EventSplit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.m_EventSplit.Name = "m_EventSplit"
        '
        'm_EventSplit.Panel1
        '
        Me.m_EventSplit.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.m_EventSplit.Panel1.Controls.Add(Me.m_EventGrid)
        resources.ApplyResources(Me.m_EventSplit.Panel1, "m_EventSplit.Panel1")
        '
        'm_EventSplit.Panel2
        '
        Me.m_EventSplit.Panel2.Controls.Add(Me.m_Editor)
        resources.ApplyResources(Me.m_EventSplit.Panel2, "m_EventSplit.Panel2")
        '
        'm_EventGrid
        '
        resources.ApplyResources(Me.m_EventGrid, "m_EventGrid")
        Me.m_EventGrid.ColHeaderText1 = "Index"
        Me.m_EventGrid.ColHeaderText2 = "Name"
        Me.m_EventGrid.HandleSelectionChanged = False
        Me.m_EventGrid.IsEditable = False
        Me.m_EventGrid.Name = "m_EventGrid"
        Me.m_EventGrid.UseHeaderSelection = False
        '
        'm_Editor
        '
        resources.ApplyResources(Me.m_Editor, "m_Editor")
        Me.m_Editor.GridLinesColor = System.Drawing.Color.WhiteSmoke
        Me.m_Editor.Name = "m_Editor"
        Me.m_Editor.PropertySort = DevComponents.DotNetBar.ePropertySort.Categorized
        Me.m_Editor.SearchBoxVisible = False
        Me.m_Editor.ToolbarVisible = False
        '
        'btnAdd
        '
        Me.btnAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnAddUserEvent, Me.btnAddThresholdEvent, Me.btnAddGaitEvents, Me.btnAddCamTrak, Me.btnAddCycle})
        '
        'btnAddUserEvent
        '
        Me.btnAddUserEvent.Name = "btnAddUserEvent"
        resources.ApplyResources(Me.btnAddUserEvent, "btnAddUserEvent")
        '
        'btnAddThresholdEvent
        '
        Me.btnAddThresholdEvent.Name = "btnAddThresholdEvent"
        resources.ApplyResources(Me.btnAddThresholdEvent, "btnAddThresholdEvent")
        '
        'btnAddGaitEvents
        '
        Me.btnAddGaitEvents.Name = "btnAddGaitEvents"
        resources.ApplyResources(Me.btnAddGaitEvents, "btnAddGaitEvents")
        '
        'btnAddCamTrak
        '
        Me.btnAddCamTrak.Name = "btnAddCamTrak"
        resources.ApplyResources(Me.btnAddCamTrak, "btnAddCamTrak")
        '
        'btnAddCycle
        '
        Me.btnAddCycle.Name = "btnAddCycle"
        resources.ApplyResources(Me.btnAddCycle, "btnAddCycle")
        '
        'btnRemove
        '
        Me.btnRemove.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnRemove, "btnRemove")
        Me.btnRemove.Name = "btnRemove"
        '
        'lblEvents
        '
        resources.ApplyResources(Me.lblEvents, "lblEvents")
        Me.lblEvents.Name = "lblEvents"
        '
        'lblScripts
        '
        resources.ApplyResources(Me.lblScripts, "lblScripts")
        Me.lblScripts.Name = "lblScripts"
        '
        'm_ScriptsGrid
        '
        Me.m_ScriptsGrid.AllowUserToAddRows = False
        Me.m_ScriptsGrid.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.m_ScriptsGrid, "m_ScriptsGrid")
        Me.m_ScriptsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.m_ScriptsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.m_ScriptsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FileName, Me.LastCompiled, Me.RuntimeError})
        Me.m_ScriptsGrid.Name = "m_ScriptsGrid"
        Me.m_ScriptsGrid.ReadOnly = True
        Me.m_ScriptsGrid.RowHeadersVisible = False
        Me.m_ScriptsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'FileName
        '
        resources.ApplyResources(Me.FileName, "FileName")
        Me.FileName.Name = "FileName"
        Me.FileName.ReadOnly = True
        Me.FileName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FileName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'LastCompiled
        '
        Me.LastCompiled.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.LastCompiled, "LastCompiled")
        Me.LastCompiled.Name = "LastCompiled"
        Me.LastCompiled.ReadOnly = True
        '
        'RuntimeError
        '
        resources.ApplyResources(Me.RuntimeError, "RuntimeError")
        Me.RuntimeError.Name = "RuntimeError"
        Me.RuntimeError.ReadOnly = True
        '
        'm_MainSplit
        '
        Me.m_MainSplit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.m_MainSplit, "m_MainSplit")
        Me.m_MainSplit.Name = "m_MainSplit"
        '
        'm_MainSplit.Panel1
        '
        Me.m_MainSplit.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.m_MainSplit.Panel1.Controls.Add(Me.btnEventTimeline)
        Me.m_MainSplit.Panel1.Controls.Add(Me.btnRemove)
        Me.m_MainSplit.Panel1.Controls.Add(Me.btnAdd)
        Me.m_MainSplit.Panel1.Controls.Add(Me.m_EventSplit)
        Me.m_MainSplit.Panel1.Controls.Add(Me.lblEvents)
        '
        'm_MainSplit.Panel2
        '
        Me.m_MainSplit.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.m_MainSplit.Panel2.Controls.Add(Me.cbAutoLoadScript)
        Me.m_MainSplit.Panel2.Controls.Add(Me.btnCompile)
        Me.m_MainSplit.Panel2.Controls.Add(Me.m_ScriptsGrid)
        Me.m_MainSplit.Panel2.Controls.Add(Me.lblScripts)
        '
        'btnEventTimeline
        '
        Me.btnEventTimeline.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnEventTimeline, "btnEventTimeline")
        Me.btnEventTimeline.Name = "btnEventTimeline"
        '
        'cbAutoLoadScript
        '
        resources.ApplyResources(Me.cbAutoLoadScript, "cbAutoLoadScript")
        Me.cbAutoLoadScript.Checked = True
        Me.cbAutoLoadScript.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoLoadScript.Name = "cbAutoLoadScript"
        Me.cbAutoLoadScript.UseVisualStyleBackColor = True
        '
        'btnCompile
        '
        resources.ApplyResources(Me.btnCompile, "btnCompile")
        Me.btnCompile.Name = "btnCompile"
        Me.btnCompile.UseVisualStyleBackColor = True
        '
        'EventDefPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.m_MainSplit)
        Me.HelpButton = True
        Me.HelpFile = "EventDefPopup"
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EventDefPopup"
        Me.m_EventSplit.Panel1.ResumeLayout(False)
        Me.m_EventSplit.Panel2.ResumeLayout(False)
        CType(Me.m_EventSplit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_EventSplit.ResumeLayout(False)
        CType(Me.m_Editor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_ScriptsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_MainSplit.Panel1.ResumeLayout(False)
        Me.m_MainSplit.Panel1.PerformLayout()
        Me.m_MainSplit.Panel2.ResumeLayout(False)
        Me.m_MainSplit.Panel2.PerformLayout()
        CType(Me.m_MainSplit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_MainSplit.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lblEvents As System.Windows.Forms.Label
    Private WithEvents lblScripts As System.Windows.Forms.Label
    Private WithEvents m_ScriptsGrid As System.Windows.Forms.DataGridView
    Private WithEvents m_EventSplit As System.Windows.Forms.SplitContainer
    Private WithEvents m_MainSplit As System.Windows.Forms.SplitContainer
    Private WithEvents btnCompile As System.Windows.Forms.Button
    Private WithEvents cbAutoLoadScript As System.Windows.Forms.CheckBox
    Private WithEvents btnAdd As DevComponents.DotNetBar.ButtonX
    Private WithEvents btnRemove As DevComponents.DotNetBar.ButtonX
    Friend WithEvents FileName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastCompiled As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RuntimeError As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents btnEventTimeline As DevComponents.DotNetBar.ButtonX
    Private WithEvents m_Editor As DevComponents.DotNetBar.AdvPropertyGrid
    Private WithEvents m_EventGrid As coRTex.DefGrid
    Private WithEvents btnAddUserEvent As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddThresholdEvent As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddCycle As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddGaitEvents As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddCamTrak As DevComponents.DotNetBar.ButtonItem
End Class
