' Runs calibration for a single glove. LoadOrPopDialog fixes the glove and calls
' RefreshForNewGlove, which saves whether the glove's device was enabled and then enables it. Each
' pose button sends the glove's ID with a fixed pose index, and the range-of-motion button starts
' calibration. Closing or leaving the form runs ExitGracefully, which puts the enabled flag back,
' stops calibration and offers to save. iLastGloveID and bPreviousEnabledState link the refresh
' step to the exit step, and -1 means nothing is held to restore.
Option Explicit On
Option Strict On

Friend Class ShapehandCalibration
    Inherits SmartForm

    ''' <summary>
    ''' May be Nothing, so every button handler checks it before using the glove's ID.
    ''' </summary>
    Private CurrentGlove As ShapehandGlove
    ''' <summary>
    ''' The device's enabled state from before this form turned it on, kept so it can be put back.
    ''' </summary>
    Private bPreviousEnabledState As Boolean = False '# if we WERE enabled
    ''' <summary>
    ''' ID of the glove whose state is held in bPreviousEnabledState, or -1 when none is held.
    ''' </summary>
    Private iLastGloveID As Integer = -1

    Public Overloads Function LoadOrPopDialog(ByVal glove As ShapehandGlove) As Windows.Forms.DialogResult
        ' notes: this is designed for a calibration interface.  current glove is locked.
        ' to load the dialog for a different glove, close the form and relaunch.
        m_DialogRet = Windows.Forms.DialogResult.Cancel
        ' Set before the refresh because RefreshForNewGlove reads CurrentGlove rather than taking
        ' a parameter.
        Me.CurrentGlove = glove
        Me.RefreshForNewGlove()

        Return Me.LoadOrPopDialog()
    End Function

    Private Sub RefreshForNewGlove()
        Dim glove As ShapehandGlove = Me.CurrentGlove
        If (glove Is Nothing) Then
            Me.Text = "Glove Calibration - NONE SELECTED"
            Me.iLastGloveID = -1
        Else
            Me.Text = "Glove Calibration - " & glove.Name
            Me.TextBoxCurGlove.Text = glove.Name
            Dim iGloveID As Integer = glove.GetID()
            ' Acts only when the glove changes, so refreshing the same glove again cannot
            ' overwrite the saved state with the True this method set.
            If (Me.iLastGloveID <> iGloveID) Then
                ' set previous state back -- if user toggled this glove off for reasons of cleanliness:
                If (Me.iLastGloveID >= 0) Then
                    ' For example, if glove 3 was off (saved False) and glove 5 is now chosen,
                    ' glove 3 is turned back off, glove 5's current state is saved, and then glove
                    ' 5 is enabled.
                    MocapDevices_Enable(Me.iLastGloveID, Me.bPreviousEnabledState)
                End If
                Me.iLastGloveID = iGloveID
                ' The query returns a number, and any nonzero value counts as enabled.
                Me.bPreviousEnabledState = MocapDevices_IsEnabled(Me.iLastGloveID) <> 0
                MocapDevices_Enable(Me.iLastGloveID, True)
            End If
        End If
    End Sub

    Private Sub ButtonHoming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHoming.Click
        If Me.CurrentGlove Is Nothing Then
            Exit Sub
        End If

        ' Each pose button sends its own fixed index with the glove ID: 1 to 8 across these
        ' handlers.
        MocapDevices_SetCalibrationFromPose(Me.CurrentGlove.GetID(), 1)
    End Sub

    Private Sub ButtonClosedFist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClosedFist.Click
        If Me.CurrentGlove Is Nothing Then
            Exit Sub
        End If

        MocapDevices_SetCalibrationFromPose(Me.CurrentGlove.GetID(), 2)
    End Sub

    Private Sub ButtonThumbDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThumbDown.Click
        If Me.CurrentGlove Is Nothing Then
            Exit Sub
        End If

        MocapDevices_SetCalibrationFromPose(Me.CurrentGlove.GetID(), 3)
    End Sub

    Private Sub ButtonThumbIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThumbIn.Click
        If Me.CurrentGlove Is Nothing Then
            Exit Sub
        End If

        MocapDevices_SetCalibrationFromPose(Me.CurrentGlove.GetID(), 4)
    End Sub

    Private Sub ButtonThumbOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThumbOut.Click
        If Me.CurrentGlove Is Nothing Then
            Exit Sub
        End If

        MocapDevices_SetCalibrationFromPose(Me.CurrentGlove.GetID(), 5)
    End Sub

    Private Sub ButtonWristUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWristUp.Click
        If Me.CurrentGlove Is Nothing Then
            Exit Sub
        End If

        MocapDevices_SetCalibrationFromPose(Me.CurrentGlove.GetID(), 6)
    End Sub

    Private Sub ButtonWristDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWristDown.Click
        If Me.CurrentGlove Is Nothing Then
            Exit Sub
        End If

        MocapDevices_SetCalibrationFromPose(Me.CurrentGlove.GetID(), 7)
    End Sub


    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If Me.CurrentGlove Is Nothing Then
            Exit Sub
        End If

        MocapDevices_SetCalibrationFromPose(Me.CurrentGlove.GetID(), 8)
    End Sub

    Private Sub ExitGracefully()
        If (Me.iLastGloveID >= 0) Then
            ' set previous state back -- if user toggled this glove off for reasons of cleanliness:
            MocapDevices_Enable(Me.iLastGloveID, Me.bPreviousEnabledState)

            ' The enabled flag is restored before calibration is stopped, and both happen before
            ' the save prompt, whatever the user answers.
            MocapDevices_StopCalibration(Me.iLastGloveID)

            If (MsgBox("Save Calibration?", MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes) Then
                Dim devID As Integer = MocapDevices_GetMarkersetAssignedToDevice(Me.iLastGloveID, False)
                ' A negative ID means no marker set is assigned to the device, so nothing is
                ' saved.
                If (devID >= 0) Then
                    SaveMarkerSet(CONTEXT_THIS, devID)
                End If
            End If
        End If

        ' Cleared because FormClosing and Leave both call this method, so a second call neither
        ' restores the flag again nor asks to save a second time.
        Me.iLastGloveID = -1

        Me.Hide()
    End Sub

    Private Sub ButtonDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDone.Click
        Me.Close()
    End Sub

    Private Sub cboCurGlove_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.RefreshForNewGlove()
    End Sub

    Private Sub ButtonROMCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRomCal.Click
        If Me.CurrentGlove Is Nothing Then
            Exit Sub
        End If

        ' Starts calibration for the current glove, and ExitGracefully later stops it using
        ' iLastGloveID.
        MocapDevices_StartCalibration(Me.CurrentGlove.GetID())
    End Sub

    'this seems not used right now, but I'm leaving it enabled.
    Private Sub ButtonApart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.CurrentGlove Is Nothing Then
            Exit Sub
        End If

        MocapDevices_SetCalibrationFromPose(Me.CurrentGlove.GetID(), 10)
    End Sub

    Private Sub ShapehandCalibration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ExitGracefully()
    End Sub

    Private Sub ShapehandCalibration_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        RTFPopup.LoadOrPop("Shapehand Calibration", "ShapehandCalibration")
    End Sub

    Private Sub ShapehandCalibration_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ExitGracefully()
    End Sub
End Class
