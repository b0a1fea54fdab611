' Shows the files of one capture as a tree, each node labelled with a relative path and tagged
' with its FileInfo. SetToManifest clears the tree and then adds files through the string AddFile
' overload, which skips empty names and catches bad paths before handing off to the FileInfo
' overload. Lookups compare the tagged FileInfo.FullName values. Marker-set files hang under their
' project file's node, so that node has to exist first. Hovering a node shows its full path as a
' tooltip.
Option Compare Text
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Diagnostics.CodeAnalysis
Imports System.IO
Imports System.Text

<SuppressMessage("Microsoft.Maintainability", "CA1506:AvoidExcessiveClassCoupling")>
Friend Class CaptureFileOutline

    Private m_bHideEmpty As Boolean = False

    ''' <summary>
    ''' Numbers each node built by the designer through an Integer tag; SetToManifest clears these
    ''' nodes before adding any file nodes.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Dim nDex As Integer

        ' Stuff the tags!

        For nDex = 0 To FileTree.Nodes.Count - 1 Step 1

            FileTree.Nodes(nDex).Tag = nDex

        Next nDex

    End Sub

    ''' <summary>
    ''' The manifest class is responsible for the implementation of
    ''' the Outline to a state, not for any state changes, of which 
    ''' there will be a lot and most complex.
    ''' </summary>
    Public Sub SetToManifest(ByVal manifest As CaptureManifest)

        ' Clearing first means a repeat call rebuilds the tree rather than adding to it.
        ClearAllFiles()

        ' Add the capture setup, VC and ANB.

        AddFile(manifest.SetupFileName)
        AddFile(manifest.VCFileName)
        AddFile(manifest.AnbFileName)

        Dim nDex As Integer

        For nDex = 0 To manifest.NumADDFileNames - 1 Step 1

            AddFile(manifest.ADDFileName(nDex))

        Next nDex

        ' Add the movie and media files named after the capture take's
        ' and media sessions' names.

        For nDex = 0 To manifest.NumAviFileNames - 1 Step 1

            AddFile(manifest.AviFileName(nDex))

        Next nDex

        For nDex = 0 To manifest.NumWavFileNames - 1 Step 1

            AddFile(manifest.WavFileName(nDex))

        Next nDex

        AddFile(manifest.TCFileName)
        AddFile(manifest.CGVFileName)

        AddFile(manifest.ENCFileName)

        AddFile(manifest.UnnamedTrbFileName)
        AddFile(manifest.UnnamedTrcFileName)

        ' Now process the named marker sets.

        For nDex = 0 To manifest.NumMarkerSets - 1 Step 1

            ' The project file is added at top level before its related files, because each later
            ' call looks up the project node as its parent and silently skips the file if that
            ' node isn't found.
            Dim msf As MarkerSetManifestFiles = manifest.MarkerSetFiles(nDex)

            AddFile(msf.PrjFileName)

            AddFile(msf.TrbFileName, msf.PrjFileName)
            AddFile(msf.TrcFileName, msf.PrjFileName)

            AddFile(msf.HtrFileName, msf.PrjFileName)
            AddFile(msf.GtrFileName, msf.PrjFileName)

            AddFile(msf.RetargetHtrFileName, msf.PrjFileName)
            AddFile(msf.RetargetGtrFileName, msf.PrjFileName)

            AddFile(msf.EvtFileName, msf.PrjFileName)
            AddFile(msf.EmrFileName, msf.PrjFileName)

        Next nDex

    End Sub

    Public Sub ExpandAll()

        FileTree.ExpandAll()

    End Sub

    Public Sub CollapseAll()

        FileTree.CollapseAll()

    End Sub

    Public Sub ClearAllFiles()

        FileTree.Nodes.Clear()

    End Sub

    ''' <summary>
    ''' The duplicate check and the parent lookup both go through the one-argument FindNodeByTag,
    ''' which looks only at top-level nodes. With Option Compare Text, two paths that differ only in
    ''' letter case count as the same file.
    ''' </summary>
    Private Sub AddFile(ByVal file As FileInfo, Optional ByVal strMarkerSetFileName As String = Nothing)

        Dim Tree As TreeNodeCollection

        Tree = FileTree.Nodes

        If GlobalScope.StrLen(strMarkerSetFileName) > 0 Then

            Dim node As TreeNode

            node = FindNodeByTag(strMarkerSetFileName)

            If node Is Nothing Then

                Return

            Else

                Tree = node.Nodes

            End If

        End If

        If FindNodeByTag(file) Is Nothing Then

            ' The buffer starts with MAX_PATH capacity because Filename_MakeRelative rewrites it
            ' in place; the result is only the display text, while the tag keeps the FileInfo.
            Dim sbFilename As New StringBuilder(MAX_PATH)

            sbFilename.Append(file.FullName)
            EVaRT_dll_Declarations.Filename_MakeRelative(sbFilename)

            Dim strFilename As String

            strFilename = sbFilename.ToString()

            Tree.Add(strFilename).Tag = file

        End If

    End Sub

    Private Sub AddFile(ByVal fileName As String, Optional ByVal strMarkerSetFileName As String = Nothing)

        ' Null or empty names are skipped. The FileInfo constructor can throw on a malformed path,
        ' and that exception is written to the console, so one bad name doesn't stop SetToManifest
        ' from adding the rest.
        If GlobalScope.StrLen(fileName) > 0 Then

            Try

                AddFile(New FileInfo(fileName), strMarkerSetFileName)

            Catch exception As Exception
                Console.WriteLine(exception.ToString())
            End Try

        End If

    End Sub


    ''' <summary>
    ''' Mirrors AddFile: with a marker-set name, the node is removed from that project node's
    ''' children, and nothing happens if the project node is absent.
    ''' </summary>
    Private Sub RemoveFile(ByVal file As FileInfo, Optional ByVal strMarkerSetFileName As String = Nothing)

        Dim Tree As TreeNodeCollection
        Dim node As TreeNode

        Tree = FileTree.Nodes

        If GlobalScope.StrLen(strMarkerSetFileName) > 0 Then

            Dim parentNode As TreeNode

            parentNode = FindNodeByTag(strMarkerSetFileName)

            If parentNode Is Nothing Then

                Return

            Else

                Tree = parentNode.Nodes

            End If

        End If

        node = FindNodeByTag(file)

        If Not (node Is Nothing) Then

            Tree.Remove(node)

        End If

    End Sub

    Private Sub RemoveFile(ByVal fileName As String, Optional ByVal strMarkerSetFileName As String = Nothing)

        If GlobalScope.StrLen(fileName) > 0 Then

            RemoveFile(New FileInfo(fileName), strMarkerSetFileName)

        End If

    End Sub

    ''' <summary>
    ''' Searches only the top level of the tree and returns the first node whose tagged full path
    ''' matches.
    ''' </summary>
    Private Function FindNodeByTag(tag As FileInfo) As TreeNode

        Dim Nodes As TreeNodeCollection

        Nodes = Me.FileTree.Nodes

        For Each Node As TreeNode In Nodes

            Dim file As FileInfo = DirectCast(Node.Tag, FileInfo)

            If (file.FullName = tag.FullName) Then

                Return Node

            End If

        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Depth-first, pre-order search: each node is checked before its children, and then the search
    ''' moves on to its next sibling, so the first match in display order is returned.
    ''' </summary>
    Private Function FindNodeByTag(tag As FileInfo, ByVal Nodes As TreeNodeCollection) As TreeNode

        For Each child As TreeNode In Nodes

            Dim file As FileInfo = DirectCast(child.Tag, FileInfo)


            If (file.FullName = tag.FullName) Then

                Return child

            End If

            Dim hit As TreeNode = FindNodeByTag(tag, child.Nodes)

            If (hit IsNot Nothing) Then

                Return hit

            End If

        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' A null or empty name returns Nothing without building a FileInfo.
    ''' </summary>
    Private Function FindNodeByTag(fileName As String) As TreeNode

        If GlobalScope.StrLen(fileName) > 0 Then

            Return FindNodeByTag(New FileInfo(fileName))

        Else

            Return Nothing

        End If

    End Function

    ''' <summary>
    ''' Node labels show relative paths, so the tooltip gives the full path. The type check skips
    ''' nodes whose tag isn't a FileInfo.
    ''' </summary>
    Private Sub FileTree_NodeMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseHoverEventArgs) Handles FileTree.NodeMouseHover

        If TypeOf e.Node.Tag Is FileInfo Then

            Dim fileInfo As FileInfo = DirectCast(e.Node.Tag, FileInfo)

            FileNameToolTip.SetToolTip(FileTree, fileInfo.FullName)

        End If

    End Sub

End Class
