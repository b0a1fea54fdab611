''' <summary>
''' A wizard page for floor calibration. It picks a data file, shows and edits the floor marker
''' distance with its units, and on Next runs the floor calibration and saves the result. Whether
''' the file is ready, together with the raw-data source, decides whether Next is enabled and which
''' prompt is shown.
''' </summary>
Class CalWiz_Floor
    Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Filename.SetDefaultFilename("CalFloor")
        SetFinish(False)

    End Sub

    Public Overrides Function Title() As String
        Return My.Resources.strFloorCalibration
    End Function

    ''' <summary>
    ''' Unless collecting from E1, the previously chosen file is restored. Calling Filename_Change
    ''' directly sets Next and the prompt without waiting for a change event.
    ''' </summary>
    Public Overrides Sub DoOpen(Optional ByVal iDirection As Integer = 1)
        If g_iCollectionSource <> SOURCE_E1 Then
            Filename.Reload(CalWiz.m_Filename_CalFloor)
        End If
        Filename.RefreshMe()
        Filename_Change(Nothing, Nothing)

        Dim fVal As Single = EVaRT_dll_Declarations.Calibration_GetFloorMarkerDistance
        TB_DistanceToFloor.SetText(CStr(fVal))
        Dim sbUnits As System.Text.StringBuilder = New System.Text.StringBuilder(64)
        EVaRT_dll_Declarations.Calibration_GetUnits(sbUnits)
        UnitsLabel.Text = sbUnits.ToString
    End Sub

    ''' <summary>
    ''' The chosen name is stored so that reopening the page restores it, then the calibration runs
    ''' and is written to FloorSetup.cal under the user files System folder.
    ''' </summary>
    Public Overrides Function DoNext() As Boolean 'called when user presses next
        CalWiz.m_Filename_CalFloor = Filename.Filename
        PerformFloorCalibration()
        Dim sFileName As String = g_UserFilesDir & "\System\FloorSetup.cal"
        EVaRT_dll_Declarations.Calibration_Save(sFileName) 'saves the floor in case this is the last application set-up we do
        Return True
    End Function

    ''' <summary>
    ''' Nothing happens if the data-collection source check fails. After calibrating, the file
    ''' control is marked not ready.
    ''' </summary>
    Public Sub PerformFloorCalibration()
        If CheckForDataCollectionSource() = False Then
            Exit Sub
        End If

        EVaRT_dll_Declarations.CalFloor_DoCalibration(Filename.Filename)
        Filename.SetNotReady()
    End Sub

    Private Sub Filename_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filename.Change
        If Filename.m_bReady = False Then
            CommentLabel.Text = Filename.m_Comment
            SetNext(False)
        Else
            ' With SOURCE_NONE, Next stays off and the prompt is left unchanged; any source not
            ' listed here leaves both as they were.
            Select Case EVaRT_dll_Declarations.RawData_GetSource()
                Case SOURCE_NONE
                    SetNext(False)
                Case SOURCE_RAWFILES
                    SetNext(True)
                    CommentLabel.Text = My.Resources.strPressNextToCalculateFloor
                Case SOURCE_E1
                    SetNext(True)
                    CommentLabel.Text = My.Resources.strPressNextToCollectAndCalculateFloor
            End Select
        End If
    End Sub

    Private Sub TB_DistanceToFloor_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_DistanceToFloor.Change
        ' The text is converted to Single implicitly and sent to the calibration immediately on
        ' every change.
        Dim fDist As Single = TB_DistanceToFloor.Text
        EVaRT_dll_Declarations.Calibration_SetFloorMarkerDistance(fDist)
    End Sub
End Class
