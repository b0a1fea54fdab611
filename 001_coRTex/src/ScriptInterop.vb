' Keeps a shared cache of compiled scripts keyed by normalized absolute path, compiling through
' frmSky and replacing entries when a script is registered or recompiled. Init subscribes
' AutoRecompile to the script-saved event, so saving a file recompiles each cached script that is
' that file or depends on it. GetRunScriptFuncPtr gives native code a Cdecl pointer to RunScript,
' which looks up an already-cached script and runs its Main. Every compile or run path calls
' frmSky.SkyForm_Initialize before using frmSky.
Imports System.Runtime.InteropServices

Friend Class ScriptInterop


    ''' <summary>
    ''' Maps the path returned by GetScriptPath to a SkyScript, so different spellings of one file
    ''' share one entry; a failed Recompile can leave a key mapped to Nothing.
    ''' </summary>
    Private Shared m_CompiledScripts As New Hashtable

#Region " For dll support "
    Public Shared Sub Init()
        'this sub registers a delegate to make the class less tightly coupled with
        'the forms and funtions. Any call to evaluate can come into this class
        Events.SkyScriptSavedSubscribe(New Events.OnSkyScriptSavedEventHandler(AddressOf AutoRecompile))

    End Sub

    'this delegate is used to exectute callbacks triggered by the eVaRT.dll
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Sub RunScriptDelegate(ByVal strScript As String)
    'a reference of type handler has to be out of scope when the udf is called
    'otherwise it will get GC'ed and the pointer retrieval will fail
    Private Shared m_RunScriptDelegate As RunScriptDelegate = Nothing
    ''' <summary>
    ''' Native pointer for m_RunScriptDelegate, usable only while that field keeps the delegate
    ''' alive.
    ''' </summary>
    Private Shared m_RunScriptFuncPtr As IntPtr

#End Region

