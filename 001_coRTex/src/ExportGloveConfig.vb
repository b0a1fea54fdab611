' Dialog that lets the user pick a save path for a glove configuration (.gcf); after it closes,
' the caller reads szFilename and bExport, which is True only if Export closed it with a path
' chosen.
Option Compare Text
Friend Class ExportGloveConfig
    Public szFilename As String
    Public bExport As Boolean = False
    Private Sub ButtonSelectDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectDir.Click

        SaveFileDialog1.Filter = "Glove Configuration|*.gcf"
        ' Cleared first, so cancelling the file dialog also discards any earlier choice.
        szFilename = ""
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            szFilename = SaveFileDialog1.FileName
            TextBoxFilename.Text = szFilename
        End If

    End Sub

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        bExport = False
    End Sub

    Private Sub ButtonExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExport.Click
        If szFilename <> "" Then
            bExport = True
            Me.Close()
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        bExport = False
        Me.Close()
    End Sub
End Class
