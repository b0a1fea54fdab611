''' <summary>
''' Pairs an arbitrary Tag object with a private enabled flag.
''' </summary>
Friend Class MegaEMGDevice
    Public Tag As Object
    Private bEnabled As Boolean
End Class
