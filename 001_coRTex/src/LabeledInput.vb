''' <summary>
''' Pairs a label with a MyTextEdit input. The label's right edge is kept 2 pixels left of
''' LabelMargin, and the input fills the rest of the control's width. Relayout recomputes this
''' whenever the margin or the label text changes.
''' </summary>
Friend Class LabeledInput

    Public Sub New()
        InitializeComponent()
        ' With the margin set to the label width plus 2, Relayout puts the label at Left 0. For
        ' example, a 50-pixel label gives a margin of 52, the label spans 0–50, and the input
        ' starts at 52 with width Me.Width − 52.
        LabelMargin = m_Label.Width + 2
    End Sub

    Public Sub Clear()
        m_Input.Text = ""
    End Sub

    Public Event InputChanged(ByVal sender As LabeledInput)

    Public Property InputType() As MyTextEdit.DataType
        Get
            Return m_Input.Type
        End Get
        Set(ByVal value As MyTextEdit.DataType)
            m_Input.Type = value
        End Set
    End Property

    Private m_LabelMargin As Integer
    Public Property LabelMargin() As Integer
        Get
            Return m_LabelMargin
        End Get
        Set(ByVal value As Integer)
            m_LabelMargin = value
            Relayout()
        End Set
    End Property

    Public Property LabelText() As String
        Get
            Return m_Label.Text
        End Get
        Set(ByVal value As String)
            m_Label.Text = value
            ' A new text can change the label's width, so the layout is redone to keep the label
            ' right-aligned to the margin.
            Relayout()
        End Set
    End Property

    Public Property TextAlign() As HorizontalAlignment
        Get
            Return m_Input.Alignment
        End Get
        Set(ByVal value As HorizontalAlignment)
            m_Input.Alignment = value
        End Set
    End Property

    Public Property Input() As String
        Get
            Return m_Input.Text
        End Get
        Set(ByVal value As String)
            m_Input.Text = value
        End Set
    End Property

    Public Sub SetInput(ByVal str As String)
        m_Input.SetText(str)
    End Sub

    ''' <summary>
    ''' The input's left edge and width both come from the label's right edge, so the label must be
    ''' placed first.
    ''' </summary>
    Private Sub Relayout()
        m_Label.Left = m_LabelMargin - m_Label.Width - 2
        m_Input.Left = m_Label.Right + 2
        m_Input.Width = Me.Width - m_Label.Right - 2
    End Sub

    Private m_FileFilters As String
    Private m_StartDir As String = Nothing

    ''' <summary>
    ''' Passes Me as the sender so that a listener can tell which LabeledInput changed.
    ''' </summary>
    Private Sub m_Input_Change(ByVal sender As Object, ByVal e As EventArgs) Handles m_Input.Change
        RaiseEvent InputChanged(Me)
    End Sub
End Class
