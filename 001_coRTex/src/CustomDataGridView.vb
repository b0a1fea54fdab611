Imports System.Windows.Forms
Friend Class CustomDataGridView

    Inherits DataGridView

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Enter goes to ProcessDialogKey with its modifiers; every other key keeps the grid's
    ''' own handling.
    ''' </summary>
    Protected Overrides Function ProcessDataGridViewKey(ByVal keyData As KeyEventArgs) As Boolean
        If (keyData.KeyCode = Keys.Enter) Then
            Return MyBase.ProcessDialogKey(keyData.KeyData)
        End If

        Return MyBase.ProcessDataGridViewKey(keyData)

    End Function

End Class
