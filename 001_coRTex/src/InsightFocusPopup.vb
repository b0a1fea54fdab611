' Popup form that guides the user through focusing a camera. For each focus state it shows a
' title, instructions and a picture, and it paints a centred green box sized by a percentage.
' Outside code drives it through SetState, which stores the state and the percentage. RefreshMe,
' hooked to the redraw-graphics event, then rebuilds the text and images. Showing the form
' re-reads the selected camera, refreshes it and calls InsightFocus_Start, while hiding it calls
' InsightFocus_Stop. Camera or collection-source changes decide whether the auto and manual focus
' buttons appear, and those buttons send commands to the selected camera.
Imports DevComponents.DotNetBar

Partial Friend Class InsightFocusPopup
  Inherits SmartForm

  Private m_State As eFocusState = eFocusState.None
  Private m_Value As Integer = 0
  Private m_CurrentImage As PictureBox
  Private m_bNeedsRefresh As Boolean = False
  Dim m_bCanAutoFocus As Boolean = False
  Dim m_iCamera As Integer

  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    coRTex.Events.SelectedCamerasChangedSubscribe(AddressOf CameraChangedHandler)
    coRTex.Events.CollectionSourceChangedSubscribe(Sub() CameraChangedHandler())
    coRTex.Events.DoRedrawGraphicsSubscribe(AddressOf RefreshMe)
  End Sub

  ''' <summary>
  ''' Re-evaluates the focus controls for the selected camera. A hidden popup skips this, because
  ''' VisibleChanged runs it again on show. A camera index of -1, or any source other than
  ''' SOURCE_E1, hides all three focus buttons; otherwise the camera's bFocusControl capability
  ''' decides.
  ''' </summary>
  Private Sub CameraChangedHandler()
    If Not Visible Then Exit Sub
    m_iCamera = GetSelectedCamera()
    Dim CameraCaps As DataTypes.sCameraCapabilities
    If m_iCamera = -1 Then
      m_bCanAutoFocus = False
    Else
      If g_iCollectionSource = SOURCE_E1 Then
        Camera_GetCapabilities(m_iCamera, CameraCaps)
        m_bCanAutoFocus = CameraCaps.bFocusControl
      Else
        m_bCanAutoFocus = False
      End If
    End If

    AutoFocus_Button.Visible = m_bCanAutoFocus
    FocusPlus_Button.Visible = m_bCanAutoFocus
    FocusMinus_Button.Visible = m_bCanAutoFocus

    InsightFocus_Start()
  End Sub


  ''' <summary>
  ''' Returns True only when Condor_GetLensInfo returns nonzero and reports a nonzero manual value.
  ''' A zero return gives False whatever the outputs hold.
  ''' </summary>
  Private Function CanAutoFocus() As Boolean
    Dim uRobotic As UInteger
    Dim uManual As UInteger
    Dim uBottom As UInteger
    Dim uTop As UInteger
    Dim uCurX As UInteger
    Dim uCurY As UInteger
    If Condor_GetLensInfo(m_iCamera, uRobotic, uManual, uBottom, uTop, uCurX, uCurY) <> 0 Then
      If uManual = 0 Then Return False
      Return True
    Else : Return False
    End If
  End Function

  Public Sub RefreshMe()
    'Refresh the popup
    If Not Visible Then Exit Sub

    Select Case m_State
      Case eFocusState.None
      Case eFocusState.GrossFocus_Starting
        Text = My.Resources.strFocusing & " " & My.Resources.strStartGross
        Image.Image = My.Resources.Spectacles
        Instructions_X.TextAlignment = StringAlignment.Near
        Instructions_X.Text = My.Resources.strStartGrossInstr
      Case eFocusState.GrossFocus_Measuring
        Text = My.Resources.strFocusing & " " & My.Resources.strMeasuring
        Instructions_X.TextAlignment = StringAlignment.Near
        Instructions_X.Text = My.Resources.strMeasuringInstr
        Image.Image = My.Resources.Insight2
      Case eFocusState.FineFocus_Start
        Text = My.Resources.strFocusing & " " & My.Resources.strFineFocusing
        Instructions_X.TextAlignment = StringAlignment.Near
        Instructions_X.Text = My.Resources.strFineFocusingInstr
        Image.Image = My.Resources.Insight3
      Case eFocusState.FineFocus_Focusing
        Text = My.Resources.strFocusing & " " & My.Resources.strFineFocusing
        Instructions_X.TextAlignment = StringAlignment.Near
        Instructions_X.Text = My.Resources.strFineFocusingInstr
        Image.Image = My.Resources.Insight4
        Image.Refresh()
      Case eFocusState.FineFocus_FocusIsGood
        Text = My.Resources.strFocusing & " " & My.Resources.strFineFocusing
        ' Only this branch sets centred alignment. The fallback keeps whatever alignment an
        ' earlier state set.
        If m_bCanAutoFocus Then
          Instructions_X.TextAlignment = StringAlignment.Center
          Instructions_X.Text = My.Resources.strAutoFocusCompleted
        Else
          Instructions_X.Text = My.Resources.strFineFocusingInstr
        End If
        Image.Image = My.Resources.Insight4
        Image.Refresh()
    End Select
    InsightFocus_UpdateCameraDisplayBoards()
  End Sub

  ''' <summary>
  ''' Only records the state and percentage. The screen changes on the next RefreshMe, which runs on
  ''' the redraw-graphics event or when the form is shown.
  ''' </summary>
  Public Sub SetState(ByVal State As eFocusState, ByVal Value As Integer)
    m_State = State
    m_Value = Value
    m_bNeedsRefresh = True
  End Sub


  Private Sub Image_Paint(sender As Object, e As PaintEventArgs) Handles Image.Paint
    'This routine computes the boundary for the green box portion of the focus screen based on the percentage
    Try
      ' States whose numeric enum value is below 4 draw no box.
      If m_State < 4 Then Exit Sub
      ' The box is m_Value percent of the image in each dimension, centred. For example, a 200x100
      ' image at 50 gives a 100x50 box at left 50, top 25.
      Dim iHeight As Integer = (Image.Height * m_Value) \ 100
      Dim iWidth As Integer = (Image.Width * m_Value) \ 100
      Dim iTop As Integer = (Image.Height - iHeight) \ 2
      Dim iLeft As Integer = (Image.Width - iWidth) \ 2

      If Me.Width <= 0 OrElse Me.Height <= 0 Then Exit Sub
      Try
        e.Graphics.FillRectangle(Brushes.Green, iLeft, iTop, iWidth, iHeight)
      Catch ex As Exception
      End Try
    Catch ex As Exception
    End Try
  End Sub

  Private Sub InsightFocusPopup_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
    ' CameraChangedHandler runs first so that m_iCamera and m_bCanAutoFocus are current before
    ' RefreshMe chooses the completion text.
    If Visible Then
      CameraChangedHandler()
      RefreshMe()
      InsightFocus_Start()
    Else : InsightFocus_Stop()
    End If
  End Sub

  Private Sub AutoFocus_Button_Click(sender As Object, e As EventArgs) Handles AutoFocus_Button.Click
    AutoFocus_Start()
  End Sub

  Private Sub InsightFocusPopup_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    ' Centres the auto-focus button under the image, with the minus button 2 pixels to its left
    ' and the plus button 3 pixels to its right. For example, with Image.Left 10, image width 200
    ' and button width 40, the button's Left is 10 + 100 - 20 = 90.
    AutoFocus_Button.Left = Image.Left + ((Image.Width \ 2) - (AutoFocus_Button.Width \ 2))
    FocusMinus_Button.Left = AutoFocus_Button.Left - FocusMinus_Button.Width - 2
    FocusPlus_Button.Left = AutoFocus_Button.Right + 3
  End Sub

  Private Sub FocusPlus_Button_Click(sender As Object, e As EventArgs) Handles FocusPlus_Button.Click
    ' Sends a fixed command string to the camera chosen at the last camera check; the minus button
    ' does the same with its own string.
    Eagle_SendStringCommand(m_iCamera, "cmf=65522")
  End Sub

  Private Sub FocusMinus_Button_Click(sender As Object, e As EventArgs) Handles FocusMinus_Button.Click
    Eagle_SendStringCommand(m_iCamera, "cmf=10")
  End Sub
End Class
