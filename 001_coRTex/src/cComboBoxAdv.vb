Imports System.Windows.Forms

Class cComboBoxAdv
    Inherits System.Windows.Forms.ComboBox
    Public Const WM_MOUSEWHEEL As Integer = &H20A
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Wheel messages never reach the base ComboBox. Only the sign of WParam is kept, so each
        ' message scrolls by exactly one item, whatever the wheel delta.
        If (m.Msg = WM_MOUSEWHEEL) Then
            Dim nMouseWheel As Integer = 0
            If (m.WParam.ToInt64() > 0) Then
                nMouseWheel = 1
            Else
                If (m.WParam.ToInt64() < 0) Then
                    nMouseWheel = -1
                End If
            End If
            Me.OnMouseWheel(New MouseEventArgs(MouseButtons.None, 0, 0, 0, nMouseWheel))
        Else
            MyBase.WndProc(m)
        End If
    End Sub
End Class
