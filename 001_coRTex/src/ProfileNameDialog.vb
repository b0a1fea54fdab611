' Modal dialog that gathers a profile name, seeded and read through ProfileName, and closes with
' OK only after the name passes a non-empty check.
Option Compare Text

Class ProfileNameDialog

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Function VerifyNameInput() As Boolean
        ' VB string equality treats Nothing as an empty string, so blank text fails this test.
        If (NameInput.Text = Nothing OrElse (NameInput.Text.Length < 1)) Then
            GlobalScope.MsgBox("A valid name is not entered.", MsgBoxStyle.OkOnly, Nothing)
            Return False
        End If
        Return True
    End Function


    Public Property ProfileName As String
        Get
            Return NameInput.Text
        End Get
        Set(ByVal value As String)
            NameInput.SetText(value)
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If VerifyNameInput() Then
            ' Setting DialogResult before Close lets the caller of ShowDialog receive OK.
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
