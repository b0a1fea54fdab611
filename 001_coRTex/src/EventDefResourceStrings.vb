''' <summary>
''' Holds resource keys for event property display names: name, description, colour, event script,
''' and the live-mode and post-processing enable flags.
''' </summary>
Public Class EventDefResourceStrings

    Public Const NameDisplayName As String = "strName"
    Public Const DescriptionDisplayName As String = "strDescription"
    Public Const ColorDisplayName As String = "strColor"
    Public Const EventScriptDisplayName As String = "strEventScript"
    Public Const EnabledForLiveModeDisplayName As String = "strEnabledForLiveMode"
    Public Const EnabledForPostProcessingDisplayeName As String = "strEnabledForPostProcessing"

End Class
