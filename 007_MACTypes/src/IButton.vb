''' <summary>
''' A plugin added to the host as a button.
''' </summary>
Public Interface IButton
    Inherits IBase

End Interface