#Region " Public Compile and execute functions "


    ''' <summary>
    ''' Stores the script only if compilation succeeds, replacing any earlier entry; a failed
    ''' compile leaves an existing entry as it was, and the result reports success.
    ''' </summary>
    Public Shared Function RegisterScript(ByVal scriptName As String) As Boolean
        Dim strKey As String = GetScriptPath(scriptName)

        frmSky.SkyForm_Initialize()

        'Create the script and register it
        Dim script As SkyScript = frmSky.CompileScript(strKey)
        If (script IsNot Nothing) Then
            ' The old entry must be removed first because Hashtable.Add throws on a duplicate key.
            If (GetScript(strKey) IsNot Nothing) Then
                m_CompiledScripts.Remove(strKey)
            End If
            m_CompiledScripts.Add(strKey, script)
        End If
        Return (script IsNot Nothing)
    End Function

    ''' <summary>
    ''' Works like RegisterScript but returns False without compiling when the path is not already
    ''' cached.
    ''' </summary>
    Public Shared Function RecompileIfRegistered(ByVal scriptName As String) As Boolean
        Dim strKey As String = GetScriptPath(scriptName)
        If Not m_CompiledScripts.Contains(strKey) Then
            Return False
        End If

        frmSky.SkyForm_Initialize()

        'Create the script and register it
        Dim script As SkyScript = frmSky.CompileScript(strKey)
        If (script IsNot Nothing) Then
            m_CompiledScripts.Remove(strKey)
            m_CompiledScripts.Add(strKey, script)
        End If
        Return (script IsNot Nothing)
    End Function

    Private Shared Sub AutoRecompile(ByVal scriptName As String)
        ' The keys are copied because Recompile removes and re-adds entries, and changing a
        ' Hashtable while enumerating its live Keys collection throws.
        For Each key As String In New ArrayList(m_CompiledScripts.Keys)
            If CheckIfScriptShouldBeReCompiled(key, scriptName) Then
                Recompile(key)
            End If
        Next

        'If a script was modified, required all open buttons to be refreshed as to consider the script modified
        EventDefPopup.RefreshMe(Nothing)
    End Sub

    ''' <summary>
    ''' Unlike RecompileIfRegistered, this stores the result even when compilation fails, so the key
    ''' then maps to Nothing, which GetScript returns and RunScript skips.
    ''' </summary>
    Public Shared Function Recompile(ByVal scriptName As String) As Boolean
        'Recompile if the script name was registered
        Dim strKey As String = GetScriptPath(scriptName)
        If Not m_CompiledScripts.Contains(strKey) Then
            Return False
        End If
        frmSky.SkyForm_Initialize()

        'Create the script and register it
        Dim script As SkyScript = frmSky.CompileScript(strKey)
        m_CompiledScripts.Remove(strKey)
        m_CompiledScripts.Add(strKey, script)
        Return (script IsNot Nothing)
    End Function

    Public Shared Sub RemoveCompiledScript(ByVal scriptName As String)
        Dim strKey As String = GetScriptPath(scriptName)
        If (m_CompiledScripts.Contains(strKey)) Then
            m_CompiledScripts.Remove(strKey)
        End If
    End Sub
    Public Shared Sub RemoveAllCompiledScripts()
        m_CompiledScripts.Clear()
    End Sub
    ''' <summary>
    ''' On a cache miss this can compile and register the script first; if it is still absent, for
    ''' example after a failed compile, Nothing is returned.
    ''' </summary>
    Public Shared Function GetScript(ByVal scriptName As String, ByVal bTryCompileAndRegisterIfNotFound As Boolean) As SkyScript
        Dim strKey As String = GetScriptPath(scriptName)

        If Not m_CompiledScripts.Contains(strKey) Then
            If (bTryCompileAndRegisterIfNotFound) Then
                RegisterScript(strKey)
            End If
        End If
        If (Not m_CompiledScripts.Contains(strKey)) Then
            Return Nothing
        End If

        Return CType(m_CompiledScripts.Item(strKey), SkyScript)
    End Function

    Public Shared Function GetScript(ByVal scriptName As String) As SkyScript
        Return GetScript(scriptName, False)
    End Function

    Private Shared Function GetScriptPath(ByVal scriptName As String) As String
        Return GlobalScope.MakeAbsolute(GlobalScope.RemovePathSymbols(scriptName))
    End Function

    ''' <summary>
    ''' True when ScriptToCheck is the modified file itself or lists it among the dependencies
    ''' reported by a throwaway VBScript SkyScript.
    ''' </summary>
    Public Shared Function CheckIfScriptShouldBeReCompiled(ByVal ScriptToCheck As String, ByVal ModifiedScript As String) As Boolean
        If Filename_IsSamePath(ScriptToCheck, ModifiedScript) Then Return True

        Dim objScript = New SkyScript("VBScript")

        Dim deps = objScript.GetScriptDependencies(ScriptToCheck)

        For Each dep As String In deps
            If Filename_IsSamePath(ModifiedScript, dep) Then
                Return True
            End If
        Next

        Return False

    End Function


    ''' <summary>
    ''' Builds the delegate and its pointer only once, so every caller receives the same pointer,
    ''' and the shared field keeps the delegate from being collected.
    ''' </summary>
    Private Shared Sub InitRunScript()
        If (m_RunScriptDelegate Is Nothing) Then
            m_RunScriptDelegate = AddressOf RunScript
            m_RunScriptFuncPtr = Marshal.GetFunctionPointerForDelegate(Of RunScriptDelegate)(m_RunScriptDelegate)
        End If
    End Sub

    Public Shared Function GetRunScriptFuncPtr() As IntPtr
        InitRunScript()
        Return (m_RunScriptFuncPtr)
    End Function

    ''' <summary>
    ''' Runs Main only for a cached script with no compile errors and no earlier runtime error; any
    ''' exception is shown in the status bar instead of returning to the native caller.
    ''' </summary>
    Public Shared Sub RunScript(ByVal strScript As String)
        Try

            frmSky.SkyForm_Initialize()

            Dim objScript As SkyScript = GetScript(strScript, False)
            If (objScript IsNot Nothing) AndAlso (Not objScript.HasCompileErrors()) Then
                If (Not objScript.HaveRuntimeError()) Then
                    objScript.Execute("Main", Nothing, False)
                    ' A runtime error raised by this run refreshes the script grid.
                    If (objScript.HaveRuntimeError()) Then
                        EventDefPopup.RefreshScriptGrid()
                    End If
                End If
            End If
        Catch ex As Exception
            SetStatusBarText("Error callback: " + ex.Message, True)
        End Try
    End Sub

#End Region


End Class
