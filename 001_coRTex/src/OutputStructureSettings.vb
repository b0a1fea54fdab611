' Edits, previews and saves a relative output folder for each file type, plus two naming flags,
' all read and written through the Orion_ calls. The one form instance from GetRef shows these
' values in labeled inputs and a folder preview tree. An edit flows from an input's InputChanged
' to FolderChanged and then to the RelativeFolder setter, which cleans the path, stores it,
' rebuilds the view with RefreshMe and calls SendFilename. The preset buttons, ClearInputs and
' ReadValues write folders straight by index without cleaning them. CleanupPath uses m_Me without
' checking it, so GetRef must have run before any folder is set.
Option Compare Text
Option Explicit On
Imports System.IO
Imports System.Text

Friend Class OutputStructureSettings
    Inherits MyUserControl

    Private Const WORKING_FOLDER As String = "<working_folder>\"
    Private Const CAPTURE_FOLDER As String = "<capture>\"

    'Default folders for different presets.
    Private Shared m_VCFilesDefaultFolders As String() = _
        {
        "VCFiles\<capture>\",
        "",
        "",
        "",
        "",
        "",
        "",
        "",
        "",
        "",
        "",
        "",
        "",
        ""
        }
    ''' <summary>
    ''' Each preset array has one entry per FolderPaths value, in enum order, because DefaultInputs
    ''' passes the array index as the folder index. The VC preset above sets only VC, under VCFiles,
    ''' and empties the other thirteen; this one puts every type under DataFiles\&lt;capture&gt;\.
    ''' </summary>
    Private Shared m_DataFilesDefaultFolders As String() = _
        {
        "DataFiles\<capture>\",
        "DataFiles\<capture>\",
        "DataFiles\<capture>\",
        "DataFiles\<capture>\",
        "DataFiles\<capture>\",
        "DataFiles\<capture>\",
        "DataFiles\<capture>\",
        "DataFiles\<capture>\",
        "DataFiles\<capture>\",
        "DataFiles\<capture>\",
        "DataFiles\<capture>\",
        "DataFiles\<capture>\",
        "DataFiles\<capture>\",
        "DataFiles\<capture>\"
        }

    ''' <summary>
    ''' The values 0 to 13 are the folder indices given to the Orion_ calls, and the member names
    ''' are the config keys used in ReadValues and WriteValues.
    ''' </summary>
    Public Enum FolderPaths As Integer
        VC
        TC
        CGV
        ANB
        AVI
        WAV
        TRB
        TRC
        HTR
        EVT
        EMG
        ENC
        EMR
        ADD
    End Enum

    ''' <summary>
    ''' The getter fills a MAX_PATH-capacity buffer. The setter stores the CleanupPath result, so a
    ''' path that climbs above the working folder or has invalid characters is stored as an empty
    ''' folder.
    ''' </summary>
    Public Shared Property RelativeFolder(ByVal iFolder As FolderPaths) As String
        Get
            Dim folder As New Text.StringBuilder(MAX_PATH)
            Orion_GetRelativeFolder(iFolder, folder)
            Return folder.ToString()
        End Get
        Set(value As String)
            Dim cleaned As String = CleanupPath(value)
            Orion_SetRelativeFolder(iFolder, cleaned)
            RefreshMe()
            MainForm.ctlLiveModeDashBoard.SendFilename()
        End Set
    End Property

    Public Shared Property SingleMarkerSetLegacyNaming As Boolean
        Get
            Return Orion_GetSingleMSLegacyNamingEnabled()
        End Get
        Set(value As Boolean)
            Orion_SetSingleMSLegacyNamingEnabled(value)
        End Set
    End Property
    Public Shared Property AddHTR As Boolean
        Get
            Return Orion_GetAddHtrEnabled()
        End Get
        Set(value As Boolean)
            Orion_SetAddHtrEnabled(value)
        End Set
    End Property

    ''' <summary>
    ''' Indices 0 to 13 match the FolderPaths values. ENC and EMR are assigned out of textual order
    ''' below, but each index still equals the enum value in its Tag.
    ''' </summary>
    Private m_Inputs(13) As LabeledInput

    Private Sub New()

        'Design window.
        InitializeComponent()

        'Assign folder inputs
        m_Inputs(0) = m_VCFolderInput
        m_VCFolderInput.Tag = FolderPaths.VC
        m_Inputs(1) = m_TCFolderInput
        m_TCFolderInput.Tag = FolderPaths.TC
        m_Inputs(2) = m_CGVFolderInput
        m_CGVFolderInput.Tag = FolderPaths.CGV
        m_Inputs(3) = m_ANBFolderInput
        m_ANBFolderInput.Tag = FolderPaths.ANB
        m_Inputs(4) = m_AVIFolderInput
        m_AVIFolderInput.Tag = FolderPaths.AVI
        m_Inputs(5) = m_WAVFolderInput
        m_WAVFolderInput.Tag = FolderPaths.WAV
        m_Inputs(6) = m_TRBFolderInput
        m_TRBFolderInput.Tag = FolderPaths.TRB
        m_Inputs(7) = m_TRCFolderInput
        m_TRCFolderInput.Tag = FolderPaths.TRC
        m_Inputs(8) = m_HTRFolderInput
        m_HTRFolderInput.Tag = FolderPaths.HTR
        m_Inputs(9) = m_EVTFolderInput
        m_EVTFolderInput.Tag = FolderPaths.EVT
        m_Inputs(10) = m_EMGFolderInput
        m_EMGFolderInput.Tag = FolderPaths.EMG
        m_Inputs(12) = m_EMRFolderInput
        m_EMRFolderInput.Tag = FolderPaths.EMR
        m_Inputs(11) = m_ENCFolderInput
        m_ENCFolderInput.Tag = FolderPaths.ENC
        m_Inputs(13) = m_ADDFolderInput
        m_ADDFolderInput.Tag = FolderPaths.ADD
        For Each input As LabeledInput In m_Inputs
            If input Is Nothing Then
                'nothing to do
            Else
                AddHandler input.InputChanged, AddressOf FolderChanged
            End If
        Next
    End Sub

    Private Shared m_Me As OutputStructureSettings = Nothing
    ''' <summary>
    ''' Lazy single instance; the constructor is private, so every caller shares m_Me.
    ''' </summary>
    Public Shared Function GetRef() As OutputStructureSettings
        If m_Me Is Nothing Then m_Me = New OutputStructureSettings()
        Return m_Me
    End Function

    Public Shared Sub RefreshMe()
        If Not Initialized() Then Return

        'Update all inputs
        m_Me.m_cbLegacy.Checked = SingleMarkerSetLegacyNaming
        m_Me.m_cbAddHTR.Checked = AddHTR
        For Each input As LabeledInput In m_Me.m_Inputs
            If input Is Nothing Then
            Else
                input.SetInput(RelativeFolder(input.Tag))
            End If
        Next

        ' The preview is rebuilt from scratch on each refresh, under one root node labeled with
        ' the working-folder placeholder.
        m_Me.m_PreviewTree.Nodes.Clear()

        'Update outline.
        Dim WorkingFolderNode As TreeNode = m_Me.m_PreviewTree.Nodes.Add(WORKING_FOLDER)

        For Each input As LabeledInput In m_Me.m_Inputs
            If input Is Nothing Then
            Else
                ' EMG folders are left out of the preview tree.
                If input Is m_Me.m_EMGFolderInput Then Continue For

                Dim strPath As String = input.Input
                Dim siblingNode As TreeNode = WorkingFolderNode
                Dim strFolder As String
                Dim siblingForNext As TreeNode

                ' Walks the path one segment at a time and reuses existing children. For example,
                ' VC "VCFiles\<capture>\" and ANB "VCFiles\<capture>\" share both nodes, so their
                ' two file labels sit under the same leaf.
                While strPath.Length > 0
                    strFolder = GetNextFolder(strPath)
                    If strFolder.Length > 0 Then
                        siblingForNext = Nothing
                        For Each CurrNode As TreeNode In siblingNode.Nodes
                            ' Option Compare Text makes this match case-insensitive, so "vcfiles\"
                            ' and "VCFiles\" merge into one node.
                            If CurrNode.Text = strFolder Then
                                siblingForNext = CurrNode
                                Exit For
                            End If
                        Next
                        If siblingForNext Is Nothing Then
                            siblingNode = siblingNode.Nodes.Add(strFolder)
                        Else
                            siblingNode = siblingForNext
                        End If
                    End If
                End While
                ' Adds a leaf label such as "[VC files]" at the deepest folder. An empty path puts
                ' the label directly under the working folder.
                siblingNode.Nodes.Add(GetFilesNodeTextFromInput(input))
            End If
        Next

        WorkingFolderNode.ExpandAll()

    End Sub

    ''' <summary>
    ''' True only once g_bInit is set and the form exists; until then, refreshes and input edits are
    ''' ignored.
    ''' </summary>
    Private Shared ReadOnly Property Initialized() As Boolean
        Get
            Return g_bInit AndAlso m_Me IsNot Nothing
        End Get
    End Property

    Private Sub FolderChanged(ByVal sender As LabeledInput)
        If Not Initialized() Then Return
        ' The Tag holds the FolderPaths value set in the constructor. The setter may replace what
        ' was typed with the cleaned or empty path.
        RelativeFolder(sender.Tag) = sender.Input
    End Sub

    Private Sub m_btnVCFolderPreset_Click(sender As Object, e As EventArgs) Handles m_btnVCFolderPreset.Click
        DefaultInputs(m_VCFilesDefaultFolders)
    End Sub

    Private Sub m_btnCaptureDefaultt_Click(sender As Object, e As EventArgs) Handles m_btnCaptureDefault.Click
        DefaultInputs(m_DataFilesDefaultFolders)
    End Sub

    Private Sub m_btnNoFoldersDefault_Click(sender As Object, e As EventArgs) Handles m_btnNoFoldersDefault.Click
        ClearInputs()
    End Sub

    Private Sub m_cbLegacy_CheckedChanged(sender As Object, e As EventArgs) Handles m_cbLegacy.CheckedChanged
        SingleMarkerSetLegacyNaming = m_cbLegacy.Checked
    End Sub

    Private Sub m_cbAddHTR_CheckedChanged(sender As Object, e As EventArgs) Handles m_cbAddHTR.CheckedChanged
        AddHTR = m_cbAddHTR.Checked
    End Sub

    ''' <summary>
    ''' Normalizes a relative path by replaying its segments on a scratch tree and reading the final
    ''' node's ancestry back. For example, "A\.\B\..\C" gives A\ then B\ under it, returns to A\,
    ''' adds C\, and yields "A\C\".
    ''' </summary>
    Private Shared Function CleanupPath(ByVal strPath_In As String) As String

        Dim strPath_Work As String
        Dim strPath_Out As String

        strPath_Work = String.Copy(strPath_In)

        ' Clearing the preview is harmless because the RelativeFolder setter rebuilds it with
        ' RefreshMe right after storing.
        m_Me.m_PreviewTree.Nodes.Clear()

        ' The pseudoroot has empty text, so it adds nothing when the path is rebuilt, and its
        ' missing parent marks the top.
        Dim pseudoroot As TreeNode = New TreeNode()
        Dim currentLevel As TreeNode = pseudoroot

        'Build a tree folder.
        While strPath_Work.Length > 0
            Dim strFolder As String
            Dim siblingForNext As TreeNode

            strFolder = GetNextFolder(strPath_Work)
            If strFolder.Length > 0 Then
                ' Appending the separator makes "C" and "C\" match the same node and makes the
                ' output end in "\".
                If strFolder.EndsWith("\") Then
                Else
                    strFolder &= "\"
                End If
                If strFolder = ".\" Then
                    'Do nothing
                Else
                    If strFolder = "..\" Then
                        If currentLevel Is Nothing Then
                            Exit While
                        Else
                            ' ".." from the pseudoroot gives Nothing, which stops the walk and
                            ' triggers the error below. For example, "..\X" yields an empty
                            ' result.
                            currentLevel = currentLevel.Parent
                            If currentLevel Is Nothing Then Exit While
                        End If
                    Else
                        siblingForNext = Nothing
                        For Each CurrNode As TreeNode In currentLevel.Nodes
                            If CurrNode.Text = strFolder Then
                                siblingForNext = CurrNode
                                Exit For
                            End If
                        Next
                        If siblingForNext Is Nothing Then
                            currentLevel = currentLevel.Nodes.Add(strFolder)
                        Else
                            currentLevel = siblingForNext
                        End If
                    End If
                End If
            End If
        End While

        strPath_Out = ""
        If currentLevel Is Nothing Then
            MsgBox("Paths can not go above the working folder.", MsgBoxStyle.OkOnly, Nothing)
        Else
            ' Rebuilds the path by prepending each ancestor's text up to the pseudoroot.
            Do Until currentLevel Is Nothing
                strPath_Out = currentLevel.Text + strPath_Out
                currentLevel = currentLevel.Parent
            Loop
        End If

        Dim strTest As String
        Dim badPathChar As Char
        Dim badPathChars = System.IO.Path.GetInvalidPathChars()

        ' Removes the placeholder first, so its angle brackets are not reported if the platform
        ' lists them as invalid.
        strTest = strPath_Out.Replace("<capture>", "")
        ' The parameter is ByVal, so reusing it to collect bad characters does not affect the
        ' caller.
        strPath_In = ""
        For Each badPathChar In badPathChars
            If strTest.Contains(badPathChar) Then
                strPath_In &= "'" & badPathChar & "' "
            End If
        Next

        If strPath_In.Length > 0 Then
            MsgBox("This path contains the following invalid characters: " & strPath_In, MsgBoxStyle.OkOnly, Nothing)
            strPath_Out = ""
        End If

        Return strPath_Out

    End Function

    ''' <summary>
    ''' Cuts the first segment off strPath, keeping its trailing separator, and returns it. A path
    ''' with no separator is returned whole and leaves strPath empty. A leading "\" gives an empty
    ''' segment, which callers skip.
    ''' </summary>
    Private Shared Function GetNextFolder(ByRef strPath As String) As String
        Dim i As Integer
        Dim strFolder As String

        i = strPath.IndexOf(System.IO.Path.DirectorySeparatorChar)

        strFolder = ""

        If i < 0 Then
            strFolder = strPath
            strPath = ""
        Else
            strFolder = strPath.Substring(0, i + 1)
            strPath = strPath.Remove(0, i + 1)
        End If

        If strFolder.StartsWith("\") Then
            strFolder = strFolder.Remove(0, 1)
        End If

        Return strFolder

    End Function

    ''' <summary>
    ''' Writes raw preset values by index without CleanupPath, so the array order must match
    ''' FolderPaths.
    ''' </summary>
    Private Shared Sub DefaultInputs(defaults As String())
        For i As Integer = 0 To defaults.Length - 1 Step 1
            Orion_SetRelativeFolder(i, defaults(i))
        Next
        RefreshMe()
        MainForm.ctlLiveModeDashBoard.SendFilename()
    End Sub

    Private Shared Sub ClearInputs()
        SetAllInputs("")
    End Sub

    Private Shared Sub SetAllInputs(str As String)
        ' Sets every FolderPaths value, not just the ones with an input, then refreshes once.
        For Each type As FolderPaths In ([Enum].GetValues(GetType(FolderPaths)))
            Orion_SetRelativeFolder(type, str)
        Next
        RefreshMe()
        MainForm.ctlLiveModeDashBoard.SendFilename()
    End Sub

    ''' <summary>
    ''' Takes the label from the control's name, so "m_VCFolderInput" becomes "VC".
    ''' </summary>
    Private Shared Function GetFolderName(ByVal input As LabeledInput) As String
        Dim strName As String
        strName = input.Name
        strName = strName.Replace("m_", "")
        strName = strName.Replace("FolderInput", "")
        Return (strName)
    End Function

    Private Shared Function GetFilesNodeTextFromInput(ByVal input As LabeledInput) _
        As String
        Return "[" & GetFolderName(input) & " files]"
    End Function

    Public Shared Sub ReadValues(reader As ConfigFileReader)
        ' Applying the VC preset first makes it the default for any key missing from the file.
        DefaultInputs(m_VCFilesDefaultFolders)
        SingleMarkerSetLegacyNaming = reader.ReadValue("OrthoTrakCompatible", True)
        AddHTR = reader.ReadValue("AddHtrFiles", False)
        reader.EnterGroup("RelativeFolders")
        Dim folder = New Text.StringBuilder(MAX_PATH)
        For Each type As FolderPaths In ([Enum].GetValues(GetType(FolderPaths)))
            Orion_GetRelativeFolder(type, folder)
            Dim Temp As String = reader.ReadValue([Enum].GetName(type.GetType, type), folder.ToString())
            ' "." is how WriteValues saves an empty folder, so it maps back to "".
            If Temp = "." Then
                Orion_SetRelativeFolder(type, "")
            Else
                Orion_SetRelativeFolder(type, Temp)
            End If
        Next
        reader.ExitGroup()
    End Sub

    Public Shared Sub WriteValues(writer As ConfigFileWriter)
        writer.WriteValue("OrthoTrakCompatible", SingleMarkerSetLegacyNaming)
        writer.WriteValue("AddHtrFiles", AddHTR)
        writer.BeginGroup("RelativeFolders")
        Dim folder = New Text.StringBuilder(MAX_PATH)
        For Each type As FolderPaths In ([Enum].GetValues(GetType(FolderPaths)))
            Orion_GetRelativeFolder(type, folder)
            ' Empty folders are written as "." so ReadValues can restore them as empty.
            If folder.Length = 0 Then folder.Append(".")
            writer.WriteValue([Enum].GetName(type.GetType, type), folder.ToString())
        Next
        writer.EndGroup()
    End Sub
End Class
