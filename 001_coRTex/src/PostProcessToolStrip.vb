' A toolstrip that hands each button click to a matching PostProcessTools routine and keeps its
' own state for only a few things. Three split buttons (template ID, template rectify and prop
' join 6D) each store a scope choice in a public field, set from their drop-down menus. RefreshMe
' rebuilds the Undo button's enabled state and the Search and Smooth captions from PostSettings
' and the native undo count, then hands off to the base class. Option Compare Text makes string
' comparisons in this file, such as the empty-caption test in RefreshMe, case-insensitive.
Option Compare Text

Imports Microsoft.WindowsAPICodePack.Shell
Imports TxTextControl
Imports Microsoft.WindowsAPICodePack.Dialogs

Friend Class PostProcessToolStrip
    Inherits CortexToolStrip
    ''' <summary>
    ''' InitializeComponent must run first, because InitToolStrip receives the designer-created
    ''' ToolStripPostProcessTools. The base class also gets a settings key name, the POSTPROCESSMODE
    ''' mode and ShowSettings as the callback that opens this strip's settings.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitToolStrip(ToolStripPostProcessTools, "PostProcessToolStripSettings", POSTPROCESSMODE, AddressOf ShowSettings, True)
    End Sub
    ''' <summary>
    ''' The settings popup is loaded or brought up on the POST tab first, and only then is the post
    ''' settings page switched to its toolstrip tab, so the user lands on the page that configures
    ''' this strip.
    ''' </summary>
    Private Sub ShowSettings()
        SettingsPopup.LoadOrPop(SettingsPopup.TabID.POST, SettingsPopup.TabID.LAST_SHOWN)
        PostSettings.SetTab(PostSettings.TAB_TOOLSTRIP)
    End Sub
    ''' <summary>
    ''' RefreshMe writes this property from the native undo count, so the button's state is only as
    ''' fresh as the last refresh.
    ''' </summary>
    Public Property UndoEnabled() As Boolean
        Get
            Return tsbUndo.Enabled
        End Get
        Set(ByVal value As Boolean)
            tsbUndo.Enabled = value
        End Set
    End Property

#Region "Click Events"

    ''' <summary>
    ''' Each handler in this region holds no state of its own and forwards directly to one
    ''' PostProcessTools routine, so the actual post-processing behaviour lives there.
    ''' </summary>
    Private Sub ToolStripButtonRectify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRectify.Click
        PostProcessTools.PPT_Rectify()
    End Sub
    Private Sub ToolStripButtonHideMarkers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHideMarkers.Click
        PostProcessTools.PPT_HideMarkers()
    End Sub
    Private Sub ToolStripButtonUnHideMarkers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUnHideMarkers.Click
        PostProcessTools.PPT_UnHideMarkers()
    End Sub
    Private Sub ToolStripButtonMakeUnNamed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMakeUnNamed.Click
        PostProcessTools.PPT_MakeUnnamed()
    End Sub
    Private Sub ToolStripButtonCreateTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCreateTemplate.Click
        PostProcessTools.PPT_CreateTemplate()
    End Sub
    Private Sub ToolStripButtonRigidBodyRectify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRigidBodyRectify.Click
        PostProcessTools.PPT_RigidBodyRectify()
    End Sub
    Private Sub ToolStripButtonCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCopy.Click
        PostProcessTools.PPT_Copy()
    End Sub
    Private Sub ToolStripButtonPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPaste.Click
        PostProcessTools.PPT_Paste()
    End Sub
    Private Sub ToolStripButtonRB_Join_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRB_Join.Click
        PostProcessTools.PPT_RBJoin()
    End Sub
    Private Sub ToolStripButtonCutOutside_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCutOutside.Click
        PostProcessTools.PPT_CutOutside()
    End Sub
    Private Sub ToolStripButtonExchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExchange.Click
        PostProcessTools.PPT_Exchange()
    End Sub
    Private Sub ToolStripButtonSmooth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSmooth.Click
        PostProcessTools.PPT_Smooth()
    End Sub
    Private Sub ToolStripButtonJoinCubic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbJoinCubic.Click
        PostProcessTools.PPT_JoinCubic()
    End Sub
    Private Sub ToolStripButtonJoinLinear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbJoinLinear.Click
        PostProcessTools.PPT_JoinLinear()
    End Sub
    Private Sub ToolStripButtonJoinVirtual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbJoinVirtual.Click
        PostProcessTools.PPT_JoinVirtual()
    End Sub
    Private Sub ToolStripButtonUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUndo.Click
        PostProcessTools.PPT_Undo()
    End Sub
    Private Sub ToolStripButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        ' Holding Ctrl while clicking searches backward (-1); a plain click searches forward (+1).
        ' ModifierKeys is read when the Click handler runs, not when the mouse went down.
        If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            PostProcessTools.PPT_Search(-1)
        Else
            PostProcessTools.PPT_Search(+1)
        End If
    End Sub
    Private Sub ToolStripButtonDeleteU_n_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeleteU_n.Click
        PostProcessTools.PPT_DeleteU_n()
    End Sub

    Private Sub ToolStripButtonCalculateVirtualMarkers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCalculateVirtualMarkers.Click
        PostProcessTools.PPT_CalculateVirtualMarkers(1)
    End Sub
#End Region

    ''' <summary>
    ''' Scope a split-button operation works on: every marker set, only the selected marker set, or
    ''' only the selected markers.
    ''' </summary>
    Public Enum ID_OPTION
        ALL_MARKERSETS
        SELECTED_MARKERSET
        SELECTED_MARKERS
    End Enum

    Private m_bUseAllMarkers_TemplateRectify As Integer = 1
    Private m_bUseAllMarkers_TemplateID As Integer = 1

    ''' <summary>
    ''' Each of the three split buttons owns one of these fields, and only its own drop-down
    ''' handlers write it. All start at ALL_MARKERSETS; they are public so other code can read the
    ''' current scope.
    ''' </summary>
    Public m_TemplateID_Option As ID_OPTION = ID_OPTION.ALL_MARKERSETS
    Public m_TemplateRectify_Option As ID_OPTION = ID_OPTION.ALL_MARKERSETS
    Public m_PropJoin6D_Option As ID_OPTION = ID_OPTION.ALL_MARKERSETS
    ''' <summary>
    ''' Every scope menu handler keeps three things in step: the split button's tooltip, the bold
    ''' font on the chosen item with normal fonts on its siblings, and the option field. Adding a
    ''' scope means updating all three in every handler of that group.
    ''' </summary>
    Private Sub mnuID_AllMarkerSets_Click(sender As System.Object, e As System.EventArgs) Handles mnuTemplateID_AllMarkerSets.Click
        tsbTemplateID.ToolTipText = My.Resources.Resources.strTemplateID + " -- " + My.Resources.Resources.strSelected + My.Resources.Resources.strAll + My.Resources.Resources.strMarkerSets
        mnuTemplateID_AllMarkerSets.Font = m_BoldFont
        mnuTemplateID_SelectedMS.Font = m_NormalFont
        mnuTemplateID_SelectedMarkers.Font = m_NormalFont
        m_TemplateID_Option = ID_OPTION.ALL_MARKERSETS
    End Sub
    Private Sub mnuID_SelectedMS_Click(sender As System.Object, e As System.EventArgs) Handles mnuTemplateID_SelectedMS.Click
        tsbTemplateID.ToolTipText = My.Resources.Resources.strTemplateID + " -- " + My.Resources.Resources.strSelected + My.Resources.Resources.strMarkerSet
        mnuTemplateID_AllMarkerSets.Font = m_NormalFont
        mnuTemplateID_SelectedMS.Font = m_BoldFont
        mnuTemplateID_SelectedMarkers.Font = m_NormalFont
        m_TemplateID_Option = ID_OPTION.SELECTED_MARKERSET
    End Sub
    Private Sub mnuID_SelectedMarkers_Click(sender As System.Object, e As System.EventArgs) Handles mnuTemplateID_SelectedMarkers.Click
        tsbTemplateID.ToolTipText = My.Resources.Resources.strTemplateID + " -- " + My.Resources.Resources.strSelected + My.Resources.Resources.strMarkers
        mnuTemplateID_AllMarkerSets.Font = m_NormalFont
        mnuTemplateID_SelectedMS.Font = m_NormalFont
        mnuTemplateID_SelectedMarkers.Font = m_BoldFont
        m_TemplateID_Option = ID_OPTION.SELECTED_MARKERS
    End Sub
    ''' <summary>
    ''' Click on a split button fires for both the main part and the arrow part. ButtonPressed is
    ''' true only for the main part, so opening the drop-down to change scope does not run template
    ''' ID.
    ''' </summary>
    Private Sub tbTemplateID_Click(sender As System.Object, e As System.EventArgs) Handles tsbTemplateID.Click
        Dim tb As ToolStripSplitButton = DirectCast(sender, ToolStripSplitButton)
        If (tb.ButtonPressed) Then
            PostProcessTools.PPT_Template_ID()
        End If
    End Sub
    Private Sub mnuRectify_AllMarkerSets_Click(sender As System.Object, e As System.EventArgs) Handles mnuRectify_AllMarkerSets.Click
        tsbTemplateRectify.ToolTipText = My.Resources.Resources.strTemplateRectify + " -- " + My.Resources.Resources.strAll + My.Resources.Resources.strMarkerSets
        mnuRectify_AllMarkerSets.Font = m_BoldFont
        mnuRectify_SelectedMS.Font = m_NormalFont
        mnuRectify_SelectedMarkers.Font = m_NormalFont
        m_TemplateRectify_Option = ID_OPTION.ALL_MARKERSETS
    End Sub
    ''' <summary>
    ''' Handles the selected-marker-set menu item and sets SELECTED_MARKERSET, whatever the method
    ''' name suggests.
    ''' </summary>
    Private Sub mnuRectify_AllMarkers_Click(sender As System.Object, e As System.EventArgs) Handles mnuRectify_SelectedMS.Click
        tsbTemplateRectify.ToolTipText = My.Resources.Resources.strTemplateRectify + " -- " + My.Resources.Resources.strSelected + My.Resources.Resources.strMarkerSet
        mnuRectify_AllMarkerSets.Font = m_NormalFont
        mnuRectify_SelectedMS.Font = m_BoldFont
        mnuRectify_SelectedMarkers.Font = m_NormalFont
        m_TemplateRectify_Option = ID_OPTION.SELECTED_MARKERSET
    End Sub
    Private Sub mnuRectify_SelectedMarkersOption_Click(sender As System.Object, e As System.EventArgs) Handles mnuRectify_SelectedMarkers.Click
        tsbTemplateRectify.ToolTipText = My.Resources.Resources.strTemplateRectify + " -- " + My.Resources.Resources.strSelected + My.Resources.Resources.strMarkers
        mnuRectify_AllMarkerSets.Font = m_NormalFont
        mnuRectify_SelectedMS.Font = m_NormalFont
        mnuRectify_SelectedMarkers.Font = m_BoldFont
        m_TemplateRectify_Option = ID_OPTION.SELECTED_MARKERS
    End Sub
    ''' <summary>
    ''' Same ButtonPressed guard as template ID: only a press on the main part runs template
    ''' rectify, not opening the scope menu.
    ''' </summary>
    Private Sub tbTemplateRectify_Click(sender As System.Object, e As System.EventArgs) Handles tsbTemplateRectify.Click
        Dim tb As ToolStripSplitButton = DirectCast(sender, ToolStripSplitButton)
        If (tb.ButtonPressed) Then
            PostProcessTools.PPT_TemplateRectify()
        End If
    End Sub
    ''' <summary>
    ''' Prop join 6D offers just two scopes, all marker sets and the selected marker set, so only
    ''' two menu fonts are toggled. Its tooltip prefix is a literal string rather than a resource.
    ''' </summary>
    Private Sub mnuPropJoin6D_AllMarkerSets_Click(sender As System.Object, e As System.EventArgs) Handles mnuPropJoin6d_AllMarkerSets.Click
        tsbPropJoin6D.ToolTipText = "Prop Join 6D -- " + My.Resources.Resources.strAll + My.Resources.Resources.strMarkerSets
        mnuPropJoin6d_AllMarkerSets.Font = m_BoldFont
        mnuPropJoin6d_SelectedMS.Font = m_NormalFont
        m_PropJoin6D_Option = ID_OPTION.ALL_MARKERSETS
    End Sub
    Private Sub mnuPropJoin6D_SelectedMS_Click(sender As System.Object, e As System.EventArgs) Handles mnuPropJoin6d_SelectedMS.Click
        tsbPropJoin6D.ToolTipText = "Prop Join 6D -- " + My.Resources.Resources.strSelected + My.Resources.Resources.strMarkerSets
        mnuPropJoin6d_AllMarkerSets.Font = m_NormalFont
        mnuPropJoin6d_SelectedMS.Font = m_BoldFont
        m_PropJoin6D_Option = ID_OPTION.SELECTED_MARKERSET
    End Sub
    ''' <summary>
    ''' Guarded by ButtonPressed like the other split buttons, so only the main part triggers prop
    ''' join 6D.
    ''' </summary>
    Private Sub tsbPropJoin6D_Click(sender As Object, e As EventArgs) Handles tsbPropJoin6D.Click
        Dim tb As ToolStripSplitButton = DirectCast(sender, ToolStripSplitButton)
        If (tb.ButtonPressed) Then
            PostProcessTools.PPT_PropJoin6D()
        End If
    End Sub
    Private Sub ToolStripButtonOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPPSettings.Click
        PostProcessTools.PPT_Options()
    End Sub
    Private Sub ToolStripButtonCutInside_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCutInside.Click
        PostProcessTools.PPT_CutInside()
    End Sub
    Private Sub ToolStripButtonRectifyUnNamed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRectifyUnNamed.Click
        PostProcessTools.PPT_RectifyUnnamed()
    End Sub
    Private Sub ToolStripButtonQuickID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbQuickID.Click
        PostProcessTools.PPT_QuickID()
    End Sub
    Private Sub ToolStripButtonMarkerID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMarkerID.Click
        PostProcessTools.PPT_MarkerID()
    End Sub
    Private Sub tsbHelp_Click(sender As System.Object, e As System.EventArgs) Handles tsbHelp.Click
        PanelHelp.LoadOrPop("Post Process Tool Strip Popup Help", "Settings_PostToolStrip")
    End Sub


    ''' <summary>
    ''' Until g_bInit is true, only the base layout runs and the captions and undo state are left
    ''' untouched. After that, base RefreshMe runs last, once the captions below have been set.
    ''' </summary>
    Public Overrides Sub RefreshMe()
        ' While g_bInit is false, only the base class lays out the strip.
        If Not g_bInit Then MyBase.RefreshMe() : Return

        ' Undo is enabled exactly when the native post-undo query reports a nonzero number of
        ' available steps.
        UndoEnabled = EVaRT_dll_Declarations.PostUndo_GetNumberAvailable() <> 0

        ' Builds the search caption suffix from the enabled criteria in a fixed order: gaps, then
        ' spikes, then acceleration. For example, gaps plus acceleration gives the search text, a
        ' line break, then the two abbreviations joined inside parentheses.
        Dim st As String = ""
        If PostSettings.SearchForGaps Then st += My.Resources.Resources.strGapsAbbr
        If PostSettings.SearchForSpikes Then st += My.Resources.Resources.strSpikesAbbr
        If PostSettings.SearchForBigAccel Then st += My.Resources.Resources.strAccelerationAbbr
        ' With no criteria enabled, the caption is the plain search text with no second line.
        If st = "" Then
            tsbSearch.Text = My.Resources.Resources.strSearch
        Else
            tsbSearch.Text = My.Resources.Resources.strSearch + vbCrLf + "(" + st + ")"
        End If

        ' st is reused for the smooth caption, so it must be reset here or the search
        ' abbreviations would leak into it.
        st = ""
        ' For Butterworth, the cutoff is shown as a whole number of hertz using CInt, which rounds
        ' halves to even. A SmoothFreq of 6.5 shows "(6Hz)" and 7.5 shows "(8Hz)".
        If PostSettings.FilterType = PostSettings.FilterTypes.BUTTERWORTH Then
            st = "(" + CStr(CInt(PostSettings.SmoothFreq)) + "Hz)"
        ElseIf PostSettings.FilterType = PostSettings.FilterTypes.THREE_POINT Then
            st = "(3-Pt)"
        ElseIf PostSettings.FilterType = PostSettings.FilterTypes.FIVE_POINT Then
            st = "(5-Pt)"
        End If
        ' Any other filter type leaves st empty, so the caption becomes the smooth text followed
        ' by a bare line break.
        tsbSmooth.Text = My.Resources.Resources.strSmooth + vbCrLf + st

        MyBase.RefreshMe()
    End Sub
End Class
