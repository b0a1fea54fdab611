' Wraps a code editor for Sky scripts. The constructor either loads the given file or shows a
' starter script, then fills an autocomplete list from SkyParser's function names and hands that
' list to the editor whenever it asks for completion. Dragging a tree node or a Sky function onto
' the editor inserts text at the selection. Clicking a recognized word raises SkyFunctionClicked,
' and gutter clicks toggle bookmarks. m_LoadedFileName is shared by loading, saving and the
' dirty-save prompt.
Imports Alternet.Editor
Imports Alternet.Syntax
Imports Alternet.Syntax.CodeCompletion

Friend Class SkyEditor
    Inherits MyUserControl

    Private m_LoadedFileName As String
    Private m_DragEntered As Boolean = False
    Private m_DragStartedBy As Object
    Private skyFuncAutoCompleteList As IListMembers = New ListMembers()

    Public Delegate Sub SkyFunctionClicked_Func(Invoker As SkyEditor, Str As String)
    Public Event SkyFunctionClicked As SkyFunctionClicked_Func
    ''' <summary>
    ''' Maps a caret position to the bookmark index set there, so a second gutter click at the same
    ''' position can find and clear that bookmark.
    ''' </summary>
    Private bookmarksTable As Dictionary(Of Point, Integer) = New Dictionary(Of Point, Integer)

    Public Sub New(ByVal FileName As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        InputText.AllowDrop = True

        ' Add any initialization after the InitializeComponent() call.
        If StrLen(FileName) > 0 Then
            InputText.LoadFile(FileName)
            m_LoadedFileName = FileName
        Else
            EmptyScript()
        End If

        InitializeSkyFuncAutoComplete()
        UpdateReadOnly()
    End Sub

    Private Sub InitializeSkyFuncAutoComplete()

        ' These characters become the editor's code-completion triggers.
        Dim CodeCompletionChars = New Char() {"."c, "("c, " "c}
        skyFuncAutoCompleteList.ShowDescriptions = True
        skyFuncAutoCompleteList.ShowResults = True
        skyFuncAutoCompleteList.ShowQualifiers = True

        For Each SkySubName As String In SkyParser.GetFunctionList
            Dim item As IListMember = skyFuncAutoCompleteList.AddListMember
            item.Name = SkySubName
            ' The Name keeps the plain function name, while the displayed text wraps it in bold
            ' tags.
            item.DisplayText = "<b>" + SkySubName + "</b>"
        Next

        InputText.CodeCompletionChars = CodeCompletionChars
    End Sub

    Public ReadOnly Property LoadedFileName() As String
        Get
            Return m_LoadedFileName
        End Get
    End Property

    Public Sub EmptyScript()
        InputText.Text = "Sub SkyMain" + vbCrLf + vbCrLf + "End Sub"
        m_LoadedFileName = "New Sky Scipt.sky"
        InputText.ReadOnly = False
    End Sub

    Public Sub Print()
        Dim result = InputText.Printing.PrintDialog.ShowDialog

        If result = Windows.Forms.DialogResult.OK Then
            InputText.Printing.Print()
        End If
    End Sub

    ''' <summary>
    ''' Returns Yes without prompting when the text is unmodified, so callers treat an unchanged
    ''' script like a saved one. On Yes the script is saved under the current loaded name, and
    ''' Cancel is offered only when bShowCancel is True.
    ''' </summary>
    Public Function CheckDirtySave(ByVal bShowCancel As Boolean) As MsgBoxResult
        Dim res As MsgBoxResult = MsgBoxResult.Yes

        If (InputText.Modified) Then
            res = MsgBox(m_LoadedFileName + " has been modified. Do you wish to save the changes?", IIf(bShowCancel, MsgBoxStyle.YesNoCancel, MsgBoxStyle.YesNo), "Save script")

            If (res = MsgBoxResult.Yes) Then
                InputText.SaveFile(m_LoadedFileName)
            End If
        End If

        Return res
    End Function

    Public Sub UpdateReadOnly()
    End Sub

    Public ReadOnly Property ScriptCode As String
        Get
            Return InputText.Text
        End Get
    End Property

    Public Sub SaveFile(ByVal FileName As String)
        InputText.SaveFile(FileName)
        m_LoadedFileName = FileName
    End Sub

    ''' <summary>
    ''' Dragged Sky functions and tree nodes are accepted as copies; anything else is refused.
    ''' </summary>
    Private Sub InputText_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles InputText.DragOver, InputText.DragOver
        If e.Data.GetDataPresent("SkyFunction") Then
            e.Effect = DragDropEffects.Copy
        ElseIf e.Data.GetDataPresent("TreeNode") Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

        m_DragEntered = True
    End Sub

    Private Sub InputText_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles InputText.DragDrop
        If e.Data.GetDataPresent("TreeNode") Then
            Dim node As TreeNode = CType(e.Data.GetData("TreeNode", True), TreeNode)
            ' For example, a node named Intro is inserted as SourceScript("Intro").
            InputText.Selection.InsertString("SourceScript(""" + node.Name + """)")
        ElseIf e.Data.GetDataPresent("SkyFunction") Then
            InputText.Selection.InsertString(CStr(e.Data.GetData("SkyFunction", True)))
        End If

        InputText.Focus()
    End Sub

    Private Sub InputText_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InputText.Click
        Dim GetStr As String = InputText.GetTextAtCursor
        If SkyParser.IsSkyFunction(GetStr) Then
            RaiseEvent SkyFunctionClicked(Me, GetStr)
        End If
    End Sub

    Private Sub InputText_NeedCodeCompletion(sender As Object, e As CodeCompletionArgs) Handles InputText.NeedCodeCompletion
        e.NeedShow = True
        e.Provider = skyFuncAutoCompleteList
    End Sub

    ''' <summary>
    ''' Toggles a bookmark at the caret. An existing entry is cleared and removed; otherwise a new
    ''' bookmark is set with the lowest index not already in the table.
    ''' </summary>
    Private Sub InputText_GutterClick(sender As Object, e As EventArgs) Handles InputText.GutterClick
        Dim add As Boolean = True
        Dim pos As Point = InputText.Position
        If bookmarksTable.ContainsKey(pos) Then
            Dim val As Integer = -1
            bookmarksTable.TryGetValue(pos, val)

            If val <> -1 Then
                InputText.Source.BookMarks.ClearBookMark(val)
                bookmarksTable.Remove(pos)
                add = False
            End If
        End If

        If add Then
            Dim index As Integer = 0
            ' For example, with indexes 0 and 2 in use, the loop stops at 1.
            While bookmarksTable.ContainsValue(index)
                index += 1
            End While
            InputText.Source.BookMarks.SetBookMark(pos, index)
            bookmarksTable.Add(pos, index)
        End If


    End Sub
End Class
