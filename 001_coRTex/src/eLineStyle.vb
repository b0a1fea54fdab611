''' <summary>
''' Three enums, each numbered from zero: line style, orientation and print orientation.
''' </summary>
Friend Enum eLineStyle
  Solid = 0
  Dotted = 1
  Dashed = 2
End Enum

Friend Enum eOrientation
  Horizontal = 0
  Vertical = 1
End Enum

Friend Enum ePrintOrientation
  Portrait = 0
  Landscape = 1
End Enum
