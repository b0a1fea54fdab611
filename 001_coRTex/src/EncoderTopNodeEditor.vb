' Gives the add dialog a fresh COMEncoder as its edit target before showing it.
Partial Friend Class EncoderTopNodeEditor

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        'load up dialog
        EncoderAddPopup.SetEditTarget(New EncoderClasses.COMEncoder)

        EncoderAddPopup.ShowOrPop()
    End Sub
End Class
