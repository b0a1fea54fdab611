''' <summary>
''' Asks how a presentation is packed: into a folder (iPackageType 0) or a zip file (1), and
''' whether AutoRun.inf and the Huffyuv codec go with it. bOK tells whether the user chose OK.
''' </summary>
Friend Class frmSelectPackageType
    Inherits SmartForm

    ''' <summary>
    ''' Stays False unless OK is pressed. OnShown sets it back to False at every showing, so after
    ''' ShowDialog a caller sees only the answer from that showing.
    ''' </summary>
    Public bOK As Boolean = False
    Public bAutoRun As Boolean = False
    Public bHuffy As Boolean = False
    Public iPackageType As Integer = 0

    Private ReadOnly rbFolder As New RadioButton With {.Text = "Folder", .Checked = True}
    Private ReadOnly rbZip As New RadioButton With {.Text = "Zip file"}
    Private ReadOnly cbAutoRun As New CheckBox With {.Text = "Include AutoRun.inf"}
    Private ReadOnly cbHuffy As New CheckBox With {.Text = "Include the Huffyuv codec"}
    Private WithEvents btnOK As New Button With {.Text = "OK"}
    Private WithEvents btnCancel As New Button With {.Text = "Cancel"}

    Public Sub New()
        Name = "frmSelectPackageType"
        Text = "Pack and Go"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(240, 160)
        Dim y As Integer = 8
        ' The four choices are stacked 26 pixels apart starting at y = 8, so they sit at 8, 34, 60
        ' and 86, and y ends at 112; both buttons then go at 120.
        For Each c As Control In New Control() {rbFolder, rbZip, cbAutoRun, cbHuffy}
            c.Location = New Point(12, y)
            c.Width = 210
            Controls.Add(c)
            y += 26
        Next
        btnOK.Location = New Point(70, y + 8)
        btnCancel.Location = New Point(155, y + 8)
        Controls.Add(btnOK)
        Controls.Add(btnCancel)
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        bOK = False
        MyBase.OnShown(e)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' The choices are copied into the public fields only here. Cancel leaves iPackageType,
        ' bAutoRun and bHuffy as an earlier OK left them.
        iPackageType = If(rbZip.Checked, 1, 0)
        bAutoRun = cbAutoRun.Checked
        bHuffy = cbHuffy.Checked
        bOK = True
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        bOK = False
        DialogResult = DialogResult.Cancel
    End Sub
End Class
