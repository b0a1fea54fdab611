''' <summary>
''' All six fields default to zero, and assigning a value copies every field.
''' </summary>
Friend Structure sPO_Encoder
  Public x As Double
  Public y As Double
  Public z As Double
  Public ax As Double           ' x-component of the axis of rotation
  Public ay As Double           ' y-component of the axis of rotation
  Public az As Double           ' z-component of the axis of rotation
End Structure
