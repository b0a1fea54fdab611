''' <summary>
''' A plugin whose public shared methods are offered to scripts.
''' </summary>
Public Interface ISkyCommand

End Interface
