''' <summary>
''' Keeps two Layout objects, one for live mode and one for every other mode, and picks between them
''' by g_ProgramMode on each call. m_bListening gates the store and set calls from the main form. It
''' stays False until Start, and is cleared while layouts are read or restored, so UI events caused
''' by applying a layout do not write back into it. Layouts are saved and loaded through one
''' "Layouts" config file, with one group per array index.
''' </summary>
Friend Class cLayoutManager
    ''' <summary>
    ''' The bound of 1 gives two elements, indexed by LayoutIndex. New fills both, so an entry is
    ''' never Nothing.
    ''' </summary>
    Private m_Layouts(1) As Layout
    Private Enum LayoutIndex
        emocap_layout = 0
        playback_layout = 1
    End Enum
    Private m_bListening As Boolean

    Public Sub New()
        m_bListening = False
        For p = 0 To m_Layouts.Length - 1
            Me.m_Layouts(p) = New Layout
            Me.m_Layouts(p).m_sName = "Layout " & p
        Next
    End Sub
    ''' <summary>
    ''' Both layouts are reset with notification on. m_bListening is left as it is, so any store
    ''' calls this causes are recorded once Start has run.
    ''' </summary>
    Public Sub RestoreDefaults()
        ' set to the default layout or have a menu option for users to
        ' set it to the default at any time
        For Each L As Layout In m_Layouts
            L.RestoreDefaults(True, True)
        Next
    End Sub
    Public Sub Start()
        m_bListening = True
    End Sub
    Public Function ReadLayouts(ByRef strFilename As String) As Boolean
        m_bListening = False
        Dim bRetCode As Boolean = True
        ' A False from BeginRead or from any layout's Read makes the result False, but the
        ' remaining layouts are still read. An exception also gives False.
        Try
            'read the layouts from an ascii file given the filename
            Dim output As New ConfigFileReader()

            bRetCode = bRetCode And output.BeginRead(strFilename, "Layouts")

            For p = 0 To m_Layouts.Length - 1
                bRetCode = bRetCode And Me.m_Layouts(p).Read(output, p)
            Next
            output.EndRead()

            Dim defaultLayout As Integer = -1
            ' Passing -1 makes RestoreLayout choose the current mode's layout. Since id is ByRef,
            ' defaultLayout then holds 0 or 1.
            Me.RestoreLayout(defaultLayout) ' set the UI to match
        Catch Ex As Exception
            bRetCode = False
        End Try
        ' Runs after the catch as well, so listening is back on even when reading failed.
        m_bListening = True
        Return bRetCode
    End Function
    Public Function WriteLayouts(ByVal fileName As String) As Boolean
        Try
            'write the layouts to an ascii file given the filename
            Dim output As New ConfigFileWriter

            output.BeginWrite(fileName, "Layouts", True)
            For p = 0 To m_Layouts.Length - 1
                Me.m_Layouts(p).Write(output, p)
            Next
            output.EndWrite()
        Catch Ex As Exception
            ' A failure is reported on the status bar and turned into a False result instead of
            ' being thrown.
            Output("Writing layout failed: " & Ex.ToString())
            Return False
        End Try
        Return True
    End Function
    Private Sub Output(msg As String)
        SetStatusBarText(msg, True)
    End Sub
    Private ReadOnly Property CurrentLayout() As Integer
        Get
            ' Any mode other than live uses the playback layout.
            Return IIf(g_ProgramMode = LIVEMODE, LayoutIndex.emocap_layout, LayoutIndex.playback_layout)
        End Get
    End Property
    ''' <summary>
    ''' An id outside -1, 0 and 1 throws IndexOutOfRangeException. Listening always ends True, even
    ''' if Start has not run yet.
    ''' </summary>
    Public Sub RestoreLayout(Optional ByRef id As Integer = -1)
        If id = -1 Then
            id = CurrentLayout
        End If
        m_bListening = False
        ' If Restore throws, the next line is skipped and m_bListening stays False until another
        ' call sets it.
        Me.m_Layouts(id).Restore()
        m_bListening = True
    End Sub
    Public Sub SetViewType(ByVal iPane As Integer)
        If Not m_bListening Then Exit Sub
        m_Layouts(CurrentLayout).StorePaneViewType(iPane)
    End Sub

    'these are called from the mainform
    Public Sub StoreSplits()
        If Not m_bListening Then Exit Sub
        m_Layouts(CurrentLayout).StoreSplits()
    End Sub
    Public Sub StoreConfiguration()
        If Not m_bListening Then Exit Sub
        m_Layouts(CurrentLayout).StoreConfiguration()
    End Sub
    Public Sub RefreshFromPanes()
        If Not m_bListening Then Exit Sub
        m_Layouts(CurrentLayout).RefreshFromPanes()
    End Sub

    Public Sub StoreShowPPTools()
        If Not m_bListening Then Exit Sub
    End Sub

    ''' <summary>
    ''' Returns False without touching any layout while not listening. Otherwise the value is passed
    ''' on as a string, and the view is redrawn whatever the result.
    ''' </summary>
    Public Function SetFlagValue(ByVal viewType As Integer, ByVal flagName As String, ByVal flagVal As Object, Optional sender As String = "UI") As Boolean
        If Not m_bListening Then Return False
        Dim retcode As Boolean = m_Layouts(CurrentLayout).SetFlagForViewType(sender, flagName, CStr(flagVal), viewType)
        MainForm.RedrawGraphics(viewType, 0)
        Return retcode
    End Function
    ''' <summary>
    ''' Unlike the store calls, this read ignores m_bListening and fills the caller's array from the
    ''' current layout.
    ''' </summary>
    Public Sub GetSplits(ByVal splits() As Single)
        m_Layouts(CurrentLayout).GetSplits(splits)
    End Sub
    ''' <summary>
    ''' DirectCast throws InvalidCastException if Clone returns something other than a Layout,
    ''' instead of returning Nothing.
    ''' </summary>
    Public Function CloneCurrentLayout() As Layout
        Return DirectCast(m_Layouts(CurrentLayout).Clone(), Layout)
    End Function
End Class
