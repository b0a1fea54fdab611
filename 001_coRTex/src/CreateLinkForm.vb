' Dialog for editing a link: the caller presets strText and strLink, activation copies them into
' the controls, OK copies the edited values back, and Cancel only sets bCanceled.
Option Strict Off
Option Explicit On
Friend Class CreateLinkForm
	Inherits System.Windows.Forms.Form
    Public strText As String
    Public strLink As String

    Public bCanceled As Boolean


    Public Sub SetCommands(ByRef strCommands() As String)
        Dim i As Short
        ' Adds indices 0 to UBound-1, so the last element is left out; for indices 0 to 2, only 0
        ' and 1 are added.
        For i = 0 To UBound(strCommands) - 1
            LinkCombo.Items.Add(strCommands(i))
        Next
    End Sub

    Private Sub ButtonCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonCancel.Click
        bCanceled = True
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonOK.Click
        strText = TextText.Text
        strLink = LinkCombo.Text
        Me.Close()
    End Sub
    Private Sub CreateLinkForm_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

    TextText.Text = Me.strText
    LinkCombo.Text = Me.strLink
    ' Reset on every activation, so bCanceled is True only if Cancel was clicked after the latest
    ' activation.
    bCanceled = False

    End Sub
End Class
