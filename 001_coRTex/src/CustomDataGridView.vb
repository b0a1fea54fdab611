Imports System.Windows.Forms
Friend Class CustomDataGridView

    Inherits DataGridView

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Every key, Enter included, goes to ProcessDialogKey with only its key code, dropping
    ''' modifiers.
    ''' </summary>
    Protected Overrides Function ProcessDataGridViewKey(ByVal keyData As KeyEventArgs) As Boolean
        If (keyData.KeyCode = Keys.Enter) Then
        End If

        Return MyBase.ProcessDialogKey(keyData.KeyCode)

    End Function

End Class
