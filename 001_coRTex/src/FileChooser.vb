''' <summary>
''' Wraps a LabeledInput (m_Input) with a Browse button and OpenDialog so that a file path can be
''' typed or picked. The label text, file name and alignment are all held by m_Input and only
''' forwarded here. Edits in m_Input are passed on as FileNameChanged. A Browse click fills the
''' dialog from FileFilters and StartDir and, on OK, writes the chosen path back into m_Input.
''' </summary>
Friend Class FileChooser

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub Clear()
        m_Input.Clear
    End Sub

    Public Event FileNameChanged()

    Public Property LabelText() As String
        Get
            Return m_Input.LabelText
        End Get
        Set(ByVal value As String)
            m_Input.LabelText = value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return m_Input.Input
        End Get
        Set(ByVal value As String)
            m_Input.Input = value
        End Set
    End Property

    Public Sub SetFileName(ByVal fileName As String)
        ' Goes through SetInput, which calls SetText on the edit control, rather than through the
        ' Input property as the FileName setter does.
        m_Input.SetInput(fileName)
    End Sub

    Private m_FileFilters As String
    Public Property FileFilters() As String
        Get
            Return m_FileFilters
        End Get
        Set(ByVal value As String)
            m_FileFilters = value
        End Set
    End Property

    Private m_StartDir As String = Nothing
    Public Property StartDir() As String
        Get
            Return m_StartDir
        End Get
        Set(ByVal value As String)
            m_StartDir = value
        End Set
    End Property

    Public Property TextAlight As HorizontalAlignment
        Get
            Return m_Input.TextAlign
        End Get
        Set(value As HorizontalAlignment)
            m_Input.TextAlign = value
        End Set
    End Property

    Private Sub m_Input_Change(ByVal sender As LabeledInput) Handles m_Input.InputChanged
        RaiseEvent FileNameChanged()
    End Sub

    Private Sub m_btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_btnBrowse.Click
        ' The string is given unchanged to the dialog's Filter, so it must follow the
        ' "description|pattern" form that OpenFileDialog expects.
        OpenDialog.Filter = m_FileFilters

        ' With no StartDir set, the process's current directory is read again on each click.
        If m_StartDir Is Nothing Then
            OpenDialog.InitialDirectory = CurDir()
        Else
            OpenDialog.InitialDirectory = m_StartDir
        End If

        Dim Rtn As System.Windows.Forms.DialogResult = OpenDialog.ShowDialog
        ' Cancel, or any result other than OK, leaves the current file name as it is.
        If Rtn <> Windows.Forms.DialogResult.OK Then Return

        m_Input.Input = OpenDialog.FileName
    End Sub
End Class
