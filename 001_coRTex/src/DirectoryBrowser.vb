' Shows a folder tree with three top-level groups. "My Folders" holds a shared bookmark list,
' "Libraries" appears when the platform supports shell libraries, and "Computer" lists every
' drive. Each directory node carries its DirectoryInfo in Tag and gets an empty placeholder child,
' which is replaced by real subfolders when the node expands and restored when it collapses.
' RefreshMe rebuilds the whole tree and then re-selects the current directory by walking its path
' down from a matching root. Clicks, renames and new folders all go through SelectedDirectory,
' which raises SelectedDirectoryChanged only when the full path actually changes.
Option Compare Text
Option Explicit On
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Shell

Friend Class DirectoryBrowser

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        '== Add any initialization after the InitializeComponent() call.
        DirectoryTree.ImageList = SystemFileIconsManager.GetSmallImageList()

        RefreshMe()
    End Sub

    ''' <summary>
    ''' Reads its value back from the tree's Dock state rather than a stored flag, so it stays
    ''' consistent only if Dock is changed through this setter.
    ''' </summary>
    Public Property ShowMyFolderButtons() As Boolean
        Get
            Return DirectoryTree.Dock <> DockStyle.Fill
        End Get
        Set(showButtons As Boolean)
            btnAddToMyFolders.Visible = showButtons
            btnAddToMyFolders.Enabled = showButtons
            btnRemoveFromMyFolders.Visible = showButtons
            btnRemoveFromMyFolders.Enabled = showButtons

            If showButtons Then
                DirectoryTree.Dock = DockStyle.None
            Else
                DirectoryTree.Dock = DockStyle.Fill
            End If
        End Set
    End Property

    Public Shared Function GetMyFoldersCount() As Integer
        Return m_MyFolders.Count
    End Function

    ''' <summary>
    ''' Normalizes the path with GetFullPath so relative or differently written forms of one folder
    ''' share one entry, and returns the index of the existing or newly appended entry.
    ''' List.Contains compares strings case-sensitively, whatever Option Compare says.
    ''' </summary>
    Public Shared Function AddToMyFolders(ByVal FolderPath As String) As Integer
        Dim FullPath As String = Path.GetFullPath(FolderPath)

        If m_MyFolders.Contains(FullPath) Then
            Return m_MyFolders.IndexOf(FullPath)
        End If

        m_MyFolders.Add(FullPath)
        Return m_MyFolders.Count - 1
    End Function

    ''' <summary>
    ''' Removes only an exact string match; callers pass DirectoryInfo.FullName so it lines up with
    ''' the normalized form stored by AddToMyFolders.
    ''' </summary>
    Public Shared Sub RemoveMyFolder(ByVal FolderPath As String)
        m_MyFolders.Remove(FolderPath)
    End Sub

    Public Shared Function GetMyFolder(ByVal iFolder As Integer) As String
        Return m_MyFolders(iFolder)
    End Function

    ''' <summary>
    ''' Expects the group, key and 1-based Index attribute that WriteSettings produces. Entries read
    ''' back as empty are skipped, and duplicates collapse through AddToMyFolders.
    ''' </summary>
    Public Shared Sub ReadSettings(ByVal Reader As ConfigFileReader)
        Reader.EnterGroup("MyFolders")
        Dim NumberOfFolders As Integer
        NumberOfFolders = Reader.ReadValue("NumberOfFolders", 0)
        For i As Integer = 1 To NumberOfFolders
            Dim dirName As String
            dirName = Reader.ReadValue("Folder", "", "Index", CStr(i))
            If StrLen(dirName) > 0 Then
                DirectoryBrowser.AddToMyFolders(dirName)
            End If
        Next
        Reader.ExitGroup()
    End Sub

    Public Shared Sub WriteSettings(ByVal Writer As ConfigFileWriter)
        Writer.BeginGroup("MyFolders")
        Writer.WriteValue("NumberOfFolders", m_MyFolders.Count)

        Dim i As Integer = 0
        For Each sPath As String In m_MyFolders
            i = i + 1
            Writer.WriteValue("Folder", sPath, "Index", i)
        Next
        Writer.EndGroup()
    End Sub

    ''' <summary>
    ''' Rebuilds every node from scratch, so expanded state is lost and restored only along the path
    ''' to the selected directory, or the current directory when none is selected. m_SearchRoots is
    ''' filled in group order (My Folders, Libraries, drives), and that order decides which root is
    ''' tried first.
    ''' </summary>
    Public Sub RefreshMe()
        DirectoryTree.BeginUpdate()

        m_SearchRoots.Clear()

        DirectoryTree.Nodes.Clear()

        Dim RootMyFolders As TreeNode
        RootMyFolders = DirectoryTree.Nodes.Add("My Folders")
        Dim currentRoot As TreeNode

        For Each FullPath As String In m_MyFolders
            Dim dInfo As New DirectoryInfo(FullPath)
            currentRoot = AddNode(dInfo, RootMyFolders.Nodes, dInfo.FullName)
            m_SearchRoots.Add(currentRoot)
        Next

        ' Library group nodes get no Tag, so they cannot be selected as directories; only the
        ' folders inside each library become search roots.
        If ShellLibrary.IsPlatformSupported Then

            Dim RootLibraries As TreeNode
            RootLibraries = DirectoryTree.Nodes.Add("Libraries")
            Dim libraryRoot As TreeNode

            Dim LibrariesPath As String
            LibrariesPath = ShellLibrary.LibrariesKnownFolder.Path

            Dim Libraries() As String
            Libraries = Directory.GetFiles(LibrariesPath, "*.library-ms")

            For Each FullPath As String In Libraries
                ' Extract library name
                Dim LibName As String = Path.GetFileNameWithoutExtension(FullPath)
                ' Loads each library read-only by name and disposes it once its folders have been
                ' copied into nodes.
                Dim library As ShellLibrary = Microsoft.WindowsAPICodePack.Shell.ShellLibrary.Load(LibName, True)
                libraryRoot = RootLibraries.Nodes.Add(LibName)

                For Each folder As ShellFileSystemFolder In library
                    currentRoot = AddNode(New DirectoryInfo(folder.Path), libraryRoot.Nodes, CType(folder, ShellObject).Name)
                    m_SearchRoots.Add(currentRoot)
                Next
                library.Dispose()
            Next
        End If

        Dim RootComputer As TreeNode
        RootComputer = DirectoryTree.Nodes.Add("Computer")

        Dim Drives() As DriveInfo = Nothing
        Drives = DriveInfo.GetDrives()

        For Each Drive As DriveInfo In Drives
            currentRoot = AddNode(Drive.RootDirectory, RootComputer.Nodes, Drive.Name)
            m_SearchRoots.Add(currentRoot)
        Next

        ' Splitting on the separator and re-appending it builds prefixes step by step. For
        ' example, "C:\Data\Logs" yields "C:\", "C:\Data\" and "C:\Data\Logs\", and the drive root
        ' "C:\" matches at the first step.
        Dim subDirectories() As String = Nothing
        If m_SelectedDir IsNot Nothing Then
            subDirectories = m_SelectedDir.FullName.Split(Path.DirectorySeparatorChar)
        Else
            subDirectories = CurDir().Split(Path.DirectorySeparatorChar)
        End If

        Dim started As Boolean = False
        For Each Root As TreeNode In m_SearchRoots
            Dim curSearchPath As String = ""
            Dim curNode As TreeNode = Nothing
            Dim curNodes As TreeNodeCollection = Root.Nodes
            ' Root paths are given a trailing separator so they compare equal to the accumulated
            ' prefixes; with Option Compare Text the comparison ignores case.
            Dim RootPath As String = CType(Root.Tag, DirectoryInfo).FullName
            If Not RootPath.EndsWith(Path.DirectorySeparatorChar) Then
                RootPath = RootPath + Path.DirectorySeparatorChar
            End If

            For iSubDir As Integer = 0 To subDirectories.Length - 1

                curSearchPath = curSearchPath + subDirectories(iSubDir) + Path.DirectorySeparatorChar
                If Not started Then
                    If curSearchPath = RootPath Then
                        started = True
                        curNode = Root
                        curNodes = curNode.Nodes
                        AddSubNodes(curNode)
                        curNode.Expand()
                    End If
                Else
                    curNode = FindNodeByPath(curSearchPath, curNodes)
                    If curNode Is Nothing Then
                        Exit For
                    End If
                    curNodes = curNode.Nodes
                    AddSubNodes(curNode)
                    curNode.Expand()
                End If
            Next
            If curNode IsNot Nothing Then
                DirectoryTree.SelectedNode = curNode
                Exit For
            End If

        Next

        DirectoryTree.EndUpdate()

        ' The selected node is scrolled into view only while g_bInit is set.
        If DirectoryTree.SelectedNode IsNot Nothing Then
            If g_bInit Then
                DirectoryTree.SelectedNode.EnsureVisible()
            End If
        End If
    End Sub

    ''' <summary>
    ''' altName lets roots show a drive name or shell display name instead of the folder's own name.
    ''' The empty child is always added so the node shows an expand glyph without touching the disk;
    ''' BeforeExpand replaces it.
    ''' </summary>
    Private Function AddNode(ByVal dInfo As DirectoryInfo, ByVal nodes As TreeNodeCollection, Optional ByVal altName As String = Nothing) As TreeNode
        Dim has_dirs As Integer = 0
        has_dirs = 1

        Dim node As TreeNode
        If StrLen(altName) > 0 Then
            node = nodes.Add(altName)
        Else
            node = nodes.Add(dInfo.Name)
        End If
        node.Tag = dInfo


        If (has_dirs > 0) Then
            node.Nodes.Add("")
        End If

        Dim iconIndex As Integer
        iconIndex = SystemFileIconsManager.GetIconIndex(dInfo.FullName, True)
        node.ImageIndex = iconIndex
        node.SelectedImageIndex = iconIndex

        Return node
    End Function

    ''' <summary>
    ''' Orders subfolders by name with String.Compare, which is culture-aware and not affected by
    ''' Option Compare Text.
    ''' </summary>
    Private Function DirectoryComparer(ByVal Dir1 As DirectoryInfo, ByVal Dir2 As DirectoryInfo) As Integer
        Return String.Compare(Dir1.Name, Dir2.Name)
    End Function

    ''' <summary>
    ''' Clearing first removes the placeholder or any stale children. Any exception while listing,
    ''' such as access denied, leaves the node with whatever children were added before the failure.
    ''' </summary>
    Private Sub AddSubNodes(ByVal rootNode As TreeNode)
        Try
            rootNode.Nodes.Clear()

            Dim rootInfo As DirectoryInfo
            rootInfo = CType(rootNode.Tag, DirectoryInfo)
            If Not rootInfo.Exists Then
                SetStatusBarText("Directory not found: " & rootInfo.FullName, True)
                Exit Sub
            End If

            Dim subDirs() As DirectoryInfo
            subDirs = rootInfo.GetDirectories()
            Array.Sort(subDirs, AddressOf DirectoryComparer)

            For Each subDir As DirectoryInfo In subDirs
                AddNode(subDir, rootNode.Nodes)
            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Both sides get a trailing separator so "C:\Data" and "C:\Data\" match. Nodes without a Tag,
    ''' like group headers, are skipped.
    ''' </summary>
    Private Function FindNodeByPath(ByVal SearchPath As String, ByVal nodes As System.Windows.Forms.TreeNodeCollection) As TreeNode
        If Not SearchPath.EndsWith(Path.DirectorySeparatorChar) Then
            SearchPath = SearchPath + Path.DirectorySeparatorChar
        End If
        For Each node As TreeNode In nodes
            If node.Tag IsNot Nothing Then
                Dim dInfo As DirectoryInfo
                dInfo = CType(node.Tag, DirectoryInfo)
                Dim fullPath As String = dInfo.FullName
                If Not fullPath.EndsWith(Path.DirectorySeparatorChar) Then
                    fullPath = fullPath + Path.DirectorySeparatorChar
                End If
                If SearchPath = fullPath Then
                    Return node
                End If
            End If
        Next
        Return Nothing
    End Function

    Public Property SelectedDirectory() As DirectoryInfo
        Get
            Return m_SelectedDir
        End Get
        Set(ByVal Value As DirectoryInfo)
            Dim newDir As String = ""
            Dim oldDir As String = ""
            If Value IsNot Nothing Then
                newDir = Value.FullName
            End If
            If m_SelectedDir IsNot Nothing Then
                oldDir = m_SelectedDir.FullName
            End If
            If oldDir <> newDir Then
                m_SelectedDir = Value
                RaiseEvent SelectedDirectoryChanged(Value)
            End If
        End Set
    End Property

    Private Sub DirectoryTree_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles DirectoryTree.BeforeExpand
        If Not e.Node.Tag Is Nothing Then
            AddSubNodes(e.Node)
        End If
    End Sub

    ''' <summary>
    ''' Dropping the loaded children and putting back one placeholder makes the next expand re-read
    ''' the folder from disk.
    ''' </summary>
    Private Sub DirectoryTree_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles DirectoryTree.AfterCollapse
        If Not e.Node.Tag Is Nothing Then
            Dim has_nodes As Boolean
            has_nodes = e.Node.Nodes.Count > 0
            e.Node.Nodes.Clear()
            If has_nodes Then
                e.Node.Nodes.Add("")
            End If
        End If
    End Sub

    ''' <summary>
    ''' A Nothing label means the edit ended without a change. The rename targets SelectedDirectory,
    ''' so it relies on the edited node being the selected one.
    ''' </summary>
    Private Sub DirectoryTree_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles DirectoryTree.AfterLabelEdit
        If e.Label Is Nothing Then
            Return
        End If

        If e.Label.Length = 0 Then
            e.CancelEdit = True
            Return
        End If

        ' Seek the parent.
        If IsNothing(SelectedDirectory.Parent) Then
            RefreshMe()
            Return
        End If

        ' Compose the full path string.
        Dim newPath As String = SelectedDirectory.Parent.FullName() & "\" & e.Label

        ' Make an info object that reflects that name.
        Dim dInfo As New DirectoryInfo(newPath)
        If dInfo.Exists Then
            MsgBox("Directory already exists: " & e.Label)
            e.CancelEdit = True
            Return
        End If

        ' Rename the current directory.
        My.Computer.FileSystem.RenameDirectory(SelectedDirectory.FullName, e.Label)
        dInfo.Refresh()
        SelectedDirectory = dInfo
        RefreshMe()
    End Sub


    ''' <summary>
    ''' Drive roots have no Parent, so they are never renamable; with nothing selected, editing is
    ''' refused too.
    ''' </summary>
    Private Sub DirectoryTree_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles DirectoryTree.BeforeLabelEdit
        ' Disable root node editing
        If SelectedDirectory Is Nothing OrElse IsNothing(SelectedDirectory.Parent) Then
            e.CancelEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Starts numbering at 2. For example, if "New Folder" exists, it tries "New Folder(2)", then
    ''' "New Folder(3)", until a name is free.
    ''' </summary>
    Private Function FindUniqueNewFolderName() As String
        Dim newPath As String = SelectedDirectory.FullName & "\New Folder"

        Dim Index As Integer
        Index = 1

        Dim dInfo As DirectoryInfo
        dInfo = New DirectoryInfo(newPath)
        If (Not dInfo.Exists) Then
            Return newPath
        End If
        Dim indexedPath As String
        While dInfo.Exists
            Index = Index + 1
            indexedPath = newPath & "(" & CStr(Index) & ")"
            dInfo = New DirectoryInfo(indexedPath)
        End While

        Return dInfo.FullName
    End Function

    ''' <summary>
    ''' RefreshMe re-selects the new folder through the path walk, so SelectedNode is the new node
    ''' when BeginEdit starts the rename.
    ''' </summary>
    Public Sub CreateNewDirectory()


        Dim newPath As String
        newPath = FindUniqueNewFolderName()

        My.Computer.FileSystem.CreateDirectory(newPath)

        ' Select the node just created, close any other label
        ' editing that might be going on, and allow this label to be edited.
        Dim dInfo As New DirectoryInfo(newPath)
        If (Not dInfo.Exists) Then
            MsgBox("Failed to create folder: " + newPath)
        Else
            SelectedDirectory = dInfo
            RefreshMe()
            DirectoryTree.SelectedNode.BeginEdit()
        End If
    End Sub

    ''' <summary>
    ''' Clicking a node without a Tag, such as a group header or library, clears the selection to
    ''' Nothing. Clicking a vanished directory reports it and leaves the selection unchanged.
    ''' </summary>
    Private Sub DirectoryTree_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles DirectoryTree.NodeMouseClick
        ' Get the node that the user clicked.
        Dim clickedNode As TreeNode
        clickedNode = e.Node

        ' Get the info about this node.
        Dim dInfo As DirectoryInfo = Nothing
        If Not clickedNode Is Nothing Then
            If Not clickedNode.Tag Is Nothing Then
                Dim trialDir As DirectoryInfo
                trialDir = CType(clickedNode.Tag, DirectoryInfo)
                If Not trialDir.Exists Then
                    SetStatusBarText("Directory not found: " & trialDir.FullName, True)
                    Exit Sub
                End If
                dInfo = CType(clickedNode.Tag, DirectoryInfo)
            End If
        End If

        ' Display the information for this node.
        SelectedDirectory = dInfo
    End Sub

    Private Sub btnAddToMyFolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToMyFolders.Click
        Dim FolderDlg As New FolderBrowserDialog
        FolderDlg.SelectedPath = CurDir()
        If (FolderDlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            DirectoryBrowser.AddToMyFolders(FolderDlg.SelectedPath)
            RefreshMe()
        End If
    End Sub

    ''' <summary>
    ''' Climbs to the top-level node and acts only under "My Folders". Only a node that is itself a
    ''' bookmark entry removes anything, since a subfolder's FullName is not in the list.
    ''' </summary>
    Private Sub btnRemoveFromMyFolders_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveFromMyFolders.Click
        Dim selected As TreeNode
        Dim root As TreeNode

        selected = DirectoryTree.SelectedNode
        root = selected
        If root IsNot Nothing Then
            Do
                If root.Parent Is Nothing Then
                    Exit Do
                End If
                root = root.Parent
            Loop
        End If
        If root IsNot Nothing AndAlso root.Text = "My Folders" Then
            Dim trialDir As DirectoryInfo
            trialDir = CType(selected.Tag, DirectoryInfo)
            If trialDir IsNot Nothing Then
                DirectoryBrowser.RemoveMyFolder(trialDir.FullName)
                RefreshMe()
            End If
        End If

    End Sub

    Public Event SelectedDirectoryChanged(ByVal dInfo As DirectoryInfo)

    'The current selected directory
    Dim m_SelectedDir As DirectoryInfo = Nothing


    ''' <summary>
    ''' The root directory nodes added by the last RefreshMe, in the order they are tried when
    ''' re-selecting a path.
    ''' </summary>
    Dim m_SearchRoots As New List(Of TreeNode)

    'Bookmarked directories
    Private Shared m_MyFolders As New List(Of String)


End Class
