Imports System.Windows.Forms
Imports EVaRT_dll_Declarations

Friend Class CybergloveEditor
    Inherits MyUserControl
    Private m_glove As Cyberglove
    ''' <summary>
    ''' Each editor keeps one calibration object and reuses it across clicks.
    ''' </summary>
    Private m_Calibration As New GloveCalibration
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub SetCyberglove(glove As Cyberglove)
        m_glove = glove
    End Sub

    Private Sub btnCalibrate_Click(sender As Object, e As EventArgs) Handles btnCalibrate.Click
        ' Clicking before SetCyberglove is called does nothing.
        If m_glove IsNot Nothing Then
            m_Calibration.LoadOrPopDialog(m_glove)
        End If
    End Sub

End Class
