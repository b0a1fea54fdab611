''' <summary>
''' One post-processing marker set: the live marker set def, looked up in the post context (-4).
''' </summary>
Friend Class PostMarkerSetDef
    Inherits LiveMarkerSetDef

    Public Sub New(ByVal iIndex As Integer)
        MyBase.New(iIndex)
    End Sub

    Protected Overrides ReadOnly Property Context As Integer
        Get
            Return -4
        End Get
    End Property
End Class
