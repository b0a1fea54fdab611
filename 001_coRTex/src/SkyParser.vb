' Extends the VB parser so that a shared list of sky function names, filled at run time, is lexed
' as its own token kind, given its own style and recased during smart formatting. Names must be
' added through AddSkyFunctions before the reserved-word table is built, because InitReswords
' copies the list only when it runs. Option Compare Text makes plain = and <> string comparisons
' in this file ignore case.
Option Compare Text

Imports Alternet.Syntax
Imports Alternet.Syntax.Parsers.Advanced


Friend Class SkyParser
    Inherits Alternet.Syntax.Parsers.Advanced.VbParser

    Private Shared m_SkyFunctions As New List(Of String)

    ''' <summary>
    ''' Exposes the same list object as m_SkyFunctions, not a copy, so changes made through it
    ''' affect lexing and capitalization.
    ''' </summary>
    Public Shared ReadOnly GetFunctionList As List(Of String) = m_SkyFunctions


    Public Shared Sub AddSkyFunctions(ByVal SkyFunctions As List(Of String))
        m_SkyFunctions.AddRange(SkyFunctions)
    End Sub

    Public Shared Function IsSkyFunction(ByVal TextToCheck As String) As Boolean
        ' List.Contains uses default string equality, which Option Compare Text does not affect,
        ' so this check is case sensitive.
        Return m_SkyFunctions.Contains(TextToCheck)
    End Function

    'Override InitReswords to get sky terms on the list.

    Protected Overrides Sub InitReswords()
        MyBase.InitReswords()

        If m_SkyFunctions IsNot Nothing Then
            For Each strFunction As String In m_SkyFunctions
                ' Keys are lowercased because SmartCapitalize looks up Reswords with the
                ' lowercased identifier text.
                Reswords(strFunction.ToLower) = SkyLexerToken.KnownFunction

            Next
        End If


    End Sub

    'this enables know-functions to be lexed properly
    Protected Overrides Function IsIdentifierToken(token As Integer) As Boolean
        Return MyBase.IsIdentifierToken(token) OrElse token = SkyLexerToken.KnownFunction
    End Function

    Protected Overrides Function GetLexerStyle(token As Integer) As Integer
        If token = SkyLexerToken.KnownFunction Then
            Return 2
        Else
            Return MyBase.GetLexerStyle(token)

        End If
    End Function

    'Smart formatting will now ensure sky terms are capitilized as well as keywords.

    Protected Overrides Sub SmartCapitalize(ByVal Text As String, ByVal ColorData() As Alternet.Syntax.StringItemInfo, ByVal Operations As Alternet.Syntax.ITextUndoList)
        'VB.Net actually handles all identifiers as case insensitive.
        Dim I As Integer = 0

        Dim TextLen As Integer = Text.Length

        Do While I < TextLen
            ' ColorData holds one style entry per character of Text, so it must be at least
            ' TextLen long.
            If ColorData(I).Data = eTextStyle.Identifier Then
                Dim J As Integer = I
                ' Extends J while the next character is still identifier-styled, so I..J covers
                ' one whole identifier; for "abc(" starting at 0, the loop stops with J = 2 and
                ' Name = "abc".
                Do While J < TextLen - 1
                    If ColorData(J + 1).Data = eTextStyle.Identifier Then
                        J += 1

                    Else
                        Exit Do
                    End If
                Loop

                Dim Name As String = Text.Substring(I, J - I + 1)
                Dim NewName As String = Nothing

                'check funcs 1st
                For Each strCurrentFunction As String In m_SkyFunctions
                    ' The ignore-case compare picks the list's own spelling, which then replaces
                    ' the identifier as typed.
                    If String.Compare(strCurrentFunction, Name, True) = 0 Then
                        NewName = strCurrentFunction
                        Exit For

                    End If
                Next

                If NewName IsNot Nothing Then
                    Operations.Add(New Alternet.Syntax.TextUndo(I, NewName.Length, NewName))

                Else
                    Dim o As Object = Me.Reswords(Name.ToLower)

                    If o IsNot Nothing Then
                        Dim NewText As String = o.ToString
                        If NewText = CType(48, Parsers.Advanced.VbLexerToken).ToString Then
                            'Print gets special handling, otherwire we clobber "Print Using"
                            'We actually get the prefix just for completeness sake.
                            NewText = CType(48, Parsers.Advanced.VbLexerToken).ToString & " " & CType(65, Parsers.Advanced.VbLexerToken).ToString

                            Operations.Add(New Alternet.Syntax.TextUndo(I, Name.Length, NewText))
                        Else
                            ' A replacement is queued only when the token name and the typed text
                            ' differ even when case is ignored.
                            If String.Compare(NewText, Name, True) <> 0 Then
                                Operations.Add(New Alternet.Syntax.TextUndo(I, Name.Length, NewText))
                            End If
                        End If
                    End If
                End If
                I = J
            End If
            I += 1
        Loop
    End Sub

End Class
