Public Class MouseClickInfoPopup


    Public Overloads Sub Show(ByVal MousePositionInScreenCoords As Drawing.Point)
        'We will display the form higher and to the left of the passed-in mouse position.
        MyBase.show()
        ' Clamped at zero: a click at X 50 with a 200-wide popup puts the popup at X 0, not -150.
        Dim nX As Int32 = System.Math.Max(MousePositionInScreenCoords.X - Me.Width, 0)
        Dim nY As Int32 = System.Math.Max(MousePositionInScreenCoords.Y - Me.Height, 0)
        Me.Location = New System.Drawing.Point(nX, nY)
    End Sub

    Public Property Info As String
        Get
            Return lbl.Text
        End Get
        Set(ByVal value As String)
            lbl.Text = value
        End Set
    End Property


End Class
