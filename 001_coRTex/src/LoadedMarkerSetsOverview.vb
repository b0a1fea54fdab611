' Option Compare Text makes the file-name comparison in RebuildMarkerSetsList case-insensitive.
' The control shows the marker sets loaded in live and post mode in a DefGrid. The grid reads rows
' through the GetNumberOfMarkerSets and GetMarkerSet callbacks over m_MarkerSets. Extra columns
' are bound by reflection to LoadedMarkerSetDef properties. Capture changes and main-set changes
' both trigger RefreshGrid, which rebuilds the list from the DLL before redrawing. A row selection
' posts the main-set-changed event, which in turn refreshes the grid.
Option Compare Text

Friend Class LoadedMarkerSetsOverview
    Inherits MyUserControl

    Public Sub New()
        InitializeComponent()

        coRTex.Events.CaptureChangedSubscribe(AddressOf RefreshGrid)
        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf RefreshGrid)

        MarkerSetsGrid.ConfigureGrid(AddressOf GetNumberOfMarkerSets, AddressOf GetMarkerSet, Nothing,
                                     Nothing, Nothing, Nothing)
        ' GetProperty with a name and a return type yields Nothing if either does not match, so
        ' renaming or retyping these properties breaks the column binding.
        MarkerSetsGrid.AddAdditionalProperty("File Name",
                                             GetType(LoadedMarkerSetDef).GetProperty("FileName", GetType(String)))
        MarkerSetsGrid.AddAdditionalProperty("Loaded For Live",
                                             GetType(LoadedMarkerSetDef).GetProperty("IsLoadedForLive", GetType(Boolean)))
        MarkerSetsGrid.AddAdditionalProperty("Live Mode Index",
                                             GetType(LoadedMarkerSetDef).GetProperty("LiveModeIndex", GetType(Integer)))

        MarkerSetsGrid.AddAdditionalProperty("Loaded For Post",
                                             GetType(LoadedMarkerSetDef).GetProperty("IsLoadedForPost", GetType(Boolean)))
        MarkerSetsGrid.AddAdditionalProperty("Post Mode Index",
                                             GetType(LoadedMarkerSetDef).GetProperty("PostModeIndex", GetType(Integer)))
    End Sub

    Public ReadOnly Property NumMarkerSets() As Integer
        Get
            Return GetNumberOfMarkerSets()
        End Get
    End Property

    ''' <summary>
    ''' The set list is from the last rebuild, but the load state is queried from the DLL for each
    ''' set on every read.
    ''' </summary>
    Public ReadOnly Property NumLiveModeMarkerSets() As Integer
        Get
            Dim nLive As Integer = 0
            For Each MarkerSet As LoadedMarkerSetDef In m_MarkerSets
                If MarkerSet.IsLoadedForLive Then nLive += 1
            Next
            Return nLive
        End Get
    End Property

    Public ReadOnly Property NumPostModeMarkerSets() As Integer
        Get
            Dim nPost As Integer = 0
            For Each MarkerSet As LoadedMarkerSetDef In m_MarkerSets
                If MarkerSet.IsLoadedForPost Then nPost += 1
            Next
            Return nPost
        End Get
    End Property

    Public Sub RefreshMe()
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' The list must be rebuilt before the grid refresh, because the grid reads rows through the
    ''' callbacks over m_MarkerSets.
    ''' </summary>
    Private Sub RefreshGrid()
        RebuildMarkerSetsList()
        MarkerSetsGrid.RefreshMe()
    End Sub

    Private Sub MarkerSetsGrid_GridSelectionUpdated(sender As DefGrid) Handles MarkerSetsGrid.GridSelectionUpdated
        ' A row click has made its set the main one. Posted, so that the grid ends its click before
        ' the event rebuilds it.
        BeginInvoke(New MethodInvoker(AddressOf coRTex.Events.RaiseOnMainMarkerSetChanged))
    End Sub

    ''' <summary>
    ''' Replaced wholesale on each rebuild, so the row objects are new after every refresh.
    ''' </summary>
    Private m_MarkerSets As New List(Of LoadedMarkerSetDef)

    Private Function GetNumberOfMarkerSets() As Integer
        Return m_MarkerSets.Count
    End Function

    Private Function GetMarkerSet(ByVal iMarkerSet As Integer) As Def
        Return m_MarkerSets(iMarkerSet)
    End Function

    ''' <summary>
    ''' Merges the two modes into one list. Live sets come first in live order, then post-only sets
    ''' are appended. A set loaded in both modes appears once, with its live name. For example, live
    ''' [a, b] and post [B, c] give a, b, c.
    ''' </summary>
    Private Sub RebuildMarkerSetsList()
        ' One 260-character buffer is reused for every DLL call and is read with ToString right
        ' after each call.
        Dim Name As New System.Text.StringBuilder(Math.Max(260, 256))
        Dim filenames As New List(Of String)
        Dim names As New List(Of String)

        'CAP_LIVE == capture mode, CAP_POST == post-capture mode:
        Dim c As Integer = EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CAP_LIVE)
        For i As Integer = 0 To c - 1
            EVaRT_dll_Declarations.Orion_GetMarkerSetFileName(CAP_LIVE, i, Name)
            filenames.Add(Name.ToString)
            EVaRT_dll_Declarations.Orion_GetMarkerSetName(CAP_LIVE, i, Name)
            names.Add(Name.ToString)
        Next

        Dim p As Integer = EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CAP_POST)
        For i As Integer = 0 To p - 1
            EVaRT_dll_Declarations.Orion_GetMarkerSetFileName(CAP_POST, i, Name)
            Dim FileName As String = Name.ToString

            ' Set True when this post-mode file name is already listed from live mode; only then
            ' is it skipped.
            Dim bNotLoadedInCapture As Boolean = False
            For Each filename1 As String In filenames
                If FileName = filename1 Then
                    bNotLoadedInCapture = True
                    Exit For
                End If
            Next

            If Not bNotLoadedInCapture Then
                filenames.Add(FileName)
                EVaRT_dll_Declarations.Orion_GetMarkerSetName(CAP_POST, i, Name)
                names.Add(Name.ToString)
            End If
        Next

        ' The old rows are dropped only after both modes have been read, and filenames and names
        ' stay index-aligned.
        m_MarkerSets.Clear()
        For i As Integer = 0 To names.Count - 1
            m_MarkerSets.Add(New LoadedMarkerSetDef(filenames(i), names(i)))
        Next
    End Sub

End Class
