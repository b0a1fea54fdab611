' Displays the image passed to its constructor in the form's picture control.
Imports System.Windows.Forms

Friend Class PicturePopup

    Public Sub New(ByVal pic As Drawing.Image)
        InitializeComponent()
        m_Picture.Image = pic
    End Sub
End Class
