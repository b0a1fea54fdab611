''' <summary>
''' Holds only a Tag object; construction does nothing.
''' </summary>
Class MQ16_Manager
#Region "Members"
    Public Tag As Object
#End Region

#Region "Methods"
    Public Sub New()

    End Sub

#End Region
End Class
