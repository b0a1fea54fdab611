' Exposes a large, flat set of script-facing members on swCortex. Most of them check their
' arguments and then pass the call on to engine routines such as Calibration_*, Camera_*, Orion_*,
' Model_*, Solver_* and GetData_*, or set properties on application forms and refresh them. Index
' arguments usually go through InvalidUserInput, which shows a message through frmSky and returns
' True on rejection, so callers go on only when it returns False and otherwise return -1. String
' arguments go through isString in the same way. Several setters read a whole array or structure
' from the engine, change one part and write it all back, so they depend on the matching read
' filling every field first. Option Compare Text makes every string = and <> in this code ignore
' case, which affects the unit check and every name lookup.
Option Compare Text

Namespace Sky
Partial Public Class swCortex

#Region "Calibration Functions"
    'DEPRECATED All of these API functions are deprecated.
    'There are new methods to call each of these which don't rely on the swCortex object.
    'The following illustration demonstrates how to update your code to use the newly released APIs.
    'Say you have the following code which uses deprecated APIs:
    '       swCalibration_SetSpaceBounds(lowerBoundx, upperBoundx, lowerBoundy, upperBoundy, lowerBoundz, upperBoundz)
    '       swCalibration_SetUnits("mm")
    '       swCalibration_SetUpAxis(2)
    '       swCalibration_SetFloorMarkerSize(4000)
    '       swCalibration_Load("defaultcalfile.cal")
    '       swCalibration_Save("defaultcalfile.cal")
    'To use the new APIs, you simply remove the swCalibration_ prefix as follows:
    '       SetSpaceBounds(lowerBoundx, upperBoundx, lowerBoundy, upperBoundy, lowerBoundz, upperBoundz)
    '       SetUnits("mm")
    '       SetUpAxis(2)
    '       SetFloorMarkerSize(4000)
    '       LoadCalibrationFile("defaultcalfile.cal")
    '       SaveCalibrationFile("defaultcalfile.cal")

    'DEPRECATED
    Public Function swCalibration_ActiveRefinement(ByVal Value As Integer) As Integer
        ' Values -1 through 2 pass the check here (iMax = 3). Anything else gives a message and
        ' -1.
        If InvalidUserInput(Value, 3, "swCalibration_ActiveRefinement") = False Then
            Return Calibration_ActiveRefinement(Value)
        End If
        ' Reached only after a rejected value. The message has already been shown by
        ' InvalidUserInput, so -1 is the only sign the calling script gets.
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCalibration_AdjustViaFloorMarkers() As Integer
        ' There is no argument to check, so the engine's status goes back untouched. Every
        ' parameterless forwarder in this class follows the same pattern.
        Return Calibration_AdjustViaFloorMarkers()
    End Function

    'DEPRECATED
    Public Function swCalibration_GetAlternatePositionFlag(ByVal iCamera As Integer) As Integer
        ' Camera indices pass from -1 through Project_GetNumberOfCameras() - 1. With 4 cameras, -1
        ' to 3 reach the engine, while 4 is refused with a message and -1 is returned. The count
        ' is read again on every call, so the check follows changes to the project.
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCalibration_GetAlternatePositionFlag") = False Then
            Return Calibration_GetAlternatePositionFlag(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCalibration_GetFloorMarkerSize() As Single
        Return Calibration_GetFloorMarkerSize()
    End Function

    'DEPRECATED
    Public Function swCalibration_GetFocalLength(ByVal iCamera As Integer) As Double
        ' Uses the same camera range as the alternate-position getter. A rejected index gives -1
        ' as a Double, and no engine call is made.
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCalibration_GetFocalLength") = False Then
            Return Calibration_GetFocalLength(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCalibration_GetOffsets(ByRef Xt As Single, ByRef Yt As Single, ByRef Zt As Single, ByRef Xr As Single, ByRef Yr As Single, ByRef Zr As Single) As Integer
        ' Six slots, 0 through 5, because VB array bounds are inclusive. Calibration_GetOffsets
        ' fills them, and the copies below hand slots 0-2 to Xt, Yt, Zt and slots 3-5 to Xr, Yr,
        ' Zr.
        Dim fOffsets(5) As Single
        ' Assigning to the function name sets the result without returning. The six outputs are
        ' therefore still copied afterwards, whatever status the engine reports.
        swCalibration_GetOffsets = Calibration_GetOffsets(fOffsets)
        Xt = fOffsets(0)
        Yt = fOffsets(1)
        Zt = fOffsets(2)
        Xr = fOffsets(3)
        Yr = fOffsets(4)
        Zr = fOffsets(5)
    End Function

    'DEPRECATED
    Public Function swCalibration_GetSpaceBounds(ByRef Xmin As Single, ByRef Xmax As Single, ByRef Ymin As Single, ByRef Ymax As Single, ByRef Zmin As Single, ByRef Zmax As Single) As Integer
        ' Min and max alternate for each axis: X in slots 0-1, Y in slots 2-3 and Z in slots 4-5.
        ' This is the same layout swCalibration_SetSpaceBounds builds before writing.
        Dim f(5) As Single

        ' The status becomes the function value, and the bounds are copied out whether or not it
        ' reports success.
        swCalibration_GetSpaceBounds = Calibration_GetSpaceBounds(f)
        Xmin = f(0)
        Xmax = f(1)
        Ymin = f(2)
        Ymax = f(3)
        Zmin = f(4)
        Zmax = f(5)
    End Function

    'DEPRECATED
    Public Function swCalibration_GetUnits() As String
        ' Default-capacity buffer that Calibration_GetUnits writes the unit text into. The count
        ' it returns decides how much of that text is kept.
        Dim Units As New System.Text.StringBuilder
        Dim Length As Short

        Length = Calibration_GetUnits(Units)
        ' Left keeps the first Length characters. A count longer than the text keeps all of it,
        ' and a negative count would make Left throw an ArgumentException.
        Return Left(Units.ToString, Length)
    End Function

    'DEPRECATED
    Public Function swCalibration_GetUpAxis() As Integer
        Return Calibration_GetUpAxis()
    End Function

    'DEPRECATED
    Public Function swCalibration_Load(ByVal szFilename As String) As Integer
        ' The second engine argument is always 0 on this path, so scripts cannot choose it.
        Return Calibration_Load(szFilename, 0)
    End Function

    'DEPRECATED
    Public Function swCalibration_UpdateUpdatesLensCorrection(ByVal bValue As Boolean) As Integer
        ' Goes to the CalWand_ setter, not a Calibration_ one, even though the method carries the
        ' swCalibration_ prefix.
        Return CalWand_SetUpdateUpdatesLensCorrection(bValue)
    End Function

    'DEPRECATED
    Public Function swCalibration_Save(ByVal szFilename As String) As Integer
        Return Calibration_Save(szFilename)
    End Function

    'DEPRECATED
    Public Function swCalibration_SetAlternatePositionFlag(ByVal iCamera As Integer, ByVal iValue As Integer) As Integer
        ' And evaluates both sides, so a bad camera and a bad orientation each raise their own
        ' message. The orientation range is -1 through 4 (iMax = 5), and both values must pass
        ' before the engine is called.
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCalibration_SetAlternatePositionFlag camera") = False And
           InvalidUserInput(iValue, 5, "swCalibration_SetAlternatePositionFlag orientation") = False Then
            Return Calibration_SetAlternatePositionFlag(iCamera, iValue)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCalibration_SetFloorMarkerSize(ByVal fValue As Single) As Integer
        ' No range check here: any Single, including zero or a negative size, goes to the engine
        ' as given.
        Return Calibration_SetFloorMarkerSize(fValue)
    End Function

    'DEPRECATED
    Public Function swCalibration_SetFloorMarkerDistance(ByVal fValue As Single) As Integer
        ' Like the marker size, the distance is passed on unchecked.
        Return Calibration_SetFloorMarkerDistance(fValue)
    End Function

    'DEPRECATED
    Public Function swCalibration_SetFocalLength(ByVal iCamera As Integer, ByVal FocalLength As Double) As Integer
        ' Only the camera index is checked. The focal length goes to the engine as given.
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCalibration_SSetFocalLength") = False Then
            Return Calibration_SetFocalLength(iCamera, FocalLength)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Sub swCalibration_SetForSelectedCamerasOnly(ByVal bValue As Boolean)
        ' This is a Sub, so whatever Calibration_SetForSelectedCamerasOnly reports is dropped.
        Call Calibration_SetForSelectedCamerasOnly(bValue)
    End Sub

    'DEPRECATED
    Public Function swCalibration_SetOffsets(ByVal Xt, ByVal Yt, ByVal Zt, ByVal Xr, ByVal Yr, ByVal Zr) As Integer
        Dim f(5) As Single

        ' The six parameters have no declared type, so they arrive as Object and are converted to
        ' Single on each assignment. An argument that cannot convert throws here, before the
        ' engine is called.
        f(0) = Xt
        f(1) = Yt
        f(2) = Zt
        f(3) = Xr
        f(4) = Yr
        f(5) = Zr
        ' Slot order matches swCalibration_GetOffsets: the Xt/Yt/Zt values in 0-2 and the Xr/Yr/Zr
        ' values in 3-5.
        Return Calibration_SetOffsets(f)
    End Function

    'DEPRECATED
    Public Function swCalibration_SetSpaceBounds(ByVal Xmin As Single, ByVal Xmax As Single, ByVal Ymin As Single, ByVal Ymax As Single, ByVal Zmin As Single, ByVal Zmax As Single) As Integer
        ' Packed min then max for each axis in turn, the layout swCalibration_GetSpaceBounds
        ' unpacks. A minimum larger than its maximum is not caught here.
        Dim f(5) As Single
        f(0) = Xmin
        f(1) = Xmax
        f(2) = Ymin
        f(3) = Ymax
        f(4) = Zmin
        f(5) = Zmax
        Return Calibration_SetSpaceBounds(f)
    End Function

    'DEPRECATED
    Public Function swCalibration_SetUnits(ByVal szValue As String) As Integer
        ' Under Option Compare Text this test ignores case, so "MM" or "Cm" also pass. Any other
        ' text shows a message and returns -1 without reaching the engine.
        If szValue <> "m" And szValue <> "cm" And szValue <> "mm" Then
            frmSky.Message("swCalibration_SetUnits: invalid input string.")
            Return (-1)
        Else
            Return Calibration_SetUnits(szValue)
        End If
    End Function

    'DEPRECATED
    Public Function swCalibration_SetUpAxis(ByVal Value As Integer) As Integer
        ' Up-axis values -1 through 3 pass the check (iMax = 4).
        If InvalidUserInput(Value, 4, "swCalibration_SetUpAxis") = False Then
            Return Calibration_SetUpAxis(Value)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCalSeed_GetMeasurement(ByVal i As Integer, ByRef X As Single, ByRef Y As Single, ByRef Z As Single) As Integer
        ' A 4 x 3 array (bounds 0-3 and 0-2). Each row is one seed measurement, with X, Y and Z in
        ' columns 0, 1 and 2.
        Dim f(3, 2) As Single

        ' Or evaluates both tests. The valid rows are 0 through 3, matching the array's first
        ' dimension.
        If i < 0 Or i > 3 Then
            ' An out-of-range row is not reported. The outputs are set to 0, the result is still 0
            ' and no message is shown.
            X = 0
            Y = 0
            Z = 0
        Else
            ' The whole table is fetched even though only one row is wanted. The status of this
            ' call is not looked at.
            CalSeed_GetMeasurements(f)
            X = f(i, 0)
            Y = f(i, 1)
            Z = f(i, 2)
        End If
        Return 0
    End Function

    'DEPRECATED
    Public Function swCalSeed_SetMeasurement(ByVal i As Integer, ByRef X As Single, ByRef Y As Single, ByRef Z As Single) As Integer
        Dim f(3, 2) As Single

        ' X, Y and Z are ByRef, so a bad row in this setter also resets the caller's variables to
        ' 0.
        If i < 0 Or i > 3 Then
            X = 0
            Y = 0
            Z = 0
        Else
            ' The current table is read first so the three rows that are not being changed are
            ' written back unchanged. Without this read they would be sent as zeros.
            CalSeed_GetMeasurements(f)
            f(i, 0) = X
            f(i, 1) = Y
            f(i, 2) = Z
            ' All four rows go back to the engine in one call.
            CalSeed_SetMeasurements(f)
        End If
        Return 0
    End Function

#End Region

#Region "Camera/Cameras/Video Functions (Took out the word Video)"
    'DEPRECATED
    Public Function swCamera_GetNumberOfCameras() As Integer
        ' The camera count comes from the project, the same source every camera-index check in
        ' this class uses as its upper bound.
        Return Project_GetNumberOfCameras()
    End Function

    'DEPRECATED
    Public Function swCamera_GetAngleX() As Double
        Return Camera_GetAngleX()
    End Function

    'DEPRECATED
    Public Function swCamera_GetAngleY() As Double
        Return Camera_GetAngleY()
    End Function

    'DEPRECATED
    Public Function swCamera_GetAngleZ() As Double
        Return Camera_GetAngleZ()
    End Function

    'DEPRECATED
    Public Function swCamera_GetCalibrationStatus(ByVal iCamera As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetCalibrationStatus") = False Then
            Return Camera_GetCalibrationStatus(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_GetHardwareStatus(ByVal iCamera As Integer) As Integer
        ' Uses the same -1 through count - 1 range as the other per-camera calls. The hardware
        ' status value itself is passed through as the engine gives it.
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetHardwareStatus") = False Then
            Return Camera_GetHardwareStatus(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_GetCurrent() As Integer
        Return Camera_GetCurrent()
    End Function

    'DEPRECATED
    Public Function swCamera_GetPosition(ByVal iCamera As Integer, ByRef X As Double, ByRef Y As Double, ByRef Z As Double) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetPosition") = False Then
            ' Camera_GetPosition fills a six-element pose. Only elements 0-2 are kept here, while
            ' swCamera_GetRotation takes elements 3-5 from the same call.
            Dim Position(5) As Double
            ' The engine status is stored as the function value and returned after the three
            ' copies.
            swCamera_GetPosition = Camera_GetPosition(iCamera, Position)
            X = Position(0)
            Y = Position(1)
            Z = Position(2)
            Return swCamera_GetPosition
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_GetRotation(ByVal iCamera As Integer, ByRef Azimuth As Double, ByRef Elevation As Double, ByRef Roll As Double) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetRotation") = False Then
            Dim Position(5) As Double
            ' The rotation also comes from Camera_GetPosition, so each of the two methods costs
            ' one full pose read.
            swCamera_GetRotation = Camera_GetPosition(iCamera, Position)
            ' Elements 3, 4 and 5 go to Elevation, Azimuth and Roll in that order, which is not
            ' the order the parameters are declared in.
            Elevation = Position(3)
            Azimuth = Position(4)
            Roll = Position(5)
            Return swCamera_GetRotation
        End If
        Return -1
    End Function

    'DEPRECATED
    Public Function swCamera_GetPrincipalPtU() As Single
        Return Camera_GetPrincipalPtU()
    End Function

    'DEPRECATED
    Public Function swCamera_GetPrincipalPtV() As Single
        Return Camera_GetPrincipalPtV()
    End Function

    'DEPRECATED
    Public Function swCamera_GetX() As Double
        Return Camera_GetX()
    End Function

    'DEPRECATED
    Public Function swCamera_GetY() As Double
        Return Camera_GetY()
    End Function

    'DEPRECATED
    Public Function swCamera_GetZ() As Double
        Return Camera_GetZ()
    End Function

    'DEPRECATED
    Public Function swCamera_IsSelected(ByVal iCamera As Integer) As Integer
        ' Single-line If: the Return happens only when the index passes, otherwise control falls
        ' through to -1.
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_IsSelected") = False Then Return Camera_IsSelected(iCamera)
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_SetAsSelected(ByVal iCamera As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_SetAsSelected") = False Then
            Return Camera_SetAsSelected(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_SetPosition(ByVal iCamera As Integer, ByVal d6Position() As Double) As Integer
        ' Only the camera index is checked. d6Position goes through as is, with no test of its
        ' length.
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_SetPosition") = False Then
            Return Camera_SetPosition(iCamera, d6Position)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_SetSelected(ByVal iCamera As Integer, ByVal bValue As Integer) As Integer
        ' And evaluates both checks, so two messages can appear. The selection value passes from
        ' -1 to 2 (iMax = 3).
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_SetSelected camera") = False And
           InvalidUserInput(bValue, 3, "swCamera_SetSelected value") = False Then
            Return Camera_SetSelected(iCamera, bValue)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_ToggleSelected(ByVal iCamera As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_ToggleSelected") = False Then
            Return Camera_ToggleSelected(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_TakeSnapshots() As Integer
        ' Snapshots are taken through the 2D display with the fixed arguments 1 and 0.
        Return TwoDDisplay_TakeSnapshots(1, 0)
    End Function

    'DEPRECATED
    Public Function swCamera_GetBrightness(ByVal iCamera As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetBrightness") = False Then
            ' Brightness is read through the Eagle_ layer rather than a Camera_ call.
            Return Eagle_GetBrightness2(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Sub swCamera_SetBrightness(ByVal iCamera As Integer, ByVal Brightness As Integer)
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetBrightness") = False Then
            ' The value is set first and the cameras panel is refreshed afterwards so it shows the
            ' change. A rejected index does neither.
            Eagle_SetBrightness2(iCamera, Brightness)
            My.Forms.MainForm.ctlCamerasPanel.RefreshMe()
        End If
    End Sub

    'DEPRECATED
    Public Function swCamera_GetThreshold(ByVal iCamera As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetThreshold") = False Then
            ' The threshold is read with Midas_GetThreshold, while the setter below writes through
            ' the separate Midas_SetThreshold2.
            Return Midas_GetThreshold(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Sub swCamera_SetThreshold(ByVal iCamera As Integer, ByVal Value As Integer)
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_SetThreshold") = False Then
            ' Write, then refresh the cameras panel, in the same order the brightness setter uses.
            Midas_SetThreshold2(iCamera, Value)
            My.Forms.MainForm.ctlCamerasPanel.RefreshMe()
        End If
    End Sub

    'DEPRECATED
    Public Sub swCamera_SetFrameRate(ByVal Rate As Single)
        ' No camera index and no range check on Rate. The cameras panel is refreshed after the
        ' engine call.
        Call Eagle_SetFrameRate(Rate)
        My.Forms.MainForm.ctlCamerasPanel.RefreshMe()
    End Sub

    'DEPRECATED
    Public Sub swCamera_SetShutter(ByVal Shutter As Integer)
        ' The shutter is set with no camera index and no range check, and the panel is then
        ' refreshed.
        Call Eagle_SetShutterSpeed(Shutter)
        My.Forms.MainForm.ctlCamerasPanel.RefreshMe()
    End Sub

    'DEPRECATED
    Function swCamera_GetShutter() As Integer
        ' Declared with no access modifier. Inside a class that makes it Public, like the members
        ' that spell it out.
        Return Eagle_GetShutterSpeed()
    End Function

    'DEPRECATED
    Public Sub swCamera_DeleteAllMasks()
        ' Masks are deleted with argument 1, then a redraw is requested with -1, the argument
        ' every redraw request in this class uses.
        Call TwoDDisplay_DeleteAllMasks(1)
        Call MainDisplay_RequestRedraw(-1)
    End Sub

    'DEPRECATED
    Public Sub swCamera_StartAutoMask()
        ' Starts masking on AutoMaskForm with the arguments 1 and 1. swCamera_StopAutoMask stops
        ' it on the same form instance.
        My.Forms.AutoMaskForm.StartMasking(1, 1)
    End Sub

    'DEPRECATED
    Public Sub swCamera_StopAutoMask()
        My.Forms.AutoMaskForm.StopMasking()
    End Sub

    'DEPRECATED
    Public Function swCamera_GetGreyscaleFloor(ByVal iCamera As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetGreyscaleFloor") = False Then
            ' The greyscale floor is read through Raptor_GetGSMinPixel.
            Return Raptor_GetGSMinPixel(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_SetGreyscaleFloor(ByVal iCamera As Integer, ByVal Value As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_SetGreyscaleFloor camera") = False Then
            ' Raptor_SetGSMinPixel takes the value first and the camera second, the reverse of
            ' this method's parameters.
            Dim iRet As Integer = Raptor_SetGSMinPixel(Value, iCamera)
            ' CameraSettings is refreshed before the engine status is returned, whether that
            ' status reports success or not.
            CameraSettings.RefreshMe()
            Return iRet
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_GetGreyscaleMargin(ByVal iCamera As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetGreyscaleMargin") = False Then
            Return Raptor_GetGSMargin(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_SetGreyscaleMargin(ByVal iCamera As Integer, ByVal Value As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_SetGreyscaleMargin") = False Then
            ' As with the floor, the value comes before the camera in the Raptor_ setter, and
            ' CameraSettings is refreshed before returning.
            Dim iRet As Integer = Raptor_SetGSMargin(Value, iCamera)
            CameraSettings.RefreshMe()
            Return iRet
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_GetGreyscaleAsymmetryLimit(ByVal iCamera As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetGreyscaleAsymmetryLimit") = False Then
            ' The asymmetry limit is read from the engine's oval limit.
            Return Raptor_GetOvalLimit(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_SetGreyscaleAsymmetryLimit(ByVal iCamera As Integer, ByVal Value As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_SetGreyscaleAsymmetryLimit") = False Then
            ' The value goes first and the camera second, and the settings view is refreshed
            ' before the status is returned.
            Dim iRet As Integer = Raptor_SetOvalLimit(Value, iCamera)
            CameraSettings.RefreshMe()
            Return (iRet)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCamera_GetMinLines(ByVal iCamera As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetMinLines") = False Then
            ' The min and max line counts come from the Cameras_GetCent* calls.
            Return Cameras_GetCentMinLines(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Sub swCamera_SetMinLines(ByVal iCamera As Integer, ByVal Value As Integer)
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_SetMinLines") = False Then
            ' The Cameras_ setter takes the value first and the camera second. The cameras panel
            ' is refreshed afterwards.
            Call Cameras_SetCentMinLines2(Value, iCamera)
            My.Forms.MainForm.ctlCamerasPanel.RefreshMe()
        End If
    End Sub

    'DEPRECATED
    Public Function swCamera_GetMaxLines(ByVal iCamera As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetMaxLines") = False Then
            Return Cameras_GetCentMaxLines(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Sub swCamera_SetMaxLines(ByVal iCamera As Integer, ByVal Value As Integer)
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_SetMaxLines") = False Then
            Call Cameras_SetCentMaxLines2(Value, iCamera)
            My.Forms.MainForm.ctlCamerasPanel.RefreshMe()
        End If
    End Sub

    'DEPRECATED
    Public Sub swCamera_SetEnabled(ByVal iCamera As Integer, ByVal Enabled As Integer)
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_SetEnabled") = False Then
            ' Enabled is passed through as an Integer flag with no range check. The camera buttons
            ' are then refreshed through their ThreadSafeRefreshMe member.
            Call Midas_SetCameraEnabledState(iCamera, Enabled)
            CameraButtonsControl.ThreadSafeRefreshMe()
        End If
    End Sub

    'DEPRECATED
    Public Function swCamera_GetEnabled(ByVal iCamera As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetEnabled") = False Then
            ' The enabled state is read from the project's flag, not from the Midas_ layer the
            ' setter writes to.
            Return Project_GetCameraEnabledFlag(iCamera)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Sub swCamera_SetEnabledForTracking(ByVal iCamera As Integer, ByVal Enabled As Integer)
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_SetEnabledForTracking") = False Then
            ' The engine keeps a disabled-for-tracking flag, so the sense is flipped: any nonzero
            ' Enabled writes 0, and 0 writes 1. IIf returns Object, which is converted back for
            ' the call.
            Camera_SetDisabledForTrackingFlag(iCamera, IIf(Enabled <> 0, 0, 1))
            CameraButtonsControl.ThreadSafeRefreshMe()
        End If
    End Sub

    'DEPRECATED
    Public Function swCamera_GetEnabledForTracking(ByVal iCamera As Integer) As Integer
        If InvalidUserInput(iCamera, Project_GetNumberOfCameras(), "swCamera_GetEnabledForTracking") = False Then
            ' Flipped back on read: a nonzero disabled flag gives 0 and a zero flag gives 1. The
            ' result is therefore 0, 1, or -1 for a bad index.
            Return IIf(Camera_GetDisabledForTrackingFlag(iCamera) <> 0, 0, 1)
        Else
            Return -1
        End If
    End Function

#End Region

#Region "Analog and voltage-related Functions"

    'DEPRECATED
    'Sets the "header" rate, which also sets all stream rates to the new multiple
    Public Function swAnalog_SetRateMultiple(ByVal iMultiple As Integer) As Integer
        ' The first argument is fixed at 1, and the multiple is not checked. The engine's return
        ' value replaces iMultiple and is what the caller receives.
        iMultiple = Analog_SetSampleRate2(1, iMultiple)
        ' The analog panel and then the status bar are refreshed so both show the new rate.
        My.Forms.MainForm.ctlAnalogPanel.RefreshMe()
        My.Forms.MainForm.RefreshStatusBar()
        Return iMultiple
    End Function

#End Region

    'DEPRECATED
    Public Function swCancelled() As Integer
        ' Pending window messages are pumped before the flag is read, giving UI handlers a chance
        ' to run. A script that polls this in a loop on the UI thread would otherwise keep them
        ' blocked.
        System.Windows.Forms.Application.DoEvents()
        ' The Boolean flag is reported to scripts as 1 or 0.
        If g_bPostStopIt Then
            Return 1
        Else
            Return 0
        End If
    End Function

#Region "Import/Export Functions"
    'DEPRECATED
    Public Function swImport_Project(ByVal strFilename As String) As Integer
        ' ImportProject always gets False as its second argument. The other form-driven imports
        ' and exports here pass fixed flags the same way.
        Return My.Forms.MainForm.ImportProject(strFilename, False)
    End Function

    'DEPRECATED
    Public Function swImport_Tracks(ByVal strFilename As String) As Integer
        ' ImportTracksFile gets True and then False after the file name.
        Return My.Forms.MainForm.ImportTracksFile(strFilename, True, False)
    End Function

    'DEPRECATED
    Public Function swImport_C3D_File(ByVal strFileName As String) As Integer
        ' Uses the C3D import dialog's current ImportData, so options set through the
        ' swImport_C3D_Set* methods below apply to the next import made here.
        Return My.Forms.MainForm.ImportC3DFile(strFileName, My.Forms.C3DImportDialog.ImportData)
    End Function

    'DEPRECATED
    Public Function swImport_C3D_SetUpAxis(ByVal iUpAxis As Integer) As Integer
        ' Only 1 and 2 are accepted as the C3D up axis, a narrower set than
        ' swCalibration_SetUpAxis allows. A rejected value returns -1 without a message.
        If (iUpAxis <> 1) AndAlso (iUpAxis <> 2) Then
            Return -1
        End If
        ' Read, change one field, assign back. The value is written as a whole, so every other
        ' import option keeps what was just read.
        Dim importData As DataTypes.structC3DImportData = My.Forms.C3DImportDialog.ImportData
        importData.iUpAxis = iUpAxis
        My.Forms.C3DImportDialog.ImportData = importData
        Return 0
    End Function

    'DEPRECATED
    Public Sub swImport_C3D_SetReadMarkerNamesFromDesc(ByVal bReadFromDesc As Boolean)
        ' Same read-modify-write as the up-axis setter; only the Boolean field differs. The next
        ' three setters follow the same shape.
        Dim importData As DataTypes.structC3DImportData = My.Forms.C3DImportDialog.ImportData
        importData.bMarkerNamesFromDesc = bReadFromDesc
        My.Forms.C3DImportDialog.ImportData = importData
    End Sub

    'DEPRECATED
    Public Sub swImport_C3D_SetForceOneSubject(ByVal bForce As Boolean)
        Dim importData As DataTypes.structC3DImportData = My.Forms.C3DImportDialog.ImportData
        importData.bForceOneSubject = bForce
        My.Forms.C3DImportDialog.ImportData = importData
    End Sub

    'DEPRECATED
    Public Sub swImport_C3D_SetIgnoreStarMarkers(ByVal bIgnore As Boolean)
        Dim importData As DataTypes.structC3DImportData = My.Forms.C3DImportDialog.ImportData
        importData.bIgnoreStarMarkers = bIgnore
        My.Forms.C3DImportDialog.ImportData = importData
    End Sub

    'DEPRECATED
    Public Sub swImport_C3D_SetCompressUnnamed(ByVal bCompress As Boolean)
        Dim importData As DataTypes.structC3DImportData = My.Forms.C3DImportDialog.ImportData
        importData.bCompressUnnamed = bCompress
        My.Forms.C3DImportDialog.ImportData = importData
    End Sub

    'DEPRECATED
    Public Function swImport_C3D_SetAnalogChannelGain(ByVal iChannel As Integer, ByVal iGain As swCortex.AnalogChannelGain) As Integer
        ' Uses its own range, 0 through MAX_ANA_CHANNELS - 1, so unlike InvalidUserInput it
        ' refuses -1. No message is shown on rejection.
        If (iChannel < 0) OrElse (iChannel >= MAX_ANA_CHANNELS) Then
            Return -1
        End If
        Dim importData As DataTypes.structC3DImportData = My.Forms.C3DImportDialog.ImportData
        ' The gain goes into iChannelGains at the channel's slot and is kept when the value is
        ' assigned back below.
        importData.iChannelGains(iChannel) = iGain
        My.Forms.C3DImportDialog.ImportData = importData
        Return 0
    End Function

    'DEPRECATED
    Public Sub swExport_Project(ByVal strFilename As String)
        ' ExportPrj gets False as its second argument. The TRB and TRC exports below take the same
        ' form.
        Call My.Forms.MainForm.ExportPrj(strFilename, False)
    End Sub

    'DEPRECATED
    Public Sub swExport_Trb(ByVal strFilename As String)
        Call My.Forms.MainForm.ExportTrb(strFilename, False)
    End Sub

    'DEPRECATED
    Public Sub swExport_Trc(ByVal strFilename As String)
        Call My.Forms.MainForm.ExportTrc(strFilename, False)
    End Sub

    'DEPRECATED
    Public Function swExport_AsyncDataFiles(ByVal strFilename As String) As Integer
        ' Exports through the ADD_ layer rather than MainForm, and returns that call's status.
        Return ADD_ExportAsyncDataFilesForCapture(strFilename)
    End Function

    'DEPRECATED
    Public Sub swExport_Htr(ByVal iRotationAngle As Integer, ByVal iBasePosition As Integer, ByVal bBasePosition As Boolean, ByVal strFileName As String)
        ' And evaluates both checks, so a bad angle and a bad position each show a message. With
        ' iMax 8 and 5, the angle passes from -1 to 7 and the position from -1 to 4.
        If InvalidUserInput(iRotationAngle, 8, "swExport_Htr") = False And
           InvalidUserInput(iBasePosition, 5, "swExport_Htr") = False Then
            ' The base position is shifted down by one before use: a caller's 1 becomes 0, and an
            ' accepted -1 becomes -2.
            iBasePosition -= 1
            ' After the shift, base position 0 (a caller's 1) forces bBasePosition off, whatever
            ' the caller passed.
            If (iBasePosition = 0) And bBasePosition Then bBasePosition = False
            ' This is a Sub, so no status comes back. A rejected angle or position skips the
            ' export entirely.
            My.Forms.MainForm.ExportHtr(iRotationAngle, iBasePosition, bBasePosition, strFileName)
        End If
    End Sub

#End Region

#Region "Capture load/save-related functions"

    'DEPRECATED
    Public Function swSetup_Load(ByVal strFileName As String) As Integer
        ' LoadSetup gets True as its second argument, and its result goes back to the caller.
        Return My.Forms.MainForm.LoadSetup(strFileName, True)
    End Function

    'DEPRECATED
    Public Function swSetup_Save(ByVal strFileName As String) As Integer
        ' SaveSetup gets True and True after the file name.
        Return (My.Forms.MainForm.SaveSetup(strFileName, True, True))
    End Function

    'DEPRECATED
    Public Function swSetup_GetName() As String
        ' Buffer sized to MAX_PATH for the engine to write the loaded setup file name into.
        Dim FileNameBuff As New System.Text.StringBuilder(MAX_PATH)

        ' The engine call's return value is ignored and the whole buffer text is returned.
        ' swCapture_GetName, by contrast, trims to a returned length.
        Orion_GetLoadedSetupFileName(FileNameBuff)
        Return FileNameBuff.ToString()
    End Function

    'DEPRECATED
    Function swCapture_LoadLive(ByVal strFilename As String, ByVal bLoadCal As Boolean) As Integer
        ' isString refuses a name equal to Nothing and shows a message. The capture is then not
        ' loaded and -1 is returned.
        If isString(strFilename, "swCapture_LoadLive") Then
            ' The third argument to LoadCaptureLive is fixed at False.
            Return My.Forms.MainForm.LoadCaptureLive(strFilename, bLoadCal, False)
        Else
            Return -1
        End If
    End Function

    'DEPRECATED
    Function swCapture_Load(ByVal strFilename As String, ByVal bLoadCal As Boolean,
                                            Optional ByVal bLoadVCFiles As Boolean = False) As Integer
        ' A single-line If spread over continuation lines. bLoadVCFiles defaults to False when a
        ' script leaves it out, and False is always passed last.
        If isString(strFilename, "swCapture_Load") Then Return My.Forms.MainForm.LoadCapture(strFilename,
                                                                                            bLoadCal,
                                                                                            bLoadVCFiles,
                                                                                            False)
        Return -1
    End Function

    'DEPRECATED 
    Public Sub swCapture_Save()
        ' No file name is taken here. swCapture_SaveAs is the variant that supplies one.
        Call My.Forms.MainForm.mnuSaveCapture_Action()
    End Sub

    'DEPRECATED
    Public Sub swCapture_SaveAs(ByVal strFilename As String)
        Call My.Forms.MainForm.SaveCaptureAs(strFilename)
    End Sub

    'DEPRECATED
    Public Sub swCapture_Close()
        Call My.Forms.MainForm.mnuCloseCapture_Action()
    End Sub

    'DEPRECATED
    Public Function swCapture_GetName() As String
        Dim Length As Short
        Dim FileNameBuff As New System.Text.StringBuilder(MAX_PATH)

        ' CAP_CURRENT selects which capture's file name is wanted. The returned count trims the
        ' buffer with Left.
        Length = Orion_GetCaptureFilename(CAP_CURRENT, FileNameBuff)
        Return Left(FileNameBuff.ToString, Length)
    End Function

    'DEPRECATED
    Function swCapture_Package(ByVal strFilename As String,
                                                ByVal bZip As Boolean) As Integer
        If isString(strFilename,
                    "swCapture_Package") = True Then
            ' Packages with False as the first argument, the graph layout file held in
            ' g_GraphProperties.m_DescFilename (which swUserGraph_LoadLayout sets), the bZip
            ' choice, the status-bar logger, and the support-file choice currently held by
            ' PackageCaptureDialog.
            Return PackageCapture(False,
                                  strFilename,
                                  g_GraphProperties.m_DescFilename,
                                  bZip,
                                  Logger.StatusBarLogger,
                                  My.Forms.PackageCaptureDialog.bSupportFilesSelected)
        Else : Return (-1)
        End If
    End Function

#End Region

#Region "Trial trim functions"

    'DEPRECATED
    Function swCapture_Trim(ByVal strTrimmedCapFileName As String) As Integer
        If isString(strTrimmedCapFileName,
                    "swCapture_Trim") Then
            ' The export's outcome is not checked: 0 comes back for any name isString accepts.
            My.Forms.MainForm.ExportTrimmedCapture(strTrimmedCapFileName)
            Return 0
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Sub swCapture_TrimVC(ByVal bTrim As Boolean)
        ' Each Trim* setter only stores an export option and refreshes ExportOptionsForm so its
        ' controls match. None of them writes a file.
        ExportOptionsForm.m_Options.bTrimVCX = bTrim
        My.Forms.ExportOptionsForm.RefreshMe()
    End Sub

    'DEPRECATED
    Sub swCapture_TrimTRB(ByVal bTrim As Boolean)
        ExportOptionsForm.m_Options.bTrimTRB = bTrim
        My.Forms.ExportOptionsForm.RefreshMe()
    End Sub

    'DEPRECATED
    Sub swCapture_TrimTRC(ByVal bTrim As Boolean)
        ExportOptionsForm.m_Options.bTrimTRC = bTrim
        My.Forms.ExportOptionsForm.RefreshMe()
    End Sub

    'DEPRECATED
    Sub swCapture_TrimEVT(ByVal bTrim As Boolean)
        ExportOptionsForm.m_Options.bTrimEVT = bTrim
        My.Forms.ExportOptionsForm.RefreshMe()
    End Sub

    'DEPRECATED
    Sub swCapture_TrimAVI(ByVal bTrim As Boolean)
        ExportOptionsForm.m_Options.bTrimAVI = bTrim
        My.Forms.ExportOptionsForm.RefreshMe()
    End Sub

    'DEPRECATED
    Sub swCapture_TrimWAV(ByVal bTrim As Boolean)
        ExportOptionsForm.m_Options.bTrimWAV = bTrim
        My.Forms.ExportOptionsForm.RefreshMe()
    End Sub

    'DEPRECATED
    Sub swCapture_TrimANB(ByVal bTrim As Boolean)
        ExportOptionsForm.m_Options.bTrimANB = bTrim
        My.Forms.ExportOptionsForm.RefreshMe()
    End Sub

    'DEPRECATED
    Sub swCapture_TrimCGV(ByVal bTrim As Boolean)
        ExportOptionsForm.m_Options.bTrimCGV = bTrim
        My.Forms.ExportOptionsForm.RefreshMe()
    End Sub

    'DEPRECATED
    Sub swCapture_TrimAllFrames(ByVal bAllFrames As Boolean)
        ExportOptionsForm.m_Options.bSaveAllFrames = bAllFrames
        My.Forms.ExportOptionsForm.RefreshMe()
    End Sub

    'DEPRECATED
    Sub swCapture_TrimDiscardVirtualMarkers(ByVal bDiscard As Boolean)
        ' The stored option has the opposite sense: discard True writes bSaveVirtualMarkers False.
        ExportOptionsForm.m_Options.bSaveVirtualMarkers = Not bDiscard
        My.Forms.ExportOptionsForm.RefreshMe()
    End Sub

    'DEPRECATED
    Sub swCapture_TrimDiscardUnnamedMarkers(ByVal bDiscard As Boolean)
        ' Inverted the same way for unnamed markers: discarding means not saving.
        ExportOptionsForm.m_Options.bSaveUnnamedMarkers = Not bDiscard
        My.Forms.ExportOptionsForm.RefreshMe()
    End Sub

    'DEPRECATED
    Sub swCapture_TrimSubSample(ByVal bSubSample As Boolean)
        ExportOptionsForm.m_Options.bSubSample = bSubSample
        My.Forms.ExportOptionsForm.RefreshMe()
    End Sub

    'DEPRECATED
    Sub swCapture_TrimSubSampleStep(ByVal iStep As Integer)
        ' The step is bounded by the loaded frame count. With 500 frames, any step from -1 to 499
        ' is accepted, including 0 and -1.
        If (InvalidUserInput(iStep, _
                             LoadedTracks_GetNumberOfFrames, _
                             "swCapture_TrimSubSampleStep") = False) Then
            ExportOptionsForm.m_Options.iSubSampleStep = iStep
            My.Forms.ExportOptionsForm.RefreshMe()
        End If
    End Sub

#End Region

#Region "Markerset inquiry/Modification Functions"
    'DEPRECATED
    Function swCapture_GetNumberOfMarkersets() As Integer
        ' CONTEXT_THIS selects the context that every markerset call in this region works on.
        Return Orion_GetNumberOfMarkerSets(CONTEXT_THIS)
    End Function

    'DEPRECATED
    Function swCapture_GetMainMarkersetIndex() As Integer
        ' The second argument is fixed at 0, here and in the prop accessors further down.
        Return Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
    End Function

    'DEPRECATED
    Function swCapture_GetMarkerSetIndex(ByVal strMarkerSetName As String) As Integer
        If isString(strMarkerSetName,
                    "swCapture_GetMarkerSetIndex") Then
            ' One 256-character buffer is reused for every index. Each comparison uses whatever
            ' the name call left in it.
            Dim strBuff As New System.Text.StringBuilder(256)
            Dim iNumMarkerSets As Integer
            Dim m As Integer

            iNumMarkerSets = Orion_GetNumberOfMarkerSets(CONTEXT_THIS)

            ' Linear scan in index order, so the first matching name wins. Under Option Compare
            ' Text the match ignores case. A null name and no match both give -1.
            For m = 0 To iNumMarkerSets - 1
                Call Orion_GetMarkerSetName(CONTEXT_THIS, m, strBuff)
                If (strBuff.ToString = strMarkerSetName) Then
                    Return m
                End If
            Next
        End If

        Return (-1)
    End Function

    'DEPRECATED
    Public Function swCapture_GetMarkersetName(ByVal iIndex As Integer) As String
        ' Indices -1 through count - 1 pass, as for every markerset index in this region.
        If (InvalidUserInput(iIndex, _
                             Orion_GetNumberOfMarkerSets(CONTEXT_THIS), _
                             "swCapture_SetMainMarkerset") = False) Then
            Dim strBuff As New System.Text.StringBuilder(260)
            Call Orion_GetMarkerSetName(CONTEXT_THIS, iIndex, strBuff)
            Return strBuff.ToString
        End If
        ' (-1).ToString yields the text "-1", which callers receive instead of a name on a bad
        ' index.
        Return (-1).ToString
    End Function

    'DEPRECATED
    Public Function swCapture_SetMarkersetName(ByVal iIndex As Integer, ByVal strName As String) As Integer
        If (InvalidUserInput(iIndex, _
                             Orion_GetNumberOfMarkerSets(CONTEXT_THIS), _
                             "swCapture_SetMainMarkerset") = False) Then
            Return Orion_SetMarkerSetName(CONTEXT_THIS, iIndex, strName)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Sub swCapture_SetMainMarkerset(ByVal iIndex As Integer, _
                                          ByVal bUpdateUI As Boolean)
        If (InvalidUserInput(iIndex, _
                             Orion_GetNumberOfMarkerSets(CONTEXT_THIS), _
                             "swCapture_SetMainMarkerset") = False) Then
            Call Orion_SetMainMarkerSet(CONTEXT_THIS, iIndex)
            ' UI change is optional.
            ' This reduces the frequency of UI update events. 
            ' Especially when changing
            ' more than one markerset at a time.
            If (bUpdateUI) Then Events.RaiseOnMainMarkerSetChanged()
        End If
    End Sub

    'DEPRECATED
    Public Function swCapture_AddMarkerSet(ByVal strFilename As String) As Integer
        If isString(strFilename, _
                    "swCapture_AddMarkerSet") Then
            ' The engine status becomes the function value. OnCaptureChanged is raised whatever
            ' that status is, and the status is then returned.
            swCapture_AddMarkerSet = Orion_AddMarkerSet(CONTEXT_THIS, strFilename)
            Events.RaiseOnCaptureChanged()
            Return swCapture_AddMarkerSet
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swCapture_RemoveMarkerSet(ByVal iMarkerSet As Integer) As Integer
        If (InvalidUserInput(iMarkerSet, _
                             Orion_GetNumberOfMarkerSets(CONTEXT_THIS), _
                             "swCapture_RemoveMarkerSet") = False) Then
            ' Same pattern as adding: remove, raise OnCaptureChanged, then return the engine
            ' status.
            swCapture_RemoveMarkerSet = Orion_RemoveMarkerSet(CONTEXT_THIS, iMarkerSet)
            Events.RaiseOnCaptureChanged()
            Return swCapture_RemoveMarkerSet
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swCapture_ReplaceMarkerSet(ByVal iMarkerSet As Integer, _
                                               ByVal fileToReplaceWith As String, _
                                               ByVal bForce As Boolean) As Integer
        If InvalidUserInput(iMarkerSet, _
                            Orion_GetNumberOfMarkerSets(CONTEXT_THIS), _
                            "swCapture_ReplaceMarkerSet") = False Then
            ' bForce and the replacement file name go through unchanged. OnCaptureChanged follows
            ' the call as with add and remove.
            swCapture_ReplaceMarkerSet = Orion_ReplaceMarkerSet(CONTEXT_THIS, _
                                                                iMarkerSet, _
                                                                fileToReplaceWith, _
                                                                bForce)
            Events.RaiseOnCaptureChanged()
            Return swCapture_ReplaceMarkerSet
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swCapture_SaveMarkerSet(ByVal iMarkerSet As Integer, ByVal strFileName As String) As Integer
        If (InvalidUserInput(iMarkerSet, _
                             Orion_GetNumberOfMarkerSets(CONTEXT_THIS), _
                             "swCapture_SaveMarkerSet") = False) Then
            ' The status is set through the function name, OnMainMarkerSetChanged is raised after
            ' the save, and End Function returns that status.
            swCapture_SaveMarkerSet = Orion_SaveMarkerSet(CONTEXT_THIS, iMarkerSet, strFileName)
            Events.RaiseOnMainMarkerSetChanged()
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swCapture_GetMarkersetFileName(ByVal iIndex As Integer) As String
        If (InvalidUserInput(iIndex, _
                             Orion_GetNumberOfMarkerSets(CONTEXT_THIS), _
                             "swCapture_GetMarkersetFileName") = False) Then
            ' Buffer sized to MAX_PATH for the markerset's file name.
            Dim strBuff As New System.Text.StringBuilder(MAX_PATH)
            Call Orion_GetMarkerSetFileName(CONTEXT_THIS, iIndex, strBuff)
            Return strBuff.ToString
        End If
        ' Converted to the text "-1" because the function returns String.
        Return (-1)
    End Function

    'DEPRECATED
    Public Sub swCapture_SetSingleMSLegacyNamingEnabled(ByVal bEnabled As Integer)
        ' The flag is an Integer passed through without a range check.
        Call Orion_SetSingleMSLegacyNamingEnabled(bEnabled)
    End Sub

    'DEPRECATED
    Public Function swCapture_GetSingleMSLegacyNamingEnabled() As Integer
        Return Orion_GetSingleMSLegacyNamingEnabled()
    End Function

#End Region

#Region "General Constraints"
    'DEPRECATED
    Function swContext_GetAnalogSampleRate() As Integer
        ' The swContext_ getters in this region add nothing to the engine calls. The f-suffixed
        ' variants return Single where the plain ones return Integer.
        Return Context_GetAnalogSampleRate()
    End Function

    'DEPRECATED
    Function swContext_GetAnalogSampleRatef() As Single
        Return Context_GetAnalogSampleRatef()
    End Function

    'DEPRECATED
    Function swContext_GetAnalogRateMultiple() As Integer
        Return Context_GetAnalogRateMultiple()
    End Function

    'DEPRECATED
    Function swContext_GetNumberOfForcePlates() As Integer
        Return Context_GetNumberOfForcePlates()
    End Function

    'DEPRECATED
    Function swContext_GetFrameRate() As Integer
        Return Context_GetFrameRate()
    End Function

    'DEPRECATED
    Function swContext_GetFrameRatef() As Single
        Return Context_GetFrameRatef()
    End Function

    'DEPRECATED
    Function swContext_GetNumberOfFrames() As Integer
        Return Context_GetNumberOfFrames()
    End Function

    'DEPRECATED
    Function swContext_GetFrameNumber() As Integer
        Return Context_GetFrameNumber()
    End Function

#End Region

#Region "Analog Functions"
    'DEPRECATED
    Function swContext_GetMaxNumberOfAnalogChannels() As Integer
        ' Returns the constant MAX_ANA_CHANNELS, the same bound swImport_C3D_SetAnalogChannelGain
        ' checks channels against.
        Return MAX_ANA_CHANNELS
    End Function

    'DEPRECATED
    Function swContext_GetNumberOfActiveAnalogChannels() As Integer
        Return Context_GetNumberOfActiveChannels()
    End Function

    'DEPRECATED
    Function swContext_IsAnalogChannelActive(ByVal iChannel As Integer) As Integer
        ' No channel check: any index goes to the engine.
        Return Context_IsAnalogChannelActive(iChannel)
    End Function

    'DEPRECATED
    Function swContext_GetAnalogChannelName(ByVal iChannel As Integer) As String
        ' 128-character buffer. The name is cut to the returned length with Left.
        Dim BufferLen As Short = 128
        Dim Length As Short
        Dim strName As New System.Text.StringBuilder(BufferLen)

        Length = Context_GetAnalogChannelName(iChannel, strName)
        Return Left(strName.ToString, Length)
    End Function

#End Region

#Region "Functions relating to 3D"
    'DEPRECATED
    Function swContext_GetMarkerPosition(ByVal iMarker As Integer,
                                              ByRef X As Single,
                                              ByRef Y As Single,
                                              ByRef Z As Single) As Integer
        ' GetMaxNumberOfMarkers is markers plus virtual markers. With 40 markers and 5 virtual
        ' ones, indices -1 through 44 pass.
        If InvalidUserInput(iMarker,
                            GetMaxNumberOfMarkers,
                            "swContext_GetMarkerPosition") = False Then
            Dim Position(2) As Single
            ' The status is set through the function name, and the three components are copied
            ' whatever it is.
            swContext_GetMarkerPosition = Context_GetMarkerPosition(iMarker, Position)
            X = Position(0)
            Y = Position(1)
            Z = Position(2)
        Else
            Return (-1)
        End If
    End Function

    Function swContext_SetVelAccFrameRange(iNumFrames As Integer) As Integer
        ' The frame span is bounded by the loaded frame count. The analysis form is refreshed only
        ' when the check passes.
        If InvalidUserInput(iNumFrames, LoadedTracks_GetNumberOfFrames(),
            "swContext_SetVelAccFrameRange") = False Then
            ' OrVelAndAcc_SetDifference receives the frame span, and its status becomes the
            ' function value.
            swContext_SetVelAccFrameRange = OrVelAndAcc_SetDifference(iNumFrames)
            My.Forms.AnalysisForm.RefreshMe()
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Function swContext_GetMarkerVelocity(
        ByVal iMarker As Integer,
        ByRef X As Single,
        ByRef Y As Single,
        ByRef Z As Single) As Integer
        ' No index check here, unlike the position and acceleration getters; iMarker goes straight
        ' to the engine.
        Dim fVelocity(2) As Single

        swContext_GetMarkerVelocity = Context_GetMarkerVelocity(iMarker, fVelocity)
        X = fVelocity(0)
        Y = fVelocity(1)
        Z = fVelocity(2)
    End Function

    'DEPRECATED
    Function swContext_GetMarkerAcceleration(
        ByVal iMarker,
        ByRef X,
        ByRef Y,
        ByRef Z) As Integer
        ' The parameters are untyped, so iMarker arrives as Object and is converted to Integer for
        ' the range check.
        If InvalidUserInput(iMarker,
                            GetMaxNumberOfMarkers,
                            "swContext_GetMarkerAcceleration") = False Then
            Dim fAcceleration(2) As Single

            swContext_GetMarkerAcceleration = _
                Context_GetMarkerAcceleration(iMarker, fAcceleration)
            ' The untyped outputs receive the Single values as Object.
            X = fAcceleration(0)
            Y = fAcceleration(1)
            Z = fAcceleration(2)
        Else
            Return (-1)
        End If
    End Function

#End Region

#Region "C3D and Forces Export-related Functions"

    'DEPRECATED
    Public Sub swExport_C3D_SetExportLabelPrefixOption(ByVal iLabelPrefix As Integer)
        ' The C3D export options in this region are kept on C3DExportDialog and used only when
        ' swExport_C3D_File runs, so they must be set before that call.
        C3DExportDialog.LabelPrefixOption = iLabelPrefix
    End Sub

    'DEPRECATED
    Public Sub swExport_C3D_SetExportDescriptionPrefixOption(ByVal iDescPrefix As Integer)
        C3DExportDialog.DescPrefixOption = iDescPrefix
    End Sub

    'DEPRECATED
    Public Sub swExport_C3D_SetExportUnnamedOption(ByVal bExport As Boolean)
        C3DExportDialog.UnnamedOption = bExport
    End Sub

    'DEPRECATED
    Public Sub swExport_C3D_SetExportTimecodeOption(ByVal bExport As Boolean)
        C3DExportDialog.TimecodeOption = bExport
    End Sub

    'DEPRECATED
    Public Sub swExport_C3D_SetExportVirtualOption(ByVal bExport As Boolean)
        C3DExportDialog.VirtualOption = bExport
    End Sub

    'DEPRECATED
    Public Function swExport_C3D_SetExportMarkerSet(ByVal msName As String,
                                                    ByVal bExport As Boolean) As Integer
        If isString(msName, "swExport_C3D_SetExportMarkerSet") Then
            ' IIf maps the dialog's True to 0 and its False to -1.
            Return IIf(C3DExportDialog.SetMarkerSetExport(msName, bExport), 0, -1)
        Else : Return -1
        End If
    End Function

    'DEPRECATED
    Public Sub swExport_C3D_SetExportAllMarkerSets(ByVal bExport As Boolean)
        C3DExportDialog.SetAllMarkerSetExports(bExport)
    End Sub

    'DEPRECATED
    Public Function swExport_C3D_File(ByVal szFilename As String) As Integer
        ' Passes every option held by C3DExportDialog, including LongNamesOption and
        ' GetExportFlags, which no setter in this region changes.
        If isString(szFilename, "swExport_C3D_File") Then Return _
            Export_C3D_File(szFilename,
                            C3DExportDialog.LongNamesOption,
                            C3DExportDialog.LabelPrefixOption,
                            C3DExportDialog.DescPrefixOption,
                            C3DExportDialog.GetExportFlags,
                            C3DExportDialog.UnnamedOption,
                            C3DExportDialog.TimecodeOption,
                            C3DExportDialog.VirtualOption)
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swExport_Forces_File(ByVal szFilename As String) As Integer
        ' A single-line If continued onto the next line: the Return belongs to it, so a null name
        ' falls through to -1.
        If isString(szFilename, "swExport_Forces_File") Then _
            Return Export_Forces_File(szFilename)
        Return -1
    End Function

#End Region

#Region "Data options global to all markersets (save option/variables, raw files options, record options"

    'DEPRECATED
    Public Function swGetMaxNumberOfCameras() As Integer
        ' Reads the camera limit, not the number of cameras in the project.
        Return GetMaxNumberOfCameras()
    End Function

    'DEPRECATED
    Public Function swGetMaxNumberOfMarkers() As Integer
        Return GetMaxNumberOfMarkers()
    End Function

    'DEPRECATED
    Public Function swGetSave_ANB() As Integer
        ' The save getters read through GetSave_* calls, while the swSetSave_* methods further
        ' down write the live dashboard's m_RecordSettings.
        Return GetSave_ANB()
    End Function

    'DEPRECATED
    Public Function swGetSave_TRB() As Integer
        Return GetSave_TRB()
    End Function

    'DEPRECATED
    Public Function swGetSave_TRC() As Integer
        Return GetSave_TRC()
    End Function

    'DEPRECATED
    Public Function swGetSave_UseExternalTrigger() As Integer
        Return GetSave_UseExternalTrigger()
    End Function

    'DEPRECATED
    Public Function swGetSave_VCX() As Integer
        Return GetSave_VCX()
    End Function

    'DEPRECATED
    Public Function swGetSave_WAV() As Integer
        Return GetSave_WAV()
    End Function

    'DEPRECATED
    Public Function swGetSave_AVI() As Integer
        Return GetSave_AVI()
    End Function

    'DEPRECATED
    Public Function swGetSave_CGV() As Integer
        Return GetSave_CGV()
    End Function

    'DEPRECATED
    Public Function swGetSave_EVT() As Integer
        Return GetSave_EVT()
    End Function

    'DEPRECATED
    Public Function swRawFiles_SetSpeedOption(ByVal iOption As Integer) As Integer
        ' The speed option is passed through unchecked.
        Return RawFiles_SetSpeedOption(iOption)
    End Function

    'DEPRECATED
    Public Function swRawFiles_GetSpeedOption() As Integer
        Return RawFiles_GetSpeedOption()
    End Function

    'Both Post and Capture modes
    'DEPRECATED
    Public Function swIsRecording() As Integer
        ' Integer status from Recording_IsStarted, passed through unchanged.
        Return Recording_IsStarted()
    End Function

    'Both Post and Capture modes
    'DEPRECATED
    Public Function swIsRunning() As Integer
        Return IsRealTime()
    End Function

#End Region

#Region "Kinetics Functions"

    'DEPRECATED
    Function swKinetics_Calculate() As Integer
        ' Kinetics_Calculate is always called with 1.
        Return Kinetics_Calculate(1)
    End Function

    'DEPRECATED
    Function swKinetics_ExportKineticsFile(ByVal strFilename As String) As Integer
        If isString(strFilename,
                    "swKinetics_ExportKineticsFile") Then
            Return Kinetics_ExportKineticsFile(strFilename)
        End If
        Return (-1)
    End Function
#End Region

#Region "Link related calls"

    'DEPRECATED
    Function swLink_GetCurrent() As Integer
        Return Link_GetCurrent()
    End Function

    'DEPRECATED
    Function swLink_IsSelected(ByVal iLink As Integer) As Integer
        ' Link indices are bounded by Model_GetNumberOfLinks. With 10 links, -1 through 9 pass.
        If InvalidUserInput(iLink,
                            Model_GetNumberOfLinks(),
                            "swLink_IsSelected") = False Then
            Return Link_IsSelected(iLink)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Function swLink_SetSelected(ByVal iLink As Integer,
                                ByVal bValue As Integer) As Integer
        If (InvalidUserInput(iLink, _
                             Model_GetNumberOfLinks(), _
                             "swLink_SetSelected") = False) Then
            Return Link_SetSelected(iLink, bValue)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Function swLink_ToggleSelected(ByVal iLink As Integer) As Integer
        If (InvalidUserInput(iLink,
                             Model_GetNumberOfLinks(),
                             "swLink_ToggleSelected") = False) Then
            Return Link_ToggleSelected(iLink)
        Else
            Return (-1)
        End If
    End Function

#End Region

#Region "LoadedTracks_xxx functions and LoadedAnalog_xxx functions"
    'DEPRECATED
    Function swLoadedAnalog_ReplaceNames() As Integer
        Return LoadedAnalog_ReplaceNames()
    End Function

    'DEPRECATED
    Function swLoadedTracks_AdjustData(ByVal X As Double,
                                       ByVal Y As Double,
                                       ByVal Z As Double,
                                       ByVal RotateX As Double,
                                       ByVal RotateY As Double,
                                       ByVal RotateZ As Double,
                                       ByVal GScale As Double) As Integer
        ' All seven adjustment values go to the engine unchecked.
        Return LoadedTracks_AdjustData(X,
                                       Y,
                                       Z,
                                       RotateX,
                                       RotateY,
                                       RotateZ,
                                       GScale)
    End Function

    'DEPRECATED
    Function swLoadedTracks_ExportAncFile(ByVal fileName As String) As Integer
        If isString(fileName,
                    "swLoadedTracks_ExportAncFile") Then
            Return LoadedTracks_ExportAncFile(fileName)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Function swLoadedTracks_ImportAncFile(ByVal fileName As String) As Integer
        If isString(fileName,
                    "swLoadedTracks_ImportAncFile") Then
            Return LoadedTracks_ImportAncFile(fileName)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Function swLoadedTracks_SaveAnbFileAs(ByVal fileName As String) As Integer
        If isString(fileName,
                    "swLoadedTracks_SaveAnbFileAs") Then
            ' Writes all frames through Post_WriteAnbFile_AllFrames.
            ' swPost_WriteAnbFile_SelectedFrames is the counterpart for the selected range.
            Return Post_WriteAnbFile_AllFrames(fileName)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Function swLoadedTracks_GetFrameNumber() As Integer
        Return LoadedTracks_GetFrameNumber()
    End Function

    'DEPRECATED
    Function swLoadedTracks_GetNumberOfFrames() As Integer
        Return LoadedTracks_GetNumberOfFrames()
    End Function

    'DEPRECATED
    Function swLoadedTracks_GetPlayMode() As Integer
        Return LoadedTracks_GetPlayMode()
    End Function

    'DEPRECATED
    Function swLoadedTracks_SetFrameNumber(ByVal lFrameNumber As Integer) As Integer
        ' Frames run from 0 through count - 1. With 300 frames, 300 and above are refused. Unlike
        ' InvalidUserInput, these two tests also refuse -1.
        If lFrameNumber >= LoadedTracks_GetNumberOfFrames() Then
            frmSky.Message("swLoadedTracks_SetFrameNumber requested frame is out of range.")
            Return -1
        End If
        ' A negative frame gets the same message as an oversize one.
        If lFrameNumber < 0 Then
            frmSky.Message("swLoadedTracks_SetFrameNumber requested frame is out of range.")
            Return -1
        End If
        Return LoadedTracks_SetFrameNumber(lFrameNumber)
    End Function

    'DEPRECATED
    Function swLoadedTracks_SetPlayMode(ByVal Value As Integer) As Integer
        Return LoadedTracks_SetPlayMode(Value)
    End Function

    'DEPRECATED
    Function swLoadedTracks_SetLowFrame(ByVal Value As Integer) As Integer
        ' The low and high frames are set one at a time. They are not checked against each other
        ' or against the frame count.
        Return LoadedTracks_SetLowFrame(Value)
    End Function

    'DEPRECATED
    Function swLoadedTracks_SetHighFrame(ByVal Value As Integer) As Integer
        Return LoadedTracks_SetHighFrame(Value)
    End Function

    'DEPRECATED
    Function swLoadedTracks_GetLowFrame() As Integer
        Return LoadedTracks_GetLowFrame()
    End Function

    'DEPRECATED
    Function swLoadedTracks_GetHighFrame() As Integer
        Return (LoadedTracks_GetHighFrame())
    End Function

#End Region

#Region "Main display/GraphicsControl calls (display display, display layout,inquried information)"
    'DEPRECATED
    'Stop and start the auto-rotate feature in the 3D display.
    Public Function swMainDisplay_AutoRotate(ByVal bValue As Boolean) As Integer
        ' Works through the 3D popup's check box rather than an engine call, so the display
        ' follows whatever that control does when its state is set. The Show and SetDrawing
        ' methods below work the same way.
        frm3DPopup.CheckAutoRotate.Checked = bValue
    End Function

    'DEPRECATED
    Public Function swMainDisplay_GetDrawingFieldOfViewDepth() As Integer
        Return MainDisplay_GetDrawingFieldOfViewDepth()
    End Function

    'DEPRECATED
    Public Function swMainDisplay_GetStudioCamDrawingFieldOfViewDepth() As Integer
        Return MainDisplay_GetStudioCamDrawingFieldOfViewDepth()
    End Function

    'DEPRECATED
    Public Function swMainDisplay_GetFrameNumber() As Integer
        Return MainDisplay_GetFrameNumber()
    End Function

    'DEPRECATED
    'Show or hide the field of view of the camera coverage
    Public Function swMainDisplay_SetDrawingCameraCoverage(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckCameraCoverage.Checked = bValue
    End Function

    'DEPRECATED
    'Show or hide the rays from camera to calibration points
    Public Function swMainDisplay_SetDrawingCameraRays(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckCameraRays.Checked = bValue
    End Function

    'DEPRECATED
    'Show or hide the camera image in 3D
    Public Function swMainDisplay_SetDrawingCameras(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckCameras.Checked = bValue
    End Function

    'DEPRECATED
    'Show or hide the outline of capture volume
    Public Function swMainDisplay_SetDrawingCaptureVolume(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckVolume.Checked = bValue
    End Function

    'DEPRECATED 
    'Show or hide the field of view of each camera in 3D
    Public Function swMainDisplay_SetDrawingFieldOfView(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckCameraFieldOfView.Checked = bValue
    End Function

    'DEPRECATED 
    Public Function swMainDisplay_SetDrawingFieldOfViewDepth(ByVal X As Integer) As Integer
        ' Stores the value under the "CameraDepthOfField" key for TYPE_3D through the layout
        ' manager, with "UI" as the last argument.
        Call m_LayoutManager.SetFlagValue(TYPE_3D, "CameraDepthOfField", X, "UI")
    End Function

    'DEPRECATED 
    Public Function swMainDisplay_SetStudioCamDrawingFieldOfViewDepth(ByVal X As Integer) As Integer
        ' Same layout-manager path, with the "StudioCameraDepthOfField" key.
        Call m_LayoutManager.SetFlagValue(TYPE_3D, "StudioCameraDepthOfField", X, "UI")
    End Function

    'DEPRECATED
    Public Function swMainDisplay_SetDrawingFloor(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckFloor.Checked = bValue
    End Function

    'DEPRECATED
    Public Function swMainDisplay_SetTimeWormFeathering(ByVal nFramesBefore As Integer,
                                                        ByVal nFramesAfter As Integer) As Integer
        ' Both lengths are stored on Show3DSettings as given, with no check.
        Show3DSettings.TrajectoryLengthBefore = nFramesBefore
        Show3DSettings.TrajectoryLengthAfter = nFramesAfter
    End Function

    'DEPRECATED
    Public Function swMainDisplay_ShowLinks(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckLinks.Checked = bValue
    End Function

    'DEPRECATED
    Public Function swMainDisplay_ShowBackCalculatedTracks(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckBackCalcMarkers.Checked = bValue
    End Function

    'DEPRECATED
    Public Function swMainDisplay_ShowCameraCoverageMinCameras(ByVal X As Integer) As Integer
        ' The minimum camera count for coverage is stored under "CamCoverageNumReq".
        Call m_LayoutManager.SetFlagValue(TYPE_3D, "CamCoverageNumReq", X, "UI")
    End Function

    Public Function swMainDisplay_ShowForces(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckForces.Checked = bValue
    End Function

    'DEPRECATED
    Public Function swMainDisplay_ShowHtrData(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckSkeleton.Checked = bValue
    End Function

    'DEPRECATED
    Public Function swMainDisplay_ShowIdentifiedData(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckMarkers.Checked = bValue
    End Function

    'DEPRECATED
    Public Function swMainDisplay_ShowMarkerNames(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckMarkerNames.Checked = bValue
    End Function

    'DEPRECATED
    Public Function swMainDisplay_ShowMarkerNumbers(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckMarkerNumbers.Checked = bValue
    End Function

    'DEPRECATED
    Public Function swMainDisplay_ShowSkeletonAxes(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckSkeletonAxes.Checked = bValue
    End Function

    'DEPRECATED
    Public Function swMainDisplay_ShowTimeWorms(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckTrajectories.Checked = bValue
    End Function

    'DEPRECATED
    Public Function swMainDisplay_ShowVirtualMarkers(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckVirtualMarkers.Checked = bValue
    End Function

    'DEPRECATED
    Public Function swMainDisplay_ShowSkins(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckSkin.Checked = bValue
    End Function

    'DEPRECATED
    Public Function swMainDisplay_ShowScene(ByVal bValue As Boolean) As Integer
        frm3DPopup.CheckScene.Checked = bValue
    End Function

    'DEPRECATED
    Public Sub swMainDisplay_Refresh()
        ' The invalid flag is set before the redraw request, and MainForm.SelectionChanged runs
        ' last.
        bDisplayedDataInvalid = True
        Call MainDisplay_RequestRedraw(-1)
        Call My.Forms.MainForm.SelectionChanged()
    End Sub

    'DEPRECATED
    Public Function swMainDisplay_GetLayout() As DataViewLayout
        ' The pane configuration is returned as a DataViewLayout by its numeric value.
        Return My.Forms.MainForm.GraphicsControl.GetPaneConfig()
    End Function

    'DEPRECATED
    Public Sub swMainDisplay_SetLayout(ByVal Layout As swCortex.DataViewLayout)
        ' CType converts by number, so DataViewLayout members must keep the same values as
        ' GraphicsDisplay.PaneConfiguration. For example, FourPanes = 7 becomes the configuration
        ' whose value is 7.
        Call My.Forms.MainForm.GraphicsControl.ChangePaneConfiguration(CType(Layout, GraphicsDisplay.PaneConfiguration), Nothing, 0)
    End Sub

    'DEPRECATED
    Public Function swMainDisplay_GetPaneDataView(ByVal iPane As Integer) As swCortex.DataView
        Dim nViewType As Integer

        nViewType = My.Forms.MainForm.GraphicsControl.GetPaneDataType(iPane)
        ' Only TYPE_3D is mapped, to ThreeD_Perspective (30). Any other number is returned as is
        ' and matches a DataView member only if the numbers happen to coincide.
        If (nViewType = TYPE_3D) Then
            nViewType = DataView.ThreeD_Perspective
        End If
        Return nViewType
    End Function

    'DEPRECATED
    Public Sub swMainDisplay_SetPaneDataView(ByVal iPane As Integer, _
                                             ByVal View As swCortex.DataView)
        ' AnalysisGraphs first runs AnalysisForm.LoadOrPop(Nothing) and only then SetPaneType.
        ' Every other view goes straight to SetPaneType.
        If View = DataView.AnalysisGraphs Then _
            My.Forms.AnalysisForm.LoadOrPop(Nothing)
        Call SetPaneType(iPane, View, Nothing)
    End Sub

    'DEPRECATED
    Public Function swMainDisplay_GetPaneModelPoseFlag(ByVal iPane As Integer) As Boolean
        ' View Type is <0 if in ModelPose Mode, >0 if in Motion Mode.
        Return (My.Forms.MainForm.GraphicsControl.GetPaneDataType(iPane) < 0)
    End Function

    'DEPRECATED
    Public Sub swMainDisplay_SetPaneModelPoseFlag(ByVal iPane As Integer, ByVal bShowModelPose As Boolean)
        Dim iDataType As Integer
        Dim mt As Integer
        Dim sExtension As String

        ' The current type is read first so the pane keeps its type and only the sign changes.
        iDataType = My.Forms.MainForm.GraphicsControl.GetPaneDataType(iPane)
        ' GetMajorType receives the signed value, so a pane already in model-pose mode must still
        ' classify as TYPE_3D for the switch back to motion to happen.
        mt = GetMajorType(iDataType)

        ' Ignore if not Motion Data View Type
        If (mt = TYPE_3D) Then
            ' Set iDataType negative/positive
            iDataType = Math.Abs(iDataType)
            ' Worked example: type 30 becomes -30 for model pose, and -30 becomes 30 again for
            ' motion after Math.Abs.
            If (bShowModelPose) Then
                iDataType = -iDataType
            End If

            ' The extension is read before rebinding so BindPane can keep it.
            sExtension = My.Forms.MainForm.GraphicsControl.GetPaneDataTypeExtension(iPane)
            ' Rebind, keeping any extension
            My.Forms.MainForm.GraphicsControl.BindPane(iPane, _
                                                       iDataType, _
                                                       sExtension, _
                                                       "")
        End If
    End Sub

    'DEPRECATED
    Public Function swMainDisplay_GetNumberOfPanesInLayout(ByVal Layout As swCortex.DataViewLayout) As Integer
        ' Maps each layout to its number of panes. A layout number outside the enum also lands in
        ' the Case Else and gives 3.
        Select Case Layout
            Case (DataViewLayout.SinglePane) : Return 1
            Case (DataViewLayout.TopBottom), (DataViewLayout.LeftRight) : Return 2
            Case (DataViewLayout.FourPanes) : Return 4
            Case Else : Return 3 ' Really addresses SplitTop, SplitBottom, SplitLeft, and SplitRight
        End Select
    End Function

#End Region

#Region "Marker information query and modification functions (except 'name', this is in VMarker functions)"

    'DEPRECATED
    Public Function swMarker_IsSelected(ByVal iMarker As Integer) As Integer
        ' Accepts 0 through GetMaxNumberOfMarkers inclusive. With 45 markers in total, 0 to 45
        ' pass, while -1 and 46 show a message and return -1.
        If ((iMarker < 0) Or (iMarker > GetMaxNumberOfMarkers)) Then
            ' Colon-joined statements inside the If block; both run only on rejection.
            frmSky.Message("swMarker_IsSelected: value is out of range.") : Return (-1)
        End If
        Return Marker_IsSelected(iMarker)
    End Function

    'DEPRECATED
    Public Function swMarker_IsSelected_Str(ByVal strMarker As String) As Integer
        If isString(strMarker,
                    "swMarker_IsSelected_Str") = True Then
            Dim iMarker As Integer
            ' Model_GetMarkerIndex resolves the name. An unknown name reads as not selected (0)
            ' rather than as an error.
            iMarker = Model_GetMarkerIndex(strMarker)
            If (iMarker < 0) Then Return (0)
            Return Marker_IsSelected(iMarker)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swMarker_SetAsSelected(ByVal iMarker As Integer) As Integer
        If ((iMarker < 0) Or (iMarker > GetMaxNumberOfMarkers)) Then
            frmSky.Message("swMarker_SetAsSelected: value is out of range.")
            Return (-1)
        End If
        Return Marker_SetAsSelected(iMarker)
    End Function

    'DEPRECATED
    Public Function swMarker_SetAsSelected_Str(ByVal strMarker As String) As Integer
        If isString(strMarker,
                    "swMarker_SetAsSelected_Str") = True Then
            Dim iMarker As Integer
            iMarker = Model_GetMarkerIndex(strMarker)
            ' Exit Function leaves the result at its default, so an unknown name returns 0 with no
            ' message.
            If (iMarker < 0) Then Exit Function
            Return (Marker_SetAsSelected(iMarker))
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swMarker_SetSelected(ByVal iMarker As Integer, ByVal bValue As Integer) As Integer
        ' On a single-line If, every statement after Then, including the Return, runs only when
        ' the condition holds.
        If ((iMarker < 0) Or (iMarker > GetMaxNumberOfMarkers)) Then frmSky.Message("swMarker_SetSelected: value is out of range.") : Return (-1)
        Return (Marker_SetSelected(iMarker, bValue))
    End Function

    'DEPRECATED
    Public Function swMarker_SetSelected_Str(ByVal strMarker As String, ByVal bValue As Integer) As Integer
        If isString(strMarker,
                    "swMarker_SetSelected_Str") = True Then
            Dim iMarker As Integer
            iMarker = Model_GetMarkerIndex(strMarker)
            If (iMarker < 0) Then Exit Function
            Return (Marker_SetSelected(iMarker, bValue))
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swMarker_ToggleSelected(ByVal iMarker As Integer) As Integer
        If ((iMarker < 0) Or (iMarker > GetMaxNumberOfMarkers)) Then
            frmSky.Message("swMarker_ToggleSelected: " & _
                           "value is out of range.")
            Return (-1)
        End If
        Return (Marker_ToggleSelected(iMarker))
    End Function

    'DEPRECATED
    Public Function swMarker_ToggleSelected_Str(ByVal strMarker As String) As Integer
        If isString(strMarker, _
                    "swMarker_ToggleSelected_Str") = True Then
            Dim iMarker As Integer
            iMarker = Model_GetMarkerIndex(strMarker)
            If (iMarker < 0) Then Exit Function
            Return (Marker_ToggleSelected(iMarker))
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swMarkers_SelectAll() As Integer
        Return Markers_SelectAll()
    End Function

    'DEPRECATED
    Public Function swMarkers_SelectNone() As Integer
        Return Markers_SelectNone()
    End Function
#End Region

#Region "Model functions"
    'DEPRECATED
    Public Function swModel_AddLink(ByVal iMarker1 As Integer, _
                                    ByVal iMarker2 As Integer, _
                                    ByVal iColor As Integer) As Integer
        Dim iTotalMarkers As Integer
        ' Marker 2 is bounded by the model's marker plus virtual-marker count, and marker 1 by
        ' GetMaxNumberOfMarkers, which sums the GetData_ counts.
        iTotalMarkers = Model_GetNumberOfMarkers + Model_GetNumberOfVMarkers
        ' And runs both checks, so each bad marker gets its own message before -1 is returned.
        If (InvalidUserInput(iMarker1, _
                             GetMaxNumberOfMarkers, _
                             "swModel_AddLink marker 1") = False) And _
           (InvalidUserInput(iMarker2, _
                             iTotalMarkers, _
                             "swModel_AddLink marker 2") = False) Then
            Return Model_AddLink(iMarker1, iMarker2, iColor)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swModel_AddLink_str(ByVal strMarker1 As String, _
                                        ByVal strMarker2 As String, _
                                        ByVal iColor As Integer) As Integer
        ' The names are compared with Nothing using =, which also matches empty text. Only that
        ' case shows a message; an unknown name leaves the default 0.
        If (Not (strMarker1 = Nothing) And Not (strMarker2 = Nothing)) Then
            Dim iMarker1 As Integer
            Dim iMarker2 As Integer
            iMarker1 = Model_GetMarkerIndex(strMarker1)
            ' Exit Function on an unknown name returns 0 without a message. The second name is
            ' then never looked up.
            If (iMarker1 < 0) Then Exit Function
            iMarker2 = Model_GetMarkerIndex(strMarker2)
            If (iMarker2 < 0) Then Exit Function
            Return (Model_AddLink(iMarker1, iMarker2, iColor))
        Else
            frmSky.Message("swModel_AddLink_str: null string was passed to function")
        End If
    End Function

    'DEPRECATED
    Public Function swModel_ClearAll() As Integer
        Return Model_ClearAll()
    End Function

    'DEPRECATED
    Public Function swModel_DeleteLink(ByVal iLink As Integer) As Integer
        If (InvalidUserInput(iLink,
                             Model_GetNumberOfLinks(),
                             "swModel_DeleteLink") = False) Then
            Return Model_DeleteLink(iLink)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_DeleteMarker(ByVal iMarker As Integer) As Integer
        ' Indices for deletion are bounded by GetMaxNumberOfMarkers, virtual markers included.
        If (InvalidUserInput(iMarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_DeleteMarker") = False) Then
            Return Model_DeleteMarker(iMarker)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_DeleteVMarker(ByVal iVmarker As Integer) As Integer
        ' Virtual markers are checked against the same combined count as real markers.
        If (InvalidUserInput(iVmarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_DeleteVMarker") = False) Then
            Return Model_DeleteVMarker(iVmarker)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetLinkMarker1(ByVal iLink As Integer) As Integer
        If (InvalidUserInput(iLink,
                             Model_GetNumberOfLinks(),
                             "swModel_GetLinkMarker1") = False) Then
            Dim iM1, iM2, iColor As Integer
            Dim fFudgeFactor As Single
            Dim iRet As Integer
            ' Model_GetLink fills all four outputs at once. This getter keeps only the first
            ' marker and ignores iRet, so a failed read returns iM1's starting 0 unless the call
            ' wrote to it.
            iRet = Model_GetLink(iLink, iM1, iM2, iColor, fFudgeFactor)
            Return iM1
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetLinkMarker2(ByVal iLink As Integer) As Integer
        If (InvalidUserInput(iLink, Model_GetNumberOfLinks(), "swModel_GetLinkMarker2") = False) Then
            Dim iM1 As Integer
            Dim iM2 As Integer
            Dim iColor As Integer
            Dim fFudgeFactor As Single
            Dim iRet As Integer
            ' Same call as swModel_GetLinkMarker1, keeping the second marker instead.
            iRet = Model_GetLink(iLink, iM1, iM2, iColor, fFudgeFactor)
            Return iM2
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetLinkColor(ByVal iLink As Integer) As Integer
        If (InvalidUserInput(iLink, Model_GetNumberOfLinks(), "swModel_GetLinkColor") = False) Then
            Dim iM1 As Integer
            Dim iM2 As Integer
            Dim iColor As Integer
            Dim fFudgeFactor As Single
            Dim iRet As Integer
            ' Same call again, keeping the colour output.
            iRet = Model_GetLink(iLink, iM1, iM2, iColor, fFudgeFactor)
            Return iColor
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetLinkExtraStretch(ByVal iLink As Integer) As Single
        If (InvalidUserInput(iLink, Model_GetNumberOfLinks(), "swModel_GetLinkExtraStretch") = False) Then
            Dim iM1 As Integer
            Dim iM2 As Integer
            Dim iColor As Integer
            Dim fFudgeFactor As Single
            Dim iRet As Integer
            iRet = Model_GetLink(iLink, iM1, iM2, iColor, fFudgeFactor)
            ' The link's fudge factor is exposed to scripts as its extra stretch.
            ' swModel_SetLinkExtraStretch writes it back through Model_SetLinkFudgeFactor.
            Return fFudgeFactor
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetLinkMinLength(ByVal iLink As Integer) As Single
        If (InvalidUserInput(iLink, Model_GetNumberOfLinks(), "swModel_GetLinkMinLength") = False) Then
            Return Model_GetLinkMinLength(iLink)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetLinkMaxLength(ByVal iLink As Integer) As Single
        If (InvalidUserInput(iLink, Model_GetNumberOfLinks(), "swModel_GetLinkMaxLength") = False) Then
            Return Model_GetLinkMaxLength(iLink)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetMarkerColorIndex(ByVal iMarker As Integer) As Integer
        If (InvalidUserInput(iMarker, GetMaxNumberOfMarkers(), "swModel_GetMarkerColorIndex") = False) Then
            Return Model_GetMarkerColorIndex(iMarker)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swModel_GetMarkerName(ByVal iMarker As Integer) As String
        ' Any exception inside, including one from Left, gives the same "GetMarkerNameFailed" text
        ' as a rejected index.
        Try
            Dim Length As Short
            If InvalidUserInput(iMarker, GetMaxNumberOfMarkers(), "swModel_GetMarkerName") = False Then
                Dim str As New System.Text.StringBuilder
                ' Room for 128 characters is reserved before the engine writes the name.
                str.EnsureCapacity(128)
                Length = Model_GetMarkerName(iMarker, str)
                ' Trimmed to the engine's returned length.
                Return Left(str.ToString, Length)
            Else
                Return "GetMarkerNameFailed"
            End If
        Catch ex As Exception
            Return "GetMarkerNameFailed"
        End Try
    End Function

    'DEPRECATED
    Public Function swModel_GetMarkerIsOptional(ByVal iMarker As Integer) As Integer
        If (InvalidUserInput(iMarker, GetMaxNumberOfMarkers(), "swModel_GetMarkerIsOptional") = False) Then
            Return Model_GetMarkerOptional(iMarker)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetName() As String
        Dim BufferLen As Short = 128
        Dim Length As Short

        Dim str As New System.Text.StringBuilder(BufferLen)
        ' 128-character buffer, cut to the returned length.
        Length = Model_GetName(str)
        Return Left(str.ToString, Length)
    End Function

    'DEPRECATED
    Public Function swModel_GetNumberOfLinks() As Integer
        Return (Model_GetNumberOfLinks)
    End Function

    'DEPRECATED
    Public Function swModel_GetNumberOfMarkers() As Integer
        Return (Model_GetNumberOfMarkers)
    End Function

    'DEPRECATED
    Function swModel_GetNumberOfVMarkers() As Integer
        Return Model_GetNumberOfVMarkers()
    End Function

    'DEPRECATED
    Public Function swModel_GetSkeletonType() As Integer
        Return (Model_GetSkeletonType())
    End Function

    'DEPRECATED
    Public Function swModel_GetTemplateType() As Integer
        Return (Model_GetTemplateType())
    End Function

    'DEPRECATED
    Public Function swModel_GetVMJoinDef_Type(ByVal iMarker As Integer, ByVal iDef As Integer) As Integer
        If (InvalidUserInput(iMarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_GetVMJoinDef_Type") = False) Then
            Dim iType, iOriginMarker, iLongMarker, iPlaneMarker As Integer
            ' The outputs come back in the order type, origin, long axis, plane. This getter
            ' returns the first.
            Call Model_GetVMJoinDef(iMarker, _
                                       iDef, _
                                       iType, _
                                       iOriginMarker, _
                                       iLongMarker, _
                                       iPlaneMarker)
            Return (iType)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetVMJoinDef_Origin(ByVal iMarker As Integer, ByVal iDef As Integer) As Integer
        If (InvalidUserInput(iMarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_GetVMJoinDef_Origin") = False) Then
            Dim iType, iOriginMarker, iLongMarker, iPlaneMarker As Integer
            Call Model_GetVMJoinDef(iMarker, _
                                       iDef, _
                                       iOriginMarker, _
                                       iType, _
                                       iLongMarker, _
                                       iPlaneMarker)
            Return (iType)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetVMJoinDef_Long(ByVal iMarker As Integer, ByVal iDef As Integer) As Integer
        If (InvalidUserInput(iMarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_GetVMJoinDef_Long") = False) Then
            Dim iType, iOriginMarker, iLongMarker, iPlaneMarker As Integer
            Call Model_GetVMJoinDef(iMarker, iDef, iOriginMarker, _
                                        iLongMarker, _
                                       iType, _
                                       iPlaneMarker)
            Return (iType)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetVMJoinDef_Plane(ByVal iMarker As Integer, ByVal iDef As Integer) As Integer
        If (InvalidUserInput(iMarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_GetVMJoinDef_Plane") = False) Then
            Dim iType, iOriginMarker, iLongMarker, iPlaneMarker As Integer
            ' Returns the fourth output, the slot the type getter calls iPlaneMarker.
            Call Model_GetVMJoinDef(iMarker, _
                                       iDef, _
                                       iOriginMarker, _
                                       iLongMarker, _
                                       iType, _
                                       iPlaneMarker)
            Return (iPlaneMarker)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetVMarker_m1(ByVal iMarker As Integer) As Integer
        If (InvalidUserInput(iMarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_GetVMarker_m1") = False) Then
            Dim m1, m2, m3 As Integer
            ' Model_GetVMarkerMarkers fills all three reference markers. The _m1, _m2 and _m3
            ' getters each keep one.
            Call Model_GetVMarkerMarkers(iMarker, m1, m2, m3)
            Return (m1)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetVMarker_m2(ByVal iMarker As Integer) As Integer
        If (InvalidUserInput(iMarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_GetVMarker_m2") = False) Then
            Dim m1, m2, m3 As Integer
            Call Model_GetVMarkerMarkers(iMarker, m1, m2, m3)
            Return (m2)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetVMarker_m3(ByVal iMarker As Integer) As Integer
        If (InvalidUserInput(iMarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_GetVMarker_m2") = False) Then
            Dim m1, m2, m3 As Integer
            Call Model_GetVMarkerMarkers(iMarker, m1, m2, m3)
            Return (m3)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetVMarkerName(ByVal iMarker As Integer) As String
        If (InvalidUserInput(iMarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_GetVMarkerName") = False) Then
            Dim Length As Short
            Dim BufferLen As Short = 128
            Dim strName As New System.Text.StringBuilder(BufferLen)
            ' The virtual marker name is read into a 128-character buffer and cut to the returned
            ' length.
            Length = Model_GetVMarkerName(iMarker, strName)
            Return Left(strName.ToString, Length)
        Else
            ' Converted to the text "-1" for the String result.
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetVMarker_sx(ByVal iMarker As Integer) As Single
        If (InvalidUserInput(iMarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_GetVMarker_sx") = False) Then
            Dim sx, sy, sz As Single
            ' Model_GetVMarkerOffsets fills all three offsets. The _sx, _sy and _sz getters each
            ' keep one.
            Call Model_GetVMarkerOffsets(iMarker, sx, sy, sz)
            Return (sx)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetVMarker_sy(ByVal iMarker As Integer) As Single
        If (InvalidUserInput(iMarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_GetVMarker_sy") = False) Then
            Dim sx, sy, sz As Single
            Call Model_GetVMarkerOffsets(iMarker, sx, sy, sz)
            Return (sy)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetVMarker_sz(ByVal iMarker As Integer) As Single
        If (InvalidUserInput(iMarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_GetVMarker_sz") = False) Then
            Dim sx, sy, sz As Single
            Call Model_GetVMarkerOffsets(iMarker, sx, sy, sz)
            Return (sz)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_GetVMarkerType(ByVal iMarker As Integer) As Integer
        If (InvalidUserInput(iMarker,
                             GetMaxNumberOfMarkers(),
                             "swModel_GetVMarkerType") = False) Then
            Return (Model_GetVMarkerType(iMarker))
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_InsertMarker(ByVal iMarker As Integer) As Integer
        ' No check on iMarker: the insert position goes straight to the engine.
        Return Model_InsertMarker(iMarker)
    End Function

    'DEPRECATED
    Public Function swModel_MoveMarkerIndex(ByVal iOldIndex As Integer, _
                                            ByVal iNewIndex As Integer) As Integer
        ' Both indices go to the engine unchecked.
        Return Model_MoveMarkerIndex(iOldIndex, iNewIndex)
    End Function

    'DEPRECATED
    Public Function swModel_ReplaceLink(ByVal iLink As Integer, _
                                        ByVal iMarker1 As Integer, _
                                        ByVal iMarker2 As Integer, _
                                        ByVal iColor As Integer, _
                                        ByVal fFudgeFactor As Single) As Integer
        ' Both markers are checked with And, so each bad one shows a message. iLink itself is not
        ' range-checked.
        If (InvalidUserInput(iMarker1, _
                             GetMaxNumberOfMarkers(), _
                             "swModel_ReplaceLink marker 1") = False) And _
           (InvalidUserInput(iMarker2, _
                             GetMaxNumberOfMarkers(), _
                             "swModel_ReplaceLink marker 2") = False) Then
            Return Model_ReplaceLink(iLink, iMarker1, iMarker2, iColor, fFudgeFactor)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swModel_SelectNone() As Integer
        Return Model_SelectNone
    End Function

    'DEPRECATED
    Public Function swModel_SetLinkColor(ByVal iLink As Integer, ByVal iColor As Integer) As Integer
        If (InvalidUserInput(iLink, Model_GetNumberOfLinks(),
                             "swModel_SetLinkColor") = False) Then
            Return Model_SetLinkColor(iLink, iColor)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Function swModel_SetLinkExtraStretch(ByVal iLink As Integer, ByVal fFudgeFactor As Single) As Integer
        If (InvalidUserInput(iLink, Model_GetNumberOfLinks(), "swModel_SetLinkExtraStretch") = False) Then
            ' The engine call's result is not used. On a valid link the function ends with its
            ' default value 0.
            Call Model_SetLinkFudgeFactor(iLink, fFudgeFactor)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Function swModel_SetLinkMinLength(ByVal iLink As Integer, ByVal Length As Single) As Integer
        If (InvalidUserInput(iLink, Model_GetNumberOfLinks(), "swModel_SetLinkMinLength") = False) Then
            Return Model_SetLinkMinLength(iLink, Length)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Function swModel_SetLinkMaxLength(ByVal iLink As Integer, ByVal Length As Single) As Integer
        If (InvalidUserInput(iLink, Model_GetNumberOfLinks(), "swModel_SetLinkMaxLength") = False) Then
            Return Model_SetLinkMaxLength(iLink, Length)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_SetMarkerColorIndex(ByVal iMarker As Integer, ByVal iColorindex As Integer) As Integer
        If (InvalidUserInput(iMarker, GetMaxNumberOfMarkers(), "swModel_SetMarkerColorIndex") = False) Then
            Return Model_SetMarkerColorIndex(iMarker, iColorindex)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swModel_SetMarkerName(ByVal iMarker As Integer, ByVal str_Renamed As String) As Integer
        If (InvalidUserInput(iMarker, GetMaxNumberOfMarkers(), "swModel_SetMarkerName") = False) Then
            ' The new name is checked neither for null nor for duplicates here.
            Return Model_SetMarkerName(iMarker, str_Renamed)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swModel_SetMarkerIsOptional(ByVal iMarker As Integer, ByVal IsOptional As Integer) As Integer
        If (InvalidUserInput(iMarker, GetMaxNumberOfMarkers(), "swModel_SetMarkerIsOptional") = False) Then
            Return Model_SetMarkerOptional(iMarker, IsOptional)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swModel_SetName(ByVal strName As String) As Integer
        ' The model name is passed on without a null check.
        Return Model_SetName(strName)
    End Function

    'DEPRECATED
    Public Function swModel_SetSkeletonType(ByVal iValue As Integer) As Integer
        ' Only 0, 1, 2, 3 and 5 are accepted. 4 and anything else return -1 without a message.
        Select Case iValue
            Case 0, 1, 2, 3, 5
                Return Model_SetSkeletonType(iValue)
            Case Else
                Return (-1)
        End Select
    End Function

    'DEPRECATED
    Public Function swModel_SetVMJoinDef(ByVal iProblemMarker As Integer,
                                        ByVal iDef As Integer,
                                        ByVal iOriginMarker As Integer,
                                        ByVal iLongAxisMarker As Integer,
                                        ByVal iPlaneMarker As Integer) As Integer
        Dim i As Integer
        ' Checks the three reference markers in turn and stops at the first bad one, so at most
        ' one message appears, naming the bad value (for example "swModel_SetVMJoinDef 57").
        ' iProblemMarker and iDef are not checked.
        For Each i In New Integer() {iOriginMarker, iLongAxisMarker, iPlaneMarker}
            If (InvalidUserInput(i,
                                 GetMaxNumberOfMarkers(),
                                 ("swModel_SetVMJoinDef " & i.ToString))) Then
                Return (-1)
            End If
        Next
        Return Model_SetVMJoinDef(iProblemMarker,
                                  iDef,
                                  iOriginMarker,
                                  iLongAxisMarker,
                                  iPlaneMarker)
    End Function

    Public Function swModel_SetVMJoinDef_Str(ByVal strMarker As String, _
                                         ByVal iDef As Integer,
                                         ByVal strOrigin As String, _
                                         ByVal strLong As String, _
                                         ByVal strPlane As String) As Integer

        ' The three reference names are compared with Nothing, so empty names fail here too,
        ' silently. Only the problem marker's name goes through isString and its message.
        If (strOrigin <> Nothing) And (strLong <> Nothing) And (strPlane <> Nothing) Then
            If (isString(strMarker, "swModel_SetVMJoinDef_Str")) Then
                ' The four indices are held as Short.
                Dim iProblem As Short
                Dim iOrigin As Short
                Dim iLong As Short
                Dim iPlane As Short
                ' The problem marker must be found by Model_GetMarkerIndex, while the three
                ' references go through swModel_GetMarkerIndex, which also searches virtual
                ' markers by name.
                iProblem = Model_GetMarkerIndex(strMarker)
                iOrigin = swModel_GetMarkerIndex(strOrigin)
                iLong = swModel_GetMarkerIndex(strLong)
                iPlane = swModel_GetMarkerIndex(strPlane)
                ' Any unknown name stops the call with -1 before the engine is touched.
                If (iProblem < 0) Or (iOrigin < 0) Or (iLong < 0) Or (iPlane < 0) Then
                    Return (-1)
                Else
                    Return (Model_SetVMJoinDef(iProblem, _
                                        iDef, _
                                        iOrigin, _
                                        iLong, _
                                        iPlane))
                End If
            Else
                Return -1
            End If
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Function swModel_GetMarkerIndex(ByVal strName As String) As Integer
        If (isString(strName, _
                      "swModel_GetMarkerIndex")) Then
            Dim iRet As Short
            ' The engine lookup comes first. The scan below runs only when it returns a negative
            ' index.
            iRet = Model_GetMarkerIndex(strName)
            If (iRet < 0) Then
                ' Short counters, so a marker count above 32767 would overflow on assignment.
                Dim iIndex, iNumTracks, iNumVmarkers As Short
                Dim strMarkerName As String
                iNumTracks = swModel_GetNumberOfMarkers()
                iNumVmarkers = swModel_GetNumberOfVMarkers()
                ' The scan treats virtual markers as numbered after the real markers. With 20
                ' markers and 3 virtual ones, combined indices 20, 21 and 22 are tried.
                For iIndex = 0 To (iNumVmarkers - 1)
                    strMarkerName = swModel_GetMarkerName((iNumTracks + iIndex))
                    ' The match ignores case under Option Compare Text, and the first match ends
                    ' the scan. With no match, the engine's negative result is returned.
                    If (strMarkerName = strName) Then
                        iRet = (iNumTracks + iIndex)
                        Exit For
                    End If
                Next
            End If
            Return iRet
        Else
            Return (-1)
        End If
    End Function

    Public Function swModel_GetSegmentIndex(ByVal strName As String) As Integer
        If (isString(strName, _
                      "swModel_GetSegmentIndex")) Then
            Return Model_GetSegmentIndex(strName)
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_NewVMarker(ByVal strName As String, ByVal iType As Integer, ByVal strOrigin As String, ByVal strLong As String, ByVal strPlane As String, ByVal sx As Single, ByVal sy As Single, ByVal sz As Single) As Integer
        ' ONLY FOR VM TYPES THAT TAKE 3 MARKERS + OFFSETS AS INPUT PARAMETERS
        If (iType = 6) _
            Or (iType = 9) _
            Or (iType = 8) _
            Or (iType = 10) Then
            ' Cannot handle other VM types.
            SetStatusBarText( _
                       "This type of VM cannot be created using " & _
                       "swModel_NewVMarker. Try an alternate swModel_NewVMarker_* function.", _
                       True)
            ' Types 6, 8, 9 and 10 are built by the _EMR, _RelativeToBone, _Fixed and
            ' _BackCalcFromBone variants below. They are refused here, before any lookup, with a
            ' status-bar note.
            Return (-1)
        End If

        If (isString(strName, _
                      "swModel_NewVMarker")) Then
            Dim iNumVmarkers As Short
            Dim iOriginMarker, iLongMarker, iPlaneMarker As Short
            ' Starts at -1, which is what the caller receives if no add or edit happens.
            Dim iIndex As Short = (-1)
            Dim bUpdate As Boolean = False
            Dim iExistingIndex As Short

            ' A name that Model_GetMarkerIndex already knows is left alone, and -1 comes back.
            iExistingIndex = Model_GetMarkerIndex(strName)
            If (iExistingIndex >= 0) Then
                Return iIndex
            End If

            ' The wider lookup also scans virtual markers. Since the engine lookup just failed, a
            ' hit here is an existing virtual marker to edit.
            iExistingIndex = swModel_GetMarkerIndex(strName)

            If (iExistingIndex > 0) Then
                ' Turns the combined index into a position among virtual markers: with 20 markers,
                ' combined index 22 becomes virtual marker 2.
                iNumVmarkers = (iExistingIndex - swModel_GetNumberOfMarkers())
                bUpdate = True
            Else
                ' New virtual markers go at the end: with 3 existing, the new one is added at
                ' position 3.
                iNumVmarkers = Model_GetNumberOfVMarkers()
                bUpdate = False
            End If

            iOriginMarker = swModel_GetMarkerIndex(strOrigin)
            iLongMarker = swModel_GetMarkerIndex(strLong)
            iPlaneMarker = swModel_GetMarkerIndex(strPlane)
            ' If any reference name is unknown, nothing is added or edited, and -1 is returned.
            If ((iOriginMarker >= 0) And _
                 (iLongMarker >= 0) And _
                 (iPlaneMarker >= 0)) Then
                If (bUpdate) Then
                    ' The final argument is 0 here. The bone-based variants pass a segment index
                    ' in that slot.
                    iIndex = Model_EditVMdefinition(iNumVmarkers, _
                                        strName, _
                                        iType, _
                                        iOriginMarker, _
                                        iLongMarker, _
                                        iPlaneMarker, _
                                        sx, _
                                        sy, _
                                        sz, 0)
                Else
                    iIndex = Model_AddVMdefinition(iNumVmarkers, _
                                        strName, _
                                        iType, _
                                        iOriginMarker, _
                                        iLongMarker, _
                                        iPlaneMarker, _
                                        sx, _
                                        sy, _
                                        sz, 0)
                End If
            End If
            Return iIndex
        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_NewVMarker_Fixed(ByVal strName As String, ByVal sx As Single, ByVal sy As Single, ByVal sz As Single) As Integer
        ' ONLY FOR VM TYPES THAT TAKE 3 MARKERS + OFFSETS AS INPUT PARAMETERS
        If (isString(strName, _
                      "swModel_NewVMarker")) Then
            ' Same lookup and add-or-edit flow as swModel_NewVMarker, but with type 9, no
            ' reference markers (-1 in each slot) and only the three offsets.
            Dim iIndex As Short = (-1)
            Dim bUpdate As Boolean = False
            Dim iExistingIndex As Short

            iExistingIndex = Model_GetMarkerIndex(strName)
            If (iExistingIndex >= 0) Then
                Return (-1)
            End If

            iExistingIndex = swModel_GetMarkerIndex(strName)
            If (iExistingIndex > 0) Then
                iIndex = (iExistingIndex - swModel_GetNumberOfMarkers())
                bUpdate = True
            Else
                iIndex = Model_GetNumberOfVMarkers()
                bUpdate = False
            End If
            If (bUpdate) Then
                iIndex = Model_EditVMdefinition(iIndex, _
                                    strName, _
                                    9, _
                                    -1, _
                                    -1, _
                                    -1, _
                                    sx, _
                                    sy, _
                                    sz, 0)
            Else
                iIndex = Model_AddVMdefinition(iIndex, _
                                    strName, _
                                    9, _
                                    -1, _
                                    -1, _
                                    -1, _
                                    sx, _
                                    sy, _
                                    sz, 0)
            End If

            Return iIndex

        Else
            Return (-1)
        End If
    End Function

    'DEPRECATED
    Public Function swModel_NewVMarker_EMR(ByVal strName As String) As Integer
        ' Type 6, with no reference markers and zero offsets. Unlike the other constructors, the
        ' name is not passed through isString first.
        Dim iIndex As Short = (-1)
        Dim bUpdate As Boolean = False
        Dim iExistingIndex As Short

        iExistingIndex = Model_GetMarkerIndex(strName)
        If (iExistingIndex >= 0) Then
            Return (-1)
        End If
        iExistingIndex = swModel_GetMarkerIndex(strName)
        If (iExistingIndex > 0) Then
            iIndex = (iExistingIndex - swModel_GetNumberOfMarkers())
            bUpdate = True
        Else
            iIndex = Model_GetNumberOfVMarkers()
            bUpdate = False
        End If
        If (bUpdate) Then
            iIndex = Model_EditVMdefinition(iIndex, _
                                strName, _
                                6, _
                                -1, _
                                -1, _
                                -1, _
                                0.0, _
                                0.0, _
                                0.0, _
                                0)
        Else
            iIndex = Model_AddVMdefinition(iIndex, _
                                strName, _
                                6, _
                                -1, _
                                -1, _
                                -1, _
                                0.0, _
                                0.0, _
                                0.0, _
                                0)
        End If
        Return iIndex
    End Function

    'DEPRECATED
    Public Function swModel_NewVMarker_RelativeToBone(ByVal strName As String, ByVal strMarker As String, ByVal strBoneName As String) As Integer
        ' Type 8: one reference marker in the origin slot and the bone's segment index in the last
        ' argument; the offsets are zero.
        Dim iSegmentIndex As Short
        Dim iMarkerIndex As Integer
        Dim iIndex As Short = (-1)
        Dim bUpdate As Boolean = False
        Dim iExistingIndex As Short

        iExistingIndex = Model_GetMarkerIndex(strName)
        If (iExistingIndex >= 0) Then
            Return (-1)
        End If
        iExistingIndex = swModel_GetMarkerIndex(strName)
        If (iExistingIndex > 0) Then
            iIndex = (iExistingIndex - swModel_GetNumberOfMarkers())
            bUpdate = True
        Else
            iIndex = Model_GetNumberOfVMarkers()
            bUpdate = False
        End If
        iSegmentIndex = Model_GetSegmentIndex(strBoneName)
        ' An unknown bone name stops the call before the marker lookup.
        If (iSegmentIndex = -1) Then Return (-1)
        iMarkerIndex = Model_GetMarkerIndex(strMarker)
        ' The reference marker must be a real marker found by Model_GetMarkerIndex.
        If (iMarkerIndex = -1) Then Return (-1)
        If (bUpdate) Then
            iIndex = Model_EditVMdefinition(iIndex, _
                                strName, _
                                8, _
                                iMarkerIndex, _
                                -1, _
                                -1, _
                                0.0, _
                                0.0, _
                                0.0, iSegmentIndex)
        Else
            iIndex = Model_AddVMdefinition(iIndex, _
                                strName, _
                                8, _
                                iMarkerIndex, _
                                -1, _
                                -1, _
                                0.0, _
                                0.0, _
                                0.0, iSegmentIndex)
        End If
        Return iIndex
    End Function

    'DEPRECATED
    Public Function swModel_NewVMarker_BackCalcFromBone(ByVal strName As String,
                                                        ByVal OffsetX As Single,
                                                        ByVal OffsetY As Single,
                                                        ByVal OffsetZ As Single,
                                                        ByVal strBoneName As String) As Integer
        ' Type 10: no reference markers, the three caller offsets, and the bone's segment index
        ' last.
        Dim iSegmentIndex As Short
        Dim iIndex As Short = (-1)
        Dim bUpdate As Boolean = False
        Dim iExistingIndex As Short

        iExistingIndex = Model_GetMarkerIndex(strName)
        If (iExistingIndex >= 0) Then
            Return (-1)
        End If
        iExistingIndex = swModel_GetMarkerIndex(strName)
        If (iExistingIndex > 0) Then
            iIndex = (iExistingIndex - swModel_GetNumberOfMarkers())
            bUpdate = True
        Else
            iIndex = Model_GetNumberOfVMarkers()
            bUpdate = False
        End If
        iSegmentIndex = Model_GetSegmentIndex(strBoneName)
        ' Only -1 from the segment lookup is treated as not found.
        If (iSegmentIndex = -1) Then Return (-1)
        If (bUpdate) Then
            iIndex = Model_EditVMdefinition(iIndex, _
                                strName, _
                                10, _
                                -1, _
                                -1, _
                                -1, _
                                OffsetX, _
                                OffsetY, _
                                OffsetZ, iSegmentIndex)
        Else
            iIndex = Model_AddVMdefinition(iIndex, _
                                strName, _
                                10, _
                                -1, _
                                -1, _
                                -1, _
                                OffsetX, _
                                OffsetY, _
                                OffsetZ, iSegmentIndex)
        End If
        Return iIndex
    End Function

    Public Function swContext_GetSnapToOffsets(ByVal SnapToX As Single, _
                                               ByVal SnapToY As Single, _
                                               ByVal SnapToZ As Single, _
                                               ByVal iOriginMarker As Integer, _
                                               ByVal iLongAxisMarker As Integer, _
                                               ByVal iPlaneMarker As Integer, _
                                               ByRef LongAxisOffset As Single, _
                                               ByRef PlaneOffset As Single, _
                                               ByRef PerpOffset As Single) As Integer
        ' Three separate checks, each returning at once, so at most one message appears. The
        ' snap-to coordinates themselves are not checked.
        If (InvalidUserInput(iOriginMarker, GetMaxNumberOfMarkers(), "swContext_GetSnapToOffset")) Then Return (-1)
        If (InvalidUserInput(iLongAxisMarker, GetMaxNumberOfMarkers(), "swContext_GetSnapToOffset")) Then Return (-1)
        If (InvalidUserInput(iPlaneMarker, GetMaxNumberOfMarkers(), "swContext_GetSnapToOffset")) Then Return (-1)
        ' The three offsets come back through the ByRef parameters, and the engine status is the
        ' result.
        Return Context_GetSnapToOffsets(SnapToX,
                                        SnapToY,
                                        SnapToZ,
                                        iOriginMarker,
                                        iLongAxisMarker,
                                        iPlaneMarker,
                                        LongAxisOffset,
                                        PlaneOffset,
                                        PerpOffset)
    End Function

    Public Function swModel_TemplateExists(ByVal iTemplateType As Integer) As Integer
        Return Model_TemplateExists(iTemplateType)
    End Function

    Public Function swModel_GetPropTranslation(ByVal Translation() As Double) As Integer
        ' FILL IN TRANSLATION ARRAY WITH PROP TRANSLATION AMOUNT
        Dim iMainMarkerSet As Integer
        ' Every prop accessor below works on the main marker set. -1 from this lookup means there
        ' is none, and the accessor then returns -1 without touching its arguments.
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        ' Translation is filled in place: arrays are references, so the engine can write into the
        ' caller's array even though it is passed ByVal.
        Return (MarkerSet_GetPropTranslation(iMainMarkerSet, Translation))
    End Function

    Public Function swModel_SetPropTranslation(ByVal Translation() As Double) As Integer
        ' SET THE PROP TRANSLATION IN LAB COORDINATES, ON TOP OF THE COMPLETE PREVIOUS TRANSLATION
        Dim iMainMarkerSet As Integer
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        ' The caller's array is handed over as is; its length is not checked.
        Return (MarkerSet_SetPropTranslation(iMainMarkerSet, Translation))
    End Function

    Public Function swModel_GetPropRotationOrder(ByRef AngleOrder As RotationOrder) As Integer
        ' FILL IN ANGLEORDER WITH THE NUMBER OF THE ROTATION ORDER
        Dim iMainMarkerSet As Integer
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        ' AngleOrder is overwritten before the check below, so it holds the engine's value even on
        ' failure.
        AngleOrder = MarkerSet_GetPropRotationOrder(iMainMarkerSet)
        ' RotationOrder members run from 1 (ZYX) to 12 (ZYZ), so 0 or a negative value from the
        ' engine is reported as -1.
        If (AngleOrder <= 0) Then
            Return (-1)
        End If
        Return (0)
    End Function

    Public Function swModel_SetPropRotationOrder(ByVal AngleOrder As RotationOrder) As Integer
        ' SET ROTATION ORDER TO ANGLEORDER (integer from 1 to 12)
        Dim iMainMarkerSet As Integer
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        ' The enum value is passed without a range check.
        Return (MarkerSet_SetPropRotationOrder(iMainMarkerSet, AngleOrder))
    End Function

    Public Function swModel_GetPropRotation(ByVal Rotation() As Double) As Integer
        ' FILL IN LABEL-ROTATION ARRAY WITH PROP ROTATION
        Dim iMainMarkerSet As Integer
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        Return (MarkerSet_GetPropRotation(iMainMarkerSet, Rotation))
    End Function

    Public Function swModel_SetPropRotation(ByVal Rotation() As Double) As Integer
        ' SET PROP ROTATION TO MODEL FRAME TRANSLATION
        Dim iMainMarkerSet As Integer
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        Return (MarkerSet_SetPropRotation(iMainMarkerSet, Rotation))
    End Function

    Public Function swModel_GetPropExtraStretch(ByRef ExtraStretch As Double) As Integer
        ' FILL EXTRASTRETCH WITH PROP EXTRA STRETCH 
        Dim iMainMarkerSet As Integer
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        ' ExtraStretch is ByRef and is filled by the engine call.
        Return (MarkerSet_GetPropExtraStretch(iMainMarkerSet, ExtraStretch))
    End Function

    Public Function swModel_SetPropExtraStretch(ByVal ExtraStretch As Double) As Integer
        ' SET PROP EXTRA STRETCH TO EXTRASTRETCH
        Dim iMainMarkerSet As Integer
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        Return (MarkerSet_SetPropExtraStretch(iMainMarkerSet, ExtraStretch))
    End Function

    Public Function swModel_GetPropMarkerErrorRange(ByVal iMarker As Integer, ByRef ErrorRange As Double) As Integer
        ' FILL IN ERRORRANGE WITH THE ERRORRANGE FOR PROP MARKER IMARKER
        Dim iMainMarkerSet As Integer
        ' The prop marker index is checked before the main marker set is looked up.
        If (InvalidUserInput(iMarker, GetMaxNumberOfMarkers(), "swModel_GetPropMarkerErrorRange")) Then Return (-1)
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        Return (MarkerSet_GetPropMarkerErrorRange(iMainMarkerSet, _
                                                  iMarker, _
                                                  ErrorRange))
    End Function

    Public Function swModel_SetPropMarkerErrorRange(ByVal iMarker As Integer, ByVal ErrorRange As Double) As Integer
        ' SET THE MEASUREMENT ERROR OF PROP MARKER IMARKER TO ERRORRANGE
        Dim iMainMarkerSet As Integer
        If (InvalidUserInput(iMarker, _
                             GetMaxNumberOfMarkers(), _
                             "swModel_SetPropMarkerErrorRange")) Then Return (-1)
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        Return (MarkerSet_SetPropMarkerErrorRange(iMainMarkerSet, _
                                                  iMarker, _
                                                  ErrorRange))
    End Function

    Public Function swModel_GetPropMarkerMeasuredOffset(ByVal iMarker As Integer, ByVal Offset() As Double) As Integer
        ' FILL IN OFFSET WITH THE MEASUREMENT OFFSET OF PROP MARKER IMARKER
        Dim iMainMarkerSet As Integer
        If (InvalidUserInput(iMarker, GetMaxNumberOfMarkers(), "swModel_GetPropMarkerMeasuredOffset")) Then Return (-1)
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        ' Offset(0) to Offset(2) are passed one by one, so Offset must have at least three
        ' elements or an IndexOutOfRangeException is thrown.
        Return (MarkerSet_GetPropMarkerMeasuredOffset(iMainMarkerSet, _
                                                      iMarker, _
                                                      Offset(0), _
                                                      Offset(1), _
                                                      Offset(2)))
    End Function

    Public Function swModel_SetPropMarkerMeasuredOffset(ByVal iMarker As Integer, ByVal Offset() As Double) As Integer
        ' SET THE MEASUREMENT OFFSET OF PROP MARKER IMARKER TO OFFSET(0..2)
        Dim iMainMarkerSet As Integer
        If (InvalidUserInput(iMarker, _
                             GetMaxNumberOfMarkers(), _
                             "swModel_SetPropMarkerMeasuredOffset")) Then Return (-1)
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        ' The setter has the same three-element requirement as the getter.
        Return (MarkerSet_SetPropMarkerMeasuredOffset(iMainMarkerSet, _
                                                      iMarker, _
                                                      Offset(0), _
                                                      Offset(1), _
                                                      Offset(2)))
    End Function

    Public Function swModel_GetPropIsPrecise(ByRef IsPrecise As Boolean) As Integer
        ' FILL IN ISPRECISE WITH "BONE IS PRECISE FLAG"
        Dim iMainMarkerSet As Integer
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        Return (MarkerSet_GetPropIsPrecise(iMainMarkerSet, IsPrecise))
    End Function

    Public Function swModel_SetPropIsPrecise(ByVal IsPrecise As Boolean) As Integer
        ' SET "BONE IS PRECISE FLAG" TO ISPRECISE
        Dim iMainMarkerSet As Integer
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (-1)
        End If
        Return (MarkerSet_SetPropIsPrecise(iMainMarkerSet, IsPrecise))
    End Function

    Public Function swModel_IsProp() As Integer
        ' RETURNS: -1 IF CURRENT MARKERSET IS THE PROP
        '           0 IF CURRENT MARKERSET IS A CHARACTER OR NO MARKERSET IS PRESENT
        Dim iMainMarkerSet As Integer
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (iMainMarkerSet = -1) Then
            Return (0)
        End If
        Return MarkerSet_IsProp(iMainMarkerSet)
    End Function

    'BONE OR JC TEMPLATE REFIT SET
    Public Sub swModel_SetNewSubjectRefitTemplateOption(ByVal bRefit As Boolean)
        ' The refit options are stored on the NewSubject form. swModel_NewSubject then runs that
        ' form's DoNewSubject.
        My.Forms.NewSubject.RefitTemplate = bRefit
    End Sub

    'BONE OR JC TEMPLATE REFIT GET
    Public Function swModel_GetNewSubjectRefitTemplateOption() As Boolean
        Return My.Forms.NewSubject.RefitTemplate
    End Function

    'CALCIUM REFIT SET
    Public Sub swModel_SetNewSubjectRefitCalciumSkeletonOption(ByVal bRefit As Boolean)
        My.Forms.NewSubject.RefitCalcium = bRefit
    End Sub

    'CALCIUM REFIT GET
    Public Function swModel_GetNewSubjectRefitCalciumSkeletonOption() As Boolean
        Return My.Forms.NewSubject.RefitCalcium
    End Function

    ''' <summary>
    ''' The setter below stores these as plain integers on NewSubject.RefitCalciumMode; GlobalScale,
    ''' for example, is stored as 2.
    ''' </summary>
    Public Enum RefitCalciumSkeletonMode
        HybridZeroPoseReplacement = &H0
        HybridZeroPoseLengthsOnly = &H1
        GlobalScale = &H2
    End Enum

    'CALCIUM REFIT MODE SET
    Public Sub swModel_SetNewSubjectRefitCalciumSkeletonModeOption(ByVal Value As swCortex.RefitCalciumSkeletonMode)
        My.Forms.NewSubject.RefitCalciumMode = CType(Value, Integer)
    End Sub

    'CALCIUM REFIT MODE GET
    Public Function swModel_GetNewSubjectRefitCalciumSkeletonModeOption() As swCortex.RefitCalciumSkeletonMode
        ' Any stored integer converts back, even one that is not a member of the enum.
        Return CType(My.Forms.NewSubject.RefitCalciumMode, swCortex.RefitCalciumSkeletonMode)
    End Function

    Public Sub swModel_NewSubject()
        My.Forms.NewSubject.DoNewSubject()
    End Sub

    'WAND STUFF
    Public Function swModel_GetModelPoseMarker(ByVal iMarker As Integer,
        ByVal Pos() As Single) As Integer
        ' Pos must hold at least three elements, since Pos(0) to Pos(2) are passed individually.
        If (InvalidUserInput(iMarker, _
                             GetMaxNumberOfMarkers(), _
                             "swModel_GetModelPoseMarker") = False) Then
            Return Model_GetModelPoseMarker(iMarker, _
                                            Pos(0), _
                                            Pos(1), _
                                            Pos(2))
        Else
            Return (-1)
        End If
    End Function

    Public Function swModel_SetModelPoseMarker(ByVal iMarker As Integer, _
                                                ByVal Pos() As Single) As Integer
        If (InvalidUserInput(iMarker, _
                             GetMaxNumberOfMarkers(), _
                             "swModel_SetModelPoseMarker") = False) Then
            Return Model_SetModelPoseMarker(iMarker, _
                                            Pos(0), _
                                            Pos(1), _
                                            Pos(2))
        Else
            Return (-1)
        End If
    End Function

#End Region

#Region "Post-processing (label model tracks)"

    'DEPRECATED
    Public Function swPopups_SetQuietMode(ByVal QuietMode As Integer) As Integer
        Return Popups_SetQuietMode(QuietMode)
    End Function

    'DEPRECATED
    Public Function swPost_PoseID() As Integer
        Dim Result As Integer
        ' PoseID runs with 0, and then the display redraws whatever the result.
        Result = Post_PoseID(0)
        ' Redraw the display.
        Call MainDisplay_RequestRedraw(-1)
        Return Result
    End Function

    'DEPRECATED
    Public Function swPost_AutoID() As Integer
        Dim Result As Integer
        Result = Post_AutoID()
        ' Redraw the display.
        Call MainDisplay_RequestRedraw(-1)
        Return Result
    End Function

    'DEPRECATED
    Public Function swPost_TemplateID(ByVal iValue As Integer) As Integer
        Dim Result As Integer
        ' iValue goes through unchecked, and the redraw follows.
        Result = Post_TemplateID(iValue)
        Call MainDisplay_RequestRedraw(-1)
        Return Result
    End Function

    'DEPRECATED
    Public Function swPost_TemplateRectify(ByVal iValue As Integer) As Integer
        Dim Result As Integer
        Result = Post_TemplateRectify(iValue)
        Call MainDisplay_RequestRedraw(-1)
        Return Result
    End Function

    'DEPRECATED
    Public Function swPost_CalcSkeleton() As Integer
        Dim Result As Integer
        ' Post_CalcSkeleton is always called with 1.
        Result = Post_CalcSkeleton(1)
        Call MainDisplay_RequestRedraw(-1)
        Return Result
    End Function

    'DEPRECATED
    Public Function swPost_CalculateVMarkers() As Integer
        Dim Result As Integer
        ' Virtual markers are recalculated with argument 1.
        Result = Post_CalculateVMarkers(1)
        ' Redraw the display.
        Call MainDisplay_RequestRedraw(-1)
        Return Result
    End Function

    'DEPRECATED
    Public Function swPost_CleanUnnamed() As Integer
        Dim Result As Integer
        Result = Post_CleanUnnamed()
        ' Redraw the display.
        Call MainDisplay_RequestRedraw(-1)
        Return Result
    End Function

    'DEPRECATED
    Public Function swContext_SetModelPose() As Integer
        ' Sets the model pose through the PoseID_ layer.
        Return PoseID_SetModelPose()
    End Function

    'DEPRECATED
    Public Function swPost_CreateTemplate(ByVal iTemplateType As Integer, _
                                           ByVal iLo As Integer, _
                                           ByVal iHi As Integer) As Integer
        ' Frames are checked by hand: iLo must be non-negative and iHi below the frame count, so
        ' with 300 frames 0 to 299 pass. iLo greater than iHi is not tested.
        If (iLo < 0) Then
            frmSky.Message("swPost_CreateTemplate low value out of range.")
            Return (-1)
        End If
        If (iHi >= LoadedTracks_GetNumberOfFrames()) Then
            frmSky.Message("swPost_CreateTemplate high value out of range.")
            Return (-1)
        End If
        Return Post_CreateTemplate(iTemplateType, _
                                   iLo, _
                                   iHi)
    End Function

    'DEPRECATED
    Public Function swPost_ExtendTemplate(ByVal iTemplateType As Integer, _
                                           ByVal iLo As Integer, _
                                           ByVal iHi As Integer) As Integer
        ' Same bounds as swPost_CreateTemplate.
        If (iLo < 0) Then
            frmSky.Message("swPost_ExtendTemplate low value out of range.")
            Return (-1)
        End If
        If (iHi >= LoadedTracks_GetNumberOfFrames()) Then
            frmSky.Message("swPost_ExtendTemplate high value out of range.")
            Return (-1)
        End If
        Return Post_ExtendTemplate(iTemplateType, _
                                   iLo, _
                                   iHi)
    End Function

    'DEPRECATED
    Public Function swPost_Copy() As Integer
        Return Post_Copy()
    End Function

    'DEPRECATED
    Public Function swPost_CutInside() As Integer
        Return Post_CutInside()
    End Function

    'DEPRECATED
    Public Function swPost_CutOutside() As Integer
        Return Post_CutOutside()
    End Function

    'DEPRECATED
    Public Function swPost_DeleteArtificialData() As Integer
        ' Passes 0 and the frame count, the same slots swPost_DeleteArtificialData2 fills with a
        ' start frame and a frame count, so the whole loaded range is covered.
        Return (Post_DeleteArtificialData(0, LoadedTracks_GetNumberOfFrames))
    End Function

    'DEPRECATED
    Public Function swPost_DeleteDataOutsideVolume() As Integer
        Return (Post_DeleteDataOutsideVolume(0, LoadedTracks_GetNumberOfFrames))
    End Function

    'DEPRECATED
    Public Function swPost_DeleteArtificialData2(ByVal iStartFrame As Integer, _
                                                 ByVal nFrames As Integer) As Integer
        ' The start and count go through unchecked.
        Return (Post_DeleteArtificialData(iStartFrame, nFrames))
    End Function

    'DEPRECATED
    Public Function swPost_DeleteDataOutsideVolume2(ByVal iStartFrame As Integer, _
                                                    ByVal nFrames As Integer) As Integer
        Return (Post_DeleteDataOutsideVolume(iStartFrame, nFrames))
    End Function

    'DEPRECATED
    Public Function swPost_DeleteUnnamed() As Integer
        ' Always returns 0; the outcome of PPT_DeleteU_n is not reported.
        Call PPT_DeleteU_n()
        Return 0
    End Function

    'DEPRECATED
    Public Function swPost_ExchangeMarkers(ByVal iMarker1 As Integer, _
                                           ByVal bMarker1IsNamed As Integer, _
                                           ByVal iMarker2 As Integer, _
                                           ByVal bMarker2IsNamed As Integer) As Integer
        ' A bad index is refused only when its flag marks the marker as named. For an unnamed
        ' marker (flag 0) the message is still shown, but the index goes on to the engine.
        If (InvalidUserInput(iMarker1, _
                             GetMaxNumberOfMarkers(), _
                             "swPost_ExchangeMarkers")) Then
            ' The Integer flag reads as True when it is nonzero.
            If (bMarker1IsNamed) Then Return (-1)
        End If
        If (InvalidUserInput(iMarker2, _
                             GetMaxNumberOfMarkers(), _
                             "swPost_ExchangeMarkers")) Then
            If (bMarker2IsNamed) Then Return (-1)
        End If
        Return Post_ExchangeMarkers(iMarker1, _
                                    bMarker1IsNamed, _
                                    iMarker2, _
                                    bMarker2IsNamed)
    End Function

    'DEPRECATED
    Public Function swPost_FilterAll(ByVal iFilterType As Integer, ByVal fValue As Single) As Integer
        Return Post_FilterAll(iFilterType, fValue)
    End Function

    'DEPRECATED
    Public Function swPost_GetRangeHi() As Integer
        Return Post_GetRangeHi
    End Function

    'DEPRECATED
    Public Function swPost_GetRangeLo() As Integer
        Return Post_GetRangeLo
    End Function

    'DEPRECATED
    Public Function swPost_GetSnapToOffset_LongAxis(ByVal iSnapToMarker As Integer, _
                                                    ByVal iOriginMarker As Integer, _
                                                    ByVal iLongAxisMarker As Integer, _
                                                    ByVal iPlaneMarker As Integer) As Single
        ' All four markers go into one array so CheckMultipleMarkersForOutOfBounds can report
        ' every bad one.
        Dim iAllMarkers() As Integer = {iSnapToMarker, _
                                        iOriginMarker, _
                                        iLongAxisMarker, _
                                        iPlaneMarker}
        Dim fLongAxisOffset, fPlaneOffset, fPerpOffset As Single
        ' That helper returns -1 or 0. In an If, -1 reads as True and 0 as False, so any bad
        ' marker returns -1 as the Single result.
        If (CheckMultipleMarkersForOutOfBounds(iAllMarkers, "swPost_GetSnapToOffset_LongAxis")) Then Return (-1)
        ' All three offsets are computed in one call. Each of the three getters keeps one and
        ' ignores the status.
        Call Post_GetSnapToOffsets(iSnapToMarker, _
                                   iOriginMarker, _
                                   iLongAxisMarker, _
                                   iPlaneMarker, _
                                   fLongAxisOffset, _
                                   fPlaneOffset, _
                                   fPerpOffset)
        Return fLongAxisOffset
    End Function

    'DEPRECATED
    Public Function swPost_GetSnapToOffset_Plane(ByVal iSnapToMarker As Integer, _
                                                 ByVal iOriginMarker As Integer, _
                                                 ByVal iLongAxisMarker As Integer, _
                                                 ByVal iPlaneMarker As Integer) As Single
        Dim iAllMarkers() As Integer = {iSnapToMarker, _
                                        iOriginMarker, _
                                        iLongAxisMarker, _
                                        iPlaneMarker}
        Dim fLongAxisOffset, fPlaneOffset, fPerpOffset As Single
        If (CheckMultipleMarkersForOutOfBounds(iAllMarkers, "swPost_GetSnapToOffset_Plane")) Then Return (-1)
        Call Post_GetSnapToOffsets(iSnapToMarker, _
                                   iOriginMarker, _
                                   iLongAxisMarker, _
                                   iPlaneMarker, _
                                   fLongAxisOffset, _
                                   fPlaneOffset, _
                                   fPerpOffset)
        Return fPlaneOffset
    End Function

    'DEPRECATED
    Public Function swPost_GetSnapToOffset_Perp(ByVal iSnapToMarker As Integer, _
                                                ByVal iOriginMarker As Integer, _
                                                ByVal iLongAxisMarker As Integer, _
                                                ByVal iPlaneMarker As Integer) As Single
        Dim iAllMarkers() As Integer = {iSnapToMarker, _
                                        iOriginMarker, _
                                        iLongAxisMarker, _
                                        iPlaneMarker}
        Dim fLongAxisOffset, fPlaneOffset, fPerpOffset As Single
        If (CheckMultipleMarkersForOutOfBounds(iAllMarkers, "swPost_GetSnapToOffset_Perp")) Then Return (-1)
        Call Post_GetSnapToOffsets(iSnapToMarker, _
                                   iOriginMarker, _
                                   iLongAxisMarker, _
                                   iPlaneMarker, _
                                   fLongAxisOffset, _
                                   fPlaneOffset, _
                                   fPerpOffset)
        Return fPerpOffset
    End Function

    'DEPRECATED
    Public Function swPost_JoinAll(ByVal iType As Integer, Optional ByVal MaxGapSize As Integer = 0) As Integer
        ' MaxGapSize defaults to 0 when a script leaves it out.
        Return Post_JoinAll(iType, MaxGapSize)
    End Function

    'DEPRECATED
    Public Function swPost_JoinRigidBody() As Integer
        Return Post_JoinRigidBody()
    End Function

    'DEPRECATED
    Public Function swPost_JoinVirtual(ByVal iMarker As Integer, ByVal iDef As Integer) As Integer
        Return Post_JoinVirtual(iMarker, iDef)
    End Function

    'DEPRECATED
    Public Function swPost_JoinVirtual_Multiple() As Integer
        Return Post_JoinVirtual_Multiple()
    End Function

    'DEPRECATED
    Public Function swPost_LoadRawFiles(ByVal szFilename As String) As Integer
        Dim strFile As String
        strFile = szFilename
        ' A path whose second character is not a colon is treated as relative and prefixed with
        ' the current directory, so "take1.raw" becomes CurDir() & "\take1.raw". A path starting
        ' with a backslash gets the prefix too.
        If (Mid(strFile, 2, 1) <> ":") Then
            strFile = CurDir() & "\" & strFile
        End If
        ' The second engine argument is fixed at 0.
        Return Post_LoadRawFiles(strFile, 0)
    End Function

    'DEPRECATED
    Public Function swPost_MakeUnnamed() As Integer
        Return Post_MakeUnnamed()
    End Function

    'DEPRECATED
    Public Function swPost_Paste() As Integer
        Return Post_Paste()
    End Function

    'DEPRECATED
    Public Function swPost_RectifyLinkages() As Integer
        Return Post_RectifyLinkages()
    End Function

    'DEPRECATED
    Public Function swPost_RectifySolidObject() As Integer
        Return Post_RectifySolidObject()
    End Function

    'DEPRECATED
    Public Function swPost_RefineSolverModel() As Integer
        Return Post_RefineSolverModel()
    End Function

    'DEPRECATED
    Public Function swPost_RetrackAll(ByVal nFramesTest As Integer) As Integer
        Return Post_RetrackAll(nFramesTest)
    End Function

    'DEPRECATED
    Public Function swPost_SaveHTR(ByVal strFilename As String) As Integer
        ' Post_SaveHtr gets False as its second argument.
        Return Post_SaveHtr(strFilename, False)
    End Function

    'DEPRECATED
    Public Function swPost_SetRange(ByVal iRangeLo As Integer, ByVal iRangeHi As Integer) As Integer
        Dim iRet As Integer
        ' Both ends are set before either result is looked at, so a failing low end does not stop
        ' the high end from being applied.
        iRet = Post_SetRangeLo(iRangeLo)
        Dim iRetHi As Integer = Post_SetRangeHi(iRangeHi)
        ' A nonzero low-end status wins; otherwise the high-end status is returned.
        If (iRet <> 0) Then Return iRet
        Return iRetHi
    End Function

    'DEPRECATED
    Public Function swPost_StopIt() As Integer
        Return Post_SetStopIt(1)
    End Function

    'DEPRECATED
    Public Function swPost_SearchAllMarkersForGaps() As Integer
        ' The first argument picks the search (1 gaps, 2 spikes, 3 both, across these six methods)
        ' and the third picks the marker; the all-marker forms pass -1 there. The last argument is
        ' 1 in every case.
        Return Post_Search(1, -1, -1, 1)
    End Function

    'DEPRECATED
    Public Function swPost_SearchAllMarkersForSpikes() As Integer
        Return Post_Search(2, -1, -1, 1)
    End Function

    'DEPRECATED
    Public Function swPost_SearchAllMarkersSpikesGaps() As Integer
        Return Post_Search(3, -1, -1, 1)
    End Function

    'DEPRECATED
    Public Function swPost_SearchOneMarkerForGaps(ByVal iValue As Integer) As Integer
        If InvalidUserInput(iValue, GetMaxNumberOfMarkers(),
             "swPost_SearchOneMarkerForGaps") = False Then
            ' For one marker, the marker index goes in the third slot and 0 in the second.
            Return Post_Search(1, 0, iValue, 1)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swPost_SearchOneMarkerForSpikes(ByVal iValue As Integer) As Integer
        If InvalidUserInput(iValue, GetMaxNumberOfMarkers(),
             "swPost_SearchOneMarkerForSpikes") = False Then
            Return Post_Search(2, 0, iValue, 1)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swPost_SearchOneMarkerSpikesGaps(ByVal iValue As Integer) As Integer
        If InvalidUserInput(iValue, GetMaxNumberOfMarkers(),
             "swPost_SearchOneMarkerSpikesGaps") = False Then
            Return Post_Search(3, -1, iValue, 1)
        End If
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swPost_SmartRectify() As Integer
        Return Post_SmartRectify()
    End Function

    'DEPRECATED
    Public Function swPost_Template_UseAllMarkers(ByVal bValue As Integer) As Integer
        Return Post_Template_UseAllMarkers(bValue)
    End Function

    'DEPRECATED
    Public Function swPost_Undo() As Integer
        Return Post_Undo()
    End Function

    'DEPRECATED
    Public Function swPost_DeleteShortSnippets(ByVal nFramesSnippetLength As Integer) As Integer
        Return Post_DeleteShortSnippets(nFramesSnippetLength)
    End Function

    'DEPRECATED
    Public Function swPost_WriteAnbFile_SelectedFrames(ByVal strFilename As String) As Integer
        Return Post_WriteAnbFile_SelectedFrames(strFilename)
    End Function

    Public Function swPost_ShiftAnalogData(ByVal nFramesToShift As Integer) As Integer
        ' The frame shift is passed through with no bound.
        Return LoadedTracks_ShiftAnalogData(nFramesToShift)
    End Function

    Public Function swPost_ShiftSelectedAnalogChannels(ByVal nFramesToShift As Integer) As Integer
        Return LoadedTracks_ShiftSelectedAnalogChannels(nFramesToShift)
    End Function

    'DEPRECATED
    Public Sub swPost_SetValidateJoins(ByVal bValidate As Boolean)
        ' The property is set, and PostSettings is refreshed so its controls show the value. The
        ' getter below reads it back from the same place.
        PostSettings.ValidateJoins = bValidate
        PostSettings.RefreshMe()
    End Sub

    'DEPRECATED
    Public Function swPost_GetValidateJoins() As Boolean
        Return (PostSettings.ValidateJoins)
    End Function

    'DEPRECATED
    Public Function swPost_GRF_Filter_SetMethod(ByVal Method As Integer) As Integer
        Dim iRet As Integer
        ' Each GRF filter setter refreshes PostSettings after the engine call and returns the
        ' engine status.
        iRet = Post_GRF_Filter_SetMethod(Method)
        PostSettings.RefreshMe()
        Return iRet
    End Function

    'DEPRECATED
    Public Function swPost_GRF_Filter_GetMethod() As Integer
        Return Post_GRF_Filter_GetMethod()
    End Function

    'DEPRECATED
    Public Function swPost_GRF_Filter_GCV_SetSplineOrder(ByVal Order As Integer) As Integer
        Dim iRet As Integer
        iRet = Post_GRF_Filter_GCV_SetSplineOrder(Order)
        PostSettings.RefreshMe()
        Return iRet
    End Function

    'DEPRECATED
    Public Function swPost_GRF_Filter_GCV_GetSplineOrder() As Integer
        Return Post_GRF_Filter_GCV_GetSplineOrder()
    End Function

    'DEPRECATED
    Public Function swPost_GRF_Filter_Butterworth_SetCutoff(ByVal Cutoff As Single) As Integer
        Dim iRet As Integer
        iRet = Post_GRF_Filter_Butterworth_SetCutoff(Cutoff)
        PostSettings.RefreshMe()
        Return iRet
    End Function

    'DEPRECATED
    Public Function swPost_GRF_Filter_Butterworth_GetCutoff() As Single
        Return Post_GRF_Filter_Butterworth_GetCutoff()
    End Function

    'DEPRECATED
    Public Function swPost_TrackClusters(ByVal Cluster_eps As Single, ByVal Cluster_MinPts As Integer) As Integer
        Return Post_TrackClusters(Cluster_eps, Cluster_MinPts)
    End Function

#End Region

#Region "Project Information (number of cameras, filenumber...)"
    'DEPRECATED
    Function swProject_GetNumberOfCameras() As Integer
        ' Chains through swCamera_GetNumberOfCameras to Project_GetNumberOfCameras.
        Return swCamera_GetNumberOfCameras()
    End Function

    'DEPRECATED
    Public Function swProject_SetCollectionDuration(ByVal iValue As Integer) As Integer
        ' Sets the duration through SetSave_Duration, while swSetSave_Duration below writes the
        ' dashboard's record settings instead.
        Return SetSave_Duration(iValue)
    End Function

    'DEPRECATED
    Public Function swProject_SetCollectionName(ByVal str As String) As Integer
        Dim strName As String
        ' FilenameIsValid returns Nothing when the name is acceptable and otherwise a description
        ' of the problem. That description is shown in a blocking MsgBox before -1 is returned.
        strName = FilenameIsValid(str)
        If strName IsNot Nothing Then
            MsgBox("Invalid trial name entered: " & vbNewLine & strName)
            Return (-1)
        Else
            Return (Project_SetCollectionName(str))
        End If
    End Function

    'DEPRECATED
    Public Function swProject_SetCollectionNumber(ByVal iValue As Integer) As Integer
        Return Project_SetCollectionNumber(iValue)
    End Function

    'DEPRECATED
    Public Function swRawData_GetSource() As Integer
        Return RawData_GetSource()
    End Function

    'DEPRECATED
    Public Function swRawData_SetSource(ByVal iValue As Integer) As Integer
        ' Only 0 and 3 act: 0 disconnects the live dashboard and 3 connects it to the cameras.
        ' Other values do nothing, and no engine source is set here.
        If (0 = iValue) Then
            My.Forms.MainForm.ctlLiveModeDashBoard.Disconnect()
        ElseIf (3 = iValue) Then
            My.Forms.MainForm.ctlLiveModeDashBoard.ConnectToCameras()
        End If
    End Function

    'DEPRECATED
    Public Function swSetBlackBackground(ByVal bValuer As Integer) As Integer
        Return SetBlackBackground(bValuer)
    End Function

    'DEPRECATED
    Public Function swSetSave_ANB(ByVal Value As Integer) As Integer
        ' CBool maps any nonzero Value to True. The swSetSave_ writers below all set the live
        ' dashboard's m_RecordSettings and return 0.
        My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.Record_Analog = CBool(Value)
        Return 0
    End Function

    'DEPRECATED
    Public Function swSetSave_AVI(ByVal Value As Integer) As Integer
        My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.Record_ReferenceVideo = CBool(Value)
        Return 0
    End Function

    'DEPRECATED
    Public Function swSetSave_Duration(ByVal Value As Integer) As Integer
        My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.Duration = Value
        Return 0
    End Function

    'DEPRECATED
    Public Function swSetSave_Filename(ByVal FileName As String) As Integer
        ' The file name becomes the dashboard's trial name.
        My.Forms.MainForm.ctlLiveModeDashBoard.TrialName = FileName
        Return 0
    End Function

    'DEPRECATED
    Public Function swSetSave_EVT(ByVal Value As Integer) As Integer
        My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.Record_Events = CBool(Value)
        Return 0
    End Function

    'DEPRECATED
    Public Function swSetSave_CGV(ByVal Value As Integer) As Integer
        My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.Record_CyberGloves = CBool(Value)
        Return 0
    End Function

    'DEPRECATED
    Public Function swSetSave_ENC(ByVal Value As Integer) As Integer
        Return 0
    End Function

    'DEPRECATED
    Public Function swSetSave_TRB(ByVal Value As Integer) As Integer
        My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.Record_TrackedBinary = CBool(Value)
        Return 0
    End Function

    Public Function swSetSave_TRC(ByVal Value As Integer) As Integer
        My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.Record_TrackedAscii = CBool(Value)
        Return 0
    End Function

    'DEPRECATED
    Public Function swSetSave_UseExternalTrigger(ByVal Value As Integer) As Integer
        ' The external trigger goes through the engine setter rather than m_RecordSettings.
        Return SetSave_UseExternalTrigger(Value)
    End Function

    'DEPRECATED
    Public Function swSetSave_VCX(ByVal Value As Integer) As Integer
        My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.Record_VC = CBool(Value)
        Return 0
    End Function

    Public Function swSetSave_WAV(ByVal Value As Integer) As Integer
        My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.Record_Audio = CBool(Value)
        Return 0
    End Function

#End Region

#Region "Segro function"
    'DEPRECATED
    Public Function swSegro_GetSegmentIndex(ByVal strName As String) As Integer
        ' The Segro_ name and index calls forward to the swSkeleton_ versions.
        Return swSkeleton_GetSegmentIndex(strName)
    End Function

    'DEPRECATED
    Public Function swSegro_SetSegmentParent(ByVal iSegment As Integer, ByVal iParent As Integer) As Integer
        Return swSkeleton_SetSegmentParent(iSegment, iParent)
    End Function

    'DEPRECATED
    Public Function swSegro_SetSegmentName(ByVal iSegment As Integer, ByVal strNewName As String) As Integer
        Return swSkeleton_SetSegmentName(iSegment, strNewName)
    End Function

    'DEPRECATED
    Public Function swSegro_GetSegmentParentName(ByVal iSegment As Integer) As String
        Return swSkeleton_GetSegmentParentName(iSegment)
    End Function

    'DEPRECATED
    Public Function swSegro_GetSegmentParent(ByVal iSegment As Integer) As String
        ' The parent index from swSkeleton_GetSegmentParent is returned as decimal text, because
        ' the function returns String.
        Return swSkeleton_GetSegmentParent(iSegment)
    End Function

    'DEPRECATED
    Public Function swSegro_GetNumberOfSegments() As Integer
        Return (swSkeleton_GetNumberOfSegments())
    End Function

    'DEPRECATED
    Public Function swSegro_GetSegmentName(ByVal iSegment As Integer) As String
        Return swSkeleton_GetSegmentName(iSegment)
    End Function

    'DEPRECATED
    Public Function swSegro_NewSegment(ByVal strName As String, _
                                        ByVal strOrigin As String, _
                                        ByVal strLong As String, _
                                        ByVal strPlane As String, _
                                        ByVal sx As Single, _
                                        ByVal sy As Single, _
                                        ByVal sz As Single) As Integer
        Dim iNumSegments As Short
        Dim iOriginMarker, iLongMarker, iPlaneMarker As Short
        Dim iIndex As Short = (-1)
        Dim bUpdate As Boolean = False
        Dim iExistingIndex As Short
        ' An existing segment name means update in place; otherwise a new segment is appended.
        iExistingIndex = swSegro_GetSegmentIndex(strName)
        If (iExistingIndex >= 0) Then
            iNumSegments = iExistingIndex
            bUpdate = True
        Else
            ' New segments are inserted at the current count: with 12 segments, insertion is asked
            ' for at 12.
            iNumSegments = Skeleton_GetNumberOfSegments()
            bUpdate = False
        End If
        ' The three reference names go through swModel_GetMarkerIndex, so virtual markers are
        ' accepted.
        iOriginMarker = swModel_GetMarkerIndex(strOrigin)
        iLongMarker = swModel_GetMarkerIndex(strLong)
        iPlaneMarker = swModel_GetMarkerIndex(strPlane)
        If ((iOriginMarker >= 0) And (iLongMarker >= 0) And (iPlaneMarker >= 0)) Then
            If (bUpdate) Then
                ' On update, Segro_SetSegment's result is returned.
                iIndex = Segro_SetSegment(iNumSegments, _
                                          strName, _
                                          iOriginMarker, _
                                          iLongMarker, _
                                          iPlaneMarker, _
                                          sx, _
                                          sy, _
                                          sz)
            Else
                ' On add, the inserted index is returned if the insert succeeded, and
                ' Segro_SetSegment's own status is not used.
                iIndex = Skeleton_InsertSegment(iNumSegments)
                If (iIndex >= 0) Then
                    Segro_SetSegment(iIndex, _
                                     strName, _
                                     iOriginMarker, _
                                     iLongMarker, _
                                     iPlaneMarker, _
                                     sx, _
                                     sy, _
                                     sz)
                End If
            End If
        End If
        ' -1 if any reference name was unknown.
        Return iIndex
    End Function

    'DEPRECATED
    Public Function swSegro_SetSegment_m1(ByVal iSegment As Integer, ByVal iNewM1 As Integer) As Integer
        Dim iOldM1, iOldM2, iOldM3 As Integer
        ' Reads all three markers so the two that are not being changed are written back as they
        ' are. Skipping the read would send zeros for them.
        Call Segro_GetSegmentMarkers(iSegment, iOldM1, iOldM2, iOldM3)
        Return Segro_SetSegmentMarkers(iSegment, iNewM1, iOldM2, iOldM3)
    End Function

    'DEPRECATED
    Public Function swSegro_SetSegment_m2(ByVal iSegment As Integer, ByVal iNewM2 As Integer) As Integer
        Dim iOldM1, iOldM2, iOldM3 As Integer
        Call Segro_GetSegmentMarkers(iSegment, iOldM1, iOldM2, iOldM3)
        Return Segro_SetSegmentMarkers(iSegment, iOldM1, iNewM2, iOldM3)
    End Function

    'DEPRECATED
    Public Function swSegro_SetSegment_m3(ByVal iSegment As Integer, ByVal iNewM3 As Integer) As Integer
        Dim iOldM1, iOldM2, iOldM3 As Integer
        Call Segro_GetSegmentMarkers(iSegment, iOldM1, iOldM2, iOldM3)
        Return Segro_SetSegmentMarkers(iSegment, iOldM1, iOldM2, iNewM3)
    End Function

    'DEPRECATED
    Public Function swSegro_SetSegment_sx(ByVal iSegment As Integer, _
                                          ByVal newsx As Single) As Single
        Dim oldsx, oldsy, oldsz As Single
        ' Same read-modify-write for the offsets: only sx changes.
        Call Segro_GetSegmentOffsets(iSegment, oldsx, oldsy, oldsz)
        Return Segro_SetSegmentOffsets(iSegment, newsx, oldsy, oldsz)
    End Function

    'DEPRECATED
    Public Function swSegro_SetSegment_sy(ByVal iSegment As Integer, ByVal newsy As Single) As Single
        Dim oldsx, oldsy, oldsz As Single
        Call Segro_GetSegmentOffsets(iSegment, oldsx, oldsy, oldsz)
        Return Segro_SetSegmentOffsets(iSegment, oldsx, newsy, oldsz)
    End Function

    'DEPRECATED
    Public Function swSegro_SetSegment_sz(ByVal iSegment As Integer, ByVal newsz As Single) As Single
        Dim oldsx, oldsy, oldsz As Single
        Call Segro_GetSegmentOffsets(iSegment, oldsx, oldsy, oldsz)
        Return Segro_SetSegmentOffsets(iSegment, oldsx, oldsy, newsz)
    End Function

    'DEPRECATED
    Public Function swSegro_GetSegment_m1(ByVal iSegment As Integer) As Integer
        ' Reads all three markers and keeps one; the status is ignored.
        Dim iM1, iM2, iM3 As Integer
        Call Segro_GetSegmentMarkers(iSegment, iM1, iM2, iM3)
        Return iM1
    End Function

    'DEPRECATED
    Public Function swSegro_GetSegment_m2(ByVal iSegment As Integer) As Integer
        Dim iM1, iM2, iM3 As Integer
        Call Segro_GetSegmentMarkers(iSegment, iM1, iM2, iM3)
        Return iM2
    End Function

    'DEPRECATED
    Public Function swSegro_GetSegment_m3(ByVal iSegment As Integer) As Integer
        Dim iM1, iM2, iM3 As Integer
        Call Segro_GetSegmentMarkers(iSegment, iM1, iM2, iM3)
        Return iM3
    End Function

    'DEPRECATED
    Public Function swSegro_GetSegment_sx(ByVal iSegment As Integer) As Single
        Dim sx, sy, sz As Single
        Call Segro_GetSegmentOffsets(iSegment, sx, sy, sz)
        Return sx
    End Function

    'DEPRECATED
    Public Function swSegro_GetSegment_sy(ByVal iSegment As Integer) As Single
        Dim sx, sy, sz As Single
        Call Segro_GetSegmentOffsets(iSegment, sx, sy, sz)
        Return sy
    End Function

    'DEPRECATED
    Public Function swSegro_GetSegment_sz(ByVal iSegment As Integer) As Single
        Dim sx, sy, sz As Single
        Call Segro_GetSegmentOffsets(iSegment, sx, sy, sz)
        Return sz
    End Function

#End Region

#Region "Solver Functions"

    'DEPRECATED
    Public Function swSolver_GetNumberOfSegments() As Integer
        ' Solver segment counts and indices come from the same skeleton calls as the Segro_
        ' forwarders.
        Return swSkeleton_GetNumberOfSegments()
    End Function

    'DEPRECATED
    Public Function swSolver_GetSegmentIndex(ByVal SegmentName As String) As Integer
        Return swSkeleton_GetSegmentIndex(SegmentName)
    End Function

    'DEPRECATED
    Public Function swSolver_GetSegmentName(ByVal iSegment As Integer) As String
        ' A rejected index returns the text "-1".
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swSolver_GetSegmentName")) Then Return (-1)
        Return swSkeleton_GetSegmentName(iSegment)
    End Function

    'DEPRECATED
    Public Function swSolver_GetSegmentParentName(ByVal iSegment As Integer) As String
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swSolver_GetSegmentParentName")) Then Return (-1)
        Return swSkeleton_GetSegmentParentName(iSegment)
    End Function

    'DEPRECATED
    Public Function swSolver_NewSegment(ByVal SegmentName As String) As Integer
        Dim iNewSeg As Integer
        ' An existing name returns its index without inserting anything.
        iNewSeg = swSkeleton_GetSegmentIndex(SegmentName)
        If iNewSeg < 0 Then
            ' Otherwise a segment is inserted with count - 1 as the argument. This method does not
            ' name it, so callers follow up with swSolver_SetSegmentName.
            iNewSeg = Skeleton_InsertSegment(Skeleton_GetNumberOfSegments - 1)
        End If
        Return iNewSeg
    End Function

    'DEPRECATED
    Public Function swSolver_SetSegmentName(ByVal iSegment As Integer, ByVal SegmentName As String) As Integer
        Return swSkeleton_SetSegmentName(iSegment, SegmentName)
    End Function

    'DEPRECATED
    Public Function swSolver_SetSegmentParent(ByVal SegmentName As String, ByVal ParentName As String) As Integer
        Dim iSegToModify As Integer
        Dim iNewParent As Integer
        iSegToModify = swSkeleton_GetSegmentIndex(SegmentName)
        iNewParent = swSkeleton_GetSegmentIndex(ParentName)
        ' Both names must resolve; OrElse stops at the first failure.
        If (iSegToModify < 0 OrElse iNewParent < 0) Then Return (-1)
        Return swSkeleton_SetSegmentParent(iSegToModify, iNewParent)
    End Function

    'DEPRECATED
    Public Function swSolver_CreateChildSegment(ByVal SegmentName As String) As Integer
        Dim iParent As Integer
        iParent = swSkeleton_GetSegmentIndex(SegmentName)
        ' An unknown parent name gives -1, which is passed on as is.
        Return swSkeleton_InsertSegment(iParent)
    End Function

    'DEPRECATED
    Public Function swSolver_DeleteSegment(ByVal iSegmentToDelete As Integer) As Integer
        If (InvalidUserInput(iSegmentToDelete, GetData_NumberOfSegments, "swSolver_DeleteSegment")) Then Return (-1)
        Return swSkeleton_DeleteSegment(iSegmentToDelete)
    End Function

    'DEPRECATED
    Public Function swSolver_DeleteModel() As Integer
        Return swSkeleton_DeleteModel()
    End Function

    'DEPRECATED
    Public Function swSolver_ReadModFile(ByVal szFilename As String) As Integer
        Return Solver_ReadModFile(szFilename)
    End Function

    'DEPRECATED
    Public Function swSolver_ChangeUnits(ByVal szUnits As String) As Integer
        Return Solver_ChangeUnits(szUnits)
    End Function

    'DEPRECATED
    Public Function swSolver_GetSegmentAttachmentName(ByVal lIndex As Integer, ByVal mIndex As Integer) As String
        Dim iIndexes() As Integer = {lIndex}
        Dim i As Integer
        ' The loop over a one-element array checks lIndex only. mIndex is checked against the
        ' segment's attachments below.
        For Each i In iIndexes
            If (InvalidUserInput(i, GetData_NumberOfSegments, "swSolver_GetSegmentAttachmentName")) Then Return (-1)
        Next
        Dim UseSeg As DataTypes.SolverSegment = Nothing
        Call Solver_GetSegment(lIndex, UseSeg)
        ' Attachment positions run from 0 through nAttachments - 1.
        If ((mIndex < 0) Or (mIndex >= UseSeg.nAttachments)) Then
            frmSky.Message("swSolver_GetSegmentAttachmentName: invalid selection.") : Return (-1)
        End If
        ' The attached marker's index is turned into a name through swModel_GetMarkerName.
        Return swModel_GetMarkerName(UseSeg.Attachments(mIndex).iMarker)
    End Function

    'DEPRECATED
    Public Function swSolver_GetSegmentAttachmentNumber(ByVal lIndex As Integer) As Integer
        If (InvalidUserInput(lIndex, GetData_NumberOfSegments, "swSolver_GetSegmentAttachmentNumber")) Then Return (-1)
        Dim UseSeg As DataTypes.SolverSegment = Nothing
        Call Solver_GetSegment(lIndex, UseSeg)
        Return UseSeg.nAttachments
    End Function

    'DEPRECATED
    Public Function swSolver_GetSegmentJointMaster(ByVal lIndex As Integer) As Integer
        If (InvalidUserInput(lIndex, GetData_NumberOfSegments, "swSolver_GetSegmentJointMaster")) Then Return (-1)
        Dim UseSeg As DataTypes.SolverSegment = Nothing
        Call Solver_GetSegment(lIndex, UseSeg)
        Return UseSeg.Joint.Master
    End Function

    'DEPRECATED!
    Public Function swSolver_GetSegmentJointType(ByVal lIndex As Integer) As Integer
        If (InvalidUserInput(lIndex, GetData_NumberOfSegments, "swSolver_GetSegmentJointType")) Then Return (-1)
        Dim UseSeg As DataTypes.SolverSegment = Nothing
        Call Solver_GetSegment(lIndex, UseSeg)
        ' Maps the engine's joint type to the fixed numbers 1 to 10 that
        ' swSolver_SetSegmentJointType reads in reverse.
        Select Case (UseSeg.Joint.JointType)
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_HINGE : Return (1)
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_UNIVERSAL : Return (2)
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SPHERICAL : Return (3)
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_GIMBAL : Return (4)
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_6DOF : Return (5)
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_FIXED : Return (6)
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDHINGE : Return (7)
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDUNIVERSAL : Return (8)
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDSPHERICAL : Return (9)
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_TRANSLATION : Return (10)
        End Select
        Return (6) ' default to no motion
    End Function

    'DEPRECATED
    Public Function swSolver_GetSegmentJointAxis(ByVal lIndex As Long, _
                                                 ByVal iAxis As Integer, _
                                                 ByRef X As Double, _
                                                 ByRef Y As Double, _
                                                 ByRef Z As Double) As Double
        If (InvalidUserInput(lIndex, GetData_NumberOfSegments, "swSolver_GetSegmentJointAxis")) Then Return (-1)
        Dim UseSeg As DataTypes.SolverSegment = Nothing
        ' An axis outside 0-2 is replaced by 0 rather than refused, so asking for axis 5 reads
        ' axis 0.
        If ((iAxis < 0) Or (iAxis > 2)) Then iAxis = 0
        Call Solver_GetSegment(lIndex, UseSeg)
        X = UseSeg.Joint.Axes(iAxis).X
        Y = UseSeg.Joint.Axes(iAxis).Y
        Z = UseSeg.Joint.Axes(iAxis).Z
        Return (0)
    End Function

    'DEPRECATED
    Public Function swSolver_GetSegmentJointLimit(ByVal lIndex As Long, _
                                                  ByVal iAxis As Integer, _
                                                  ByRef fMin As Double, _
                                                  ByRef fMax As Double) As Integer
        Dim Result As Integer
        ' Result stays 0 on success and is set to -1 only here.
        If (InvalidUserInput(lIndex, GetData_NumberOfSegments, "swSolver_GetSegmentJointLimit")) Then
            Result = (-1)
        Else
            Dim UseSeg As DataTypes.SolverSegment = Nothing
            If ((iAxis < 0) Or (iAxis > 2)) Then iAxis = 0
            Call Solver_GetSegment(lIndex, UseSeg)
            fMin = UseSeg.Joint.Axes(iAxis).MinAngle
            fMax = UseSeg.Joint.Axes(iAxis).MaxAngle
        End If
        Return Result
    End Function

    'DEPRECATED
    Public Function swSolver_GetSegmentJointStiffness(ByVal iSegment As Long, _
                                                      ByVal iAxis As Integer, _
                                                      ByRef fMin As Double, _
                                                      ByRef fMax As Double) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swSolver_GetSegmentJointStiffness")) Then Return (-1)
        Dim UseSeg As DataTypes.SolverSegment = Nothing
        If ((iAxis < 0) Or (iAxis > 2)) Then iAxis = 0
        Call Solver_GetSegment(iSegment, UseSeg)
        fMin = UseSeg.Joint.Axes(iAxis).MinAngleStiffness
        fMax = UseSeg.Joint.Axes(iAxis).MaxAngleStiffness
        Return (0)
    End Function

    'DEPRECATED
    Public Function swSolver_GetSegmentJointRatio(ByVal iSegment As Long, _
                                                  ByVal iAxis As Integer, _
                                                  ByRef fRatio As Double) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swSolver_GetSegmentJointRatio")) Then Return (-1)
        Dim UseSeg As DataTypes.SolverSegment = Nothing
        If ((iAxis < 0) Or (iAxis > 2)) Then iAxis = 0
        Call Solver_GetSegment(iSegment, UseSeg)
        fRatio = UseSeg.Joint.Axes(iAxis).Ratio
        Return (0)
    End Function

    'DEPRECATED
    Public Function swSolver_GetSegmentLength(ByVal iSegment As Integer) As Double
        If InvalidUserInput(iSegment, GetData_NumberOfSegments, _
                            "swSolver_GetSegmentLength") Then Return (-1)

        Dim UseSeg As DataTypes.SolverSegment = Nothing
        Call Solver_GetSegment(iSegment, UseSeg)
        Return UseSeg.length
    End Function

    'DEPRECATED
    ' Get the translation for a given segment in the model.
    Public Function swSolver_GetSegmentTranslation(ByVal i As Integer, ByRef X As Double, ByRef Y As Double, ByRef Z As Double) As Integer
        If (InvalidUserInput(i, GetData_NumberOfSegments, "swSolver_GetSegmentTranslation")) Then Return (-1)
        Dim UseSeg As DataTypes.SolverSegment = Nothing
        Call Solver_GetSegment(i, UseSeg)
        ' Translation is a three-element array on the segment.
        X = UseSeg.Translation(0)
        Y = UseSeg.Translation(1)
        Z = UseSeg.Translation(2)
        Return (0)
    End Function

    'DEPRECATED
    Public Function swSolver_GetSegmentRotationAngle(ByVal lIndex As Integer) As Double
        If (InvalidUserInput(lIndex, GetData_NumberOfSegments, "swSolver_GetSegmentRotationAngle")) Then Return (-1)
        Dim UseSeg As DataTypes.SolverSegment = Nothing
        Call Solver_GetSegment(lIndex, UseSeg)
        Return UseSeg.RotationAngle
    End Function

    'DEPRECATED
    'Get the rotation axis for a given segment in the model.
    Public Function swSolver_GetSegmentRotationAxis(ByVal i As Integer, _
                                                    ByRef X As Double, _
                                                    ByRef Y As Double, _
                                                    ByRef Z As Double) As Integer
        If (InvalidUserInput(i, GetData_NumberOfSegments, "swSolver_GetSegmentRotationAxis")) Then Return (-1)
        Dim UseSeg As DataTypes.SolverSegment = Nothing
        Call Solver_GetSegment(i, UseSeg)
        X = UseSeg.RotationAxis(0)
        Y = UseSeg.RotationAxis(1)
        Z = UseSeg.RotationAxis(2)
        Return (0)
    End Function

    'DEPRECATED
    Public Function swSolver_GetSegmentAttachmentWeight(ByVal iSegment As Integer, ByVal iMarker As Integer) As Double
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swSolver_GetSegmentAttachmentWeight")) Then Return (-1)
        Dim UseSeg As DataTypes.SolverSegment = Nothing
        Call Solver_GetSegment(iSegment, UseSeg)
        ' iMarker is used as a position in the segment's attachment list, not as a model marker
        ' index. A position outside the list raises an exception.
        Return UseSeg.Attachments(iMarker).Weight
    End Function

    Public Function swSolver_SetSegmentTranslation(ByVal strSegment As String, ByVal Tx As Single, ByVal Ty As Single, ByVal Tz As Single) As Integer
        Dim Segment As DataTypes.SolverSegment = Nothing
        Dim iIndex As Integer
        ' The segment is looked up by name, unlike the index-based getters above.
        iIndex = swSolver_GetSegmentIndex(strSegment)
        If iIndex < 0 Then
            Return (-1)
        End If
        ' Reads the whole segment, replaces the translation and writes it back, so every other
        ' field keeps its current value. On success the result is the default 0.
        Call Solver_GetSegment(iIndex, Segment)
        Segment.Translation(0) = Tx
        Segment.Translation(1) = Ty
        Segment.Translation(2) = Tz
        Call Solver_SetSegment(iIndex, Segment)
    End Function

    'DEPRECATED
    Public Function swSolver_SetSegmentRotation(ByVal strSegment As String, _
                                                ByVal angle As Single, _
                                                ByVal Tx As Single, _
                                                ByVal Ty As Single, _
                                                ByVal Tz As Single) As Integer
        Dim Segment As DataTypes.SolverSegment = Nothing
        Dim iIndex As Integer
        iIndex = swSolver_GetSegmentIndex(strSegment)
        If iIndex < 0 Then
            Return (-1)
        End If
        Call Solver_GetSegment(iIndex, Segment)
        ' The angle and the axis are written together; the axis is not normalised here.
        Segment.RotationAngle = angle
        Segment.RotationAxis(0) = Tx
        Segment.RotationAxis(1) = Ty
        Segment.RotationAxis(2) = Tz
        Call Solver_SetSegment(iIndex, Segment)
    End Function

    'DEPRECATED. Call swSolver_SetSegmentJointAxis to finish setting the joint axes after this call.
    Public Function swSolver_SetSegmentJointType(ByVal strSegment As String, _
                                                 ByVal iJoint As Short, _
                                                 ByVal strMaster As String) As Integer
        Dim Segment As DataTypes.SolverSegment = Nothing
        Dim iIndex As Integer = swSolver_GetSegmentIndex(strSegment)
        Dim iMasterIndex As Integer

        If (iIndex < 0) Then
            Return (-1)
        End If

        Call Solver_GetSegment(iIndex, Segment)
        ' Numbers outside 1 to 10, including 0, become SOLVER_FIXED, matching the 6 that
        ' swSolver_GetSegmentJointType returns for unknown types.
        Select Case iJoint
            Case 1 : Segment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_HINGE
            Case 2 : Segment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_UNIVERSAL
            Case 3 : Segment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_SPHERICAL
            Case 4 : Segment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_GIMBAL
            Case 5 : Segment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_6DOF
            Case 6 : Segment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_FIXED
            Case 7 : Segment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDHINGE
            Case 8 : Segment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDUNIVERSAL
            Case 9 : Segment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDSPHERICAL
            Case 10 : Segment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_TRANSLATION
            Case Else : Segment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_FIXED
        End Select

        ' A shared joint needs a master segment, given by name. If that name is unknown the method
        ' returns -1 before writing, so the stored segment keeps its old joint.
        If (JointType_IsShared(Segment.Joint.JointType)) Then
            iMasterIndex = swSolver_GetSegmentIndex(strMaster)
            If (iMasterIndex < 0) Then
                Return (-1)
            End If
            Segment.Joint.Master = iMasterIndex
        End If

        'SET ALL THREE DOF's
        Segment.Joint.Axes(0).X = 1
        Segment.Joint.Axes(0).Y = 0
        Segment.Joint.Axes(0).Z = 0
        Segment.Joint.Axes(0).Ratio = 1
        Segment.Joint.Axes(0).SharedMasterDof = 0

        ' Defaults: axis 0 along +X, axis 1 along -Z and axis 2 along +Y, each with ratio 1 and a
        ' shared master DOF equal to its own position.
        Segment.Joint.Axes(1).X = 0
        Segment.Joint.Axes(1).Y = 0
        Segment.Joint.Axes(1).Z = -1
        Segment.Joint.Axes(1).Ratio = 1
        Segment.Joint.Axes(1).SharedMasterDof = 1

        Segment.Joint.Axes(2).X = 0
        Segment.Joint.Axes(2).Y = 1
        Segment.Joint.Axes(2).Z = 0
        Segment.Joint.Axes(2).Ratio = 1
        Segment.Joint.Axes(2).SharedMasterDof = 2
        ' Axis directions, ratios and master DOFs are reset every time the type is set, while each
        ' axis's limits and stiffness keep the values just read.
        Call Solver_SetSegment(iIndex, Segment)
    End Function

    'DEPRECATED
    Public Function swSolver_SetSegmentJointAxis(ByVal strSegment As String, ByVal iAxis As Integer, ByVal X As Double, ByVal Y As Double, ByVal Z As Double) As Integer
        Dim Segment As DataTypes.SolverSegment = Nothing
        Dim iIndex As Long = swSolver_GetSegmentIndex(strSegment)

        If (iIndex < 0) Then
            Return (-1)
        End If

        ' Out-of-range axes fall back to axis 0, as in the getters.
        If ((iAxis < 0) Or (iAxis > 2)) Then iAxis = 0
        Call Solver_GetSegment(iIndex, Segment)
        Segment.Joint.Axes(iAxis).X = X
        Segment.Joint.Axes(iAxis).Y = Y
        Segment.Joint.Axes(iAxis).Z = Z
        Call Solver_SetSegment(iIndex, Segment)
        Return (0)
    End Function

    'DEPRECATED
    Public Function swSolver_SetSegmentJointLimit(ByVal strSegment As String, _
                                                   ByVal iAxis As Integer, _
                                                   ByVal fMin As Double, _
                                                   ByVal fMax As Double) As Integer
        Dim Segment As DataTypes.SolverSegment = Nothing
        Dim iIndex As Long = swSolver_GetSegmentIndex(strSegment)

        If (iIndex < 0) Then
            Return (-1)
        End If

        If ((iAxis < 0) Or (iAxis > 2)) Then iAxis = 0
        Call Solver_GetSegment(iIndex, Segment)
        Segment.Joint.Axes(iAxis).MinAngle = fMin
        Segment.Joint.Axes(iAxis).MaxAngle = fMax
        Call Solver_SetSegment(iIndex, Segment)
        Return (0)
    End Function

    'DEPRECATED
    Public Function swSolver_SetSegmentJointStiffness(ByVal strSegment As String, _
                                                      ByVal iAxis As Integer, _
                                                      ByVal fMin As Double, _
                                                      ByVal fMax As Double) As Integer
        Dim Segment As DataTypes.SolverSegment = Nothing
        Dim iIndex As Long = swSolver_GetSegmentIndex(strSegment)

        If (iIndex < 0) Then
            Return (-1)
        End If

        If ((iAxis < 0) Or (iAxis > 2)) Then iAxis = 0
        Call Solver_GetSegment(iIndex, Segment)
        Segment.Joint.Axes(iAxis).MinAngleStiffness = fMin
        Segment.Joint.Axes(iAxis).MaxAngleStiffness = fMax
        Call Solver_SetSegment(iIndex, Segment)
        Return (0)
    End Function

    'DEPRECATED
    Public Function swSolver_SetSegmentJointRatio(ByVal strSegment As String, _
                                                  ByVal iAxis As Integer, _
                                                  ByVal fRatio As Double) As Integer
        Dim Segment As DataTypes.SolverSegment = Nothing
        Dim iIndex As Long = swSolver_GetSegmentIndex(strSegment)

        If (iIndex < 0) Then
            Return (-1)
        End If

        If ((iAxis < 0) Or (iAxis > 2)) Then iAxis = 0
        Call Solver_GetSegment(iIndex, Segment)
        Segment.Joint.Axes(iAxis).Ratio = fRatio
        Call Solver_SetSegment(iIndex, Segment)
        Return (0)
    End Function

    'DEPRECATED
    Public Function swSolver_GetUnitsFactor() As Double
        Return Solver_GetUnitsFactor()
    End Function

    'DEPRECATED
    Public Function swSolver_ScaleModel(ByVal NewScaleFactor As Double) As Integer
        Return Solver_ScaleModel(NewScaleFactor)
    End Function

    'DEPRECATED
    Public Function swSolver_SetJointLimitsOption(ByVal bUseJointLimits As Integer) As Integer
        Return Solver_SetJointLimitsOption(bUseJointLimits)
    End Function

    'DEPRECATED
    Public Function swSolver_SetSegmentLength(ByVal strSegment As String, _
                                              ByVal NewLength As Double, _
                                              ByVal bAdjustChildren As Integer) As Integer
        Dim iIndex As Integer
        iIndex = swSolver_GetSegmentIndex(strSegment)
        If iIndex < 0 Then Return (-1)
        ' CInt converts the engine's result, rounding a .5 fraction to the nearest even integer.
        Return CInt(Solver_SetSegmentLength(iIndex, NewLength, bAdjustChildren))
    End Function

    'DEPRECATED
    Public Function swSolver_ToggleMarkerAttachment(ByVal strSegment As String, ByVal strMarker As String) As Integer
        Dim iSegment As Integer
        Dim iMarker As Short

        iSegment = swSolver_GetSegmentIndex(strSegment)
        If iSegment < 0 Then Return (-1)
        iMarker = Model_GetMarkerIndex(strMarker)
        If iMarker < 0 Then Return (-1)
        ' Only real markers found by Model_GetMarkerIndex can be used here. The third argument is
        ' fixed at -1.
        Return Solver_AttachMarker(iSegment, iMarker, -1)
    End Function

    'DEPRECATED
    Public Function swSolver_SetSegmentAttachmentWeight(ByVal Segment As String, _
                                                        ByVal Marker As String, _
                                                        ByVal Weight As Double) As Integer
        Dim iSegment As Integer
        Dim iMarker As Integer
        Dim i As Integer
        Dim UseSeg As DataTypes.SolverSegment = Nothing
        Dim iStatus As Integer
        Dim iMatchAttachment As Integer

        iSegment = swSolver_GetSegmentIndex(Segment)
        If iSegment < 0 Then Return (-1)
        iMarker = Model_GetMarkerIndex(Marker)
        If iMarker < 0 Then Return (-1)

        iStatus = Solver_GetSegment(iSegment, UseSeg)
        ' A nonzero status from Solver_GetSegment is passed straight back.
        If (iStatus <> 0) Then Return (iStatus)
        iMatchAttachment = (-1)
        ' Scans every attachment without stopping, so if the marker appears twice, the last match
        ' gets the weight.
        For i = 0 To (UseSeg.nAttachments - 1)
            If (UseSeg.Attachments(i).iMarker = iMarker) Then _
                iMatchAttachment = i
        Next
        ' A marker that is not attached to the segment gives -1.
        If (iMatchAttachment = -1) Then Return (-1)
        UseSeg.Attachments(iMatchAttachment).Weight = Weight
        ' The whole segment is written back with the new weight.
        Return Solver_SetSegment(iSegment, UseSeg)
    End Function

    'DEPRECATED
    Public Function swSolver_WriteModFile(ByVal szFilename As String) As Integer
        Return Solver_WriteModFile(szFilename)
    End Function

    'DEPRECATED
    'Write the current model to a motion file.
    Public Function swSolver_ExportSIMMMotionFile(ByVal szFilename As String) As Integer
        Return Solver_ExportMotionFile(szFilename)
    End Function

#End Region

#Region "Skeleon functions (will eventually be obsolete-equal to BONE's, and Solver, Kinetics functions)"

    'DEPRECATED
    Function swSkeleton_GetNumberOfSegments() As Integer
        swSkeleton_GetNumberOfSegments = Skeleton_GetNumberOfSegments()
    End Function

    'DEPRECATED
    Function swSkeleton_GetSegmentName(ByVal iSegment As Integer) As String
        ' A rejected index returns the text "-1". The check uses GetData_NumberOfSegments as its
        ' bound.
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swSkeleton_GetSegmentName")) Then Return (-1)
        ' 128-character buffer. The name is returned in full, without trimming to a length.
        Dim SegName As New System.Text.StringBuilder(128)
        Call Skeleton_GetSegmentName(iSegment, SegName)
        swSkeleton_GetSegmentName = SegName.ToString()
    End Function

    'DEPRECATED
    Function swSkeleton_SetSegmentName(ByVal iSegment As Integer, ByVal name As String) As Integer
        swSkeleton_SetSegmentName = Skeleton_SetSegmentName(iSegment, name)
    End Function

    'DEPRECATED
    Function swSkeleton_GetSegmentParent(ByVal iSegment As Integer) As Integer
        swSkeleton_GetSegmentParent = Skeleton_GetSegmentParent(iSegment)
    End Function

    'DEPRECATED
    Function swSkeleton_SetSegmentParent(ByVal iSegment As Integer, ByVal Parent As Integer) As Integer
        swSkeleton_SetSegmentParent = Skeleton_SetSegmentParent(iSegment, Parent)
    End Function

    'DEPRECATED
    Function swSkeleton_InsertSegment(ByVal iSegmentToAt As Integer) As Integer
        swSkeleton_InsertSegment = Skeleton_InsertSegment(iSegmentToAt)
    End Function

    'DEPRECATED
    Function swSkeleton_DeleteSegment(ByVal iSegment As Integer) As Integer
        swSkeleton_DeleteSegment = Skeleton_DeleteSegment(iSegment)
    End Function

    'DEPRECATED
    Function swSkeleton_DeleteModel() As Integer
        swSkeleton_DeleteModel = Skeleton_DeleteModel()
    End Function

    'DEPRECATED
    'Get the name of the parent segment for a given segment in the model.
    Function swSkeleton_GetSegmentParentName(ByVal iSegment As Integer) As String
        Dim ParentIndex As Integer
        ' The parent index is passed on unchecked. swSkeleton_GetSegmentName applies its own range
        ' check and message.
        ParentIndex = swSkeleton_GetSegmentParent(iSegment)
        swSkeleton_GetSegmentParentName = swSkeleton_GetSegmentName(ParentIndex)
    End Function

    'DEPRECATED
    'Return the index of the segment with the specified name.
    'No need to know child's parent to get the child's index.
    Function swSkeleton_GetSegmentIndex(ByVal SegmentName As String) As Integer
        Dim NumSegments As Integer
        Dim i As Integer

        ' Linear scan in which the first segment whose name matches wins. Under Option Compare
        ' Text, case is ignored.
        NumSegments = Skeleton_GetNumberOfSegments()
        For i = 0 To NumSegments - 1
            If SegmentName = swSkeleton_GetSegmentName(i) Then
                swSkeleton_GetSegmentIndex = i
                Exit Function
            End If
        Next
        ' -1 when no segment has that name.
        swSkeleton_GetSegmentIndex = -1
    End Function

#End Region

#Region "recording functions"

    'DEPRECATED
    Public Function swStartRecording() As Integer
        Dim Ret As Integer

        ' The dashboard's IsLive is called only when recording started with status 0.
        Ret = Recording_Start()
        If Ret = 0 Then
            My.Forms.MainForm.ctlLiveModeDashBoard.IsLive()
        End If
        Return Ret
    End Function

    'DEPRECATED
    Public Function swStopRecording() As Integer
        Return Recording_Stop()
    End Function

#End Region

#Region "Trial Output Directory setting and other trial output settings"

    'DEPRECATED
    Public Sub swOutput_SetTrialName(ByVal trialName As String)
        My.Forms.MainForm.ctlLiveModeDashBoard.TrialName = trialName
    End Sub

    'DEPRECATED
    Public Function swOutput_GetTrialName() As String
        Return My.Forms.MainForm.ctlLiveModeDashBoard.TrialName
    End Function

    'DEPRECATED
    Public Sub swOutput_SetTrialNumber(ByVal trialNumber As Integer)
        My.Forms.MainForm.ctlLiveModeDashBoard.TrialNum = trialNumber
    End Sub

    'DEPRECATED
    Public Function swOutput_GetTrialNumber() As Integer
        Return My.Forms.MainForm.ctlLiveModeDashBoard.TrialNum
    End Function

    'DEPRECATED
    Public Sub swOutput_SetTrialDuration(ByVal trialDur As Double)
        My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.Duration = trialDur
    End Sub

    'DEPRECATED
    Public Function swOutput_GetTrialDuration() As Double
        Return My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.Duration
    End Function

    'DEPRECATED
    Public Sub swOutput_SetTrialNumberAutoInc(ByVal bAutoInc As Boolean)
        My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.AutoIncrement = bAutoInc
    End Sub

    'DEPRECATED
    Public Function swOutput_GetTrialNumberAutoInc() As Boolean
        Return My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.AutoIncrement
    End Function

    'DEPRECATED
    Public Sub swOutput_SetOkayToOverwrite(ByVal okay As Boolean)
        My.Forms.MainForm.ctlLiveModeDashBoard.OkToOverwrite = okay
    End Sub

    'DEPRECATED
    Public Function swOutput_GetOkayToOverwrite() As Boolean
        Return My.Forms.MainForm.ctlLiveModeDashBoard.OkToOverwrite
    End Function

    'DEPRECATED
    Public Sub swOutput_SetTrialNumberMinDigits(ByVal nDigits As UInteger)
        My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.MinDigits_TrialNumber = nDigits
    End Sub

    'DEPRECATED
    Public Function swOutput_GetTrialNumberMinDigits() As UInteger
        Return My.Forms.MainForm.ctlLiveModeDashBoard.m_RecordSettings.MinDigits_TrialNumber
    End Function

    'DEPRECATED
    Public Function swOutput_BuildCaptureName() As String
        Return My.Forms.MainForm.ctlLiveModeDashBoard.BuildTrialName()
    End Function

    'DEPRECATED
    Public Function swOutput_SetCaptureName(CaptureName As String) As Boolean
        Dim TrialName As String = vbNullString
        Dim nMinDigits As Integer = 0
        Dim nTrialNumber As Integer = 0
        ' DecomposeCaptureName splits the capture name into a trial name, a number and a minimum
        ' digit count, returning error text when it cannot.
        Dim ErrMsg As String = DecomposeCaptureName(CaptureName, TrialName, nTrialNumber, nMinDigits)

        ' Any error text is shown on the status bar, and the name is refused with False.
        If StrLen(ErrMsg) > 0 Then
            SetStatusBarText(ErrMsg, True)
            Return (False)
        Else
            ' When Eagle_HasLanded reports True, the three parts are stored separately. Otherwise
            ' BuildCaptureName joins them back into one trial name, with False as its last
            ' argument.
            If Eagle_HasLanded() Then
                swOutput_SetTrialName(TrialName)
                swOutput_SetTrialNumberMinDigits(CType(nMinDigits, UInteger))
                swOutput_SetTrialNumber(nTrialNumber)
            Else : swOutput_SetTrialName(BuildCaptureName(TrialName, nTrialNumber, nMinDigits, False))
            End If
            ' The status bar confirms the name as the dashboard now builds it.
            SetStatusBarText(String.Format("The capture name has been set to {0}", My.Forms.MainForm.ctlLiveModeDashBoard.BuildTrialName), True)
            Return (True)
        End If
    End Function

#End Region

    'DEPRECATED
    Public Function swXYZ_SetAccelForSpikes(ByVal iValue As Single) As Integer
        Return XYZGraphs_SetAccelForSpikes(iValue)
    End Function

#Region "Get Data from the engine"

#Region "General functions"

    'DEPRECATED
    Public Function swGetData_SetMarkerSet(ByVal iMarkerSet As Integer) As Integer
        ' Marker set indices are bounded by the current context's count.
        If (InvalidUserInput(iMarkerSet, _
                             Orion_GetNumberOfMarkerSets(CONTEXT_THIS), _
                             "swGetData_SetMarkerSet")) Then Return (-1)
        swGetData_SetMarkerSet = GetData_SetMarkerSet(iMarkerSet)
    End Function

    'DEPRECATED
    Public Function swGetData_MarkerSet() As Integer
        swGetData_MarkerSet = GetData_MarkerSet()
    End Function

    'DEPRECATED
    Public Function swGetData_SetFrameNumber(ByVal iFrame As Integer) As Integer
        swGetData_SetFrameNumber = GetData_SetFrameNumber(iFrame)
    End Function

    'DEPRECATED
    Public Function swGetData_FrameNumber() As Integer
        Return GetData_FrameNumber()
    End Function

#End Region

#Region "Markers/VMarkers specific"

    'DEPRECATED
    Public Function swGetData_NumberOfMarkers() As Integer
        Return GetData_NumberOfMarkers()
    End Function

    'DEPRECATED 2/16/2009
    Public Function swGetData_MarkerName(ByVal iMarker As Integer) As String
        If (InvalidUserInput(iMarker, _
                             GetMaxNumberOfMarkers, _
                             "swGetData_MarkerName")) Then Return (-1)
        ' Rejected indices return the text "-1"; accepted ones are read into a 128-character
        ' buffer.
        Dim OutName As New System.Text.StringBuilder(128)
        Call GetData_MarkerName(iMarker, OutName)
        swGetData_MarkerName = OutName.ToString
    End Function

    'DEPRECATED 2/16/2009
    Public Function swGetData_MarkerIndex(ByVal markerName As String) As Integer
        Return GetData_MarkerIndex(markerName)
    End Function

    'DEPRECATED
    Public Function swGetData_NumberOfVMarkers() As Integer
        Return GetData_NumberOfVMarkers()
    End Function

    'DEPRECATED
    Public Function swGetData_VMarkerName(ByVal iVMarker As Integer) As String
        If (InvalidUserInput(iVMarker, _
                             GetMaxNumberOfMarkers, _
                             "swGetData_VMarkerName")) Then Return (-1)
        Dim OutName As New System.Text.StringBuilder(128)
        Call GetData_VMarkerName(iVMarker, OutName)
        swGetData_VMarkerName = OutName.ToString
    End Function

    'DEPRECATED
    Public Function swGetData_VMarkerIndex(ByVal markerName As String) As Integer
        Return GetData_VMarkerIndex(markerName)
    End Function

#End Region

#Region "Segment specific"

    'DEPRECATED
    Public Function swGetData_NumberOfSegments() As Integer
        Return GetData_NumberOfSegments()
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentName(ByVal iSegment As Integer) As String
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentName")) Then Return (-1)
        Dim OutName As New System.Text.StringBuilder(128)
        Call GetData_SegmentName(iSegment, OutName)
        swGetData_SegmentName = OutName.ToString
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentIndex(ByVal segmentName As String) As Integer
        Return GetData_SegmentIndex(segmentName)
    End Function

#End Region

#End Region

#Region "Data from Auto-tracker/Tracker Engine"

    'DEPRECATED
    Public Function swGetData_CameraCentroid(ByVal iCamera As Integer, ByVal iMarker As Integer, ByVal fPt() As Single) As Integer
        ' Camera centroids are served only in LIVEMODE. Other modes get -1 with no message.
        If (g_ProgramMode <> LIVEMODE) Then
            Return (-1)
        End If

        If (InvalidUserInput(iCamera, _
                             Project_GetNumberOfCameras(), _
                             "swGetData_CameraCentroid")) Then Return (-1)
        If (InvalidUserInput(iMarker, _
                             GetMaxNumberOfMarkers(), _
                             "swGetData_CameraCentroid")) Then Return (-1)
        ' fPt is filled by the engine; its length is not checked here.
        Return GetData_CameraCentroid(iCamera, iMarker, fPt)
    End Function

    'DEPRECATED
    Public Function swGetData_Marker(ByVal iMarker As Integer, ByVal fPt() As Single) As Integer
        ' No index check: the marker and buffer go straight to the engine.
        Return GetData_Marker(iMarker, fPt)
    End Function

    'DEPRECATED
    Public Function swGetData_VMarker(ByVal iVMarker As Integer, ByVal fPt() As Single) As Integer
        ' Bounded by the virtual marker count alone, not the combined count used for markers.
        If (InvalidUserInput(iVMarker, GetData_NumberOfVMarkers, "swGetData_VMarker")) Then Return (-1)
        Return GetData_VMarker(iVMarker, fPt)
    End Function

    'DEPRECATED
    Public Function swGetData_TemplateResidual() As Integer
        ' CInt rounds half to even: 2.5 becomes 2 and 3.5 becomes 4.
        Return CInt(GetData_TemplateResidual())
    End Function

    'DEPRECATED
    'Returns the 3d residual for the 'T' on the screen
    Public Function swGetData_MarkerSet3dResidual() As Double
        swGetData_MarkerSet3dResidual = GetData_MarkerSet3dResidual()
    End Function

    'DEPRECATED
    Public Function swGetData_SkeletonResidual() As Double
        swGetData_SkeletonResidual = GetData_SkeletonResidual()
    End Function

    'DEPRECATED
    Public Function swGetData_CameraResidual(ByVal iCamera As Integer, ByRef fResUV() As Single) As Integer
        ' Camera residuals, like centroids, are available only in LIVEMODE.
        If (g_ProgramMode <> LIVEMODE) Then
            Return (-1)
        End If
        If (InvalidUserInput(iCamera, _
                             Project_GetNumberOfCameras(), _
                             "swGetData_CameraResidual")) Then Return (-1)
        Return GetData_CameraResidual(iCamera, fResUV)
    End Function

    'DEPRECATED
    Public Function swGetData_3dResidual() As Single
        swGetData_3dResidual = GetData_3dResidual()
    End Function

    'DEPRECATED
    'This function only applies for tracker mode.
    Public Function swGetData_CameraTriangulatedMarker(ByVal iCamera As Integer, ByVal iMarker As Integer) As Boolean
        ' For the wrong mode or a bad index the result is False.
        If (g_ProgramMode <> LIVEMODE) Then
            Return (False)
        End If
        If (InvalidUserInput(iCamera, _
                            Project_GetNumberOfCameras(), _
                            "swGetData_CameraTriangulatedMarker Camera")) Then Return (False)
        If (InvalidUserInput(iMarker, _
                             GetMaxNumberOfMarkers, _
                             "swGetData_CameraTriangulatedMarker Marker")) Then Return (False)
        ' The result is set through the function name from GetData_CameraSeesMarker.
        swGetData_CameraTriangulatedMarker = GetData_CameraSeesMarker(iCamera, iMarker)
    End Function

    'DEPRECATED
    Public Function swGetData_SDK2Latency() As Double
        Return GetData_SDK2Latency()
    End Function

    'DEPRECATED
    Public Function swGetData_BackCalcMarker(ByVal iMarker As Integer, ByVal fPt() As Single) As Integer
        If (InvalidUserInput(iMarker, GetMaxNumberOfMarkers, "swGetData_BackCalcMarker")) Then Return (-1)
        Return GetData_BackCalcMarker(iMarker, fPt)
    End Function

#End Region

#Region "Segment specific data (accessed via solver)"

    'DEPRECATED
    Public Function swGetData_SegmentPosition(ByVal iSegment As Integer, ByVal fPosition() As Single) As Integer
        ' The segment-data getters check the index against GetData_NumberOfSegments before asking
        ' the engine.
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentPosition")) Then Return (-1)
        Return GetData_SegmentPosition(iSegment, fPosition)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentMatrix(ByVal iSegment As Integer, ByVal Matrix() As Double) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentMatrix")) Then Return (-1)
        Return GetData_SegmentMatrix(iSegment, Matrix)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentAngles(ByVal iSegment As Integer, ByVal iRotationOrder As Integer, ByVal Angles() As Single) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentAngles Segment")) Then Return (-1)
        Return GetData_SegmentAngles(iSegment, iRotationOrder, Angles)
    End Function

    Public Function swGetData_SegmentAngles2(ByVal iSegment As Integer, _
                                             ByVal iReferenceSegment As Integer, _
                                             ByVal iRotationOrder As Integer, _
                                             ByVal Angles() As Single) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentAngles2 Segment")) Then Return (-1)
        If (InvalidUserInput(iReferenceSegment, GetData_NumberOfSegments, "swGetData_SegmentAngles2 Ref Segment")) Then Return (-1)
        ' Uses the marker set currently selected for GetData_ calls as the reference set.
        ' swGetData_SegmentAngles3 lets the caller choose that set instead.
        Return GetData_SegmentAngles2(iSegment, _
                                      swGetData_MarkerSet(), _
                                      iReferenceSegment, _
                                      iRotationOrder, _
                                      Angles)
    End Function

    Public Function swGetData_SegmentAngles3(ByVal iSegment As Integer,
                                             ByVal iReferenceMarkerSet As Integer, _
                                             ByVal iReferenceSegment As Integer, _
                                             ByVal iRotationOrder As Integer, _
                                             ByVal Angles() As Single) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentAngles3 Segment")) Then Return (-1)
        If (InvalidUserInput(iReferenceSegment, GetData_NumberOfSegments, "swGetData_SegmentAngles3 Ref Segment")) Then Return (-1)
        ' The reference marker set is bounded by swCapture_GetNumberOfMarkersets.
        If (InvalidUserInput(iReferenceMarkerSet, swCapture_GetNumberOfMarkersets(), "swGetData_SegmentAngles3 Ref MarkerSet")) Then Return (-1)
        Return GetData_SegmentAngles2(iSegment, _
                                      iReferenceMarkerSet, _
                                      iReferenceSegment, _
                                      iRotationOrder, _
                                      Angles)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentLength(ByVal iSegment As Integer) As Single
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentLength")) Then Return (-1)
        Return GetData_SegmentLength(iSegment)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentAngularVelocity(ByVal iSegment As Integer, ByVal fAngularVel() As Single) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentAngularVelocity")) Then Return (-1)
        Return GetData_SegmentAngularVelocity(iSegment, fAngularVel)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentAngularAcceleration(ByVal iSegment As Integer, ByVal fAngularAcc() As Single) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentAngularAcceleration")) Then Return (-1)
        Return GetData_SegmentAngularAcceleration(iSegment, fAngularAcc)
    End Function

    Public Function swGetData_SegmentAngularVelocity2(ByVal iSegment As Integer, ByVal iReferenceSegment As Integer, ByVal fAngularVel() As Single) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentAngularVelocity2 Segment")) Then Return (-1)
        If (InvalidUserInput(iReferenceSegment, GetData_NumberOfSegments, "swGetData_SegmentAngularVelocity2 Ref Segment")) Then Return (-1)
        Return GetData_SegmentAngularVelocity2(iSegment, iReferenceSegment, fAngularVel)
    End Function

    Public Function swGetData_SegmentAngularAcceleration2(ByVal iSegment As Integer, ByVal iReferenceSegment As Integer, ByVal fAngularAcc() As Single) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentAngularAcceleration2 Segment")) Then Return (-1)
        If (InvalidUserInput(iReferenceSegment, GetData_NumberOfSegments, "swGetData_SegmentAngularAcceleration2 Ref Segment")) Then Return (-1)
        Return GetData_SegmentAngularAcceleration2(iSegment, iReferenceSegment, fAngularAcc)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentVelocity(ByVal iSegment As Integer, ByVal fVel() As Single) As Integer
        ' No segment check here, unlike the acceleration getter below.
        Return GetData_SegmentVelocity(iSegment, fVel)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentAcceleration(ByVal iSegment As Integer, ByVal fAcc() As Single) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentAcceleration")) Then Return (-1)
        Return GetData_SegmentAcceleration(iSegment, fAcc)
    End Function

    Public Function swGetData_SegmentVelocity2(ByVal iSegment As Integer, ByVal iReferenceSegment As Integer, ByVal fVel() As Single) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentVelocity2 Segment")) Then Return (-1)
        If (InvalidUserInput(iReferenceSegment, GetData_NumberOfSegments, "swGetData_SegmentVelocity2 Ref Segment")) Then Return (-1)
        Return GetData_SegmentVelocity2(iSegment, iReferenceSegment, fVel)
    End Function

    Public Function swGetData_SegmentAcceleration2(ByVal iSegment As Integer, ByVal iReferenceSegment As Integer, ByVal fAcc() As Single) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentAcceleration2 Segment")) Then Return (-1)
        If (InvalidUserInput(iReferenceSegment, GetData_NumberOfSegments, "swGetData_SegmentAcceleration2 Ref Segment")) Then Return (-1)
        Return GetData_SegmentAcceleration2(iSegment, iReferenceSegment, fAcc)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentForces(ByVal iSegment As Integer, ByVal fForces() As Single) As Integer
        ' Forces, like velocity, skip the segment check.
        Return GetData_SegmentForces(iSegment, fForces)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentMoments(ByVal iSegment As Integer, ByVal fMoments() As Single) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentMoments")) Then Return (-1)
        Return GetData_SegmentMoments(iSegment, fMoments)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentCenterOfMass(ByVal iSegment As Integer, ByVal fCenterOfMass() As Single) As Integer
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentCenterOfMass")) Then Return (-1)
        Return GetData_SegmentCenterOfMass(iSegment, fCenterOfMass)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentPower(ByVal iSegment As Integer) As Single
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentPower")) Then Return (-1)
        Return GetData_SegmentPower(iSegment)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentPowers(ByVal iSegment As Integer, ByVal f3Powers() As Single) As Single
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentPowers")) Then Return (-1)
        Return GetData_SegmentPowers(iSegment, f3Powers)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentPowers2(ByVal iSegment As Integer, ByVal iReference As Integer, ByVal f3Powers() As Single) As Single
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentPowers")) Then Return (-1)
        ' Both indices share the message text of the single-segment version.
        If (InvalidUserInput(iReference, GetData_NumberOfSegments, "swGetData_SegmentPowers")) Then Return (-1)
        Return GetData_SegmentPowers2(iSegment, iReference, f3Powers)
    End Function

    'DEPRECATED
    Public Function swGetData_SegmentFP(ByVal iSegment As Integer) As Single
        If (InvalidUserInput(iSegment, GetData_NumberOfSegments, "swGetData_SegmentFP")) Then Return (-1)
        Return GetData_SegmentFP(iSegment)
    End Function

    'DEPRECATED 20090727
    Public Function swGetData_KineticsForcePlateForces(ByVal iFP As Integer, ByVal f7Forces() As Single) As Single
        ' Force plate indices are bounded by swContext_GetNumberOfForcePlates.
        If (InvalidUserInput(iFP, swContext_GetNumberOfForcePlates(), "swGetData_KineticsForcePlateForces")) Then Return (-1)
        Return GetData_KineticsForcePlateForces(iFP, f7Forces)
    End Function

    'DEPRECATED 20090727
    Public Function swGetData_ForcePlateForces(ByVal iPlate As Integer, ByVal f7Forces() As Single) As Integer
        ' No plate check here.
        Return GetData_ForcePlateForces(iPlate, f7Forces)
    End Function

    'DEPRECATED 20090727
    Public Function swGetData_ForcePlateForcesSubsample(ByVal iSubsample As Integer, ByVal iPlate As Integer, ByVal f7Forces() As Single) As Integer
        Return GetData_ForcePlateForcesSubsample(iSubsample, iPlate, f7Forces)
    End Function

#End Region

#Region "Analog"

    'DEPRECATED 20090729
    Public Function swGetAnalogIndex(ByVal strChannelName As String) As Integer
        Return GetAnalogIndex(strChannelName)
    End Function

    'DEPRECATED 20100911
    Public Function swGetData_AnalogVoltage(ByVal iChannel As Integer) As Single
        Return GetData_AnalogVoltage(iChannel)
    End Function

    'DEPRECATED 20100911
    Public Function swGetData_AnalogVoltageSubsample(ByVal iSubsample As Integer, ByVal iChannel As Integer) As Single
        swGetData_AnalogVoltageSubsample = GetData_AnalogVoltageSubsample(iSubsample, iChannel)
    End Function

    'deprecated 
    Public Function swGetData_Kite(ByVal iCamera As Integer, ByVal Values() As Double) As Integer
        swGetData_Kite = GetData_Kite(iCamera, Values)
    End Function

    'deprecated
    Public Function swGetData_UserGraphs(ByVal iGraph As Integer, Optional ByVal ithDerivative As Integer = 0) As Single
        swGetData_UserGraphs = GetData_UserGraphs(iGraph, ithDerivative)
    End Function

    'DEPRECATED
    Public Function swGetData_UserGraphSeries(ByVal iGraph As Integer, ByVal iSeries As Integer) As Double
        Return GetData_UserGraphSeries(iGraph, iSeries)
    End Function

    'Added July, 2005
    Public Function swGetData_EncoderZoom(ByVal EncoderPort As String) As Integer
        Return GetData_EncoderZoom(EncoderPort)
    End Function

    'Added July, 2005
    Public Function swGetData_EncoderFocus(ByVal EncoderPort As String) As Integer
        Return (GetData_EncoderFocus(EncoderPort))
    End Function

    'DEPRECATED
    Public Function swEncoder_GetCount() As Integer
        ' Counts the devices of type COMEncoder.
        Return DEV_GetDeviceCount(AsyncDeviceType.COMEncoder)
    End Function

#End Region

#Region "Math Functions"
    'DEPRECATED returns false if an error was encountered.
    Function swVector3s_ChangeReferenceSystem(ByVal V3s_Src() As Single, _
                                               ByVal V3s_Dst() As Single, _
                                               ByVal V3s_Sys() As Single, _
                                               ByVal AngleOrder As swCortex.RotationOrder) As Boolean
        ' The Single inputs are widened into Double buffers, because the conversion works on
        ' Double arrays.
        Dim V3d_Src(2) As Double
        Dim V3d_NewSys(2) As Double
        Dim V3d_Dst(2) As Double

        V3d_Src(0) = V3s_Src(0)
        V3d_Src(1) = V3s_Src(1)
        V3d_Src(2) = V3s_Src(2)
        V3d_NewSys(0) = V3s_Sys(0)
        V3d_NewSys(1) = V3s_Sys(1)
        V3d_NewSys(2) = V3s_Sys(2)
        ' The Boolean result is compared with 0, which holds only for False, so this branch is the
        ' failure case.
        If swVector3d_ChangeReferenceSystem(V3d_Src, V3d_Dst, V3d_NewSys, AngleOrder) = 0 Then
            ' On failure, each destination component is set to 9999999 and False is returned.
            V3s_Dst(0) = 9999999
            V3s_Dst(1) = 9999999
            V3s_Dst(2) = 9999999
            Return False
        Else
            ' On success, the Double results are narrowed back to Single.
            V3s_Dst(0) = V3d_Dst(0)
            V3s_Dst(1) = V3d_Dst(1)
            V3s_Dst(2) = V3d_Dst(2)
            Return True
        End If
    End Function

    'DEPRECATED
    Public Function swVector3d_ChangeReferenceSystem(ByVal V3d_Src() As Double, _
                                                     ByVal V3d_Dst() As Double, _
                                                     ByVal V3d_NewSys() As Double, _
                                                     ByVal AngleOrder As swCortex.RotationOrder) As Boolean
        ' 0 from V3_ChangeReferenceSystem means success. V3d_Dst is an array reference, so the
        ' engine can fill the caller's array even though it is passed ByVal.
        Return (V3_ChangeReferenceSystem(V3d_Src, V3d_Dst, V3d_NewSys, AngleOrder) = 0)
    End Function

    'DEPRECATED
    Public Function swGetPersonWeight() As Single
        swGetPersonWeight = MarkerSet_GetPersonWeight
    End Function

    'DEPRECATED
    Public Function swGetPersonHeight() As Single
        swGetPersonHeight = MarkerSet_GetPersonHeight
    End Function

#End Region

#Region "Graph page switchers with digital and analog device outputs"
    Private Function isValidGraphMode() As Boolean
        Dim strErr As String
        strErr = "Graphing functions are not supported in the Live Mode"
        ' Graph calls are refused in LIVEMODE. The reason goes to the status-bar log and to a
        ' message, and False makes the caller return -1.
        If (g_ProgramMode = LIVEMODE) Then
            Logger.StatusBarLogger.LogMessage(strErr)
            frmSky.Message(strErr)
            Return (False)
        End If
        Return (True)
    End Function

    'DEPRECATED
    Public Function swUserGraphs_GetNumberOfGraphPages() As Integer
        If (isValidGraphMode() = False) Then Return (-1)
        Return (UserGraphs_GetNumberOfGraphPages)
    End Function

    'DEPRECATED
    Public Function swUserGraphs_InsertPage() As Integer
        If (isValidGraphMode() = False) Then Return (-1)
        Return (UserGraphs_InsertPage)
    End Function

    'DEPRECATED
    Public Function swUserGraphs_AddPage() As Integer
        If (isValidGraphMode() = False) Then Return (-1)
        Return (UserGraphs_AddPage())
    End Function

    'DEPRECATED
    Public Function swUserGraphs_DeletePage() As Integer
        If (isValidGraphMode() = False) Then Return (-1)
        Return (UserGraphs_DeletePage())
    End Function

    'DEPRECATED
    Public Function swUserGraphs_GetNumberOfGraphs() As Integer
        If (isValidGraphMode() = False) Then Return (-1)
        swUserGraphs_GetNumberOfGraphs = UserGraphs_GetNumberOfGraphs
    End Function

    'DEPRECATED
    Public Function swUserGraphs_DeleteGraph(ByVal iGraph As Integer) As Integer
        If (isValidGraphMode() = False) Then Return (-1)
        swUserGraphs_DeleteGraph = UserGraphs_DeleteGraph(iGraph)
    End Function

    'DEPRECATED
    Public Function swUserGraphs_InsertGraph(ByVal iGraph As Integer) As Integer
        If (isValidGraphMode() = False) Then Return (-1)
        swUserGraphs_InsertGraph = UserGraphs_InsertGraph(iGraph)
    End Function

    'DEPRECATED
    Public Function swUserGraphs_SetValue(ByVal iGraph As Integer, ByVal Value As Double) As Integer
        ' The single-value setter writes series 0 of the graph.
        swUserGraphs_SetValue = UserGraphs_SetSeriesValue(iGraph, 0, Value)
    End Function

    'DEPRECATED
    Public Function swUserGraphs_SetSeriesValue(ByVal iGraph As Integer, ByVal iSeries As Integer, ByVal Value As Double) As Integer
        swUserGraphs_SetSeriesValue = UserGraphs_SetSeriesValue(iGraph, iSeries, Value)
    End Function

    'deprecated
    Public Function swUserGraphs_GetSeriesStatistics(ByVal iGraph As Integer, ByVal iSeries As Integer, ByRef Min As Double, ByRef Max As Double, ByRef Mean As Double, ByRef StdDev As Double) As Boolean
        Dim Page As Integer

        ' Statistics are taken from the current page. -1 means there is none, and the outputs are
        ' then left untouched.
        Page = UserGraphs_GetPageIndex()
        If Page = -1 Then
            swUserGraphs_GetSeriesStatistics = False
        Else
            ' Four separate engine calls, one per statistic.
            Min = UserGraphs_GetSeriesStatistics_Minimum(Page, iGraph, iSeries)
            Max = UserGraphs_GetSeriesStatistics_Maximum(Page, iGraph, iSeries)
            Mean = UserGraphs_GetSeriesStatistics_Mean(Page, iGraph, iSeries)
            StdDev = UserGraphs_GetSeriesStatistics_StdDev(Page, iGraph, iSeries)
            swUserGraphs_GetSeriesStatistics = True
        End If
    End Function

    Public Function swUserGraphs_GetSeriesValue(ByVal iPage As Integer, _
                                                ByVal iGraph As Integer, _
                                                ByVal iSeries As Integer, _
                                                ByVal iFrame As Integer) As Single
        ' Takes the page explicitly, unlike the statistics call, which uses the current page.
        ' Nothing is range-checked.
        Return UserGraphs_GetSeriesValue(iPage, iGraph, iSeries, iFrame)
    End Function

    Public Sub swUserGraphs_Print()
        ' Printing and image saving go through g_GraphProperties rather than UserGraphs_ calls.
        g_GraphProperties.PrintGraphPage2()
    End Sub

    'DEPRECATED
    Public Sub swUserGraphs_SaveImage(ByVal strFilename As String)
        g_GraphProperties.SaveGraphImage(strFilename)
    End Sub

    Public Sub swUserGraphs_SaveData(ByVal strFilename As String)
        Try
            Call UserGraphs_SaveData(strFilename, False)
        Catch e As Exception
        End Try
    End Sub
#End Region

#Region "Digital/Analog Output control"

    'DEPRECATED
    Public Function swOutput_DigitalSignalOn(ByVal iChannel As Integer) As Integer
        ' Channels are passed unchecked.
        Return RtAna_DigitalOutputOn(iChannel)
    End Function

    'DEPRECATED
    Public Function swOutput_DigitalSignalOff(ByVal iChannel As Integer) As Integer
        Return RtAna_DigitalOutputOff(iChannel)
    End Function

    'DEPRECATED
    Public Function swOutput_DigitalSignalIsOn(ByVal iChannel As Integer) As Boolean
        ' The result is compared with False, so any nonzero value reads as True.
        Return RtAna_DigitalOutputIsOn(iChannel) <> False
    End Function

    'DEPRECATED
    Public Function swOutput_AnalogSetVoltage(ByVal iChannel As Integer, ByVal voltage As Double) As Boolean
        Return RtAna_AnalogOutputSetVoltage(iChannel, voltage) <> False
    End Function

    'DEPRECATED 
    Public Function swOutput_DigitalSignalOn2(ByVal DeviceName As String, ByVal iChannel As Integer) As Integer
        ' The 2 variants take a device name as well as a channel.
        Return RtAna_DigitalOutputOn2(DeviceName, iChannel)
    End Function

    'DEPRECATED
    Public Function swOutput_DigitalSignalOff2(ByVal DeviceName As String, ByVal iChannel As Integer) As Integer
        Return RtAna_DigitalOutputOff2(DeviceName, iChannel)
    End Function

    'DEPRECATED
    Public Function swOutput_DigitalSignalIsOn2(ByVal DeviceName As String, ByVal iChannel As Integer) As Boolean
        Return RtAna_DigitalOutputIsOn2(DeviceName, iChannel) <> False
    End Function

    'DEPRECATED
    Public Function swOutput_AnalogSetVoltage2(ByVal DeviceName As String, ByVal iChannel As Integer, ByVal voltage As Double) As Boolean
        Return RtAna_AnalogOutputSetVoltage2(DeviceName, iChannel, voltage) <> False
    End Function
#End Region

#Region "Relative file paths set by PackageCapture for attaching additional files to Notes"
    Public Sub swRelativeFolder_SetVC(ByVal strRelFolder As String)
        ' Each pair stores or reads one entry of OutputStructureSettings.RelativeFolder, indexed
        ' by the matching FolderPaths member. The values are not checked.
        OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.VC) = strRelFolder
    End Sub

    Public Function swRelativeFolder_GetVC() As String
        Return OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.VC)
    End Function

    Public Sub swRelativeFolder_SetTC(ByVal strRelFolder As String)
        OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.TC) = strRelFolder
    End Sub

    Public Function swRelativeFolder_GetTC() As String
        Return OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.TC)
    End Function

    Public Sub swRelativeFolder_SetANB(ByVal strRelFolder As String)
        OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.ANB) = strRelFolder
    End Sub

    Public Function swRelativeFolder_GetANB() As String
        Return OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.ANB)
    End Function

    Public Sub swRelativeFolder_SetAVI(ByVal strRelFolder As String)
        OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.AVI) = strRelFolder
    End Sub

    Public Function swRelativeFolder_GetAVI() As String
        Return OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.AVI)
    End Function

    Public Sub swRelativeFolder_SetWAV(ByVal strRelFolder As String)
        OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.WAV) = strRelFolder
    End Sub

    Public Function swRelativeFolder_GetWAV() As String
        Return OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.WAV)
    End Function

    Public Sub swRelativeFolder_SetTRB(ByVal strRelFolder As String)
        OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.TRB) = strRelFolder
    End Sub

    Public Function swRelativeFolder_GetTRB() As String
        Return OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.TRB)
    End Function

    Public Sub swRelativeFolder_SetTRC(ByVal strRelFolder As String)
        OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.TRC) = strRelFolder
    End Sub

    Public Function swRelativeFolder_GetTRC() As String
        Return OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.TRC)
    End Function

    Public Sub swRelativeFolder_SetHTR(ByVal strRelFolder As String)
        OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.HTR) = strRelFolder
    End Sub

    Public Function swRelativeFolder_GetHTR() As String
        Return OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.HTR)
    End Function

    Public Sub swRelativeFolder_SetEVT(ByVal strRelFolder As String)
        OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.EVT) = strRelFolder
    End Sub

    Public Function swRelativeFolder_GetEVT() As String
        Return OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.EVT)
    End Function

    Public Sub swRelativeFolder_SetCGV(ByVal strRelFolder As String)
        OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.CGV) = strRelFolder
    End Sub

    Public Function swRelativeFolder_GetCGV() As String
        Return OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.CGV)
    End Function

    Public Sub swRelativeFolder_SetEMR(ByVal strRelFolder As String)
        OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.EMR) = strRelFolder
    End Sub

    Public Function swRelativeFolder_GetEMR() As String
        Return OutputStructureSettings.RelativeFolder(OutputStructureSettings.FolderPaths.EMR)
    End Function
#End Region

#Region "System info"
    Public Function swSystem_GetUserFilesDir() As String
        ' MAX_PATH buffer for the engine to write the folder into. The whole buffer text is
        ' returned.
        Dim sbDir As New System.Text.StringBuilder(MAX_PATH)
        GetUserFilesDir(sbDir)
        Return sbDir.ToString()
    End Function

    Public Function swSystem_GetMySkyScriptsDir() As String
        Dim sbDir As New System.Text.StringBuilder(MAX_PATH)
        GetMySkyScriptsDir(sbDir)
        Return sbDir.ToString()
    End Function
#End Region

#Region "Events"
    'DEPRECATED
    Public Function swEvents_FindEventIndexByName(ByVal strName As String) As Integer
        Dim nEvents As Integer
        Dim i As Integer
        Dim EName As Object

        ' Linear search over events by their "Name" property. The first match wins, and case is
        ' ignored under Option Compare Text.
        nEvents = Events_GetNumberOfEvents
        For i = 0 To (nEvents - 1)
            ' Reset before each call so a property that is not filled does not keep the previous
            ' event's name.
            EName = Nothing
            Call Events_GetEventProperty(i, "Name", EName)
            If (strName = CStr(EName)) Then
                Return (i)
            End If
        Next
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swEvents_FindCycleIndexByName(ByVal strName As String) As Integer
        Dim nCycles As Integer
        Dim i As Integer
        Dim CName As Object

        nCycles = Events_GetNumberOfCycles()
        For i = 0 To (nCycles - 1)
            ' Reset for the same reason as in the event search.
            CName = Nothing
            Call Events_GetCycleProperty(i, "Name", CName)
            If (strName = CStr(CName)) Then
                Return (i)
            End If
        Next
        Return (-1)
    End Function

    'DEPRECATED
    Public Function swEvents_SetEventOnFrame(ByVal iEvent As Integer, ByVal iFrame As Integer, ByVal bValue As Boolean) As Integer
        Dim Ret As Integer
        Dim nInstances As Integer
        Dim i As Integer
        Dim iFrameOfEvent As Integer
        Ret = (-1)
        ' An invalid event index leaves Ret at -1 and changes nothing.
        If (EventIndexCheck(iEvent)) Then
            If (bValue) Then
                ' Adding returns the engine's result.
                Ret = Events_AddEventInstance_Context(iEvent, iFrame)
            Else
                nInstances = Events_GetNumberOfEventInstances_Context(iEvent)
                ' Removal scans the instances in order and removes only the first one on the
                ' frame. Exit For also stops the loop from reading indices that shifted after the
                ' removal.
                For i = 0 To (nInstances - 1)
                    iFrameOfEvent = Events_GetEventInstance_Context(iEvent, _
                                                                    i)
                    If (iFrameOfEvent = iFrame) Then
                        Call Events_RemoveEventInstance_Context(iEvent, _
                                                                i)
                        Exit For
                    End If
                Next
            End If
        End If
        Return Ret
    End Function

    'DEPRECATED
    Public Function swEvents_GetEventOnFrame(ByVal iEvent As Integer, ByVal iFrame As Integer) As Boolean
        ' Looks through the event's instances for one on iFrame. The result is False for an
        ' invalid event or no match.
        If (EventIndexCheck(iEvent)) Then
            Dim nInstances As Integer
            Dim i As Integer
            Dim iFrameOfEvent As Integer

            nInstances = Events_GetNumberOfEventInstances_Context(iEvent)

            For i = 0 To (nInstances - 1)
                iFrameOfEvent = Events_GetEventInstance_Context(iEvent, _
                                                                i)
                If (iFrameOfEvent = iFrame) Then
                    ' EVENT FOUND.
                    Return (True)
                End If
            Next
        End If
        Return (False)
    End Function

    Public Function swEvents_GetEventNumberOfFrames(ByVal iEvent As Integer) As Integer
        If (EventIndexCheck(iEvent)) Then
            ' 0 for an invalid event, the same value as an event with no instances.
            Return Events_GetNumberOfEventInstances_Context(iEvent)
        End If

        Return 0
    End Function

    Public Function swEvents_GetEventFrame(ByVal iEvent As Integer, ByVal iInstance As Integer) As Integer
        Dim nInstances As Integer
        Dim iFrame As Integer

        If (EventIndexCheck(iEvent)) Then
            ' GET NUMBER OF INSTANCES OF EVENT iEVENT.
            nInstances = Events_GetNumberOfEventInstances_Context(iEvent)
            ' Instance positions run from 0 through nInstances - 1. Anything else, or an invalid
            ' event, gives -1.
            If ((iInstance >= 0) AndAlso (iInstance < nInstances)) Then
                iFrame = Events_GetEventInstance(iEvent, _
                                                 iInstance)
                Return iFrame
            End If
        End If

        Return -1
    End Function

    'DEPRECATED
    Public Function swEvents_GetCycleCount(ByVal iCycle As Integer) As Integer
        If (CycleIndexCheck(iCycle)) Then
            Return (Events_GetNumberOfCycleInstances(iCycle))
        End If
        Return (0)
    End Function

    'DEPRECATED
    Public Sub swEvents_GetCycle(ByVal iCycle As Integer, _
        ByVal iInstance As Integer, _
        ByRef iStartFrame As Integer, _
        ByRef iEndFrame As Integer)
        ' Both outputs start at -1, so an invalid cycle leaves them there. iInstance is not
        ' checked.
        iStartFrame = (-1)
        iEndFrame = (-1)
        If (CycleIndexCheck(iCycle)) Then
            Call Events_GetCycleInstance(iCycle, _
                                         iInstance, _
                                         iStartFrame, _
                                         iEndFrame)
        End If
    End Sub

    'DEPRECATED
    Public Function swEvents_CycleSelected(ByVal iCycle As Integer, _
        ByVal iInstance As Integer) As Boolean
        Dim bSelected As Integer
        ' No cycle check here; a nonzero selection value reads as True.
        bSelected = Events_GetCycleIntsanceSelection(iCycle, _
                                                     iInstance)
        Return (bSelected <> 0)
    End Function

    Private Function EventIndexCheck(ByVal iEvent As Integer) As Boolean
        Dim nEvents As Integer

        ' Unlike InvalidUserInput, this refuses -1 and shows no message: valid events run from 0
        ' through count - 1.
        nEvents = Events_GetNumberOfEvents
        Return ((iEvent >= 0) AndAlso (iEvent < nEvents))
    End Function

    Private Function CycleIndexCheck(ByVal iCycle As Integer) As Boolean
        Dim nCycles As Integer

        nCycles = Events_GetNumberOfCycles
        Return ((iCycle >= 0) AndAlso (iCycle < nCycles))
    End Function

#End Region

#Region "Composer"

    'DEPRECATED
    Public Sub swComposer_NewPresentation()
        My.Forms.MainForm.ctlMotionComposer.NewProject()
    End Sub

    'DEPRECATED
    Public Sub swComposer_SavePresentation(ByVal strFileName As String)
        ' SaveProject gets False as its second argument.
        Call My.Forms.MainForm.ctlMotionComposer.SaveProject(strFileName, False)
    End Sub

    'DEPRECATED
    Public Sub swComposer_LoadPresentation(ByVal strFileName As String)
        Call My.Forms.MainForm.ctlMotionComposer.LoadProject(strFileName)
    End Sub

    'DEPRECATED
    Public Sub swComposer_MakeSlide(ByVal slideName As String)
        Call My.Forms.MainForm.ctlMotionComposer.MakeSlide(slideName)
    End Sub

    'DEPRECATED
    Public Function swComposer_GetNumberOfSlides() As Integer
        Return My.Forms.MainForm.ctlMotionComposer.GetNumSlides
    End Function

    'DEPRECATED
    Public Sub swComposer_RemoveSlide(ByVal iSlide As Integer)
        Call My.Forms.MainForm.ctlMotionComposer.DestroySlide(iSlide)
    End Sub

#End Region

#Region "Track Control"

    'DEPRECATED
    Public Function swTrackControl_SetShapeAnalysis(ByVal Index As Integer) As Integer
        Return TrackControl_SetShapeAnalysisFlag(Index)
    End Function

    'DEPRECATED
    Public Function swTrackControl_GetShapeAnalysis() As Integer
        Return TrackControl_GetShapeAnalysisFlag()
    End Function

    'DEPRECATED
    Public Function swTrackControl_SetMaxPredictionError(ByVal fValue As Single) As Integer
        Return TrackControl_SetMaxPredErr(fValue)
    End Function

    'DEPRECATED
    Public Function swTrackControl_GetMaxPredictionError() As Single
        Return TrackControl_GetMaxPredErr()
    End Function

    'DEPRECATED
    Public Function swTrackControl_SetMaxResidual(ByVal fValue As Single) As Integer
        Return TrackControl_SetMaxRes(fValue)
    End Function

    'DEPRECATED
    Public Function swTrackControl_GetMaxResidual() As Single
        Return TrackControl_GetMaxRes()
    End Function

    'DEPRECATED
    Public Function swTrackControl_SetMaxSpeed(ByVal fValue As Single) As Integer
        Return TrackControl_SetMaxSpeed(fValue)
    End Function

    'DEPRECATED
    Public Function swTrackControl_GetMaxSpeed() As Single
        Return TrackControl_GetMaxSpeed
    End Function

    'DEPRECATED
    Public Function swTrackControl_SetMarkerSize(ByVal fValue As Single) As Integer
        ' Marker size maps to the engine's minimum separation setting.
        Return TrackControl_SetMinSeparation(fValue)
    End Function

    'DEPRECATED
    Public Function swTrackControl_GetMarkerSize() As Single
        Return TrackControl_GetMinSeparation
    End Function

    'DEPRECATED
    Public Function swTrackControl_SetMinCameras(ByVal iValue As Integer) As Integer
        Return TrackControl_SetMinCameras(iValue)
    End Function

    'DEPRECATED
    Public Function swTrackControl_GetMinCameras() As Integer
        Return TrackControl_GetMinCameras()
    End Function

#End Region

#Region "Samples Stats"
    'DEPRECATED
    Public Function swStats_Mean(ByVal Samples As List(Of Double)) As Double
        ' An empty list gives 0 rather than dividing by zero, while a Nothing list throws on
        ' Count.
        Dim N As Integer = Samples.Count
        Dim m As Double
        If N = 0 Then
            Return 0
        End If
        m = 0.0
        For Each Sample As Double In Samples
            m += Sample
        Next
        ' Worked example: {1, 2, 3, 4} sums to 10 and gives 2.5.
        Return (m / N)
    End Function

    'DEPRECATED
    Public Function swStats_RMSE(ByVal Errors As List(Of Double)) As Double
        Dim N As Integer = Errors.Count
        Dim m As Double
        If N = 0 Then
            Return 0
        End If
        m = 0.0
        For Each ErrValue As Double In Errors
            ' Squares each error: {3, 4} gives (9 + 16) / 2 = 12.5 and a result of about 3.536.
            m += ErrValue * ErrValue
        Next
        Return (Math.Sqrt(m / N))
    End Function

    'DEPRECATED
    Public Function swStats_StandardDeviation(ByVal Samples As List(Of Double)) As Double
        Dim m As Double
        Dim DevFromMean As List(Of Double)
        ' Fewer than two samples give 0.
        If Samples.Count < 2 Then
            Return 0
        End If
        m = swStats_Mean(Samples)
        DevFromMean = New List(Of Double)
        For Each Sample As Double In Samples
            DevFromMean.Add(Sample - m)
        Next
        ' Root-mean-square of the deviations, which divides by N, not N - 1. {2, 4, 4, 4, 5, 5, 7,
        ' 9} has mean 5 and squared deviations summing to 32, giving sqrt(32 / 8) = 2.
        Return swStats_RMSE(DevFromMean)
    End Function

    'DEPRECATED
    Public Function swStats_Min(ByVal Samples As List(Of Double)) As Double
        Dim N As Integer = Samples.Count
        Dim Min As Double
        If N = 0 Then
            Return 0
        End If
        ' Starts from the first sample. IIf returns Object, which is converted back to Double on
        ' assignment.
        Min = Samples(0)
        For Each Sample As Double In Samples
            Min = IIf(Sample < Min, Sample, Min)
        Next
        Return Min
    End Function

    'DEPRECATED
    Public Function swStats_Max(ByVal Samples As List(Of Double)) As Double
        Dim N As Integer = Samples.Count
        Dim Max As Double
        If N = 0 Then
            Return 0
        End If
        ' Starts from the first sample, so an all-negative list still gives its true maximum.
        Max = Samples(0)
        For Each Sample As Double In Samples
            Max = IIf(Sample > Max, Sample, Max)
        Next
        Return Max
    End Function
#End Region

#Region "UserGraph loading and ClosingLayouts"
    'DEPRECATED
    Public Function swUserGraph_LoadLayout(ByVal FileName As String) As Integer
        Dim iRet As Integer
        ' RemovePathSymbols is applied to the name before loading.
        iRet = UserGraphs_Load(RemovePathSymbols(FileName))
        ' The cleaned name is kept in g_GraphProperties.m_DescFilename, which swCapture_Package
        ' later passes on.
        g_GraphProperties.m_DescFilename = RemovePathSymbols(FileName)
    End Function

    'DEPRECATED
    Public Function swUserGraph_CloseLayout() As Integer
        Return UserGraphs_Clear()
    End Function
#End Region

#Region "Live Tracking/SDK2 legacy functions"
    'DEPRECATED
    Public Sub swLive_SetTrackingEnabled(ByVal bEnabled As Boolean)
        ' Each live setter changes the thread flag and then refreshes the dashboard check boxes so
        ' they match.
        Call Threads_SetTracking(bEnabled)
        My.Forms.MainForm.ctlLiveModeDashBoard.RefreshCheckBoxes()
    End Sub

    'DEPRECATED
    Public Function swLive_GetTrackingEnabled() As Boolean
        Return (Threads_GetTracking())
    End Function

    'DEPRECATED
    Public Sub swLive_SetIdentifyingEnabled(ByVal bEnabled As Boolean)
        Call Threads_SetIdentifying(bEnabled)
        My.Forms.MainForm.ctlLiveModeDashBoard.RefreshCheckBoxes()
    End Sub

    'DEPRECATED
    Public Function swLive_GetIdentifyingEnabled() As Boolean
        Return (Threads_GetIdentifying)
    End Function

    'DEPRECATED
    Public Sub swLive_SetCalcSkeletonEnabled(ByVal bEnabled As Boolean)
        Call Threads_SetCalcSkeleton(bEnabled)
        My.Forms.MainForm.ctlLiveModeDashBoard.RefreshCheckBoxes()
    End Sub

    'DEPRECATED
    Public Function swLive_GetCalcSkeletonEnabled() As Boolean
        Return Threads_GetCalcSkeleton
    End Function

    'DEPRECATED
    Public Sub swLive_SetDetectEventsEnabled(ByVal bEnabled As Boolean)
        Call Threads_SetDetectEvents(bEnabled)
        My.Forms.MainForm.ctlLiveModeDashBoard.RefreshCheckBoxes()
    End Sub

    'DEPRECATED
    Public Function swLive_GetDetectEventsEnabled() As Boolean
        Return Threads_GetDetectEvents
    End Function

    'DEPRECATED
    Public Sub swLive_SetVMJoinsEnabled(ByVal bEnabled As Boolean)
        ' VM joins are set through Streaming_UseVMFill rather than a Threads_ call.
        Call Streaming_UseVMFill(bEnabled)
        My.Forms.MainForm.ctlLiveModeDashBoard.RefreshCheckBoxes()
    End Sub

    'DEPRECATED
    Public Function swLive_GetVMJoinsEnabled() As Boolean
        Return (Streaming_GetUseVMFill())
    End Function

#End Region

#Region " Force Plate Analysis"

    'deprecated
    Public Sub swForcePlateFilters_SetNoiseThresholdEnabled(ByVal bEnabled As Boolean)
        ForcePlates_SetUseThreshold(bEnabled)
    End Sub

    'deprecated
    Public Function swForcePlateFilters_GetNoiseThresholdEnabled() As Boolean
        Return (ForcePlates_GetUseThreshold)
    End Function

    'deprecated
    Public Sub swForcePlateFilters_SetNoiseThreshold(ByVal Threshold As Single)
        ForcePlates_SetThreshold(Threshold)
    End Sub

    'deprecated
    Public Function swForcePlateFilters_GetNoiseThreshold() As Single
        Return ForcePlates_GetThreshold
    End Function

    'deprecated
    Public Sub swForcePlateFilters_SetRequireForceOnPlateEnabled(ByVal bEnabled As Boolean)
        ForcePlates_SetCheckOnPlate(bEnabled)
    End Sub

    'deprecated
    Public Function swForcePlateFilters_GetRequireForceOnPlateEnabled() As Boolean
        Return ForcePlates_GetCheckOnPlate
    End Function

    'deprecated
    Public Sub swForcePlateFilters_SetRequireForceOnPlateMargin(ByVal Margin As Single)
        ForcePlates_SetCheckOnPlateMargin(Margin)
    End Sub

    'deprecated
    Public Function swForcePlateFilters_GetRequireForceOnPlateMargin() As Single
        Return ForcePlates_GetCheckOnPlateMargin
    End Function

#End Region

#Region "Private Functions"
    ''' <summary>
    ''' Returns True when the value is rejected, so every caller tests "= False" before going on.
    ''' The accepted range runs from iMin (-1) through iMax - 1 inclusive. Example: with iMax = 8
    ''' cameras, values -1 to 7 pass, while -2 and 8 are rejected.
    ''' </summary>
    Private Function InvalidUserInput(ByVal iValue As Integer, _
                                      ByVal iMax As Integer, _
                                      ByVal strFunc As String) As Boolean
        Dim iMin As Integer
        iMin = -1
        ' The message and the Return both belong to the single-line If, so nothing is shown for
        ' accepted values.
        If ((iValue < iMin) Or (iValue >= iMax)) Then _
            frmSky.Message(strFunc & ": invalid selection.") : Return (True)
        Return (False)
    End Function

    ''' <summary>
    ''' Checks every marker even after a failure, so each bad index shows its own message. Returns
    ''' -1 or 0 for callers to test in an If, where -1 reads as True.
    ''' </summary>
    Private Function CheckMultipleMarkersForOutOfBounds(ByVal iMarkers() As Integer, _
                                                        ByVal strFuncName As String) As Integer
        Dim bFailed As Boolean
        Dim iMarColl As Integer
        For Each iMarColl In iMarkers
            If (InvalidUserInput(iMarColl, _
                                 GetMaxNumberOfMarkers(), _
                                 strFuncName)) Then
                bFailed = True
            End If
        Next
        If (bFailed) Then
            Return (-1)
        Else
            Return (0)
        End If
    End Function

    Private Function isString(ByVal strName As String, _
                              ByVal strFunc As String) As Boolean
        ' Compared with =, Nothing matches both a null and an empty string, so either is refused
        ' with a message.
        If (strName = Nothing) Then
            frmSky.Message((strFunc & ": null string " & _
                           "was passed to function."))
            Return (False)
        Else
            Return (True)
        End If
    End Function

    Private Function GetMaxNumberOfMarkers() As Integer
        ' Combined count of markers and virtual markers from the GetData_ side, used as iMax in
        ' marker checks. With 40 markers and 5 virtual ones it is 45.
        GetMaxNumberOfMarkers = GetData_NumberOfMarkers() + GetData_NumberOfVMarkers()
    End Function
#End Region

#Region "Gait functions"
    'Functions to control the walking axis of the person
    Public Function swGait_GetWalkAxis() As Integer
        Return Gait_GetWalkAxis()
    End Function

    Public Function swGait_SetWalkAxis(ByVal iAxis As Integer) As Integer
        Return Gait_SetWalkAxis(iAxis)
    End Function
#End Region

#Region "Types"
    ''' <summary>
    ''' Stored per channel in the C3D import data by swImport_C3D_SetAnalogChannelGain. Apart from
    ''' the first member, each value times the millivolt figure in its name gives 5000, for example
    ''' 20 x 250.
    ''' </summary>
    Public Enum AnalogChannelGain As Integer
        PlusMinus_10000_mV = -1
        PlusMinus_5000_mV = 1
        PlusMinus_2500_mV = 2
        PlusMinus_1000_mV = 5
        PlusMinus_500_mV = 10
        PlusMinus_250_mV = 20
        PlusMinus_100_mV = 50
        PlusMinus_50_mV = 100
    End Enum

    ''' <summary>
    ''' Declared out of numeric order. The 3D views take 30 to 36, and 30 is what
    ''' swMainDisplay_GetPaneDataView reports for a TYPE_3D pane.
    ''' </summary>
    Public Enum DataView As Integer
        ReferenceVideo = 1
        TwoD = 2
        ThreeD_Perspective = 30
        ThreeD_Ortho_MinusX = 31
        ThreeD_Ortho_PlusX = 32
        ThreeD_Ortho_MinusY = 33
        ThreeD_Ortho_PlusY = 34
        ThreeD_Ortho_MinusZ = 35
        ThreeD_Ortho_PlusZ = 36
        MarkerGraphs = 4
        AnalogGraphs = 5
        SkeletonGraphs = 9
        AnalysisGraphs = 10
        DocView = 11
        WebView = 12
        PresentationGraphs = 8
        ADDGraphs = 15
        Empty = 0
        SkyFeedback = 14
    End Enum

    ''' <summary>
    ''' Converted by value to GraphicsDisplay.PaneConfiguration in swMainDisplay_SetLayout.
    ''' swMainDisplay_GetNumberOfPanesInLayout gives 1 for SinglePane, 2 for TopBottom and
    ''' LeftRight, 4 for FourPanes and 3 for the split layouts.
    ''' </summary>
    Public Enum DataViewLayout As Integer
        SinglePane = 0
        TopBottom = 1
        LeftRight = 2
        SplitTop = 3
        SplitBottom = 4
        SplitLeft = 5
        SplitRight = 6
        FourPanes = 7
    End Enum

    Private Delegate Sub EmptyDel()

    ''' <summary>
    ''' Values run from 1 to 12. The first six use three different axes, and the last six repeat the
    ''' first axis. swModel_GetPropRotationOrder treats anything at or below 0 as failure.
    ''' </summary>
    Public Enum RotationOrder As Integer
        ZYX = 1
        XYZ = 2
        YXZ = 3
        YZX = 4
        ZXY = 5
        XZY = 6
        XYX = 7
        XZX = 8
        YZY = 9
        YXY = 10
        ZXZ = 11
        ZYZ = 12
    End Enum
#End Region

End Class
End Namespace
