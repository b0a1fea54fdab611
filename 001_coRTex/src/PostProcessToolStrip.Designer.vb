<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PostProcessToolStrip
    Inherits CortexToolStrip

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PostProcessToolStrip))
        Me.ToolStripPostProcessTools = New System.Windows.Forms.ToolStrip()
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton()
        Me.tsbRectifyUnNamed = New System.Windows.Forms.ToolStripButton()
        Me.tsbQuickID = New System.Windows.Forms.ToolStripButton()
        Me.tsbRectify = New System.Windows.Forms.ToolStripButton()
        Me.tsbCreateTemplate = New System.Windows.Forms.ToolStripButton()
        Me.tsbTemplateID = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnuTemplateID_AllMarkerSets = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTemplateID_SelectedMS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTemplateID_SelectedMarkers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbTemplateRectify = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnuRectify_AllMarkerSets = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRectify_SelectedMS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRectify_SelectedMarkers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbRigidBodyRectify = New System.Windows.Forms.ToolStripButton()
        Me.tsbMarkerID = New System.Windows.Forms.ToolStripButton()
        Me.tsbExchange = New System.Windows.Forms.ToolStripButton()
        Me.tsbJoinLinear = New System.Windows.Forms.ToolStripButton()
        Me.tsbJoinCubic = New System.Windows.Forms.ToolStripButton()
        Me.tsbRB_Join = New System.Windows.Forms.ToolStripButton()
        Me.tsbJoinVirtual = New System.Windows.Forms.ToolStripButton()
        Me.tsbCalculateVirtualMarkers = New System.Windows.Forms.ToolStripButton()
        Me.tsbSmooth = New System.Windows.Forms.ToolStripButton()
        Me.tsbMakeUnNamed = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteU_n = New System.Windows.Forms.ToolStripButton()
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsbCutInside = New System.Windows.Forms.ToolStripButton()
        Me.tsbCutOutside = New System.Windows.Forms.ToolStripButton()
        Me.tsbPaste = New System.Windows.Forms.ToolStripButton()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsbPPSettings = New System.Windows.Forms.ToolStripButton()
        Me.tsbUndo = New System.Windows.Forms.ToolStripButton()
        Me.tsbHideMarkers = New System.Windows.Forms.ToolStripButton()
        Me.tsbUnHideMarkers = New System.Windows.Forms.ToolStripButton()
        Me.tsbPropJoin6D = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnuPropJoin6d_AllMarkerSets = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPropJoin6d_SelectedMS = New System.Windows.Forms.ToolStripMenuItem()
        Me.IconsAndTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IconsOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripPostProcessTools.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripPostProcessTools
        '
        Me.ToolStripPostProcessTools.AllowItemReorder = True
        resources.ApplyResources(Me.ToolStripPostProcessTools, "ToolStripPostProcessTools")
        Me.ToolStripPostProcessTools.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripPostProcessTools.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripPostProcessTools.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ToolStripPostProcessTools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbHelp, Me.tsbRectifyUnNamed, Me.tsbQuickID, Me.tsbRectify, Me.tsbCreateTemplate, Me.tsbTemplateID, Me.tsbTemplateRectify, Me.tsbRigidBodyRectify, Me.tsbMarkerID, Me.tsbExchange, Me.tsbJoinLinear, Me.tsbJoinCubic, Me.tsbRB_Join, Me.tsbJoinVirtual, Me.tsbCalculateVirtualMarkers, Me.tsbSmooth, Me.tsbMakeUnNamed, Me.tsbDeleteU_n, Me.tsbCopy, Me.tsbCutInside, Me.tsbCutOutside, Me.tsbPaste, Me.tsbSearch, Me.tsbPPSettings, Me.tsbUndo, Me.tsbHideMarkers, Me.tsbUnHideMarkers, Me.tsbPropJoin6D})
        Me.ToolStripPostProcessTools.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStripPostProcessTools.Name = "ToolStripPostProcessTools"
        Me.ToolStripPostProcessTools.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripPostProcessTools.Stretch = True
        '
        'tsbHelp
        '
        Me.tsbHelp.Image = My.Resources.Resources.help_big
        resources.ApplyResources(Me.tsbHelp, "tsbHelp")
        Me.tsbHelp.Name = "tsbHelp"
        '
        'tsbRectifyUnNamed
        '
        Me.tsbRectifyUnNamed.Image = My.Resources.Resources.RectifyUnnamed
        resources.ApplyResources(Me.tsbRectifyUnNamed, "tsbRectifyUnNamed")
        Me.tsbRectifyUnNamed.Name = "tsbRectifyUnNamed"
        '
        'tsbQuickID
        '
        Me.tsbQuickID.Image = My.Resources.Resources.QuickID
        resources.ApplyResources(Me.tsbQuickID, "tsbQuickID")
        Me.tsbQuickID.Name = "tsbQuickID"
        '
        'tsbRectify
        '
        Me.tsbRectify.Image = My.Resources.Resources.Rectify
        resources.ApplyResources(Me.tsbRectify, "tsbRectify")
        Me.tsbRectify.Name = "tsbRectify"
        '
        'tsbCreateTemplate
        '
        Me.tsbCreateTemplate.Image = My.Resources.Resources.CreateTemplate
        resources.ApplyResources(Me.tsbCreateTemplate, "tsbCreateTemplate")
        Me.tsbCreateTemplate.Name = "tsbCreateTemplate"
        '
        'tsbTemplateID
        '
        Me.tsbTemplateID.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTemplateID_AllMarkerSets, Me.mnuTemplateID_SelectedMS, Me.mnuTemplateID_SelectedMarkers})
        Me.tsbTemplateID.Image = My.Resources.Resources.TemplateID
        resources.ApplyResources(Me.tsbTemplateID, "tsbTemplateID")
        Me.tsbTemplateID.Name = "tsbTemplateID"
        '
        'mnuTemplateID_AllMarkerSets
        '
        Me.mnuTemplateID_AllMarkerSets.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.mnuTemplateID_AllMarkerSets, "mnuTemplateID_AllMarkerSets")
        Me.mnuTemplateID_AllMarkerSets.Name = "mnuTemplateID_AllMarkerSets"
        Me.mnuTemplateID_AllMarkerSets.Tag = "0"
        '
        'mnuTemplateID_SelectedMS
        '
        Me.mnuTemplateID_SelectedMS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuTemplateID_SelectedMS.Name = "mnuTemplateID_SelectedMS"
        resources.ApplyResources(Me.mnuTemplateID_SelectedMS, "mnuTemplateID_SelectedMS")
        Me.mnuTemplateID_SelectedMS.Tag = "1"
        '
        'mnuTemplateID_SelectedMarkers
        '
        Me.mnuTemplateID_SelectedMarkers.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuTemplateID_SelectedMarkers.Name = "mnuTemplateID_SelectedMarkers"
        resources.ApplyResources(Me.mnuTemplateID_SelectedMarkers, "mnuTemplateID_SelectedMarkers")
        Me.mnuTemplateID_SelectedMarkers.Tag = "2"
        '
        'tsbTemplateRectify
        '
        Me.tsbTemplateRectify.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRectify_AllMarkerSets, Me.mnuRectify_SelectedMS, Me.mnuRectify_SelectedMarkers})
        Me.tsbTemplateRectify.Image = My.Resources.Resources.TemplateRectify
        resources.ApplyResources(Me.tsbTemplateRectify, "tsbTemplateRectify")
        Me.tsbTemplateRectify.Name = "tsbTemplateRectify"
        '
        'mnuRectify_AllMarkerSets
        '
        resources.ApplyResources(Me.mnuRectify_AllMarkerSets, "mnuRectify_AllMarkerSets")
        Me.mnuRectify_AllMarkerSets.Name = "mnuRectify_AllMarkerSets"
        '
        'mnuRectify_SelectedMS
        '
        Me.mnuRectify_SelectedMS.Name = "mnuRectify_SelectedMS"
        resources.ApplyResources(Me.mnuRectify_SelectedMS, "mnuRectify_SelectedMS")
        '
        'mnuRectify_SelectedMarkers
        '
        Me.mnuRectify_SelectedMarkers.BackColor = System.Drawing.SystemColors.Control
        Me.mnuRectify_SelectedMarkers.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuRectify_SelectedMarkers.Name = "mnuRectify_SelectedMarkers"
        resources.ApplyResources(Me.mnuRectify_SelectedMarkers, "mnuRectify_SelectedMarkers")
        '
        'tsbRigidBodyRectify
        '
        resources.ApplyResources(Me.tsbRigidBodyRectify, "tsbRigidBodyRectify")
        Me.tsbRigidBodyRectify.Image = My.Resources.Resources.RigidBodyRectify
        Me.tsbRigidBodyRectify.Name = "tsbRigidBodyRectify"
        '
        'tsbMarkerID
        '
        Me.tsbMarkerID.Image = My.Resources.Resources.MarkerID
        resources.ApplyResources(Me.tsbMarkerID, "tsbMarkerID")
        Me.tsbMarkerID.Name = "tsbMarkerID"
        '
        'tsbExchange
        '
        Me.tsbExchange.Image = My.Resources.Resources.Exchange
        resources.ApplyResources(Me.tsbExchange, "tsbExchange")
        Me.tsbExchange.Name = "tsbExchange"
        '
        'tsbJoinLinear
        '
        resources.ApplyResources(Me.tsbJoinLinear, "tsbJoinLinear")
        Me.tsbJoinLinear.Image = My.Resources.Resources.JoinLinear
        Me.tsbJoinLinear.Name = "tsbJoinLinear"
        '
        'tsbJoinCubic
        '
        Me.tsbJoinCubic.Image = My.Resources.Resources.JoinCubic
        resources.ApplyResources(Me.tsbJoinCubic, "tsbJoinCubic")
        Me.tsbJoinCubic.Name = "tsbJoinCubic"
        '
        'tsbRB_Join
        '
        resources.ApplyResources(Me.tsbRB_Join, "tsbRB_Join")
        Me.tsbRB_Join.Image = My.Resources.Resources.RBJoin
        Me.tsbRB_Join.Name = "tsbRB_Join"
        '
        'tsbJoinVirtual
        '
        Me.tsbJoinVirtual.Image = My.Resources.Resources.JoinVirtual
        resources.ApplyResources(Me.tsbJoinVirtual, "tsbJoinVirtual")
        Me.tsbJoinVirtual.Name = "tsbJoinVirtual"
        '
        'tsbCalculateVirtualMarkers
        '
        Me.tsbCalculateVirtualMarkers.Image = My.Resources.Resources.CalculateVirtualMarkers
        resources.ApplyResources(Me.tsbCalculateVirtualMarkers, "tsbCalculateVirtualMarkers")
        Me.tsbCalculateVirtualMarkers.Name = "tsbCalculateVirtualMarkers"
        '
        'tsbSmooth
        '
        Me.tsbSmooth.Image = My.Resources.Resources.Smooth
        resources.ApplyResources(Me.tsbSmooth, "tsbSmooth")
        Me.tsbSmooth.Name = "tsbSmooth"
        '
        'tsbMakeUnNamed
        '
        Me.tsbMakeUnNamed.Image = My.Resources.Resources.MakeUnnamed
        resources.ApplyResources(Me.tsbMakeUnNamed, "tsbMakeUnNamed")
        Me.tsbMakeUnNamed.Name = "tsbMakeUnNamed"
        '
        'tsbDeleteU_n
        '
        Me.tsbDeleteU_n.Image = My.Resources.Resources.DeleteU_n
        resources.ApplyResources(Me.tsbDeleteU_n, "tsbDeleteU_n")
        Me.tsbDeleteU_n.Name = "tsbDeleteU_n"
        '
        'tsbCopy
        '
        resources.ApplyResources(Me.tsbCopy, "tsbCopy")
        Me.tsbCopy.Image = My.Resources.Resources.Copy
        Me.tsbCopy.Name = "tsbCopy"
        '
        'tsbCutInside
        '
        Me.tsbCutInside.Image = My.Resources.Resources.Cut
        resources.ApplyResources(Me.tsbCutInside, "tsbCutInside")
        Me.tsbCutInside.Name = "tsbCutInside"
        '
        'tsbCutOutside
        '
        Me.tsbCutOutside.Image = My.Resources.Resources.CutOutside
        resources.ApplyResources(Me.tsbCutOutside, "tsbCutOutside")
        Me.tsbCutOutside.Name = "tsbCutOutside"
        '
        'tsbPaste
        '
        resources.ApplyResources(Me.tsbPaste, "tsbPaste")
        Me.tsbPaste.Image = My.Resources.Resources.Paste
        Me.tsbPaste.Name = "tsbPaste"
        '
        'tsbSearch
        '
        Me.tsbSearch.Image = My.Resources.Resources.Search
        resources.ApplyResources(Me.tsbSearch, "tsbSearch")
        Me.tsbSearch.Name = "tsbSearch"
        '
        'tsbPPSettings
        '
        Me.tsbPPSettings.Image = My.Resources.Resources.Options
        resources.ApplyResources(Me.tsbPPSettings, "tsbPPSettings")
        Me.tsbPPSettings.Name = "tsbPPSettings"
        '
        'tsbUndo
        '
        Me.tsbUndo.Image = My.Resources.Resources.Undo
        resources.ApplyResources(Me.tsbUndo, "tsbUndo")
        Me.tsbUndo.Name = "tsbUndo"
        '
        'tsbHideMarkers
        '
        resources.ApplyResources(Me.tsbHideMarkers, "tsbHideMarkers")
        Me.tsbHideMarkers.Image = My.Resources.Resources.HideMarkers
        Me.tsbHideMarkers.Name = "tsbHideMarkers"
        '
        'tsbUnHideMarkers
        '
        resources.ApplyResources(Me.tsbUnHideMarkers, "tsbUnHideMarkers")
        Me.tsbUnHideMarkers.Image = My.Resources.Resources.UnhideMarkers
        Me.tsbUnHideMarkers.Name = "tsbUnHideMarkers"
        '
        'tsbPropJoin6D
        '
        Me.tsbPropJoin6D.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPropJoin6d_AllMarkerSets, Me.mnuPropJoin6d_SelectedMS})
        resources.ApplyResources(Me.tsbPropJoin6D, "tsbPropJoin6D")
        Me.tsbPropJoin6D.Name = "tsbPropJoin6D"
        '
        'mnuPropJoin6d_AllMarkerSets
        '
        resources.ApplyResources(Me.mnuPropJoin6d_AllMarkerSets, "mnuPropJoin6d_AllMarkerSets")
        Me.mnuPropJoin6d_AllMarkerSets.Name = "mnuPropJoin6d_AllMarkerSets"
        '
        'mnuPropJoin6d_SelectedMS
        '
        Me.mnuPropJoin6d_SelectedMS.Name = "mnuPropJoin6d_SelectedMS"
        resources.ApplyResources(Me.mnuPropJoin6d_SelectedMS, "mnuPropJoin6d_SelectedMS")
        '
        'IconsAndTextToolStripMenuItem
        '
        Me.IconsAndTextToolStripMenuItem.Name = "IconsAndTextToolStripMenuItem"
        resources.ApplyResources(Me.IconsAndTextToolStripMenuItem, "IconsAndTextToolStripMenuItem")
        '
        'IconsOnlyToolStripMenuItem
        '
        Me.IconsOnlyToolStripMenuItem.Name = "IconsOnlyToolStripMenuItem"
        resources.ApplyResources(Me.IconsOnlyToolStripMenuItem, "IconsOnlyToolStripMenuItem")
        '
        'TextOnlyToolStripMenuItem
        '
        Me.TextOnlyToolStripMenuItem.Name = "TextOnlyToolStripMenuItem"
        resources.ApplyResources(Me.TextOnlyToolStripMenuItem, "TextOnlyToolStripMenuItem")
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        resources.ApplyResources(Me.ToolStripSeparator27, "ToolStripSeparator27")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'PostProcessToolStrip
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStripPostProcessTools)
        Me.Name = "PostProcessToolStrip"
        Me.ToolStripPostProcessTools.ResumeLayout(False)
        Me.ToolStripPostProcessTools.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuTemplateID_SelectedMS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTemplateID_SelectedMarkers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRectify_SelectedMS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRectify_SelectedMarkers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IconsAndTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IconsOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbTemplateID As System.Windows.Forms.ToolStripSplitButton
    Private WithEvents tsbTemplateRectify As System.Windows.Forms.ToolStripSplitButton
    Private WithEvents tsbCreateTemplate As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbQuickID As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbMarkerID As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbMakeUnNamed As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbRectifyUnNamed As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbHideMarkers As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbUnHideMarkers As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbRectify As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbExchange As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbRigidBodyRectify As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbUndo As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbPPSettings As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCutInside As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCopy As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbPaste As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbJoinCubic As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbJoinLinear As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbJoinVirtual As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbRB_Join As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbSmooth As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCalculateVirtualMarkers As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDeleteU_n As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCutOutside As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTemplateID_AllMarkerSets As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRectify_AllMarkerSets As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripPostProcessTools As System.Windows.Forms.ToolStrip
    Private WithEvents tsbHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPropJoin6D As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnuPropJoin6d_AllMarkerSets As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPropJoin6d_SelectedMS As System.Windows.Forms.ToolStripMenuItem

End Class
