Partial Friend Class MainForm
    Inherits SmartForm

End Class
