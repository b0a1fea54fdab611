Imports System.ComponentModel

Friend Class EMGAnalogGraphProperties
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The grid edits whatever object is passed, so changes apply to that object directly.
    ''' </summary>
    Public Sub SetCurrentGraph(ByRef cGraph As Object)

        PropertyGrid1.SelectedObject = cGraph

    End Sub
End Class
