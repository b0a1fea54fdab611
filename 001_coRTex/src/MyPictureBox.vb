Partial Public Class MyPictureBox
    ''' <summary>
    ''' Holds one docked PictureBox per image and shows only the one at m_VisibleImage, where -1
    ''' means none.
    ''' </summary>
    Private m_PictureBoxes As New List(Of PictureBox)
    Private m_VisibleImage As Int32 = -1

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Event MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Sub AddImage(ByVal I As Image)
        Dim Pbox As New PictureBox
        Pbox.Image = I
        Pbox.Dock = DockStyle.Fill
        Pbox.Visible = False
        AddHandler Pbox.MouseDown, AddressOf picbox_MouseDown
        AddHandler Pbox.MouseUp, AddressOf picbox_MouseUp

        m_PictureBoxes.Add(Pbox)
        Me.Controls.Add(Pbox)

        ' The first image added becomes visible. Later images stay hidden until SetVisibleImage
        ' picks them.
        If m_VisibleImage = -1 Then
            SetVisibleImage(0)
        End If
    End Sub
    ''' <summary>
    ''' iImage must index an image already added, or the list access throws. Asking for the shown
    ''' image does nothing.
    ''' </summary>
    Public Sub SetVisibleImage(ByVal iImage As Integer)
        'If the Box isn't already visible
        If m_VisibleImage <> iImage Then

            'Hide the old PictureBox
            If m_VisibleImage <> -1 Then
                m_PictureBoxes(m_VisibleImage).Visible = False
            End If

            'Show the new PictureBox
            m_PictureBoxes(iImage).Visible = True

            'Update the visible picture box
            m_VisibleImage = iImage
        End If
    End Sub

    ''' <summary>
    ''' Passes child mouse events on. Sender is the inner PictureBox, not this control.
    ''' </summary>
    Private Sub picbox_MouseDown(ByVal Sender As Object, ByVal Args As System.Windows.Forms.MouseEventArgs)
        RaiseEvent MouseDown(Sender, Args)
    End Sub
    Private Sub picbox_MouseUp(ByVal Sender As Object, ByVal Args As System.Windows.Forms.MouseEventArgs)
        RaiseEvent MouseUp(Sender, Args)
    End Sub
End Class
