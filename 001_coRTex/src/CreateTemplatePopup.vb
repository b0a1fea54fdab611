' Builds or extends a segmented body template over a chosen range of frames by calling into the
' native DLL. Each time the form is shown or reloaded, and whenever the main marker set changes
' while it is visible, it checks that a marker set exists and sends prop skeletons to
' MeasurePropPopup. It then loads the model name and recomputes the frame range.
' Refresh_FrameRange stores the inclusive range in m_iLo and m_iHi, and both the create and extend
' buttons pass that pair to the DLL. Editing the name writes it back to the model and raises the
' marker-set-changed event, which this form also listens to.
Imports coRTex.Enums
Imports System.Text
Imports coRTex.EventHandlerVariables


Friend Class CreateTemplatePopup
    Inherits SmartForm


    Private Const RIGID As Short = 1
    ''' <summary>
    ''' The template type passed to every template call in this form.
    ''' </summary>
    Private Const SEGMENTED As Short = 3


    ''' <summary>
    ''' The range is inclusive at both ends, so the total shown is m_iHi - m_iLo + 1. For example, 0
    ''' to 99 gives 100 frames.
    ''' </summary>
    Private m_iLo As Integer        'low end of range of frames to consider
    Private m_iHi As Integer        'high end of frames range to consider
    Private m_iType As Integer        'button just clicked

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf MainMarkerSetChanged_Handler)
        ' Starts on the full loaded-track range, so a range option is already chosen before the
        ' first refresh.
        _FramesOption_2.Checked = True
    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        Refresh_MainMarkerSet()
    End Sub

    Private Sub MainMarkerSetChanged_Handler()
        ' Events are ignored while the form is hidden, because VisibleChanged runs a full refresh
        ' when the form is shown again.
        If Not Visible Then
            Return
        End If

        Refresh_MainMarkerSet()
    End Sub

    Public Sub RefreshMe()
        If Not Visible Then
            Return
        End If

        Refresh_FrameRange()
    End Sub

    Private Sub Refresh_MainMarkerSet()
        ' A negative result means no main marker set, and the form hides itself.
        If (EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CAP_POST, 0) < 0) Then
            MsgBox("No MarkerSet Selected", MsgBoxStyle.OkOnly, Nothing)
            Visible = False
            Return
        End If

        Dim type As Integer
        type = EVaRT_dll_Declarations.Model_GetSkeletonType()

        ' Prop skeletons are measured by a different popup, so this one hides and hands over.
        If type = ModelSkeleton.SKELETON_PROP Then
            Visible = False
            MeasurePropPopup.LoadOrPop()
            Return
        End If

        Dim modelName As StringBuilder
        ' Buffer of 256 characters for the DLL to fill with the model name.
        modelName = New StringBuilder(256)
        EVaRT_dll_Declarations.Model_GetName(modelName)
        Name_MyTextEdit.SetText(modelName.ToString)
        SavePose_CheckBox.Checked = False 'Don't save before extending.

        ' Extend is only offered when a segmented template already exists.
        If EVaRT_dll_Declarations.Model_TemplateExists(SEGMENTED) <> 0 Then ' there exist a bodyplan template that can be extended
            ExtendTemplateButton.Enabled = True
        Else
            ExtendTemplateButton.Enabled = False
        End If

        CheckBoxShowLinks.Visible = True
        SavePose_CheckBox.Visible = True
        Refresh_FrameRange()
        ShowAllLinks(CheckBoxShowLinks.Checked)
    End Sub
    Private Sub CreateTemplateButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CreateTemplateButton.Click
        ' When saving the pose is requested, the pose must be stored first, and a failure stops
        ' before any template is built. Otherwise any stored model pose is deleted.
        If SavePose_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked Then
            If EVaRT_dll_Declarations.PoseID_SetModelPose() = OK Then
            Else
                MsgBox("Template not updated", MsgBoxStyle.OkOnly, Nothing)
                Return
            End If
        Else
            EVaRT_dll_Declarations.PoseID_DeleteModelPose()
        End If

        ' Uses the range from the last Refresh_FrameRange call.
        If Not EVaRT_dll_Declarations.Post_CreateTemplate(SEGMENTED, m_iLo, m_iHi) = OK Then
            MsgBox("Template has not been created.", MsgBoxStyle.OkOnly, Nothing)
        Else
            ShowAllLinks(CheckBoxShowLinks.Checked)

            MsgBox("Template has been created.", MsgBoxStyle.OkOnly, Nothing)
            Visible = False
        End If
    End Sub
    Private Sub FramesOption_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles _FramesOption_1.Click, _FramesOption_0.Click, _FramesOption_2.Click, _FramesOption_3.Click
        ' Only the option that is now checked refreshes the range.
        If sender.Checked Then Refresh_FrameRange()
    End Sub
    Private Sub ExtendTemplateButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExtendTemplateButton.Click

        ' Unlike create, an unchecked box leaves any stored pose in place.
        If SavePose_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked Then
            If EVaRT_dll_Declarations.PoseID_SetModelPose() = OK Then
            Else
                MsgBox("Template not updated", MsgBoxStyle.OkOnly, Nothing)
                Return
            End If
        End If

        If Not EVaRT_dll_Declarations.Post_ExtendTemplate(SEGMENTED, m_iLo, m_iHi) = OK Then
            MsgBox("Body template has not been extended", MsgBoxStyle.OkOnly, Nothing)
        Else
            ShowAllLinks(CheckBoxShowLinks.Checked)

            MsgBox("Body template has been extended.", MsgBoxStyle.OkOnly, Nothing)
            Visible = False
        End If
    End Sub

    Private Sub Refresh_FrameRange()
        ' Option 0 is the current frame only, 1 the post range, 2 the loaded low to high frames,
        ' and 3 every frame from 0. For 500 frames, option 3 gives 0 to 499.
        If _FramesOption_0.Checked Then
            m_iLo = EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber()
            m_iHi = m_iLo
        ElseIf _FramesOption_1.Checked Then
            m_iLo = EVaRT_dll_Declarations.Post_GetRangeLo()
            m_iHi = EVaRT_dll_Declarations.Post_GetRangeHi()
        ElseIf _FramesOption_2.Checked Then
            m_iLo = EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()
            m_iHi = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame()
        ElseIf _FramesOption_3.Checked Then
            m_iLo = 0
            m_iHi = EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames() - 1
        End If

        ' The DLL counts the complete frames within the inclusive range.
        CompleteFramesLabel.Text = EVaRT_dll_Declarations.Template_CompleteFrames(m_iLo, m_iHi)
        TotalFramesLabel.Text = m_iHi - m_iLo + 1
    End Sub


    Private Sub CheckBoxShowLinks_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxShowLinks.CheckedChanged
        ShowAllLinks(CheckBoxShowLinks.Checked)
    End Sub


    Private Sub ShowAllLinks(ByVal bShow As Boolean)
        ' Selects or clears all model links according to the checkbox, then asks for a 3D redraw.
        EVaRT_dll_Declarations.Model_SelectAllLinks(CheckBoxShowLinks.Checked)
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw2(TYPE_3D, 7)
    End Sub


    Private Sub Name_MyTextEdit_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles Name_MyTextEdit.Change
        ' Raising the event lets other listeners pick up the new name.
        EVaRT_dll_Declarations.Model_SetName(Name_MyTextEdit.Text)
        coRTex.Events.RaiseOnMainMarkerSetChanged()
    End Sub

    Private Sub CreateTemplatePopup_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then
            ' Showing the form always runs the full marker-set check and refresh.
            Refresh_MainMarkerSet()
        End If
    End Sub
End Class
