''' <summary>
''' A plugin shown in a graphics pane.
''' </summary>
Public Interface IPane
    Inherits IBase

End Interface
