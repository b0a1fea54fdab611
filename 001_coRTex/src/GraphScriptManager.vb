Friend Class GraphScriptManager

    Public Shared m_nScripts As Integer
    Public Shared m_Files As String()
    Public Shared m_Titles As String()

    Private Sub GraphScriptManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Initialize the list of graphs and corresponding data files and titles
        ReDim m_Files(1)
        ' Both arrays have slots 0 and 1, but m_nScripts limits the table to slot 0. These shared
        ' arrays are reset on every Load.
        ReDim m_Titles(1)
        m_nScripts = 1

        'For now just initialize with some defaults

        m_Files(0) = "_SetSeriesData.Sky"
        m_Titles(0) = "Sample"

        ' Each combo cell value should be one of these items, so m_Files entries must match them.
        Script.Items.Add("Sample1.Sky")
        Script.Items.Add("Sample2.Sky")
        Script.Items.Add("_SetSeriesData.Sky")

        'Populate the table with values

        GraphScriptsTable.RowCount = m_nScripts

        Dim Val As Integer

        For Val = 0 To m_nScripts - 1
            ' The shown number starts at 1; index 0 displays "1".
            GraphScriptsTable.Rows(Val).Cells(0).Value = CStr(Val + 1)
            GraphScriptsTable.Rows(Val).Cells(1).Value = CStr(m_Titles(Val))
            GraphScriptsTable.Rows(Val).Cells(2).Value = CStr(m_Files(Val))
        Next


    End Sub

End Class
