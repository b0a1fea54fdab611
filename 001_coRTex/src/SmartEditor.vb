''' <summary>
''' Base form that reports editing no data type unless a subclass overrides EditsDataType.
''' </summary>
Friend Class SmartEditor
    Inherits SmartForm

    Public Overridable Function EditsDataType(ByVal iDataType As Integer) As Boolean
        EditsDataType = False
    End Function

End Class
