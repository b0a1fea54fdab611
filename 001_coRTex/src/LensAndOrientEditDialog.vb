''' <summary>
''' Modal dialog that edits a focal length and picks one of four orientations. The constructor
''' replaces four combo entries by index, so the designer list must already hold at least four
''' items. OK and Cancel set DialogResult before closing.
''' </summary>
Friend Class LensAndOrientEditDialog

    Sub New()
        InitializeComponent()
        ComboBox1.Items(0) = My.Resources.strUpright
        ComboBox1.Items(1) = My.Resources.strUpsideDown
        ComboBox1.Items(2) = My.Resources.strLeaningLeft
        ComboBox1.Items(3) = My.Resources.strLeaningRight
    End Sub

    Public Property FocalLength() As Double
        Get
            Try
                ' The text converts implicitly to Double; empty or non-numeric text throws, so the
                ' getter returns 0.0.
                Return LensTB.Text
            Catch ex As System.Exception
                Return 0.0
            End Try
        End Get

        Set(ByVal Value As Double)
            ' A negative value shows an empty box, which reads back as 0.0.
            If Value < 0 Then
                LensTB.SetText("")
            Else
                LensTB.SetText(Value)
            End If
        End Set
    End Property

    Public Property Orientation() As Integer
        Get
            Return ComboBox1.SelectedIndex
        End Get

        Set(ByVal Value As Integer)
            ComboBox1.SelectedIndex = Value
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
