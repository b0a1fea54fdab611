' Orders file names naturally: digit runs at the same positions compare as numbers, so FILE9 sorts
' before FILE10, while other characters compare without regard to case. Compare passes both
' objects to the shared FileSortCompare, which walks the strings once up to the shorter length. As
' it goes, it tracks the start k and length j of the digit run the two strings share. With no open
' run, a digit sorts before a non-digit; inside a run, the string whose digits go on holds the
' larger number. If all else ties, the shorter string sorts first.
Option Compare Text

Class FileSortComparer
    Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Return FileSortCompare(x, y)
    End Function

    Public Shared Function FileSortCompare(ByVal x As Object, ByVal y As Object) As Integer
        Dim s1 As String = x.ToString
        Dim s2 As String = y.ToString
        Dim n1 As Integer = s1.Length
        Dim n2 As Integer = s2.Length
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim d1 As Double
        Dim d2 As Double
        j = 0
        k = 0
        'Do some character handling
        s1 = s1.ToUpper()
        s2 = s2.ToUpper()
        'nMin is set to the shortest length before the compare
        Dim nMin As Integer = n1
        If n2 < n1 Then nMin = n2
        ' j counts digits found in both strings at the same positions since k, so both runs have
        ' equal length when Substring(k, j) is parsed.
        For i = 0 To (nMin - 1)
            If s1.Chars(i) < "0" Or s1.Chars(i) > "9" Then
                If j > 0 Then
                    ' s1's run has ended but s2's goes on, so s2 holds the longer, larger number.
                    If s2.Chars(i) >= "0" And s2.Chars(i) <= "9" Then Return -1
                    If i < n2 - 1 Then
                        If s2.Chars(i) >= "0" And s2.Chars(i) <= "9" Then Return 1
                    End If
                    ' Equal-length runs compare by value, for example 05 against 12 gives -1.
                    d1 = CDbl(s1.Substring(k, j))
                    d2 = CDbl(s2.Substring(k, j))
                    If d1 < d2 Then
                        Return -1
                    ElseIf d1 > d2 Then
                        Return 1
                    End If
                    j = 0
                    If s1.Chars(i) < s2.Chars(i) Then
                        Return -1
                    ElseIf s1.Chars(i) > s2.Chars(i) Then
                        Return 1
                    End If
                Else
                    If s2.Chars(i) >= "0" And s2.Chars(i) <= "9" Then Return 1
                    If s1.Chars(i) < s2.Chars(i) Then
                        Return -1
                    ElseIf s1.Chars(i) > s2.Chars(i) Then
                        Return 1
                    End If
                End If
            Else
                If j = 0 Then k = i
                If s2.Chars(i) < "0" Or s2.Chars(i) > "9" Then
                    ' With no open run, s1's digit sorts before s2's non-digit; inside a run, s1's
                    ' number is the longer one.
                    If j = 0 Then Return -1
                    Return 1
                End If
                j += 1
            End If
        Next
        ' A run can reach the end of the shorter string: FILE9 against FILE10 ends with j = 1, and
        ' s2.Chars(5) = "0" is a digit, so the result is -1.
        If j > 0 Then
            If n1 > n2 Then
                If s1.Chars(nMin) >= "0" And s1.Chars(nMin) <= "9" Then Return 1
            ElseIf n1 < n2 Then
                If s2.Chars(nMin) >= "0" And s2.Chars(nMin) <= "9" Then Return -1
            End If
            d1 = CDbl(s1.Substring(k, j))
            d2 = CDbl(s2.Substring(k, j))
            If d1 < d2 Then
                Return -1
            ElseIf d1 > d2 Then
                Return 1
            End If
        End If
        ' The prefixes are equal, so the shorter string sorts first.
        If n1 < n2 Then
            Return -1
        ElseIf n1 > n2 Then
            Return 1
        Else
            Return 0
        End If
    End Function
End Class
