''' <summary>
''' A tab-page control for one capture in a merge. It shows the capture's manifest outline and holds
''' that capture's frame offset. The constructor reads the manifest from the given file to fill the
''' outline. The offset flows both ways between the property and the input box.
''' </summary>
Friend Class CaptureMerge
    Private m_Offset As Integer = 0
    Private m_File As IO.FileInfo = Nothing

    Public Sub New(ByVal capture As IO.FileInfo)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_File = capture
        Dim oManifest As New CaptureManifest
        oManifest.ReadFromFile(m_File.FullName)
        m_CapOutline.SetToManifest(oManifest)
        m_CapOutline.ExpandAll()

    End Sub

    ''' <summary>
    ''' The setter stores the value and also pushes it into the input box, so code and display stay
    ''' in step.
    ''' </summary>
    Public Property FrameOffset() As Integer
        Get
            Return m_Offset
        End Get
        Set(ByVal Value As Integer)
            m_Offset = Value
            m_txtOffset.SetInput(Value)
        End Set
    End Property

    Public ReadOnly Property CapureFile() As IO.FileInfo
        Get
            Return m_File
        End Get
    End Property

    ''' <summary>
    ''' A negative entry is reset to 0 through FrameOffset, so the box shows the clamped value too.
    ''' For example, typing -5 leaves m_Offset at 0.
    ''' </summary>
    Private Sub m_txtOffset_InputChanged(ByVal sender As LabeledInput) Handles m_txtOffset.InputChanged
        m_Offset = m_txtOffset.Input
        If m_Offset < 0 Then
            Me.FrameOffset = 0
        End If
    End Sub
End Class
