Imports System.Text

''' <summary>
''' Dialog for managing additional captures: it lists the loaded captures, loads and unloads them,
''' lays out and shades them, aligns them on a marker, and edits their properties. Every native
''' capture call passes -1 as its first argument.
''' </summary>
Friend Class AdditionalCapturesDialog
    Inherits SmartForm
    Sub New()

        ' This call is required by the Windows Form Designer.
        coRTex.Events.ProgramModeChangedSubscribe(AddressOf ModeChanged)
        InitializeComponent()
        ' These are the default end colours for the auto-shade gradient, and the zero offsets are
        ' the default step for auto layout.
        btnGradient1.SelectedColor = Color.Black
        btnGradient2.SelectedColor = Color.White
        txtOffsetX.Value = 0
        txtOffsetY.Value = 0
        txtOffsetZ.Value = 0

    End Sub
    ''' <summary>
    ''' When the program mode changes, the dialog reloads its contents through the same path it uses
    ''' when it is loaded or popped.
    ''' </summary>
    Private Sub ModeChanged(ByVal iMode As Integer)
        RefreshForLoadOrPop()

    End Sub
    ''' <summary>
    ''' The base refresh runs first, then the capture grid is rebuilt from the native list.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        MyBase.RefreshForLoadOrPop()
        RefreshMe()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the native capture list, so row index i always corresponds to capture
    ''' index i. The other handlers rely on this when they call GetHandle with r.Index. A
    ''' SelectedItem of -1, or any out-of-range value, leaves the grid's default selection
    ''' unchanged.
    ''' </summary>
    Public Sub RefreshMe(Optional SelectedItem As Integer = -1)

        gridCaptures.Rows.Clear()
        Dim iNumCaptures As Integer = Orion_AdditionalCapture_Count(-1)
        For i As Integer = 0 To iNumCaptures - 1
            Dim p As IntPtr = Orion_AdditionalCapture_GetHandle(-1, i)
            ' The native call writes the full path into this buffer, which has room for MAX_PATH
            ' characters.
            Dim sFilename As New StringBuilder(MAX_PATH)
            Orion_AdditionalCapture_GetFileName(p, sFilename)
            ' Only the file name is shown in the grid, not the directory.
            gridCaptures.Rows.Add(System.IO.Path.GetFileName(sFilename.ToString()))
        Next
        ' For example, if two captures existed before a load, the add handler calls RefreshMe(2),
        ' which selects the third row.
        If SelectedItem >= 0 AndAlso SelectedItem < iNumCaptures Then
            gridCaptures.ClearSelection()
            gridCaptures.Rows(SelectedItem).Selected = True
        End If

        gridProperties.Refresh()

    End Sub

    ''' <summary>
    ''' Loads one or more .cap files picked by the user. Each file is checked for its suffix and
    ''' checked for loadability before it is loaded.
    ''' </summary>
    Private Sub btnAddCapture_Click(sender As Object, e As EventArgs) Handles btnAddCapture.Click
        Dim sFilePathBuffer As New StringBuilder(256)
        Dim stSuffix As New StringBuilder(256)
        Dim openFileDialog As OpenFileDialog = New OpenFileDialog
        openFileDialog.Title = My.Resources.strAdditionalCaptureFiles
        openFileDialog.Filter = "Capture Files|*.cap"
        openFileDialog.FilterIndex = 1
        openFileDialog.DefaultExt = ".cap"
        openFileDialog.FileName = ""
        openFileDialog.InitialDirectory = CurDir()
        openFileDialog.Multiselect = True
        openFileDialog.CheckFileExists = True
        openFileDialog.CheckPathExists = True
        openFileDialog.RestoreDirectory = True

        Try
            ' make sure the file exists and check that the suffix is valid
            Dim drDialogResult As DialogResult = openFileDialog.ShowDialog(Me)
            If drDialogResult = Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            For Each sFilePath As String In openFileDialog.FileNames

                ' The suffix comparison ignores case, so ".CAP" is accepted. A wrong suffix ends
                ' the handler, and any files after it in the selection are not processed.
                Filename_GetSuffix(sFilePath, stSuffix)
                If StrComp(stSuffix.ToString(), "cap", CompareMethod.Text) <> 0 Then
                    MsgBox("The filename suffix is not valid", MsgBoxStyle.Critical)
                    Return
                End If

                Dim sFileName As String = System.IO.Path.GetFileName(sFilePath)

                'Check for validity
                Dim sErrorMessage As New Text.StringBuilder(1024)
                ' The native check writes its reason into the buffer, up to 1024 characters. A
                ' result of 0 means the file cannot be loaded. The error is reported and the loop
                ' continues with the next file.
                Dim nValid As Integer = Orion_AdditionalCapture_CanBeLoaded(-1, sFilePath, sErrorMessage, 1024)
                If nValid = 0 Then
                    MsgBox("Error loading " & sFileName & ": " & sErrorMessage.ToString())
                Else
                    Dim iOldCount As Integer
                    ' The count is taken before loading so that RefreshMe can select the row at
                    ' that index, which is one past the previously last capture.
                    iOldCount = Orion_AdditionalCapture_Count(-1)

                    Dim pCapture As IntPtr = Orion_AdditionalCapture_Load(-1, sFilePath)
                    If pCapture = IntPtr.Zero Then
                        MsgBox("Error loading: " & sFileName & " ")
                    Else
                        ' A new capture can change the marker sets shown in the main form, so that
                        ' selector is refreshed as well as this grid.
                        MainForm.ctlMainMarkerSetSelector.RefreshMe()
                        RefreshMe(iOldCount)
                        MainDisplay_RequestRedrawReason(2)
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any exception during loading is shown in a message box. Finally then disposes the
            ' dialog on every path, including the early returns.
            MessageBox.Show("LoadAdditionalCapture menu item exception = " & ex.ToString())
        Finally
            openFileDialog.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' All handles are collected before any capture is unloaded. Unloading changes the native list,
    ''' so reading handles by row index during the unload loop could pick the wrong capture.
    ''' </summary>
    Private Sub btnRemoveCapture_Click(sender As Object, e As EventArgs) Handles btnRemoveCapture.Click
        Dim lstHandles As New List(Of IntPtr)
        For Each r As DataGridViewRow In gridCaptures.SelectedRows
            lstHandles.Add(Orion_AdditionalCapture_GetHandle(-1, r.Index))
        Next
        For Each p As IntPtr In lstHandles
            Orion_AdditionalCapture_Unload(-1, p)
        Next
        RefreshMe()
        MainDisplay_RequestRedrawReason(2)

    End Sub

    ''' <summary>
    ''' Capture n (counting from 1) is offset by n times the step. For example, with an X step of
    ''' 100 and three captures, the X offsets become 100, 200 and 300. Any earlier offsets are
    ''' overwritten.
    ''' </summary>
    Private Sub btnAutoLayout3d_Click(sender As Object, e As EventArgs) Handles btnAutoLayout3d.Click
        Dim OffsetX As Single = CType(txtOffsetX.Value, Single)
        Dim OffsetY As Single = CType(txtOffsetY.Value, Single)
        Dim OffsetZ As Single = CType(txtOffsetZ.Value, Single)
        Dim CaptureCount As Integer = Orion_AdditionalCapture_Count(-1)
        For iCapture As Integer = 1 To CaptureCount
            Dim p As IntPtr = Orion_AdditionalCapture_GetHandle(-1, iCapture - 1)
            Orion_AdditionalCapture_SetOffset3d(p, iCapture * OffsetX, iCapture * OffsetY, iCapture * OffsetZ)
        Next
        RefreshMe()
        MainDisplay_RequestRedraw2(TYPE_3D, 0)
    End Sub

    ''' <summary>
    ''' Gives each capture a shade that is linearly interpolated from the first gradient colour to
    ''' the second, in channels scaled to 0..1.
    ''' </summary>
    Private Sub btnAutoShade_Click(sender As Object, e As EventArgs) Handles btnAutoShade.Click
        Dim ColorOne As Color = btnGradient1.SelectedColor
        Dim ColorTwo As Color = btnGradient2.SelectedColor
        ' Colour bytes in the range 0..255 are converted to the 0..1 floats passed to
        ' SetShadeColor.
        Dim R1 As Single = ColorOne.R / 255.0F
        Dim G1 As Single = ColorOne.G / 255.0F
        Dim B1 As Single = ColorOne.B / 255.0F
        Dim R2 As Single = ColorTwo.R / 255.0F
        Dim G2 As Single = ColorTwo.G / 255.0F
        Dim B2 As Single = ColorTwo.B / 255.0F
        Dim CaptureCount As Integer = Orion_AdditionalCapture_Count(-1)
        For iCapture As Integer = 0 To CaptureCount - 1
            Dim r, g, b As Single
            ' With a single capture, CaptureCount - 1 would be zero and the division would fail,
            ' so that capture gets the first colour. With zero captures the loop does not run.
            If CaptureCount = 1 Then
                r = R1
                g = G1
                b = B1
            Else
                ' For example, going from black to white with three captures, the red values are
                ' 0, 0.5 and 1.
                r = (R2 - R1) / (CaptureCount - 1) * iCapture + R1
                g = ((G2 - G1) / (CaptureCount - 1)) * iCapture + G1
                b = ((B2 - B1) / (CaptureCount - 1)) * iCapture + B1
            End If
            Dim p As IntPtr = Orion_AdditionalCapture_GetHandle(-1, iCapture)
            Orion_AdditionalCapture_SetShadeColor(p, r, g, b)
        Next
        RefreshMe()
        MainDisplay_RequestRedraw2(TYPE_3D, 0)

    End Sub

    ''' <summary>
    ''' Shifts each capture so the one selected marker lands on its position in the main data at the
    ''' current frame.
    ''' </summary>
    Private Sub btnSnapToMarker_Click(sender As Object, e As EventArgs) Handles btnSnapToMarker.Click


        'Check that only one marker is selected and get it.
        Dim iNumMarkers As Integer = coRTex.Model_GetNumberOfMarkers()
        Dim iOneMarker As Integer = -1
        ' The loop stops with a message as soon as a second selected marker is found, so
        ' iOneMarker holds the single selected index.
        For iMarker As Integer = 0 To iNumMarkers - 1
            If Marker_IsSelected(iMarker) <> 0 Then
                If iOneMarker <> -1 Then
                    MsgBox("More than one marker is selected. Select just one marker.")
                    Exit Sub
                End If
                iOneMarker = iMarker
            End If
        Next
        If iOneMarker = -1 Then
            MsgBox("No markers are selected. One marker must be selected")
            Exit Sub
        End If

        'Get the position of the marker on the current frame
        GetData_SetFrameNumber(Context_GetFrameNumber())
        ' The array has upper bound 2, so it holds X, Y and Z.
        Dim MarkerPosition(2) As Single
        GetData_Marker(iOneMarker, MarkerPosition)
        ' An X value of 9999999 is treated as the marker not being identified in this frame.
        If MarkerPosition(0) = 9999999 Then
            MsgBox("The selected marker is not identified in the current frame. This adjustment can not be made")
            Exit Sub
        End If

        'Go through the captures. Get the marker's frame position in each, figure out the offset and put the offset into the capture.
        Dim ICaptureCount As Integer = Orion_AdditionalCapture_Count(-1)
        For i As Integer = 0 To ICaptureCount - 1
            Dim pCapture As IntPtr = Orion_AdditionalCapture_GetHandle(-1, i)
            ' Making this capture active means the following GetData_Marker call reads the marker
            ' from this capture instead of the main data.
            Orion_AdditionalCapture_SetAsActive(pCapture)
            Dim MarkerPositionThisCapture(2) As Single
            GetData_Marker(iOneMarker, MarkerPositionThisCapture)
            If MarkerPositionThisCapture(0) = 9999999 Then
                Dim sFilename As New StringBuilder(MAX_PATH)
                Orion_AdditionalCapture_GetFileName(pCapture, sFilename)
                MsgBox("The selected marker is not identified in the current frame of " & sFilename.ToString() & ". Skipping this capture.")
            Else
                Dim OneDelta(2) As Single
                ' The offset is the main position minus the capture's position. For example, a
                ' main X of 500 and a capture X of 480 gives an X offset of 20.
                OneDelta(0) = MarkerPosition(0) - MarkerPositionThisCapture(0)
                OneDelta(1) = MarkerPosition(1) - MarkerPositionThisCapture(1)
                OneDelta(2) = MarkerPosition(2) - MarkerPositionThisCapture(2)
                Orion_AdditionalCapture_SetOffset3d(pCapture, OneDelta(0), OneDelta(1), OneDelta(2))
            End If
        Next

        ' After the loop, no capture is left active and the frame number is reset to -1. This
        ' happens only after every capture has been read, so later reads return to the main data.
        Orion_AdditionalCapture_SetAsActive(IntPtr.Zero)
        GetData_SetFrameNumber(-1)
        MainDisplay_RequestRedraw(-1)

    End Sub

    ''' <summary>
    ''' Loads a .caps capture list chosen by the user. The Using block disposes the dialog even when
    ''' the user cancels.
    ''' </summary>
    Private Sub btnLoadList_Click(sender As Object, e As EventArgs) Handles btnLoadList.Click
        Using openFileDialog As OpenFileDialog = New OpenFileDialog
        openFileDialog.Title = "Additional Capture Files"
        openFileDialog.Filter = "Capture File List|*.caps"
        openFileDialog.FilterIndex = 1
        openFileDialog.DefaultExt = ".caps"
        openFileDialog.FileName = ""
        openFileDialog.InitialDirectory = CurDir()
        openFileDialog.Multiselect = False
        openFileDialog.CheckFileExists = True
        openFileDialog.CheckPathExists = True
        openFileDialog.RestoreDirectory = True

        Dim drDialogResult As DialogResult = openFileDialog.ShowDialog(Me)
        If drDialogResult = Windows.Forms.DialogResult.Cancel Then
            Return
        End If

        Dim iErr As Integer
        ' A nonzero result means failure. The details go to the status log, not to this message.
        ' The refreshes below run whether or not the load succeeded.
        iErr = Orion_AdditionalCapture_LoadList(-1, openFileDialog.FileName)
        If iErr <> 0 Then
            MsgBox("Loading the capture list failed." & vbCrLf & "See status log for more information.")
        End If
        MainForm.ctlMainMarkerSetSelector.RefreshMe()
        RefreshMe()
        MainDisplay_RequestRedrawReason(2)
        End Using

    End Sub

    ''' <summary>
    ''' Saves the current capture list to a .caps file. A nonzero result from the native call is
    ''' reported as a failure.
    ''' </summary>
    Private Sub btnSaveList_Click(sender As Object, e As EventArgs) Handles btnSaveList.Click
        Using saveFileDialog As SaveFileDialog = New SaveFileDialog
        saveFileDialog.Title = "Additional Capture Files"
        saveFileDialog.Filter = "Capture File List|*.caps"
        saveFileDialog.FilterIndex = 1
        saveFileDialog.DefaultExt = ".caps"
        saveFileDialog.FileName = ""
        saveFileDialog.InitialDirectory = CurDir()
        saveFileDialog.RestoreDirectory = True

        Dim drDialogResult As DialogResult = saveFileDialog.ShowDialog(Me)
        If drDialogResult = Windows.Forms.DialogResult.Cancel Then
            Return
        End If

        Dim iErr As Integer
        iErr = Orion_AdditionalCapture_SaveList(-1, saveFileDialog.FileName)
        If iErr <> 0 Then
            MsgBox("Saving the capture list failed." & vbCrLf & "See status log for more information.")
        End If
        End Using
    End Sub
    Private Sub gridCaptures_SelectionChanged(sender As Object, e As EventArgs) Handles gridCaptures.SelectionChanged
        RefreshDisplayedObjects()
    End Sub
    ''' <summary>
    ''' Wraps each selected row's capture handle in an AdditionalCapture and shows them together in
    ''' the property grid, so several captures can be edited at once.
    ''' </summary>
    Private Sub RefreshDisplayedObjects()
        Dim lst As New List(Of AdditionalCapture)
        ' The grid's objects are cleared first, so the old wrappers stop being shown before the
        ' new ones are built.
        gridProperties.SelectedObjects = Nothing
        For Each r As DataGridViewRow In gridCaptures.SelectedRows
            Dim p As IntPtr = Orion_AdditionalCapture_GetHandle(-1, r.Index)
            Dim cp As New AdditionalCapture(p)
            ' When a wrapper reports that its displayed properties have changed, this method runs
            ' again and rebuilds every wrapper from the current selection.
            AddHandler cp.DisplayedPropertiesChanged, AddressOf Me.RefreshDisplayedObjects
            lst.Add(cp)
        Next
        gridProperties.SelectedObjects = lst.ToArray()
    End Sub


End Class
