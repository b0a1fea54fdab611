' Handles text changes in the Y and Z boxes by parsing the text with CSng into row 3, columns 1
' and 2 of either the large or the small measurement table, chosen by which radio button is
' checked. Neither table is written when neither button is checked.
Partial Class KiteCal_Wizard
    Inherits SmartForm

    Private Sub txtTFrameM4Y_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTFrameM4Y.Change
        If rbLarge.Checked Then
            m_TFrame_Measurements_Large(3, 1) = CSng(txtTFrameM4Y.Text)
        ElseIf rbSmall.Checked Then
            m_TFrame_Measurements_Small(3, 1) = CSng(txtTFrameM4Y.Text)
        End If
    End Sub

    Private Sub txtTFrameM4Z_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTFrameM4Z.Change
        If rbLarge.Checked Then
            m_TFrame_Measurements_Large(3, 2) = CSng(txtTFrameM4Z.Text)
        ElseIf rbSmall.Checked Then
            m_TFrame_Measurements_Small(3, 2) = CSng(txtTFrameM4Z.Text)
        End If
    End Sub

    Private Enum eOffsetSource
        UI_VALUES = 0
        CACHED_VALUES = 1
        DEFAULT_VALUES = 2
    End Enum

End Class
