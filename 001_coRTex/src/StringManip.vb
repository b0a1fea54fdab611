Module StringManip
    Public Const NEW_LINE = "\n"
    ''' <summary>
    ''' Splits text into blocks at NEW_LINE and lays each block out in turn. Lines and their
    ''' centring offsets are stored from index 0, so both arrays need room for maxLines entries.
    ''' Returns the number of lines stored, never more than maxLines.
    ''' </summary>
    Function GetLines(g As Graphics, font As Font, _
                      text As String, maxLines As Integer, _
                      allowWordWrap As Boolean, _
                      linesOut() As String, offsetsOut() As Integer) As Integer
        Dim lineIndex = 0
        Dim offset = 0
        Dim endOffset = text.Length - 1
        Dim nextNewline As Integer
        Do
            ' search for the next newline
            nextNewline = text.IndexOf(NEW_LINE, offset)
            If nextNewline >= 0 Then
                ' found a newline. this block ends right before it
                endOffset = nextNewline - 1
            End If

            ' get the number of lines in this block
            Dim blockLength = endOffset - offset + 1
            Dim block = text.Substring(offset, blockLength)
            ' Passing maxLines - lineIndex keeps the total across all blocks within maxLines, and
            ' lineIndex as the store position appends each block after the lines already stored.
            lineIndex += GetLines(g, font, _
                                  block, maxLines - lineIndex, _
                                  lineIndex, allowWordWrap, _
                                  linesOut, offsetsOut)

            ' set the next block
            offset = endOffset
            ' set the next end offset
            endOffset = text.Length - 1
            ' push the offset past the newline
            If nextNewline >= 0 Then offset += 3
        Loop While nextNewline >= 0 AndAlso lineIndex < maxLines

        Return lineIndex
    End Function
    ' lineOffset is the index at which the first line is stored in the output
    ' parameters.
    Private Function GetLines(g As Graphics, font As Font, _
                              text As String, maxLines As Integer, _
                              lineOffset As Integer, _
                              allowWordWrap As Boolean, _
                              linesOut() As String, offsetsOut() As Integer) _
                              As Integer
        Dim totalWidth As Integer = CInt(g.VisibleClipBounds.Width)
        ' the index from which the current string should be considered (inclusive)
        Dim startIndex = 0
        ' the index at which the current string should be considered to end (inclusive)
        Dim endIndex = text.Length - 1
        ' how many lines are returned
        Dim numLines = 0
        Do While startIndex <= endIndex AndAlso numLines < maxLines
            Dim testText = text.Substring(startIndex, _
                                          endIndex - startIndex + 1)
            Dim size As SizeF = g.MeasureString(testText, font)

            ' A leading space is dropped by moving the start on, so no line begins with a space.
            If testText.IndexOf(" "c) = 0 Then
                ' nothing to do - check next character
                startIndex += 1
                Continue Do
            End If

            Dim splitIndex = testText.LastIndexOf(" "c)

            ' A trailing space is trimmed before measuring matters. This also removes the space
            ' left at the end by the word split below.
            If splitIndex = testText.Length - 1 Then
                ' nothing to do - move the end over by one
                endIndex -= 1
                Continue Do
            End If

            If size.Width > totalWidth Then
                ' first look for words
                Dim lastSpace = testText.LastIndexOf(" "c)
                ' lastSpace is relative to testText, so startIndex is added to turn it into an
                ' index into text.
                If lastSpace >= 0 Then
                    ' we have a space. The end should end at this space now
                    endIndex = lastSpace + startIndex
                    Continue Do
                ElseIf allowWordWrap Then
                    ' move back one and treat this as a character-clipped word
                    endIndex -= 1
                    ' Once endIndex reaches startIndex, the remaining text is stored even though
                    ' it is still too wide. Without allowWordWrap, a word with no space is also
                    ' stored unclipped.
                    If endIndex > startIndex Then Continue Do
                End If
            End If

            ' it fits. 
            linesOut(lineOffset + numLines) = testText
            ' Centres the line. For example, a 200 wide area and 150 wide text give (200 - 150) /
            ' 2 - 1 = 24. The offset goes negative when the text is wider than the area.
            offsetsOut(lineOffset + numLines) = CInt(((totalWidth - size.Width) / 2) - 1)
            numLines += 1
            startIndex = endIndex + 1
            endIndex = text.Length - 1
        Loop

        Return numLines
    End Function
End Module
