Friend Class CalWiz_Finish
    Inherits WizardPage_Base

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Opening the final page always enables Finish, whichever direction it was reached from.
    ''' </summary>
    Public Overrides Sub DoOpen(Optional ByVal iDirection As Integer = 1)
        Call SetFinish(True)
    End Sub

    Public Overrides Function Title() As String
        Return My.Resources.strFinishCalibration
    End Function

End Class
