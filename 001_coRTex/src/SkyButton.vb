''' <summary>
''' Pairs a name and a sky file path with a ToolStripButton made in the constructor; Dispose
''' releases only that button, and only if it exists.
''' </summary>
Class SkyButton
    Public Name As String
    Public SkyFile As String
    Friend WithEvents Button As ToolStripButton

    Public Sub New(ByVal strName As String, ByVal strSkyFile As String)
        Me.Name = strName
        Me.SkyFile = strSkyFile
        Button = New ToolStripButton
    End Sub

    Public Sub Dispose()
        If Button IsNot Nothing Then
            Button.Dispose()
        End If

    End Sub
End Class
