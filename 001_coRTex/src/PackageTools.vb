' Packages a capture: it writes the main capture file through Orion_Post_PackageCapture and can
' gather support files, copy them next to the capture, strip folder paths from file references in
' the written files, and zip the result. PackageCapture drives the flow. It collects paths from
' GetEventDependencies and GetGraphDependenies, which rely on GetScriptDependencies and the
' recursive GetDataVariableDependencies. It then calls PackageFiles to copy them and
' ConvertFilesToLocal to rewrite references, and the copy must come before the rewrite.
' GetGraphDependenies changes the current graph page and puts it back before returning. Option
' Compare Text makes the module's = and <> string tests case-insensitive.
Option Compare Text
Imports System.IO

Module PackageTools
#Region "Capture Packaging"

    ''' <summary>
    ''' Returns 0 on success and -1 on failure. With bZip the work happens in a fresh temporary
    ''' subfolder of the package folder, which is zipped into strPackageFile and then deleted.
    ''' Without bZip the capture is written straight to strPackageFile.
    ''' </summary>
    Public Function PackageCapture(ByVal bForComposer As Boolean, ByVal strPackageFile As String, ByVal GraphsFile As String, _
                                   ByVal bZip As Boolean, ByVal log As Logger, ByVal bSupportFiles As Boolean) As Integer

        ' The saved cursor is put back before every Return below, including the error paths.
        Dim prevCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        Dim pfileInfo As FileInfo = New FileInfo(strPackageFile)
        Dim pFolder As DirectoryInfo = pfileInfo.Directory
        Dim pZipFolder As DirectoryInfo = Nothing

        ' Creating the package folder first gives both the direct capture file and the temporary
        ' folder an existing parent.
        If pFolder.Exists = False Then pFolder.Create()
        Dim pfileMainOut As FileInfo = Nothing
        If bZip Then
            Dim iCtr As Integer = 0
            Dim strZipFolder As String = Nothing
            ' The counter starts at 0 and is tested after each name is built, so the first free
            ' name wins: if PackCap_Temp0 exists but PackCap_Temp1 does not, PackCap_Temp1 is
            ' used.
            Do
                strZipFolder = pFolder.FullName & System.IO.Path.DirectorySeparatorChar &
                    "PackCap_Temp" & CStr(iCtr)
                iCtr += 1
            Loop While System.IO.Directory.Exists(strZipFolder)
            pZipFolder = New DirectoryInfo(strZipFolder)

            pZipFolder.Create()

            Dim sMainCapFile As New System.Text.StringBuilder(MAX_PATH)
            sMainCapFile.Append(pZipFolder.FullName & System.IO.Path.DirectorySeparatorChar & pfileInfo.Name)
            ' The capture inside the temporary folder takes the package file's name, passed
            ' through Filename_ReplaceSuffix with "cap".
            Filename_ReplaceSuffix(sMainCapFile, "cap")

            pfileMainOut = New FileInfo(sMainCapFile.ToString())

        Else
            pfileMainOut = pfileInfo
        End If

        log.LogMessage("Packaging capture to " & pfileMainOut.FullName)

        ' A nonzero result is treated as failure and ends packaging before any support files or
        ' zip are handled.
        Dim iret As Integer = Orion_Post_PackageCapture(pfileMainOut.FullName)
        If iret <> 0 Then
            log.LogMessage("Error copying files for package.")
            Cursor.Current = prevCursor
            Return -1
        End If

        log.LogMessage(My.Resources.strPackaged)
        ' Packaging for the composer always includes support files, whatever bSupportFiles says.
        If bSupportFiles Or bForComposer Then

            Dim lstFilesToAdd As New List(Of String)
            ' Add event scripts and any files they use.
            UniqueAddRange(GetEventDependencies(), lstFilesToAdd, False)

            ' Graph dependencies are gathered when a graphs file is named or event scripts were
            ' found; GetGraphDependenies returns an empty list if the graphs file does not exist.
            If (StrLen(GraphsFile) > 0) OrElse (lstFilesToAdd.Count > 0) Then
                ' Add the "graphs" file and any axis calibration (.var) files plus scripts that they depend on.
                UniqueAddRange(GetGraphDependenies(bForComposer, GraphsFile), lstFilesToAdd, False)
            End If

            log.LogMessage(My.Resources.strPackagingsupportfiles)
            log.ChangeIndent(1)
            ' The error count returned by PackageFiles is not checked; copy failures show up only
            ' in the log.
            PackageFiles(pfileMainOut.DirectoryName, lstFilesToAdd, log)
            ' Runs after copying, and converts the capture and the copies only: other files in the
            ' folder, and support files that lie there already, keep their paths.
            Dim lstWritten As New List(Of String) From {pfileMainOut.Name}
            For Each f As String In lstFilesToAdd
                ' URLs are skipped because PackageFiles never copies them. The folder test is
                ' case-insensitive under Option Compare Text.
                If Not IsUrl(f) AndAlso Path.GetDirectoryName(f) <> pfileMainOut.DirectoryName Then lstWritten.Add(Path.GetFileName(f))
            Next
            ' Passing lstWritten limits the rewrite to the capture and the files just copied.
            ConvertFilesToLocal(pfileMainOut.DirectoryName, log, lstWritten)

            log.ChangeIndent(-1)
            log.LogMessage(My.Resources.strPackaged)
        Else
            log.LogMessage(My.Resources.strSupportFilesSKYNORMnotselectedforpackaging)
            log.LogMessage(My.Resources.strUseCustompackageoptiontoincludesupportfiles)
        End If

        If bZip Then
            log.LogMessage("Generating zip file")
            log.ChangeIndent(1)
            Try
                ' The zip is written at strPackageFile and takes the whole temporary folder,
                ' recursing into subfolders and keeping empty ones.
                Dim fz As New ICSharpCode.SharpZipLib.Zip.FastZip()
                fz.CreateEmptyDirectories = True
                fz.CreateZip(pfileInfo.FullName, pZipFolder.FullName, True, "")
                ' If the zip is missing, the temporary folder is kept so its path can be logged
                ' for the user.
                If Not pfileInfo.Exists Then
                    log.LogMessage("ERROR: Creating zip file failed. Uncompressed folder can be found at" &
                        vbNewLine & pZipFolder.FullName)
                    log.ChangeIndent(-1)
                    Cursor.Current = prevCursor
                    Return -1
                End If
                ' pfileMainOut lies in the temporary folder, so this deletes that folder and
                ' everything in it, and only after the zip succeeded.
                pfileMainOut.Directory.Delete(True)

            Catch ex As System.Exception
                ' On an exception the temporary folder is likewise kept and reported.
                log.LogMessage("ERROR: Creating zip file failed. Uncompressed folder can be found at" &
                        vbNewLine & pZipFolder.FullName)
                log.ChangeIndent(-1)
                Cursor.Current = prevCursor
                Return -1
            End Try
            log.ChangeIndent(-1)

        End If

        Cursor.Current = prevCursor
        Return 0
    End Function

    ''' <summary>
    ''' For each event, reads its "Script" property, resolves it through frmSky.FindScript and
    ''' MakeAbsolute, and adds that script and the scripts it depends on. UniqueAdd and
    ''' UniqueAddRange keep duplicates out. With no events the list is empty.
    ''' </summary>
    Private Function GetEventDependencies() As List(Of String)
        Dim AllScripts As New List(Of String)
        Dim eventScripts As New List(Of String)
        Dim iEventCount As Integer = Events_GetNumberOfEvents()
        For iIndex As Integer = 0 To iEventCount - 1
            ' Find each script.
            Dim s As Object = Nothing
            Events_GetEventProperty(iIndex, "Script", s)
            Dim sEventScript As String = MakeAbsolute(frmSky.FindScript(CType(s, String), Nothing))
            ' Add it to the list.
            UniqueAdd(sEventScript, AllScripts, False)
            ' Add any script that it uses.
            Dim dependencies As List(Of String) = GetScriptDependencies(sEventScript)
            UniqueAddRange(dependencies, AllScripts, False)
        Next
        Return AllScripts
    End Function

    ''' <summary>
    ''' Asks a VBScript SkyScript for the script's dependencies and copies them into a new list,
    ''' dropping repeats.
    ''' </summary>
    Private Function GetScriptDependencies(ByVal script As String) As List(Of String)
        Dim result As New List(Of String)
        Dim scriptClass As New SkyScript("VBScript")
        Dim dependencies As List(Of String) = scriptClass.GetScriptDependencies(script)
        For Each dep As String In dependencies
            UniqueAdd(dep, result, False)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Walks a user-defined data variable's calculation tree and returns each calculation file it
    ''' reaches. A zero handle, a variable that is not user defined, a missing CalculationName or a
    ''' calculation index of -1 all give an empty list. For example, variable A uses calculation C1,
    ''' whose left operand is user-defined B using C2, and whose right operand is a plain variable.
    ''' That gives C1's file and then C2's file. The recursion stops at operands that are not user
    ''' defined.
    ''' </summary>
    Private Function GetDataVariableDependencies(ByVal varHandle As IntPtr) As List(Of String)
        Dim Result As New List(Of String)
        If varHandle <> IntPtr.Zero Then
            If DataVariable_GetType(varHandle) = DataTypes.DataVariableType.USER_DEFINED Then

                Dim s As Object = Nothing
                DataVariable_GetProperty(varHandle, "CalculationName", s)
                If s IsNot Nothing Then
                    Dim calcIndex As Integer = UserCalculation_GetIndex(CType(s, String))
                    If calcIndex <> -1 Then
                        Dim calchandle As IntPtr = UserCalculation_GetHandle(calcIndex)
                        If calchandle <> IntPtr.Zero Then
                            Dim cal As New System.Text.StringBuilder(MAX_PATH)
                            UserCalculation_GetFileName(calchandle, cal)
                            ' The stored name goes through RemovePathSymbols and then
                            ' MakeAbsolute, so it matches the absolute form used for other
                            ' collected paths.
                            Dim CalcName As String = MakeAbsolute(RemovePathSymbols(cal.ToString))
                            UniqueAdd(CalcName, Result, False)

                            Dim lefthandle As IntPtr = UserCalculation_GetLeftOperandHandle(calchandle)
                            If lefthandle <> IntPtr.Zero Then
                                Dim leftdependencies As List(Of String) = GetDataVariableDependencies(lefthandle)
                                UniqueAddRange(leftdependencies, Result, False)
                            End If

                            Dim righthandle As IntPtr = UserCalculation_GetRightOperandHandle(calchandle)
                            If righthandle <> IntPtr.Zero Then
                                Dim rightdependencies As List(Of String) = GetDataVariableDependencies(righthandle)
                                UniqueAddRange(rightdependencies, Result, False)
                            End If
                        End If
                    End If
                End If ' CalculationName
            End If ' VariableType_Calculated
        End If
        Return Result
    End Function

    ''' <summary>
    ''' The graphs file comes first in the list. The current page index is saved here and restored
    ''' at the end because the script branch moves through every page. The early return for a
    ''' missing file happens before the page index is changed.
    ''' </summary>
    Private Function GetGraphDependenies(ByVal ForMotionComposer As Boolean, ByVal GraphFile As String) As List(Of String)
        Dim iPageIndex As Integer = UserGraphs_GetPageIndex()

        Dim Result As New List(Of String)
        Dim GraphFilePath As String = MakeAbsolute(RemovePathSymbols(GraphFile))
        If Not File.Exists(GraphFilePath) Then Return Result

        UniqueAdd(GraphFilePath, Result, False)

        ' The composer branch collects the graphs file, an exported data file and normal-range
        ' files, but no scripts or calculation files.
        If ForMotionComposer Then
            ' Make sure the data for raw, kinematic, and force is exported.
            Kinetics_Calculate(0)

            ' The export file sits beside the graphs file, named by passing the graphs path and
            ' "data" to Filename_ReplaceSuffix.
            Dim sPath As New System.Text.StringBuilder(MAX_PATH)
            sPath.Append(GraphFilePath)
            Filename_ReplaceSuffix(sPath, "data")
            Dim strExportFilename As String = sPath.ToString()

            UserGraphs_SaveData(strExportFilename, 0)
            UniqueAdd(strExportFilename, Result, False)

            ' Add any files for the NormalRange_File 
            ' relative paths are saved in the graphs file in forms ready for Orion to use. i.e. relative to the current working directory.
            ' The files need to be relative to the "graph" file though, so convert relative paths to absolute and make
            ' those that are relative_to_graphs absolute too.
            Dim iPageCount As Integer = UserGraphs_GetNumberOfGraphPages()
            For iIndex As Integer = 0 To iPageCount - 1

                Dim s As Object = Nothing
                ' A return of 0 means the page has the property; pages without it add nothing.
                Dim iret As Integer = UserGraphs_GetGraphPageProperty(iIndex, "NormalRange_File", s)
                If iret = 0 Then
                    Dim NormRangeFile As String = MakeAbsolute(MakeRelative(CType(s, String)))
                    UniqueAdd(NormRangeFile, Result, False)
                End If
            Next
        Else
            ' Find the scripts the graphs depend on and their dependencies.
            Dim lstScripts As New List(Of String)
            Dim iPageCount As Integer = UserGraphs_GetNumberOfGraphPages()
            For iIndex As Integer = 0 To iPageCount - 1

                Dim s As Object = Nothing
                Dim iret As Integer = UserGraphs_GetGraphPageProperty(iIndex, "ScriptFile", s)
                ' Get the script
                If iret = 0 Then
                    Dim sFullPathScript As String = MakeAbsolute(frmSky.FindScript(CType(s, String), Nothing))
                    ' Add the script itself.
                    UniqueAdd(sFullPathScript, Result, False)
                    ' Add the dependencies.
                    Dim sAbsDependencies As List(Of String) = GetScriptDependencies(sFullPathScript)
                    UniqueAddRange(sAbsDependencies, Result, False)
                End If

                ' Get the Axis Calibration file if specified.
                s = Nothing
                iret = UserGraphs_GetGraphPageProperty(iIndex, "NormalRange_File", s)
                If iret = 0 Then
                    Dim NormRangeFile As String = MakeAbsolute(MakeRelative(CType(s, String)))
                    UniqueAdd(NormRangeFile, Result, False)
                End If

                ' Graph and series counts apply to the current page, so the page must be selected
                ' before they are read.
                UserGraphs_SetPageIndex(iIndex)
                Dim iGraphCount As Integer = UserGraphs_GetNumberOfGraphs()
                For iGraphIndex As Integer = 0 To iGraphCount - 1
                    Dim iSeriesCount As Integer = UserGraphs_GetNumberOfSeries(iGraphIndex)
                    For iSeriesIndex As Integer = 0 To iSeriesCount - 1
                        ' A zero handle is allowed here; GetDataVariableDependencies returns an
                        ' empty list for it.
                        Dim varHandle As IntPtr = UserGraphs_GetSeriesDataVariableHandle(iGraphIndex, iSeriesIndex)
                        Dim deps As List(Of String) = GetDataVariableDependencies(varHandle)
                        UniqueAddRange(deps, Result, False)
                    Next
                Next
            Next
        End If
        ' Puts back the page that was current on entry.
        UserGraphs_SetPageIndex(iPageIndex)

        Return Result
    End Function


    ' Copies local files into the specified folder.
    Public Function PackageFiles(ByVal Folder As String, ByVal Files As List(Of String), ByVal log As Logger) As Integer
        Dim ErrorCount As Integer = 0
        For Each f As String In Files
            If StrLen(f) = 0 Then
                Continue For
            End If
            If Not IsUrl(f) Then
                Try
                    Dim strPath As String = ""
                    Dim filename As String = ""
                    ParsePath(f, strPath, filename)
                    Dim outfile As String = Folder & Path.DirectorySeparatorChar & filename
                    ' Overwrite is enabled, so an existing file with that name in Folder is
                    ' replaced.
                    File.Copy(f, outfile, True)
                    log.LogMessage("Copied: " & f & " to " & outfile)
                Catch e As Exception
                    log.LogMessage("ERROR: Copying " & f & " failed: " & e.Message)
                    ErrorCount += 1
                End Try
            Else
            End If
        Next

        Return ErrorCount
    End Function

    ''' <summary>
    ''' Rewrites only top-level files in FileFolder whose extensions are registered below. When
    ''' FileNames is Nothing, every such file is converted. Otherwise only files whose bare names
    ''' appear in FileNames are converted, and List.Contains makes that match case-sensitive.
    ''' </summary>
    Public Sub ConvertFilesToLocal(ByVal FileFolder As String, ByVal log As Logger, Optional ByVal FileNames As List(Of String) = Nothing)
        Dim ConversionFunctionMap As New Dictionary(Of String, FileConversionDelegate)
        ' The dictionary uses the default case-sensitive key comparer, so only these lowercase
        ' extensions match. Every entry ends up in ValueEqualsFileFormatConverter.
        ConversionFunctionMap.Add(".prj", AddressOf ProjectFileFormatConverter)
        ConversionFunctionMap.Add(".cal", AddressOf ProjectFileFormatConverter)
        ConversionFunctionMap.Add(".mars", AddressOf ProjectFileFormatConverter)
        ConversionFunctionMap.Add(".cap", AddressOf CStyleFileFormatConverter)
        ConversionFunctionMap.Add(".graphs", AddressOf CStyleFileFormatConverter)

        ' Loop over files in folder.
        Dim files() As String = Directory.GetFiles(FileFolder)
        For Each strFilename As String In files
            ' Given FileNames, the other files in the folder are left as they are.
            If FileNames IsNot Nothing AndAlso Not FileNames.Contains(Path.GetFileName(strFilename)) Then Continue For
            ' Look for appropriate extensions.
            Dim extension As String = Path.GetExtension(strFilename)
            If ConversionFunctionMap.ContainsKey(extension) Then
                ' Call each file format conversion function.
                ConversionFunctionMap(extension).Invoke(strFilename, log)
            End If
        Next
    End Sub

    Private Sub ProjectFileFormatConverter(ByVal FileName As String, ByVal log As Logger)
        ValueEqualsFileFormatConverter(FileName, log)
    End Sub

    Private Sub CStyleFileFormatConverter(ByVal FileName As String, ByVal log As Logger)
        ValueEqualsFileFormatConverter(FileName, log)
    End Sub

    ' Conversion function that strips the path from names of files referenced in the file.
    Private Sub ValueEqualsFileFormatConverter(ByVal FileName As String, ByVal log As Logger)
        ' String.EndsWith here is case-sensitive, so a value ending ".GRAPHS" is left alone.
        Dim ExtensionsToStrip() As String = {".graphs", ".norm", ".sky", ".var", ".mars"}
        log.LogMessage("Converting " & FileName)
        log.ChangeIndent(1)

        ' Read the file.
        Dim reader As StreamReader = New StreamReader(FileName)

        ' Write it to memory.
        Dim msReader As New MemoryStream()
        ' Output is buffered in memory because it replaces the same file that is being read.
        Dim writer As New StreamWriter(msReader)
        While Not reader.EndOfStream()
            Dim line As String = reader.ReadLine
            Dim newLine As String = String.Copy(line)
            ' Find lines of the form
            ' A = value
            Dim VariableName As String = "unknown"
            Dim ValueName As String = Nothing
            ' Blank lines and lines whose first non-space character is "#" are copied unchanged.
            If line.Trim.Length = 0 OrElse line.Trim()(0) = "#"c Then
                writer.WriteLine(newLine)
                Continue While
            End If
            ' A line with no "=" or with more than one "=" splits into some count other than 2, so
            ' it is copied unchanged.
            Dim arr() As String = line.Split("="c)
            ' Split into parts.
            If arr.Length <> 2 Then
                writer.WriteLine(newLine)
                Continue While
            End If
            ' Check for the extensions of interest.
            ValueName = arr(1).Trim()
            For Each Extent As String In ExtensionsToStrip
                If ValueName.EndsWith(Extent) Then
                    ' Convert name.

                    Try
                        ' Only the platform separator is searched, so a value with no such
                        ' separator counts as already local.
                        Dim i As Integer = ValueName.LastIndexOf(Path.DirectorySeparatorChar)
                        If i = -1 Then
                            ' Keep as is.
                            Exit For
                        End If
                        Dim newName As String = ValueName.Substring(i + 1)
                        If newName <> ValueName Then
                            newLine = arr(0) & "=" & newName
                            log.LogMessage(FileName & ": '" & line & "' changed to '" & newLine & "'")
                        End If

                    Catch ex As Exception
                        log.LogMessage("Error generating new file name on line: " & line & ": " & ex.Message)
                    End Try

                    ' Only the first matching extension is considered for a line.
                    Exit For
                End If
            Next
            writer.WriteLine(newLine)
        End While

        ' Put the file back.
        writer.Flush()
        ' The reader is closed before the file is reopened for writing, so the file is no longer
        ' held open.
        reader.Close()

        'Make file handle.
        Dim outStream As New FileStream(FileName, FileMode.Create, FileAccess.Write)
        msReader.WriteTo(outStream)
        outStream.Flush()
        outStream.Close()
        msReader.Close()
        writer.Close()

        log.ChangeIndent(-1)
    End Sub

    ''' <summary>
    ''' Every converter in ConvertFilesToLocal's map must match this signature.
    ''' </summary>
    Private Delegate Sub FileConversionDelegate(ByVal FileName As String, ByVal log As Logger)
#End Region

End Module
