' Builds lists of the files that belong to a package, in four groups: capture, event-script, graph
' and variable files. UpdateToLoaded clears and refills every group from what is loaded now.
' GetAllFiles then joins the groups in that order. Each group has its own overridable method, so a
' derived class can change one group alone.
Imports EVaRTssl

Class PackageManifest
#Region "Members"
    Protected m_CaptureFiles As New List(Of String)
    Protected m_EventFiles As New List(Of String)
    Protected m_GraphFiles As New List(Of String)
    Protected m_VariableFiles As New List(Of String)

#End Region

#Region "Methods"
    Public Sub New()
    End Sub

    Public Overridable Sub UpdateToLoaded()
        UpdateCaptureFiles()
        UpdateEventFiles()
        UpdateGraphFiles()
        UpdateVariableFiles()
    End Sub

    ''' <summary>
    ''' Duplicates are kept, and the caller gets a new list, so changing it leaves the groups as
    ''' they are.
    ''' </summary>
    Public Overridable Function GetAllFiles() As List(Of String)
        Dim AllFiles As New List(Of String)
        AllFiles.AddRange(m_CaptureFiles)
        AllFiles.AddRange(m_EventFiles)
        AllFiles.AddRange(m_GraphFiles)
        AllFiles.AddRange(m_VariableFiles)

        Return AllFiles
    End Function
    Protected Overridable Sub UpdateCaptureFiles()
        m_CaptureFiles.Clear()

        Dim Buffer As New Text.StringBuilder(MAX_PATH)
        Orion_GetCaptureFilename(CAP_POST, Buffer)

        Dim MyCapture As New CaptureManifest
        ' The capture group is exactly what this CaptureManifest lists after ReadFromDLLPost.
        MyCapture.ReadFromDLLPost()

        m_CaptureFiles.AddRange(MyCapture.GetAllFiles())
    End Sub

    Protected Overridable Sub UpdateEventFiles()
        m_EventFiles.Clear()

        Dim Scripts As List(Of String) = EventDefPopup.GetEventScriptList()

        For Each Script As String In Scripts
            ' Each name is resolved with frmSky.FindScript before it is added, and dependencies
            ' are read from that path; only listed scripts are scanned, not their dependencies.
            Script = frmSky.FindScript(Script, Nothing)
            m_EventFiles.Add(Script)

            Dim s2 As New SkyScript("VBScript")
            Dim DependenciesFound As List(Of String) = s2.GetScriptDependencies(Script)

            For Each DependentScript As String In DependenciesFound
                DependentScript = frmSky.FindScript(DependentScript, Nothing)
                m_EventFiles.Add(DependentScript)
            Next
        Next
    End Sub
    Protected Overridable Sub UpdateGraphFiles()
        m_GraphFiles.Clear()

        m_GraphFiles.Add(g_GraphProperties.m_DescFilename)

        ' With zero pages the group holds only the graph description file.
        Dim NumPages As Integer = UserGraphs_GetNumberOfGraphPages()
        For iPage As Integer = 0 To NumPages - 1
            'Get the Script File to copy (optionally)
            Dim SkyScriptFilename As Object = Nothing
            Dim SkyScriptFile As String = " "
            Dim Ret As Int32 = UserGraphs_GetGraphPageProperty(iPage, "ScriptFile", SkyScriptFilename)
            ' Only a zero return adds the file, so a page whose lookup fails adds nothing for that
            ' property.
            If Ret = 0 Then
                'Get the SkyScript, and any dependencies
                SkyScriptFile = SkyScriptFilename
                SkyScriptFile = frmSky.FindScript(SkyScriptFile, Nothing)
                m_GraphFiles.Add(SkyScriptFile)

                Dim s2 As New SkyScript("VBScript")
                Dim DependenciesFound As List(Of String) = s2.GetScriptDependencies(SkyScriptFile)

                ' These dependencies are resolved to paths before adding, as for event scripts.
                For Each DependentScript As String In DependenciesFound
                    DependentScript = frmSky.FindScript(DependentScript, Nothing)
                    m_GraphFiles.Add(DependentScript)
                Next
            End If

            'Get the Locator File (optionally)
            Dim NRFilename As Object = Nothing
            Dim NRFile As String = " "
            Ret = UserGraphs_GetGraphPageProperty(iPage, "NormalRange_File", NRFilename)
            If Ret = 0 Then
                NRFile = NRFilename
                Dim Buffer As New Text.StringBuilder(MAX_PATH)
                ' The normal range name goes through Filename_RemovePathSymbols into a MAX_PATH
                ' buffer, and the result is listed.
                Filename_RemovePathSymbols(NRFile, Buffer)
                NRFile = Buffer.ToString
                m_GraphFiles.Add(NRFile)
            End If

        Next
    End Sub
    Protected Overridable Sub UpdateVariableFiles()
        ' Left empty here; a derived class may override it to add files.
        m_VariableFiles.Clear()
    End Sub

#End Region
End Class
