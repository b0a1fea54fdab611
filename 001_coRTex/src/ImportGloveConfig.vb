' Picks an existing glove configuration (.gcf) or markerset (.mars) file; after the form closes
' the caller reads szFilename and bImport, which is True only when Import closed it with a path
' set.
Option Compare Text
Friend Class ImportGloveConfig
    Public szFilename As String
    Public bImport As Boolean = False
    Private Sub ButtonSelectDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectDir.Click
        OpenFileDialog1.Filter = "Glove Configuration|*.gcf|Markerset|*.mars"
        szFilename = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            szFilename = OpenFileDialog1.FileName
            TextBoxFilename.Text = szFilename
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        bImport = False
    End Sub

    Private Sub ButtonExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImport.Click
        ' szFilename starts as Nothing, which VB compares equal to "", so pressing Import before
        ' any pick leaves the form open.
        If szFilename <> "" Then
            bImport = True
            Me.Close()
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        bImport = False
        Me.Close()
    End Sub
End Class
