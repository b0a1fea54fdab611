''' <summary>
''' Lets the user stop a running post-process: the button sets the PostProcessTools stop flag, and
''' every show or hide clears it again.
''' </summary>
Friend Class PostStopPopup
    Inherits SmartForm

    Private Sub StopItButton_Click(sender As Object, e As EventArgs) Handles StopItButton.Click
        PostProcessTools.PPT_SetStopIt(True)
    End Sub

    Private Sub PostStopPopup_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        PostProcessTools.PPT_SetStopIt(False)
    End Sub
End Class
