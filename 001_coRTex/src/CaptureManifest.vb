' Holds the file names that make up one capture and moves them to and from Cortex.dll. It keeps
' single names such as the manifest and setup file, separate lists of AVI, WAV, Ctr and ADD names,
' and one group of nine names for each marker set. The ReadFrom wrappers clear the object, have
' the native getter fill a fixed-layout structure for a chosen source, and rebuild the fields and
' lists from its char slots. LoadIntoDLL and SaveToFile do the reverse: they pack the fields into
' that structure and hand it to the native setter with a destination code. In between, callers
' edit names through the properties, the Add/Remove pairs, RemoveFile and ReplaceFile, and
' GetAllFiles flattens everything into one list. Option Compare Text makes every = string test in
' the class case-insensitive.
Option Compare Text
Option Explicit On
Option Strict On

Imports Microsoft.VisualBasic.CallType
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Math


Public Class CaptureManifest

    ''' <summary>
    ''' Only m_MarkerSetFiles is created here; the four string lists come from their field
    ''' initializers, so all five lists exist before any other method runs.
    ''' </summary>
    Public Sub New()
        m_MarkerSetFiles = New System.Collections.Generic.List(Of MarkerSetManifestFiles)

    End Sub

    ''' <summary>
    ''' Sets every single name to Nothing and empties every list, keeping the same list objects.
    ''' ReadFrom calls this first, so a read never mixes old and new entries.
    ''' </summary>
    Public Sub Clear()
        m_CapFile = Nothing
        m_CalFile = Nothing
        m_VCFile = Nothing
        m_AnbFile = Nothing
        m_AviFiles.Clear()
        m_WavFiles.Clear()
        m_CtrFiles.Clear()
        m_ADDFiles.Clear()
        m_TCFile = Nothing
        m_ENCFile = Nothing
        m_UnnamedTrbFile = Nothing
        m_UnnamedTrcFile = Nothing
        m_MarkerSetFiles.Clear()

        m_CGVFile = Nothing
    End Sub

    ''' <summary>
    ''' Drops every reference to fileName wherever it is stored: single names become Nothing and
    ''' list entries are removed. The = tests here are case-insensitive, so "Take1.AVI" also matches
    ''' "take1.avi".
    ''' </summary>
    Public Sub RemoveFile(ByVal fileName As String)
        If m_CapFile = fileName Then m_CapFile = Nothing
        If m_CalFile = fileName Then m_CalFile = Nothing
        If m_VCFile = fileName Then m_VCFile = Nothing
        If m_AnbFile = fileName Then m_AnbFile = Nothing
        If m_ENCFile = fileName Then m_ENCFile = Nothing
        If m_CGVFile = fileName Then m_CGVFile = Nothing
        ' List.Remove takes out only the first matching entry of each list, so a name added twice
        ' to the same list leaves one copy behind.
        m_AviFiles.Remove(fileName)
        m_WavFiles.Remove(fileName)
        m_CtrFiles.Remove(fileName)
        m_ADDFiles.Remove(fileName)
        If m_TCFile = fileName Then m_TCFile = Nothing
        If m_UnnamedTrbFile = fileName Then m_UnnamedTrbFile = Nothing
        If m_UnnamedTrcFile = fileName Then m_UnnamedTrcFile = Nothing
        Dim i As Integer
        ' Walks backwards so RemoveAt never shifts an unchecked entry into an index already
        ' passed. For example, removing index 2 of three sets leaves indexes 0 and 1 still ahead
        ' to check.
        For i = m_MarkerSetFiles.Count - 1 To 0 Step -1

            Dim ms As MarkerSetManifestFiles = m_MarkerSetFiles(i)
            ' A marker set whose project file matches is removed together with all its companion
            ' names. Otherwise only the matching companion names are cleared and the set stays in
            ' the list.
            If (ms.PrjFileName = fileName) Then
                m_MarkerSetFiles.RemoveAt(i)
            Else

                If (ms.TrbFileName = fileName) Then ms.TrbFileName = Nothing
                If (ms.TrcFileName = fileName) Then ms.TrcFileName = Nothing
                If (ms.HtrFileName = fileName) Then ms.HtrFileName = Nothing
                If (ms.GtrFileName = fileName) Then ms.GtrFileName = Nothing
                If (ms.RetargetHtrFileName = fileName) Then ms.RetargetHtrFileName = Nothing
                If (ms.RetargetGtrFileName = fileName) Then ms.RetargetGtrFileName = Nothing
                If (ms.EvtFileName = fileName) Then ms.EvtFileName = Nothing
                If (ms.EmrFileName = fileName) Then ms.EmrFileName = Nothing

            End If

        Next

    End Sub

    Public Property CGVFileName() As String
        Get
            Return m_CGVFile
        End Get
        Set(ByVal Value As String)
            m_CGVFile = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by m_CapFile. ReadFrom fills it from the returned CapFileName slot, but LoadInto
    ''' sends its own fileName argument in that slot instead of this value.
    ''' </summary>
    Public Property ManifestFileName() As String
        Get
            Return m_CapFile
        End Get
        Set(ByVal Value As String)
            m_CapFile = Value
        End Set
    End Property

    Public Property SetupFileName() As String
        Get
            Return m_CalFile
        End Get
        Set(ByVal Value As String)
            m_CalFile = Value
        End Set
    End Property

    Public Property VCFileName() As String
        Get
            Return m_VCFile
        End Get
        Set(ByVal Value As String)
            m_VCFile = Value
        End Set
    End Property


    Public Property AnbFileName() As String
        Get
            Return m_AnbFile
        End Get
        Set(ByVal Value As String)
            m_AnbFile = Value
        End Set
    End Property


    Public Property TCFileName() As String
        Get
            Return m_TCFile
        End Get
        Set(ByVal Value As String)
            m_TCFile = Value
        End Set
    End Property


    Public Property ENCFileName() As String
        Get
            Return m_ENCFile
        End Get
        Set(ByVal Value As String)
            m_ENCFile = Value
        End Set
    End Property

    Public Property UnnamedTrbFileName() As String
        Get
            Return m_UnnamedTrbFile
        End Get
        Set(ByVal Value As String)
            m_UnnamedTrbFile = Value
        End Set
    End Property

    Public Property UnnamedTrcFileName() As String
        Get
            Return m_UnnamedTrcFile
        End Get
        Set(ByVal Value As String)
            m_UnnamedTrcFile = Value
        End Set
    End Property

    ''' <summary>
    ''' Valid indexes for AviFileName and RemoveAviFile run from 0 to this count minus 1.
    ''' </summary>
    Public ReadOnly Property NumAviFileNames() As Integer
        Get
            Return m_AviFiles.Count
        End Get
    End Property

    ''' <summary>
    ''' Default indexer, so manifest(i) reads or replaces the i-th AVI name. An index outside 0 to
    ''' NumAviFileNames - 1 makes the list throw ArgumentOutOfRangeException.
    ''' </summary>
    Default Public Property AviFileName(ByVal iWhich As Integer) As String

        Get
            Return m_AviFiles(iWhich)
        End Get
        Set(ByVal Value As String)
            m_AviFiles.Item(iWhich) = Value
        End Set
    End Property

    ''' <summary>
    ''' Appends the name and returns its index, e.g. 0 for the first AVI added and 2 for the third.
    ''' </summary>
    Public Function AddAviFile(ByVal file As String) As Integer
        m_AviFiles.Add(file)
        Return (m_AviFiles.Count - 1)

    End Function

    ''' <summary>
    ''' RemoveAt shifts every later entry down by one, so indexes returned earlier by AddAviFile for
    ''' those entries no longer point at the same names.
    ''' </summary>
    Public Sub RemoveAviFile(ByVal iFile As Integer)
        m_AviFiles.RemoveAt(iFile)
    End Sub

    ''' <summary>
    ''' WAV, ADD and Ctr names follow the same count, indexer, Add and Remove pattern as the AVI
    ''' list, each over its own list.
    ''' </summary>
    Public ReadOnly Property NumWavFileNames() As Integer
        Get
            Return m_WavFiles.Count

        End Get
    End Property
    Public Property WavFileName(ByVal iWhich As Integer) As String
        Get
            Return m_WavFiles.Item(iWhich)
        End Get
        Set(ByVal Value As String)
            m_WavFiles.Item(iWhich) = Value
        End Set
    End Property

    Public Function AddWavFile(ByVal file As String) As Integer

        m_WavFiles.Add(file)
        Return (m_WavFiles.Count - 1)
    End Function

    Public Sub RemoveWavFile(ByVal ifile As Integer)

        m_WavFiles.RemoveAt(ifile)

    End Sub

    Public ReadOnly Property NumADDFileNames() As Integer
        Get
            Return m_ADDFiles.Count

        End Get
    End Property
    Public Property ADDFileName(ByVal iWhich As Integer) As String
        Get
            Return m_ADDFiles(iWhich)
        End Get
        Set(ByVal Value As String)
            m_ADDFiles.Item(iWhich) = Value
        End Set
    End Property

    Public Function AddADDFile(ByVal file As String) As Integer

        m_ADDFiles.Add(file)
        Return (m_ADDFiles.Count - 1)
    End Function

    Public Sub RemoveADDFile(ByVal iFile As Integer)

        m_ADDFiles.RemoveAt(iFile)
    End Sub


    Public ReadOnly Property NumCtrFileNames() As Integer
        Get
            Return Me.m_CtrFiles.Count
        End Get
    End Property
    Public Property CtrFileName(ByVal iWhich As Integer) As String
        Get
            Return m_CtrFiles.Item(iWhich)
        End Get
        Set(ByVal Value As String)
            m_CtrFiles.Item(iWhich) = Value
        End Set
    End Property

    Public Function AddCtrFile(ByVal file As String) As Integer
        m_CtrFiles.Add(file)
        Return (m_CtrFiles.Count - 1)
    End Function

    Public Sub RemoveCtrFile(ByVal iFile As Integer)
        m_CtrFiles.RemoveAt(iFile)
    End Sub

    Public ReadOnly Property NumMarkerSets() As Integer

        Get
            Return m_MarkerSetFiles.Count
        End Get
    End Property

    ''' <summary>
    ''' Get returns the entry at iWhich; Set replaces the whole entry at that index.
    ''' </summary>
    Public Property MarkerSetFiles(ByVal iWhich As Integer) As MarkerSetManifestFiles
        Get
            Return m_MarkerSetFiles.Item(iWhich)
        End Get
        Set(ByVal Value As MarkerSetManifestFiles)
            m_MarkerSetFiles.Item(iWhich) = Value
        End Set
    End Property

    ''' <summary>
    ''' Appends one marker set's group of names and returns its index, counted the same way as
    ''' AddAviFile.
    ''' </summary>
    Public Function AddMarkerSet(ByVal msFiles As MarkerSetManifestFiles) As Integer

        m_MarkerSetFiles.Add(msFiles)
        Return (m_MarkerSetFiles.Count - 1)
    End Function

    Public Sub RemoveMarkerSet(ByVal iMarkerSet As Integer)
        m_MarkerSetFiles.RemoveAt(iMarkerSet)
    End Sub

    ''' <summary>
    ''' Builds a new list in a fixed order: the nine single names, then the AVI, WAV, Ctr and ADD
    ''' lists, then each marker set's nine names in turn. A name stored in several places appears
    ''' once per place.
    ''' </summary>
    Function GetAllFiles() As System.Collections.Generic.List(Of String)
        Dim allFiles As New System.Collections.Generic.List(Of String)

        AddFileToList(allFiles, ManifestFileName)
        AddFileToList(allFiles, SetupFileName)
        AddFileToList(allFiles, VCFileName)
        AddFileToList(allFiles, AnbFileName)
        AddFileToList(allFiles, TCFileName)
        AddFileToList(allFiles, CGVFileName)
        AddFileToList(allFiles, ENCFileName)
        AddFileToList(allFiles, UnnamedTrbFileName)
        AddFileToList(allFiles, UnnamedTrcFileName)

        Dim i As Integer
        For i = 0 To NumAviFileNames - 1
            AddFileToList(allFiles, Me.AviFileName(i))
        Next

        For i = 0 To NumWavFileNames - 1
            AddFileToList(allFiles, WavFileName(i))
        Next

        For i = 0 To NumCtrFileNames - 1
            AddFileToList(allFiles, CtrFileName(i))
        Next

        For i = 0 To NumADDFileNames - 1
            AddFileToList(allFiles, ADDFileName(i))
        Next
        For i = 0 To NumMarkerSets - 1
            AddFileToList(allFiles, MarkerSetFiles(i).PrjFileName)
            AddFileToList(allFiles, MarkerSetFiles(i).TrbFileName)
            AddFileToList(allFiles, MarkerSetFiles(i).TrcFileName)
            AddFileToList(allFiles, MarkerSetFiles(i).HtrFileName)
            AddFileToList(allFiles, MarkerSetFiles(i).GtrFileName)
            AddFileToList(allFiles, MarkerSetFiles(i).RetargetHtrFileName)
            AddFileToList(allFiles, MarkerSetFiles(i).RetargetGtrFileName)
            AddFileToList(allFiles, MarkerSetFiles(i).EvtFileName)
            AddFileToList(allFiles, MarkerSetFiles(i).EmrFileName)
        Next
        Return allFiles

    End Function

    ''' <summary>
    ''' Leaves out names whose StrLen is zero or less, so only names that have a value reach the
    ''' result.
    ''' </summary>
    Private Sub AddFileToList(ByVal fileList As System.Collections.Generic.List(Of String), ByVal fileName As String)


        If StrLen(fileName) <= 0 Then Return

        fileList.Add(fileName)


    End Sub


    ''' <summary>
    ''' Renames every stored occurrence of OldFileName to NewFileName and returns True if at least
    ''' one entry changed. ManifestFileName is not among the checked entries, so it keeps its value.
    ''' </summary>
    Function ReplaceFile(ByVal OldFileName As String, ByVal NewFileName As String) As Boolean

        Dim Ret As Boolean = False

        ' Each property is passed ByRef. VB copies its value in and, after the call, writes it
        ' back through the property's setter, which is how a match reaches the backing field or
        ' list entry.
        MaybeReplaceFile(Ret, OldFileName, NewFileName, SetupFileName)
        MaybeReplaceFile(Ret, OldFileName, NewFileName, VCFileName)
        MaybeReplaceFile(Ret, OldFileName, NewFileName, AnbFileName)

        MaybeReplaceFile(Ret, OldFileName, NewFileName, TCFileName)
        MaybeReplaceFile(Ret, OldFileName, NewFileName, CGVFileName)

        MaybeReplaceFile(Ret, OldFileName, NewFileName, ENCFileName)
        MaybeReplaceFile(Ret, OldFileName, NewFileName, UnnamedTrbFileName)
        MaybeReplaceFile(Ret, OldFileName, NewFileName, UnnamedTrcFileName)

        Dim i As Integer
        For i = 0 To NumAviFileNames - 1
            MaybeReplaceFile(Ret, OldFileName, NewFileName, AviFileName(i))
        Next

        For i = 0 To NumWavFileNames - 1
            MaybeReplaceFile(Ret, OldFileName, NewFileName, WavFileName(i))
        Next

        For i = 0 To NumCtrFileNames - 1
            MaybeReplaceFile(Ret, OldFileName, NewFileName, CtrFileName(i))
        Next

        For i = 0 To NumADDFileNames - 1
            MaybeReplaceFile(Ret, OldFileName, NewFileName, ADDFileName(i))
        Next
        ' The upper bound is fixed before the loop; nothing in the loop adds or removes marker
        ' sets.
        Dim nms As Integer = NumMarkerSets - 1
        For i = 0 To nms
            MaybeReplaceFile(Ret, OldFileName, NewFileName, MarkerSetFiles(i).PrjFileName)
            MaybeReplaceFile(Ret, OldFileName, NewFileName, MarkerSetFiles(i).TrbFileName)
            MaybeReplaceFile(Ret, OldFileName, NewFileName, MarkerSetFiles(i).TrcFileName)
            MaybeReplaceFile(Ret, OldFileName, NewFileName, MarkerSetFiles(i).HtrFileName)
            MaybeReplaceFile(Ret, OldFileName, NewFileName, MarkerSetFiles(i).GtrFileName)
            MaybeReplaceFile(Ret, OldFileName, NewFileName, MarkerSetFiles(i).RetargetHtrFileName)
            MaybeReplaceFile(Ret, OldFileName, NewFileName, MarkerSetFiles(i).RetargetGtrFileName)
            MaybeReplaceFile(Ret, OldFileName, NewFileName, MarkerSetFiles(i).EvtFileName)
            MaybeReplaceFile(Ret, OldFileName, NewFileName, MarkerSetFiles(i).EmrFileName)

        Next

        Return Ret

    End Function

    ''' <summary>
    ''' Ret is only ever set to True here, never back to False, so after a series of calls it shows
    ''' whether any of them matched. The test is case-insensitive: renaming "A.avi" to "b.avi" also
    ''' replaces a stored "a.AVI".
    ''' </summary>
    Private Sub MaybeReplaceFile(ByRef Ret As Boolean, ByVal OldFileName As String, ByVal NewFileName As String, ByRef FileToChange As String)
        If OldFileName = FileToChange Then
            FileToChange = NewFileName
            Ret = True
        End If

    End Sub

    ''' <summary>
    ''' Each read wrapper picks one ManifestSource and returns the native status code unchanged.
    ''' Every one of them replaces this object's whole contents.
    ''' </summary>
    Public Function ReadFromDLLLive() As Integer
        'Capture
        Return ReadFrom(ManifestSource.LiveMode)

    End Function

    Public Function ReadFromDLLPost() As Integer
        'Capture
        Return ReadFrom(ManifestSource.PostMode)
    End Function

    ''' <summary>
    ''' strFileName is placed in the outgoing CapFileName slot before the native call.
    ''' </summary>
    Public Function ReadFromFile(ByVal strFileName As String) As Integer

        Return ReadFrom(ManifestSource.FromFile, strFileName)


    End Function

    ''' <summary>
    ''' The preview variants also send a name in that slot; the live, post and program-mode variants
    ''' send it zero-filled.
    ''' </summary>
    Public Function ReadFromDLLLivePreview(ByVal strCapName As String) As Integer


        Return ReadFrom(ManifestSource.LivePreview, strCapName)

    End Function

    Public Function ReadFromDLLPostPreview(ByVal strCapName As String) As Integer

        Return ReadFrom(ManifestSource.PostPreview, strCapName)

    End Function

    Public Function ReadFromDLLProgModeCurrent() As Integer


        Return ReadFrom(ManifestSource.ProgModeCurrent)

    End Function

    Public Function ReadFromDLLProgModeOther() As Integer

        Return ReadFrom(ManifestSource.ProgModeOther)

    End Function


    ''' <summary>
    ''' Sends to the PostMode destination with no file name, while SaveToFile uses IntoFile and
    ''' passes fileName in CapFileName.
    ''' </summary>
    Public Function LoadIntoDLL() As Integer

        Return LoadInto(ManifestDestination.PostMode)

    End Function

    Public Function SaveToFile(ByVal fileName As String) As Integer
        Return LoadInto(ManifestDestination.IntoFile, fileName)
    End Function

    ''' <summary>
    ''' Packs the object into a new CaptureManifestInterop, copies it to unmanaged memory, and
    ''' passes the pointer to Orion_CaptureManifest_Set. It frees the memory afterwards and returns
    ''' the native status code. Each list is written as consecutive MAX_PATH-char slots, with its
    ''' count in the matching n* field.
    ''' </summary>
    Private Function LoadInto(ByVal dest As ManifestDestination, Optional ByVal fileName As String = Nothing) As Integer


        Dim cmInterop As New CaptureManifestInterop
        Dim numMS As Integer
        ' CapFileName is taken from the fileName argument, not from ManifestFileName.
        StringToCharArray(fileName, cmInterop.CapFileName, 0, ControlChars.NullChar)
        StringToCharArray(Me.SetupFileName, cmInterop.CalFileName, 0, ControlChars.NullChar)
        StringToCharArray(Me.VCFileName, cmInterop.VCFileName, 0, ControlChars.NullChar)
        StringToCharArray(Me.AnbFileName, cmInterop.AnbFileName, 0, ControlChars.NullChar)
        StringToCharArray(Me.TCFileName, cmInterop.TCFileName, 0, ControlChars.NullChar)
        StringToCharArray(Me.CGVFileName, cmInterop.CGVFileName, 0, ControlChars.NullChar)
        StringToCharArray(Me.ENCFileName, cmInterop.ENCFileName, 0, ControlChars.NullChar)
        StringToCharArray(Me.UnnamedTrbFileName, cmInterop.UnnamedTrbFileName, 0, ControlChars.NullChar)
        StringToCharArray(Me.UnnamedTrcFileName, cmInterop.UnnamedTrcFileName, 0, ControlChars.NullChar)

        numMS = NumMarkerSets

        'add the avi, wav, and ctr and add files

        cmInterop.nAVIs = Me.NumAviFileNames
        Dim i As Integer
        ' Entry i starts at i * MAX_PATH, e.g. the third AVI name (i = 2) begins at 2 * MAX_PATH.
        ' The number of entries a field can hold is its SizeConst divided by MAX_PATH.
        For i = 0 To m_AviFiles.Count - 1
            StringToCharArray(m_AviFiles.Item(i), cmInterop.AviFileNames, i * MAX_PATH, ControlChars.NullChar)
        Next

        cmInterop.nWAVs = Me.NumWavFileNames
        For i = 0 To m_WavFiles.Count - 1
            StringToCharArray(m_WavFiles.Item(i), cmInterop.WavFileNames, (i * MAX_PATH), ControlChars.NullChar)
        Next

        cmInterop.nCtrs = Me.NumCtrFileNames
        For i = 0 To m_CtrFiles.Count - 1
            StringToCharArray(m_CtrFiles.Item(i), cmInterop.CtrFileNames, (i * MAX_PATH), ControlChars.NullChar)
        Next

        cmInterop.nADDs = Me.NumADDFileNames
        For i = 0 To m_ADDFiles.Count - 1
            StringToCharArray(m_ADDFiles.Item(i), cmInterop.ADDFileNames, (i * MAX_PATH), ControlChars.NullChar)
        Next



        'load the marker set files

        cmInterop.nMarkerSets = NumMarkerSets

        ' All nine marker-set arrays use the same slot index i, so one set's names line up across
        ' the arrays and ReadFrom can regroup them by index.
        For i = 0 To m_MarkerSetFiles.Count - 1
            StringToCharArray(Me.MarkerSetFiles(i).PrjFileName, cmInterop.MarkerSets, (i * MAX_PATH), ControlChars.NullChar)
            StringToCharArray(Me.MarkerSetFiles(i).TrbFileName, cmInterop.MarkerSetTrbs, (i * MAX_PATH), ControlChars.NullChar)
            StringToCharArray(Me.MarkerSetFiles(i).TrcFileName, cmInterop.MarkerSetTrcs, (i * MAX_PATH), ControlChars.NullChar)
            StringToCharArray(Me.MarkerSetFiles(i).HtrFileName, cmInterop.MarkerSetHtrs, (i * MAX_PATH), ControlChars.NullChar)
            StringToCharArray(Me.MarkerSetFiles(i).GtrFileName, cmInterop.MarkerSetGtrs, (i * MAX_PATH), ControlChars.NullChar)
            StringToCharArray(Me.MarkerSetFiles(i).RetargetHtrFileName, cmInterop.MarkerSetRetargetHtrs, (i * MAX_PATH), ControlChars.NullChar)
            StringToCharArray(Me.MarkerSetFiles(i).RetargetGtrFileName, cmInterop.MarkerSetRetargetGtrs, (i * MAX_PATH), ControlChars.NullChar)
            StringToCharArray(Me.MarkerSetFiles(i).EvtFileName, cmInterop.MarkerSetEvts, (i * MAX_PATH), ControlChars.NullChar)
            StringToCharArray(Me.MarkerSetFiles(i).EmrFileName, cmInterop.MarkerSetEmrs, (i * MAX_PATH), ControlChars.NullChar)

        Next

        cmInterop.nADDs = NumADDFileNames
        For i = 0 To m_ADDFiles.Count - 1
            StringToCharArray(m_ADDFiles.Item(i), cmInterop.ADDFileNames, (i * MAX_PATH), ControlChars.NullChar)

        Next

        ' The native function takes a raw pointer, so the structure is copied into unmanaged
        ' memory. That block is freed right after the call, so the native side cannot keep using
        ' the pointer.
        Dim ptr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(cmInterop))
        Marshal.StructureToPtr(cmInterop, ptr, True)

        'Now load the manifest into the cortex dll

        Dim ret As Integer = Orion_CaptureManifest_Set(dest, ptr)
        Marshal.FreeHGlobal(ptr)
        Return ret
    End Function

    ''' <summary>
    ''' Clears the object and sends a structure that is zero apart from an optional CapFileName.
    ''' Orion_CaptureManifest_Get fills it, then every field and list is rebuilt from the returned
    ''' slots. The rebuild happens whatever the status code is, so callers must check the returned
    ''' value before trusting the contents.
    ''' </summary>
    Private Function ReadFrom(ByVal source As ManifestSource, Optional ByVal fileName As String = Nothing) As Integer

        Me.Clear()
        Dim ret As Integer

        Dim cmInterop As New CaptureManifestInterop
        If Not fileName Is Nothing Then
            ' The char arrays start zeroed, so a copied name shorter than the array is followed by
            ' a null char. A name longer than the array makes Array.Copy throw.
            Array.Copy(fileName.ToCharArray(), cmInterop.CapFileName, fileName.Length)
        End If

        Dim ptr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(cmInterop))
        Marshal.StructureToPtr(cmInterop, ptr, True)

        ret = Orion_CaptureManifest_Get(source, ptr)

        ' Copies the native-filled bytes back into the same managed instance. This must happen
        ' before FreeHGlobal releases the block.
        Marshal.PtrToStructure(ptr, cmInterop)

        Marshal.FreeHGlobal(ptr)

        'populate the manifest with the GetCaptureManifest info

        ManifestFileName = CharArrayToString(cmInterop.CapFileName, 0, ControlChars.NullChar)
        SetupFileName = CharArrayToString(cmInterop.CalFileName, 0, ControlChars.NullChar)
        VCFileName = CharArrayToString(cmInterop.VCFileName, 0, ControlChars.NullChar)
        TCFileName = CharArrayToString(cmInterop.TCFileName, 0, ControlChars.NullChar)
        AnbFileName = CharArrayToString(cmInterop.AnbFileName, 0, ControlChars.NullChar)
        CGVFileName = CharArrayToString(cmInterop.CGVFileName, 0, ControlChars.NullChar)
        ENCFileName = CharArrayToString(cmInterop.ENCFileName, 0, ControlChars.NullChar)
        UnnamedTrbFileName = CharArrayToString(cmInterop.UnnamedTrbFileName, 0, ControlChars.NullChar)
        UnnamedTrcFileName = CharArrayToString(cmInterop.UnnamedTrcFileName, 0, ControlChars.NullChar)


        Dim i As Integer

        m_AviFiles.Clear()
        ' The n* counts returned by the native side decide how many slots are read, so a count of
        ' 0 leaves that list empty.
        For i = 0 To cmInterop.nAVIs - 1
            AddAviFile(CharArrayToString(cmInterop.AviFileNames, MAX_PATH * i, ControlChars.NullChar))
        Next

        m_WavFiles.Clear()
        For i = 0 To cmInterop.nWAVs - 1
            AddWavFile(CharArrayToString(cmInterop.WavFileNames, MAX_PATH * i, ControlChars.NullChar))
        Next

        m_CtrFiles.Clear()
        For i = 0 To cmInterop.nCtrs - 1
            AddCtrFile(CharArrayToString(cmInterop.CtrFileNames, MAX_PATH * i, ControlChars.NullChar))
        Next

        m_ADDFiles.Clear()
        For i = 0 To cmInterop.nADDs - 1
            AddADDFile(CharArrayToString(cmInterop.ADDFileNames, MAX_PATH * i, ControlChars.NullChar))
        Next


        m_MarkerSetFiles.Clear()

        ' A marker-set count above 72 hits Stop, which breaks into an attached debugger before the
        ' loop reads that many slots.
        If cmInterop.nMarkerSets > 72 Then
            Stop
        End If
        ' Each pass builds a new MarkerSetManifestFiles from slot i of all nine arrays, reversing
        ' LoadInto's packing.
        For i = 0 To cmInterop.nMarkerSets - 1
            Dim msFiles As New MarkerSetManifestFiles
            msFiles.PrjFileName = CharArrayToString(cmInterop.MarkerSets, MAX_PATH * i, ControlChars.NullChar)
            msFiles.TrbFileName = CharArrayToString(cmInterop.MarkerSetTrbs, MAX_PATH * i, ControlChars.NullChar)
            msFiles.TrcFileName = CharArrayToString(cmInterop.MarkerSetTrcs, MAX_PATH * i, ControlChars.NullChar)
            msFiles.HtrFileName = CharArrayToString(cmInterop.MarkerSetHtrs, MAX_PATH * i, ControlChars.NullChar)
            msFiles.GtrFileName = CharArrayToString(cmInterop.MarkerSetGtrs, MAX_PATH * i, ControlChars.NullChar)
            msFiles.RetargetHtrFileName = CharArrayToString(cmInterop.MarkerSetRetargetHtrs, MAX_PATH * i, ControlChars.NullChar)
            msFiles.RetargetGtrFileName = CharArrayToString(cmInterop.MarkerSetRetargetGtrs, MAX_PATH * i, ControlChars.NullChar)
            msFiles.EvtFileName = CharArrayToString(cmInterop.MarkerSetEvts, MAX_PATH * i, ControlChars.NullChar)
            msFiles.EmrFileName = CharArrayToString(cmInterop.MarkerSetEmrs, MAX_PATH * i, ControlChars.NullChar)

            AddMarkerSet(msFiles)
        Next

        'Repopulate the manifest object with the retrieved marker set manifest
        Return ret
    End Function

    ''' <summary>
    ''' Members take the implicit values 0 to 6 in declaration order and reach the native getter as
    ''' plain integers, e.g. FromFile is sent as 2. Reordering or inserting members changes the
    ''' source the native side receives.
    ''' </summary>
    Private Enum ManifestSource

        LiveMode
        PostMode
        FromFile
        LivePreview
        PostPreview
        ProgModeCurrent
        ProgModeOther
    End Enum

    ''' <summary>
    ''' PostMode is sent as 0 and IntoFile as 1. These numbers are separate from ManifestSource's,
    ''' even though both enums have a PostMode member.
    ''' </summary>
    Private Enum ManifestDestination
        PostMode
        IntoFile
    End Enum
    ''' <summary>
    ''' Sequential layout with ANSI chars lays the fields out in declaration order and marshals each
    ''' Char as one byte. Changing the order, type or SizeConst of any field shifts every later
    ''' field as the native side sees it, including fields this class never fills.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> _
    Private Class CaptureManifestInterop

        ''' <summary>
        ''' VB array bounds are inclusive, so each array declared here has one more element than its
        ''' SizeConst; that larger length is what Array.Copy in ReadFrom checks against.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=260), VBFixedString(260)> Public CapFileName(260) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=260), VBFixedString(260)> Public CalFileName(260) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=260), VBFixedString(260)> Public VCFileName(260) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=260), VBFixedString(260)> Public AnbFileName(260) As Char
        ''' <summary>
        ''' Each n* count sits directly before the array it describes and gives how many MAX_PATH
        ''' slots of that array are in use.
        ''' </summary>
        Public nAVIs As Integer = 0
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2080), VBFixedString(2080)> Public AviFileNames(2080) As Char
        Public nWAVs As Integer = 0
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2600), VBFixedString(2600)> Public WavFileNames(2600) As Char
        Public nCtrs As Integer = 0
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=520), VBFixedString(520)> Public CtrFileNames(520) As Char
        Public nADDs As Integer = 0
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2600), VBFixedString(2600)> Public ADDFileNames(2600) As Char

        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=260), VBFixedString(260)> Public WavFileName(260) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=260), VBFixedString(260)> Public TCFileName(260) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=260), VBFixedString(260)> Public CGVFileName(260) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=260), VBFixedString(260)> Public EMGFileName(260) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=260), VBFixedString(260)> Public ENCFileName(260) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=260), VBFixedString(260)> Public UnnamedTrbFileName(260) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=260), VBFixedString(260)> Public UnnamedTrcFileName(260) As Char

        ''' <summary>
        ''' Gives the number of used slots in each of the nine marker-set arrays that follow, all
        ''' indexed alike.
        ''' </summary>
        Public nMarkerSets As Integer = 0
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=18460), VBFixedString(18460)> Public MarkerSets(18460) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=18460), VBFixedString(18460)> Public MarkerSetTrbs(18460) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=18460), VBFixedString(18460)> Public MarkerSetTrcs(18460) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=18460), VBFixedString(18460)> Public MarkerSetHtrs(18460) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=18460), VBFixedString(18460)> Public MarkerSetGtrs(18460) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=18460), VBFixedString(18460)> Public MarkerSetRetargetHtrs(18460) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=18460), VBFixedString(18460)> Public MarkerSetRetargetGtrs(18460) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=18460), VBFixedString(18460)> Public MarkerSetEvts(18460) As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=18460), VBFixedString(18460)> Public MarkerSetEmrs(18460) As Char


        Public Sub New()

        End Sub


    End Class

#Region "DLLFunctions"


    ''' <summary>
    ''' A Declare without Ansi or Unicode defaults to Ansi, matching the structure's CharSet. The
    ''' enum crosses as its integer value, and the Int32 result goes back unchanged through every
    ''' read wrapper.
    ''' </summary>
    Private Declare Function Orion_CaptureManifest_Get Lib "Cortex.dll" (ByVal iSource As ManifestSource, ByVal ManifestHandle As IntPtr) As Int32


    ''' <summary>
    ''' Receives the packed manifest through the pointer; its Int32 result becomes the return value
    ''' of LoadIntoDLL and SaveToFile.
    ''' </summary>
    Private Declare Function Orion_CaptureManifest_Set Lib "Cortex.dll" (ByVal iDest As ManifestDestination, ByVal ManifestHandle As IntPtr) As Int32


#End Region

    ''' <summary>
    ''' Single names start as Nothing and go back to Nothing through Clear or RemoveFile.
    ''' </summary>
    Private m_CapFile As String
    Private m_CalFile As String
    Private m_VCFile As String
    Private m_AnbFile As String

    ''' <summary>
    ''' These four lists are created here and are only ever cleared, never reassigned, so they are
    ''' never Nothing.
    ''' </summary>
    Private m_AviFiles As New System.Collections.Generic.List(Of String)
    Private m_WavFiles As New System.Collections.Generic.List(Of String)
    Private m_CtrFiles As New System.Collections.Generic.List(Of String)
    Private m_ADDFiles As New System.Collections.Generic.List(Of String)
    Private m_TCFile As String
    Private m_CGVFile As String
    Private m_ENCFile As String
    Private m_UnnamedTrbFile As String
    Private m_UnnamedTrcFile As String
    ''' <summary>
    ''' Created in New rather than here; Clear and ReadFrom empty it but keep the same list object.
    ''' </summary>
    Private m_MarkerSetFiles As System.Collections.Generic.List(Of MarkerSetManifestFiles)


End Class
