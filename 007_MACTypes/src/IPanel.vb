''' <summary>
''' A plugin shown as a tab of the live and post-processing panels.
''' </summary>
Public Interface IPanel
    Inherits IBase

    Function MyName() As String
    Sub RefreshUnits(ByVal units As String)

End Interface
