' Lets the user pick, reset and load or save the display colors, working through the shared color
' table with LookupColor and Colors_SetColor. Slots 0 to 15 hold the marker colors and slots 16 to
' 24 hold the display colors. Each click on a color label opens the shared color dialog on that
' slot's current value and writes the result back. RefreshMe then repaints the swatches and asks
' the main display and TimeLinesForm to redraw. ReadColors and WriteColors map the slots to named
' keys in the "Colors" section of a config file, and the dark-mode checkbox switches the theme for
' this form and MainForm.
Imports CortexTypes
Friend Class ColorsForm
	Inherits coRTex.SmartForm
    ''' <summary>
    ''' Shared flag that is set to True only around synchronous MainForm.Refresh() calls, so code
    ''' that runs during that repaint can tell it was caused by a color change.
    ''' </summary>
    Public Shared bColorChanged As Boolean = False

    ''' <summary>
    ''' Local background state, toggled by the Invert button and re-synced to DarkModeEnabled on
    ''' defaults, file load and checkbox changes.
    ''' </summary>
    Private bBlackBackground As Boolean
    ''' <summary>
    ''' Both arrays are filled in the constructor with designer controls in index order, so element
    ''' i of each matches color slot i.
    ''' </summary>
    Private Label_MarkerColor() As Label
    Private Shape_Marker() As Label

    ''' <summary>
    ''' Text color for an idle color label and the highlight used while its dialog is open;
    ''' RefreshMe resets both to suit the current dark-mode setting.
    ''' </summary>
    Private m_MyForeColor As Color = ColorTranslator.FromOle(RGB(0, 0, 0))
    Private m_MySelectedColor As Color = ColorTranslator.FromOle(RGB(240, 32, 32))

    Sub New()
        MyBase.New
        InitializeComponent()

        ' The position in these lists is the color slot number, so the order must match slots 0 to
        ' 15.
        Label_MarkerColor = {_Label_MarkerColor_0, _Label_MarkerColor_1, _Label_MarkerColor_2, _Label_MarkerColor_3, _Label_MarkerColor_4, _Label_MarkerColor_5, _Label_MarkerColor_6, _Label_MarkerColor_7, _Label_MarkerColor_8, _Label_MarkerColor_9, _Label_MarkerColor_10, _Label_MarkerColor_11, _Label_MarkerColor_12, _Label_MarkerColor_13, _Label_MarkerColor_14, _Label_MarkerColor_15}
        Shape_Marker = {_Shape_Marker_0, _Shape_Marker_1, _Shape_Marker_2, _Shape_Marker_3, _Shape_Marker_4, _Shape_Marker_5, _Shape_Marker_6, _Shape_Marker_7, _Shape_Marker_8, _Shape_Marker_9, _Shape_Marker_10, _Shape_Marker_11, _Shape_Marker_12, _Shape_Marker_13, _Shape_Marker_14, _Shape_Marker_15}
        bBlackBackground = DarkModeEnabled

        ' Only the marker labels get their handler here; the other color labels are wired with
        ' Handles clauses. The Tag holds the slot index that Label_MarkerColor_Click reads back.
        For i As Integer = 0 To Label_MarkerColor.Length - 1
            AddHandler Label_MarkerColor(i).Click, AddressOf Label_MarkerColor_Click
            Label_MarkerColor(i).Tag = i
            Shape_Marker(i).Tag = i
        Next

    End Sub
    Private Sub Button_Close_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Close.Click


        Me.Close()
    End Sub
    Private Sub Button_Defaults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Defaults.Click
        ' MsgBox returns a MsgBoxResult, which is narrowed to Short here and compared with Yes on
        ' the next line.
        Dim replyvalue As Short = MsgBox("Reset Defaults?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), "Defaults")

        If replyvalue <> MsgBoxResult.Yes Then Exit Sub

        ' The colors are reset first, then the background state is brought back into line with
        ' DarkModeEnabled, and only then does RefreshMe repaint with the new values.
        LoadDefaultColors()
        SetBlackBackground(DarkModeEnabled)
        bBlackBackground = DarkModeEnabled
        RefreshMe()

    End Sub
    Private Sub Button_Invert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Invert.Click
        ' Only the local flag flips and DarkModeEnabled is left alone, so RefreshMe still picks
        ' the label highlight colors from DarkModeEnabled.
        bBlackBackground = Not bBlackBackground

        Call SetBlackBackground(bBlackBackground)
        RefreshMe()

    End Sub
    ''' <summary>
    ''' A minimized form is restored and a visible one is brought to the front. Only a form that is
    ''' not yet shown is repainted from the color table.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        If WindowState = FormWindowState.Minimized Then
            WindowState = FormWindowState.Normal
        ElseIf Me.Visible Then
            Me.Activate()
        Else
            RefreshMe()
        End If
    End Sub
    ''' <summary>
    ''' Shared handler for the 16 marker labels, which the constructor attaches at runtime.
    ''' </summary>
    Private Sub Label_MarkerColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim m_MarkerColor As Integer
        Dim mySender = TryCast(eventSender, Label)


        If mySender Is Nothing Then Exit Sub

        ' The Tag was set to the loop index in the constructor, so this is the slot, from 0 to 15.
        m_MarkerColor = CInt(mySender.Tag)
        mySender.ForeColor = m_MySelectedColor
        CommonDialog_ColorsColor.Color = ColorTranslator.FromOle(LookupColor(m_MarkerColor))
        CommonDialog_ColorsColor.FullOpen = True
        ' The dialog result is not checked. If the user cancels, the dialog keeps the color it was
        ' loaded with, so the same value is written back.
        CommonDialog_ColorsColor.ShowDialog()
        Colors_SetColor(m_MarkerColor, ColorTranslator.ToOle(CommonDialog_ColorsColor.Color))

        ' RefreshMe runs before the label color is restored because it may replace m_MyForeColor
        ' when the theme differs.
        RefreshMe()
        mySender.ForeColor = m_MyForeColor
    End Sub
    ''' <summary>
    ''' This and the following label handlers follow the marker pattern but with fixed slots: 16
    ''' background, 17 foreground, 18 and 19 the floors, 21 the 3D background, 22 synthetic data and
    ''' 23 segments.
    ''' </summary>
    Private Sub Label_BackGround_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label_BackGround.Click
        Label_BackGround.ForeColor = m_MySelectedColor
        CommonDialog_ColorsColor.Color = ColorTranslator.FromOle(LookupColor(16))
        CommonDialog_ColorsColor.FullOpen = True
        CommonDialog_ColorsColor.ShowDialog()
        Colors_SetColor(16, ColorTranslator.ToOle(CommonDialog_ColorsColor.Color))

        RefreshMe()
        Label_BackGround.ForeColor = m_MyForeColor
    End Sub
    Private Sub Label_ForeGround_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label_ForeGround.Click

        Label_ForeGround.ForeColor = m_MySelectedColor
        CommonDialog_ColorsColor.Color = ColorTranslator.FromOle(LookupColor(17))
        CommonDialog_ColorsColor.FullOpen = True
        CommonDialog_ColorsColor.ShowDialog()
        Colors_SetColor(17, ColorTranslator.ToOle(CommonDialog_ColorsColor.Color))


        RefreshMe()

        Label_ForeGround.ForeColor = m_MyForeColor
    End Sub
    Private Sub Label_RTFloor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label_RTFloor.Click
        Label_RTFloor.ForeColor = m_MySelectedColor
        CommonDialog_ColorsColor.Color = ColorTranslator.FromOle(LookupColor(18))
        CommonDialog_ColorsColor.FullOpen = True
        CommonDialog_ColorsColor.ShowDialog()
        Colors_SetColor(18, ColorTranslator.ToOle(CommonDialog_ColorsColor.Color))


        RefreshMe()

        Label_RTFloor.ForeColor = m_MyForeColor
    End Sub
    Private Sub Label_PostFloor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label_PostFloor.Click

        Label_PostFloor.ForeColor = m_MySelectedColor
        CommonDialog_ColorsColor.Color = ColorTranslator.FromOle(LookupColor(19))
        CommonDialog_ColorsColor.FullOpen = True

        CommonDialog_ColorsColor.ShowDialog()
        Colors_SetColor(19, ColorTranslator.ToOle(CommonDialog_ColorsColor.Color))


        RefreshMe()
        Label_PostFloor.ForeColor = m_MyForeColor
    End Sub
    Private Sub Label_Segments_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label_Segments.Click
        Label_Segments.ForeColor = m_MySelectedColor
        CommonDialog_ColorsColor.Color = ColorTranslator.FromOle(LookupColor(23))
        CommonDialog_ColorsColor.FullOpen = True
        CommonDialog_ColorsColor.ShowDialog()
        Colors_SetColor(23, ColorTranslator.ToOle(CommonDialog_ColorsColor.Color))

        RefreshMe()
        Label_Segments.ForeColor = m_MyForeColor
    End Sub
    Private Sub Label_ThreeDBackground_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label_ThreeDBackground.Click
        Label_ThreeDBackground.ForeColor = m_MySelectedColor
        CommonDialog_ColorsColor.Color = ColorTranslator.FromOle(LookupColor(21))
        CommonDialog_ColorsColor.FullOpen = True
        CommonDialog_ColorsColor.ShowDialog()
        Colors_SetColor(21, ColorTranslator.ToOle(CommonDialog_ColorsColor.Color))

        RefreshMe()
        Label_ThreeDBackground.ForeColor = m_MyForeColor
    End Sub

    Private Sub Label_SyntheticData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label_SyntheticData.Click

        Label_SyntheticData.ForeColor = m_MySelectedColor
        CommonDialog_ColorsColor.Color = ColorTranslator.FromOle(LookupColor(22))
        CommonDialog_ColorsColor.FullOpen = True

        CommonDialog_ColorsColor.ShowDialog()
        Colors_SetColor(22, ColorTranslator.ToOle(CommonDialog_ColorsColor.Color))

        RefreshMe()
        Label_SyntheticData.ForeColor = m_MyForeColor
    End Sub
    ''' <summary>
    ''' Native GDI block transfer used by InvertGraphicsArea; it works on device-context handles,
    ''' not on Graphics objects.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("gdi32.dll")> _
    Public Shared Function BitBlt(ByVal hdcDesc As IntPtr, _
                                  ByVal nXDest As Integer, _
                                  ByVal nYDest As Integer, _
                                  ByVal nWidth As Integer, _
                                  ByVal nHeight As Integer, _
                                  ByVal hdcSource As IntPtr, _
                                  ByVal nXSrc As Integer, _
                                  ByVal nYSrc As Integer, _
                                  ByVal dwRop As UInteger) _
       As Integer
    End Function

    ''' <summary>
    ''' Copies every editable slot into its swatch. It also updates the label colors for the current
    ''' mode and asks the main display and TimeLinesForm to redraw.
    ''' </summary>
    Sub RefreshMe()
        Dim tmpColorNumber As Short

        Label1.ForeColor = DarkModeForeground

        For tmpColorNumber = 0 To 15
            Shape_Marker(tmpColorNumber).BackColor = ColorTranslator.FromOle(LookupColor(tmpColorNumber))
        Next tmpColorNumber

        Shape_BackGround.BackColor = ColorTranslator.FromOle(LookupColor(16))
        Shape_ForeGround.BackColor = ColorTranslator.FromOle(LookupColor(17))
        Shape_RTfloor.BackColor = ColorTranslator.FromOle(LookupColor(18))
        Shape_PostFloor.BackColor = ColorTranslator.FromOle(LookupColor(19))
        ' Slot 20 has no swatch on this form, so the display slots shown here are 16 to 19 and 21
        ' to 23.
        Shape_ThreeDBackground.BackColor = ColorTranslator.FromOle(LookupColor(21))
        Shape_SyntheticData.BackColor = ColorTranslator.FromOle(LookupColor(22))
        Shape_Segments.BackColor = ColorTranslator.FromOle(LookupColor(23))

        CheckBoxDarkMode.Checked = DarkModeEnabled

        If DarkModeEnabled Then
            m_MyForeColor = ColorTranslator.FromOle(RGB(255, 255, 255))
            m_MySelectedColor = ColorTranslator.FromOle(RGB(240, 96, 96))
        Else
            m_MyForeColor = ColorTranslator.FromOle(RGB(0, 0, 0))
            m_MySelectedColor = ColorTranslator.FromOle(RGB(240, 32, 32))
        End If
        ' Called after every color change so the main display shows the new table at once.
        MainDisplay_RequestRedraw(-1)

        TimeLinesForm.Update()
    End Sub
    ''' <summary>
    ''' Writes a fixed value into each of slots 0 to 24. Slot 20 and slot 24 have no swatch here but
    ''' are reset too.
    ''' </summary>
    Sub LoadDefaultColors()

        Colors_SetColor(0, 8912964)
        Colors_SetColor(1, 52224)
        Colors_SetColor(2, 13382434)
        Colors_SetColor(3, 170)
        Colors_SetColor(4, 13369548)
        Colors_SetColor(5, 2237064)
        Colors_SetColor(6, 11184810)
        Colors_SetColor(7, 6710886)
        Colors_SetColor(8, 43690)
        Colors_SetColor(9, 26112)
        Colors_SetColor(10, 5570764)
        Colors_SetColor(11, 30423)
        Colors_SetColor(12, 13369480)
        Colors_SetColor(13, 6710988)
        Colors_SetColor(14, 255)
        Colors_SetColor(15, 16711680)

        Colors_SetColor(16, 16777215)
        Colors_SetColor(17, 65793)
        Colors_SetColor(18, 12640448)
        Colors_SetColor(19, 14729408)
        Colors_SetColor(20, 8947848)
        Colors_SetColor(21, 16777215)
        Colors_SetColor(22, 16711680)
        Colors_SetColor(23, 9408399)
        Colors_SetColor(24, 16711680)

    End Sub

    ''' <summary>
    ''' The dark-mode flag is applied first and the theme colors are installed. The file's values
    ''' then override them slot by slot, and any key the file lacks keeps the theme's value. The
    ''' function returns True in every case.
    ''' </summary>
    Function ReadColors(ByVal fileName As String) As Boolean
        Dim tmpIndex As Integer
        Dim tmpName As String
        Dim F As ConfigFileReader

        F = New ConfigFileReader

        F.BeginRead(fileName, "Colors")

        ' A missing DarkMode key falls back to False, which gives the light theme.
        coRTex.DarkModeEnabled = F.ReadValue("DarkMode", False)

        SetBlackBackground(coRTex.DarkModeEnabled)
        bBlackBackground = coRTex.DarkModeEnabled

        If coRTex.DarkModeEnabled Then
            Colors_SetDarkTheme()
        Else
            Colors_SetLightTheme()
        End If

        For tmpIndex = 0 To 15
            tmpName = "MarkerColor" & CStr(tmpIndex + 1)

            ' Marker keys are numbered from 1, so slot 0 is read from "MarkerColor1" and slot 15
            ' from "MarkerColor16". The current table value is the fallback.
            Colors_SetColor(tmpIndex, F.ReadValue(tmpName, LookupColor(tmpIndex)))

        Next tmpIndex

        ' The eight names map to slots in order with slot 20 skipped. For example, "Background"
        ' goes to 16 and "PostFloorColor" to 19. "ThreeDBackground" then goes to 21,
        ' "SegmentsColor" to 23 and "VMarkerColor" to 24.
        Dim colorNames() As String = {"Background", "Foreground", "RTFloorColor", "PostFloorColor", "ThreeDBackground", "SyntheticData", "SegmentsColor", "VMarkerColor"}
        tmpIndex = 16

        For Each tmpName In colorNames
            ' When the counter reaches 20 it moves to 21 before the write, so slot 20 is never
            ' read from the file.
            If tmpIndex = 20 Then
                tmpIndex = tmpIndex + 1

            End If

            Colors_SetColor(tmpIndex, F.ReadValue(tmpName, LookupColor(tmpIndex)))
            tmpIndex = tmpIndex + 1
        Next tmpName

        F.EndRead()

        ' Only dark mode needs MainForm switched and repainted here; bColorChanged is True just
        ' for that synchronous Refresh.
        If coRTex.DarkModeEnabled Then
            MainForm.DarkMode(True)

            ColorsForm.bColorChanged = True
            MainForm.Refresh()
            ColorsForm.bColorChanged = False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Writes the same key names that ReadColors reads, so a saved file loads back into the same
    ''' slots. The function returns True in every case.
    ''' </summary>
    Function WriteColors(ByVal fileName As String) As Boolean
        Dim tmpIndex As Integer
        Dim tmpName As String
        Dim F As ConfigFileWriter

        F = New ConfigFileWriter

        F.BeginWrite(fileName, "Colors", True)

        For tmpIndex = 0 To 15
            tmpName = "MarkerColor" & CStr(tmpIndex + 1)
            F.WriteValue(tmpName, LookupColor(tmpIndex))

        Next tmpIndex

        ' These getters supply the values for the display keys, while slots 22 and 23 are read
        ' straight from the table.
        F.WriteValue("Background", GetBackgroundColor0)
        F.WriteValue("Foreground", GetForegroundColor)
        F.WriteValue("RTFloorColor", GetRTFloorColor)
        F.WriteValue("PostFloorColor", GetPostFloorColor)
        F.WriteValue("ThreeDBackground", GetThreeDBackground)
        F.WriteValue("SyntheticData", LookupColor(22))
        F.WriteValue("SegmentsColor", LookupColor(23))
        F.WriteValue("DarkMode", DarkModeEnabled)

        F.EndWrite()

        Return True

    End Function

    ''' <summary>
    ''' The order matters. The flag is set first and the theme installed, then the floor and 3D
    ''' background slots are overwritten with the mode's fixed values. After that this form, its
    ''' swatches and finally MainForm are updated.
    ''' </summary>
    Private Sub CheckBoxDarkMode_Click(sender As Object, e As EventArgs) Handles CheckBoxDarkMode.Click

        coRTex.DarkModeEnabled = Me.CheckBoxDarkMode.Checked

        SetBlackBackground(coRTex.DarkModeEnabled)
        bBlackBackground = coRTex.DarkModeEnabled
        If coRTex.DarkModeEnabled Then
            Colors_SetDarkTheme()
        Else
            Colors_SetLightTheme()
        End If

        ' Slots 18, 19 and 21 are replaced after the theme is installed, so any user choice for
        ' them is lost when the mode changes.
        If coRTex.DarkModeEnabled Then
            Colors_SetColor(18, DarkMode3DFloorRT)
            Colors_SetColor(19, DarkMode3DFloorPost)
            Colors_SetColor(21, DarkMode3DBackground)
        Else
            Colors_SetColor(18, LightMode3DFloorRT)
            Colors_SetColor(19, LightMode3DFloorPost)
            Colors_SetColor(21, LightMode3DBackground)
        End If

        DarkMode(DarkModeEnabled)

        RefreshMe()

        ' Set again after RefreshMe so the label follows the theme that was just applied.
        Label1.ForeColor = DarkModeForeground

        MainForm.DarkMode(DarkModeEnabled)
        ' Raised only for the synchronous MainForm.Refresh(), as in ReadColors.
        bColorChanged = True
        MainForm.Refresh()
        bColorChanged = False

    End Sub

    ''' <summary>
    ''' Inverts the colors inside the rectangle on the given Graphics by blitting a white bitmap of
    ''' the same size onto it.
    ''' </summary>
    Public Sub InvertGraphicsArea(graphics As Graphics, _
                                  rectangle As Rectangle)

        ' Invert solid color by using a white bitmap as mask
        If rectangle.Height <= 0 OrElse _
           rectangle.Width <= 0 Then Exit Sub

        ' The exit above matters because a Bitmap with zero width or height cannot be created.
        Using maskBitmap As Bitmap = Me.GetWhiteBitmap(graphics, rectangle)

            ' While this handle is held the Graphics object cannot be drawn on, so it is released
            ' once the blit is done.
            Dim DChdc As IntPtr = graphics.GetHdc()
            Using maskGraphics As Graphics = Graphics.FromImage(maskBitmap)

                ' The source starts at 0,0 in the mask, which is exactly the rectangle's size, and
                ' the destination is the rectangle's top-left corner.
                BitBlt(DChdc, rectangle.Left, rectangle.Top, rectangle.Width, rectangle.Height, maskGraphics.GetHdc(), 0, 0, &H550009)

            End Using
            graphics.ReleaseHdc(DChdc)
        End Using

    End Sub
    ''' <summary>
    ''' Returns a new Bitmap filled with white and sized to the rectangle. The caller owns it and
    ''' must dispose it; the Graphics argument is not used.
    ''' </summary>
    Private Function GetWhiteBitmap(ByVal graphics As Graphics, _
                                    ByVal rectangle As Rectangle) As Bitmap

        Dim width As Integer = rectangle.Width
        Dim height As Integer = rectangle.Height
        Dim bitmap As New Bitmap(width, height)

        Using graphicsWhiteBitmap As Graphics = _
                        Graphics.FromImage(bitmap)

            graphicsWhiteBitmap.Clear(Color.White)
            ' Only the drawing surface is disposed by the Using block, so the returned bitmap
            ' stays valid.
            Return bitmap

        End Using
    End Function
End Class
