''' <summary>
''' Pairs a name string with any object kept in Tag.
''' </summary>
Friend Structure VideoListItem
  Public sName As String
  Public Tag As Object
End Structure
