''' <summary>
''' A read-only grid row for one marker set, identified by its file name. It caches no indices: each
''' index property asks the DLL again by file name, once for live mode and once for post mode. A
''' result of -1 means the set is not loaded in that mode. Selected reads and sets the DLL's main
''' marker set through these indices.
''' </summary>
Friend Class LoadedMarkerSetDef
    Inherits Def

    ''' <summary>
    ''' Only the file name and display name are stored; load state is looked up on each read.
    ''' </summary>
    Public Sub New(ByVal _fileName As String, ByVal _name As String)
        m_FileName = _fileName
        m_Name = _name
    End Sub

    Public Overrides Sub GetValues()
        'do nothing, since this is a read-only list
    End Sub

    ' File names should be unique, so they serve to identify the marker sets.
    Private m_FileName As String
    Public ReadOnly Property FileName() As String
        Get
            Return m_FileName
        End Get
    End Property

    Private m_Name As String
    Public Overrides ReadOnly Property Name() As String
        Get
            Return m_Name
        End Get
    End Property

    Public Overrides Property Selected() As Boolean
        Get
            ' Live mode is checked first. For a set loaded in both modes, only the live main set
            ' decides the result, so a set that is main only in post mode still reads False.
            If Me.IsLoadedForLive Then
                Return Me.LiveModeIndex = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CAP_LIVE, 0)
            ElseIf Me.IsLoadedForPost Then
                Return Me.PostModeIndex = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CAP_POST, 0)
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Setting False leaves the main set as it is. When the set is loaded in both modes, both
            ' modes are updated.
            If Not value Then Return
            If Me.IsLoadedForLive Then
                EVaRT_dll_Declarations.Orion_SetMainMarkerSet(CAP_LIVE, Me.LiveModeIndex)
            End If
            If Me.IsLoadedForPost Then
                EVaRT_dll_Declarations.Orion_SetMainMarkerSet(CAP_POST, Me.PostModeIndex)
            End If
        End Set
    End Property

    Public ReadOnly Property IsLoadedForLive() As Boolean
        Get
            ' The DLL lookup returns -1 for a file name that is not loaded in that mode.
            Return Not Me.LiveModeIndex = -1
        End Get
    End Property

    Public ReadOnly Property IsLoadedForPost() As Boolean
        Get
            Return Not Me.PostModeIndex = -1
        End Get
    End Property

    Public ReadOnly Property LiveModeIndex() As Integer
        Get
            Return GetModeIndex(True)
        End Get
    End Property

    Public ReadOnly Property PostModeIndex() As Integer
        Get
            Return GetModeIndex(False)
        End Get
    End Property

    Private Function GetModeIndex(ByVal bLiveMode As Boolean) As Integer
        ' IIf returns Object, hence the CInt to get the numeric mode.
        Dim nMode As Integer = CInt(IIf(bLiveMode, CAP_LIVE, CAP_POST))
        Return EVaRT_dll_Declarations.Orion_FindMarkerSetIndexByFileName(nMode, Me.FileName)
    End Function

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return 9
        End Get
    End Property

End Class
