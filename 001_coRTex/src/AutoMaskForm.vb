' Runs automatic masking in up to two stages. StartMasking optionally clears masks, selects every
' camera when not limited to the selection, and counts selected cameras by capability. It then
' either starts edge auto-masking with the live dashboard, or goes straight to greyscale masking.
' m_bToGreyscaleAutoMasking decides whether stopping the edge stage hands over to MainForm's
' greyscale masking or just hides the form.
Imports DevComponents.DotNetBar

Friend Class AutoMaskForm
    ''' <summary>
    ''' True when the last StartMasking found a selected camera with greyscale images but no edge
    ''' support.
    ''' </summary>
    Private m_bToGreyscaleAutoMasking As Boolean

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub StopMasking()

        TransitionToGreyscaleMasking()

    End Sub
    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click

        TransitionToGreyscaleMasking()

    End Sub
    ''' <summary>
    ''' Always stops camera auto-masking first. Returns True only when a greyscale stage follows and
    ''' MainForm.StartGreyscaleAutoMask succeeds; otherwise it hides the form and returns False, so
    ''' StartMasking skips showing it.
    ''' </summary>
    Private Function TransitionToGreyscaleMasking() As Boolean

        Cameras_AutoMask_Stop()

        If m_bToGreyscaleAutoMasking Then

            lblEdge.Visible = False
            lblEdgeOnly.Visible = False
            StopButton.Visible = False
            lblGS.Visible = True

            If Not MainForm.StartGreyscaleAutoMask() Then
                Visible = False
                Return False
            Else
                Return True
            End If

        Else
            Visible = False
            Return False

        End If

    End Function
    Public Sub StartMasking(ByVal bClearMasks As Integer, ByVal bSelectedCamerasOnly As Integer)

        Dim nCams As Integer = Project_GetNumberOfCameras()
        Dim ncamera As Integer
        Dim iEdgeCameras As Integer
        Dim iGSCameras As Integer
        Dim tCapabilities As New DataTypes.sCameraCapabilities

        If bClearMasks Then
            ' remove all existing masks
            TwoDDisplay_DeleteAllMasks(bSelectedCamerasOnly)
        End If

        If bSelectedCamerasOnly = 0 Then
            ' next, select all cameras
            For ncamera = 0 To nCams - 1
                Camera_SetSelected(ncamera, 1)
            Next
            coRTex.Events.RaiseOnSelectedCamerasChanged()
        End If

        ' how many edge detection cameras do we have
        ' and how many others (*)
        iEdgeCameras = 0
        iGSCameras = 0
        For ncamera = 0 To nCams - 1
            If Not Camera_IsSelected(ncamera) = 0 Then
                Camera_GetCapabilities(ncamera, tCapabilities)
                ' A camera reporting both capabilities counts only as an edge camera. For example,
                ' one edge+greyscale camera and one greyscale-only camera give 1 and 1.
                If tCapabilities.bEdges <> 0 Then
                    iEdgeCameras += 1
                ElseIf tCapabilities.bGSImages <> 0 Then
                    iGSCameras += 1
                End If
            End If
        Next

        If iGSCameras > 0 Then
            Eagle_ShowImage(1)
        End If
        m_bToGreyscaleAutoMasking = iGSCameras > 0

        If iEdgeCameras > 0 Then
            ' show live data dashboard during edge capture
            MainForm.ctlLiveModeDashBoard.Play_Start()

            Cameras_AutoMask_Start(bClearMasks, bSelectedCamerasOnly, 10)

            If iGSCameras > 0 Then
                lblEdge.Visible = True
            Else
                lblEdgeOnly.Visible = True
            End If
            StopButton.Visible = True
            lblGS.Visible = False

            LoadOrPop()

        ElseIf iGSCameras > 0 Then
            ' Load/pop form (greyscale image)
            If TransitionToGreyscaleMasking() Then LoadOrPop()
        Else
            MsgBox("No cameras selected which can be auto-masked")
        End If


    End Sub

    Private Sub AutoMaskForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Cancelling a user close keeps the form alive to be shown again; other close reasons
        ' proceed.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If

        Me.Visible = False
        Eagle_ShowImage(MainForm.ToolStripMenuItem_TwoD_ShowGreyscaleImage.Checked)

    End Sub
End Class
