''' <summary>
''' Shows a timeline picture that the TimeLines_Init and TimeLines_Display routines draw into the
''' DrawingArea panel's window handle. On load, the form passes that handle to TimeLines_Init and
''' subscribes RefreshMe to main-marker-set changes. Marker changes, resizes and clicks on the radio
''' buttons or the refresh button all go through RefreshMe, which invalidates the panel so that
''' Paint redraws it. The chosen draw option is saved to and restored from the config file as 0, 1
''' or 2.
''' </summary>
Friend Class TimeLinesForm

    Private m_bNeedsRefresh As Boolean
    Private m_DrawString As String = "[No Tracks Loaded]"
    Private m_StringFormat As New System.Drawing.StringFormat()
    Private m_DrawFont As New System.Drawing.Font("Arial", 12)
    Private m_DrawBrush As New System.Drawing.SolidBrush(System.Drawing.Color.Black)

#Region "Boilerplate stuff"

    Private Sub TimeLinesForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Try
            TimeLines_Init(DrawingArea.Handle)
            coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf Me.RefreshMe)
        Catch ex As Exception
            MessageBox.Show("TimeLinesForm_Load exception = " & ex.Message)
        End Try

    End Sub

#End Region

#Region "Rendering Panel Methods"

    Private Sub DrawingArea_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles DrawingArea.Paint

        ' The three radio buttons set two flags: Both sets both to true, Named sets only the first
        ' and Unnamed sets only the second. A return value of -1 leads to placeholder text being
        ' painted instead.
        Dim ret As Integer = TimeLines_Display(DrawingArea.Handle, rbNamed.Checked OrElse rbBoth.Checked, rbUnnamed.Checked OrElse rbBoth.Checked)
        If ret = -1 Then
            m_StringFormat.Alignment = System.Drawing.StringAlignment.Center
            m_StringFormat.LineAlignment = System.Drawing.StringAlignment.Center
            m_StringFormat.Trimming = System.Drawing.StringTrimming.None
            ' The text is centred in a rectangle the size of ScrollingContainer rather than
            ' DrawingArea.
            e.Graphics.DrawString(m_DrawString, m_DrawFont, m_DrawBrush, New Rectangle(0, 0, ScrollingContainer.Width, ScrollingContainer.Height), m_StringFormat)

        End If
    End Sub

#End Region

#Region "Refresh"

    Public Sub RefreshMe()

        ' While the form is hidden, RefreshMe only records that a repaint is pending and does not
        ' invalidate the panel.
        If Me.Visible = False Then
            Me.m_bNeedsRefresh = True
        Else
            DrawingArea.Invalidate()
        End If

    End Sub

    Private Sub RefreshButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        RefreshMe()
    End Sub


#End Region

#Region "Form Load / Save Stuff"

    Private Sub TimeLinesForm_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        RefreshMe()
    End Sub

    Protected Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
        ' A stored 0 selects Named and 1 selects Unnamed. Any other value, including the default
        ' of 2 used when the key is missing, selects Both.
        Select Case reader.ReadValue("DrawOption", 2)

            Case 0 : rbNamed.Checked = True
            Case 1 : rbUnnamed.Checked = True
            Case Else : rbBoth.Checked = True
        End Select
    End Sub

    Protected Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)

        ' This matches ReadExtras: Both is written as 2, which is also the fallback value.
        Dim drawOption As Integer = 2
        If rbNamed.Checked Then
            drawOption = 0
        ElseIf rbUnnamed.Checked Then
            drawOption = 1
        End If
        writer.WriteValue("DrawOption", drawOption)
    End Sub
#End Region

#Region "Handle Draw Style Options"

    Private Sub rbDrawOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNamed.Click, rbBoth.Click, rbUnnamed.Click
        RefreshMe()
    End Sub

#End Region

End Class
