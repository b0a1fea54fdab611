Imports System.Windows.Forms

Class cComboBoxAdv
    Inherits System.Windows.Forms.ComboBox
    Public Const WM_MOUSEWHEEL As Integer = &H20A
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Wheel messages never reach the base ComboBox. Only the sign of the wheel delta is kept, so each
        ' message scrolls by exactly one item, whatever the wheel delta.
        If (m.Msg = WM_MOUSEWHEEL) Then
            Dim nMouseWheel As Integer = 0
            Dim nDelta As Integer = CInt((m.WParam.ToInt64() >> 16) And &HFFFF)
            If (nDelta >= &H8000) Then nDelta -= &H10000
            If (nDelta > 0) Then
                nMouseWheel = 1
            Else
                If (nDelta < 0) Then
                    nMouseWheel = -1
                End If
            End If
            Me.OnMouseWheel(New MouseEventArgs(MouseButtons.None, 0, 0, 0, nMouseWheel))
        Else
            MyBase.WndProc(m)
        End If
    End Sub
End Class
