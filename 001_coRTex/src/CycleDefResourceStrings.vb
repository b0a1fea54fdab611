''' <summary>
''' Holds the resource keys for cycle property display names, matching the strings written in
''' CycleDef's attributes.
''' </summary>
Public Class CycleDefResourceStrings

    Public Const NameDisplayName As String = "strName"
    Public Const ColorDisplayName As String = "strColor"
    Public Const StartEventDisplayName As String = "strStartEvent"
    Public Const EndEventDisplayName As String = "strEndEvent"

End Class
