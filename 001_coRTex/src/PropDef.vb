''' <summary>
''' The main marker set's grid when it is a prop: the prop skeleton marker set's def (its name,
''' shown with its marker count, and the name to edit), with only the name to edit listed.
''' </summary>
Friend Class PropDef
    Inherits PropSkeletonMarkerSetDef

    Public Sub New(ByVal iMarkerSet As Integer)
        MyBase.New(iMarkerSet)
        SetPropertyOrder("EditableName")
    End Sub
End Class
