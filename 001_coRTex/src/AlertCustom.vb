''' <summary>
''' The title goes to labelX1 and the message to the word-wrapping labelX2.
''' </summary>
Friend Class AlertCustom
    Inherits DevComponents.DotNetBar.Balloon
    Public Sub New(ByVal TitleString As String, ByVal TextString As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        labelX1.Text = TitleString
        labelX2.Text = TextString
    End Sub
End Class
