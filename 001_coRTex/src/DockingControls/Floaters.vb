' A list of floaters with a lookup that finds the one holding a given container.
Namespace DockingControls
Friend Class Floaters
    Inherits List(Of IFloater)
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Every entry must be a Floater, because the loop casts each one. The result is Nothing when
    ''' no entry matches.
    ''' </summary>
    Public Function Find(container As Control) As IFloater
        For Each item As Floater In Me
            If item.DockState.Container.Equals(container) Then
                Return item
            End If
        Next
        Return Nothing
    End Function
End Class
End Namespace
