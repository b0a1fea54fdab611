''' <summary>
''' Builds its content through InitializeComponent alone and adds no behaviour.
''' </summary>
Friend Class TrackingObjectsForm
    Inherits SmartForm

    Public Sub New()
        InitializeComponent()
    End Sub


End Class
