''' <summary>
''' Drives an encoder calibration dialog through the CalState values and changes which buttons and
''' texts are visible at each step. Reset puts the dialog back to the Starting layout when its
''' handle is created and after a finish or a cancel. Continue in Starting swaps in the Finish
''' button and the continuation text, and Continue in Ongoing opens CamTrackCal_Wizard. Finish and
''' Disable call outside calibration routines and then reset or hide the dialog. The state moves
''' only through SetState, the Finish button and Reset.
''' </summary>
Friend Class CamTrackCal_Encoder

    Private CurrentState As CalState = CalState.Starting

    Public Enum CalState
        Starting
        Cancelled
        Ongoing
        Finished
    End Enum

    Public Shared bCreated As Boolean
    Public Shared iWindowX As Integer
    Public Shared iWindowY As Integer
    Public Shared m_Encoder As EncoderClasses.COMEncoder

    Private Sub Initialize()
    End Sub

    ''' <summary>
    ''' Reset changes only the state and the visibility of controls, so it is safe to call on an
    ''' already reset dialog.
    ''' </summary>
    Public Sub Reset()
        CurrentState = CalState.Starting
        ButtonFinish.Visible = False
        ButtonDisable.Visible = True
        TextBoxStart.Visible = True
        TextBoxContinue.Visible = False
    End Sub

    Public Function GetState() As CalState
        GetState = CurrentState
    End Function
    Public Sub SetState(ByVal newState As CalState)
        CurrentState = newState
    End Sub

    Public Function IsOngoing() As CalState
        IsOngoing = CurrentState
    End Function

    Private Sub CamTrackCal_Encoder_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        Reset()
    End Sub

    Private Sub CamTrackCal_Encoder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub ButtonContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonContinue.Click
        ' Starting changes only the layout and leaves CurrentState at Starting, so Disable keeps
        ' its Starting behaviour until SetState is called.
        Select Case CurrentState
            Case CalState.Cancelled
                'do nothing
            Case CalState.Starting
                ButtonDisable.Visible = False
                ButtonFinish.Visible = True
                TextBoxStart.Visible = False
                TextBoxContinue.Visible = True
            Case CalState.Ongoing
                Me.Hide()
                CamTrackCal_Wizard.LoadOrPop(Nothing)
            Case CalState.Finished
                'do nothing
        End Select
        ' This runs after every branch, so the dialog is hidden even after the Starting layout
        ' swap or a no-op case.
        Me.Hide()
    End Sub

    Private Sub ButtonFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFinish.Click
        CurrentState = CalState.Finished
        CamTrackCal_Finish()
        Reset()
        Me.Hide()
    End Sub

    Private Sub ButtonDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDisable.Click
        ' In Starting, Disable calls Encoder_ToggleMonitoring with 0 and the shared encoder's
        ' handle, then asks the plugins to refresh. In any other state it cancels the calibration
        ' and returns to the Starting layout while the dialog stays shown.
        If (CurrentState = CalState.Starting) Then
            Encoder_ToggleMonitoring(0, m_Encoder.Handle)
            m_PluginManager.SendMessageToPlugins("RefreshMe", "", Nothing)
            Me.Hide()
        Else
            CamTrackCal_Cancel()
            Reset()
        End If
    End Sub

End Class
