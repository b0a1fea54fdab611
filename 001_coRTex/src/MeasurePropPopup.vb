' Measures a prop model, or updates its measurement, over a chosen frame range by passing the
' origin choice and that range to native EVaRT calls. Each time the popup is shown or the main
' marker set changes, it checks that a main marker set exists and that the model is a prop
' skeleton, and hides itself otherwise. It then shows the model name and recomputes the range.
' Refresh_FrameRange fills m_iLo and m_iHi from the checked frames option, and both buttons read
' those stored values.
Option Strict Off
Option Explicit On
Friend Class MeasurePropPopup
    Inherits SmartForm
    ''' <summary>
    ''' Inclusive frame bounds, always set together by Refresh_FrameRange.
    ''' </summary>
    Dim m_iLo As Integer
    Dim m_iHi As Integer
    Dim m_iOriginOption As Integer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The subscription lasts as long as the form, but the handler returns early while the form
        ' is hidden.
        coRTex.Events.MainMarkerSetChangedSubscribe(New coRTex.Events.OnMainMarkerSetChangedEventHandler(AddressOf MainMarkerSetChanged_Handler))

        ' The default option takes the loaded tracks' low and high frames.
        _FramesOption_2.Checked = True
        OriginOption.SelectedIndex = 2

    End Sub

    Private Sub MainMarkerSetChanged_Handler()
        If Not Visible Then Exit Sub
        Refresh_MainMarkerSet()
    End Sub

    ''' <summary>
    ''' Lets callers refresh the range after the current frame moves, since option 0 copies that
    ''' frame only when refreshed.
    ''' </summary>
    Public Sub RefreshMe()
        If Not Visible Then Exit Sub
        Refresh_FrameRange()
    End Sub
    Private Sub Refresh_MainMarkerSet()
        Dim iMarkerSet = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CAP_POST, 0)

        ' A negative index means there is no main marker set to measure.
        If iMarkerSet < 0 Then
            Visible = False
            Exit Sub
        End If

        ' A model that is not a prop hides this popup and hands off to the template popup instead.
        If (EVaRT_dll_Declarations.Model_GetSkeletonType() <> EVaRT_dll_Declarations.ModelSkeleton.SKELETON_PROP) Then
            Visible = False
            CreateTemplatePopup.LoadOrPop(Nothing)
            Exit Sub
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Update the Marker Set name shown to match the current Prop
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim sName As System.Text.StringBuilder = New System.Text.StringBuilder(256)
        EVaRT_dll_Declarations.Model_GetName(sName)
        Name_MyTextEdit.SetText((sName.ToString))

        Refresh_FrameRange()

    End Sub

    Private Sub MeasurePropButton_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MeasurePropButton.Click

        ''''''''''''''''''''''''''''''''''''''''
        'Measure the Prop
        ''''''''''''''''''''''''''''''''''''''''
        If EVaRT_dll_Declarations.Post_MeasureProp(OriginOption.SelectedIndex, m_iLo, m_iHi) <> 0 Then
            MsgBox("Prop has not been measured")
            Exit Sub
        End If
        MsgBox("Prop has been measured.")

    End Sub

    Private Sub FramesOption_Click(ByVal sender As Object, ByVal eventArgs As EventArgs) Handles _FramesOption_3.Click, _FramesOption_2.Click, _FramesOption_1.Click, _FramesOption_0.Click

        Refresh_FrameRange()

    End Sub

    Private Sub UpdateMeasurementButton_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles UpdateMeasurementButton.Click

        If EVaRT_dll_Declarations.Post_UpdatePropMeasurement(OriginOption.SelectedIndex, m_iLo, m_iHi) <> 0 Then
            MsgBox("Prop measurement has NOT been updated.")
        Else
            MsgBox("Prop measurement has been updated.")
            ' Only a successful update closes the popup, so a failed one can be retried.
            Visible = False
        End If

    End Sub

    Private Sub Refresh_FrameRange()

        If _FramesOption_0.Checked Then
            m_iLo = EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber
            m_iHi = m_iLo
        ElseIf _FramesOption_1.Checked Then
            m_iLo = EVaRT_dll_Declarations.Post_GetRangeLo
            m_iHi = EVaRT_dll_Declarations.Post_GetRangeHi
        ElseIf _FramesOption_2.Checked Then
            m_iLo = EVaRT_dll_Declarations.LoadedTracks_GetLowFrame
            m_iHi = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame
        ElseIf _FramesOption_3.Checked Then
            m_iLo = 0
            ' Covers the whole take: 500 frames gives 0 to 499.
            m_iHi = EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames - 1
        End If

        CompleteFramesLabel.Text = EVaRT_dll_Declarations.Template_CompleteFrames(m_iLo, m_iHi)
        ' Bounds are inclusive, so lo 10 and hi 20 shows 11.
        TotalFramesLabel.Text = m_iHi - m_iLo + 1
    End Sub

    Private Sub Name_MyTextEdit_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Name_MyTextEdit.Change
        EVaRT_dll_Declarations.Model_SetName(Name_MyTextEdit.Text)
        ' Notifies every subscriber of the rename, including this popup.
        coRTex.Events.RaiseOnMainMarkerSetChanged()

    End Sub

    ''' <summary>
    ''' Refreshing on show picks up changes made while the handlers were skipping work.
    ''' </summary>
    Private Sub MeasurePropPopup_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            Refresh_MainMarkerSet()
        End If
    End Sub
End Class
