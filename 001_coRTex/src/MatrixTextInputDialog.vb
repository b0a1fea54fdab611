''' <summary>
''' Shows a matrix from a MatrixInputPanel as editable text, one line per row with space-separated
''' values, and writes the edited values back on OK. LoadOrPop must run first because it stores the
''' source panel that OK reads. OK checks every row before writing any of them.
''' </summary>
Friend Class MatrixTextInputDialog
    Inherits SmartForm

    Private m_MatrixSource As MatrixInputPanel

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public Overloads Sub LoadOrPop(source As MatrixInputPanel, parentForm As Form)
        ' An open dialog is left alone, so pending edits are not replaced by a reload.
        If Me.Visible Then Return
        m_MatrixSource = source
        m_TxtInput.Clear()
        For iRow = 0 To source.NumberOfRows - 1
            For iCol = 0 To source.NumberOfCols - 1
                m_TxtInput.AppendText(source.GetMatrixValue(iRow, iCol).ToString())
                If iCol <> source.NumberOfCols - 1 Then
                    m_TxtInput.AppendText(" ")
                End If
            Next
            If iRow <> source.NumberOfRows - 1 Then
                m_TxtInput.AppendText(vbCrLf)
            End If
        Next
        MyBase.Show(parentForm)
    End Sub
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim x As Integer = -1
        Dim nRows = m_MatrixSource.NumberOfRows
        Dim nCols = m_MatrixSource.NumberOfCols
        ' Splitting only on CR leaves each LF at the start of the next piece, and CopyStrings
        ' trims it away and drops blank lines, so "1 2\r\n\r\n3 4" gives two rows.
        Dim lines = m_TxtInput.Text.Split(CChar(vbCr))
        Dim rows(lines.Length - 1) As String
        Me.CopyStrings(rows, lines)
        If rows.Length <> nRows Then
            MsgBox("Text input has the wrong number of rows." & vbCrLf & "Expected " & CStr(nRows) & ". Got " & CStr(rows.Length) & ".", , )
            Return
        End If
        ' Pass 0 only validates and pass 1 only writes. Each error returns before pass 1, so the
        ' panel is never partly updated.
        For iPass = 0 To 1
            For iRow = 0 To nRows - 1
                Dim thisRow = rows(iRow)
                Dim substrings(0) As String
                ' Spaces, commas and tabs all separate values, and CopyStrings discards the empty
                ' pieces that doubled separators leave, so "1, 2" yields two values.
                Me.CopyStrings(substrings, thisRow.Split(" "c, ","c, CChar(vbCr), CChar(vbTab)))
                If iPass = 0 Then
                    If substrings.Length <> nCols Then
                        MsgBox("Row " & CStr(iRow + 1) & " has the wrong number of values." & vbCrLf & "Expected " & CStr(nCols) & ". Got " & CStr(substrings.Length) & ".", , )
                        Return
                    End If
                    For iCol = 0 To nCols - 1
                        Dim thisString = substrings(iCol)
                        Dim value As Double
                        If Not Double.TryParse(thisString, value) Then
                            MsgBox("Input (" & CStr(iRow) & ", " & CStr(iCol) & ") is not a valid number: " & thisString, , )
                            Return
                        End If
                    Next
                Else
                    For iCol = 0 To nCols - 1
                        Dim value As Double
                        ' The result is ignored because pass 0 already showed that every cell
                        ' parses.
                        Double.TryParse(substrings(iCol), value)
                        m_MatrixSource.SetMatrixValue(iRow, iCol, value)
                    Next
                End If
            Next
        Next
        MyBase.DialogResult = DialogResult.OK
        MyBase.Close()
    End Sub
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Counts the non-blank pieces first to size dest exactly, then fills it with trimmed copies.
    ''' If every piece is blank, dest becomes an empty array. ByRef is needed because ReDim replaces
    ''' the caller's array.
    ''' </summary>
    Private Sub CopyStrings(ByRef dest As String(), source As String())
        Dim nCopyStrings As Integer = 0
        Dim count As Integer
        For Each s In source
            If s.Trim().Length > 0 Then
                nCopyStrings += 1
            End If
        Next
        count = 0
        ReDim dest(0 To nCopyStrings - 1)
        For Each s In source
            If s.Trim.Length <= 0 Then Continue For
            dest(count) = s.Trim
            count += 1
        Next
    End Sub

End Class
