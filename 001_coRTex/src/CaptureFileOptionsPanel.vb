' A Windows Forms panel of check boxes that decides which files of a capture go into a package,
' and shows the chosen files in FileTree. Each refresh reads a fresh CaptureManifest, either from
' the capture file or from ReadFromDLLPostPreview when there is no file. It then strips the
' entries whose boxes are cleared and hands the result to the tree. Options pass in and out
' through the sPackageCaptureOptions structure. Because of Option Compare Text, the ".cgv" and
' ".enc" extension tests ignore case.
Option Compare Text

Imports System.IO

Friend Class CaptureFileOptionsPanel

    '' ***** FIELDS ****** '' 
    Private m_CapName As String = Nothing
    Private m_CapFile As FileInfo = Nothing
    Private m_CapDataDir As DirectoryInfo = Nothing
    Private m_bHasGloves As Boolean = False
    ''' <summary>
    ''' Tracks only the GraphsOption box. It is not part of sPackageCaptureOptions and does not
    ''' affect the tree.
    ''' </summary>
    Private bSupportFiles As Boolean = False
    '' ***** CONSTRUCTOR ****** '' 
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '' ***** PUBLIC FUNCTIONS ****** '' 
    Public Sub SetCaptureFile(ByVal capFile As FileInfo)
        FileTree.ClearAllFiles()

        m_CapFile = capFile

        If (capFile Is Nothing) Then
            m_CapName = Nothing
            m_CapDataDir = Nothing
        Else
            ' Drops the last four characters, so "Run1.cap" gives "Run1". A name shorter than four
            ' characters would make Substring throw.
            m_CapName = capFile.Name.Substring(0, capFile.Name.Length - 4)
            ' The data folder sits beside the capture file and is named after it, so a capture at
            ' <dir>\Run1.cap gives <dir>\Run1.
            m_CapDataDir = New System.IO.DirectoryInfo(capFile.DirectoryName & System.IO.Path.DirectorySeparatorChar & m_CapName)
        End If

        RefreshMe()
        ' m_bHasGloves is only set inside RefreshMe, and is True only when the glove box was checked
        ' and a .cgv file was found.
        If Not m_bHasGloves Then
            ' The message also appears when the glove box is simply cleared, not only when no .cgv
            ' file exists.
            GlobalScope.SetStatusBarText(My.Resources.strCyberglovesexcludedfrompackageFilecgvnotfound, True)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch on every call, so clearing a box and checking it again
    ''' restores entries from the re-read manifest. It also resets m_bHasGloves.
    ''' </summary>
    Public Sub RefreshMe()
        FileTree.ClearAllFiles()
        m_bHasGloves = False

        Dim manifest As New CaptureManifest

        If (m_CapFile Is Nothing) Then
            manifest.ReadFromDLLPostPreview(Nothing)
        Else
            manifest.ReadFromFile(m_CapFile.FullName)
        End If

        If (Not SetupOption.Checked) Then
            manifest.SetupFileName = Nothing
        End If

        If (Not VCOption.Checked) Then
            manifest.VCFileName = Nothing
        End If

        If (Not AnalogOption.Checked) Then
            manifest.AnbFileName = Nothing
        End If

        If (Not VideoOption.Checked) Then
            ' Removing index 0 until the count reaches zero avoids the index shifting that a
            ' forward loop over a shrinking list would hit.
            While (manifest.NumAviFileNames > 0)
                manifest.RemoveAviFile(0)
            End While
        End If

        If (Not ADDOption.Checked) Then
            While (manifest.NumADDFileNames > 0)
                manifest.RemoveADDFile(0)
            End While
        End If

        If (Not AudioOption.Checked) Then
            While (manifest.NumWavFileNames > 0)
                manifest.RemoveWavFile(0)
            End While
        End If

        If (Not TimeCodeOption.Checked) Then
            manifest.TCFileName = Nothing
        End If

        If (Not CyberGlovesOption.Checked) Then
            manifest.CGVFileName = Nothing
        Else
            If (CyberGlovesOption.Checked = True) Then
                ' Looks for any .cgv file among every file the manifest lists; the first match is
                ' enough.
                For Each FileName As String In manifest.GetAllFiles
                    Dim TestFile As New System.IO.FileInfo(FileName)
                    If TestFile.Extension = ".cgv" Then
                        m_bHasGloves = True
                        Exit For
                    End If
                Next
                ' Clears the box when no .cgv file was found, so GetOptions reports CyberGlove as
                ' False. Setting Checked in code raises no Click event, so this does not re-enter
                ' RefreshMe.
                CyberGlovesOption.Checked = m_bHasGloves
            End If
        End If

        If (Not MarkerDataOption.Checked) Then
            ' These are the top-level marker files; the per-set marker files are cleared
            ' separately in the loop below.
            manifest.UnnamedTrbFileName = Nothing
            manifest.UnnamedTrcFileName = Nothing
        End If

        If (Not MarkerSetsOption.Checked) Then
            While (manifest.NumMarkerSets > 0)
                manifest.RemoveMarkerSet(0)
            End While
        Else
            ' Keeping marker sets only clears the chosen file kinds inside each set. The set
            ' entries stay, and the skeleton box clears all four HTR/GTR names together.
            For iMarkerSet As Integer = 0 To manifest.NumMarkerSets - 1
                If (Not MarkerDataOption.Checked) Then
                    manifest.MarkerSetFiles(iMarkerSet).TrbFileName = Nothing
                    manifest.MarkerSetFiles(iMarkerSet).TrcFileName = Nothing
                End If

                If (Not SkeletonDataOption.Checked) Then
                    manifest.MarkerSetFiles(iMarkerSet).HtrFileName = Nothing
                    manifest.MarkerSetFiles(iMarkerSet).GtrFileName = Nothing
                    manifest.MarkerSetFiles(iMarkerSet).RetargetHtrFileName = Nothing
                    manifest.MarkerSetFiles(iMarkerSet).RetargetGtrFileName = Nothing
                End If

                If (Not EventDataOption.Checked) Then
                    manifest.MarkerSetFiles(iMarkerSet).EvtFileName = Nothing
                End If

                If (Not EMROption.Checked) Then
                    manifest.MarkerSetFiles(iMarkerSet).EmrFileName = Nothing
                End If
            Next
        End If

        ' The filtered manifest is used only for display and is dropped afterwards.
        FileTree.SetToManifest(manifest)

    End Sub

    ''' <summary>
    ''' Only the options group is switched, so FileTree stays usable when the panel is disabled.
    ''' </summary>
    Public Property Enabled() As Boolean
        Get
            Return OptionsGroup.Enabled
        End Get
        Set(ByVal value As Boolean)
            OptionsGroup.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' What the panel is used for; the capture dialog sets LOADING.
    ''' </summary>
    Public Enum OptionMode
        LOADING
    End Enum

    Public Property Mode As OptionMode = OptionMode.LOADING

    '' ***** PRIVATE FUNCTIONS ****** '' 
    Private Sub CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MarkerSetsOption.Click, MarkerDataOption.Click, SkeletonDataOption.Click, VideoOption.Click, AnalogOption.Click, VCOption.Click, TimeCodeOption.Click, EventDataOption.Click, EMROption.Click, ADDOption.Click, CyberGlovesOption.Click, AudioOption.Click, SetupOption.Click
        RefreshMe()
    End Sub
    '' ***** PACKAGE MANAGER INTERFACE FUNCTIONS ****** '' 
    Public Sub LoadOptions(ByVal optionsIn As DataTypes.sPackageCaptureOptions)
        SetupOption.Checked = optionsIn.Setup
        VCOption.Checked = optionsIn.VCData
        VideoOption.Checked = optionsIn.VideoData
        AudioOption.Checked = optionsIn.AudioData
        TimeCodeOption.Checked = optionsIn.TimeCode
        AnalogOption.Checked = optionsIn.AnalogData
        MarkerSetsOption.Checked = optionsIn.MarkerSets
        MarkerDataOption.Checked = optionsIn.MarkerData
        SkeletonDataOption.Checked = optionsIn.SkeletonData
        EventDataOption.Checked = optionsIn.EventData
        CyberGlovesOption.Checked = optionsIn.CyberGlove
        EMROption.Checked = optionsIn.EMRData
        ENCOption.Checked = optionsIn.ENCData
        ADDOption.Checked = optionsIn.ADDData


        RefreshMe()
    End Sub
    ''' <summary>
    ''' Reads the current boxes, so any glove box that RefreshMe cleared is already reflected here.
    ''' </summary>
    Public Function GetOptions() As DataTypes.sPackageCaptureOptions
        Dim options As New DataTypes.sPackageCaptureOptions
        options.Setup = SetupOption.Checked
        options.VCData = VCOption.Checked
        options.VideoData = VideoOption.Checked
        options.AudioData = AudioOption.Checked
        options.TimeCode = TimeCodeOption.Checked
        options.AnalogData = AnalogOption.Checked
        options.MarkerSets = MarkerSetsOption.Checked
        options.MarkerData = MarkerDataOption.Checked
        options.SkeletonData = SkeletonDataOption.Checked
        options.EventData = EventDataOption.Checked
        options.CyberGlove = CyberGlovesOption.Checked
        options.EMRData = EMROption.Checked
        options.ADDData = ADDOption.Checked

        ' original Cortex code  uses Enc file name to flag not available option. Skip reporting in the same way.
        If ENCOption.Checked = True Then
            ' RefreshMe does not track .enc files, so the manifest is read again here just to look
            ' for one.
            Dim manifest As New CaptureManifest
            Dim bHasEnc As Boolean = False
            If (m_CapFile Is Nothing) Then
                manifest.ReadFromDLLPostPreview(Nothing)
            Else
                manifest.ReadFromFile(m_CapFile.FullName)
            End If

            For Each FileName As String In manifest.GetAllFiles
                Dim TestFile As New System.IO.FileInfo(FileName)
                If TestFile.Extension = ".enc" Then
                    bHasEnc = True
                    Exit For
                End If
            Next
            ' Clears the visible box as a side effect when no .enc file exists, so the returned
            ' ENCData can only be True if the capture has one.
            ENCOption.Checked = bHasEnc

        End If
        options.ENCData = ENCOption.Checked
       
        Return options
    End Function

    Public Function GetSupportFilesSelected() As Boolean
        Return bSupportFiles
    End Function

    Private Sub GraphsOption_Click(sender As Object, e As EventArgs) Handles GraphsOption.Click
        ' The value changes only on a user click; LoadOptions never sets GraphsOption, so it stays
        ' False until clicked.
        bSupportFiles = GraphsOption.Checked
    End Sub
End Class
