''' <summary>
''' Lets the user choose marker pairs for distance graphs and marker quads for angle graphs, and
''' choose whether position, velocity or acceleration is graphed. Choices are held in two 10-row
''' tables, m_TwoMkrDists and m_FourMkrAngles, in which -1 marks an empty slot. Each marker index is
''' one combined number: plain markers come first, then virtual markers after them. A marker picked
''' in the model reaches this form through SelectionChanged and fills the current grid cell. Every
''' change is sent to the native library by SendDistPairs or SendAngleQuads and shown again by
''' RefreshDistPairs or RefreshAngleQuads. RefreshMe brings the grids, tabs and options back in line
''' after a marker-set change or a SetSetup call.
''' </summary>
Friend Class AnalysisForm
   Inherits SmartForm

   Private IsInitializing As Boolean = True 'to avoid checkchanged events
   ''' <summary>
   ''' Column 0 and column 1 of a pair row, used both in m_TwoMkrDists and in the distance grid.
   ''' Despite the names, both columns hold combined marker indices.
   ''' </summary>
   Private Const COL_NUMS As Short = 0
   Private Const COL_NAMES As Short = 1
   Private Const BLANK_ROWS As Short = 20

   ''' <summary>
   ''' Graph-type codes kept in m_iOptionGraphType and handed to the layout manager. They are
   ''' compared only for equality, so the gaps between the values do not matter here.
   ''' </summary>
   Public Const POSN_DATA As Short = 0
   Public Const VELO_DATA As Short = 4
   Public Const ACCL_DATA As Short = 8
   Public Const DIST_DATA As Short = 12
   Public Const ANGL_DATA As Short = 22

   ''' <summary>
   ''' Number of rows in both tables and in both grids, so a grid row index can be used directly as
   ''' a table row.
   ''' </summary>
   Private Const MAX_ITEMS As Integer = 10
   ''' <summary>
   ''' One row per pair, holding two combined marker indices, with -1 for unset. A row counts as a
   ''' valid pair only when both indices lie in [0, markers + virtual markers).
   ''' </summary>
   Private m_TwoMkrDists(MAX_ITEMS - 1, 1) As Integer
   ''' <summary>
   ''' One row per angle quad, holding four combined marker indices, with -1 for unset.
   ''' </summary>
   Private m_FourMkrAngles(MAX_ITEMS - 1, 3) As Integer

   ''' <summary>
   ''' The marker most recently placed into each column by the selection handlers. They are only
   ''' written in this class.
   ''' </summary>
   Private m_iFirstMarker As Short
   Private m_iSecondMarker As Short
   Private m_iThirdMarker As Short
   Private m_iFourthMarker As Short

   ''' <summary>
   ''' The current graph type, one of the *_DATA codes. It starts at 0, which equals POSN_DATA.
   ''' </summary>
   Private m_iOptionGraphType As Integer

   Public Sub New()
      MyBase.New()

      InitializeComponent()
      Dim i As Integer

      ' Every slot starts empty, so the first refresh shows blank black cells.
      For i = 0 To MAX_ITEMS - 1
         m_TwoMkrDists(i, COL_NUMS) = -1
         m_TwoMkrDists(i, COL_NAMES) = -1
      Next
      For i = 0 To MAX_ITEMS - 1
         m_FourMkrAngles(i, 0) = -1
         m_FourMkrAngles(i, 1) = -1
         m_FourMkrAngles(i, 2) = -1
         m_FourMkrAngles(i, 3) = -1
      Next

      ' The grids are sized to match the tables, because DeletePair, DeleteQuad and the selection
      ' handlers index the tables with grid row numbers.
      Me.TwoMkrDistance_MarkersGrid.RowCount = AnalysisForm.MAX_ITEMS
      Me.FourMkrAngle_MarkersGrid.RowCount = AnalysisForm.MAX_ITEMS

      Combo_Difference.SelectedIndex = 0

      ' Cleared only after setup, so the option CheckedChanged handlers ignore control changes
      ' made while the form is being built.
      IsInitializing = False

      ' Re-runs RefreshMe whenever the main marker set changes, so names and colours are looked up
      ' again against the new marker counts.
      coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf Me.RefreshMe)

   End Sub

   ''' <summary>
   ''' Rebuilds both grids and enables export only while the post-process dashboard is visible. It
   ''' then selects the tab and radio button that match m_iOptionGraphType. Presentation mode
   ''' overrides this and locks the tabs and the export button.
   ''' </summary>
   Public Sub RefreshMe()
      RefreshDistPairs()
      RefreshAngleQuads()

      If MainForm.ctlPostProcessDashBoard.Visible Then
         Me.Button_ExportTsFile.Enabled = True
      Else
         Me.Button_ExportTsFile.Enabled = False
      End If

      Select Case m_iOptionGraphType
         Case POSN_DATA
            Me.Tabs.SelectedIndex = 0
            Me.Option_Pos.Checked = True
         Case VELO_DATA
            Me.Tabs.SelectedIndex = 0
            Me.Option_Vel.Checked = True
         Case ACCL_DATA
            Me.Tabs.SelectedIndex = 0
            Me.Option_Acc.Checked = True
         Case DIST_DATA
            ' ANGL_DATA has no case here, so the current tab is left as it is for angle graphs.
            Me.Tabs.SelectedIndex = 1
         'Skip angles as they do not take OrVelAndAcc Dierence values
      End Select

      If g_ProgramMode = PRESENTATIONMODE Then
         Me.Tabs.Enabled = False
         Me.Button_ExportTsFile.Enabled = False
      End If

      ' Passes CHECKING in place of a frame count and shows whatever the library returns.
      If Combo_Difference.Visible Then
         Me.Combo_Difference.Text = EVaRT_dll_Declarations.OrVelAndAcc_SetDifference(CHECKING)
      End If
   End Sub

   ''' <summary>
   ''' Turns each index into a name by range. Below the marker count it is a model marker. Below
   ''' markers plus virtual markers it is a virtual marker, offset by the marker count. Anything
   ''' higher is looked up by UMarker_GetName with both counts subtracted. For example, with 30
   ''' markers and 5 virtual markers, index 32 is virtual marker 2 and index 37 is UMarker 2. The
   ''' colour is always fetched with the full combined index and converted from an OLE colour.
   ''' </summary>
   Private Sub RefreshDistPairs()
      Dim i As Integer
      Dim j As Integer
      Dim iM1 As Integer
      Dim iNumMarkers As Integer
      Dim iNumVMarkers As Integer
      Dim sText As String
      Dim clr As System.Drawing.Color
      Dim rgb As Integer

      iNumMarkers = EVaRT_dll_Declarations.Model_GetNumberOfMarkers()
      iNumVMarkers = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()

      For i = 0 To AnalysisForm.MAX_ITEMS - 1
         ' One buffer serves both columns of a row. Every name call refills it before it is read.
         Dim sBuf As New Text.StringBuilder(128)

         For j = 0 To 1
            iM1 = m_TwoMkrDists(i, j)
            sText = ""
            clr = Color.Black
            If (iM1) >= 0 Then
               If iM1 < iNumMarkers Then
                  Call EVaRT_dll_Declarations.Model_GetMarkerName(iM1, sBuf)
               ElseIf iM1 < (iNumMarkers + iNumVMarkers) Then
                  Call EVaRT_dll_Declarations.Model_GetVMarkerName(iM1 - iNumMarkers, sBuf)
               Else
                  Call EVaRT_dll_Declarations.UMarker_GetName(iM1 - iNumMarkers - iNumVMarkers, sBuf)
               End If
               sText = sBuf.ToString
               rgb = EVaRT_dll_Declarations.Model_GetMarkerColor(iM1)
               clr = System.Drawing.ColorTranslator.FromOle(rgb)
            End If

            TwoMkrDistance_MarkersGrid.Rows(i).Cells(j).Value = sText
            TwoMkrDistance_MarkersGrid.Rows(i).Cells(j).Style.ForeColor = clr

         Next
      Next

   End Sub

   ''' <summary>
   ''' Unlike pairs, an index at or beyond markers plus virtual markers is shown as a blank black
   ''' cell here, not as a name.
   ''' </summary>
   Private Sub RefreshAngleQuads()
      Dim i As Integer
      Dim j As Integer
      Dim iMarker As Integer
      Dim iNumMarkers As Integer
      Dim iNumVMarkers As Integer
      Dim iNumMarkersAndVMarkers As Integer
      Dim sText As String
      Dim clr As System.Drawing.Color
      Dim rgb As Integer

      iNumMarkers = EVaRT_dll_Declarations.Model_GetNumberOfMarkers()
      iNumVMarkers = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
      iNumMarkersAndVMarkers = iNumMarkers + iNumVMarkers

      For i = 0 To AnalysisForm.MAX_ITEMS - 1
         Dim sBuf As New Text.StringBuilder(128)

         For j = 0 To 3
            iMarker = m_FourMkrAngles(i, j)
            sText = ""
            clr = Color.Black
            If (0 <= iMarker) AndAlso (iMarker < iNumMarkersAndVMarkers) Then
               If iMarker < iNumMarkers Then
                  Call EVaRT_dll_Declarations.Model_GetMarkerName(iMarker, sBuf)
               Else
                  Call EVaRT_dll_Declarations.Model_GetVMarkerName(iMarker - iNumMarkers, sBuf)
               End If
               sText = sBuf.ToString
               rgb = EVaRT_dll_Declarations.Model_GetMarkerColor(iMarker)
               clr = System.Drawing.ColorTranslator.FromOle(rgb)
            End If

            FourMkrAngle_MarkersGrid.Rows(i).Cells(j).Value = sText
            FourMkrAngle_MarkersGrid.Rows(i).Cells(j).Style.ForeColor = clr

         Next
      Next
   End Sub

   ''' <summary>
   ''' Clears the library's pair list and adds every row whose two indices are both not -1, in row
   ''' order, so the library mirrors the table. A row with only one end set is not sent. The
   ''' analysis graphs are then redrawn.
   ''' </summary>
   Private Sub SendDistPairs()
      Dim i As Integer
      Dim iM1 As Integer
      Dim iM2 As Integer
      Dim iNumMarkersAndVMarkers As Integer
      Dim iNumMarkers As Integer
      Dim iNumVMarkers As Integer

      iNumMarkers = EVaRT_dll_Declarations.Model_GetNumberOfMarkers()
      iNumVMarkers = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
      iNumMarkersAndVMarkers = iNumMarkers + iNumVMarkers

      EVaRT_dll_Declarations.AnalysisGraphs_ClearPairs()

      For i = 0 To AnalysisForm.MAX_ITEMS - 1
         iM1 = m_TwoMkrDists(i, 0)
         iM2 = m_TwoMkrDists(i, 1)
         If (iM1 <> -1) AndAlso (iM2 <> -1) Then
            Call EVaRT_dll_Declarations.AnalysisGraphs_AddPair(iM1, iM2)
         End If
      Next

      MainForm.Activate()
      MainForm.RedrawGraphics(TYPE_ANALYSIS_GRAPHS, 0)

   End Sub

   ''' <summary>
   ''' Same pattern as SendDistPairs: a quad is sent only when all four of its indices are set.
   ''' </summary>
   Private Sub SendAngleQuads()
      Dim i As Integer
      Dim iM1 As Integer
      Dim iM2 As Integer
      Dim iM3 As Integer
      Dim iM4 As Integer
      Dim iNumMarkersAndVMarkers As Integer
      Dim iNumMarkers As Integer
      Dim iNumVMarkers As Integer

      iNumMarkers = EVaRT_dll_Declarations.Model_GetNumberOfMarkers()
      iNumVMarkers = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
      iNumMarkersAndVMarkers = iNumMarkers + iNumVMarkers

      EVaRT_dll_Declarations.AnalysisGraphs_ClearAngles()

      For i = 0 To AnalysisForm.MAX_ITEMS - 1
         iM1 = m_FourMkrAngles(i, 0)
         iM2 = m_FourMkrAngles(i, 1)
         iM3 = m_FourMkrAngles(i, 2)
         iM4 = m_FourMkrAngles(i, 3)
         If (iM1 <> -1) AndAlso (iM2 <> -1) AndAlso (iM3 <> -1) AndAlso (iM4 <> -1) Then Call EVaRT_dll_Declarations.AnalysisGraphs_AddAngle(iM1, iM2, iM3, iM4)

      Next

      MainForm.Activate()
      MainForm.RedrawGraphics(TYPE_ANALYSIS_GRAPHS, 0)

   End Sub

   ''' <summary>
   ''' Counts the rows whose two indices both fall within the combined marker and virtual-marker
   ''' range. This range test is stricter than the -1 test used by SendDistPairs.
   ''' </summary>
   Public Function GetNumberOfPairs() As Integer
      Dim iM1 As Integer
      Dim iM2 As Integer
      Dim i As Integer
      Dim iNumMarkersAndVMarkers As Integer
      Dim iNumMarkers As Integer
      Dim iNumVMarkers As Integer
      Dim iNumPairs As Integer

      iNumMarkers = EVaRT_dll_Declarations.Model_GetNumberOfMarkers()
      iNumVMarkers = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
      iNumMarkersAndVMarkers = iNumMarkers + iNumVMarkers
      iNumPairs = 0

      For i = 0 To AnalysisForm.MAX_ITEMS - 1

         iM1 = m_TwoMkrDists(i, 0)
         iM2 = m_TwoMkrDists(i, 1)

         If (0 <= iM1) AndAlso (iM1 < iNumMarkersAndVMarkers) AndAlso (0 <= iM2) AndAlso (iM2 < iNumMarkersAndVMarkers) Then
            iNumPairs = iNumPairs + 1
         End If
      Next

      GetNumberOfPairs = iNumPairs

   End Function

   Public Function GetNumberOfQuads() As Integer
      Dim iM1 As Integer
      Dim iM2 As Integer
      Dim iM3 As Integer
      Dim iM4 As Integer
      Dim i As Integer
      Dim iNumMarkersAndVMarkers As Integer
      Dim iNumMarkers As Integer
      Dim iNumVMarkers As Integer
      Dim iNumQuads As Integer

      iNumMarkers = EVaRT_dll_Declarations.Model_GetNumberOfMarkers()
      iNumVMarkers = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
      iNumMarkersAndVMarkers = iNumMarkers + iNumVMarkers
      iNumQuads = 0

      For i = 0 To AnalysisForm.MAX_ITEMS - 1
         iM1 = m_FourMkrAngles(i, 0)
         iM2 = m_FourMkrAngles(i, 1)
         iM3 = m_FourMkrAngles(i, 2)
         iM4 = m_FourMkrAngles(i, 3)
         If (0 <= iM1) AndAlso (iM1 < iNumMarkersAndVMarkers) AndAlso
            (0 <= iM2) AndAlso (iM2 < iNumMarkersAndVMarkers) AndAlso
            (0 <= iM3) AndAlso (iM3 < iNumMarkersAndVMarkers) AndAlso
            (0 <= iM4) AndAlso (iM4 < iNumMarkersAndVMarkers) Then
            iNumQuads = iNumQuads + 1
         End If
      Next

      GetNumberOfQuads = iNumQuads

   End Function

   ''' <summary>
   ''' iPair is a zero-based position among valid rows only, so empty rows are skipped. For example,
   ''' if only rows 0 and 3 are valid, iPair 1 returns row 3. If iPair is not below the valid count,
   ''' the outputs keep the caller's values.
   ''' </summary>
   Public Sub GetPair(ByVal iPair As Integer, ByRef iM1_Out As Integer, ByRef iM2_Out As Integer)
      Dim iM1 As Integer
      Dim iM2 As Integer
      Dim i As Integer
      Dim iNumMarkersAndVMarkers As Integer
      Dim iNumMarkers As Integer
      Dim iNumVMarkers As Integer
      Dim iThisPair As Integer

      iNumMarkers = EVaRT_dll_Declarations.Model_GetNumberOfMarkers()
      iNumVMarkers = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
      iNumMarkersAndVMarkers = iNumMarkers + iNumVMarkers
      iThisPair = 0

      For i = 0 To AnalysisForm.MAX_ITEMS - 1
         iM1 = m_TwoMkrDists(i, 0)
         iM2 = m_TwoMkrDists(i, 1)
         If (0 <= iM1) AndAlso (iM1 < iNumMarkersAndVMarkers) AndAlso (0 <= iM2) AndAlso (iM2 < iNumMarkersAndVMarkers) Then
            If iThisPair = iPair Then
               iM1_Out = iM1
               iM2_Out = iM2
               Exit For
            Else
               iThisPair = iThisPair + 1
            End If
         End If
      Next

   End Sub

   ''' <summary>
   ''' iQuad is counted among valid quad rows only, in the same way as GetPair. The outputs are left
   ''' unchanged when no such quad exists.
   ''' </summary>
   Public Sub GetQuad(ByVal iQuad As Integer, ByRef iM1_Out As Integer, ByRef iM2_Out As Integer, ByRef iM3_Out As Integer, ByRef iM4_Out As Integer)
      Dim iM1 As Integer
      Dim iM2 As Integer
      Dim iM3 As Integer
      Dim iM4 As Integer
      Dim i As Integer
      Dim iNumMarkersAndVMarkers As Integer
      Dim iNumMarkers As Integer
      Dim iNumVMarkers As Integer
      Dim iThisQuad As Integer

      iNumMarkers = EVaRT_dll_Declarations.Model_GetNumberOfMarkers()
      iNumVMarkers = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
      iNumMarkersAndVMarkers = iNumMarkers + iNumVMarkers
      iThisQuad = 0

      For i = 0 To AnalysisForm.MAX_ITEMS - 1
         iM1 = m_FourMkrAngles(i, 0)
         iM2 = m_FourMkrAngles(i, 1)
         iM3 = m_FourMkrAngles(i, 2)
         iM4 = m_FourMkrAngles(i, 3)
         If (0 <= iM1) AndAlso (iM1 < iNumMarkersAndVMarkers) AndAlso
             (0 <= iM2) AndAlso (iM2 < iNumMarkersAndVMarkers) AndAlso
             (0 <= iM3) AndAlso (iM3 < iNumMarkersAndVMarkers) AndAlso
             (0 <= iM4) AndAlso (iM4 < iNumMarkersAndVMarkers) Then
            If iThisQuad = iQuad Then
               iM1_Out = iM1
               iM2_Out = iM2
               iM3_Out = iM3
               iM4_Out = iM4
               Exit For
            Else
               iThisQuad = iThisQuad + 1
            End If
         End If
      Next

   End Sub

   ''' <summary>
   ''' The new pair goes into the first row that does not hold a valid pair. When all 10
   ''' are counted, nothing is stored but the list is still re-sent and redrawn. iPair needs at
   ''' least two elements.
   ''' </summary>
   Public Sub AddPair(ByVal iPair() As Integer)
      Dim iNumPairs As Integer
      Dim iRow As Integer

      iNumPairs = GetNumberOfPairs()
      If iNumPairs < AnalysisForm.MAX_ITEMS Then
         iRow = 0
         ' Stops at the first row that is not a valid pair. The count being below MAX_ITEMS
         ' guarantees such a row exists, so iRow stays within the table.
         While IsValidPairRow(iRow)
            iRow = iRow + 1
         End While
         m_TwoMkrDists(iRow, 0) = iPair(0)
         m_TwoMkrDists(iRow, 1) = iPair(1)

      End If
      ' Runs even when the table was full, so the library and the grid are resynced either way.
      SendDistPairs()
      RefreshDistPairs()

   End Sub

   ''' <summary>
   ''' Uses the same range test as GetNumberOfPairs, so the two agree on which rows are free.
   ''' </summary>
   Private Function IsValidPairRow(ByVal i As Integer) As Boolean
      Dim iNumMarkersAndVMarkers As Integer = EVaRT_dll_Declarations.Model_GetNumberOfMarkers() + EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
      Return (0 <= m_TwoMkrDists(i, 0)) AndAlso (m_TwoMkrDists(i, 0) < iNumMarkersAndVMarkers) AndAlso (0 <= m_TwoMkrDists(i, 1)) AndAlso (m_TwoMkrDists(i, 1) < iNumMarkersAndVMarkers)
   End Function

   ''' <summary>
   ''' The new quad goes into the row whose index equals the current valid-quad count. iQuad needs at least four elements.
   ''' </summary>
   Public Sub AddQuad(ByVal iQuad() As Integer)
      Dim iNumQuads As Integer

      iNumQuads = GetNumberOfQuads()
      If iNumQuads < AnalysisForm.MAX_ITEMS Then
         m_FourMkrAngles(iNumQuads, 0) = iQuad(0)
         m_FourMkrAngles(iNumQuads, 1) = iQuad(1)
         m_FourMkrAngles(iNumQuads, 2) = iQuad(2)
         m_FourMkrAngles(iNumQuads, 3) = iQuad(3)

      End If
      SendAngleQuads()
      RefreshAngleQuads()

   End Sub

   ''' <summary>
   ''' Each DeletePair call already sends and refreshes. The final pair of calls runs once more
   ''' after all rows are -1.
   ''' </summary>
   Public Sub ClearPairs()
      Dim i As Integer

      For i = 0 To AnalysisForm.MAX_ITEMS - 1
         DeletePair(i)
      Next

      SendDistPairs()
      RefreshDistPairs()

   End Sub

   Public Sub ClearQuads()
      Dim i As Integer

      For i = 0 To AnalysisForm.MAX_ITEMS - 1
         DeleteQuad(i)
      Next

      SendAngleQuads()
      RefreshAngleQuads()

   End Sub

   ''' <summary>
   ''' iPair is a table row, which is also a grid row. Both ends are reset to -1 before sending, so
   ''' the library drops this pair.
   ''' </summary>
   Private Sub DeletePair(ByVal iPair As Integer)
      m_TwoMkrDists(iPair, 0) = -1
      m_TwoMkrDists(iPair, 1) = -1

      SendDistPairs()
      RefreshDistPairs()

   End Sub

   ''' <summary>
   ''' Resets all four slots of the row to -1, then resends and refreshes so the library drops this
   ''' angle.
   ''' </summary>
   Private Sub DeleteQuad(ByVal iQuad As Integer)
      m_FourMkrAngles(iQuad, 0) = -1
      m_FourMkrAngles(iQuad, 1) = -1
      m_FourMkrAngles(iQuad, 2) = -1
      m_FourMkrAngles(iQuad, 3) = -1

      SendAngleQuads()
      RefreshAngleQuads()

   End Sub

   ''' <summary>
   ''' Raises IsInitializing so that radio buttons checked by RefreshMe do not write layout flags or
   ''' redraw. The previous value is then restored rather than forced to False. nFrames is written
   ''' into the combo as text.
   ''' </summary>
   Public Sub SetSetup(ByVal iGraphType As Integer, ByVal bRes As Boolean, ByVal nFrames As Integer)
      Dim OldValue As Boolean = IsInitializing
      IsInitializing = True

      m_iOptionGraphType = iGraphType
      Me.Combo_Difference.Text = nFrames
      RefreshMe()

      IsInitializing = OldValue
   End Sub

   ''' <summary>
   ''' Reads the frame count back by converting the combo text with CInt, which raises an error if
   ''' the text is not numeric.
   ''' </summary>
   Public Sub GetSetup(ByRef iGraphType As Integer, ByRef bRes As Boolean, ByRef nFrames As Integer)

      iGraphType = m_iOptionGraphType
      nFrames = CInt(Me.Combo_Difference.Text)

   End Sub

   ''' <summary>
   ''' Exports the analysis data to a .ts file chosen in the main form's save dialog, using the
   ''' current export options.
   ''' </summary>
   Private Sub Button_ExportTsFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_ExportTsFile.Click

      Dim sFileNameIn As String
      Dim sFileNameOut As String
      Dim sBuf As New Text.StringBuilder(256)

      ' Any runtime error jumps to PIG, which shows the error message and ends the handler.
      On Error GoTo PIG

      ' A marker set must be selected before exporting.
      If Not EVaRT_dll_Declarations.MMS_IsSet() Then
         MsgBox("No selected MarkerSet.")
         Return
      End If

      ' The default file name is derived from the main marker set with a "ts" extension.
      sFileNameIn = BuildMainMarkerSetExportDataFileName("ts", True)
      MainForm.DialogSave.Title = "Export .ts File"
      MainForm.DialogSave.Filter = "Analysis (.ts) Files|*.ts"
      MainForm.DialogSave.FilterIndex = 1
      MainForm.DialogSave.DefaultExt = ".ts"
      MainForm.DialogSave.FileName = sFileNameIn
      ' Starts in the remembered export directory when the option asks for it, otherwise in the
      ' process's current directory.
      If ExportOptionsForm.m_Options.bUseExportDir Then
         MainForm.DialogSave.InitialDirectory = MainForm.ExportsDir
      Else
         MainForm.DialogSave.InitialDirectory = CurDir()
      End If
      MainForm.DialogOpen.RestoreDirectory = True

      If MainForm.DialogSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
      sFileNameOut = MainForm.DialogSave.FileName

      'Base track file view requirements on current settings
      Call EVaRT_dll_Declarations.TrackFileOutput_UpdateParams(ExportOptionsForm.m_Options.bSaveNamedMarkers, ExportOptionsForm.m_Options.bSaveVirtualMarkers, ExportOptionsForm.m_Options.bSaveUnnamedMarkers)

      'Track the export directory
      Call EVaRT_dll_Declarations.Filename_GetDirectory(sFileNameOut, sBuf)
      ' Remembers the chosen folder, which becomes the starting directory on the next export when
      ' bUseExportDir is set.
      MainForm.ExportsDir = sBuf.ToString()

      'Export
      Call EVaRT_dll_Declarations.Export_AnalysisFile(sFileNameOut, ExportOptionsForm.m_Options.bSaveAllFrames, ExportOptionsForm.m_Options.bAutoSelectFrames)

      Exit Sub
PIG:
      MsgBox("Export failed: " & Err.Description)
   End Sub

   ''' <summary>
   ''' The combo text is converted to an integer by implicit conversion and sent to the library as
   ''' the frame difference, then the graphs are redrawn.
   ''' </summary>
   Private Sub Combo_Difference_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_Difference.SelectedIndexChanged
      Dim iDiff As Integer

      iDiff = Me.Combo_Difference.Text
      Call EVaRT_dll_Declarations.OrVelAndAcc_SetDifference(iDiff)
      MainForm.Activate()
      MainForm.RedrawGraphics(TYPE_ANALYSIS_GRAPHS, 0)

   End Sub

   ''' <summary>
   ''' Delete clears the current row of the grid that matches the graph type: pairs for DIST_DATA
   ''' and quads for ANGL_DATA. For other graph types the key is ignored.
   ''' </summary>
   Private Sub AnalysisForm_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      Dim KeyCode As Short = eventArgs.KeyCode
      Dim Shift As Short = eventArgs.KeyData \ &H10000

      If KeyCode = System.Windows.Forms.Keys.Delete Then
         If m_iOptionGraphType = DIST_DATA Then
            Dim iRow = TwoMkrDistance_MarkersGrid.CurrentRow
            If (iRow IsNot Nothing) Then
               DeletePair(iRow.Index)
            End If

         ElseIf m_iOptionGraphType = ANGL_DATA Then
            Dim iRow = FourMkrAngle_MarkersGrid.CurrentRow
            If (iRow IsNot Nothing) Then
               DeleteQuad(iRow.Index)
            End If
         End If
      End If

   End Sub

   ''' <summary>
   ''' After RefreshMe, the tab handler is called directly, so m_iOptionGraphType and the layout
   ''' flag follow the visible tab even when the tab index did not change.
   ''' </summary>
   Protected Overrides Sub RefreshForLoadOrPop()
      RefreshMe()

      MainForm.Activate()
      MainForm.RedrawGraphics(TYPE_ANALYSIS_GRAPHS, 0)

      SSTab1_SelectedIndexChanged(Tabs, New System.EventArgs())
   End Sub

   ''' <summary>
   ''' Called from outside when the model selection changes. It acts only when the form is shown and
   ''' not minimized. Tab 1 feeds the distance grid and tab 2 feeds the angle grid, while tab 0
   ''' ignores selections.
   ''' </summary>
   Public Sub SelectionChanged()
      If Me.Visible = False Then Exit Sub
      If Me.WindowState = Windows.Forms.FormWindowState.Minimized Then Exit Sub

      Select Case Tabs.SelectedIndex
         Case 1
            SelectionChanged_TwoMkrDist_Grid()
         Case 2
            SelectionChanged_FourMkrAngle_Grid()
      End Select
   End Sub

   ''' <summary>
   ''' Takes the first selected marker, scanning plain markers first and then virtual markers, which
   ''' are offset by the marker count. It writes that marker into the current cell and moves the
   ''' cursor: column 0 moves to column 1 on the same row, and column 1 moves to column 0 on the
   ''' next row. The model selection is cleared at the end, so the next pick starts with nothing
   ''' selected.
   ''' </summary>
   Private Sub SelectionChanged_TwoMkrDist_Grid()
      Dim iWhichCol As Integer
      Dim i As Integer
      Dim iNumMarkers As Integer
      Dim iNumVMarkers As Integer
      Dim iSelectedMarker As Integer = -1
      Dim iRow As Integer
      Dim iNextCol As Integer
      Dim iNextRow As Integer

      iNumMarkers = EVaRT_dll_Declarations.Model_GetNumberOfMarkers()
      iNumVMarkers = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
      For i = 0 To iNumMarkers
         If EVaRT_dll_Declarations.Marker_IsSelected(i) Then
            iSelectedMarker = i
            Exit For
         End If
      Next
      If iSelectedMarker = -1 Then
         For i = 0 To iNumVMarkers
            If EVaRT_dll_Declarations.VMarker_IsSelected(i) Then
               iSelectedMarker = i + iNumMarkers
               Exit For
            End If
         Next
      End If
      If iSelectedMarker = -1 Then Exit Sub


      ' With no current cell, picks start at row 0, column 0.
      If (TwoMkrDistance_MarkersGrid.CurrentCell Is Nothing) Then
         TwoMkrDistance_MarkersGrid.CurrentCell = TwoMkrDistance_MarkersGrid.Item(0, 0)
      End If

      iWhichCol = TwoMkrDistance_MarkersGrid.CurrentCell.ColumnIndex
      iRow = TwoMkrDistance_MarkersGrid.CurrentCell.RowIndex

      Select Case iWhichCol
         Case COL_NUMS
            m_iFirstMarker = iSelectedMarker
            iNextRow = iRow
            iNextCol = COL_NAMES
         Case COL_NAMES
            m_iSecondMarker = iSelectedMarker
            iNextRow = iRow + 1
            iNextCol = COL_NUMS
      End Select

      ' The table is updated before sending, so a pair goes to the library as soon as its second
      ' end is filled.
      m_TwoMkrDists(iRow, iWhichCol) = iSelectedMarker

      SendDistPairs()

      ' On the last row, moving to the next row would leave the grid, so the current cell stays
      ' where it is.
      If iNextRow < Me.TwoMkrDistance_MarkersGrid.RowCount Then
         Me.TwoMkrDistance_MarkersGrid.CurrentCell = TwoMkrDistance_MarkersGrid.Item(iNextCol, iNextRow)
      End If

      RefreshDistPairs()

      EVaRT_dll_Declarations.Model_SelectNone()
   End Sub

   ''' <summary>
   ''' Works like the distance version across four columns: 0 to 1 to 2 to 3 on the same row, then
   ''' column 0 of the next row.
   ''' </summary>
   Private Sub SelectionChanged_FourMkrAngle_Grid()
      Dim iWhichCol As Integer
      Dim i As Integer
      Dim iNumMarkers As Integer
      Dim iNumVMarkers As Integer
      Dim iSelectedMarker As Integer = -1
      Dim iRow As Integer
      Dim iNextCol As Integer
      Dim iNextRow As Integer

      iNumMarkers = EVaRT_dll_Declarations.Model_GetNumberOfMarkers()
      iNumVMarkers = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
      For i = 0 To iNumMarkers
         If EVaRT_dll_Declarations.Marker_IsSelected(i) Then
            iSelectedMarker = i
            Exit For
         End If
      Next
      If iSelectedMarker = -1 Then
         For i = 0 To iNumVMarkers
            If EVaRT_dll_Declarations.VMarker_IsSelected(i) Then
               iSelectedMarker = i + iNumMarkers
               Exit For
            End If
         Next
      End If
      If iSelectedMarker = -1 Then Exit Sub

      If (FourMkrAngle_MarkersGrid.CurrentCell Is Nothing) Then
         FourMkrAngle_MarkersGrid.CurrentCell = FourMkrAngle_MarkersGrid.Item(0, 0)
      End If

      iWhichCol = FourMkrAngle_MarkersGrid.CurrentCell.ColumnIndex
      iRow = FourMkrAngle_MarkersGrid.CurrentCell.RowIndex

      Select Case iWhichCol
         Case 3 'Fourth
            m_iFourthMarker = iSelectedMarker
            iWhichCol = 3
            iNextCol = 0
            iNextRow = iRow + 1
         Case 2 'Third
            m_iThirdMarker = iSelectedMarker
            iWhichCol = 2
            iNextCol = 3
            iNextRow = iRow
         Case 1 'Second
            m_iSecondMarker = iSelectedMarker
            iWhichCol = 1
            iNextCol = 2
            iNextRow = iRow
         Case 0 'First
            m_iFirstMarker = iSelectedMarker
            iWhichCol = 0
            iNextCol = 1
            iNextRow = iRow
      End Select

      ' The quad reaches the library only once all four of its slots are set, because
      ' SendAngleQuads skips rows that contain -1.
      m_FourMkrAngles(iRow, iWhichCol) = iSelectedMarker

      SendAngleQuads()

      If iNextRow < Me.FourMkrAngle_MarkersGrid.RowCount Then
         Me.FourMkrAngle_MarkersGrid.CurrentCell = FourMkrAngle_MarkersGrid.Item(iNextCol, iNextRow)
      End If

      RefreshAngleQuads()

      EVaRT_dll_Declarations.Model_SelectNone()

   End Sub

   ''' <summary>
   ''' Only the button that becomes checked acts. The button being unchecked in the same group
   ''' returns early, so each switch stores one flag and redraws once.
   ''' </summary>
   Private Sub Option_Pos_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option_Pos.CheckedChanged
      If IsInitializing Then Exit Sub
      If eventSender.Checked Then
         If Not Option_Pos.Checked Then Exit Sub

         m_LayoutManager.SetFlagValue(MAX_ITEMS, "DataTypeToGraph", POSN_DATA, "UI")
         m_iOptionGraphType = POSN_DATA
         MainForm.Activate()
         MainForm.RedrawGraphics(TYPE_ANALYSIS_GRAPHS, 0)
      End If
   End Sub

   Private Sub Option_Vel_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option_Vel.CheckedChanged
      If IsInitializing Then Exit Sub
      If eventSender.Checked Then
         If Not Option_Vel.Checked Then Exit Sub

         m_LayoutManager.SetFlagValue(MAX_ITEMS, "DataTypeToGraph", VELO_DATA, "UI")
         m_iOptionGraphType = VELO_DATA
         MainForm.Activate()
         MainForm.RedrawGraphics(TYPE_ANALYSIS_GRAPHS, 0)
      End If
   End Sub

   Private Sub Option_Acc_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option_Acc.CheckedChanged
      If IsInitializing Then Exit Sub
      If eventSender.Checked Then
         If Not Option_Acc.Checked Then Exit Sub

         m_LayoutManager.SetFlagValue(MAX_ITEMS, "DataTypeToGraph", ACCL_DATA, "UI")
         m_iOptionGraphType = ACCL_DATA
         MainForm.Activate()
         MainForm.RedrawGraphics(TYPE_ANALYSIS_GRAPHS, 0)
      End If
   End Sub

   ''' <summary>
   ''' Sentinel passed to OrVelAndAcc_SetDifference instead of a frame count, so that the returned
   ''' value can be displayed.
   ''' </summary>
   Private Const CHECKING As Integer = -99

   Private Sub ShowXYZControls()

      Combo_Difference.Text = EVaRT_dll_Declarations.OrVelAndAcc_SetDifference(CHECKING)

   End Sub

   ''' <summary>
   ''' On tab 0 the graph type comes from whichever radio button is checked. If none is checked,
   ''' nValue stays 0, which is POSN_DATA. Tabs 1 and 2 map to DIST_DATA and ANGL_DATA. The result
   ''' is stored both in the layout manager and in m_iOptionGraphType.
   ''' </summary>
   Private Sub SSTab1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tabs.SelectedIndexChanged
      Dim nValue As Integer = Nothing

      ' Set which type graph

      If Tabs.SelectedIndex = 0 Then
         ShowXYZControls()
         If Option_Pos.Checked Then nValue = POSN_DATA
         If Option_Vel.Checked Then nValue = VELO_DATA
         If Option_Acc.Checked Then nValue = ACCL_DATA

      ElseIf Tabs.SelectedIndex = 1 Then
         nValue = DIST_DATA
      ElseIf Tabs.SelectedIndex = 2 Then
         nValue = ANGL_DATA
      End If

      m_LayoutManager.SetFlagValue(MAX_ITEMS, "DataTypeToGraph", nValue, "UI")
      m_iOptionGraphType = nValue
   End Sub

   Protected Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
      ' Shows the "Frames" value that WriteExtras saves.
      Combo_Difference.Text = reader.ReadValue("Frames", 3)
   End Sub

   Protected Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)
      ' CInt raises an error if the combo does not hold a number.
      writer.WriteValue("Frames", CInt(Combo_Difference.Text))
   End Sub
End Class
