Public Class MyUserControl
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim blnUp As Boolean
        ' Masking with Keys.KeyCode drops Shift, Ctrl and Alt, so Shift+Up still counts as Up.
        blnUp = (keyData And Keys.KeyCode) = Keys.Up
        Dim blnDown As Boolean
        blnDown = (keyData And Keys.KeyCode) = Keys.Down

        Select Case Me.GetType
            ' Matches the exact runtime type, so a subclass of these controls falls to Case Else.
            Case GetType(SkyEditor), GetType(WebControl), GetType(DocControl)
                Return MyBase.ProcessCmdKey(msg, keyData)

            Case Else
                If blnUp OrElse blnDown Then
                    ' Returning True marks the arrow key as handled; MainForm then receives it
                    ' instead.
                    ProcessCmdKey = True
                    MainForm.MainForm_KeyDown(Me, New KeyEventArgs(keyData))
                Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
                End If
        End Select
    End Function
End Class
