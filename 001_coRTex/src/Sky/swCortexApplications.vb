' Nests a small Applications class in swCortex whose shared members forward to ApplicationControl
' for the application folder and named data values.
Namespace Sky
Partial Public Class swCortex

    Public Class Applications
        Public Shared Function GetApplicationFolder() As String
            Return ApplicationControl.GetApplicationFolder()
        End Function

        Public Shared Sub GetData(ByVal DataName As String, ByRef DataValue As Object)
            Call ApplicationControl.GetApplicationData(DataName, DataValue)
        End Sub
    End Class

End Class
End Namespace
