' Handles model editing menu actions and converts mouse positions to frames. ModelEditTools either
' opens VMdefnForm (Initializer first, then LoadOrPop) or calls EVaRT_dll_Declarations directly to
' add virtual marker definitions, delete or select links, and change the skeleton. The Calcium and
' SkB actions point the capture outline at selected type 4 and a named property. MouseHandlerTools
' maps a pixel to a frame inside the loaded low/high range, and it widens that range toward the
' mouse for as long as a caller's flag stays true. Option Compare Text makes the string
' comparisons below case-insensitive.
Option Compare Text

Imports DevComponents.DotNetBar

Module ModelEditTools
    'Start of MvV-new menu actions---------------------------------------------
    Friend Sub AddVMarker(ByVal iVMarker As Integer)
        'Called from CreateAction on Main form for Construct>Model>New V Marker
        With VMdefnForm
            ' Initializer has to run before LoadOrPop so the form opens in Adding mode for the
            ' given index.
            .Initializer(.Actions.Adding, iVMarker)
            .LoadOrPop(Nothing)
        End With
    End Sub


    Friend Sub AddVMarker_EMR(ByVal iVMarker As Integer)
        'Called from CreateAction on Main form for Construct>Model>New V Marker>EMR
        Dim iNewM As Integer = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
        ' The index equals the current count, so the definition is appended. These helpers differ
        ' only in the name and the third argument (6, 8, 10, 9).
        EVaRT_dll_Declarations.Model_AddVMdefinition(iNewM, "V_EMR", 6, -1, -1, -1, 0, 0, 0, -1)
    End Sub

    Friend Sub AddVMarker_RelativeToBone(ByVal iVMarker As Integer)
        'Called from CreateAction on Main form for Construct>Model>New V Marker>RelativeToBone
        Dim iNewM As Integer = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
        ' + binds tighter than &, so the name is 1-based: with 3 existing markers, index 3 is
        ' named "V_4".
        EVaRT_dll_Declarations.Model_AddVMdefinition(iNewM, "V_" & iNewM + 1, 8, -1, -1, -1, 0, 0, 0, -1)
    End Sub

    Friend Sub AddVMarker_BackCalcFromBone(ByVal iVMarker As Integer)
        'Called from CreateAction on Main form for Construct>Model>New V Marker>BackCalculateFromBone
        Dim iNewM As Integer = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
        EVaRT_dll_Declarations.Model_AddVMdefinition(iNewM, "V_" & iNewM + 1, 10, -1, -1, -1, 0, 0, 0, -1)
    End Sub

    Friend Sub AddVMarker_Fixed(ByVal iVMarker As Integer)
        'Called from CreateAction on Main form for Construct>Model>New V Marker>New Fixed Marker
        Dim iNewM As Integer = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()
        EVaRT_dll_Declarations.Model_AddVMdefinition(iNewM, "V_" & iNewM + 1, 9, -1, -1, -1, 0, 0, 0, -1)
        With VMdefnForm
            ' The fixed marker is the only variant that is opened for editing right away, on the
            ' index it was just given.
            .Initializer(.Actions.Editing, iNewM)
            .LoadOrPop(Nothing)
        End With
    End Sub

    Friend Sub EditVMarker(ByVal iVMarker As Integer)
        'Called from CreateAction for Construct>Model>Edit V Marker>x
        With VMdefnForm
            .Initializer(.Actions.Editing, iVMarker)
            .LoadOrPop(Nothing)
        End With
    End Sub

    'End of MvV-new menu actions---------------------------------------------

    Friend Sub DeleteAllLinks()
        Dim iResp = MsgBox("OK to delete all links?", MsgBoxStyle.OkCancel)
        ' The links are deleted only on OK. Cancel leaves them as they are.
        If iResp = MsgBoxResult.Ok Then EVaRT_dll_Declarations.Model_DeleteAllLinks()
    End Sub

    Friend Sub SelectAllLinks()
        EVaRT_dll_Declarations.Model_SelectAllLinks(True)
    End Sub
    Friend Sub InsertSkBSegment(ByVal iSeg As Integer)
        EVaRT_dll_Declarations.Skeleton_InsertSegment(iSeg)
    End Sub

    Friend Sub DeleteSkeleton()
        Dim iResp = MsgBox("OK to delete the Skeleton Definition?", MsgBoxStyle.OkCancel)
        ' The skeleton definition is deleted only on OK.
        If iResp = MsgBoxResult.Ok Then EVaRT_dll_Declarations.Skeleton_DeleteModel()
    End Sub
    ''' <summary>
    ''' Parses the text after the last "-" as a number, adds one, and keeps the prefix with its
    ''' dash. For example, "MyNewSegment-1" gives iPos 13, suffix "1", then 2, then
    ''' "MyNewSegment-2". If the suffix is not numeric, the exception is shown and Nothing is
    ''' returned.
    ''' </summary>
    Private Function GetUniqueName(ByRef strOriginalName As String) As String
        Dim strNewName As String = Nothing
        Try
            Dim iPos As Integer = InStrRev(strOriginalName, "-", , CompareMethod.Text)
            Dim strNumber As String = Right(strOriginalName, Len(strOriginalName) - iPos)
            strNumber = CDbl(strNumber) + 1
            strNewName = Left(strOriginalName, iPos)
            strNewName = strNewName & strNumber
        Catch ex As Exception
            MessageBox.Show("GetUniqueName exception = " & ex.ToString)
        End Try
        Return strNewName
    End Function
    ''' <summary>
    ''' Starts from "MyNewSegment-1" and scans all segment names. On a match it bumps the suffix and
    ''' rescans from the first segment, until a full pass finds no match. The match is
    ''' case-insensitive because of Option Compare Text.
    ''' </summary>
    Private Function CreateUniqueSegmentName() As String
        Dim strSegmentName = New System.Text.StringBuilder()
        Dim strUniqueName As String
        Dim strTempName As String = Nothing
        Try
            strTempName = "MyNewSegment-1"
            Dim bNameMatches As Boolean
            Do
                bNameMatches = False
                Dim i, iLen As Integer
                For i = 0 To EVaRT_dll_Declarations.Skeleton_GetNumberOfSegments() - 1
                    ' The call fills the builder and returns the name length, and Left trims the
                    ' builder text to that length.
                    iLen = EVaRT_dll_Declarations.Skeleton_GetSegmentName(i, strSegmentName)
                    strUniqueName = Left(strSegmentName.ToString, iLen)
                    If strUniqueName = strTempName Then
                        bNameMatches = True
                        ' The matched segment name is bumped. It equals strTempName apart from
                        ' letter case.
                        strTempName = GetUniqueName(strUniqueName)
                        Exit For
                    End If
                Next
            Loop While bNameMatches = True
        Catch ex As Exception
            MessageBox.Show("CreateUniqueSegmentName exception = " & ex.ToString)
        End Try
        Return strTempName
    End Function
    Public Sub CreateLinkages()
        ' Returns early if the popup is already showing, so a repeated command does not reload it.
        If CreateLinksPopup.Visible = True Then Exit Sub
        ' The selection is cleared, the main form is told, and a redraw is requested before the
        ' popup opens.
        EVaRT_dll_Declarations.Model_SelectNone()
        MainForm.SelectionChanged()
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
        CreateLinksPopup.LoadOrPop(Nothing)
    End Sub


    Public Sub InsertSubRegion(ByVal iAt As Integer)
        EVaRT_dll_Declarations.Nail_InsertSubRegion(iAt)
    End Sub


    Public Sub DeleteSubRegion()

    End Sub
    Public Sub ME_CalciumTranslate()
        With MainForm.ctlCaptureOutline
            ' Type 4 plus a property name decide which entry the capture outline selects. The
            ' Calcium and SkB subs below follow the same pattern.
            .SetSelectedType(4)
            .SetSelectedProperty("Translation")
        End With
    End Sub
    Public Sub ME_CalciumRotationAxis()
        With MainForm.ctlCaptureOutline
            .SetSelectedType(4)
            .SetSelectedProperty("Rotation Axis")
        End With
    End Sub

    Public Sub ME_CalciumRotationAngle()
        With MainForm.ctlCaptureOutline
            .SetSelectedType(4)
            .SetSelectedProperty("Rotation Angle")
        End With
    End Sub
    Public Sub ME_CalciumAttachments()
        With MainForm.ctlCaptureOutline
            .SetSelectedType(4)
            .SetSelectedProperty("Attachments")
        End With
    End Sub


    Public Sub ME_CalciumJointEditor()
        With MainForm.ctlCaptureOutline
            .SetSelectedType(4)
            .SetSelectedProperty("Joint Type")
        End With
    End Sub

    Public Sub ME_SkBRXOffset()
        With MainForm.ctlCaptureOutline
            .SetSelectedType(4)
            .SetSelectedProperty("RX Offset")
        End With
    End Sub

    Public Sub ME_SkBRYOffset()
        With MainForm.ctlCaptureOutline
            .SetSelectedType(4)
            .SetSelectedProperty("RY Offset")
        End With
    End Sub

    Public Sub ME_SkBRZOffset()
        With MainForm.ctlCaptureOutline
            .SetSelectedType(4)
            .SetSelectedProperty("RZ Offset")
        End With
    End Sub

End Module

Module MouseHandlerTools
    Friend Function PixelToFrameNumber(ByVal iGraphWidth As Integer, ByVal iPixel As Integer) As Integer
        Dim iLo, iHi, iCalcFrame As Integer
        iLo = EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()
        iHi = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame()
        ' The multiplication runs before the integer division. For example, lo 100, hi 300, width
        ' 400 and pixel 200 give 100 + 200*200\400 = 200. iGraphWidth must be nonzero.
        iCalcFrame = iLo + iPixel * (iHi - iLo) \ iGraphWidth
        ' Pixels beyond the graph edges are clamped to the range ends.
        If iCalcFrame > iHi Then iCalcFrame = iHi
        If iCalcFrame < iLo Then iCalcFrame = iLo
        Return iCalcFrame
    End Function

    Friend Sub MiddleMouse_StretchVisibleRange_Loop(ByRef iLeft As Int16, ByRef iRight As Int16, ByRef this_x As Int32, ByRef bUserIsAdjustingSelectedFrameRange As Boolean)
        On Error GoTo L0
        Dim iStep, iLoFrame, iHiFrame As Integer
        Dim iNumberOfFrames As Integer = EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames()
        ' The loop ends only when the ByRef flag becomes False. That can only happen while
        ' DoEvents lets other handlers run.
        Do While bUserIsAdjustingSelectedFrameRange
            iLoFrame = EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()
            iHiFrame = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame()
            If this_x > iRight Then 'move hi end out
                ' Each pass moves the high end by one frame per 15 pixels past the right edge. For
                ' example, 45 px gives 3 frames.
                iStep = (this_x - iRight) \ 15
                ' Keeps the high frame no higher than NumberOfFrames - 1.
                If iHiFrame + iStep >= iNumberOfFrames Then iStep = iNumberOfFrames - iHiFrame - 1
                EVaRT_dll_Declarations.LoadedTracks_SetHighFrame(iHiFrame + iStep)
                ' The loaded-track range and the post range are moved together so they stay equal.
                EVaRT_dll_Declarations.Post_SetRangeHi(iHiFrame + iStep)
                If SystemSettings.SetCurrentFrameToSelFrame Then
                    EVaRT_dll_Declarations.LoadedTracks_SetFrameNumber(iHiFrame + iStep)
                End If
                MainForm.ctlPostProcessDashBoard.RefreshMe(False)
                MainForm.RedrawGraphics(TYPE_XYZ_GRAPHS, 0)
                MainForm.RedrawGraphics(TYPE_KINETICS_GRAPHS, 0)
            ElseIf this_x < iLeft Then
                ' The step is negative, and \ truncates toward zero. For example, 30 px left gives
                ' -2, 20 px gives -1, and under 15 px gives 0.
                iStep = (0 - (iLeft - this_x)) \ 15
                ' Keeps the low frame at 0 or above.
                If iLoFrame + iStep < 0 Then iStep = 0 - iLoFrame
                EVaRT_dll_Declarations.LoadedTracks_SetLowFrame(iLoFrame + iStep)
                EVaRT_dll_Declarations.Post_SetRangeLo(iLoFrame + iStep)
                If SystemSettings.SetCurrentFrameToSelFrame Then EVaRT_dll_Declarations.LoadedTracks_SetFrameNumber(iLoFrame + iStep)
                MainForm.ctlPostProcessDashBoard.RefreshMe(False)
                MainForm.RedrawGraphics(TYPE_XYZ_GRAPHS, 0)
                MainForm.RedrawGraphics(TYPE_KINETICS_GRAPHS, 0)
                MainForm.RedrawGraphics(TYPE_ANALYSIS_GRAPHS, 0)
            Else
                ' With the mouse between the edges, the range is left unchanged and the dashboard
                ' handles the selected frames.
                MainForm.ctlPostProcessDashBoard.ManageSelectedFrames()
            End If
            ' Without DoEvents, no mouse or paint events would run and the loop could never see
            ' the flag cleared.
            System.Windows.Forms.Application.DoEvents()

        Loop

        Exit Sub
L0:
        ' Any runtime error in the loop jumps here, shows a message and ends the stretch.
        MsgBox("error in Stretch function")
    End Sub
End Module
