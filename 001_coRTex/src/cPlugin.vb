''' <summary>
''' One created plug-in: its control, the unique name the manager gave it and the content of the
''' pane that shows it.
''' </summary>
Friend Class cPlugin

    Public Instance As System.Windows.Forms.UserControl
    Public Name As String
    Public Content As String

    Public Property Visible() As Boolean
        Get
            Return Instance.Visible
        End Get
        Set(ByVal value As Boolean)
            Instance.Visible = value
        End Set
    End Property

    Public Function HasKeyboardFocus() As Boolean
        Dim b As IBase = Instance
        Return b.HasKeyboard()
    End Function

End Class
