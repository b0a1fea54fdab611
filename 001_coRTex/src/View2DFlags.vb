''' <summary>
''' Holds the 2D view's display toggles and grid size, and keeps three copies in step: the private
''' field, the native 2D display, and the matching MainForm menu control. Each setter always stores
''' the value, and it forwards the value only when the matching notify flag is True. RestoreDefaults
''' sets every option by calling each setter in turn. ShowGrid and GridSize share one native call,
''' so each of those two setters also sends the other's stored value.
''' </summary>
Friend Class View2DFlags
    Inherits DataViewFlags

    Private ShowCentroids As Boolean
    Private ShowRawCentroids As Boolean
    Private ShowRawData As Boolean
    Private ShowBackCalcCentroids As Boolean
    Private ShowNames As Boolean
    Private ShowNumbers As Boolean
    Private ShowVolumeFloor As Boolean
    Private ShowPixelInfo As Boolean
    Private ShowGreyscaleImage As Boolean
    Private ShowGrid As Boolean
    Private GridSize As Integer

    Public Sub New()
        MyBase.New(False)
    End Sub
    ''' <summary>
    ''' By default only raw centroids and raw data are on, and the grid size is 3. SetShowGrid runs
    ''' before SetGridSize, so the first grid call sends the previous GridSize, and SetGridSize then
    ''' resends the grid state with 3.
    ''' </summary>
    Public Overrides Sub RestoreDefaults(ByVal bNotifyDLL As Boolean, _
                                         ByVal bNotifyUI As Boolean)
        SetShowCentroids(False, bNotifyDLL, bNotifyUI)
        SetShowRawCentroids(True, bNotifyDLL, bNotifyUI)
        SetShowRawData(True, bNotifyDLL, bNotifyUI)
        SetShowBackCalcCentroids(False, bNotifyDLL, bNotifyUI)
        SetShowNames(False, bNotifyDLL, bNotifyUI)
        SetShowNumbers(False, bNotifyDLL, bNotifyUI)
        SetShowVolumeFloor(False, bNotifyDLL, bNotifyUI)
        SetShowPixelInfo(False, bNotifyDLL, bNotifyUI)
        SetShowGreyscaleImage(False, bNotifyDLL, bNotifyUI)
        SetShowGrid(False, bNotifyDLL, bNotifyUI)
        SetGridSize(3, bNotifyDLL, bNotifyUI)
    End Sub
    ''' <summary>
    ''' notifyDLL and notifyUI act independently of each other; with both False, only the private
    ''' field changes.
    ''' </summary>
    Public Sub SetShowCentroids(value As Boolean, notifyDLL As Boolean, notifyUI As Boolean)
        Me.ShowCentroids = value
        If notifyDLL Then
            EVaRT_dll_Declarations.TwoDDisplay_SetShowCentroids(value)
        End If
        If notifyUI Then
            MainForm.ToolStripMenuItem_TwoD_ShowCorrectedCentroids.Checked = value
        End If
    End Sub
    Public Sub SetShowRawCentroids(value As Boolean, notifyDLL As Boolean, notifyUI As Boolean)
        Me.ShowRawCentroids = value
        If notifyDLL Then
            EVaRT_dll_Declarations.TwoDDisplay_SetShowRawCentroids(value)
        End If
        If notifyUI Then
            MainForm.ToolStripMenuItem_TwoD_ShowRawCentroids.Checked = value
        End If
    End Sub
    ''' <summary>
    ''' The raw-data toggle goes to the native blob display option rather than to a call named for
    ''' raw data.
    ''' </summary>
    Public Sub SetShowRawData(value As Boolean, notifyDLL As Boolean, notifyUI As Boolean)
        Me.ShowRawData = value
        If notifyDLL Then
            EVaRT_dll_Declarations.TwoDDisplay_SetBlobDisplayOption(value)
        End If
        If notifyUI Then
            MainForm.ToolStripMenuItem_TwoD_ShowRawData.Checked = value
        End If
    End Sub
    Public Sub SetShowBackCalcCentroids(value As Boolean, notifyDLL As Boolean, notifyUI As Boolean)
        Me.ShowBackCalcCentroids = value
        If notifyDLL Then
            EVaRT_dll_Declarations.TwoDDisplay_SetShowBackCalcCentroids(value)
        End If
        If notifyUI Then
            MainForm.ToolStripMenuItem_TwoD_ShowBackCalcCentroids.Checked = value
        End If
    End Sub
    Public Sub SetShowNames(value As Boolean, notifyDLL As Boolean, notifyUI As Boolean)
        Me.ShowNames = value
        If notifyDLL Then
            EVaRT_dll_Declarations.TwoDDisplay_SetShowCentroidNames(value)
        End If
        If notifyUI Then
            MainForm.ToolStripMenuItem_TwoD_ShowNames.Checked = value
        End If
    End Sub
    Public Sub SetShowNumbers(value As Boolean, notifyDLL As Boolean, notifyUI As Boolean)
        Me.ShowNumbers = value
        If notifyDLL Then
            EVaRT_dll_Declarations.TwoDDisplay_SetShowCentroidNumbers(value)
        End If
        If notifyUI Then
            MainForm.ToolStripMenuItem_TwoD_ShowNumbers.Checked = value
        End If
    End Sub
    Public Sub SetShowVolumeFloor(value As Boolean, notifyDLL As Boolean, notifyUI As Boolean)
        Me.ShowVolumeFloor = value
        If notifyDLL Then
            EVaRT_dll_Declarations.TwoDDisplay_SetShowVolumeFloor(value)
        End If
        If notifyUI Then
            MainForm.ToolStripMenuItem_TwoD_ShowVolumeFloor.Checked = value
        End If
    End Sub
    Public Sub SetShowPixelInfo(value As Boolean, notifyDLL As Boolean, notifyUI As Boolean)
        Me.ShowPixelInfo = value
        If notifyDLL Then
            EVaRT_dll_Declarations.TwoDDisplay_SetShowPixelInfo(value)
        End If
        If notifyUI Then
            MainForm.ToolStripMenuItem_TwoD_ShowPixelInfo.Checked = value
        End If
    End Sub
    ''' <summary>
    ''' The greyscale toggle is sent through Eagle_ShowImage, unlike the other options, which use
    ''' TwoDDisplay calls.
    ''' </summary>
    Public Sub SetShowGreyscaleImage(value As Boolean, notifyDLL As Boolean, notifyUI As Boolean)
        Me.ShowGreyscaleImage = value
        If notifyDLL Then
            EVaRT_dll_Declarations.Eagle_ShowImage(value)
        End If
        If notifyUI Then
            MainForm.ToolStripMenuItem_TwoD_ShowGreyscaleImage.Checked = value
        End If
    End Sub
    Public Sub SetShowGrid(value As Boolean, notifyDLL As Boolean, notifyUI As Boolean)
        Me.ShowGrid = value
        If notifyDLL Then
            ' The stored GridSize goes with the new visibility, so turning the grid on keeps the
            ' size already set.
            EVaRT_dll_Declarations.TwoDDisplay_SetShowGrid(value, Me.GridSize)
        End If
        If notifyUI Then
            MainForm.ShowGridToolStripMenuItem.Checked = value
        End If
    End Sub
    Public Sub SetGridSize(value As Integer, notifyDLL As Boolean, notifyUI As Boolean)
        ' The size is clamped to the range 1 to 100, for example 0 becomes 1 and 250 becomes 100.
        ' The clamped value is the one stored, sent and shown.
        If value < 1 Then
            value = 1
        ElseIf value > 100 Then
            value = 100
        End If

        Me.GridSize = value
        If notifyDLL Then
            ' The current ShowGrid value is passed through, so changing the size never turns the
            ' grid on or off.
            EVaRT_dll_Declarations.TwoDDisplay_SetShowGrid(Me.ShowGrid, value)
        End If
        If notifyUI Then
            ' The text box gets the clamped value, so an entry of 250 is shown as 100.
            MainForm.GridSizeToolStripTextBox.Text = Me.GridSize.ToString()
        End If
    End Sub
End Class
