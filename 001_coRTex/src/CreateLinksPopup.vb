' Lets the user draw links between markers by dragging on the 3D display. The three mouse handlers
' share the link index and the two marker indices, so they must run in the order down, move, up. A
' press on a marker adds a provisional link from that marker to itself. Each move points its far
' end at the nearest marker, and the release either discards the link or passes it to
' Model_SortThisLink. A press on a link only selects it. Showing and hiding the popup switches the
' display's link override on and off.
Imports System.Windows.Forms.Form
Imports System.Windows.Forms

Friend Class CreateLinksPopup
    Inherits SmartEditor

    Protected Overrides Sub RefreshForLoadOrPop()
        SetStatusBarText("Connect markers with the mouse on the 3D display", True)
    End Sub

    ''' <summary>
    ''' -1 means no drag is in progress, so move and up return at once.
    ''' </summary>
    Private iLink As Integer = -1
    Private iMarker1 As Integer = -1
    Private iMarker2 As Integer = -1
    ''' <summary>
    ''' Kept between 1 and 100 by the property; fDefaultStretch holds the same value as a fraction
    ''' and stays 0 until the property is first set.
    ''' </summary>
    Private Shared m_DefaultExtraStretch As Integer
    Private Shared fDefaultStretch As Single

    Public Shared Property DefaultExtraStretch() As Integer
        Get
            Return m_DefaultExtraStretch
        End Get

        Set(ByVal Value As Integer)
            ' Clamps the value, so 0 or less becomes 1 and 150 becomes 100.
            If Value <= 0 Then
                m_DefaultExtraStretch = 1
            ElseIf Value > 100 Then
                m_DefaultExtraStretch = 100
            Else
                m_DefaultExtraStretch = Value
            End If
            ' Gives the fraction, so 25 becomes 0.25 and 100 becomes 1.0.
            fDefaultStretch = m_DefaultExtraStretch / 100.0
        End Set
    End Property

    Public Function Image_MouseDown(ByVal e As MouseEventInfo) As Boolean

        Try
            Dim i As Integer

            ' Set eligible information for smart picking
            Dim iElig(7) As Integer
            ' Every pick type is made ineligible except 1 and 3, which the branches below treat as
            ' a marker and a link.
            For i = 0 To 7
                iElig(i) = 0
            Next
            iElig(1) = 1
            iElig(3) = 1
            Dim type As Integer = MainDisplay_PickNearestOfThese(e.X, e.Y, iElig)
            Dim index As Integer = MainDisplay_GetSelectedIndex()

            If type = 1 Then
                ' Starts the drag with both ends on the picked marker, so a link exists to
                ' retarget on move.
                Model_SelectNone()

                ' Add new link to the model
                iMarker1 = index
                iMarker2 = index
                iLink = Model_AddLink(iMarker1, iMarker2, m_ColorControl.CurrentColorIndex)
            ElseIf type = 3 Then
                ' A picked link is only selected; iLink stays -1, so move and up ignore this drag.
                Link_SetAsSelected(index)
                MainForm.SelectionChanged()
            End If
        Catch ex As System.Exception
            MessageBox.Show("CreateLinksPopup.Image_MouseDown = " + ex.ToString())
        End Try
        ' Returns True in every case, including after a reported exception.
        Return True
    End Function

    Public Sub Image_MouseMove(ByVal e As MouseEventInfo)

        Try
            If iLink = -1 Then
                Return
            End If
            Dim index As Integer = MainDisplay_PickNearestMarker(e.X, e.Y)

            ' The end is unchanged, so the display is only redrawn and the link is not rebuilt.
            If index = iMarker2 Then
                MainForm.RedrawGraphics(0, 0)
                Return
            End If
            iMarker2 = index
            Model_ReplaceLink(iLink, iMarker1, iMarker2, m_ColorControl.CurrentColorIndex, fDefaultStretch)

        Catch ex As System.Exception
            MessageBox.Show("CreateLinksPopup.Image_MouseMove = " + ex.ToString())
        End Try


    End Sub

    Public Sub Image_MouseUp(ByVal e As MouseEventInfo)

        Try
            If iLink = -1 Then
                Return
            End If

            ' Sort the links
            Dim n, i As Integer
            n = Model_GetNumberOfMarkers()
            ' Equal ends mean the pointer never reached another marker; the link at the last
            ' index, taken as the one added on mouse down, is deleted.
            If iMarker1 = iMarker2 Then
                Model_DeleteLink(Model_GetNumberOfLinks() - 1)
            Else
                i = Model_SortThisLink(Model_GetNumberOfLinks() - 1)
                Model_SetCurrentLink(i)
            End If
            ' Ends the drag so that later moves leave the model alone.
            iLink = -1
            MainForm.RedrawGraphics(0, 0)

        Catch ex As System.Exception
            MessageBox.Show("CreateLinksPopup.Image_MouseUp = " + ex.ToString())
        End Try

    End Sub


    Private Sub CreateLinksPopup_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Visible = True Then
            MainDisplay_SetLinkOverride(1)
        Else
            MainDisplay_SetLinkOverride(0)
        End If
    End Sub

    Public Overrides Function EditsDataType(ByVal iDataType As Integer) As Boolean
        ' This editor handles data type 3 only.
        Return iDataType = 3
    End Function

End Class
