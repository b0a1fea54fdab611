Imports System.IO
Imports OfficeOpenXml

Module ExcelDataFile
    ''' <summary>
    ''' Reads a tab-separated file of sheet, row, column and value lines and writes each value into
    ''' the named sheet of the workbook, then saves it; bad lines are skipped and reported through
    ''' nErrors and Errors.
    ''' </summary>
    Public Sub ImportDataToExcelFile(ByVal DataFilePath As String, ByVal ExcelFilePath As String, ByRef nErrors As Integer, ByRef Errors As String)
        If Not IO.File.Exists(DataFilePath) Then Throw New Exception("Metadata file not found: " & DataFilePath)

        Dim Reader = New StreamReader(DataFilePath)
        Dim xlsFile As ExcelPackage = Nothing
        Try
        xlsFile = New ExcelPackage(New FileInfo(ExcelFilePath))
        ' Counts from 1 and is advanced before each read, so error messages give the file's own
        ' line numbers.
        Dim LineNumber = 0
        Do
            LineNumber += 1
            Dim newline = Reader.ReadLine
            If newline Is Nothing Then Exit Do
            ' Splitting with StringSplitOptions.None keeps empty fields, so
            ' "Sheet1<tab>2<tab>3<tab>" gives four tokens and an empty value.
            Dim Tokens = newline.Split({vbTab}, StringSplitOptions.None)
            If Tokens.Length <> 4 Then
                AddError("Invalid number of tokens " & Tokens.Length, DataFilePath, LineNumber, nErrors, Errors)
                Continue Do
            End If
            Dim RowNumber As Integer, ColNumber As Integer
            Dim SheetName = Tokens(0)
            If Not Integer.TryParse(Tokens(1), RowNumber) Then
                AddError("Invalid token for row index: " & Tokens(1), DataFilePath, LineNumber, nErrors, Errors)
                Continue Do
            End If
            If Not Integer.TryParse(Tokens(2), ColNumber) Then
                AddError("Invalid token for col index: " & Tokens(2), DataFilePath, LineNumber, nErrors, Errors)
                Continue Do
            End If
            Dim CellValue = Tokens(3)

            ' A sheet name that matches no worksheet yields Nothing; no sheet is created.
            Dim ExcelSheet = xlsFile.Workbook.Worksheets(SheetName)
            If ExcelSheet Is Nothing Then
                AddError("Sheet " & SheetName & " does not exist in the output file " & ExcelFilePath, DataFilePath, LineNumber, nErrors, Errors)
                Continue Do
            End If

            Dim CellNumeric As Double
            ' Text that parses as a Double under the current culture, such as "3.5", is stored as
            ' a number; anything else, including an empty value, is stored as text.
            If Double.TryParse(CellValue, CellNumeric) Then
                ExcelSheet.Cells(RowNumber, ColNumber).Value = CellNumeric
            Else
                ExcelSheet.Cells(RowNumber, ColNumber).Value = CellValue
            End If
        Loop

        ' Saving happens even when some lines were rejected, so the workbook keeps every valid
        ' write.
        xlsFile.Save()
        Finally
            Reader.Close()
            If xlsFile IsNot Nothing Then xlsFile.Dispose()
        End Try
        xlsFile = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' nErrors counts every error, but only the first 20 are written out; the limit notice is added
    ''' once, at the 21st.
    ''' </summary>
    Private Sub AddError(ByVal NewError As String, ByVal SourceFile As String, ByVal LineNumber As Integer, ByRef nErrors As Integer, ByRef AllErrors As String)
        nErrors += 1
        Const MaxErrors = 20
        If nErrors <= MaxErrors Then
            Dim MatchError = "Error " & nErrors & " (" & SourceFile & ":" & LineNumber & "): " & NewError & vbCrLf
            AllErrors &= MatchError
        End If
        If nErrors = MaxErrors + 1 Then
            AllErrors &= "The maximum number of errors to report has been reached (" & MaxErrors & ")"
        End If
    End Sub
End Module
