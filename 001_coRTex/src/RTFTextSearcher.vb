Friend Class RTFTextSearcher


    Private m_RTF As RichTextBox
    Private m_iLastCursor As Int32 = -1


    Public Sub New(ByVal rtf As RichTextBox)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_RTF = rtf

    End Sub

    Private Sub m_btnFindPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_btnFindPrev.Click

    End Sub

    Private Sub m_btnFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_btnFindNext.Click

        ' With no options, Find searches from just after the last match to the end, regardless of
        ' case, and returns the next match's index, or -1.
        Dim iStart As Int32 = m_iLastCursor + 1
        If iStart > m_RTF.TextLength Then iStart = 0
        Dim iPos As Int32 = m_RTF.Find(m_txtSearch.Text, iStart, RichTextBoxFinds.None)
        If iPos >= 0 Then
            m_RTF.Select(iPos, m_txtSearch.Text.Length)
        End If
        m_iLastCursor = iPos

        If iPos < 0 Then
            MsgBox("Text '" + m_txtSearch.Text + "' could not be found.")
        End If


    End Sub

End Class
