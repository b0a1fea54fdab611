''' <summary>
''' A pane plugin of which the host keeps only one instance.
''' </summary>
Public Interface ISingletonPane
    Inherits IPane

End Interface
