''' <summary>
'''  A class of constants referencing string resources.
''' </summary>
Public Class BFTDefResourceStrings

    Public Const MarkersetDisplayName As String = "strMarkerSet"

End Class
