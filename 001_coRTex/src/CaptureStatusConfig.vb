Option Compare Text

Imports System.IO

''' <summary>
''' This form maintains the global capture status names and their images.
''' The image column can browse for status images.
''' </summary>
Partial Class CaptureStatusConfig

    Private m_ImageBrowser As OpenFileDialog
    Sub New()
        InitializeComponent()
        m_ImageBrowser = New OpenFileDialog
        m_ImageBrowser.InitialDirectory = CurDir()
        m_ImageBrowser.Multiselect = False
        m_ImageBrowser.Filter = "Image files (*.jpg, *.jpeg, *.jpe, *.jfif, *.png) | *.jpg; *.jpeg; *.jpe; *.jfif; *.png"
        m_ImageBrowser.CheckFileExists = True
    End Sub
    ''' <summary>
    ''' Double-clicking the image cell copies the chosen picture into the status folder, named after
    ''' the status, so the file name alone carries the name on the next load.
    ''' </summary>
    Private Sub m_Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles m_Grid.CellDoubleClick
        If e.RowIndex = -1 Then Exit Sub

        If e.ColumnIndex = 1 Then
            Dim sStatus As String = Nothing
            If m_Grid.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then sStatus = m_Grid.Rows(e.RowIndex).Cells(0).Value.ToString
            If StrLen(sStatus) = 0 Then
                MsgBox("Enter a Status Name first")
            Else
                If m_ImageBrowser.ShowDialog() = DialogResult.OK AndAlso StrLen(m_ImageBrowser.FileName) > 0 Then
                    ' For status "Reviewed" and a picked "a.png" the copy is
                    ' g_UserFilesDir\CaptureStatus\Reviewed.png.
                    Dim sNewFile As String = GetChoicesImageFolder() + sStatus + System.IO.Path.GetExtension(m_ImageBrowser.FileName)
                    Dim oldImage As Image = TryCast(m_Grid.Rows(e.RowIndex).Cells(1).Value, Image)
                    ' Image.FromFile keeps its file locked until disposed, so the old image is
                    ' released before File.Copy overwrites a file of the same name.
                    If oldImage IsNot Nothing Then oldImage.Dispose()
                    ' An old image of another type goes, or its file would load as a second row of
                    ' the same name.
                    Dim sOldFile As String = CType(m_Grid.Rows(e.RowIndex).Cells(1).Tag, String)
                    If StrLen(sOldFile) > 0 AndAlso Not String.Equals(sOldFile, sNewFile) Then File.Delete(sOldFile)
                    ' The first image makes the folder; CreateDirectory does nothing once it exists.
                    Directory.CreateDirectory(GetChoicesImageFolder())
                    File.Copy(m_ImageBrowser.FileName, sNewFile, True)
                    m_Grid.Rows(e.RowIndex).Cells(1).Value = Image.FromFile(sNewFile)
                    m_Grid.Rows(e.RowIndex).Cells(1).Tag = sNewFile
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The trailing separator lets callers append a file name directly. GetFullPath turns the
    ''' backslashes into the system's separator (under MONO_IOMAP), as Mono's Image.FromFile takes
    ''' no backslash path.
    ''' </summary>
    Private Function GetChoicesImageFolder() As String
        Return Path.GetFullPath(g_UserFilesDir & "\CaptureStatus\")
    End Function

    Protected Overrides Sub ReadExtras(reader As ConfigFileReader)
        ' The saved order is the status names joined by commas, as written by WriteExtras.
        Dim sOrder() = reader.ReadValue("CaptureStatusOrder", "", {}).Split(","c)
        m_Grid.Rows.Clear()
        Dim sFolder As String = GetChoicesImageFolder()
        ' Without the folder there are no statuses and the grid stays empty.
        If Not Directory.Exists(sFolder) Then Exit Sub

        Dim sFiles As New List(Of String)(Directory.GetFiles(sFolder))
        Dim sOrderedFiles As New List(Of String)

        ' Files whose name matches a saved name, ignoring case, come first in saved order; the
        ' rest follow in the order Directory.GetFiles returns them.
        For Each sOn In sOrder
            For Each sFile In sFiles
                Dim sWithout As String = Path.GetFileNameWithoutExtension(sFile)
                If String.Compare(sWithout, sOn, True) = 0 Then sOrderedFiles.Add(sFile)
            Next
        Next
        For Each sFile In sFiles
            If Not sOrderedFiles.Contains(sFile) Then sOrderedFiles.Add(sFile)
        Next
        For Each sFile In sOrderedFiles
            Dim i As Image = Nothing
            ' Files that cannot be loaded as images get no row but stay on disk.
            Try
                i = Image.FromFile(sFile)
            Catch
            End Try
            If i IsNot Nothing Then
                Dim nuRowIndex As Integer = m_Grid.Rows.Add()
                m_Grid.Rows(nuRowIndex).Cells(0).Value = Path.GetFileNameWithoutExtension(sFile)
                m_Grid.Rows(nuRowIndex).Cells(1).Value = i
                ' The Tag keeps the image path that renaming and deleting act on.
                m_Grid.Rows(nuRowIndex).Cells(1).Tag = sFile
            End If
        Next
    End Sub

    Protected Overrides Sub WriteExtras(writer As ConfigFileWriter)
        Dim sOrder As String = ""
        For iRow = 0 To GetStatusCount() - 1
            If iRow <> 0 Then sOrder += ","
            sOrder += GetStatusText(iRow)
        Next
        writer.WriteValue("CaptureStatusOrder", sOrder, {})
    End Sub

    ''' <summary>
    ''' Minus one leaves out the trailing new-row placeholder; every index below this count is a
    ''' real status.
    ''' </summary>
    Public Function GetStatusCount() As Integer
        Return m_Grid.Rows.Count - 1
    End Function

    Public Function FindStatusImage(StatusName As String) As Image
        For i = 0 To GetStatusCount() - 1
            ' Option Compare Text makes this match ignore case; the first match wins.
            If StatusName = GetStatusText(i) Then
                Return GetStatusImage(i)
            End If
        Next
        Return Nothing
    End Function

    Public Function GetStatusImage(iStatus As Integer) As Image
        Return DirectCast(m_Grid.Rows(iStatus).Cells(1).Value, Image)
    End Function

    Public Function GetStatusText(iStatus As Integer) As String
        Return m_Grid.Rows(iStatus).Cells(0).Value.ToString
    End Function

    ''' <summary>
    ''' Returns the names in InList that match a configured status, in configured order, then the
    ''' rest in input order. Matching here is case-sensitive and a repeated name appears once. Order
    ''' A,B,C and input C,X,A give A,C,X.
    ''' </summary>
    Public Function PutInOrder(InList() As String) As String()
        Dim sList As New List(Of String)(InList)
        Dim sResult As New List(Of String)

        For iDesired = 0 To GetStatusCount() - 1
            If sList.Contains(GetStatusText(iDesired)) Then
                sResult.Add(GetStatusText(iDesired))
            End If
        Next
        For Each sOn In sList
            If Not sResult.Contains(sOn) Then
                sResult.Add(sOn)
            End If
        Next
        Return sResult.ToArray
    End Function

    ''' <summary>
    ''' The old name and whether the edit is on the new-row placeholder are kept so a rejected name
    ''' can be undone.
    ''' </summary>
    Dim m_NameBeingEdited As String = Nothing
    Dim m_EditIsNewEntry As Boolean
    Private Sub m_Grid_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles m_Grid.CellBeginEdit
        If e.ColumnIndex = 0 Then
            m_NameBeingEdited = CType(m_Grid.Rows(e.RowIndex).Cells(0).Value, String)
            m_EditIsNewEntry = (e.RowIndex = m_Grid.Rows.Count - 1)
        End If
    End Sub

    Private Sub m_Grid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles m_Grid.CellEndEdit
        If e.ColumnIndex = 0 Then
            ' Mono ends the edit of the new row before it makes that row a real one; until then
            ' its cell reads as empty and it cannot be removed, so the check runs once it is real.
            If m_Grid.Rows(e.RowIndex).IsNewRow Then
                BeginInvoke(Sub() m_Grid_CellEndEdit(sender, e))
                Exit Sub
            End If
            ' Names that differ only in case count as duplicates, since = ignores case here.
            Dim sNewName As String = CType(m_Grid.Rows(e.RowIndex).Cells(0).Value, String)
            Dim bHasDuplicate As Boolean = False
            For iStatus = 0 To GetStatusCount() - 1
                If e.RowIndex = iStatus Then Continue For
                If sNewName = GetStatusText(iStatus) Then
                    bHasDuplicate = True
                    Exit For
                End If
            Next
            ' The name is its image's file name too, so it takes no character a file name cannot
            ' (nor the backslash the folder's path is written with).
            Dim bBadName As Boolean = StrLen(sNewName) > 0 AndAlso (sNewName.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 OrElse sNewName.Contains("\"))
            If bHasDuplicate OrElse bBadName Then
                MsgBox(If(bBadName, "A status name cannot contain characters not allowed in file names", "A status with this name already exists"))
                ' A refused name typed into the new row removes that row; an existing row gets its
                ' previous name back.
                If m_EditIsNewEntry Then
                    m_Grid.Rows.RemoveAt(e.RowIndex)
                Else
                    m_Grid.Rows(e.RowIndex).Cells(0).Value = m_NameBeingEdited
                End If
            Else

                ' A renamed status renames its image file too, because ReadExtras takes names from
                ' file names. The image is disposed first so the locked file can be moved.
                If StrLen(sNewName) > 0 Then
                    Dim sOldFilePath As String = CType(m_Grid.Rows(e.RowIndex).Cells(1).Tag, String)
                    If StrLen(sOldFilePath) > 0 Then
                        Dim sNewFilePath As String = GetChoicesImageFolder() + sNewName + System.IO.Path.GetExtension(sOldFilePath)
                        If File.Exists(sOldFilePath) Then
                            DirectCast(m_Grid.Rows(e.RowIndex).Cells(1).Value, Image).Dispose()
                            File.Move(sOldFilePath, sNewFilePath)
                            m_Grid.Rows(e.RowIndex).Cells(1).Value = Image.FromFile(sNewFilePath)
                            m_Grid.Rows(e.RowIndex).Cells(1).Tag = sNewFilePath
                        End If
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Deleting a row deletes its image file; a row with no Tag has no file to remove.
    ''' </summary>
    Private Sub m_Grid_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles m_Grid.UserDeletingRow
        If e.Row.Cells(1).Tag IsNot Nothing Then
            DirectCast(e.Row.Cells(1).Value, Image).Dispose()
            File.Delete(e.Row.Cells(1).Tag.ToString)
        End If
    End Sub
End Class
