Module GraphicsDisplay_Misc

  Public Sub EnableGraphics()
    MainForm.m_bGraphicsEnabled = True
    ' Set before the redraw so the redraw treats displayed data as invalid.
    bDisplayedDataInvalid = True
    MainForm.RedrawGraphics(0, REASON_GRAPHICSENABLED)
    If g_videoWindow.Visible Then g_videoWindow.Refresh()
  End Sub

  Public Sub DisableGraphics()
    MainForm.m_bGraphicsEnabled = False
  End Sub

End Module
