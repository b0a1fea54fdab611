Option Compare Text

Imports System.IO

Partial Friend Class SkyScript

    ''' <summary>
    ''' These are file names only. The compiler resolves them from the framework directory, and
    ''' those that directory lacks are left out.
    ''' </summary>
    Private DotNetDLLs() As String = { _
        "Microsoft.VisualBasic.dll", _
        "System.Configuration.dll", _
        "System.Data.dll", _
        "System.Data.OracleClient.dll", _
        "System.Data.SqlXml.dll", _
        "System.DirectoryServices.dll", _
        "System.DirectoryServices.Protocols.dll", _
        "System.dll", _
        "System.Drawing.dll", _
        "System.Messaging.dll", _
        "System.Runtime.Serialization.Formatters.Soap.dll", _
        "System.Security.dll", _
        "System.ServiceProcess.dll", _
        "System.Transactions.dll", _
        "System.Web.dll", _
        "System.Windows.Forms.dll", _
        "System.Xml.dll"}
    Private m_strScriptDir As String

    ''' <summary>
    ''' Both arrays start with zero length and grow by one per entry through ReDim Preserve. Reset
    ''' empties them again.
    ''' </summary>
    Private strIncludeList(-1) As String
    Private strImportsList(-1) As String

    'Instance variables for simple property set/get routines
    Private strVarLanguage As String  ' Save value set by Language set/get
    Private iVarTimeout As Integer     ' Save value set by Timeout set/get
    Private strVarError As String     ' Save value set by ScriptError set/get
    Private strDepWarns As String

    ' Instance variables for objects used in compiling and running the script
    Private SkyProvider As CodeDom.Compiler.CodeDomProvider
    Private SkyCompilerParameters As CodeDom.Compiler.CompilerParameters
    Private SkyCompilerResults As CodeDom.Compiler.CompilerResults
    ' The code last sent to the compiler, whose lines the compiler's errors name.
    Private SkyCompiledCode As String

    Private SkyEntryPointMethod As CodeDom.CodeEntryPointMethod
    Private SkyCreateObjectsMethod As CodeDom.CodeMemberMethod

    Private SkyNamespace As CodeDom.CodeNamespace
    Private SkyCodeCompileUnit As CodeDom.CodeCompileUnit
    Private SkyCodeSnippetCompileUnit As CodeDom.CodeSnippetCompileUnit
    Private SkyAllCompileUnits() As CodeDom.CodeCompileUnit
    Private SkyCodeEntryPointStatement As CodeDom.CodeStatement
    Private SkyCodeSnippetStatement As CodeDom.CodeSnippetStatement
    Private SkyCodeTypeDeclaration As CodeDom.CodeTypeDeclaration
    Private SkyCodeMethodInvokeExpression As CodeDom.CodeMethodInvokeExpression
    Private SkyEntryPointMethodReference As CodeDom.CodeMethodReferenceExpression
    Private SkyCodeSnippetTypeMember As CodeDom.CodeSnippetTypeMember

    Private Const bOptionExplicitDoesntWork As Boolean = True
    '   this is a workaround because 
    '     "/optionstrict- /optionexplicit- " 
    '   doesn't seem to work properly in the compiler node

    Private m_MyClassObject As Object
    Private m_MyType As Type
    Private m_MyBindingFlags As Reflection.BindingFlags

    Public Sub New(Optional ByVal sLanguage As String = "")
        Initialize(sLanguage)
    End Sub

    ' The following routines handle setting and getting the properties
    ' exposed by Skyscript.  These are the Language, Timeout, and ScriptError properties.
    Public Property Language() As String
        ' This routine returns the value of the strLanguage variable to anyone who 
        ' asks for the value of the Language property.
        Get
            Language = strVarLanguage
        End Get
        Set(ByVal Value As String)
            ' This routine is called when someone sets the value of the Language property.
            ' And object setting a 'Language' property would say, for example,
            '   object.Language = "English"
            ' on its object.Language property.
            strVarLanguage = Value
        End Set
    End Property

    Public Property Timeout() As Integer
        Get
            Timeout = iVarTimeout
        End Get
        Set(ByVal Value As Integer)
            iVarTimeout = Value
        End Set
    End Property

    Private Sub AddBaseNamespaces()
        SkyNamespace.Imports.Clear()
        SkyNamespace.Imports.Add(New CodeDom.CodeNamespaceImport("System"))
        SkyNamespace.Imports.Add(New CodeDom.CodeNamespaceImport("System.Windows.Forms"))
        SkyNamespace.Imports.Add(New CodeDom.CodeNamespaceImport("Microsoft.VisualBasic"))
        SkyNamespace.Imports.Add(New CodeDom.CodeNamespaceImport("System.Math"))
        SkyNamespace.Imports.Add(New CodeDom.CodeNamespaceImport("coRTex.Sky"))
    End Sub

    Private Function AddEntryPoint() As CodeDom.CodeEntryPointMethod

        Dim SkyEntryPoint As CodeDom.CodeEntryPointMethod = New CodeDom.CodeEntryPointMethod
        SkyEntryPoint.Attributes = CodeDom.MemberAttributes.Public
        SkyEntryPoint.ReturnType = Nothing

        ' Main builds its own SkyClass and calls CreateObjects itself, which is why Execute skips
        ' CreateObjects when invoking Main.
        SkyEntryPoint.Statements.Add(New CodeDom.CodeSnippetStatement("Dim mySky as New SkyClass"))
        SkyEntryPoint.Statements.Add(New CodeDom.CodeSnippetStatement("mySky.CreateObjects()"))
        ' SkyMain is called late-bound through CallByName, so the generated code compiles even
        ' when the script defines no SkyMain. The missing method only surfaces when Main runs.
        SkyEntryPoint.Statements.Add(New CodeDom.CodeSnippetStatement _
            ("if not mySky.GetType.GetMethod(" & Chr(34) & "SkyMain" & Chr(34) & ") is nothing then"))
        SkyEntryPoint.Statements.Add(New CodeDom.CodeSnippetStatement _
            ("CallByName(mySky," & Chr(34) & "SkyMain" & Chr(34) & ", CallType.Method)"))
        SkyEntryPoint.Statements.Add(New CodeDom.CodeSnippetStatement("else"))
        SkyEntryPoint.Statements.Add(New CodeDom.CodeSnippetStatement _
            ("Throw New Exception(" & Chr(34) & "Code compiled without SkyMain Function defined" & Chr(34) & ")"))
        SkyEntryPoint.Statements.Add(New CodeDom.CodeSnippetStatement("end if"))

        AddEntryPoint = SkyEntryPoint

    End Function

    Private Sub ConfigureCodeStructure()

        SkyCodeCompileUnit.StartDirectives.Add(New System.CodeDom.CodeDirective)
        AddBaseNamespaces()
        SkyCodeCompileUnit.Namespaces.Add(SkyNamespace)
        SkyNamespace.Types.Add(SkyCodeTypeDeclaration)
        SkyEntryPointMethod = AddEntryPoint()
        SkyCreateObjectsMethod = New CodeDom.CodeMemberMethod
        SkyCreateObjectsMethod.Name = "CreateObjects"
        SkyCreateObjectsMethod.ReturnType = Nothing
        SkyCreateObjectsMethod.Attributes = CodeDom.MemberAttributes.Public

        ' Add the CodeSnippetTypeMember, which will end up containing the compiled script.
        ' Add it at the start, so our new data will be compiled before CreateObjects gets compiled.
        SkyCodeSnippetTypeMember = New CodeDom.CodeSnippetTypeMember
        SkyCodeTypeDeclaration.Members.Insert(0, SkyCodeSnippetTypeMember)

        ' The SkyEntryPointMethod should be first, so the compile unit can run when we're all done
        SkyCodeTypeDeclaration.Members.Insert(1, SkyEntryPointMethod)
        SkyCodeTypeDeclaration.Members.Add(SkyCreateObjectsMethod)

    End Sub

    Private Sub AddPreamble()

    End Sub

    Private Sub AddPostamble()

    End Sub

    Private Sub AddDotNetReferences(ByRef compilerParams As CodeDom.Compiler.CompilerParameters)

        Dim i As Integer
        For i = 0 To DotNetDLLs.Length - 1
            If File.Exists(Path.Combine(RuntimeEnvironment.GetRuntimeDirectory(), DotNetDLLs(i))) Then
                compilerParams.ReferencedAssemblies.Add(DotNetDLLs(i))
            End If
        Next
    End Sub

    Private Function GetNeededPluginAssemblies() As List(Of String)
        Dim lret As New List(Of String)
        Dim bNeedCortexTypes As Boolean = False

        ' Every plugin type implementing ISkyCommand adds its assembly's path. CortexTypes.dll is
        ' added once if at least one does and the file is beside the program.
        For Each t As Type In GlobalScope.m_PluginManager.listTypes
            If GetType(MACTypes.ISkyCommand).IsAssignableFrom(t) Then
                lret.Add(t.Assembly.Location)
                bNeedCortexTypes = True
            End If
        Next
        If bNeedCortexTypes AndAlso File.Exists(My.Application.Info.DirectoryPath & "\\CortexTypes.dll") Then
            ' VB string literals have no escape sequences, so "\\" puts two backslashes into the
            ' path.
            lret.Add(My.Application.Info.DirectoryPath & "\\CortexTypes.dll")
        End If
        Return lret
    End Function

    Private Sub AddPluginReferences(ByRef compilerParams As CodeDom.Compiler.CompilerParameters)
        For Each s As String In GetNeededPluginAssemblies()
            compilerParams.ReferencedAssemblies.Add(s)
        Next
    End Sub

    Private Sub AddImportReferences(ByRef compilerParams As CodeDom.Compiler.CompilerParameters)
        For Each s As String In strImportsList
            compilerParams.ReferencedAssemblies.Add(s)
        Next
    End Sub

    Private Sub SetCompilerParameters()
        ' Re-initializes the compiler options

        Try
            Dim cmdLine As String
            cmdLine = "/optionstrict-" & _
                    " " & "/optionexplicit-" & _
                    " " & "/nowarn" & _
                    " " & "/nologo"
            ' The parameters are rebuilt on every compile, so the references follow the current
            ' strImportsList and loaded plugins. An exception is only logged, and the parameters
            ' may be left partly set.
            SkyCompilerParameters = New CodeDom.Compiler.CompilerParameters
            SkyCompilerParameters.GenerateInMemory = True
            SkyCompilerParameters.TempFiles.KeepFiles = False
            SkyCompilerParameters.TreatWarningsAsErrors = False
            SkyCompilerParameters.CompilerOptions = cmdLine
            SkyCompilerParameters.GenerateExecutable = False
            ' The host executable is referenced so that generated code can use types defined in
            ' the host application.
            SkyCompilerParameters.ReferencedAssemblies.Add(Application.ExecutablePath)
            AddDotNetReferences(SkyCompilerParameters)
            AddPluginReferences(SkyCompilerParameters)
            AddImportReferences(SkyCompilerParameters)

        Catch ex As Exception
            Console.WriteLine(ex)
        End Try

    End Sub

    Public Property ScriptError() As String
        ' Return the error (if any) that was generated by the last function call
        Get
            ScriptError = strVarError
        End Get
        Set(ByVal Value As String)
            ' Non-empty values are appended on a new line, and the whole accumulated text is
            ' cleaned again. Only "" clears it, so errors pile up until Reset.
            If Value <> "" Then
                strVarError += Value & vbCrLf
            Else
                strVarError = Value
            End If
            CleanupScriptError(strVarError)
        End Set
    End Property

    Public ReadOnly Property DeprecationWarnings As String
        Get
            Return strDepWarns
        End Get
    End Property

    Private Shared MAC_ERR_LINE_COMMENT As String = "'__MacSkyLine "

    Private Sub CleanupScriptError(ByRef strError As String)
        Dim reader As New IO.StringReader(strError)
        Dim writer As New IO.StringWriter
        ' The error text is handled in blocks. A block ends at a line made only of "~" characters
        ' or at an empty line, because a zero-length line leaves done True. Each block is
        ' rewritten on its own, using the first marker found in it.
        While True
            Dim lines As New List(Of String)
            Dim line As String
            Do
                line = reader.ReadLine()
                If line IsNot Nothing Then
                    lines.Add(line)
                    Dim done As Boolean = True
                    For i As Integer = 0 To line.Length - 1
                        If line.Chars(i) <> "~"c Then
                            done = False
                            Exit For
                        End If
                    Next
                    If done Then
                        Exit Do
                    End If
                Else
                    Exit Do
                End If
            Loop
            If lines.Count = 0 Then
                Exit While
            End If

            Dim linenum As Integer = -1
            Dim scriptname As String = Nothing
            For i As Integer = 0 To lines.Count - 1
                Dim l As String = lines(i)
                ' The marker is the VB comment ParseCodeLines appends, e.g. "'__MacSkyLine Foo.sky
                ' 12". Splitting its tail on spaces must give exactly three parts: marker, script
                ' name and line number. A script name containing a space is therefore not mapped,
                ' and its block is copied unchanged.
                Dim ipos As Integer = l.LastIndexOf(MAC_ERR_LINE_COMMENT)
                If ipos <> -1 Then
                    Dim [rem] As String = l.Substring(ipos)
                    Dim spl() As String = [rem].Split(" "c)
                    If spl.Length = 3 Then
                        scriptname = spl(1)
                        linenum = CInt(spl(2))
                        Exit For
                    End If
                End If
            Next
            If linenum < 0 OrElse IsNothing(scriptname) Then
                For Each l As String In lines
                    writer.WriteLine(l)
                Next
            Else
                Dim ipos As Integer = lines(0).IndexOf(" : error ")
                If ipos < 0 Then
                    writer.WriteLine(lines(0))
                Else
                    ' Everything before " : error " in the block's first line is replaced by the
                    ' script name and line. Example: the block "(40) : error BC30451: ...", "y = x
                    ' '__MacSkyLine Foo.sky 3", "~~~" becomes "Foo.sky(3) : error BC30451: ...",
                    ' "y = x ", "~~~".
                    Dim sError As String = lines(0).Substring(ipos)
                    sError = scriptname & "(" & linenum & ")" & sError
                    writer.WriteLine(sError)
                End If
                For i As Integer = 1 To lines.Count - 1
                    Dim l As String = lines(i)
                    Dim l2 As String = l
                    Dim ipos2 As Integer = l.LastIndexOf(MAC_ERR_LINE_COMMENT)
                    If ipos2 <> -1 Then
                        l2 = l.Substring(0, ipos2)
                    End If
                    writer.WriteLine(l2)
                Next

            End If
        End While

        strError = writer.ToString
    End Sub

    ''' <summary>
    ''' The line comes back with its line ending attached, and iStart moves past the Lf. For "ab"
    ''' &amp; vbCrLf &amp; "cd": iStart 0 gives "ab" &amp; vbCrLf and sets iStart to 4, then "cd"
    ''' and 6. With no further Lf, the rest of the string is returned and iStart becomes its length.
    ''' </summary>
    Private Function GetNextLine(ByVal strInput As String, ByRef iStart As Integer) As String
        ' This routine lets you get a line from a long string, where strInput is the
        ' long string, and iStart is where you want to start your search for the next
        ' line.
        ' IStart must be set to 0 to get the first line, and your calling routine must
        ' set iStart to the return value after each call...like this:
        '
        '   do while i < len(strInput)
        '       strLine = GetNextLine( strInput, iStart )
        '       [...process the line...]
        '   loop
        ' 
        ' The result will be that strLine contains each line in the strInput variable.  It
        ' is up to your current routine to actually break your input string into lines
        ' by searching for the "End of line".
        ' 
        ' Since iStart always points to the end of strInput by the time this routine returns,
        ' length(strInput) would be equal to iStart at this time,

        Dim strLine As String
        Dim ipos As Integer

        strLine = strInput.Substring(iStart, strInput.Length - iStart)
        ipos = iStart
        Try
            If iStart < strInput.Length() Then
                ipos = strInput.IndexOf(ControlChars.Lf, iStart) + 1
                If ipos = 0 Then
                    ipos = strInput.Length()
                End If
                If ipos = -1 Or ipos - iStart <= 0 Then
                    strLine = strInput.Substring(iStart, strInput.Length - iStart)
                Else
                    strLine = strInput.Substring(iStart, ipos - iStart)
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex)
        Finally
            GetNextLine = strLine
            iStart = ipos
        End Try
    End Function

    Private Function RemoveComments(ByVal strCode As String) As String
        ' This routine checks the passed-in Sky code, and checks for any single-quote
        ' comments.  If any comments are found, they are removed from the strCode line
        ' and the remainder of strCode is returned by the routine.
        ' Parameters:
        '   strCode - Script code line that may or may not have a single-quote comment
        '             in it.

        Dim strTemp As String
        Dim ipos As Integer

        strTemp = strCode
        ipos = 0

        Try
            ipos = FindCommentStart(strCode)
            If ipos <> -1 Then
                strTemp = strCode.Substring(0, ipos)
            End If

        Catch ex As Exception
            Console.WriteLine(ex)
        Finally
            RemoveComments = strTemp
        End Try
    End Function

    Private Function FindCommentStart(ByVal strCode As String) As Integer
        Dim bInString As Boolean = False
        For i As Integer = 0 To strCode.Length - 1
            If strCode.Chars(i) = """"c Then
                bInString = Not bInString
            ElseIf strCode.Chars(i) = "'"c AndAlso Not bInString Then
                Return i
            End If
        Next
        Return -1
    End Function

    Private Function CaseCheckSkyMain(ByVal strCode As String) As String
        Dim strNormal, strNewCode, oldCode As String
        Dim ipos As Integer

        strNormal = "SkyMain"

        ' In a line containing "skymain" in any casing, that word is respelled "SkyMain".
        ' For example, "Public Sub skyMain() '__MacSkyLine A 4" becomes "Public Sub SkyMain() '__MacSkyLine A 4". The
        ' rest of the line is kept, including parentheses, arguments and the line marker. The
        ' spelling matters because GetMethod("SkyMain") in Compile and in the generated entry
        ' point is case-sensitive.
        If (strCode.ToLower.Contains("skymain")) Then
            ipos = strCode.ToLower().IndexOf("skymain")
            oldCode = strCode.Substring(0, ipos)
            strNewCode = oldCode + strNormal + strCode.Substring(ipos + strNormal.Length)
        Else
            strNewCode = strCode
        End If

        Return strNewCode
    End Function

    Private Function ParseCodeLines(ByVal strCode As String, ByVal strFileName As String) As String
        ' This routine returns Sky-compatible VB code from regular VB code.
        ' It is pulled from the original Sky ParseCodeLines() routine, but it
        ' expects to get an entire section of code at once, which may contain
        ' zero or more lines.
        ' Parameters:
        '   strCode - The code to be parsed, probably from the document window.
        ' Returns:
        '   The Sky code, suitable for inclusion into the program.
        ' Notes:
        '   Comments are stripped out.  No need to include them in the compiled
        '   version of the script.
        '   
        '   Imports lines are pulled out and added to the namespace imports, and
        '   Include lines are replaced by the parsed code of the included script.

        Dim strResult As String = ""
        Dim strLine As String
        Dim iLine As Integer = 0
        Dim strFileShort As String

        Dim sbScriptFilename As New System.Text.StringBuilder(260)
        EVaRT_dll_Declarations.Filename_GetName(strFileName, sbScriptFilename)
        strFileShort = sbScriptFilename.ToString
        If strFileShort.Length = 0 Then
            strFileShort = "[Untitled]"
        End If

        Try
            Dim i As Integer = 0
            Dim bLastLine As Boolean = False
            Do
                strLine = GetNextLine(strCode, iLine)
                i = i + 1
                If iLine >= strCode.Length Then
                    ' We're passed the last character of the code
                    bLastLine = True
                End If
                strLine = strLine.Trim
                strLine = RemoveComments(strLine)
                ' The marker is added after RemoveComments, or it would be cut off again. It is a
                ' VB comment, so it does not change the compiled code. Output lines that echo the
                ' source keep it, and that is how CleanupScriptError maps errors back. i is the
                ' 1-based line in this file, so the third line of Foo.sky gets "'__MacSkyLine
                ' Foo.sky 3".
                If ShouldAddMetaData(strLine) Then
                    strLine = strLine & MAC_ERR_LINE_COMMENT & strFileShort & " " & i
                End If
                strLine = ExtractNamespaceRefs(strLine)
                strLine = ExtractIncludes(strLine)
                strLine = CaseCheckSkyMain(strLine)
                If strLine <> "" Then
                    strResult = strResult & strLine & vbCrLf
                End If

            Loop Until bLastLine
        Catch ex As Exception
            Console.WriteLine(ex)
        Finally
            ParseCodeLines = strResult
        End Try
    End Function

    Private Function ShouldAddMetaData(ByVal strLine As String) As Boolean
        ' Include and Imports lines are consumed by ExtractIncludes and ExtractNamespaceRefs, and
        ' a marker there would become part of the file or namespace name. A line ending in "_"
        ' continues onto the next line, and a comment after the continuation character does not
        ' compile.
        Return GlobalScope.StrLen(strLine) > 0 AndAlso Not (strLine.Trim.StartsWith("Include ") OrElse strLine.Trim.StartsWith("Imports ") OrElse strLine.Trim.EndsWith("_"))
    End Function

    Private Function ExtractNamespaceRefs(ByVal strCode As String) As String
        ' This routine pulls namespace references out of the line of code, if there
        ' are any.  It returns the modified string.
        ' Parameters:
        '   strCode - Line of code

        Dim strCodeNew As String

        strCodeNew = strCode
        Try
            ' StartsWith is case-sensitive even under Option Compare Text, so only "Imports" with
            ' this exact casing is extracted. Option Compare Text does make "=" and "<>" ignore
            ' case, as in the BioFeedMedia test below.
            If strCode.StartsWith("Imports") Then
                strCodeNew = strCode.Replace("Imports ", "")
                SkyNamespace.Imports.Add(New CodeDom.CodeNamespaceImport(strCodeNew))
                ' Only BioFeedMedia gets an assembly reference. Any other imported namespace must
                ' live in an assembly SetCompilerParameters already references. strImportsList
                ' keeps its entries until Reset and is read on every compile.
                If strCodeNew = "BioFeedMedia" Then
                    ReDim Preserve strImportsList(strImportsList.Length)
                    strImportsList(strImportsList.Length - 1) = My.Application.Info.DirectoryPath & "\\BioFeedMedia.dll"
                Else

                End If

                strCodeNew = ""
            Else
                ' Exit Function inside Try still runs Finally, which returns strCodeNew, here the
                ' unchanged line. The same holds in ExtractIncludes.
                Exit Function
            End If

        Catch ex As Exception
            Console.WriteLine(ex)
        Finally
            ExtractNamespaceRefs = strCodeNew
        End Try

    End Function

    Private Function ExtractIncludes(ByVal strCode As String) As String
        ' This routine checks to see if this is an include line, and returns a
        ' properly formatted line of SKY code.

        Dim strCodeNew As String
        strCodeNew = strCode

        Try

            If strCode.StartsWith("Include") Then
                Dim strInclude As String
                Dim i As Integer

                strInclude = strCode.Replace("Include ", "")
                If strInclude <> "" Then
                    ' Check to see if this script has already been included in its parent project or not.
                    For i = 0 To strIncludeList.Length - 1
                        If UCase(strInclude) = UCase(strIncludeList(i)) Then
                            strCodeNew = ""
                            Exit Function
                        End If
                    Next

                    ' The name is recorded before the included file is parsed, so an include cycle
                    ' stops at the second visit. Each file is inlined at most once until Reset.
                    ' The comparison above ignores case.
                    ReDim Preserve strIncludeList(strIncludeList.Length)
                    strIncludeList(strIncludeList.Length - 1) = strInclude
                    ' A file that cannot be found reads as "", so the Include line then
                    ' contributes no code.
                    strCodeNew = IncludeScript(strInclude)
                    ' The included file is parsed recursively under its own name. Its markers
                    ' carry that name and its own line numbers, and its own Include and Imports
                    ' lines are handled too.
                    strCodeNew = ParseCodeLines(strCodeNew, strInclude)
                End If
            Else
                Exit Function
            End If

        Catch ex As Exception
            Console.WriteLine(ex)
        Finally
            ExtractIncludes = strCodeNew
        End Try
    End Function

    Public Sub SetScriptDirectory(ByVal strScriptDir As String)
        m_strScriptDir = strScriptDir
    End Sub

    Private Function IncludeScript(ByVal strFile As String) As String
        Dim strCode As String = ""
        Dim alternatescriptname As String
        Dim strRealFile As String = strFile
        Try
            ' Search order: the name as given, then the folder set by SetScriptDirectory, then the
            ' global Sky folder, then the network Sky folder. The network path is taken without an
            ' existence check. If the chosen path does not exist, the result is "".
            If Not File.Exists(strFile) Then
                If ("" = FileSystem.Dir(strFile, FileAttribute.Normal)) Then
                    'all this padding and duplication makes the logic clearer
                    alternatescriptname = m_strScriptDir & "\" & strFile
                    If File.Exists(alternatescriptname) Then
                        strRealFile = alternatescriptname
                    Else
                        alternatescriptname = GlobalScope.frmSky.m_strGlobalSkyFolder & "\" & strFile
                        If File.Exists(alternatescriptname) Then
                            strRealFile = alternatescriptname
                        Else
                            strRealFile = GlobalScope.frmSky.m_strNetworkSkyFolder & "\" & strFile
                        End If
                    End If
                End If
            End If
            If IO.File.Exists(strRealFile) Then

                strCode = IO.File.ReadAllText(strRealFile)

            End If
        Catch ex As Exception
            MessageBox.Show("SourceScript exception = " & ex.ToString)
        End Try
        Return strCode
    End Function

    Public Sub FullCompile(ByVal strCode As String, ByVal strFileName As String)
        Dim strParsed As String

        strParsed = ParseCodeLines(strCode, strFileName)
        ' Code from earlier AddCode calls is kept, so everything added since Reset is compiled
        ' together.
        SkyCodeSnippetTypeMember.Text += strParsed & System.Environment.NewLine
        Try
            ' Compile everything to this point and add the CreateObjects() statement
            SetCompilerParameters()
            AddPostamble()
            SkyCompilerResults = Compile()
        Catch ex As Exception
            ScriptError = ex.ToString
            Console.WriteLine(ex)
            Exit Sub
        End Try

        Try
            If SkyCompilerResults Is Nothing Then
                ScriptError = "Compilation Error"
                Exit Sub
            End If

            If SkyCompilerResults.Errors.Count > 0 Then
                ScriptError = ErrorDetail(SkyCompilerResults)
            Else
                ' No errors.  NOw we should create a class object and instantiate it.
                m_MyClassObject = SkyCompilerResults.CompiledAssembly.CreateInstance("SkyNamespace.SkyClass")
                m_MyType = m_MyClassObject.GetType
                m_MyBindingFlags = Reflection.BindingFlags.Default
            End If

        Catch ex As Exception
            ScriptError = "Compile error: " & ex.ToString
        End Try

    End Sub

    ''' <summary>
    ''' Uses the instance from the last successful FullCompile. Before that, or after Close,
    ''' m_MyType is Nothing.
    ''' </summary>
    Public Sub Invoke(ByRef strName As String)
        m_MyType.InvokeMember(strName, m_MyBindingFlags Or Reflection.BindingFlags.InvokeMethod, Nothing, m_MyClassObject, Nothing, Nothing)
    End Sub

    Public Sub Close()
        SkyCompilerResults = Nothing
        m_MyClassObject = Nothing
        m_MyType = Nothing
        m_MyBindingFlags = Reflection.BindingFlags.Default
    End Sub

    Public Sub AddCode(ByVal strCode As String, _
                        ByVal strFileName As String)
        Dim strParsed As String
        ' A missing file name becomes "", so ParseCodeLines labels the markers "[Untitled]".
        If strFileName Is Nothing Then
            strFileName = ""
        End If
        strParsed = ParseCodeLines(strCode, strFileName)
        ' Each parsed block is appended to the same snippet member that Compile turns into
        ' SkyClass's body.
        SkyCodeSnippetTypeMember.Text += strParsed & System.Environment.NewLine
        For i As Integer = 0 To m_FutureFunctionDeprecationList.GetLength(0) - 1
            Dim sOldFunc As String = m_FutureFunctionDeprecationList(i, 0)
            Dim sNewFunc As String = m_FutureFunctionDeprecationList(i, 1)
            ' The raw text is scanned before comments are stripped and includes expanded.
            ' Commented-out calls therefore warn, and code inside included files is not scanned
            ' here. Warnings accumulate until Reset.
            If CodeUsesDeprecatedFunction(strCode, sOldFunc) Then
                strDepWarns += "WARNING: The Sky function " & sOldFunc & " is no longer supported. It will be removed in a future Cortex release."
                If GlobalScope.StrLen(sNewFunc) > 0 Then
                    strDepWarns += " Use " & sNewFunc & " instead."
                End If
                strDepWarns += vbNewLine
            End If
        Next
    End Sub

    Private Function CodeUsesDeprecatedFunction(ByVal Code As String, ByVal Func As String) As Boolean
        Dim fpos As Integer = 0
        While fpos < Code.Length
            Dim i As Integer = Code.IndexOf(Func, fpos)
            If i = -1 Then
                Exit While
            End If
            fpos = i + Func.Length
            If fpos >= Code.Length Then
                Return True
            End If
            Dim c As Char = Code(fpos)
            ' A match counts only when it is followed by the end of the text or by a character
            ' that is neither letter nor digit. So "swContext_GetFrameRatef" is not taken as a use
            ' of "swContext_GetFrameRate". The preceding character is not checked, and an
            ' underscore counts as a boundary.
            If Not (Char.IsNumber(c) OrElse Char.IsLetter(c)) Then
                Return True
            End If
        End While
        Return False
    End Function

    ''' <summary>
    ''' Exposes the public methods of oObject's type to scripts as static wrappers in a partial
    ''' SkyClass.
    ''' </summary>
    Public Sub AddObject(ByVal strName As String, ByRef oObject As Object, ByVal bFlag As Boolean)
        ' Adds the specified object to the CodeDom via a CodeSnippet with a simple
        ' declaration for the object variable name.
        ' Parameters:
        '   strName - String.  The name to call the object.  This may or may not be the
        '             same as the Name property of oObject.
        '   oObject - Object.  The object to be referred to by strName.  Inwardly, its
        '             name property (or type name) is used as the object name.
        ' Returns:
        '   Nothing

        Dim objType As Type
        Dim objName As String

        ' Add the object to the code

        objType = oObject.GetType
        objName = "My" & objType.Name
        Dim sc As New CodeDom.CodeTypeDeclaration("SkyClass")
        sc.Attributes = CodeDom.MemberAttributes.FamilyAndAssembly
        ' GetMethods returns public instance and static methods, including inherited ones. The
        ' four Object members named below are skipped.
        For Each m As Reflection.MethodInfo In objType.GetMethods
            Dim mm As CodeDom.CodeMemberMethod
            Select Case m.Name
                Case "GetType", "ToString", "Equals", "GetHashCode"
                    mm = Nothing
                Case Else
                    If m.Name = ".ctor" Then
                        mm = Nothing
                    Else
                        mm = New CodeDom.CodeMemberMethod
                    End If

            End Select
            If mm IsNot Nothing Then
                Dim bHasParams As Boolean = False
                Dim sCodeLine As String
                Dim csCodeSnippetStatementInstance As New CodeDom.CodeSnippetStatement
                If m.ReturnType Is GetType(System.Void) Then
                    sCodeLine = objName & "." & m.Name & "("
                Else
                    ' Assigning to the function's own name sets its return value in VB. Each
                    ' wrapper forwards its arguments to the shared My<TypeName> field and returns
                    ' that call's result.
                    sCodeLine = m.Name & " =  " & objName & "." & m.Name & "("
                End If
                mm.Name = m.Name
                Dim pis() As Reflection.ParameterInfo = m.GetParameters()
                For Each pram As Reflection.ParameterInfo In pis
                    bHasParams = True
                    Dim par As CodeDom.CodeParameterDeclarationExpression
                    If pram.IsOptional Then
                        'possibly need to parse out string delimeters
                        par = New CodeDom.CodeParameterDeclarationExpression(pram.ParameterType.FullName & " = " & If(pram.DefaultValue Is Nothing, "Nothing", pram.DefaultValue.ToString), "Optional " & pram.Name)
                    Else
                        par = New CodeDom.CodeParameterDeclarationExpression(pram.ParameterType.FullName, pram.Name)
                    End If
                    If pram.IsOut Then
                        par.Direction = CodeDom.FieldDirection.Out
                    Else
                        If Not pram.ParameterType.IsByRef Then
                            par.Direction = CodeDom.FieldDirection.In
                        Else 'is out or par.paramertype.isbyref
                            par.Direction = CodeDom.FieldDirection.Ref
                            ' A ByRef parameter's FullName ends in "&", e.g. "System.Int32&". The
                            ' "&" is stripped because the Ref direction already produces ByRef.
                            Dim s2 As String = pram.ParameterType.FullName
                            s2 = s2.Replace("&", "")
                            par.Type = New CodeDom.CodeTypeReference(s2)
                        End If
                    End If
                    mm.Parameters.Add(par)
                    sCodeLine = sCodeLine & pram.Name & ", "
                Next
                If bHasParams Then
                    sCodeLine = Left(sCodeLine, sCodeLine.Length - 2)
                End If
                sCodeLine += ")"
                csCodeSnippetStatementInstance.Value = sCodeLine
                Dim rettype As New CodeDom.CodeTypeReference(m.ReturnType.FullName)

                'Map the reflected attributes back to CodeDom attributes
                mm.Attributes = ReflectionAttribToCodeDomAttrib(m.Attributes)
                mm.Attributes = (mm.Attributes And Not CodeDom.MemberAttributes.ScopeMask) Or CodeDom.MemberAttributes.Static 'All methods are going to be static
                mm.ReturnType = rettype
                mm.Statements.Add(csCodeSnippetStatementInstance)

                sc.Members.Add(mm)
            End If
        Next
        ' Each AddObject call adds another partial SkyClass at the front of the namespace, which
        ' the compiler merges with the main SkyClass. Two objects exposing a method with the same
        ' name and signature therefore collide.
        sc.IsPartial = True
        Dim defField As New CodeDom.CodeMemberField
        defField.Type = New CodeDom.CodeTypeReference
        defField.Type.BaseType = objType.Name
        defField.Name = "My" & objType.Name
        defField.Attributes = CodeDom.MemberAttributes.Public Or CodeDom.MemberAttributes.Static
        Dim staticdecl As New CodeDom.CodeSnippetStatement
        ' CreateObjects fills the field with a new instance, named as Namespace.TypeName. The
        ' generated code never refers to oObject itself. The type therefore needs a public
        ' parameterless constructor and must not be nested.
        staticdecl.Value = defField.Name & " = New " & objType.Namespace & "." & objType.Name
        SkyCreateObjectsMethod.Statements.Add(staticdecl)
        sc.Members.Add(defField)
        SkyNamespace.Types.Insert(0, sc)
    End Sub

    Private Function ReflectionAttribToCodeDomAttrib(ByVal ref As System.Reflection.MethodAttributes) As CodeDom.MemberAttributes
        Dim retnew As CodeDom.MemberAttributes
        If (ref And System.Reflection.MethodAttributes.Abstract) <> 0 Then
            retnew = retnew Or CodeDom.MemberAttributes.Abstract
        End If
        If (ref And System.Reflection.MethodAttributes.MemberAccessMask) = System.Reflection.MethodAttributes.Assembly Then
            retnew = retnew Or CodeDom.MemberAttributes.Assembly
        End If
        If (ref And System.Reflection.MethodAttributes.MemberAccessMask) = System.Reflection.MethodAttributes.FamANDAssem Then
            retnew = retnew Or CodeDom.MemberAttributes.FamilyAndAssembly
        End If
        If (ref And System.Reflection.MethodAttributes.MemberAccessMask) = System.Reflection.MethodAttributes.Family Then
            retnew = retnew Or CodeDom.MemberAttributes.Family
        End If
        If (ref And System.Reflection.MethodAttributes.MemberAccessMask) = System.Reflection.MethodAttributes.FamORAssem Then
            retnew = retnew Or CodeDom.MemberAttributes.FamilyOrAssembly
        End If
        If (ref And System.Reflection.MethodAttributes.Final) <> 0 Then
            retnew = retnew Or CodeDom.MemberAttributes.Final
        End If
        If (ref And System.Reflection.MethodAttributes.Virtual) <> 0 Then
            retnew = retnew Or CodeDom.MemberAttributes.Override
        End If
        If (ref And System.Reflection.MethodAttributes.MemberAccessMask) = System.Reflection.MethodAttributes.Private Then
            retnew = retnew Or CodeDom.MemberAttributes.Private
        End If
        If (ref And System.Reflection.MethodAttributes.MemberAccessMask) = System.Reflection.MethodAttributes.Public Then
            retnew = retnew Or CodeDom.MemberAttributes.Public
        End If
        If (ref And System.Reflection.MethodAttributes.Static) <> 0 Then
            retnew = retnew Or CodeDom.MemberAttributes.Static
        End If
        Return retnew
    End Function

    ''' <summary>
    ''' Objects added with AddObject survive a Reset, since their partial classes and CreateObjects
    ''' statements are not removed. Script Imports are dropped when AddBaseNamespaces rebuilds the
    ''' list.
    ''' </summary>
    Public Sub Reset()

        Try
            ReDim strIncludeList(-1)

            ReDim strImportsList(-1)

            AddBaseNamespaces()
            SkyCodeSnippetTypeMember.Text = ""
            ' An empty value clears the accumulated errors instead of appending.
            ScriptError = ""
            strDepWarns = ""

        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

    End Sub

    Public Function GetScriptDependencies(ByVal strScriptFileName As String) As List(Of String)
        Dim str As String
        Dim retList As New List(Of String)
        str = GlobalScope.frmSky.FindScript(strScriptFileName, Nothing)
        If Not IsNothing(str) Then
            ' The parse runs only for its side effects: strIncludeList is filled, nested includes
            ' included, and the script's Imports are added to the namespace. The list is not
            ' cleared first, so includes recorded since the last Reset are returned as well.
            ParseCodeLines(IO.File.ReadAllText(str), str)
            For Each s As String In Me.strIncludeList
                ' Every include, nested ones too, is looked up relative to the top script's
                ' folder.
                str = GlobalScope.frmSky.FindScript(s, Path.GetDirectoryName(strScriptFileName))
                retList.Add(str)
            Next
        End If
        Return retList
    End Function

    Private Function CleanupErrorDetail(ByVal strErrorDetail As Collections.Specialized.StringCollection) As String
        Dim strDetailOut As String
        Dim strLastFilename As String
        Dim strErrorDetailLine As String
        Dim bLineOne As Boolean

        strDetailOut = ""
        strLastFilename = ""
        bLineOne = True

        Try
            ' Search through the error detail
            For Each strErrorDetailLine In strErrorDetail
                If bLineOne Then
                    bLineOne = False
                Else
                    strErrorDetailLine = strErrorDetailLine.Trim
                    If strErrorDetailLine <> "" Then
                        If strErrorDetailLine.Contains("error") Then
                            Dim filenamepos As Integer
                            Dim beginlinenum As Integer = strErrorDetailLine.IndexOf("(")
                            Dim linenumpos As Integer = strErrorDetailLine.IndexOf(")")
                            ' Lines whose first "(" is at position 0, or with no ")" after it, are
                            ' copied as they are. Contains("error") is case-sensitive.
                            If beginlinenum > 0 And linenumpos > beginlinenum Then
                                filenamepos = strErrorDetailLine.IndexOf(":", beginlinenum)
                                If Not strLastFilename = "" Then
                                Else
                                    strLastFilename = strErrorDetailLine.Substring(0, beginlinenum)
                                    ' The first error line with a usable "(" sets the header and
                                    ' discards anything collected before it. Later error lines
                                    ' only add their text from "(" on.
                                    strDetailOut = "Error detail is located in this file:"
                                    strDetailOut = strDetailOut + vbCrLf + strLastFilename + vbCrLf
                                End If
                                ' Each error line is written after a blank line, and that blank
                                ' line ends the previous block for CleanupScriptError. The text
                                ' kept from "(" on, e.g. "(40) : error BC30451: ...", is the form
                                ' CleanupScriptError rewrites into the script's own file and line.
                                strDetailOut = strDetailOut + vbCrLf + strErrorDetailLine.Substring(beginlinenum, strErrorDetailLine.Length - beginlinenum) + vbCrLf
                            Else
                                strDetailOut = strDetailOut & strErrorDetailLine & vbCrLf
                            End If
                        Else
                            strDetailOut = strDetailOut & strErrorDetailLine & vbCrLf
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            Console.WriteLine(ex)
        Finally
            CleanupErrorDetail = strDetailOut
        End Try
    End Function

    Private Function ErrorDetail(ByVal cResults As CodeDom.Compiler.CompilerResults) As String
        Try
            If cResults.Output.Count > 0 Then
                Return CleanupErrorDetail(cResults.Output)
            End If
            ' Mono's compiler leaves Output empty: the text is taken from Errors, each error
            ' followed by the line of code it names and a blank line, the block CleanupScriptError
            ' maps back to the script's own line by that line's marker.
            Dim codeLines() As String = SkyCompiledCode.Split({vbCrLf, vbLf}, StringSplitOptions.None)
            Return String.Join(vbCrLf, cResults.Errors.Cast(Of CodeDom.Compiler.CompilerError)().Select(Function(e) e.ToString() & vbCrLf & If(e.Line > 0 AndAlso e.Line <= codeLines.Length, codeLines(e.Line - 1), "") & vbCrLf))
        Catch ex As Exception
            Console.WriteLine(ex)
        End Try
        Return ""
    End Function

    Private Function Compile() As CodeDom.Compiler.CompilerResults
        ' This routine creates the compiler object, then sends it the code to be
        ' compiled.  It expects that the compiler object's parameters have already
        ' been set up.

        Dim strCodeResult As String
        Dim stwConvertedCode As System.IO.StringWriter
        Dim bFirstSkyLine As Boolean

        Try
            bFirstSkyLine = True
            stwConvertedCode = New System.IO.StringWriter()

            Console.WriteLine("Generating code...")
            SkyProvider.GenerateCodeFromCompileUnit(SkyCodeCompileUnit, stwConvertedCode, Nothing)
            strCodeResult = stwConvertedCode.ToString()

            ' The CodeDOM VB generator writes "Option Explicit On" at the top of the source, which
            ' overrides the /optionexplicit- switch. It is flipped here so scripts may use
            ' undeclared variables.
            strCodeResult = strCodeResult.Replace("Option Explicit On", "Option Explicit Off")
            SkyCompiledCode = strCodeResult

            Compile = SkyProvider.CompileAssemblyFromSource(SkyCompilerParameters, strCodeResult)

        Catch ex As Exception
            ' Catch any errors
            ScriptError = ex.ToString
            Console.WriteLine("Compile error")
            Compile = Nothing
        End Try
        If Compile IsNot Nothing Then
            Try
                ' Creating an instance runs SkyClass's field initializers and constructor. A
                ' missing SkyMain is added as a compile error, so HasCompileErrors and Execute
                ' treat it like any other error.
                Dim o As Object = Compile.CompiledAssembly.CreateInstance("SkyNamespace.SkyClass")
                Dim t As Type = o.GetType
                If t.GetMethod("SkyMain") Is Nothing Then
                    Compile.Errors.Add(New CodeDom.Compiler.CompilerError("This file", 0, 0, "MAC ERR", "No SkyMain Sub defined"))
                    ScriptError = "No SkyMain Sub defined"
                End If
            Catch ex As Exception

            End Try
        End If
        ' Nothing assigned to a DateTime is DateTime.MinValue, the same as its initial value, so
        ' GetTimeStamp returns MinValue until a compile succeeds. A successful compile also clears
        ' the last runtime error.
        If Compile Is Nothing OrElse Compile.Errors.HasErrors Then
            m_CompileTimeStamp = Nothing
        Else
            m_CompileTimeStamp = DateTime.Now
            m_RuntimeError = Nothing
        End If
    End Function

    Dim m_CompileTimeStamp As DateTime = System.DateTime.MinValue
    Dim m_RuntimeError As String = Nothing 'this gets reset when the script is compiled
    ''' <summary>
    ''' Column 0 holds the old function name, column 1 its replacement or Nothing. Every row is
    ''' checked on each AddCode call.
    ''' </summary>
    Private m_FutureFunctionDeprecationList(,) As String = { _
        {"swSolver_GetNumberOfSegments", "swSkeleton_GetNumberOfSegments"}, _
        {"swSolver_GetSegmentIndex", "swSkeleton_GetSegmentIndex"}, _
        {"swSolver_GetSegmentName", "swSkeleton_GetSegmentName"}, _
        {"swSolver_GetSegmentParentName", "swSkeleton_GetSegmentParent"}, _
        {"swSolver_NewSegment", "swSkeleton_InsertSegment"}, _
        {"swSolver_SetSegmentName", "swSkeleton_SetSegmentName"}, _
        {"swSolver_SetSegmentParent", "swSkeleton_SetSegmentParent"}, _
        {"swSolver_CreateChildSegment", "swSkeleton_InsertSegment"}, _
        {"swSolver_DeleteSegment", "swSkeleton_DeleteSegment"}, _
        {"swSolver_DeleteModel", "swSkeleton_DeleteModel"}, _
        {"swSegro_GetSegmentIndex", "swSkeleton_GetSegmentIndex"}, _
        {"swSegro_SetSegmentParent", "swSkeleton_SetSegmentParent"}, _
        {"swSegro_SetSegmentName", "swSkeleton_SetSegmentName"}, _
        {"swSegro_GetSegmentParentName", "swSkeleton_GetSegmentParentName"}, _
        {"swSegro_GetSegmentParent", "swSkeleton_GetSegmentParent"}, _
        {"swSegro_GetNumberOfSegments", "swSkeleton_GetNumberOfSegments"}, _
        {"swSegro_GetSegmentName", "swSkeleton_GetSegmentName"}, _
        {"swSegro_NewSegment", "swSkeleton_InsertSegment"}, _
        {"swCamera_GetCurrent", "swCamera_IsSelected"}, _
        {"swContext_GetAnalogSampleRate", "swContext_GetAnalogSampleRatef"}, _
        {"swContext_GetFrameRate", "swContext_GetFrameRatef"}, _
        {"swCoordSys_GetUpAxis", "swCalibration_GetUpAxis"}, _
        {"swCoordSys_GetRotationOrder", Nothing}, _
        {"swCoordSys_SetBoneAxis", Nothing}, _
        {"swCoordSys_SetDistal", Nothing}, _
        {"swCoordSys_SetForwardAxis", Nothing}, _
        {"swCoordSys_SetUpAxis", "swCalibration_SetUpAxis"}, _
        {"swCoordSys_SetRotationOrder", Nothing}, _
        {"swGetSave_HTR2", Nothing}, _
        {"swLoadAnotherTracksFile", Nothing}, _
        {"swLoadedTracks_GetFilename", "swCapture_GetName"}, _
        {"swLoadedTracks_Save", "swCapture_Save"}, _
        {"swLoadTracksFile", "swCapture_Load"}, _
        {"swMainDisplay_ShowVideoBackdrop", Nothing}, _
        {"swModel_GetTemplateType", Nothing}, _
        {"swModel_MergeMarkerSets", Nothing}, _
        {"swModel_TemplateExist", Nothing}, _
        {"swPost_LoadRawFiles", Nothing}, _
        {"swPost_SaveHTR", Nothing}, _
        {"swProject_GetFilename", "swSetup_GetName"}, _
        {"swProject_GetNumberOfCameras", "swCamera_GetNumberOfCameras"}, _
        {"swProject_Load", "swSetup_Load"}, _
        {"swProject_LoadMarkerSet", "swCapture_AddMarkerSet"}, _
        {"swProject_Save", "swSetup_Save"}, _
        {"swProject_SetCollectionDuration", "swOutput_SetTrialDuration"}, _
        {"swProject_SetCollectionName", "swOutput_SetTrialName"}, _
        {"swProject_SetCollectionNumber", "swOutput_SetTrialNumber"}, _
        {"swSetBlackBackground", Nothing}, _
        {"swSetSave_Duration", Nothing}, _
        {"swSetSave_Filename", "swOutput_SetTrialName"}, _
        {"swSetSave_HTR2", Nothing}, _
        {"swSetVideoFilename", Nothing}, _
        {"swTrcResample", Nothing}, _
        {"swEncoder_GetCount", "swDevices_GetCount"}, _
        {"swEncoder_GetPortName", "swDevices_GetProperty"}, _
        {"swEncoder_GetReferenceName", "swDevices_GetProperty"}, _
        {"swEncoder_IsMonitoring", "swDevices_GetEnabled"}, _
        {"swEncoder_IsReceiving", "swDevices_GetReceivingData"}, _
        {"swSetSave_ENC", Nothing}}

    Public Function GetTimeStamp() As DateTime
        Return m_CompileTimeStamp
    End Function

    Public Function HaveRuntimeError() As Boolean
        Return Me.m_RuntimeError IsNot Nothing
    End Function

    Public Function HasCompileErrors() As Boolean
        ' SkyCompilerResults is Nothing before the first compile, after Close, and after Execute
        ' with bReleaseAfterRun, and this line then throws.
        Return SkyCompilerResults.Errors.Count > 0
    End Function

    Public Function GetRuntimeError() As String
        Return m_RuntimeError
    End Function

    Public Sub SetRuntimeError(ByVal strError As String)
        m_RuntimeError = strError
    End Sub

    ''' <summary>
    ''' Invokes funcName on a new SkyClass instance, where "" means Main. The result is Nothing on
    ''' any failure. Failures are reported in ScriptError, and runtime failures also in
    ''' m_RuntimeError.
    ''' </summary>
    Public Function Execute(ByVal funcName As String, ByVal funcArgs() As Object, Optional ByVal bReleaseAfterRun As Boolean = False) As Object
        Dim SkyClassObject As Object
        Dim SkyType As Type
        Dim SkyBindingFlags As System.Reflection.BindingFlags

        Execute = Nothing

        Try
            If SkyCompilerResults Is Nothing Then
                ScriptError = "Compilation Error"
                Exit Function
            End If

            If SkyCompilerResults.Errors.Count > 0 Then
                ScriptError = ErrorDetail(SkyCompilerResults)
            Else
                ' No errors.  We should already have a class object instantiated.
                SkyClassObject = SkyCompilerResults.CompiledAssembly.CreateInstance("SkyNamespace.SkyClass")
                SkyType = SkyClassObject.GetType
                ' ExactBinding requires funcArgs' runtime types to match the parameter types
                ' exactly, with no widening. For example, an Integer passed for a Double parameter
                ' fails to bind.
                SkyBindingFlags = System.Reflection.BindingFlags.InvokeMethod Or System.Reflection.BindingFlags.ExactBinding
                If funcName = "" Then funcName = "Main"
                ' Main already calls CreateObjects, while every other entry point needs the host
                ' objects created first on this new instance.
                If funcName <> "Main" Then
                    SkyType.InvokeMember("CreateObjects", SkyBindingFlags, Nothing, SkyClassObject, Nothing)
                End If
                Execute = SkyType.InvokeMember(funcName, SkyBindingFlags, Nothing, SkyClassObject, funcArgs)
            End If

        Catch ex As Exception
            ' The ScriptError setter appends non-empty values, so these two lines give "Execution
            ' error: " and the exception text on separate lines.
            ScriptError = "Execution error: "
            ScriptError = ex.ToString
            ' InvokeMember wraps exceptions thrown inside the script, so the inner message is the
            ' script's own. The stored text then reads like "(DoWork): " followed by that message.
            If ex.InnerException Is Nothing Then
                m_RuntimeError = ex.Message
            Else
                m_RuntimeError = ex.InnerException.Message
            End If
            m_RuntimeError = "(" & funcName & "): " & m_RuntimeError
        Finally
            ' After a release, Execute reports "Compilation Error" until Run or FullCompile
            ' compiles again.
            If bReleaseAfterRun Then
                SkyCompilerResults = Nothing
                SkyClassObject = Nothing
                SkyType = Nothing
                SkyBindingFlags = System.Reflection.BindingFlags.Default
            End If
        End Try

    End Function

    Public Function Run(Optional ByVal funcName As String = "", Optional ByVal funcArgs() As Object = Nothing) As Object
        Try
            ' An explicit "Main" returns without compiling, while an empty name still reaches Main
            ' through Execute. Every other call recompiles all code added since Reset before
            ' executing.
            If (funcName = "Main") Then Return Nothing
            SetCompilerParameters()
            AddPostamble()
            SkyCompilerResults = Compile()
            Run = Execute(funcName, funcArgs, False)

        Catch ex As Exception
            ScriptError = ex.ToString
            Console.WriteLine(ex)
            Exit Function
        End Try
    End Function

End Class
