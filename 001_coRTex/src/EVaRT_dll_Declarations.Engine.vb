''' <summary>
''' The engine's entry points in Cortex.dll, one Declare per function the program calls. Numbers
''' go by value unless the engine fills them in (ByRef); text goes in as a C string (LPStr), and
''' text the engine fills in goes in a StringBuilder the caller sized; Object values go as a
''' VARIANT (UnmanagedType.Struct).
''' </summary>
Partial Module EVaRT_dll_Declarations

    ''' <summary>
    ''' Cortex.dll is found through the Windows DLL search order and loaded on the first call to any
    ''' Declare in this module, not at start-up. A missing library therefore shows up as
    ''' DllNotFoundException at that first call, and a missing export as EntryPointNotFoundException
    ''' only when that one function is called. strFilename goes as a null-terminated string in the
    ''' current ANSI code page, and Nothing goes as a null pointer.
    ''' </summary>
    Public Declare Function ADD_ExportAsyncDataFilesForCapture Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFilename As String) As Integer
    Public Declare Function ADD_GetChannelCount Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function ADD_GetChannelDevice Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    ''' <summary>
    ''' strName is marshalled in and out: its current text goes to the engine, and after the call
    ''' the characters up to the first null come back into it. The engine is not told the buffer
    ''' size, so the StringBuilder's Capacity must already cover the longest name. New
    ''' StringBuilder(256), for example, gives a 256-character buffer, and the marshaller adds one
    ''' more character for the terminator.
    ''' </summary>
    Public Declare Function ADD_GetChannelName Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal strName As StringBuilder) As Integer
    Public Declare Function ADD_GetDeviceChannelCount Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    ''' <summary>
    ''' The three indices are all Integer and go by value in the order iValue, selDevIndex,
    ''' selChannelIndex. The compiler cannot catch two of them passed in the wrong order. The result
    ''' text lands in buffer, which the caller sizes before the call.
    ''' </summary>
    Public Declare Function ADD_GetDeviceChannelName Lib "Cortex.dll" (ByVal iValue As Integer, ByVal selDevIndex As Integer, ByVal selChannelIndex As Integer, ByVal buffer As StringBuilder) As Integer
    Public Declare Function ADD_GetDeviceCount Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function ADD_GetDeviceName Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iDevice As Integer, ByVal strName As StringBuilder) As Integer
    Public Declare Function ADD_GetDeviceType Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iDevice As Integer) As Integer

    ''' <summary>
    ''' mType goes by value and the two names as ANSI strings.
    ''' ADDGraphs_RemoveADDChannelFromCurrentPage and ADDGraphs_IsChannelBeingGraphedOnCurrentPage
    ''' below take the same three argument types in the same order. Both names are String, so the
    ''' device name and channel name can be swapped without a compiler warning.
    ''' </summary>
    Public Declare Function ADDGraphs_AddADDChannelToCurrentPage Lib "Cortex.dll" (ByVal mType As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal strDName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal strCName As String) As Integer
    Public Declare Function ADDGraphs_AddPage Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' The four ByRef outputs come in left, right, top, bottom order, while
    ''' System.Drawing.Rectangle's constructor takes left, top, width and height.
    ''' Rectangle.FromLTRB(left, top, right, bottom) takes the edges in a third order: left 10,
    ''' right 110, top 20 and bottom 70 become FromLTRB(10, 20, 110, 70), which is 100 wide and 50
    ''' high. The AnalogGraphs, AnalysisGraphs, KinGraphs, UserGraphs and XYZGraphs GetRectangle
    ''' calls use the same argument layout.
    ''' </summary>
    Public Declare Function ADDGraphs_GetRectangle Lib "Cortex.dll" (ByVal iGraph As Integer, ByRef left As Integer, ByRef right As Integer, ByRef top As Integer, ByRef bottom As Integer) As Integer
    ''' <summary>
    ''' There are two outputs: the Double return and dValue, which is passed as the address of the
    ''' caller's variable. Passing a read-only value or an expression sends a temporary, so anything
    ''' the engine writes there is lost; a writable property is written back after the call.
    ''' AnalysisGraphs_GetValueByMouse, by contrast, has no ByRef output.
    ''' </summary>
    Public Declare Function ADDGraphs_GetValueByMouse Lib "Cortex.dll" (ByVal iX As Integer, ByVal iY As Integer, ByRef dValue As Double) As Double
    Public Declare Function ADDGraphs_IsChannelBeingGraphedOnCurrentPage Lib "Cortex.dll" (ByVal mType As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal strDeviceName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal strChanName As String) As Integer
    Public Declare Function ADDGraphs_Pan Lib "Cortex.dll" (ByVal iState As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    ''' <summary>
    ''' All four arguments go by value, so anything picked can come back only as the Integer return.
    ''' iChannel and iGraph are inputs here, not outputs, and whatever the caller's variables held
    ''' before the call stays unchanged after it.
    ''' </summary>
    Public Declare Function ADDGraphs_PickChannel Lib "Cortex.dll" (ByVal CursorX As Integer, ByVal CursorY As Integer, ByVal iChannel As Integer, ByVal iGraph As Integer) As Integer
    Public Declare Function ADDGraphs_PixelToFrame Lib "Cortex.dll" (ByVal iGraph As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function ADDGraphs_PixelToGraph Lib "Cortex.dll" (ByVal CursorX As Integer, ByVal CursorY As Integer) As Integer
    Public Declare Function ADDGraphs_Redraw Lib "Cortex.dll" () As Integer
    Public Declare Function ADDGraphs_RedrawHighlights Lib "Cortex.dll" () As Integer
    Public Declare Function ADDGraphs_Release Lib "Cortex.dll" () As Integer
    Public Declare Function ADDGraphs_RemoveADDChannelFromCurrentPage Lib "Cortex.dll" (ByVal mType As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal strDName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal strCName As String) As Integer
    Public Declare Function ADDGraphs_RemoveAllADDChannelsFromCurrentPage Lib "Cortex.dll" () As Integer
    Public Declare Function ADDGraphs_RemoveCurrentPage Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' iWindow is a window handle such as Control.Handle. Reading Handle on a control that has no
    ''' window yet creates the window. The handle changes if the control's window is recreated, for
    ''' example by RecreateHandle or certain style changes, and after that a handle passed earlier
    ''' no longer names the control's window.
    ''' </summary>
    Public Declare Function ADDGraphs_SetWindow Lib "Cortex.dll" (ByVal iWindow As IntPtr) As Integer
    Public Declare Function ADDGraphs_Zoom Lib "Cortex.dll" (ByVal iStep As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer

    Public Declare Function AMTI_GetChannelName Lib "Cortex.dll" (ByVal iValue As Integer, ByVal str As StringBuilder) As Integer
    Public Declare Function AMTI_GetNumberOfChannels Lib "Cortex.dll" () As Integer

    Public Declare Function Analog_EnableAll Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Analog_GetChannelName Lib "Cortex.dll" (ByVal nChannel As Integer, ByVal sb As StringBuilder) As Integer
    ''' <summary>
    ''' Both arguments go by value, so the enabled state can come back only as the Integer return.
    ''' Analog_SetEnabled below also takes nChannel and takes bActive as an Integer. VB's CInt(True)
    ''' is -1, not 1, so a Boolean passed through CInt reaches the engine as -1.
    ''' </summary>
    Public Declare Function Analog_GetEnabled Lib "Cortex.dll" (ByVal nChannel As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function Analog_GetGain Lib "Cortex.dll" (ByVal nChannel As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function Analog_GetNumberOfChannels Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Both outputs are written into the caller's variables, bit rate first and sample rate second.
    ''' Analog_SetSampleRate2 takes its two values by value under the names iValue and iMultiple.
    ''' The names alone therefore do not show whether the getter's pair and the setter's pair carry
    ''' the same two quantities.
    ''' </summary>
    Public Declare Function Analog_GetSampleRate2 Lib "Cortex.dll" (ByRef iBitRate As Integer, ByRef iSampleRate As Integer) As Integer
    Public Declare Function Analog_GetTerminalConfig Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' szChannelName is converted to the ANSI code page for the call. With the default best-fit
    ''' mapping, characters that code page lacks become a look-alike or '?', so a name read back
    ''' with Analog_GetChannelName can differ from the one set.
    ''' </summary>
    Public Declare Function Analog_SetChannelName Lib "Cortex.dll" (ByVal iChannel As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szChannelName As String) As Integer
    Public Declare Function Analog_SetEnabled Lib "Cortex.dll" (ByVal nChannel As Integer, ByVal bActive As Integer) As Integer
    Public Declare Function Analog_SetGain Lib "Cortex.dll" (ByVal iChannel As Integer, ByVal iGain As Integer) As Integer
    Public Declare Function Analog_SetSampleRate2 Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iMultiple As Integer) As Integer
    ''' <summary>
    ''' Analog_SetTerminalConfig and Analog_GetTerminalConfig carry the configuration as a bare
    ''' Integer on both sides. A value read from the getter can be stored and passed to the setter
    ''' unchanged, with no conversion in between.
    ''' </summary>
    Public Declare Function Analog_SetTerminalConfig Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    Public Declare Function AnalogGraphs_AddAnalogChannelToCurrentPage Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal ChanName As String) As Integer
    Public Declare Function AnalogGraphs_AddPage Lib "Cortex.dll" () As Integer
    Public Declare Function AnalogGraphs_GetChannelName Lib "Cortex.dll" (ByVal iValue As Integer, ByVal str As StringBuilder) As Integer
    ''' <summary>
    ''' str is passed as a pointer to a VARIANT that starts out holding the caller's current value
    ''' and is converted back to an Object after the call. VT_I4 arrives as a boxed Integer, VT_R8
    ''' as Double, VT_BSTR as String, VT_BOOL as Boolean and VT_EMPTY as Nothing. Callers therefore
    ''' test the type, or convert with CInt, CDbl or CStr, before use. iValue follows szProperty by
    ''' value.
    ''' </summary>
    Public Declare Function AnalogGraphs_GetGraphProperty Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByRef str As Object, ByVal iValue As Integer) As Integer
    Public Declare Function AnalogGraphs_GetNumberOfGraphs Lib "Cortex.dll" () As Integer
    Public Declare Function AnalogGraphs_GetNumberOfPages Lib "Cortex.dll" () As Integer
    Public Declare Function AnalogGraphs_GetPackedActiveIndex Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' This is the same VARIANT round trip as AnalogGraphs_GetGraphProperty, but with no index
    ''' argument after retVal. AnalogGraphs_SetProperty below is its by-value counterpart.
    ''' </summary>
    Public Declare Function AnalogGraphs_GetProperty Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByRef retVal As Object) As Integer
    Public Declare Function AnalogGraphs_GetRectangle Lib "Cortex.dll" (ByVal iGraph As Integer, ByRef left As Integer, ByRef right As Integer, ByRef top As Integer, ByRef bottom As Integer) As Integer
    Public Declare Function AnalogGraphs_GetSelectedPage Lib "Cortex.dll" () As Integer
    Public Declare Function AnalogGraphs_GetSelectedPageTitle Lib "Cortex.dll" (ByVal sb As StringBuilder) As Integer
    Public Declare Function AnalogGraphs_GetValueByMouse Lib "Cortex.dll" (ByVal iX As Integer, ByVal iY As Integer, ByRef dValue As Double) As Double
    Public Declare Function AnalogGraphs_Init Lib "Cortex.dll" (ByVal hHandle As IntPtr) As Integer
    Public Declare Function AnalogGraphs_IsChannelBeingGraphed Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal sNativeDevName As String) As Integer
    ''' <summary>
    ''' sGraphFile goes in as an ANSI path. AnalogGraphs_Save below writes through a path passed the
    ''' same way, and the Integer return is the only result either call gives back.
    ''' </summary>
    Public Declare Function AnalogGraphs_Load Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal sGraphFile As String) As Integer
    Public Declare Function AnalogGraphs_MouseDown Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function AnalogGraphs_Pan Lib "Cortex.dll" (ByVal iState As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function AnalogGraphs_PickChannel Lib "Cortex.dll" (ByVal CursorX As Integer, ByVal CursorY As Integer, ByVal iChannel As Integer, ByVal iGraph As Integer) As Integer
    Public Declare Function AnalogGraphs_PixelToFrame Lib "Cortex.dll" (ByVal iGraph As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function AnalogGraphs_PixelToGraph Lib "Cortex.dll" (ByVal CursorX As Integer, ByVal CursorY As Integer) As Integer
    Public Declare Function AnalogGraphs_Redraw Lib "Cortex.dll" () As Integer
    Public Declare Function AnalogGraphs_RefreshConnectionToChannels Lib "Cortex.dll" () As Integer
    Public Declare Function AnalogGraphs_RefreshHighlight Lib "Cortex.dll" () As Integer
    Public Declare Function AnalogGraphs_Release Lib "Cortex.dll" () As Integer
    Public Declare Function AnalogGraphs_RemoveAnalogChannelFromCurrentPage Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal ChanName As String) As Integer
    Public Declare Function AnalogGraphs_RemoveCurrentGraph Lib "Cortex.dll" () As Integer
    Public Declare Function AnalogGraphs_RemoveCurrentPage Lib "Cortex.dll" () As Integer
    Public Declare Function AnalogGraphs_Save Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal AnalogGraphsFilename As String) As Integer
    ''' <summary>
    ''' bValue As Boolean is marshalled as a four-byte Win32 BOOL, with True as 1 and False as 0.
    ''' Integer flags such as bActive above differ: there CInt(True) gives -1.
    ''' </summary>
    Public Declare Function AnalogGraphs_SetAnalogFramePlaybackOffset Lib "Cortex.dll" (ByVal iValue As Integer, ByVal bValue As Boolean) As Integer
    ''' <summary>
    ''' vValue is converted to a VARIANT by value: a boxed Integer becomes VT_I4, a Double VT_R8, a
    ''' String VT_BSTR, a Boolean VT_BOOL and Nothing VT_EMPTY. The .NET type the caller boxes
    ''' therefore decides what the engine receives; CShort(5) and 5 reach it as different VARIANT
    ''' types, VT_I2 and VT_I4.
    ''' </summary>
    Public Declare Function AnalogGraphs_SetGraphProperty Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByVal vValue As Object, ByVal iValue As Integer) As Integer
    Public Declare Function AnalogGraphs_SetProperty Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByVal vValue As Object) As Integer
    Public Declare Function AnalogGraphs_SetSelectedPage Lib "Cortex.dll" (ByVal selectedPage As Integer) As Integer
    ''' <summary>
    ''' szText goes as an ANSI string. Its counterpart AnalogGraphs_GetSelectedPageTitle above
    ''' returns the title through a StringBuilder, which must be given enough Capacity before the
    ''' call for the longest title that might have been set here.
    ''' </summary>
    Public Declare Function AnalogGraphs_SetSelectedPageTitle Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function AnalogGraphs_SetWindow Lib "Cortex.dll" (ByVal iWindow As IntPtr) As Integer
    Public Declare Function AnalogGraphs_Zoom Lib "Cortex.dll" (ByVal iStep As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer

    Public Declare Function AnalogSetup_Load Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer

    ''' <summary>
    ''' The four marker indices go by value in order, iM1 to iM4, and AnalysisGraphs_AddPair takes
    ''' two the same way. AnalysisGraphs_ClearAngles and AnalysisGraphs_ClearPairs take nothing, and
    ''' none of these declarations returns the angles or pairs added so far to managed code.
    ''' </summary>
    Public Declare Function AnalysisGraphs_AddAngle Lib "Cortex.dll" (ByVal iM1 As Integer, ByVal iM2 As Integer, ByVal iM3 As Integer, ByVal iM4 As Integer) As Integer
    Public Declare Function AnalysisGraphs_AddPair Lib "Cortex.dll" (ByVal iM1 As Integer, ByVal iM2 As Integer) As Integer
    Public Declare Function AnalysisGraphs_ClearAngles Lib "Cortex.dll" () As Integer
    Public Declare Function AnalysisGraphs_ClearPairs Lib "Cortex.dll" () As Integer
    Public Declare Function AnalysisGraphs_DoubleClick Lib "Cortex.dll" (ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function AnalysisGraphs_GetRectangle Lib "Cortex.dll" (ByVal iGraph As Integer, ByRef left As Integer, ByRef right As Integer, ByRef top As Integer, ByRef bottom As Integer) As Integer
    ''' <summary>
    ''' Unlike ADDGraphs_GetValueByMouse and AnalogGraphs_GetValueByMouse, this call has no ByRef
    ''' output; the Double return is its only result.
    ''' </summary>
    Public Declare Function AnalysisGraphs_GetValueByMouse Lib "Cortex.dll" (ByVal iX As Integer, ByVal iY As Integer) As Double
    Public Declare Function AnalysisGraphs_Init Lib "Cortex.dll" () As Integer
    Public Declare Function AnalysisGraphs_Pan Lib "Cortex.dll" (ByVal iState As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function AnalysisGraphs_PickMarker Lib "Cortex.dll" (ByVal CursorX As Integer, ByVal CursorY As Integer, ByVal iMarker As Integer, ByVal iGraph As Integer) As Integer
    Public Declare Function AnalysisGraphs_PixelToFrame Lib "Cortex.dll" (ByVal iGraph As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function AnalysisGraphs_PixelToGraph Lib "Cortex.dll" (ByVal CursorX As Integer, ByVal CursorY As Integer) As Integer
    Public Declare Function AnalysisGraphs_Redraw Lib "Cortex.dll" () As Integer
    Public Declare Function AnalysisGraphs_RedrawHighLights Lib "Cortex.dll" () As Integer
    Public Declare Function AnalysisGraphs_Release Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' propval goes through the same by-value VARIANT conversion as AnalogGraphs_SetGraphProperty.
    ''' The boxed type the caller chooses is the VARIANT type the engine receives: 1 goes as VT_I4
    ''' and 1.0 as VT_R8.
    ''' </summary>
    Public Declare Function AnalysisGraphs_SetProperty Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal propname As String, <MarshalAs(UnmanagedType.Struct)> ByVal propval As Object) As Integer
    Public Declare Function AnalysisGraphs_SetWindow Lib "Cortex.dll" (ByVal iWindow As IntPtr) As Integer
    Public Declare Function AnalysisGraphs_Zoom Lib "Cortex.dll" (ByVal iStep As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer

    ''' <summary>
    ''' handle is the only argument. As with the other SetWindow entry points, reading a control's
    ''' Handle creates its window on first access, so fetching it inside a constructor forces the
    ''' window into existence early.
    ''' </summary>
    Public Declare Function Audio_SetWindow Lib "Cortex.dll" (ByVal handle As IntPtr) As Integer

    Public Declare Function AutoFocus_Start Lib "Cortex.dll" () As Integer

    ''' <summary>
    ''' nLength is written into the caller's Integer through its address, and the function's own
    ''' result is a separate Integer. AVI_SetNicCard below takes an ANSI string named address.
    ''' SDK2_GetNicCard and SDK2_SetNicCard further down have the same two shapes.
    ''' </summary>
    Public Declare Function AVI_GetNicCard Lib "Cortex.dll" (ByRef nLength As Integer) As Integer
    Public Declare Function AVI_SetNicCard Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal address As String) As Integer

    Public Declare Function Backdrop_DeleteRect Lib "Cortex.dll" () As Integer
    Public Declare Function Backdrop_FinishRect Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Backdrop_StartRect and Backdrop_StretchRect each take two Integers by value, while
    ''' Backdrop_FinishRect and Backdrop_DeleteRect take none. No call in this group returns the
    ''' rectangle's corners to managed code.
    ''' </summary>
    Public Declare Function Backdrop_StartRect Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function Backdrop_StretchRect Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer

    ''' <summary>
    ''' ImportDataPtr is a raw pointer that the marshaller passes unchanged; it neither allocates
    ''' nor frees anything behind it. The caller must own a block large enough for what the engine
    ''' reads or writes, for example one from Marshal.AllocHGlobal, and free it only after the call
    ''' returns. C3D_GetInfoForImportDialog below takes its ptr the same way.
    ''' </summary>
    Public Declare Function C3D_DoImport Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal FileName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByVal ImportDataPtr As IntPtr) As Integer
    Public Declare Function C3D_GetExcludeManufacturerGroup Lib "Cortex.dll" () As Integer
    Public Declare Function C3D_GetInfoForImportDialog Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByVal ptr As IntPtr) As Integer
    ''' <summary>
    ''' C3D_SetExcludeManufacturerGroup takes the flag as an Integer and
    ''' C3D_GetExcludeManufacturerGroup returns one, so a stored value round-trips without
    ''' conversion. A Boolean passed through CInt arrives as -1 rather than 1.
    ''' </summary>
    Public Declare Function C3D_SetExcludeManufacturerGroup Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    ''' <summary>
    ''' szText goes as an ANSI path, so characters outside the current code page do not reach the
    ''' engine as written. A path with such characters can be found by File.Exists in managed code,
    ''' which works in Unicode, yet reach the engine altered.
    ''' </summary>
    Public Declare Function Calcium_CreateFromHTRFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Calcium_UpdateFromHTRFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer

    Public Declare Function CalFloor_DoCalibration Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer

    Public Declare Function Calibration_ActiveRefinement Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Calibration_AdjustViaFloorMarkers Lib "Cortex.dll" () As Integer
    Public Declare Function Calibration_EstablishOrigin Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Calibration_GetAlternatePositionFlag Lib "Cortex.dll" (ByVal iCameraLoop As Integer) As Integer
    ''' <summary>
    ''' szText is input only, passed as ANSI, while buff is the in-and-out buffer that carries the
    ''' result back and must be sized beforehand. Calibration_StoreFilename below takes two ANSI
    ''' strings instead of a string and a buffer.
    ''' </summary>
    Public Declare Function Calibration_GetFilename Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByVal buff As StringBuilder) As Integer
    Public Declare Function Calibration_GetFloorMarkerDistance Lib "Cortex.dll" () As Single
    Public Declare Function Calibration_GetFloorMarkerSize Lib "Cortex.dll" () As Single
    ''' <summary>
    ''' Calibration_GetFocalLength returns a Double for a camera index, and
    ''' Calibration_SetFocalLength takes the same index followed by a Double, so a value read can be
    ''' written back without precision loss. The floor-marker getters above return Single instead.
    ''' </summary>
    Public Declare Function Calibration_GetFocalLength Lib "Cortex.dll" (ByVal iCameraLoop As Integer) As Double
    ''' <summary>
    ''' fOffsets is passed as a pointer to the array's first element. A Single() is blittable, so
    ''' the array is pinned for the call and values the engine writes appear directly in the
    ''' caller's array. No length is passed, so the array must already be at least as long as what
    ''' the engine writes.
    ''' </summary>
    Public Declare Function Calibration_GetOffsets Lib "Cortex.dll" (ByVal fOffsets() As Single) As Integer
    ''' <summary>
    ''' Bounds works the same way as fOffsets: a pinned Single() with no length argument.
    ''' Calibration_SetSpaceBounds below takes the same shape, so an array filled by the getter can
    ''' be edited in place and handed to the setter.
    ''' </summary>
    Public Declare Function Calibration_GetSpaceBounds Lib "Cortex.dll" (ByVal Bounds() As Single) As Integer
    Public Declare Function Calibration_GetUnits Lib "Cortex.dll" (ByVal sb As StringBuilder) As Integer
    Public Declare Function Calibration_GetUnitsFactor Lib "Cortex.dll" (ByVal sbUnits As StringBuilder) As Integer
    Public Declare Function Calibration_GetUpAxis Lib "Cortex.dll" () As Integer
    Public Declare Function Calibration_Load Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szFile As String, ByVal bIsCompatible As Integer) As Integer
    Public Declare Function Calibration_LoadCustomSettings Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szCustomCalFileName As String) As Integer
    Public Declare Function Calibration_ProtectLensCorrection Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Calibration_Save Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal sFileName As String) As Integer
    Public Declare Function Calibration_SetAlternatePositionFlag Lib "Cortex.dll" (ByVal iCameraLoop As Integer, ByVal iOption As Integer) As Integer
    Public Declare Function Calibration_SetFloorMarkerDistance Lib "Cortex.dll" (ByVal fDist As Single) As Integer
    Public Declare Function Calibration_SetFloorMarkerSize Lib "Cortex.dll" (ByVal fValue As Single) As Integer
    Public Declare Function Calibration_SetFocalLength Lib "Cortex.dll" (ByVal iCameraLoop As Integer, ByVal CellValue As Double) As Integer
    Public Declare Function Calibration_SetForSelectedCamerasOnly Lib "Cortex.dll" (ByVal bValue As Integer) As Integer
    ''' <summary>
    ''' The engine reads fOffsets through a pointer with no length argument, so the array must hold
    ''' at least as many values as the engine reads. No copy is made; the call sees the caller's
    ''' array directly.
    ''' </summary>
    Public Declare Function Calibration_SetOffsets Lib "Cortex.dll" (ByVal fOffsets() As Single) As Integer
    Public Declare Function Calibration_SetSpaceBounds Lib "Cortex.dll" (ByVal Bounds() As Single) As Integer
    Public Declare Function Calibration_SetUnits Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szValue As String) As Integer
    Public Declare Function Calibration_SetUpAxis Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Calibration_SnapToProp Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' szText and Filename_CalFrame are both String, in that order, so a swapped pair compiles
    ''' without warning. Both are converted to ANSI.
    ''' </summary>
    Public Declare Function Calibration_StoreFilename Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, <MarshalAs(UnmanagedType.LPStr)> ByVal Filename_CalFrame As String) As Integer
    Public Declare Function Calibration_TransferFocalLengths Lib "Cortex.dll" () As Integer

    Public Declare Function CalRefine_IsCollecting Lib "Cortex.dll" () As Integer
    Public Declare Function CalRefine_StartCollecting Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function CalRefine_StopCollecting Lib "Cortex.dll" () As Integer

    Public Declare Function CalSeed_DoCalibration Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function CalSeed_GetDeviceType Lib "Cortex.dll" (ByVal sb As StringBuilder) As Integer
    ''' <summary>
    ''' A two-dimensional .NET array is passed as one block in row-major order, with the last index
    ''' varying fastest. For Single(2, 3) the engine sees (0,0), (0,1), (0,2), (0,3), (1,0) and so
    ''' on, twelve values in all. No dimensions are passed, so the array's shape must already match
    ''' on both sides, and CalSeed_SetMeasurements reads the same layout.
    ''' </summary>
    Public Declare Function CalSeed_GetMeasurements Lib "Cortex.dll" (ByVal Measurements(,) As Single) As Integer
    Public Declare Function CalSeed_SetActivation Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function CalSeed_SetMeasurements Lib "Cortex.dll" (ByVal Measurements(,) As Single) As Integer

    Public Declare Function CalWand_Cleanup Lib "Cortex.dll" () As Integer
    Public Declare Function CalWand_Completed Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Each CalWand_DataAnalysis_ call takes a reply buffer followed by an Integer by value. The
    ''' buffer is marshalled in and out, so text left in strReply from an earlier use also goes to
    ''' the engine, and afterwards the caller sees only what lies before the first null.
    ''' </summary>
    Public Declare Function CalWand_DataAnalysis_CameraCoverage Lib "Cortex.dll" (ByVal strReply As StringBuilder, ByVal iValue As Integer) As Integer
    Public Declare Function CalWand_DataAnalysis_ExtraCentroids Lib "Cortex.dll" (ByVal strReply As StringBuilder, ByVal iValue As Integer) As Integer
    Public Declare Function CalWand_DataAnalysis_SufficientData Lib "Cortex.dll" (ByVal strReply As StringBuilder, ByVal iValue As Integer) As Integer
    Public Declare Function CalWand_GetCaptureDuration Lib "Cortex.dll" () As Integer
    Public Declare Function CalWand_GetCaptureProgress Lib "Cortex.dll" () As Integer
    Public Declare Function CalWand_GetMetricRefinementEnabled Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' CalWand_GetResidualAvg, GetResidualDev, GetWandLengthAvg and GetWandLengthDev return
    ''' Integer, while CalWand_GetWandLength and the per-camera GetUResidualAvg and GetVResidualAvg
    ''' return Single. The declared type alone decides whether the result is read from an integer or
    ''' a floating-point register, so each declared type must stay as the engine exports it.
    ''' </summary>
    Public Declare Function CalWand_GetResidualAvg Lib "Cortex.dll" () As Integer
    Public Declare Function CalWand_GetResidualDev Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' The getter returns a Double while CalWand_SetUnconstrainedIterations takes an Integer, so a
    ''' round trip goes through CInt. CInt rounds halves to even: 2.5 becomes 2 and 3.5 becomes 4. A
    ''' value beyond the Integer range throws OverflowException.
    ''' </summary>
    Public Declare Function CalWand_GetUnconstrainedIterations Lib "Cortex.dll" () As Double
    Public Declare Function CalWand_GetUpdateUpdatesLensCorrection Lib "Cortex.dll" () As Integer
    Public Declare Function CalWand_GetUResidualAvg Lib "Cortex.dll" (ByVal c As Integer) As Single
    Public Declare Function CalWand_GetVResidualAvg Lib "Cortex.dll" (ByVal c As Integer) As Single
    ''' <summary>
    ''' CalWand_GetWandLength and CalWand_SetWandLength both use Single, about seven significant
    ''' digits. A length such as 500.1 stored and read back may print as 500.1 yet compare unequal
    ''' to the Double 500.1, because CDbl(500.1F) is not exactly 500.1.
    ''' </summary>
    Public Declare Function CalWand_GetWandLength Lib "Cortex.dll" () As Single
    Public Declare Function CalWand_GetWandLengthAvg Lib "Cortex.dll" () As Integer
    Public Declare Function CalWand_GetWandLengthDev Lib "Cortex.dll" () As Integer
    Public Declare Function CalWand_Interrupt Lib "Cortex.dll" () As Integer
    Public Declare Function CalWand_IsCollecting Lib "Cortex.dll" () As Integer
    Public Declare Function CalWand_IsProcessing Lib "Cortex.dll" () As Integer
    Public Declare Function CalWand_Reset Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Activation, capture duration, metric refinement and the lens-correction flag all go as
    ''' Integers by value. CalWand_StartCollecting alone in this group takes a string, converted to
    ''' ANSI like the paths above.
    ''' </summary>
    Public Declare Function CalWand_SetActivation Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function CalWand_SetCaptureDuration Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function CalWand_SetMetricRefinementEnabled Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function CalWand_SetUnconstrainedIterations Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function CalWand_SetUpdateUpdatesLensCorrection Lib "Cortex.dll" (ByVal bValue As Integer) As Integer
    Public Declare Function CalWand_SetWandLength Lib "Cortex.dll" (ByVal fValue As Single) As Integer
    Public Declare Function CalWand_StartCollecting Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function CalWand_StartProcessing Lib "Cortex.dll" () As Integer
    Public Declare Function CalWand_StopCollecting Lib "Cortex.dll" () As Integer
    Public Declare Function CalWand_StoppedCollecting Lib "Cortex.dll" () As Integer

    ''' <summary>
    ''' Camera_GetAngleX, GetAngleY and GetAngleZ, and Camera_GetX, GetY and GetZ, take no camera
    ''' argument and return one Double each. Camera_GetPosition below instead takes iCamera and
    ''' fills an array.
    ''' </summary>
    Public Declare Function Camera_GetAngleX Lib "Cortex.dll" () As Double
    Public Declare Function Camera_GetAngleY Lib "Cortex.dll" () As Double
    Public Declare Function Camera_GetAngleZ Lib "Cortex.dll" () As Double
    Public Declare Function Camera_GetCalibrationStatus Lib "Cortex.dll" (ByVal iCamera As Integer) As Integer
    Public Declare Function Camera_GetCameraConstant Lib "Cortex.dll" (ByVal c As Integer) As Single
    ''' <summary>
    ''' CamCaps is passed by reference: pinned if the structure is blittable, otherwise copied in
    ''' and back out. Either way the Structure's field order, sizes and packing in DataTypes must
    ''' match what the engine writes, and a field added or reordered on one side only shifts every
    ''' later field. iNext goes by value in front.
    ''' </summary>
    Public Declare Function Camera_GetCapabilities Lib "Cortex.dll" (ByVal iNext As Integer, ByRef CamCaps As DataTypes.sCameraCapabilities) As Integer
    Public Declare Function Camera_GetCentroidAnalysis Lib "Cortex.dll" (ByRef Analysis As DataTypes.structCentroidAnaysis) As Integer
    Public Declare Function Camera_GetCentroidCount Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Camera_GetCurrent Lib "Cortex.dll" () As Integer
    Public Declare Function Camera_GetDisabledForTrackingFlag Lib "Cortex.dll" (ByVal iCamera As Integer) As Integer
    ''' <summary>
    ''' HFov and VFov are written into the caller's Singles, horizontal first. Camera_GetSensorSize
    ''' below returns width and height the same way, so both pairs are read with the same Index
    ''' argument.
    ''' </summary>
    Public Declare Function Camera_GetFieldOfView Lib "Cortex.dll" (ByVal Index As Integer, ByRef HFov As Single, ByRef VFov As Single) As Integer
    Public Declare Function Camera_GetHardwareStatus Lib "Cortex.dll" (ByVal iCamera As Integer) As Integer
    ''' <summary>
    ''' sixDof is a Double array passed by pointer with no length, and Camera_SetPosition takes the
    ''' same shape. VB array bounds are last indices, not counts, so Dim a(5) As Double gives six
    ''' elements, indices 0 to 5.
    ''' </summary>
    Public Declare Function Camera_GetPosition Lib "Cortex.dll" (ByVal iCamera As Integer, ByVal sixDof() As Double) As Integer
    Public Declare Function Camera_GetPrincipalPtU Lib "Cortex.dll" () As Single
    Public Declare Function Camera_GetPrincipalPtV Lib "Cortex.dll" () As Single
    Public Declare Function Camera_GetSensorSize Lib "Cortex.dll" (ByVal Index As Integer, ByRef fSensorWidth As Single, ByRef fSensorHeight As Single) As Integer
    Public Declare Function Camera_GetX Lib "Cortex.dll" () As Double
    Public Declare Function Camera_GetY Lib "Cortex.dll" () As Double
    Public Declare Function Camera_GetZ Lib "Cortex.dll" () As Double
    ''' <summary>
    ''' Camera_IsSelected returns an Integer; Camera_SetSelected takes iSelected as an Integer, and
    ''' Camera_SetAsSelected and Camera_ToggleSelected take only the camera. The same four-call
    ''' shape repeats for Link_, Marker_, Segment_ and VMarker_ below, while UMarker_ has
    ''' IsSelected, SetSelected and ToggleSelected but no SetAsSelected.
    ''' </summary>
    Public Declare Function Camera_IsSelected Lib "Cortex.dll" (ByVal iCamera As Integer) As Integer
    Public Declare Function Camera_SetAsSelected Lib "Cortex.dll" (ByVal iCamera As Integer) As Integer
    Public Declare Function Camera_SetDisabledForTrackingFlag Lib "Cortex.dll" (ByVal iCamera As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function Camera_SetPosition Lib "Cortex.dll" (ByVal iCamera As Integer, ByVal sixDof() As Double) As Integer
    Public Declare Function Camera_SetSelected Lib "Cortex.dll" (ByVal iCamera As Integer, ByVal iSelected As Integer) As Integer
    Public Declare Function Camera_ToggleSelected Lib "Cortex.dll" (ByVal iCamera As Integer) As Integer

    Public Declare Function CameraCalibration_Load Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal sCancelFile As String, ByVal iValue As Integer) As Integer

    ''' <summary>
    ''' Three Integers go by value: bClearMasks, bSelectedCamerasOnly, then an unnamed iValue.
    ''' Cameras_AutoMask_Stop takes nothing. TwoDDisplay_DeleteAllMasks further down takes a
    ''' selected-cameras-only flag of the same kind.
    ''' </summary>
    Public Declare Function Cameras_AutoMask_Start Lib "Cortex.dll" (ByVal bClearMasks As Integer, ByVal bSelectedCamerasOnly As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function Cameras_AutoMask_Stop Lib "Cortex.dll" () As Integer
    Public Declare Function Cameras_AutoThreshold Lib "Cortex.dll" () As Integer
    Public Declare Function Cameras_DeleteSelected Lib "Cortex.dll" () As Integer
    Public Declare Function Cameras_GetCameraSystem Lib "Cortex.dll" () As Integer
    Public Declare Function Cameras_GetCentMaxLines Lib "Cortex.dll" (ByVal SelectedCamIndex As Integer) As Integer
    Public Declare Function Cameras_GetCentMinLines Lib "Cortex.dll" (ByVal SelectedCamIndex As Integer) As Integer
    ''' <summary>
    ''' Cameras_GetCentMinMaxLines_MAX returns a Double, while the line counts set below are
    ''' Integers. Comparing a wanted count against it needs no conversion, but passing it on to a
    ''' setter goes through CInt, which rounds halves to even.
    ''' </summary>
    Public Declare Function Cameras_GetCentMinMaxLines_MAX Lib "Cortex.dll" () As Double
    Public Declare Function Cameras_GSAutoMask Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Cameras_SetCentMaxLines and Cameras_SetCentMinLines take two unnamed Integers, while the
    ''' ...2 variants name theirs iValue and iCamera, value first. The getters above take only
    ''' SelectedCamIndex, so the camera comes last in the ...2 setters and stands alone in the
    ''' getters.
    ''' </summary>
    Public Declare Function Cameras_SetCentMaxLines Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function Cameras_SetCentMaxLines2 Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iCamera As Integer) As Integer
    Public Declare Function Cameras_SetCentMinLines Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function Cameras_SetCentMinLines2 Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iCamera As Integer) As Integer
    Public Declare Function Cameras_SetEditGroup Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Cameras_SetFanLevel Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' R12_bUltraHighSpeedMode goes as a four-byte BOOL. It is the only Boolean among the Cameras_
    ''' setters; the rest take Integers.
    ''' </summary>
    Public Declare Function Cameras_SetUltraHighSpeedMode Lib "Cortex.dll" (ByVal R12_bUltraHighSpeedMode As Boolean) As Integer
    Public Declare Function Cameras_ShowStreamingErrors Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Cameras_SortByAzimuth Lib "Cortex.dll" () As Integer
    Public Declare Function Cameras_SortByIPAddress Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' iValue and nSelectedCam are both Integer, so the compiler cannot tell them apart if their
    ''' order is swapped.
    ''' </summary>
    Public Declare Function Cameras_SwapPositions Lib "Cortex.dll" (ByVal iValue As Integer, ByVal nSelectedCam As Integer) As Integer

    Public Declare Function CameraSetup_Load Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal str As String, ByVal iValue As Integer) As Integer

    ''' <summary>
    ''' iNumFrames is written into the caller's variable through its address, alongside the Integer
    ''' return. CamTrackCal_GetCalibrationFrameCount takes nothing and returns a count of its own.
    ''' </summary>
    Public Declare Function CamTrackCal_AddCalibrationFrame Lib "Cortex.dll" (ByRef iNumFrames As Integer) As Integer
    Public Declare Function CamTrackCal_AddCentroidByMouse Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function CamTrackCal_BeginCollectionForTableEntry Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_CalculateTableEntry Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_Cancel Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_CancelTableEntry Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_CommitTableEntry Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_DeleteCalibration Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_DeleteCalibrationFrame Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_DeleteTableEntry Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function CamTrackCal_FindBaseTableEntry Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_FindTableEntry Lib "Cortex.dll" (ByVal iFocus As Integer, ByVal iZoom As Integer) As Integer
    Public Declare Function CamTrackCal_FindWandMS Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_Finish Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_GetAddingCentroidsByMouse Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Six Double outputs are written through the caller's variables, named only dValue to dValue6.
    ''' CamTrackCal_SetBaseOffset takes six Doubles by value named DeltaTX, DeltaTY, DeltaTZ,
    ''' DeltaRX, DeltaRY and DeltaRZ. Code copying the getter's six values into the setter depends
    ''' on the engine using the same order in both calls.
    ''' </summary>
    Public Declare Function CamTrackCal_GetBaseOffset Lib "Cortex.dll" (ByRef dValue As Double, ByRef dValue2 As Double, ByRef dValue3 As Double, ByRef dValue4 As Double, ByRef dValue5 As Double, ByRef dValue6 As Double) As Integer
    Public Declare Function CamTrackCal_GetCalArrayCount Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_GetCalibrationFrameCount Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_GetCameraView Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_GetEncoder Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_GetEncoderName Lib "Cortex.dll" (ByVal sbEncoderName As StringBuilder) As Integer
    Public Declare Function CamTrackCal_GetEncoderPort Lib "Cortex.dll" (ByVal sb As StringBuilder) As Integer
    ''' <summary>
    ''' iFocus and iZoom come back through the caller's variables, focus first.
    ''' CamTrackCal_FindTableEntry and CamTrackCal_GetValuesAtEncoderPosition take the same two by
    ''' value in the same order, and CamTrackCal_ShiftTableEncoderValues takes deltas in that order
    ''' too.
    ''' </summary>
    Public Declare Function CamTrackCal_GetEncoderValuesBeingCalibrated Lib "Cortex.dll" (ByRef iFocus As Integer, ByRef iZoom As Integer) As Integer
    Public Declare Function CamTrackCal_GetFocus Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' The three colour components come back separately into r, g and iBlue, and
    ''' CamTrackCal_SetFrameColor takes three Integers, so no packed colour value is involved here.
    ''' Color.FromArgb(r, g, iBlue) turns them into a Color but throws ArgumentException if any of
    ''' them lies outside 0 to 255.
    ''' </summary>
    Public Declare Function CamTrackCal_GetFrameColor Lib "Cortex.dll" (ByRef r As Integer, ByRef g As Integer, ByRef iBlue As Integer) As Integer
    Public Declare Function CamTrackCal_GetIdealizedLens Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_GetIris Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_GetManualID Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_GetShowCameraView Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_GetTableEntryCount Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Focus and Zoom of entry iIteration come back through the caller's variables, focus first,
    ''' the same order CamTrackCal_FindTableEntry takes them in.
    ''' </summary>
    Public Declare Function CamTrackCal_GetTableEntryEncoderValues Lib "Cortex.dll" (ByVal iIteration As Integer, ByRef Focus As Integer, ByRef Zoom As Integer) As Integer
    ''' <summary>
    ''' Thresholds is a Single array the engine writes through a pointer with no length, and
    ''' bIncludeWhitePixels is written into the caller's Integer. CamTrackCal_SetThresholds takes
    ''' the same array but passes the flag by value, so the array read here can be edited and passed
    ''' back.
    ''' </summary>
    Public Declare Function CamTrackCal_GetThresholds Lib "Cortex.dll" (ByVal Thresholds() As Single, ByRef bIncludeWhitePixels As Integer) As Integer
    ''' <summary>
    ''' CalcValues is a Double array filled through a pointer, with Focus and Zoom passed by value
    ''' in front. CamTrackCal_GetValuesFromTableEntry fills the same kind of array for a stored
    ''' entry, so the two results can be compared element by element when the arrays are sized
    ''' alike.
    ''' </summary>
    Public Declare Function CamTrackCal_GetValuesAtEncoderPosition Lib "Cortex.dll" (ByVal Focus As Integer, ByVal Zoom As Integer, ByVal CalcValues() As Double) As Integer
    Public Declare Function CamTrackCal_GetValuesFromTableEntry Lib "Cortex.dll" (ByVal iIteration As Integer, ByVal CalcValues() As Double) As Integer
    Public Declare Function CamTrackCal_GetZoom Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_IsStarted Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCal_SetAddingCentroidsByMouse Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function CamTrackCal_SetBaseOffset Lib "Cortex.dll" (ByVal DeltaTX As Double, ByVal DeltaTY As Double, ByVal DeltaTZ As Double, ByVal DeltaRX As Double, ByVal DeltaRY As Double, ByVal DeltaRZ As Double) As Integer
    Public Declare Function CamTrackCal_SetFrameColor Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iValue3 As Integer) As Integer
    Public Declare Function CamTrackCal_SetIdealizedLens Lib "Cortex.dll" (ByVal bCamTrakCalIdealizedLens As Integer) As Integer
    ''' <summary>
    ''' bValue is a Boolean, marshalled as a four-byte BOOL with True as 1, while
    ''' CamTrackCal_GetManualID returns an Integer. CInt(True) is -1, so a returned 1 is not equal
    ''' to CInt(True); testing the result against 0 avoids the difference.
    ''' </summary>
    Public Declare Function CamTrackCal_SetManualID Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function CamTrackCal_SetShowCameraView Lib "Cortex.dll" (ByVal nViewFromCamera As Integer) As Integer
    Public Declare Function CamTrackCal_SetStationary Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function CamTrackCal_SetThresholds Lib "Cortex.dll" (ByVal Thresholds() As Single, ByVal bIncludeWhitePixels As Integer) As Integer
    Public Declare Function CamTrackCal_ShiftTableEncoderValues Lib "Cortex.dll" (ByVal FocusDelta As Integer, ByVal ZoomDelta As Integer) As Integer
    Public Declare Function CamTrackCal_ShowCameraView Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' Both arguments are Integers by value. CamTrackCal_StartKite and CamTrackCal_StartStationary
    ''' take the same kind of argument, while CamTrackCal_IsStarted, CamTrackCal_Finish and
    ''' CamTrackCal_Cancel take none.
    ''' </summary>
    Public Declare Function CamTrackCal_StartCamTrack Lib "Cortex.dll" (ByVal iCamTrackMS As Integer, ByVal iWandMS As Integer) As Integer
    Public Declare Function CamTrackCal_StartKite Lib "Cortex.dll" (ByVal KiteCamera As Integer, ByVal CeilingMS As Integer) As Integer
    Public Declare Function CamTrackCal_StartStationary Lib "Cortex.dll" (ByVal iWandMS As Integer) As Integer

    Public Declare Function CamTrackCalTableRender_ExportHeatMap Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal sHeatMap As String) As Integer
    Public Declare Function CamTrackCalTableRender_GetHeatMapResolution Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCalTableRender_GetHeatMapValue Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCalTableRender_GetPointSource Lib "Cortex.dll" () As Integer
    Public Declare Function CamTrackCalTableRender_GetRenderedEncoderValues Lib "Cortex.dll" (ByRef iFocus As Integer, ByRef iZoom As Integer) As Integer
    Public Declare Function CamTrackCalTableRender_Init Lib "Cortex.dll" (ByVal hHandle As IntPtr) As Integer
    ''' <summary>
    ''' The four edges come back into the caller's variables in left, right, top, bottom order, the
    ''' same order as the graphs' GetRectangle calls. Only the Integer return reports anything else.
    ''' </summary>
    Public Declare Function CamTrackCalTableRender_Render Lib "Cortex.dll" (ByRef iLeftTmp As Integer, ByRef iRightTmp As Integer, ByRef iTopTmp As Integer, ByRef iBottomTmp As Integer) As Integer
    Public Declare Function CamTrackCalTableRender_SetFromCalPoint Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function CamTrackCalTableRender_SetFromMouse Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function CamTrackCalTableRender_SetHeatMapResolution Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function CamTrackCalTableRender_SetHeatMapValue Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function CamTrackCalTableRender_SetPointSource Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    ''' <summary>
    ''' Color is a packed Integer. ColorControl describes the engine's colour values as having red
    ''' in the low byte and reads them with ColorTranslator.FromOle, so ColorTranslator.ToOle makes
    ''' the matching value from a .NET Color. Pure red gives 255 (&amp;HFF) and pure blue 16711680
    ''' (&amp;HFF0000), whereas Color.Blue.ToArgb() gives &amp;HFF0000FF, with alpha in the top byte
    ''' and blue in the low byte.
    ''' </summary>
    Public Declare Function Colors_SetColor Lib "Cortex.dll" (ByVal Index As Integer, ByVal Color As Integer) As Integer
    ''' <summary>
    ''' Colors_SetDarkTheme and Colors_SetLightTheme take nothing. SetBlackBackground at the end of
    ''' the module takes a DarkModeEnabled flag as an Integer instead.
    ''' </summary>
    Public Declare Function Colors_SetDarkTheme Lib "Cortex.dll" () As Integer
    Public Declare Function Colors_SetLightTheme Lib "Cortex.dll" () As Integer

    Public Declare Function Condor_AdjustLensAperture Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function Condor_AdjustLensFocus Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    ''' <summary>
    ''' The six outputs are UInteger, unsigned 32-bit, written through the caller's variables after
    ''' iCheck. CInt on a value above 2,147,483,647 throws OverflowException, so these are best kept
    ''' as UInteger or widened with CLng.
    ''' </summary>
    Public Declare Function Condor_GetLensInfo Lib "Cortex.dll" (ByVal iCheck As Integer, ByRef fSelectedFocalLength As UInteger, ByRef uHasZoom As UInteger, ByRef uHasFocus As UInteger, ByRef uHasAperture As UInteger, ByRef uHasOptical As UInteger, ByRef uHasND As UInteger) As Integer

    Public Declare Function Context_GetAnalogChannelName Lib "Cortex.dll" (ByVal iChannel As Integer, ByVal str As StringBuilder) As Integer
    Public Declare Function Context_GetAnalogRateMultiple Lib "Cortex.dll" () As Integer
    Public Declare Function Context_GetAnalogSampleRate Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Context_GetAnalogSampleRate and Context_GetFrameRate return Integer, while the ...f variants
    ''' return Single. A fractional rate can therefore appear only in the Single variants' results,
    ''' and each declared return type must match its export because it decides which register is
    ''' read.
    ''' </summary>
    Public Declare Function Context_GetAnalogSampleRatef Lib "Cortex.dll" () As Single
    ''' <summary>
    ''' Forces is a Single array the engine writes through a pointer. No index or length is passed,
    ''' so the caller sizes the array for everything the engine writes.
    ''' </summary>
    Public Declare Function Context_GetForces Lib "Cortex.dll" (ByVal Forces() As Single) As Integer
    Public Declare Function Context_GetFrameNumber Lib "Cortex.dll" () As Integer
    Public Declare Function Context_GetFrameRate Lib "Cortex.dll" () As Integer
    Public Declare Function Context_GetFrameRatef Lib "Cortex.dll" () As Single
    ''' <summary>
    ''' Context_GetMarkerAcceleration, Context_GetMarkerPosition and Context_GetMarkerVelocity share
    ''' one shape: a marker index by value and a Single array the engine writes through a pointer,
    ''' with no length argument.
    ''' </summary>
    Public Declare Function Context_GetMarkerAcceleration Lib "Cortex.dll" (ByVal iMarker As Integer, ByVal fAcceleration() As Single) As Integer
    Public Declare Function Context_GetMarkerPosition Lib "Cortex.dll" (ByVal iLC1 As Integer, ByVal lc1() As Single) As Integer
    Public Declare Function Context_GetMarkerVelocity Lib "Cortex.dll" (ByVal iMarker As Integer, ByVal fVelocity() As Single) As Integer
    Public Declare Function Context_GetNumberOfActiveChannels Lib "Cortex.dll" () As Integer
    Public Declare Function Context_GetNumberOfForcePlates Lib "Cortex.dll" () As Integer
    Public Declare Function Context_GetNumberOfFrames Lib "Cortex.dll" () As Integer
    Public Declare Function Context_GetSnapToOffsets Lib "Cortex.dll" (ByVal SnapToX As Single, ByVal SnapToY As Single, ByVal SnapToZ As Single, ByVal iOriginMarker As Integer, ByVal iLongAxisMarker As Integer, ByVal iPlaneMarker As Integer, ByVal LongAxisOffset As Single, ByVal PlaneOffset As Single, ByVal PerpOffset As Single) As Integer
    Public Declare Function Context_IsAnalogChannelActive Lib "Cortex.dll" (ByVal iChannel As Integer) As Integer
    Public Declare Function Context_PoseID Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    Public Declare Function ContinuousCal_CheckRegistrationCentroids Lib "Cortex.dll" () As Integer
    Public Declare Function ContinuousCal_GetMarkersAreStable Lib "Cortex.dll" () As Integer
    Public Declare Function ContinuousCal_GetMarkerSetName Lib "Cortex.dll" (ByVal strMarkerSet As StringBuilder) As Integer
    ''' <summary>
    ''' arrCameras is an Integer array passed by pointer and pinned, so the engine's writes land in
    ''' the caller's array. No length is passed alongside it.
    ''' </summary>
    Public Declare Function ContinuousCal_GetSelectedCameras Lib "Cortex.dll" (ByVal arrCameras() As Integer) As Integer
    ''' <summary>
    ''' The ContinuousCal_ calls that take a flag declare it as Boolean, a four-byte BOOL, except
    ''' ContinuousCal_UpdateSelectedCamerasOnly, which takes an Integer, where CInt(True) arrives as
    ''' -1.
    ''' </summary>
    Public Declare Function ContinuousCal_RegisterMarkerSet Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function ContinuousCal_SetActive Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function ContinuousCal_SetMarkersAreStable Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function ContinuousCal_UpdateSelectedCamerasOnly Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    ''' <summary>
    ''' szFilename is a StringBuilder in first position, followed by an ANSI string. A StringBuilder
    ''' is marshalled in and out, so whatever text it holds before the call also reaches the engine,
    ''' and the result replaces it afterwards.
    ''' </summary>
    Public Declare Function Corvid_BuildMarsFilename Lib "Cortex.dll" (ByVal szFilename As StringBuilder, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Corvid_MainMarkerSetIs Lib "Cortex.dll" () As Integer
    Public Declare Function Corvid_NewSubject Lib "Cortex.dll" (ByVal sz As StringBuilder) As Integer

    ''' <summary>
    ''' handle is an engine pointer carried opaquely in an IntPtr, and sbID receives text the same
    ''' in-and-out way as the other buffers. Events_GetThresholdEventDataVariableHandle and
    ''' UserGraphs_GetSeriesDataVariableHandle return IntPtr values of the kind these DataVariable_
    ''' calls take.
    ''' </summary>
    Public Declare Function DataVariable_GetID Lib "Cortex.dll" (ByVal handle As IntPtr, ByVal sbID As StringBuilder) As Integer
    ''' <summary>
    ''' channelName is only the parameter's name; it is a ByRef VARIANT whatever szProperty asks
    ''' for, and it comes back converted to an Object according to its VARIANT type.
    ''' </summary>
    Public Declare Function DataVariable_GetProperty Lib "Cortex.dll" (ByVal handle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByRef channelName As Object) As Integer
    Public Declare Function DataVariable_GetType Lib "Cortex.dll" (ByVal varHandle As IntPtr) As Integer
    ''' <summary>
    ''' CameraIndex is likewise only the name of a by-value VARIANT; propname decides what is set,
    ''' and the boxed type passed decides the VARIANT type the engine receives.
    ''' </summary>
    Public Declare Function DataVariable_SetProperty Lib "Cortex.dll" (ByVal handle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal propname As String, <MarshalAs(UnmanagedType.Struct)> ByVal CameraIndex As Object) As Integer

    Public Declare Function DEV_CanDestroy Lib "Cortex.dll" (ByVal DevicePointer As IntPtr) As Integer
    ''' <summary>
    ''' DEV_CreateLiveDevice returns an IntPtr that managed code cannot inspect;
    ''' DEV_DestroyLiveDevice takes one back, and DEV_CanDestroy takes one to test first. An IntPtr
    ''' is eight bytes in a 64-bit process and four in a 32-bit one, so it keeps the pointer whole
    ''' either way, which an Integer would not.
    ''' </summary>
    Public Declare Function DEV_CreateLiveDevice Lib "Cortex.dll" (ByVal DeviceType As Integer, ByVal ParentDevice As IntPtr) As IntPtr
    Public Declare Function DEV_DestroyLiveDevice Lib "Cortex.dll" (ByVal hEncoder As IntPtr) As Integer
    Public Declare Function DEV_DoAction Lib "Cortex.dll" (ByVal DevicePointer As IntPtr, ByVal iValue As Integer) As Integer
    Public Declare Function DEV_GetActionCount Lib "Cortex.dll" (ByVal DevicePointer As IntPtr) As Integer
    Public Declare Function DEV_GetActionName Lib "Cortex.dll" (ByVal DevicePointer As IntPtr, ByVal iValue As Integer, ByVal tempString As StringBuilder) As Integer
    ''' <summary>
    ''' DEV_GetChild takes a parent IntPtr and an Integer index and returns another IntPtr, and
    ''' DEV_GetChildCount returns an Integer for the same parent. There is no enumeration call, only
    ''' this count-and-index pair.
    ''' </summary>
    Public Declare Function DEV_GetChild Lib "Cortex.dll" (ByVal dev As IntPtr, ByVal iValue As Integer) As IntPtr
    Public Declare Function DEV_GetChildCount Lib "Cortex.dll" (ByVal dev As IntPtr) As Integer
    Public Declare Function DEV_GetChildType Lib "Cortex.dll" (ByVal DevicePointer As IntPtr) As Integer
    Public Declare Function DEV_GetDevice Lib "Cortex.dll" (ByVal DeviceIndex As Integer, ByVal iValue As Integer) As IntPtr
    Public Declare Function DEV_GetDeviceCount Lib "Cortex.dll" (ByVal devSubType As Integer) As Integer
    Public Declare Function DEV_GetEnabled Lib "Cortex.dll" (ByVal Device As IntPtr) As Integer
    Public Declare Function DEV_GetName Lib "Cortex.dll" (ByVal dev As IntPtr, ByVal devName As StringBuilder) As Integer
    ''' <summary>
    ''' DEV_GetPropertiesCount and DEV_GetPropertyName walk properties by Integer index. The other
    ''' DEV_GetProperty calls, and DEV_SetPropertyValue, identify a property by its ANSI name
    ''' instead.
    ''' </summary>
    Public Declare Function DEV_GetPropertiesCount Lib "Cortex.dll" (ByVal DeviceHandle As IntPtr) As Integer
    Public Declare Function DEV_GetPropertyIsReadonly Lib "Cortex.dll" (ByVal Device As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function DEV_GetPropertyName Lib "Cortex.dll" (ByVal DeviceHandle As IntPtr, ByVal iValue As Integer, ByVal strName As StringBuilder) As Integer
    Public Declare Function DEV_GetPropertyNumberOfStandardValues Lib "Cortex.dll" (ByVal DeviceHandle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal PropertyName As String) As Integer
    ''' <summary>
    ''' This call has two outputs at once: sb receives text, and vValue, a ByRef VARIANT, receives a
    ''' value converted back to an Object (VT_I4 to Integer, VT_BSTR to String and so on). Both are
    ''' for standard value iValue of PropertyName, and DEV_GetPropertyNumberOfStandardValues returns
    ''' an Integer for the same property name.
    ''' </summary>
    Public Declare Function DEV_GetPropertyStandardValue Lib "Cortex.dll" (ByVal DeviceHandle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal PropertyName As String, ByVal iValue As Integer, ByVal sb As StringBuilder, <MarshalAs(UnmanagedType.Struct)> ByRef vValue As Object) As Integer
    Public Declare Function DEV_GetPropertyType Lib "Cortex.dll" (ByVal DeviceHandle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal propName As String) As Integer
    ''' <summary>
    ''' PortName is only the parameter's name: it is a ByRef VARIANT whatever propName names,
    ''' followed by iValue by value. DEV_SetPropertyValue below has the same four-argument shape
    ''' with the VARIANT passed by value.
    ''' </summary>
    Public Declare Function DEV_GetPropertyValue Lib "Cortex.dll" (ByVal Device As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal propName As String, <MarshalAs(UnmanagedType.Struct)> ByRef PortName As Object, ByVal iValue As Integer) As Integer
    Public Declare Function DEV_GetReceivingStatus Lib "Cortex.dll" (ByVal Device As IntPtr) As Integer
    Public Declare Function DEV_GetType Lib "Cortex.dll" (ByVal dev As IntPtr) As Integer
    Public Declare Function DEV_GetTypeString Lib "Cortex.dll" (ByVal mType As Integer, ByVal strName As StringBuilder) As Integer
    Public Declare Function DEV_IsConnected Lib "Cortex.dll" (ByVal hHandle As IntPtr) As Integer
    Public Declare Function DEV_RefreshStateProperties Lib "Cortex.dll" (ByVal hHandle As IntPtr) As Integer
    Public Declare Function DEV_SetEnabled Lib "Cortex.dll" (ByVal hEncoder As IntPtr, ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' The boxed type passed as vstrComPort decides the VARIANT type the engine receives, whatever
    ''' the parameter's name suggests: a String becomes VT_BSTR, an Integer VT_I4 and a Double
    ''' VT_R8. DEV_GetPropertyType returns a type as an Integer for a property name.
    ''' </summary>
    Public Declare Function DEV_SetPropertyValue Lib "Cortex.dll" (ByVal Device As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByVal vstrComPort As Object, ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' DEV_TypeIsEyeTracker and DEV_TypeIsPlate take a device type code, not a device pointer. To
    ''' test a device, its DEV_GetType(dev) result is what gets passed in.
    ''' </summary>
    Public Declare Function DEV_TypeIsEyeTracker Lib "Cortex.dll" (ByVal devType As Integer) As Integer
    Public Declare Function DEV_TypeIsPlate Lib "Cortex.dll" (ByVal iDeviceType As Integer) As Integer

    ''' <summary>
    ''' Device_Add, Device_GetProperty, Device_Remove and Device_SetProperty identify devices by an
    ''' ANSI string, and all but Device_Add add an Integer index. The ByRef VARIANT in
    ''' Device_GetProperty comes back converted as in the DEV_ calls, whatever its strSerialNumber
    ''' name suggests.
    ''' </summary>
    Public Declare Function Device_Add Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Device_GetProperty Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByVal Index As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByRef strSerialNumber As Object) As Integer
    Public Declare Function Device_Remove Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByVal iValue As Integer) As Integer
    Public Declare Function Device_SetProperty Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByVal Index As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByVal vValue As Object) As Integer

    ''' <summary>
    ''' The DrawRuler_ getters return Integers and the setters take Integers named nSave..., so
    ''' values read can be stored and restored unchanged.
    ''' </summary>
    Public Declare Function DrawRuler_GetDrawCycles Lib "Cortex.dll" () As Integer
    Public Declare Function DrawRuler_GetDrawEvents Lib "Cortex.dll" () As Integer
    Public Declare Function DrawRuler_GetEventAreaHeight Lib "Cortex.dll" () As Integer
    Public Declare Function DrawRuler_SetDrawCycles Lib "Cortex.dll" (ByVal nSaveDrawCycles As Integer) As Integer
    Public Declare Function DrawRuler_SetDrawEvents Lib "Cortex.dll" (ByVal nSaveDrawEvents As Integer) As Integer

    ''' <summary>
    ''' path goes as an ANSI string, and two Integers follow by value; nothing comes back except the
    ''' Integer result.
    ''' </summary>
    Public Declare Function Eagle_DownloadExecutable2 Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal path As String, ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function Eagle_GetBrightness2 Lib "Cortex.dll" (ByVal SelectedCamIndex As Integer) As Integer
    ''' <summary>
    ''' Each Eagle_Get...(Index, sbNameSpace) call writes text into the caller's StringBuilder for
    ''' the given Index. Build and FPGA dates come back as text, not as DateTime, so any parsing of
    ''' them happens on the managed side.
    ''' </summary>
    Public Declare Function Eagle_GetBuildDate Lib "Cortex.dll" (ByVal Index As Integer, ByVal sbNameSpace As StringBuilder) As Integer
    Public Declare Function Eagle_GetCameraAddress Lib "Cortex.dll" (ByVal sbNameSpace As StringBuilder) As Integer
    Public Declare Function Eagle_GetCameraModel Lib "Cortex.dll" (ByVal Index As Integer, ByVal sbNameSpace As StringBuilder) As Integer
    Public Declare Function Eagle_GetCameraSerialNumber Lib "Cortex.dll" (ByVal Index As Integer, ByVal sbNameSpace As StringBuilder) As Integer
    Public Declare Function Eagle_GetFPGADate Lib "Cortex.dll" (ByVal Index As Integer, ByVal sbNameSpace As StringBuilder) As Integer
    ''' <summary>
    ''' Eagle_GetFrameRate returns a Single, and Eagle_SetFrameRate takes a Single and, unlike the
    ''' other Eagle_ setters, also returns one. Declaring that return as Integer would read the
    ''' integer register instead of the floating-point one, so both declarations must keep these
    ''' types.
    ''' </summary>
    Public Declare Function Eagle_GetFrameRate Lib "Cortex.dll" () As Single
    Public Declare Function Eagle_GetHardwareSyncOption Lib "Cortex.dll" () As Integer
    Public Declare Function Eagle_GetMasterCameraIndex Lib "Cortex.dll" () As Integer
    Public Declare Function Eagle_GetRingLightType Lib "Cortex.dll" (ByVal Index As Integer) As Integer
    Public Declare Function Eagle_GetShutterSpeed Lib "Cortex.dll" () As Integer
    Public Declare Function Eagle_GetSoftwareMasksOnly Lib "Cortex.dll" () As Integer
    Public Declare Function Eagle_GetStudioSyncOption Lib "Cortex.dll" () As Integer
    Public Declare Function Eagle_GetStudioSyncStatus Lib "Cortex.dll" () As Integer
    Public Declare Function Eagle_GetVersionString Lib "Cortex.dll" (ByVal Index As Integer, ByVal sbNameSpace As StringBuilder) As Integer
    Public Declare Function Eagle_HasLanded Lib "Cortex.dll" () As Integer
    Public Declare Function Eagle_IsSafeToGoLive Lib "Cortex.dll" () As Integer
    Public Declare Function Eagle_RebootAll Lib "Cortex.dll" () As Integer
    Public Declare Function Eagle_RomToRam Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' iCamera goes by value and szText as ANSI. The command text gets no checking on the managed
    ''' side before it reaches the engine.
    ''' </summary>
    Public Declare Function Eagle_SendStringCommand Lib "Cortex.dll" (ByVal iCamera As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    ''' <summary>
    ''' Eagle_SetBrightness takes one Integer, and Eagle_SetBrightness2 takes an index and a
    ''' brightness. Eagle_GetBrightness2 takes only SelectedCamIndex, so the per-camera getter and
    ''' setter pair are the ...2 variants.
    ''' </summary>
    Public Declare Function Eagle_SetBrightness Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Eagle_SetBrightness2 Lib "Cortex.dll" (ByVal idx As Integer, ByVal iBright As Integer) As Integer
    Public Declare Function Eagle_SetCameraAddress Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Eagle_SetFrameRate Lib "Cortex.dll" (ByVal frame_rate As Single) As Single
    Public Declare Function Eagle_SetHardwareSyncOption Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' EagleHostIPAddress goes as an ANSI string, so an address held as System.Net.IPAddress is
    ''' passed through its ToString(). Eagle_SetCameraAddress takes its address the same way.
    ''' </summary>
    Public Declare Function Eagle_SetHostAddress Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal EagleHostIPAddress As String) As Integer
    Public Declare Function Eagle_SetMasterCamera Lib "Cortex.dll" () As Integer
    Public Declare Function Eagle_SetShutterSpeed Lib "Cortex.dll" (ByVal shutterSpeed As Integer) As Integer
    Public Declare Function Eagle_SetSoftwareMasksOnly Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Eagle_SetStudioSyncOption Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Eagle_SetSunlightFilter Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Eagle_ShowImage Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Eagle_TellCamerasTheNetwork Lib "Cortex.dll" () As Integer

    Public Declare Function EMG_Devices_Init Lib "Cortex.dll" () As Integer
    Public Declare Function EMG_Devices_Manage Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    ''' <summary>
    ''' dHandle is an encoder IntPtr and KiteCamIdx an Integer. Encoder_DetachFromKite takes only
    ''' the index, so detaching needs no handle.
    ''' </summary>
    Public Declare Function Encoder_AttachToKite Lib "Cortex.dll" (ByVal dHandle As IntPtr, ByVal KiteCamIdx As Integer) As Integer
    ''' <summary>
    ''' Encoder_AttachToMarkerSet is declared twice, once taking the encoder's name as a String and
    ''' once its handle as an IntPtr. Both bind to the same export of that name, and VB picks the
    ''' overload by the type of the first argument. The engine therefore receives either a string
    ''' pointer or a raw handle in the same slot, decided by what the call site passes.
    ''' </summary>
    Public Declare Function Encoder_AttachToMarkerSet Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strEncoderName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal szMarkerSetName As String) As Integer
    Public Declare Function Encoder_AttachToMarkerSet Lib "Cortex.dll" (ByVal hEncoder As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal szMarkerSetName As String) As Integer
    ''' <summary>
    ''' Encoder_CreateLiveEncoderDevice takes nothing and returns an IntPtr, and
    ''' Encoder_RemoveLiveEncoderDevice takes one back.
    ''' </summary>
    Public Declare Function Encoder_CreateLiveEncoderDevice Lib "Cortex.dll" () As IntPtr
    Public Declare Function Encoder_DetachFromKite Lib "Cortex.dll" (ByVal KiteCamIdx As Integer) As Integer
    Public Declare Function Encoder_DetachFromMarkerSet Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    ''' <summary>
    ''' The port name goes as ANSI with an Integer by value, and the result is an IntPtr of the kind
    ''' the other Encoder_ calls accept as Handle.
    ''' </summary>
    Public Declare Function Encoder_FindHandleByPort Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByVal iValue As Integer) As IntPtr
    Public Declare Function Encoder_GetBaudRate Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_GetCount Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' Encoder_GetEffectiveSampleRate and Encoder_GetErrorCount both return Double. A Double holds
    ''' whole numbers exactly up to 2^53, so converting a count with CLng loses nothing in that
    ''' range, while CInt throws above 2,147,483,647.
    ''' </summary>
    Public Declare Function Encoder_GetEffectiveSampleRate Lib "Cortex.dll" (ByVal Handle As IntPtr) As Double
    Public Declare Function Encoder_GetErrorCount Lib "Cortex.dll" (ByVal Handle As IntPtr) As Double
    Public Declare Function Encoder_GetFocus Lib "Cortex.dll" (ByVal Encoder As IntPtr) As Integer
    Public Declare Function Encoder_GetFramesToAverage Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_GetHandle Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As IntPtr
    Public Declare Function Encoder_GetIris Lib "Cortex.dll" (ByVal Encoder As IntPtr) As Integer
    Public Declare Function Encoder_GetParity Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_GetPollBoth Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    ''' <summary>
    ''' The buffer comes first and the handle second here and in Encoder_GetReferenceName, while
    ''' Encoder_SetPortName takes the name first and the handle second. The setters do not share one
    ''' order either: SetBaudRate, SetParity, SetPollBoth, SetProtocol, SetStopBits and
    ''' ToggleMonitoring put the value first, but SetFramesToAverage and SetZoomsPerFocus put the
    ''' handle first.
    ''' </summary>
    Public Declare Function Encoder_GetPortName Lib "Cortex.dll" (ByVal tmpString As StringBuilder, ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_GetProtocol Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_GetReferenceName Lib "Cortex.dll" (ByVal szName As StringBuilder, ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_GetStopBits Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_GetZoom Lib "Cortex.dll" (ByVal Encoder As IntPtr) As Integer
    Public Declare Function Encoder_GetZoomsPerFocus Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_IsMonitoring Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_IsReceiving Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_RemoveLiveEncoderDevice Lib "Cortex.dll" (ByVal hHandle As IntPtr) As Integer
    Public Declare Function Encoder_ResetPort Lib "Cortex.dll" (ByVal Encoder As IntPtr) As Integer
    Public Declare Function Encoder_SetBaudRate Lib "Cortex.dll" (ByVal iBaudRate As Integer, ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_SetFramesToAverage Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' iParity takes the Cortex_Types.PARITY values: NO_PARITY 0, ODD_PARITY 1 and EVEN_PARITY 2.
    ''' An Enum widens implicitly to its underlying Integer in VB, so PARITY.EVEN_PARITY can be
    ''' passed as is and arrives as 2. CType turns Encoder_GetParity's Integer back into a PARITY.
    ''' </summary>
    Public Declare Function Encoder_SetParity Lib "Cortex.dll" (ByVal iParity As Integer, ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_SetPollBoth Lib "Cortex.dll" (ByVal iValue As Integer, ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_SetPortName Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal m_ComPort As String, ByVal m_Handle As IntPtr) As Integer
    ''' <summary>
    ''' iProtocol takes COR_ENCODER_PROTOCOL, which numbers upward from TP4MM = 1: TP6 2, RADAMEC_D1
    ''' 3, VINTEN 4, FUJINON 5, CANON_E_S 6, MO_SYS 7. Any Integer, 0 included, converts to that
    ''' enum with CType without error even though no member is 0, because VB does not range-check
    ''' enum conversions.
    ''' </summary>
    Public Declare Function Encoder_SetProtocol Lib "Cortex.dll" (ByVal iProtocol As Integer, ByVal m_Handle As IntPtr) As Integer
    ''' <summary>
    ''' iStopBits takes STOP_BITS, whose members 0, 1 and 2 stand for one, one and a half, and two
    ''' stop bits. The number 1 is therefore one and a half stop bits, not one, and 2 is two.
    ''' </summary>
    Public Declare Function Encoder_SetStopBits Lib "Cortex.dll" (ByVal iStopBits As Integer, ByVal Handle As IntPtr) As Integer
    Public Declare Function Encoder_SetZoomsPerFocus Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' bToEnable is an Integer flag by value and comes before the Encoder handle.
    ''' Encoder_IsMonitoring returns the state as an Integer.
    ''' </summary>
    Public Declare Function Encoder_ToggleMonitoring Lib "Cortex.dll" (ByVal bToEnable As Integer, ByVal Encoder As IntPtr) As Integer

    ''' <summary>
    ''' Events_AddEventInstance takes an event and an Integer, while the _Context variants take an
    ''' event and a frame number. The same plain-versus-_Context split runs through
    ''' GetEventInstance, GetNumberOfEventInstances and RemoveEventInstance.
    ''' </summary>
    Public Declare Function Events_AddEventInstance Lib "Cortex.dll" (ByVal nEventTemplate As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function Events_AddEventInstance_Context Lib "Cortex.dll" (ByVal EventName As Integer, ByVal FrameNumber As Integer) As Integer
    Public Declare Function Events_AddEventToGroup Lib "Cortex.dll" (ByVal groupID As Integer, ByVal leftHS As Integer) As Integer
    Public Declare Function Events_ClearAllEventInstances Lib "Cortex.dll" () As Integer
    Public Declare Function Events_CreateNewCycle Lib "Cortex.dll" () As Integer
    Public Declare Function Events_CreateNewEvent Lib "Cortex.dll" (ByVal iValue As Integer, ByVal GaitType As Integer) As Integer
    Public Declare Function Events_CreateNewGroup Lib "Cortex.dll" () As Integer
    Public Declare Function Events_DestroyCycle Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Events_DestroyEvent Lib "Cortex.dll" (ByVal iEvent As Integer) As Integer
    Public Declare Function Events_DestroyGroup Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' lCycleStartFrame and lCycleStopFrame come back through the caller's variables for instance
    ''' iInstance of cycle iCycle. Events_GetNumberOfCycleInstances takes the same iCycle and
    ''' returns an Integer.
    ''' </summary>
    Public Declare Function Events_GetCycleInstance Lib "Cortex.dll" (ByVal iCycle As Integer, ByVal iInstance As Integer, ByRef lCycleStartFrame As Integer, ByRef lCycleStopFrame As Integer) As Integer
    ''' <summary>
    ''' The exports Events_GetCycleIntsanceSelection and Events_SetCycleIntsanceSelection are spelt
    ''' 'Intsance'. A Declare without an Alias looks up the export by its own name, so respelling
    ''' the name here alone would raise EntryPointNotFoundException at the first call.
    ''' </summary>
    Public Declare Function Events_GetCycleIntsanceSelection Lib "Cortex.dll" (ByVal ClickedCycle As Integer, ByVal ClickedCycleInstance As Integer) As Integer
    ''' <summary>
    ''' pValue is a ByRef VARIANT converted back to an Object after the call.
    ''' Events_GetEventProperty below works the same way, with kind as the name of its VARIANT.
    ''' </summary>
    Public Declare Function Events_GetCycleProperty Lib "Cortex.dll" (ByVal Index As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByRef pValue As Object) As Integer
    Public Declare Function Events_GetEventGaitType Lib "Cortex.dll" (ByVal iEvent As Integer) As Integer
    Public Declare Function Events_GetEventInGroup Lib "Cortex.dll" (ByVal iGroup As Integer, ByVal iEventInGroup As Integer) As Integer
    Public Declare Function Events_GetEventInstance Lib "Cortex.dll" (ByVal nEvent As Integer, ByVal nInstance As Integer) As Integer
    Public Declare Function Events_GetEventInstance_Context Lib "Cortex.dll" (ByVal iEvent As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function Events_GetEventProperty Lib "Cortex.dll" (ByVal Index As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByRef kind As Object) As Integer
    ''' <summary>
    ''' Two Integers come back through the caller's variables: the selected event and a result type.
    ''' Events_SetEventSelection takes an index and an instance by value instead, so its arguments
    ''' are not the same pair this getter returns.
    ''' </summary>
    Public Declare Function Events_GetEventSelection Lib "Cortex.dll" (ByRef iEvent As Integer, ByRef iResultType As Integer) As Integer
    Public Declare Function Events_GetEventType Lib "Cortex.dll" (ByVal iEvent As Integer) As Integer
    Public Declare Function Events_GetNumberOfCycleInstances Lib "Cortex.dll" (ByVal iCycle As Integer) As Integer
    Public Declare Function Events_GetNumberOfCycles Lib "Cortex.dll" () As Integer
    Public Declare Function Events_GetNumberOfEventInstances Lib "Cortex.dll" (ByVal iEvent As Integer) As Integer
    Public Declare Function Events_GetNumberOfEventInstances_Context Lib "Cortex.dll" (ByVal iEvent As Integer) As Integer
    Public Declare Function Events_GetNumberOfEvents Lib "Cortex.dll" () As Integer
    Public Declare Function Events_GetNumberOfEventsInGroup Lib "Cortex.dll" (ByVal iGroup As Integer) As Integer
    Public Declare Function Events_GetNumberOfGroups Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' The returned IntPtr is a handle of the kind DataVariable_GetID, DataVariable_GetProperty,
    ''' DataVariable_GetType and DataVariable_SetProperty take.
    ''' </summary>
    Public Declare Function Events_GetThresholdEventDataVariableHandle Lib "Cortex.dll" (ByVal Index As Integer) As IntPtr
    Public Declare Function Events_GroupContainsEvent Lib "Cortex.dll" (ByVal iGroup As Integer, ByVal index As Integer) As Integer
    Public Declare Function Events_InitializeThresholdEventDataVariable Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function Events_LoadDefinitions Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal FileName As String) As Integer
    Public Declare Function Events_Post_AutoDiscoverEvents Lib "Cortex.dll" () As Integer
    Public Declare Function Events_RemoveEventInstance Lib "Cortex.dll" (ByVal nEvent As Integer, ByVal nInstance As Integer) As Integer
    Public Declare Function Events_RemoveEventInstance_Context Lib "Cortex.dll" (ByVal iEvent As Integer, ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' bValue is a Boolean, marshalled as a four-byte BOOL with True as 1 and False as 0, after the
    ''' cycle and instance indices.
    ''' </summary>
    Public Declare Function Events_SetCycleIntsanceSelection Lib "Cortex.dll" (ByVal ClickedCycle As Integer, ByVal ClickedCycleInstance As Integer, ByVal bValue As Boolean) As Integer
    Public Declare Function Events_SetCycleProperty Lib "Cortex.dll" (ByVal Index As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByVal vValue As Object) As Integer
    Public Declare Function Events_SetEventInstance Lib "Cortex.dll" (ByVal nEvent As Integer, ByVal nInstance As Integer, ByVal iFrame As Integer) As Integer
    Public Declare Function Events_SetEventProperty Lib "Cortex.dll" (ByVal Index As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByVal newValue As Object) As Integer
    Public Declare Function Events_SetEventSelection Lib "Cortex.dll" (ByVal Index As Integer, ByVal nInstance As Integer) As Integer
    Public Declare Function Events_UnloadDefinitions Lib "Cortex.dll" () As Integer

    ''' <summary>
    ''' sFileNameOut goes as an ANSI path, and the two flags go as four-byte BOOLs.
    ''' </summary>
    Public Declare Function Export_AnalysisFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal sFileNameOut As String, ByVal bValue As Boolean, ByVal bValue2 As Boolean) As Integer
    ''' <summary>
    ''' Eight arguments come in a fixed order: path, a Boolean, two Integers, a Boolean array, then
    ''' three Booleans. arg() As Boolean is not blittable, so it is copied into a temporary array of
    ''' four-byte BOOLs for the call and, being ByVal, is not copied back. The engine can read it,
    ''' but the caller never sees changes made to it.
    ''' </summary>
    Public Declare Function Export_C3D_File Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szFilename As String, ByVal bValue As Boolean, ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal arg() As Boolean, ByVal bValue2 As Boolean, ByVal bValue3 As Boolean, ByVal bValue4 As Boolean) As Integer
    Public Declare Function Export_Forces_File Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szFilename As String) As Integer
    Public Declare Function Export_GetSelectedFramesWarning Lib "Cortex.dll" () As Integer

    Public Declare Function EyeTracker_AddCalibrationPoint Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' The export is spelt EyeTracker_CalibrationInProgess, and the Declare must keep that spelling
    ''' to bind without an Alias.
    ''' </summary>
    Public Declare Function EyeTracker_CalibrationInProgess Lib "Cortex.dll" () As Integer
    Public Declare Function EyeTracker_CancelCalibration Lib "Cortex.dll" () As Integer
    Public Declare Function EyeTracker_ClearCalibrationData Lib "Cortex.dll" () As Integer
    Public Declare Function EyeTracker_FinishCalibration Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' pt is a DataTypes structure passed by reference, so its layout must match the engine's.
    ''' EyeTracker_GetNumberOfCalibrationPoints returns the Integer count to compare iValue against.
    ''' </summary>
    Public Declare Function EyeTracker_GetCalibrationPoint Lib "Cortex.dll" (ByVal iValue As Integer, ByRef pt As DataTypes.EyeTrackerCalibrationPoint) As Integer
    Public Declare Function EyeTracker_GetNumberOfCalibrationPoints Lib "Cortex.dll" () As Integer
    Public Declare Function EyeTracker_StartCalibration Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer

    Public Declare Function FIFO_GetFrameNumber Lib "Cortex.dll" () As Integer
    Public Declare Function FIFO_SetFrameNumber Lib "Cortex.dll" (ByVal iFrameNumClicked As Integer) As Integer

    ''' <summary>
    ''' Filename_Exists and Filename_Exists_VC take the same single ANSI path. Both return an
    ''' Integer rather than a Boolean, so callers compare the result with 0 rather than with
    ''' CInt(True), which is -1.
    ''' </summary>
    Public Declare Function Filename_Exists Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal fileName As String) As Integer
    Public Declare Function Filename_Exists_VC Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    ''' <summary>
    ''' The input path goes as an ANSI string, and the directory comes back in outputdirectory.
    ''' Filename_GetName and Filename_GetSuffix split out other parts the same way, each into a
    ''' caller-sized StringBuilder.
    ''' </summary>
    Public Declare Function Filename_GetDirectory Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFilename As String, ByVal outputdirectory As StringBuilder) As Integer
    Public Declare Function Filename_GetName Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal fileName As String, ByVal filedirectory As StringBuilder) As Integer
    Public Declare Function Filename_GetSuffix Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal sFilePath As String, ByVal stSuffix As StringBuilder) As Integer
    ''' <summary>
    ''' Filename_InsertPathSymbols and Filename_RemovePathSymbols have mirror signatures: an ANSI
    ''' string in and a StringBuilder out. Nothing ties the output's length to the input's, so
    ''' Capacity is chosen for the longest possible result.
    ''' </summary>
    Public Declare Function Filename_InsertPathSymbols Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal RealPath As String, ByVal SymbolPath As StringBuilder) As Integer
    Public Declare Function Filename_IsLocal Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Filename_IsSamePath Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal ScriptToCheck As String, <MarshalAs(UnmanagedType.LPStr)> ByVal ModifiedScript As String) As Integer
    ''' <summary>
    ''' Result is the only argument, so the path goes in as the builder's current text and the
    ''' converted path comes back in the same builder. Capacity must cover whichever of the two is
    ''' longer. Filename_MakeRelative, Filename_RemoveSuffix and Filename_ReplaceSuffix also work on
    ''' a single in-and-out builder.
    ''' </summary>
    Public Declare Function Filename_MakeAbsolute Lib "Cortex.dll" (ByVal Result As StringBuilder) As Integer
    Public Declare Function Filename_MakeRelative Lib "Cortex.dll" (ByVal sFile As StringBuilder) As Integer
    ''' <summary>
    ''' Result carries a path in and out as in Filename_MakeAbsolute, and directory is a separate
    ''' ANSI input.
    ''' </summary>
    Public Declare Function Filename_MakeRelativeTo Lib "Cortex.dll" (ByVal Result As StringBuilder, <MarshalAs(UnmanagedType.LPStr)> ByVal directory As String) As Integer
    Public Declare Function Filename_RemovePathSymbols Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal SymbolPath As String, ByVal RealPath As StringBuilder) As Integer
    Public Declare Function Filename_RemoveSuffix Lib "Cortex.dll" (ByVal strFilename As StringBuilder) As Integer
    ''' <summary>
    ''' extension goes as ANSI after the in-and-out filename builder, so the builder's Capacity must
    ''' also cover a longer extension replacing a shorter one.
    ''' </summary>
    Public Declare Function Filename_ReplaceSuffix Lib "Cortex.dll" (ByVal filename As StringBuilder, <MarshalAs(UnmanagedType.LPStr)> ByVal extension As String) As Integer

    Public Declare Function ForcePlates_AutozeroMultipleFrames Lib "Cortex.dll" (ByVal fValue As Single) As Integer
    Public Declare Function ForcePlates_GetAutozero Lib "Cortex.dll" () As Integer
    Public Declare Function ForcePlates_GetCheckOnPlate Lib "Cortex.dll" () As Integer
    Public Declare Function ForcePlates_GetCheckOnPlateMargin Lib "Cortex.dll" () As Single
    Public Declare Function ForcePlates_GetCompatibilityScaleMode Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' ppData is a raw pointer to caller-owned memory, and NumPlates is written into the caller's
    ''' Integer. The marshaller neither allocates nor frees ppData, so the block must exist before
    ''' the call and stay allocated until the caller has read it. ForcePlates_ReadForceplaCalFile
    ''' and WriteForceplaCalFile take NumPlates by value instead.
    ''' </summary>
    Public Declare Function ForcePlates_GetCurrentConfiguration Lib "Cortex.dll" (ByVal ppData As IntPtr, ByRef NumPlates As Integer) As Integer
    Public Declare Function ForcePlates_GetDigitalPlatesEnabled Lib "Cortex.dll" () As Integer
    Public Declare Function ForcePlates_GetMergeDistance Lib "Cortex.dll" () As Single
    Public Declare Function ForcePlates_GetMergeIsEnabled Lib "Cortex.dll" () As Integer
    Public Declare Function ForcePlates_GetNumberOfPlates Lib "Cortex.dll" () As Integer
    Public Declare Function ForcePlates_GetThreshold Lib "Cortex.dll" () As Single
    Public Declare Function ForcePlates_GetUseThreshold Lib "Cortex.dll" () As Integer
    Public Declare Function ForcePlates_GetUsingSteps Lib "Cortex.dll" () As Integer
    Public Declare Function ForcePlates_ReadForceplaCalFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByVal ppData As IntPtr, ByVal NumPlates As Integer) As Integer
    ''' <summary>
    ''' fX, fY and fZ are written into the caller's Singles for plate iPlate, in that order.
    ''' </summary>
    Public Declare Function ForcePlates_ReadOriginFromDevice Lib "Cortex.dll" (ByVal iPlate As Integer, ByRef fX As Single, ByRef fY As Single, ByRef fZ As Single) As Integer
    Public Declare Function ForcePlates_SetAutozero Lib "Cortex.dll" (ByVal iOption As Integer) As Integer
    ''' <summary>
    ''' The ForcePlates_ setters mix types: SetCheckOnPlate, SetDigitalPlatesEnabled,
    ''' SetMergeIsEnabled, SetUseThreshold and SetUsingSteps take a Boolean, as a four-byte BOOL.
    ''' SetAutozero and SetCompatibilityScaleMode take an Integer. All the matching getters return
    ''' Integer, and CBool on such a result maps any nonzero value to True.
    ''' </summary>
    Public Declare Function ForcePlates_SetCheckOnPlate Lib "Cortex.dll" (ByVal bEnabled As Boolean) As Integer
    Public Declare Function ForcePlates_SetCheckOnPlateMargin Lib "Cortex.dll" (ByVal Margin As Single) As Integer
    Public Declare Function ForcePlates_SetCompatibilityScaleMode Lib "Cortex.dll" (ByVal IsEnabled As Integer) As Integer
    Public Declare Function ForcePlates_SetCurrentConfiguration Lib "Cortex.dll" (ByVal pMem As IntPtr, ByVal NumPlates As Integer) As Integer
    Public Declare Function ForcePlates_SetDigitalPlatesEnabled Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function ForcePlates_SetMergeDistance Lib "Cortex.dll" (ByVal fValue As Single) As Integer
    Public Declare Function ForcePlates_SetMergeIsEnabled Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    ''' <summary>
    ''' Threshold, check-on-plate margin and merge distance are Single on both the set and the get
    ''' side, so these values round-trip without conversion.
    ''' </summary>
    Public Declare Function ForcePlates_SetThreshold Lib "Cortex.dll" (ByVal Threshold As Single) As Integer
    Public Declare Function ForcePlates_SetUseThreshold Lib "Cortex.dll" (ByVal bEnabled As Boolean) As Integer
    Public Declare Function ForcePlates_SetUsingSteps Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function ForcePlates_StoreForcePlateOffsets Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function ForcePlates_WriteForceplaCalFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByVal ppData As IntPtr, ByVal NumPlates As Integer) As Integer

    ''' <summary>
    ''' Gait_GetWalkAxis and Gait_SetWalkAxis carry the axis as an Integer on both sides.
    ''' </summary>
    Public Declare Function Gait_GetWalkAxis Lib "Cortex.dll" () As Integer
    Public Declare Function Gait_SetWalkAxis Lib "Cortex.dll" (ByVal iAxis As Integer) As Integer

    ''' <summary>
    ''' GetData_3dResidual returns Single, GetData_MarkerSet3dResidual and GetData_SkeletonResidual
    ''' return Double, and GetData_TemplateResidual returns Integer. Each declared type must match
    ''' its export, since the result is read from a floating-point or an integer register by that
    ''' type alone.
    ''' </summary>
    Public Declare Function GetData_3dResidual Lib "Cortex.dll" () As Single
    Public Declare Function GetData_AnalogVoltage Lib "Cortex.dll" (ByVal iChannel As Integer) As Single
    Public Declare Function GetData_AnalogVoltageSubsample Lib "Cortex.dll" (ByVal iSubsample As Integer, ByVal iChannel As Integer) As Single
    ''' <summary>
    ''' fPt is a Single array the engine writes through a pointer for marker iMarker. The same shape
    ''' recurs in GetData_CameraCentroid, GetData_Marker, GetData_UMarker and GetData_VMarker, each
    ''' without a length, so the arrays are sized before the call.
    ''' </summary>
    Public Declare Function GetData_BackCalcMarker Lib "Cortex.dll" (ByVal iMarker As Integer, ByVal fPt() As Single) As Integer
    Public Declare Function GetData_CameraCentroid Lib "Cortex.dll" (ByVal iCamera As Integer, ByVal iMarker As Integer, ByVal fPt() As Single) As Integer
    Public Declare Function GetData_CameraResidual Lib "Cortex.dll" (ByVal CameraIndex As Integer, ByVal Residuals() As Single) As Integer
    Public Declare Function GetData_CameraSeesMarker Lib "Cortex.dll" (ByVal iCamera As Integer, ByVal iMarker As Integer) As Integer
    Public Declare Function GetData_EncoderFocus Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal EncoderPort As String) As Integer
    Public Declare Function GetData_EncoderZoom Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal EncoderPort As String) As Integer
    ''' <summary>
    ''' f7Forces is a Single array filled through a pointer for plate iPlate. The Subsample variant
    ''' adds iSubsample in front, and GetData_KineticsForcePlateForces fills the same kind of array
    ''' while also returning a Single.
    ''' </summary>
    Public Declare Function GetData_ForcePlateForces Lib "Cortex.dll" (ByVal iPlate As Integer, ByVal f7Forces() As Single) As Integer
    Public Declare Function GetData_ForcePlateForcesSubsample Lib "Cortex.dll" (ByVal iSubsample As Integer, ByVal iPlate As Integer, ByVal f7Forces() As Single) As Integer
    Public Declare Function GetData_FrameNumber Lib "Cortex.dll" () As Integer
    Public Declare Function GetData_KineticsForcePlateForces Lib "Cortex.dll" (ByVal iFP As Integer, ByVal f7Forces() As Single) As Single
    Public Declare Function GetData_Kite Lib "Cortex.dll" (ByVal iCamera As Integer, ByVal Values() As Double) As Integer
    Public Declare Function GetData_KiteResidual Lib "Cortex.dll" (ByVal KiteBeingTested As Integer) As Double
    ''' <summary>
    ''' iOneMarker selects the marker and MarkerPosition receives its values through a pointer.
    ''' GetData_MarkerIndex turns an ANSI name into such an index, and GetData_MarkerName goes the
    ''' other way into a caller-sized StringBuilder.
    ''' </summary>
    Public Declare Function GetData_Marker Lib "Cortex.dll" (ByVal iOneMarker As Integer, ByVal MarkerPosition() As Single) As Integer
    Public Declare Function GetData_MarkerIndex Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal markerName As String) As Integer
    Public Declare Function GetData_MarkerName Lib "Cortex.dll" (ByVal iMarker As Integer, ByVal OutName As StringBuilder) As Integer
    Public Declare Function GetData_MarkerSet Lib "Cortex.dll" () As Integer
    Public Declare Function GetData_MarkerSet3dResidual Lib "Cortex.dll" () As Double
    Public Declare Function GetData_NumberOfMarkers Lib "Cortex.dll" () As Integer
    Public Declare Function GetData_NumberOfSegments Lib "Cortex.dll" () As Integer
    Public Declare Function GetData_NumberOfVMarkers Lib "Cortex.dll" () As Integer
    Public Declare Function GetData_ProgramMode Lib "Cortex.dll" () As Integer
    Public Declare Function GetData_Reset Lib "Cortex.dll" () As Integer
    Public Declare Function GetData_SDK2Latency Lib "Cortex.dll" () As Double
    Public Declare Function GetData_SegmentAcceleration Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal fAcc() As Single) As Integer
    Public Declare Function GetData_SegmentAcceleration2 Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal iReferenceSegment As Integer, ByVal fAcc() As Single) As Integer
    ''' <summary>
    ''' iRotationOrder goes by value between the segment and the output array.
    ''' GetData_SegmentAngles2 adds a reference marker set and a reference segment, so its four
    ''' Integers come in the order segment, reference marker set, reference segment, rotation order.
    ''' </summary>
    Public Declare Function GetData_SegmentAngles Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal iRotationOrder As Integer, ByVal CurrFrameValues() As Single) As Integer
    Public Declare Function GetData_SegmentAngles2 Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal iReferenceMarkerSet As Integer, ByVal iReferenceSegment As Integer, ByVal iRotationOrder As Integer, ByVal Angles() As Single) As Integer
    Public Declare Function GetData_SegmentAngularAcceleration Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal fAngularAcc() As Single) As Integer
    Public Declare Function GetData_SegmentAngularAcceleration2 Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal iReferenceSegment As Integer, ByVal fAngularAcc() As Single) As Integer
    Public Declare Function GetData_SegmentAngularVelocity Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal fAngularVel() As Single) As Integer
    Public Declare Function GetData_SegmentAngularVelocity2 Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal iReferenceSegment As Integer, ByVal fAngularVel() As Single) As Integer
    Public Declare Function GetData_SegmentCenterOfMass Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal fCenterOfMass() As Single) As Integer
    Public Declare Function GetData_SegmentForces Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal fForces() As Single) As Integer
    Public Declare Function GetData_SegmentFP Lib "Cortex.dll" (ByVal iSegment As Integer) As Single
    Public Declare Function GetData_SegmentIndex Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal segmentName As String) As Integer
    Public Declare Function GetData_SegmentLength Lib "Cortex.dll" (ByVal iSegment As Integer) As Single
    ''' <summary>
    ''' Matrix is a Double array, not Single like the other segment outputs. VB does not convert
    ''' between arrays of different element types, so a Single() argument here does not compile.
    ''' </summary>
    Public Declare Function GetData_SegmentMatrix Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal Matrix() As Double) As Integer
    Public Declare Function GetData_SegmentMoments Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal fMoments() As Single) As Integer
    Public Declare Function GetData_SegmentName Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal OutName As StringBuilder) As Integer
    Public Declare Function GetData_SegmentPosition Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal SegPos() As Single) As Integer
    Public Declare Function GetData_SegmentPower Lib "Cortex.dll" (ByVal iSegment As Integer) As Single
    ''' <summary>
    ''' GetData_SegmentPowers and GetData_SegmentPowers2 both fill f3Powers and also return a
    ''' Single, while GetData_SegmentPower returns a Single with no array. The ...2 variants
    ''' throughout this group add a reference argument before the output array.
    ''' </summary>
    Public Declare Function GetData_SegmentPowers Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal f3Powers() As Single) As Single
    Public Declare Function GetData_SegmentPowers2 Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal iReference As Integer, ByVal f3Powers() As Single) As Single
    Public Declare Function GetData_SegmentVelocity Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal fVel() As Single) As Integer
    Public Declare Function GetData_SegmentVelocity2 Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal iReferenceSegment As Integer, ByVal fVel() As Single) As Integer
    ''' <summary>
    ''' GetData_SetFrameNumber, GetData_SetMarkerSet and GetData_SetProgramMode take one Integer
    ''' each by value, while the GetData_ readers that fetch positions take no frame or marker-set
    ''' argument of their own.
    ''' </summary>
    Public Declare Function GetData_SetFrameNumber Lib "Cortex.dll" (ByVal iFrame As Integer) As Integer
    Public Declare Function GetData_SetMarkerSet Lib "Cortex.dll" (ByVal MarkerSetIndex As Integer) As Integer
    Public Declare Function GetData_SetProgramMode Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function GetData_SkeletonResidual Lib "Cortex.dll" () As Double
    Public Declare Function GetData_TemplateResidual Lib "Cortex.dll" () As Integer
    Public Declare Function GetData_UMarker Lib "Cortex.dll" (ByVal iValue As Integer, ByVal afPos() As Single) As Integer
    ''' <summary>
    ''' GetData_UserGraphs returns a Single and GetData_UserGraphSeries a Double. Each return is
    ''' read by its own declared type, so the two declarations cannot share one return type.
    ''' </summary>
    Public Declare Function GetData_UserGraphs Lib "Cortex.dll" (ByVal iGraph As Integer, ByVal ithDerivative As Integer) As Single
    Public Declare Function GetData_UserGraphSeries Lib "Cortex.dll" (ByVal iGraph As Integer, ByVal iSeries As Integer) As Double
    Public Declare Function GetData_VMarker Lib "Cortex.dll" (ByVal iVMarker As Integer, ByVal fPt() As Single) As Integer
    Public Declare Function GetData_VMarkerIndex Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal markerName As String) As Integer
    Public Declare Function GetData_VMarkerName Lib "Cortex.dll" (ByVal iVMarker As Integer, ByVal OutName As StringBuilder) As Integer

    ''' <summary>
    ''' Each GetSave_ getter returns an Integer flag and its SetSave_ setter below takes one, except
    ''' Duration, which is a Double both ways. SetSave_C3D, SetSave_DIFF, SetSave_EMG,
    ''' SetSave_Filename and SetSave_PostTriggerMode have no GetSave_ counterpart among these
    ''' declarations.
    ''' </summary>
    Public Declare Function GetSave_ADD Lib "Cortex.dll" () As Integer
    Public Declare Function GetSave_ANB Lib "Cortex.dll" () As Integer
    Public Declare Function GetSave_AVI Lib "Cortex.dll" () As Integer
    Public Declare Function GetSave_CGV Lib "Cortex.dll" () As Integer
    Public Declare Function GetSave_Duration Lib "Cortex.dll" () As Double
    Public Declare Function GetSave_EVT Lib "Cortex.dll" () As Integer
    Public Declare Function GetSave_GTR Lib "Cortex.dll" () As Integer
    Public Declare Function GetSave_TRB Lib "Cortex.dll" () As Integer
    Public Declare Function GetSave_TRC Lib "Cortex.dll" () As Integer
    Public Declare Function GetSave_UseExternalTrigger Lib "Cortex.dll" () As Integer
    Public Declare Function GetSave_VCX Lib "Cortex.dll" () As Integer
    Public Declare Function GetSave_WAV Lib "Cortex.dll" () As Integer

    Public Declare Function GizmoManager_DisableAllGizmos Lib "Cortex.dll" () As Integer
    Public Declare Function GizmoManager_DisableGizmo Lib "Cortex.dll" (ByVal lIndex As Integer) As Integer
    Public Declare Function GizmoManager_EnableGizmo Lib "Cortex.dll" (ByVal iType As Integer, ByVal iIndexSelected As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szGizmoType As String) As Integer
    ''' <summary>
    ''' GizmoManager_MouseDown, MouseMove and MouseUp share the shape flags, x, y, all Integers by
    ''' value. MouseEventArgs already gives X and Y as Integers, but MouseButtons.Left is
    ''' &amp;H100000 (1048576), so passing e.Button as iFlags sends that number unchanged.
    ''' </summary>
    Public Declare Function GizmoManager_MouseDown Lib "Cortex.dll" (ByVal iFlags As Integer, ByVal iPointX As Integer, ByVal iPointY As Integer) As Integer
    Public Declare Function GizmoManager_MouseMove Lib "Cortex.dll" (ByVal iFlags As Integer, ByVal iPointX As Integer, ByVal iPointY As Integer) As Integer
    Public Declare Function GizmoManager_MouseUp Lib "Cortex.dll" (ByVal iFlags As Integer, ByVal iPointX As Integer, ByVal iPointY As Integer) As Integer
    Public Declare Function GizmoManager_SelectionChanged Lib "Cortex.dll" () As Integer

    Public Declare Function Hybrid_RefitSegmentLengths Lib "Cortex.dll" () As Integer
    Public Declare Function Hybrid_RefitZeroPose Lib "Cortex.dll" () As Integer

    Public Declare Function Identifying_GetMissingAllowed Lib "Cortex.dll" () As Integer
    Public Declare Function Identifying_SetMissingAllowed Lib "Cortex.dll" (ByVal nMissingAllowed As Integer) As Integer

    Public Declare Function InsightFocus_Start Lib "Cortex.dll" () As Integer
    Public Declare Function InsightFocus_Stop Lib "Cortex.dll" () As Integer
    Public Declare Function InsightFocus_UpdateCameraDisplayBoards Lib "Cortex.dll" () As Integer

    ''' <summary>
    ''' nLength goes by value and the text comes back in iStr. IPAddress_GetAllOfMine fills an
    ''' Integer array through a pointer, with an Integer by value after it and no other length
    ''' argument.
    ''' </summary>
    Public Declare Function IPAddress_ConvertLongToString Lib "Cortex.dll" (ByVal nLength As Integer, ByVal iStr As StringBuilder) As Integer
    Public Declare Function IPAddress_GetAllOfMine Lib "Cortex.dll" (ByVal iAddr() As Integer, ByVal iValue As Integer) As Integer

    ''' <summary>
    ''' bMainMarkerSetOnly is an Integer flag by value. Post_CalcSkeleton and Post_CalculateVMarkers
    ''' take a flag of the same name and type, where CInt(True) would arrive as -1.
    ''' </summary>
    Public Declare Function Kinetics_Calculate Lib "Cortex.dll" (ByVal bMainMarkerSetOnly As Integer) As Integer
    Public Declare Function Kinetics_ClearModelDefinition Lib "Cortex.dll" () As Integer
    Public Declare Function Kinetics_CreateModelDefinition Lib "Cortex.dll" () As Integer
    Public Declare Function Kinetics_ExportKineticsFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFilename As String) As Integer
    Public Declare Function Kinetics_GetMassModelType Lib "Cortex.dll" () As Integer
    Public Declare Function Kinetics_GetNumberOfSegments Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' KineticSegment is a DataTypes structure passed by reference in both Kinetics_GetSegment and
    ''' Kinetics_SetSegment. Even in the setter the engine receives a pointer to the caller's copy
    ''' rather than a separate one, and rowcount is just the index's name.
    ''' </summary>
    Public Declare Function Kinetics_GetSegment Lib "Cortex.dll" (ByVal rowcount As Integer, ByRef KineticSegment As DataTypes.structKineticSegment) As Integer
    Public Declare Function Kinetics_GetSex Lib "Cortex.dll" () As Integer
    Public Declare Function Kinetics_HaveModel Lib "Cortex.dll" () As Integer
    Public Declare Function Kinetics_ImportKineticsFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Kinetics_LoadModelDefinition Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Kinetics_SaveModelDefinition Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Kinetics_SetForcesWithoutForceplates Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Kinetics_SetMassModelType Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Kinetics_SetSegment Lib "Cortex.dll" (ByVal rowcount As Integer, ByRef KineticSegment As DataTypes.structKineticSegment) As Integer
    Public Declare Function Kinetics_SetSex Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' Each Kinetics_Show call takes one Integer by value, and no matching Get calls appear among
    ''' these declarations, so the current setting cannot be read back through this module.
    ''' </summary>
    Public Declare Function Kinetics_ShowGlobalCOM Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Kinetics_ShowJointForces Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Kinetics_ShowJointMoments Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Kinetics_ShowSegCOMAngularAcc Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Kinetics_ShowSegCOMAngularVel Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Kinetics_ShowSegCOMGravityVec Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Kinetics_ShowSegCOMLinearAcc Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Kinetics_ShowSegCOMLinearVel Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    ''' <summary>
    ''' vParent is a ByRef VARIANT: the value the caller puts in it goes to the engine, and whatever
    ''' the engine leaves there comes back converted to an Object. It is both input and output in
    ''' one argument.
    ''' </summary>
    Public Declare Function KineticsGraph_GetChildren Lib "Cortex.dll" (ByVal kGraph As Integer, <MarshalAs(UnmanagedType.Struct)> ByRef vParent As Object) As Integer
    Public Declare Function KineticsGraph_GetCurrentGraph Lib "Cortex.dll" () As Integer
    Public Declare Function KineticsGraph_GetProperty Lib "Cortex.dll" (ByVal kGraph As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByRef sHeader As Object) As Integer
    ''' <summary>
    ''' vNames receives a VARIANT converted back on return. A VARIANT holding a SAFEARRAY of BSTRs
    ''' arrives as a String(), and one holding numbers arrives as an array of the matching .NET
    ''' type.
    ''' </summary>
    Public Declare Function KineticsGraph_GetSeriesList Lib "Cortex.dll" (ByVal iValue As Integer, <MarshalAs(UnmanagedType.Struct)> ByRef vNames As Object) As Integer
    Public Declare Function KineticsGraph_GetSeriesValue Lib "Cortex.dll" (ByVal iValue As Integer) As Double
    Public Declare Function KineticsGraph_SetVisibility Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer

    Public Declare Function KinGraphs_DoubleClick Lib "Cortex.dll" (ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function KinGraphs_GetRectangle Lib "Cortex.dll" (ByVal iGraph As Integer, ByRef left As Integer, ByRef right As Integer, ByRef top As Integer, ByRef bottom As Integer) As Integer
    Public Declare Function KinGraphs_GetValueByMouse Lib "Cortex.dll" (ByVal iX As Integer, ByVal iY As Integer) As Double
    Public Declare Function KinGraphs_Init Lib "Cortex.dll" () As Integer
    Public Declare Function KinGraphs_Pan Lib "Cortex.dll" (ByVal iState As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    ''' <summary>
    ''' KinGraphs_PickSegment has the same four by-value arguments as AnalysisGraphs_PickMarker and
    ''' XYZGraphs_PickMarker, with a segment in place of a marker.
    ''' </summary>
    Public Declare Function KinGraphs_PickSegment Lib "Cortex.dll" (ByVal CursorX As Integer, ByVal CursorY As Integer, ByVal iSegment As Integer, ByVal iGraph As Integer) As Integer
    Public Declare Function KinGraphs_PixelToFrame Lib "Cortex.dll" (ByVal iGraph As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function KinGraphs_PixelToGraph Lib "Cortex.dll" (ByVal CursorX As Integer, ByVal CursorY As Integer) As Integer
    Public Declare Function KinGraphs_Redraw Lib "Cortex.dll" () As Integer
    Public Declare Function KinGraphs_RedrawHighLights Lib "Cortex.dll" () As Integer
    Public Declare Function KinGraphs_Release Lib "Cortex.dll" () As Integer
    Public Declare Function KinGraphs_SetProperty Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal propname As String, <MarshalAs(UnmanagedType.Struct)> ByVal propval As Object) As Integer
    Public Declare Function KinGraphs_SetWindow Lib "Cortex.dll" (ByVal iWindow As IntPtr) As Integer
    Public Declare Function KinGraphs_Zoom Lib "Cortex.dll" (ByVal iStep As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer

    Public Declare Function KistlerDevice_GetSyncIn Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' syncIn is a Boolean on the setter, passed as a four-byte BOOL, while KistlerDevice_GetSyncIn
    ''' returns an Integer.
    ''' </summary>
    Public Declare Function KistlerDevice_SetSyncIn Lib "Cortex.dll" (ByVal syncIn As Boolean) As Integer

    ''' <summary>
    ''' NumMPS goes by value, and message comes back in a StringBuilder, so the caller sizes it for
    ''' the longest message it may receive.
    ''' </summary>
    Public Declare Function Kite_CreateCeilingFromFrame Lib "Cortex.dll" (ByVal NumMPS As Integer, ByVal message As StringBuilder) As Integer
    Public Declare Function Kite_GetCurrentKiteCameraCal Lib "Cortex.dll" () As Integer
    Public Declare Function Kite_GetEncoderPort Lib "Cortex.dll" (ByVal KiteCamera As Integer, ByVal tempString As StringBuilder) As Integer
    Public Declare Function Kite_GetNumberOfTrackedCentroids Lib "Cortex.dll" (ByVal iCamera As Integer) As Integer
    ''' <summary>
    ''' Seven outputs come back through the caller's variables, all Double except the fourth, which
    ''' is an Integer: dValue, dValue2, dValue3, iValue, then dValue4 to dValue6. A Double variable
    ''' in the fourth position does not match ByRef Integer, and with Option Strict on it does not
    ''' compile.
    ''' </summary>
    Public Declare Function Kite_GetPO Lib "Cortex.dll" (ByVal KiteBeingTested As Integer, ByRef dValue As Double, ByRef dValue2 As Double, ByRef dValue3 As Double, ByRef iValue As Integer, ByRef dValue4 As Double, ByRef dValue5 As Double, ByRef dValue6 As Double) As Integer
    Public Declare Function Kite_GetRefVideoDevice Lib "Cortex.dll" (ByVal KiteBeingTested As Integer, ByVal tempString As StringBuilder) As Integer
    Public Declare Function Kite_GetStatus Lib "Cortex.dll" (ByVal KiteBeingTested As Integer) As Integer
    Public Declare Function Kite_IsEnabled Lib "Cortex.dll" () As Integer
    Public Declare Function Kite_SetCurrentKiteCameraCal Lib "Cortex.dll" (ByVal KiteCamera As Integer) As Integer
    Public Declare Function Kite_SetEnabled Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    ''' <summary>
    ''' KiteCal_GetBaseOffset, GetDefaultOffset and GetStudioOffset fill a Double array through a
    ''' pointer, and the matching setters take one the same way, so an array that was read can be
    ''' changed and handed back.
    ''' </summary>
    Public Declare Function KiteCal_GetBaseOffset Lib "Cortex.dll" (ByVal CachedBaseOffset() As Double) As Integer
    Public Declare Function KiteCal_GetDefaultOffset Lib "Cortex.dll" (ByVal CachedDefaultOffset() As Double) As Integer
    Public Declare Function KiteCal_GetStudioOffset Lib "Cortex.dll" (ByVal CachedStudioOffset() As Double) As Integer
    Public Declare Function KiteCal_GetTFrameIndex Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' TFrameIndex picks the T-frame by the CortexTypes.CalibrationTFrame values,
    ''' CALIBRATION_TFRAME_TYPE_LARGE 0 and CALIBRATION_TFRAME_TYPE_SMALL 1, passed as an Integer.
    ''' The measurements go as one row-major block of Singles, last index fastest, with no
    ''' dimensions passed, so the array's shape must match on both the get and the set side.
    ''' </summary>
    Public Declare Function KiteCal_GetTFrameMeasurements Lib "Cortex.dll" (ByVal TFrameIndex As Integer, ByVal TFrame_Measurements_Large(,) As Single) As Integer
    Public Declare Function KiteCal_SetBaseOffset Lib "Cortex.dll" (ByVal BaseOffset() As Double) As Integer
    Public Declare Function KiteCal_SetDefaultOffset Lib "Cortex.dll" (ByVal DefaultOffset() As Double) As Integer
    Public Declare Function KiteCal_SetOption Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function KiteCal_SetStudioOffset Lib "Cortex.dll" (ByVal StudioOffset() As Double) As Integer
    Public Declare Function KiteCal_SetTFrameIndex Lib "Cortex.dll" (ByVal TFrameIndex As Integer) As Integer
    Public Declare Function KiteCal_SetTFrameMeasurements Lib "Cortex.dll" (ByVal TFrameIndex As Integer, ByVal TFrame_Measurements_Large(,) As Single) As Integer

    Public Declare Function KiteRefiner_Cancel Lib "Cortex.dll" () As Integer
    Public Declare Function KiteRefiner_CurrentAction Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' State, Progress and Success come back as Integers, and Before and After as DataTypes.sStats
    ''' structures, all through the caller's variables in one call. The structures' layout must
    ''' match the engine's.
    ''' </summary>
    Public Declare Function KiteRefiner_GetStatus Lib "Cortex.dll" (ByRef State As Integer, ByRef Progress As Integer, ByRef Success As Integer, ByRef Before As DataTypes.sStats, ByRef After As DataTypes.sStats) As Integer
    Public Declare Function KiteRefiner_IsCanceled Lib "Cortex.dll" () As Integer
    Public Declare Function KiteRefiner_IsStopped Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' KiteCamera and WhatDoing go by value. KiteRefiner_Cancel and KiteRefiner_Stop take nothing,
    ''' and KiteRefiner_IsCanceled, IsStopped and CurrentAction return Integers.
    ''' </summary>
    Public Declare Function KiteRefiner_Start Lib "Cortex.dll" (ByVal KiteCamera As Integer, ByVal WhatDoing As Integer) As Integer
    Public Declare Function KiteRefiner_Stop Lib "Cortex.dll" () As Integer

    Public Declare Function Kyowa_Exists Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' ppData is a caller-owned raw pointer with NumPlates by value, the same pattern as the
    ''' ForcePlates_ calibration-file calls above.
    ''' </summary>
    Public Declare Function Kyowa_RunCalibration Lib "Cortex.dll" (ByVal ppData As IntPtr, ByVal NumPlates As Integer) As Integer

    Public Declare Function Link_GetCurrent Lib "Cortex.dll" () As Integer
    Public Declare Function Link_IsSelected Lib "Cortex.dll" (ByVal Index As Integer) As Integer
    Public Declare Function Link_SetAsSelected Lib "Cortex.dll" (ByVal index As Integer) As Integer
    Public Declare Function Link_SetSelected Lib "Cortex.dll" (ByVal Index As Integer, ByVal bValue As Integer) As Integer
    Public Declare Function Link_ToggleSelected Lib "Cortex.dll" (ByVal iLink As Integer) As Integer

    Public Declare Function LoadedAnalog_ReplaceNames Lib "Cortex.dll" () As Integer
    Public Declare Function LoadedAnalog_ReplaceSetup Lib "Cortex.dll" () As Integer

    ''' <summary>
    ''' Seven Doubles go by value: three translations, three rotations, then GScale. All share one
    ''' type, so the compiler does not catch a rotation passed in a translation's place.
    ''' </summary>
    Public Declare Function LoadedTracks_AdjustData Lib "Cortex.dll" (ByVal xt As Double, ByVal yt As Double, ByVal zt As Double, ByVal RotateX As Double, ByVal RotateY As Double, ByVal RotateZ As Double, ByVal GScale As Double) As Integer
    Public Declare Function LoadedTracks_ExportAncFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal fileName As String) As Integer
    Public Declare Function LoadedTracks_ExportMergedTrb Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFileName As String) As Integer
    Public Declare Function LoadedTracks_ExportMergedTrc Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFileName As String) As Integer
    Public Declare Function LoadedTracks_ExportTrb Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFileName As String) As Integer
    Public Declare Function LoadedTracks_ExportTrc Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFileName As String) As Integer
    Public Declare Function LoadedTracks_GetFrameNumber Lib "Cortex.dll" () As Integer
    Public Declare Function LoadedTracks_GetHighFrame Lib "Cortex.dll" () As Integer
    Public Declare Function LoadedTracks_GetHighFrameLock Lib "Cortex.dll" () As Integer
    Public Declare Function LoadedTracks_GetLowFrame Lib "Cortex.dll" () As Integer
    Public Declare Function LoadedTracks_GetLowFrameLock Lib "Cortex.dll" () As Integer
    Public Declare Function LoadedTracks_GetNumberOfFrames Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' The play mode uses EPlayMode's numbers: NOT_PLAYING 0, PLAY_FORWARD 1 and PLAY_BACKWARD 2.
    ''' CType(LoadedTracks_GetPlayMode(), EPlayMode) never throws, even for a number outside those
    ''' three, because VB does not range-check enum conversions, so callers compare against the
    ''' members rather than assume one matched.
    ''' </summary>
    Public Declare Function LoadedTracks_GetPlayMode Lib "Cortex.dll" () As Integer
    Public Declare Function LoadedTracks_ImportAncFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal fileName As String) As Integer
    Public Declare Function LoadedTracks_ModifySpeedFactor Lib "Cortex.dll" (ByVal iNumericUpDownValue As Integer) As Integer
    Public Declare Function LoadedTracks_SelectNoFrames Lib "Cortex.dll" () As Integer
    Public Declare Function LoadedTracks_SetFrameNumber Lib "Cortex.dll" (ByVal iFrame As Integer) As Integer
    ''' <summary>
    ''' LoadedTracks_SetHighFrame, SetLowFrame, SetHighFrameLock and SetLowFrameLock take Integers
    ''' by value, matching the Integer getters above, so frame bounds and their locks round-trip
    ''' unchanged.
    ''' </summary>
    Public Declare Function LoadedTracks_SetHighFrame Lib "Cortex.dll" (ByVal highFrame As Integer) As Integer
    Public Declare Function LoadedTracks_SetHighFrameLock Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function LoadedTracks_SetLowFrame Lib "Cortex.dll" (ByVal iLowFrame As Integer) As Integer
    Public Declare Function LoadedTracks_SetLowFrameLock Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function LoadedTracks_SetPlayMode Lib "Cortex.dll" (ByVal iPlayMode As Integer) As Integer
    Public Declare Function LoadedTracks_ShiftAnalogData Lib "Cortex.dll" (ByVal lValue As Integer) As Integer
    Public Declare Function LoadedTracks_ShiftSelectedAnalogChannels Lib "Cortex.dll" (ByVal lValue As Integer) As Integer
    Public Declare Function LoadedTracks_StopPlayAndWait Lib "Cortex.dll" () As Integer
    Public Declare Function LoadedTracks_UnloadAll Lib "Cortex.dll" () As Integer
    Public Declare Function LoadedTracks_ZoomToSelectedRange Lib "Cortex.dll" () As Integer

    Public Declare Function MainDisplay_AnimateFrame3D Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_AutoRotate Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_CenterSelection Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_DefaultView Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' dummy_iActualFrame is still passed on every call. A Declare can leave an argument out only
    ''' when it is declared Optional, as Orion_GetMainMarkerSet's iGroup is.
    ''' </summary>
    Public Declare Function MainDisplay_DrawFrame3D Lib "Cortex.dll" (ByVal dummy_iActualFrame As Integer) As Integer
    Public Declare Function MainDisplay_GetButterflyForces Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetButterflyForcesInterval Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetButterflyLinks Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetButterflyLinksInterval Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetButterflyMarkers Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetButterflyMarkersInterval Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetButterflySegments Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetButterflySegmentsInterval Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetCamTrakDelayEnabled Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetCamTrakDelayFrames Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' nearval and farval are written into the caller's Singles. Only the near value has a setter
    ''' here, MainDisplay_SetNearClip.
    ''' </summary>
    Public Declare Function MainDisplay_GetClipPlanes Lib "Cortex.dll" (ByRef nearval As Single, ByRef farval As Single) As Integer
    Public Declare Function MainDisplay_GetDebugSkinRenderOptions_BindPose Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetDebugSkinRenderOptions_BoneAxis Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetDebugSkinRenderOptions_Bones Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetDebugSkinRenderOptions_Joints Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetDebugSkinRenderOptions_Objects Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetDebugSkinRenderOptions_Skins Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetDebugSkinRenderOptions_Wireframe Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' The option is a DistortionOption number: DISTORTION_OFF 0, DISTORTION_APPLIED_TO_GRAPHICS 1,
    ''' DISTORTION_REMOVED_FROM_VIDEO 2. The enum widens implicitly to Integer for
    ''' MainDisplay_SetDistortionOption, and CType turns this getter's Integer back into the enum
    ''' without a range check.
    ''' </summary>
    Public Declare Function MainDisplay_GetDistortionOption Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetDrawingFieldOfViewDepth Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetForceFactor Lib "Cortex.dll" () As Single
    Public Declare Function MainDisplay_GetFrameNumber Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetKeepCentered Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetSelectedIndex Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetShowLatency Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetShowRigidObjectsInSkins Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_GetStudioCamDrawingFieldOfViewDepth Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' iBefore and iAfter come back through the caller's variables, before first.
    ''' MainDisplay_SetTimeWormFeathering takes the same two by value in the same order.
    ''' </summary>
    Public Declare Function MainDisplay_GetTimeWormFeathering Lib "Cortex.dll" (ByRef iBefore As Integer, ByRef iAfter As Integer) As Integer
    ''' <summary>
    ''' The getter returns an Integer while MainDisplay_SetUnselectedMarsOpacity takes a Single. The
    ''' getter's type cannot hold a fractional value such as 0.5, which the setter can take.
    ''' </summary>
    Public Declare Function MainDisplay_GetUnselectedMarsOpacity Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' iValue goes by value, and six Singles come back through the caller's variables.
    ''' MainDisplay_SetViewParams takes the same seven in the same order by value, so values read
    ''' can be passed straight back.
    ''' </summary>
    Public Declare Function MainDisplay_GetViewParams Lib "Cortex.dll" (ByVal iValue As Integer, ByRef fValue As Single, ByRef fValue2 As Single, ByRef fValue3 As Single, ByRef fValue4 As Single, ByRef fValue5 As Single, ByRef fValue6 As Single) As Integer
    ''' <summary>
    ''' Four window handles go by value, each from a control's Handle, which creates the window if
    ''' it does not exist yet. Each handle stays valid only until its control's window is recreated.
    ''' </summary>
    Public Declare Function MainDisplay_Init Lib "Cortex.dll" (ByVal WindowHandle1 As IntPtr, ByVal WindowHandle2 As IntPtr, ByVal WindowHandle3 As IntPtr, ByVal WindowHandle4 As IntPtr) As Integer
    Public Declare Function MainDisplay_InitResources Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_KeepCentered Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_OrthographicView Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_PanByMouse Lib "Cortex.dll" (ByVal X As Single, ByVal Y As Single) As Integer
    Public Declare Function MainDisplay_PerspectiveView Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_PickNearestMarker Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function MainDisplay_PickNearestObject Lib "Cortex.dll" (ByVal x As Integer, ByVal y As Integer) As Integer
    ''' <summary>
    ''' iPickNames is an Integer array read through a pointer with no length, after the two
    ''' coordinates.
    ''' </summary>
    Public Declare Function MainDisplay_PickNearestOfThese Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iPickNames() As Integer) As Integer
    Public Declare Function MainDisplay_QuickIDMode Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_Release Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_ReleaseFocus Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' MainDisplay_RequestRedraw, RequestRedraw2, RequestRedrawReason and RequestRedrawType all
    ''' take Integers by value. They differ only in name and argument count, so the export called
    ''' decides how each Integer is read.
    ''' </summary>
    Public Declare Function MainDisplay_RequestRedraw Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_RequestRedraw2 Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function MainDisplay_RequestRedrawReason Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_RequestRedrawType Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_Reset Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_ResetViewingParameters Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_RotateByMouse Lib "Cortex.dll" (ByVal X As Single, ByVal Y As Single) As Integer
    Public Declare Function MainDisplay_SetButterflyEnabled Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetButterflyForces Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetButterflyForcesInterval Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetButterflyLinks Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetButterflyLinksInterval Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetButterflyMarkers Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetButterflyMarkersInterval Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetButterflySegments Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetButterflySegmentsInterval Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetCameraPerspective Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' Several MainDisplay_ setters take a Boolean, namely SetCamTrakDelayEnabled, the
    ''' SetDebugSkinRenderOptions_ calls and SetUsingDebugSkinRenderOptions, while their getters
    ''' return Integer. CBool on the Integer result maps any nonzero value to True and 0 to False.
    ''' </summary>
    Public Declare Function MainDisplay_SetCamTrakDelayEnabled Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function MainDisplay_SetCamTrakDelayFrames Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetDebugSkinRenderOptions_BindPose Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function MainDisplay_SetDebugSkinRenderOptions_BoneAxis Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function MainDisplay_SetDebugSkinRenderOptions_Bones Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function MainDisplay_SetDebugSkinRenderOptions_Joints Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function MainDisplay_SetDebugSkinRenderOptions_Objects Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function MainDisplay_SetDebugSkinRenderOptions_Skins Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function MainDisplay_SetDebugSkinRenderOptions_Wireframe Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function MainDisplay_SetDistortionOption Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetDrawingCameraCoverage Lib "Cortex.dll" (ByVal bDraw As Integer) As Integer
    Public Declare Function MainDisplay_SetDrawingCameraRays Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetDrawingCameras Lib "Cortex.dll" (ByVal bValue As Integer) As Integer
    Public Declare Function MainDisplay_SetDrawingCaptureVolume Lib "Cortex.dll" (ByVal bDraw As Integer) As Integer
    Public Declare Function MainDisplay_SetDrawingFieldOfView Lib "Cortex.dll" (ByVal bDraw As Integer) As Integer
    Public Declare Function MainDisplay_SetDrawingFieldOfViewDepth Lib "Cortex.dll" (ByVal iDepth As Integer) As Integer
    Public Declare Function MainDisplay_SetDrawingFloor Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetFocusByMouse Lib "Cortex.dll" (ByVal x As Single, ByVal y As Single) As Integer
    Public Declare Function MainDisplay_SetForceFactor Lib "Cortex.dll" (ByVal scale As Single) As Integer
    Public Declare Function MainDisplay_SetLinkOverride Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetMirroredDisplay Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetNearClip Lib "Cortex.dll" (ByVal fValue As Single) As Integer
    Public Declare Function MainDisplay_SetPane Lib "Cortex.dll" (ByVal iWhich1To4 As Integer) As Integer
    Public Declare Function MainDisplay_SetRelativeViewing Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetStudioCamDrawingFieldOfView Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_SetStudioCamDrawingFieldOfViewDepth Lib "Cortex.dll" (ByVal iSceneDof As Integer) As Integer
    Public Declare Function MainDisplay_SetTimeWormFeathering Lib "Cortex.dll" (ByVal TimeWormFramesBefore As Integer, ByVal TimeWormFramesAfter As Integer) As Integer
    Public Declare Function MainDisplay_SetUnselectedMarsOpacity Lib "Cortex.dll" (ByVal fValue As Single) As Integer
    Public Declare Function MainDisplay_SetUsingDebugSkinRenderOptions Lib "Cortex.dll" (ByVal Visible As Boolean) As Integer
    Public Declare Function MainDisplay_SetViewParams Lib "Cortex.dll" (ByVal iValue As Integer, ByVal fValue As Single, ByVal fValue2 As Single, ByVal fValue3 As Single, ByVal fValue4 As Single, ByVal fValue5 As Single, ByVal fValue6 As Single) As Integer
    Public Declare Function MainDisplay_ShowBackCalculatedTracks Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowCameraCoverageMinCameras Lib "Cortex.dll" (ByVal nCameras As Integer) As Integer
    Public Declare Function MainDisplay_ShowForceplateMoments Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowForceplateNumbers Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowForces Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowHtrData Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowIdentifiedData Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowingLiveData Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_ShowingLoadedTracks Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_ShowLatency Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowLinks Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowMarkerNames Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowMarkerNumbers Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowMarkerSetNames Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' bValue goes as a four-byte BOOL and iValue as an Integer, in that order.
    ''' </summary>
    Public Declare Function MainDisplay_ShowModelPose Lib "Cortex.dll" (ByVal bValue As Boolean, ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowRigidObjectsInSkins Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowScene Lib "Cortex.dll" (ByVal bValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowSkeletonAxes Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowSkeletonShadow Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowSkin Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowSubregions Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowTimeWorms Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowUnidentifiedData Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ShowVirtualMarkers Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MainDisplay_ToggleMarkerNumber Lib "Cortex.dll" (ByVal iCurObjectID As Integer) As Integer
    Public Declare Function MainDisplay_UnzoomToSelected Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_ZoomAll Lib "Cortex.dll" () As Integer
    Public Declare Function MainDisplay_ZoomByMouse Lib "Cortex.dll" (ByVal X As Single, ByVal Y As Single) As Integer
    Public Declare Function MainDisplay_ZoomToSelected Lib "Cortex.dll" () As Integer

    ''' <summary>
    ''' The Marker_ selection calls take one marker index each. Markers_CountSelected,
    ''' Markers_SelectAll and Markers_SelectNone take no argument at all.
    ''' </summary>
    Public Declare Function Marker_IsSelected Lib "Cortex.dll" (ByVal iSelect As Integer) As Integer
    Public Declare Function Marker_SetAsSelected Lib "Cortex.dll" (ByVal iSel As Integer) As Integer
    Public Declare Function Marker_SetSelected Lib "Cortex.dll" (ByVal iSelect As Integer, ByVal bValue As Integer) As Integer
    Public Declare Function Marker_ToggleSelected Lib "Cortex.dll" (ByVal iMarker As Integer) As Integer

    Public Declare Function Markers_CountSelected Lib "Cortex.dll" () As Integer
    Public Declare Function Markers_SelectAll Lib "Cortex.dll" () As Integer
    Public Declare Function Markers_SelectNone Lib "Cortex.dll" () As Integer

    Public Declare Function MarkerSet_ApplyPropTransform Lib "Cortex.dll" (ByVal iMS As Integer, ByVal dTx As Double, ByVal dTy As Double, ByVal dTz As Double, ByVal dRx As Double, ByVal dRy As Double, ByVal dRz As Double) As Integer
    ''' <summary>
    ''' Four Integers go by value: the already-assigned marker set, the new one, then the two
    ''' counts. None are ByRef, so any result comes back only as the Integer return.
    ''' </summary>
    Public Declare Function MarkerSet_AssignToTalonGlove Lib "Cortex.dll" (ByVal iMarkersetAlreadyAssignedToDevice As Integer, ByVal iNewMarkerset As Integer, ByVal num_dofs As Integer, ByVal num_sensors As Integer) As Integer
    Public Declare Function MarkerSet_GetAssignedGloveID Lib "Cortex.dll" (ByVal MainMSIndex As Integer) As Integer
    Public Declare Function MarkerSet_GetCamTrakDevice Lib "Cortex.dll" (ByVal CamTrakerBeingTested As Integer, ByVal sbDevice As StringBuilder) As Integer
    Public Declare Function MarkerSet_GetFilename Lib "Cortex.dll" (ByVal iMarkerSet As Integer, ByVal BVHfilename As StringBuilder) As Integer
    Public Declare Function MarkerSet_GetMergePrefixOption Lib "Cortex.dll" () As Integer
    Public Declare Function MarkerSet_GetName Lib "Cortex.dll" (ByVal markerSet As Integer, ByVal buffer As StringBuilder) As Integer
    Public Declare Function MarkerSet_GetNumberOfMarkers Lib "Cortex.dll" (ByVal iMarkerSet As Integer) As Integer
    Public Declare Function MarkerSet_GetNumberOfSubRegions Lib "Cortex.dll" (ByVal iIndex As Integer) As Integer
    ''' <summary>
    ''' MarkerSet_GetPersonHeight and MarkerSet_GetPersonWeight return Single, while
    ''' MarkerSet_SetPersonHeight and SetPersonWeight take Double. A value read and stored back
    ''' passes through Single precision: 1.8 read as Single becomes 1.79999995231628 when widened to
    ''' Double.
    ''' </summary>
    Public Declare Function MarkerSet_GetPersonHeight Lib "Cortex.dll" () As Single
    Public Declare Function MarkerSet_GetPersonName Lib "Cortex.dll" (ByVal buffer As StringBuilder) As Integer
    Public Declare Function MarkerSet_GetPersonWeight Lib "Cortex.dll" () As Single
    Public Declare Function MarkerSet_GetPropExtraStretch Lib "Cortex.dll" (ByVal iMarkerSet As Integer, ByVal ExtraStretch As Double) As Integer
    Public Declare Function MarkerSet_GetPropIsPrecise Lib "Cortex.dll" (ByVal iMarkerSet As Integer, ByVal IsPrecise As Boolean) As Integer
    Public Declare Function MarkerSet_GetPropMarkerErrorRange Lib "Cortex.dll" (ByVal iMarkerSet As Integer, ByVal iMarker As Integer, ByVal ErrorRange As Double) As Integer
    Public Declare Function MarkerSet_GetPropMarkerMeasuredOffset Lib "Cortex.dll" (ByVal iMS As Integer, ByVal m As Integer, ByVal dValue As Double, ByVal dValue2 As Double, ByVal dValue3 As Double) As Integer
    ''' <summary>
    ''' Rotation and Translation are Double arrays the engine writes through pointers for marker set
    ''' iMarkerSet. MarkerSet_SetPropRotation and MarkerSet_SetPropTranslation take arrays of the
    ''' same kind.
    ''' </summary>
    Public Declare Function MarkerSet_GetPropRotation Lib "Cortex.dll" (ByVal iMarkerSet As Integer, ByVal Rotation() As Double) As Integer
    Public Declare Function MarkerSet_GetPropRotationOrder Lib "Cortex.dll" (ByVal iMarkerSet As Integer) As Integer
    Public Declare Function MarkerSet_GetPropTranslation Lib "Cortex.dll" (ByVal iMarkerSet As Integer, ByVal Translation() As Double) As Integer
    Public Declare Function MarkerSet_GetSkeletonType Lib "Cortex.dll" (ByVal set_num As Integer) As Integer
    Public Declare Function MarkerSet_GetVisible Lib "Cortex.dll" (ByVal iMarkerSet As Integer) As Integer
    Public Declare Function MarkerSet_IsCalcium Lib "Cortex.dll" (ByVal iIndex As Integer) As Integer
    Public Declare Function MarkerSet_IsCamTrak Lib "Cortex.dll" (ByVal iMarkerSet As Integer) As Integer
    Public Declare Function MarkerSet_IsLoaded Lib "Cortex.dll" (ByVal iMarkerSet As Integer) As Integer
    Public Declare Function MarkerSet_IsProp Lib "Cortex.dll" (ByVal iMarkerSet As Integer) As Integer
    ''' <summary>
    ''' iContext goes before iMarkerSet, while MarkerSet_IsProp takes only the marker set.
    ''' </summary>
    Public Declare Function MarkerSet_IsProp_Context Lib "Cortex.dll" (ByVal iContext As Integer, ByVal iMarkerSet As Integer) As Integer
    Public Declare Function MarkerSet_IsPropSkeleton Lib "Cortex.dll" (ByVal iMMS As Integer) As Integer
    Public Declare Function MarkerSet_Max Lib "Cortex.dll" () As Integer
    Public Declare Function MarkerSet_Prop_AddMarkers Lib "Cortex.dll" () As Integer
    Public Declare Function MarkerSet_Prop_RemeasureSelectedMarkers Lib "Cortex.dll" () As Integer
    Public Declare Function MarkerSet_Prop_StartRemeasure Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iMarkerSet As Integer) As Integer
    Public Declare Function MarkerSet_Prop_StopRemeasure Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iMarkerSet As Integer) As Integer
    Public Declare Function MarkerSet_PropOrigin_SnapTo Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MarkerSet_ResetIDs Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal sMarkerSetNameString As String) As Integer
    Public Declare Function MarkerSet_SetMergePrefixOption Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MarkerSet_SetPersonHeight Lib "Cortex.dll" (ByVal SubjectHeight As Double) As Integer
    Public Declare Function MarkerSet_SetPersonName Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function MarkerSet_SetPersonWeight Lib "Cortex.dll" (ByVal SubjectWeight As Double) As Integer
    Public Declare Function MarkerSet_SetPropExtraStretch Lib "Cortex.dll" (ByVal iMarkerSet As Integer, ByVal ExtraStretch As Double) As Integer
    Public Declare Function MarkerSet_SetPropIsPrecise Lib "Cortex.dll" (ByVal iMarkerSet As Integer, ByVal IsPrecise As Boolean) As Integer
    Public Declare Function MarkerSet_SetPropMarkerErrorRange Lib "Cortex.dll" (ByVal iMarkerSet As Integer, ByVal iMarker As Integer, ByVal ErrorRange As Double) As Integer
    Public Declare Function MarkerSet_SetPropMarkerMeasuredOffset Lib "Cortex.dll" (ByVal iMS As Integer, ByVal m As Integer, ByVal dValue As Double, ByVal dValue2 As Double, ByVal dValue3 As Double) As Integer
    Public Declare Function MarkerSet_SetPropRotation Lib "Cortex.dll" (ByVal iMarkerSet As Integer, ByVal Rotation() As Double) As Integer
    Public Declare Function MarkerSet_SetPropRotationOrder Lib "Cortex.dll" (ByVal iMarkerSet As Integer, ByVal AngleOrder As Integer) As Integer
    Public Declare Function MarkerSet_SetPropTranslation Lib "Cortex.dll" (ByVal iMarkerSet As Integer, ByVal Translation() As Double) As Integer
    Public Declare Function MarkerSet_SetVisible Lib "Cortex.dll" (ByVal iMarkerSet As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function MarkerSet_Unload Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    Public Declare Function Midas_GetCameraCaptureRateAsFloat Lib "Cortex.dll" () As Single
    Public Declare Function Midas_GetThreshold Lib "Cortex.dll" (ByVal SelectedCamIndex As Integer) As Integer
    ''' <summary>
    ''' Enabled is an Integer by value after the camera. Midas_SetThreshold2 also puts the camera
    ''' first and the value second, while Midas_SetThreshold takes only the value.
    ''' </summary>
    Public Declare Function Midas_SetCameraEnabledState Lib "Cortex.dll" (ByVal iCamera As Integer, ByVal Enabled As Integer) As Integer
    Public Declare Function Midas_SetThreshold Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Midas_SetThreshold2 Lib "Cortex.dll" (ByVal iCamera As Integer, ByVal iValue As Integer) As Integer

    Public Declare Function MMS_GetEncoderPort Lib "Cortex.dll" (ByVal EncoderPort As StringBuilder) As Integer
    Public Declare Function MMS_GetName Lib "Cortex.dll" (ByVal mmsName As StringBuilder) As Integer
    Public Declare Function MMS_HasCamTrakCal Lib "Cortex.dll" () As Integer
    Public Declare Function MMS_HasTracksData Lib "Cortex.dll" () As Integer
    Public Declare Function MMS_IsSet Lib "Cortex.dll" () As Integer

    Public Declare Function MocapDevices_AssignDeviceToMarkerset Lib "Cortex.dll" (ByVal iNewMarkerset As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function MocapDevices_AssignGloveSensorToModelDof Lib "Cortex.dll" (ByVal iGloveID As Integer, ByVal iDof As Integer, ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function MocapDevices_Enable Lib "Cortex.dll" (ByVal nGloveIDX As Integer, ByVal bPreviousEnabledState As Boolean) As Integer
    ''' <summary>
    ''' buffer receives the pose name for currentIndex, and an Integer follows it by value.
    ''' </summary>
    Public Declare Function MocapDevices_GetCalibrationPoseName Lib "Cortex.dll" (ByVal currentIndex As Integer, ByVal buffer As StringBuilder, ByVal iValue As Integer) As Integer
    Public Declare Function MocapDevices_GetCalMax Lib "Cortex.dll" (ByVal iDeviceID As Integer, ByVal iSensorIndex As Integer, ByVal iSubSensorIndex As Integer) As Double
    Public Declare Function MocapDevices_GetCalMin Lib "Cortex.dll" (ByVal iDeviceID As Integer, ByVal iSensorIndex As Integer, ByVal iSubSensorIndex As Integer) As Double
    Public Declare Function MocapDevices_GetDeviceName Lib "Cortex.dll" (ByVal nGloveIDX As Integer, ByVal GloveNameBuilder As StringBuilder) As Integer
    Public Declare Function MocapDevices_GetDeviceTypeName Lib "Cortex.dll" (ByVal m_lID As Integer, ByVal strName As StringBuilder) As Integer
    Public Declare Function MocapDevices_GetFramesPerSecond Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MocapDevices_GetGloveDofCount Lib "Cortex.dll" (ByVal iDevTypeInd As Integer) As Integer
    Public Declare Function MocapDevices_GetGloveDriverAddress Lib "Cortex.dll" (ByVal nGloveIDX As Integer, ByVal IPAddressBuilder As StringBuilder) As Integer
    Public Declare Function MocapDevices_GetGloveModelSegmentCount Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' iSensor and iFinger come back through the caller's variables for iDof of glove iGloveID.
    ''' MocapDevices_AssignGloveSensorToModelDof takes glove, dof and two more Integers by value.
    ''' </summary>
    Public Declare Function MocapDevices_GetGloveSensorAssignedToModelDof Lib "Cortex.dll" (ByVal iGloveID As Integer, ByVal iDof As Integer, ByRef iSensor As Integer, ByRef iFinger As Integer) As Integer
    Public Declare Function MocapDevices_GetMarkersetAssignedToDevice Lib "Cortex.dll" (ByVal iDevTypeInd As Integer, ByVal bValue As Boolean) As Integer
    ''' <summary>
    ''' The four MocapDevices_GetModelDof getters each write one Double through the caller's
    ''' variable, and the matching setters take it by value, so these values round-trip as Doubles
    ''' without conversion.
    ''' </summary>
    Public Declare Function MocapDevices_GetModelDofCalOffset Lib "Cortex.dll" (ByVal iGloveID As Integer, ByVal iDof As Integer, ByRef dCalOffset As Double) As Integer
    Public Declare Function MocapDevices_GetModelDofCalScale Lib "Cortex.dll" (ByVal iGloveID As Integer, ByVal iDof As Integer, ByRef dCalScale As Double) As Integer
    Public Declare Function MocapDevices_GetModelDofValueAtCalMax Lib "Cortex.dll" (ByVal iGloveID As Integer, ByVal iDof As Integer, ByRef dValueAtMax As Double) As Integer
    Public Declare Function MocapDevices_GetModelDofValueAtCalMin Lib "Cortex.dll" (ByVal iGloveID As Integer, ByVal iDof As Integer, ByRef dValueAtMin As Double) As Integer
    Public Declare Function MocapDevices_GetNumberOfDevices Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function MocapDevices_GetProperty Lib "Cortex.dll" (ByVal GetID As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByVal strValue As StringBuilder) As Integer
    Public Declare Function MocapDevices_GetRootNodeOffset Lib "Cortex.dll" (ByVal iValue As Integer, ByVal arg() As Double) As Integer
    Public Declare Function MocapDevices_GetSensorCalibrated Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iValue3 As Integer, ByVal dValue As Double) As Double
    Public Declare Function MocapDevices_GetSensorName Lib "Cortex.dll" (ByVal iGlove As Integer, ByVal iFinger As Integer, ByVal iSensor As Integer, ByVal strName As StringBuilder) As Integer
    Public Declare Function MocapDevices_GetSensorRaw Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iValue3 As Integer, ByVal dValue As Double) As Double
    Public Declare Function MocapDevices_GetSkeletonDofCount Lib "Cortex.dll" (ByVal gloveID As Integer) As Integer
    Public Declare Function MocapDevices_GetSkeletonDofName Lib "Cortex.dll" (ByVal iGloveID As Integer, ByVal iDof As Integer, ByVal strName As StringBuilder) As Integer
    Public Declare Function MocapDevices_IsConnected Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MocapDevices_IsEnabled Lib "Cortex.dll" (ByVal nGloveIDX As Integer) As Integer
    ''' <summary>
    ''' BVHfilename is a StringBuilder here. A StringBuilder is marshalled in and out, so its text
    ''' reaches the engine and may be replaced by whatever the engine writes back. The same holds
    ''' for MocapDevices_LoadMapping, LoadModel, SaveCalFile and SetDeviceName.
    ''' </summary>
    Public Declare Function MocapDevices_LoadCalibration Lib "Cortex.dll" (ByVal iValue As Integer, ByVal BVHfilename As StringBuilder) As Integer
    Public Declare Function MocapDevices_LoadMapping Lib "Cortex.dll" (ByVal iValue As Integer, ByVal BVHfilename As StringBuilder) As Integer
    Public Declare Function MocapDevices_LoadModel Lib "Cortex.dll" (ByVal gloveID As Integer, ByVal BVHfilename As StringBuilder) As Integer
    Public Declare Function MocapDevices_ManagedLocally Lib "Cortex.dll" (ByVal nGloveIDX As Integer) As Integer
    Public Declare Function MocapDevices_Reset Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MocapDevices_SaveCalFile Lib "Cortex.dll" (ByVal iValue As Integer, ByVal buffer As StringBuilder) As Integer
    Public Declare Function MocapDevices_SetCalibrationFromPose Lib "Cortex.dll" (ByVal iValue As Integer, ByVal id As Integer) As Integer
    ''' <summary>
    ''' MocapDevices_SetCalMax and SetCalMin take three Integers, then a Double.
    ''' MocapDevices_GetCalMax and GetCalMin return the Double for the same three indices.
    ''' </summary>
    Public Declare Function MocapDevices_SetCalMax Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iValue3 As Integer, ByVal dValue As Double) As Integer
    Public Declare Function MocapDevices_SetCalMin Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iValue3 As Integer, ByVal dValue As Double) As Integer
    Public Declare Function MocapDevices_SetDeviceName Lib "Cortex.dll" (ByVal iValue As Integer, ByVal szName As StringBuilder) As Integer
    Public Declare Function MocapDevices_SetModelDofCalOffset Lib "Cortex.dll" (ByVal iGloveID As Integer, ByVal iDof As Integer, ByVal dCalOffset As Double) As Integer
    Public Declare Function MocapDevices_SetModelDofCalScale Lib "Cortex.dll" (ByVal iGloveID As Integer, ByVal iDof As Integer, ByVal dCalScale As Double) As Integer
    Public Declare Function MocapDevices_SetModelDofValueAtCalMax Lib "Cortex.dll" (ByVal iGloveID As Integer, ByVal iDof As Integer, ByVal dValueAtMax As Double) As Integer
    Public Declare Function MocapDevices_SetModelDofValueAtCalMin Lib "Cortex.dll" (ByVal iGloveID As Integer, ByVal iDof As Integer, ByVal dValueAtMin As Double) As Integer
    Public Declare Function MocapDevices_SetRootNodeOffset Lib "Cortex.dll" (ByVal iValue As Integer, ByVal arg() As Double) As Integer
    Public Declare Function MocapDevices_StartCalibration Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MocapDevices_StartDeviceDriver Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MocapDevices_StopCalibration Lib "Cortex.dll" (ByVal iLastGloveID As Integer) As Integer

    Public Declare Function Model_AddLink Lib "Cortex.dll" (ByVal iMarker1 As Integer, ByVal iMarker2 As Integer, ByVal iColor As Integer) As Integer
    ''' <summary>
    ''' Ten arguments: the slot, an ANSI name, the type, three marker indices, three Double offsets
    ''' and a segment index. Model_EditVMdefinition takes the same list, but its first argument is a
    ''' Short, so a value above 32,767 throws OverflowException when converted with CShort.
    ''' </summary>
    Public Declare Function Model_AddVMdefinition Lib "Cortex.dll" (ByVal iNewM As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal strName As String, ByVal iType As Integer, ByVal iOriginMarker As Integer, ByVal iLongMarker As Integer, ByVal iPlaneMarker As Integer, ByVal sx As Double, ByVal sy As Double, ByVal sz As Double, ByVal iSegmentIndex As Integer) As Integer
    Public Declare Function Model_ClearAll Lib "Cortex.dll" () As Integer
    Public Declare Function Model_CreateOrthotrakSkeleton Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, <MarshalAs(UnmanagedType.LPStr)> ByVal szText2 As String) As Integer
    Public Declare Function Model_DeleteAllLinks Lib "Cortex.dll" () As Integer
    Public Declare Function Model_DeleteLink Lib "Cortex.dll" (ByVal iLink As Integer) As Integer
    Public Declare Function Model_DeleteMarker Lib "Cortex.dll" (ByVal iMarker As Integer) As Integer
    Public Declare Function Model_DeleteVMarker Lib "Cortex.dll" (ByVal iVmarker As Integer) As Integer
    Public Declare Function Model_EditVMdefinition Lib "Cortex.dll" (ByVal iNumVmarkers As Short, <MarshalAs(UnmanagedType.LPStr)> ByVal strName As String, ByVal iType As Integer, ByVal iOriginMarker As Integer, ByVal iLongMarker As Integer, ByVal iPlaneMarker As Integer, ByVal sx As Double, ByVal sy As Double, ByVal sz As Double, ByVal iSegmentIndex As Integer) As Integer
    Public Declare Function Model_GetCurrentMarker Lib "Cortex.dll" () As Integer
    Public Declare Function Model_GetFilteringDelay Lib "Cortex.dll" () As Double
    ''' <summary>
    ''' The link's two markers, its colour index and its extra stretch come back through the
    ''' caller's variables. Model_ReplaceLink takes the same values by value in the same order after
    ''' the link index.
    ''' </summary>
    Public Declare Function Model_GetLink Lib "Cortex.dll" (ByVal Index As Integer, ByRef iMarker1 As Integer, ByRef iMarker2 As Integer, ByRef iColorIndex As Integer, ByRef fExtraStretch As Single) As Integer
    Public Declare Function Model_GetLinkMaxLength Lib "Cortex.dll" (ByVal Index As Integer) As Single
    Public Declare Function Model_GetLinkMinLength Lib "Cortex.dll" (ByVal Index As Integer) As Single
    Public Declare Function Model_GetLinkVisible Lib "Cortex.dll" (ByVal Index As Integer) As Integer
    Public Declare Function Model_GetMarkerColor Lib "Cortex.dll" (ByVal iM1 As Integer) As Integer
    Public Declare Function Model_GetMarkerColorIndex Lib "Cortex.dll" (ByVal Index As Integer) As Integer
    Public Declare Function Model_GetMarkerFiltering Lib "Cortex.dll" () As Integer
    Public Declare Function Model_GetMarkerIndex Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strMarker As String) As Integer
    Public Declare Function Model_GetMarkerName Lib "Cortex.dll" (ByVal iM1 As Integer, ByVal MarkerName As StringBuilder) As Integer
    Public Declare Function Model_GetMarkerOptional Lib "Cortex.dll" (ByVal Index As Integer) As Integer
    Public Declare Function Model_GetModelPoseMarker Lib "Cortex.dll" (ByVal iMarker As Integer, ByVal fValue As Single, ByVal fValue2 As Single, ByVal fValue3 As Single) As Integer
    Public Declare Function Model_GetName Lib "Cortex.dll" (ByVal sMODFilename As StringBuilder) As Integer
    Public Declare Function Model_GetNumberOfLinks Lib "Cortex.dll" () As Integer
    Public Declare Function Model_GetNumberOfMarkers Lib "Cortex.dll" () As Integer
    Public Declare Function Model_GetNumberOfVMarkers Lib "Cortex.dll" () As Integer
    Public Declare Function Model_GetRBFiltering Lib "Cortex.dll" () As Integer
    Public Declare Function Model_GetSegmentIndex Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strName As String) As Integer
    Public Declare Function Model_GetSkeletonAngleOrder Lib "Cortex.dll" () As Integer
    Public Declare Function Model_GetSkeletonBoneAxis Lib "Cortex.dll" () As Integer
    Public Declare Function Model_GetSkeletonType Lib "Cortex.dll" () As Integer
    Public Declare Function Model_GetSkinFilename Lib "Cortex.dll" (ByVal sFilename As StringBuilder) As Integer
    Public Declare Function Model_GetSkinTransparency Lib "Cortex.dll" () As Single
    Public Declare Function Model_GetStationaryLimit_Orientation Lib "Cortex.dll" () As Single
    Public Declare Function Model_GetStationaryLimit_Position Lib "Cortex.dll" () As Single
    Public Declare Function Model_GetStationaryLock Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' threshold and onBelowInt come back as Integers, while Model_SetStationaryLock_AutoOnSettings
    ''' takes a Double and a Boolean. The Boolean goes as a four-byte BOOL, and a threshold read
    ''' here widens to Double without loss.
    ''' </summary>
    Public Declare Function Model_GetStationaryLock_AutoOnSettings Lib "Cortex.dll" (ByRef threshold As Integer, ByRef onBelowInt As Integer) As Integer
    Public Declare Function Model_GetStationaryLock_nFramesBack Lib "Cortex.dll" () As Integer
    Public Declare Function Model_GetTemplateType Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' m1, m2 and m3 come back through the caller's variables. Model_GetVMarkerOffsets returns
    ''' three Singles the same way, while Model_AddVMdefinition takes its offsets as Doubles.
    ''' </summary>
    Public Declare Function Model_GetVMarkerMarkers Lib "Cortex.dll" (ByVal iMarker As Integer, ByRef m1 As Integer, ByRef m2 As Integer, ByRef m3 As Integer) As Integer
    Public Declare Function Model_GetVMarkerName Lib "Cortex.dll" (ByVal iMarker As Integer, ByVal sBuf As StringBuilder) As Integer
    Public Declare Function Model_GetVMarkerOffsets Lib "Cortex.dll" (ByVal iMarker As Integer, ByRef sx As Single, ByRef sy As Single, ByRef sz As Single) As Integer
    Public Declare Function Model_GetVMarkerType Lib "Cortex.dll" (ByVal iMarker As Integer) As Integer
    Public Declare Function Model_GetVMJoinDef Lib "Cortex.dll" (ByVal iMarker As Integer, ByVal iDef As Integer, ByRef iType As Integer, ByRef iOriginMarker As Integer, ByRef iLongMarker As Integer, ByRef iPlaneMarker As Integer) As Integer
    Public Declare Function Model_ImportProp Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal sPropFilePath As String) As Integer
    ''' <summary>
    ''' The parameter is named Model_GetNumberOfMarkers, like the function above. Inside a Declare
    ''' the name only labels the Integer, so the value is whatever the caller passes, and
    ''' Skeleton_InsertSegment is declared the same way.
    ''' </summary>
    Public Declare Function Model_InsertMarker Lib "Cortex.dll" (ByVal Model_GetNumberOfMarkers As Integer) As Integer
    Public Declare Function Model_MoveMarkerIndex Lib "Cortex.dll" (ByVal iOld As Integer, ByVal iNew As Integer) As Integer
    Public Declare Function Model_MoveVMarkerIndex Lib "Cortex.dll" (ByVal iOld As Integer, ByVal iNew As Integer) As Integer
    Public Declare Function Model_ReplaceLink Lib "Cortex.dll" (ByVal iLink As Integer, ByVal iMarker1 As Integer, ByVal iMarker2 As Integer, ByVal iColorIndex As Integer, ByVal fDefaultStretch As Single) As Integer
    Public Declare Function Model_SelectAllLinks Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function Model_SelectNone Lib "Cortex.dll" () As Integer
    Public Declare Function Model_SetCurrentLink Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Model_SetFilteringDelay Lib "Cortex.dll" (ByVal dValue As Double) As Integer
    Public Declare Function Model_SetLinkColor Lib "Cortex.dll" (ByVal Index As Integer, ByVal iColor As Integer) As Integer
    Public Declare Function Model_SetLinkFudgeFactor Lib "Cortex.dll" (ByVal Index As Integer, ByVal fExtraStretch As Single) As Integer
    Public Declare Function Model_SetLinkMaxLength Lib "Cortex.dll" (ByVal Index As Integer, ByVal Length As Single) As Integer
    Public Declare Function Model_SetLinkMinLength Lib "Cortex.dll" (ByVal Index As Integer, ByVal Length As Single) As Integer
    Public Declare Function Model_SetLinkVisible Lib "Cortex.dll" (ByVal Index As Integer, ByVal bValue As Boolean) As Integer
    Public Declare Function Model_SetMarkerColorIndex Lib "Cortex.dll" (ByVal Index As Integer, ByVal iColorindex As Integer) As Integer
    Public Declare Function Model_SetMarkerFiltering Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Model_SetMarkerName Lib "Cortex.dll" (ByVal Index As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal strName As String) As Integer
    Public Declare Function Model_SetMarkerOptional Lib "Cortex.dll" (ByVal Index As Integer, ByVal IsOptional As Integer) As Integer
    Public Declare Function Model_SetModelPoseMarker Lib "Cortex.dll" (ByVal iMarker As Integer, ByVal fValue As Single, ByVal fValue2 As Single, ByVal fValue3 As Single) As Integer
    Public Declare Function Model_SetName Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strName As String) As Integer
    Public Declare Function Model_SetRBFiltering Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Model_SetSkeletonAngleOrder Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Model_SetSkeletonBoneAxis Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Model_SetSkeletonType Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Model_SetSkinFilename Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Model_SetSkinTransparency Lib "Cortex.dll" (ByVal fSkinTransparency As Single) As Integer
    Public Declare Function Model_SetStationaryLimit_Orientation Lib "Cortex.dll" (ByVal Val As Single) As Integer
    Public Declare Function Model_SetStationaryLimit_Position Lib "Cortex.dll" (ByVal Val As Single) As Integer
    Public Declare Function Model_SetStationaryLock Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Model_SetStationaryLock_AutoOnSettings Lib "Cortex.dll" (ByVal dValue As Double, ByVal bValue As Boolean) As Integer
    ''' <summary>
    ''' Model_SetStationaryLock_nFramesBack takes a Double, while
    ''' Model_GetStationaryLock_nFramesBack returns an Integer, so a value read and set back widens
    ''' without loss.
    ''' </summary>
    Public Declare Function Model_SetStationaryLock_nFramesBack Lib "Cortex.dll" (ByVal dValue As Double) As Integer
    Public Declare Function Model_SetVMJoinDef Lib "Cortex.dll" (ByVal iProblemMarker As Integer, ByVal iDef As Integer, ByVal iOriginMarker As Integer, ByVal iLongAxisMarker As Integer, ByVal iPlaneMarker As Integer) As Integer
    Public Declare Function Model_SortThisLink Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Model_TemplateExists Lib "Cortex.dll" (ByVal iTemplateType As Integer) As Integer

    Public Declare Function ModelControl_GetNumberOfSegments Lib "Cortex.dll" () As Integer
    Public Declare Function ModelControl_GetNumberOfSkinNodes Lib "Cortex.dll" () As Integer
    Public Declare Function ModelControl_GetSegmentName Lib "Cortex.dll" (ByVal Index As Integer, ByVal SegmentName As StringBuilder) As Integer
    ''' <summary>
    ''' index goes by value and the name comes back in sbText. parent and AngleOrder come back
    ''' through the caller's Integers, and pHTR and pGTR are Single arrays written through pointers
    ''' with no lengths, so both are sized before the call.
    ''' </summary>
    Public Declare Function ModelControl_GetSkinNode Lib "Cortex.dll" (ByVal index As Integer, ByVal sbText As StringBuilder, ByRef parent As Integer, ByRef AngleOrder As Integer, ByVal pHTR() As Single, ByVal pGTR() As Single) As Integer
    Public Declare Function ModelControl_GetSkinScaleToData Lib "Cortex.dll" () As Integer
    Public Declare Function ModelControl_GetSkinUseInverseGlobalScale Lib "Cortex.dll" () As Integer
    Public Declare Function ModelControl_GetSkinUsingGPU Lib "Cortex.dll" () As Integer
    Public Declare Function ModelControl_SetSkinScaleToData Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function ModelControl_SetSkinUseInverseGlobalScale Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer

    Public Declare Function MQ16_Add Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' MQ16_GetProperty and MQ16_SetProperty take an Integer index and an ANSI property name, then
    ''' a VARIANT: ByRef for get and by value for set.
    ''' </summary>
    Public Declare Function MQ16_GetProperty Lib "Cortex.dll" (ByVal Index As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByRef vValue As Object) As Integer
    Public Declare Function MQ16_Remove Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function MQ16_SetProperty Lib "Cortex.dll" (ByVal Index As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByVal vValue As Object) As Integer

    Public Declare Function Nail_ChangeSubRegionIndex Lib "Cortex.dll" (ByVal iOld As Integer, ByVal iNew As Integer) As Integer
    ''' <summary>
    ''' iMarker, the two unnamed Singles, z and fMaxErr come back through the caller's variables for
    ''' one attachment of one region. Nail_SetMaxErrorForSubRegionMarker sets only the last of
    ''' these.
    ''' </summary>
    Public Declare Function Nail_GetMarkerInSubRegion Lib "Cortex.dll" (ByVal iRegion As Integer, ByVal iAttachment As Integer, ByRef iMarker As Integer, ByRef fValue As Single, ByRef fValue2 As Single, ByRef z As Single, ByRef fMaxErr As Single) As Integer
    Public Declare Function Nail_GetNumberOfMarkersInSubRegion Lib "Cortex.dll" (ByVal iSubset As Integer) As Integer
    Public Declare Function Nail_GetNumberOfSubRegions Lib "Cortex.dll" () As Integer
    Public Declare Function Nail_GetSubRegionName Lib "Cortex.dll" (ByVal iSubset As Integer, ByVal sNewName As StringBuilder) As Integer
    Public Declare Function Nail_GetSubRegionOrigin Lib "Cortex.dll" (ByVal iSubset As Integer, ByRef fValue As Single, ByRef fValue2 As Single, ByRef fValue3 As Single) As Integer
    Public Declare Function Nail_InsertSubRegion Lib "Cortex.dll" (ByVal numRB As Integer) As Integer
    Public Declare Function Nail_RemoveSubRegion Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Nail_SetMaxErrorForSubRegionMarker Lib "Cortex.dll" (ByVal iRegion As Integer, ByVal iAttachment As Integer, ByVal fValue As Single) As Integer
    Public Declare Function Nail_SetSubRegionName Lib "Cortex.dll" (ByVal iSubset As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Nail_ToggleMarkerInSubRegion Lib "Cortex.dll" (ByVal iRegion As Integer, ByVal iMarker As Integer) As Integer

    ''' <summary>
    ''' OGL_CreateBinding takes a window handle and returns an IntPtr. OGL_DestroyBinding takes that
    ''' IntPtr back as RenderHandle, and DrawRuler at the end of the module also takes a
    ''' RenderHandle first.
    ''' </summary>
    Public Declare Function OGL_CreateBinding Lib "Cortex.dll" (ByVal hHandle As IntPtr) As IntPtr
    Public Declare Function OGL_DestroyBinding Lib "Cortex.dll" (ByVal RenderHandle As IntPtr) As Integer

    ''' <summary>
    ''' The arguments are iValue, the ANSI path, sErrorMessage as a caller-sized buffer for text,
    ''' and iValue2.
    ''' </summary>
    Public Declare Function Orion_AdditionalCapture_CanBeLoaded Lib "Cortex.dll" (ByVal iValue As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal sFilePath As String, ByVal sErrorMessage As StringBuilder, ByVal iValue2 As Integer) As Integer
    Public Declare Function Orion_AdditionalCapture_Count Lib "Cortex.dll" (ByVal iFile As Integer) As Integer
    ''' <summary>
    ''' Each AdditionalCapture call with a Handle takes an IntPtr from
    ''' Orion_AdditionalCapture_GetHandle or Orion_AdditionalCapture_Load.
    ''' Orion_AdditionalCapture_Unload takes one back after an Integer.
    ''' </summary>
    Public Declare Function Orion_AdditionalCapture_GetFileName Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal strFileName As StringBuilder) As Integer
    Public Declare Function Orion_AdditionalCapture_GetHandle Lib "Cortex.dll" (ByVal iFile As Integer, ByVal iCapture As Integer) As IntPtr
    Public Declare Function Orion_AdditionalCapture_GetLiveStartEvent Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal strLiveStartEvent As StringBuilder) As Integer
    Public Declare Function Orion_AdditionalCapture_GetLiveStartFrame Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    ''' <summary>
    ''' fX, fY and fZ come back through the caller's Singles. Orion_AdditionalCapture_SetOffset3d
    ''' takes the same three by value after the handle.
    ''' </summary>
    Public Declare Function Orion_AdditionalCapture_GetOffset3d Lib "Cortex.dll" (ByVal Handle As IntPtr, ByRef fX As Single, ByRef fY As Single, ByRef fZ As Single) As Integer
    Public Declare Function Orion_AdditionalCapture_GetOpacity Lib "Cortex.dll" (ByVal Handle As IntPtr) As Single
    Public Declare Function Orion_AdditionalCapture_GetPostEndEvent Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal strPostEndEvent As StringBuilder) As Integer
    Public Declare Function Orion_AdditionalCapture_GetPostEndFrame Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function Orion_AdditionalCapture_GetPostStartEvent Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal strPostStartEvent As StringBuilder) As Integer
    Public Declare Function Orion_AdditionalCapture_GetPostStartFrame Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    ''' <summary>
    ''' fR, fG and fB come back as Singles, and SetShadeColor takes three Singles. Color.FromArgb
    ''' needs Integers from 0 to 255, so components given as fractions of 1 are scaled first: 0.5
    ''' times 255 is 127.5, which CInt rounds to 128.
    ''' </summary>
    Public Declare Function Orion_AdditionalCapture_GetShadeColor Lib "Cortex.dll" (ByVal Handle As IntPtr, ByRef fR As Single, ByRef fG As Single, ByRef fB As Single) As Integer
    Public Declare Function Orion_AdditionalCapture_GetShadeColorEnabled Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function Orion_AdditionalCapture_GetTriggerMode Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    ''' <summary>
    ''' iContext goes by value after the handle. Orion_AdditionalCapture_SetVisible3d adds a Boolean
    ''' after the same two.
    ''' </summary>
    Public Declare Function Orion_AdditionalCapture_GetVisible3d Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal iContext As Integer) As Integer
    Public Declare Function Orion_AdditionalCapture_Load Lib "Cortex.dll" (ByVal iValue As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal sFilePath As String) As IntPtr
    Public Declare Function Orion_AdditionalCapture_LoadList Lib "Cortex.dll" (ByVal iValue As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Orion_AdditionalCapture_SaveList Lib "Cortex.dll" (ByVal iValue As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Orion_AdditionalCapture_SetAsActive Lib "Cortex.dll" (ByVal pCapture As IntPtr) As Integer
    Public Declare Function Orion_AdditionalCapture_SetLiveStartEvent Lib "Cortex.dll" (ByVal Handle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Orion_AdditionalCapture_SetLiveStartFrame Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal iValue As Integer) As Integer
    Public Declare Function Orion_AdditionalCapture_SetOffset3d Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal fX As Single, ByVal fY As Single, ByVal fZ As Single) As Integer
    Public Declare Function Orion_AdditionalCapture_SetOpacity Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal fValue As Single) As Integer
    Public Declare Function Orion_AdditionalCapture_SetPostEndEvent Lib "Cortex.dll" (ByVal Handle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Orion_AdditionalCapture_SetPostEndFrame Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal iValue As Integer) As Integer
    Public Declare Function Orion_AdditionalCapture_SetPostStartEvent Lib "Cortex.dll" (ByVal Handle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Orion_AdditionalCapture_SetPostStartFrame Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal iValue As Integer) As Integer
    Public Declare Function Orion_AdditionalCapture_SetShadeColor Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal r As Single, ByVal g As Single, ByVal fValue As Single) As Integer
    Public Declare Function Orion_AdditionalCapture_SetShadeColorEnabled Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal bValue As Boolean) As Integer
    Public Declare Function Orion_AdditionalCapture_SetTriggerMode Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal iValue As Integer) As Integer
    Public Declare Function Orion_AdditionalCapture_SetVisible3d Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal iContext As Integer, ByVal bValue As Boolean) As Integer
    Public Declare Function Orion_AdditionalCapture_Unload Lib "Cortex.dll" (ByVal iValue As Integer, ByVal p As IntPtr) As Integer
    Public Declare Function Orion_AddMarkerSet Lib "Cortex.dll" (ByVal iValue As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal strFullPath As String) As Integer
    Public Declare Function Orion_ClearCaptureFilename Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Orion_ClearLoadedSetupFileName Lib "Cortex.dll" () As Integer
    Public Declare Function Orion_FindMarkerSetIndexByFileName Lib "Cortex.dll" (ByVal nMode As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal FileName As String) As Integer
    Public Declare Function Orion_FindMarkerSetIndexByName Lib "Cortex.dll" (ByVal iValue As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal LastMMS As String) As Integer
    Public Declare Function Orion_GetAddHtrEnabled Lib "Cortex.dll" () As Integer
    Public Declare Function Orion_GetCaptureFilename Lib "Cortex.dll" (ByVal iValue As Integer, ByVal strFilename As StringBuilder) As Integer
    Public Declare Function Orion_GetLoadedSetupFileName Lib "Cortex.dll" (ByVal sbSetupFileName As StringBuilder) As Integer
    ''' <summary>
    ''' iGroup is Optional with a default of 0, so a call giving only iContext passes 0 as the
    ''' second argument. The default is compiled into each call site, not read from here at run
    ''' time.
    ''' </summary>
    Public Declare Function Orion_GetMainMarkerSet Lib "Cortex.dll" (ByVal iContext As Integer, Optional ByVal iGroup As Integer = 0) As Integer
    Public Declare Function Orion_GetMarkerSetFileName Lib "Cortex.dll" (ByVal iCapContext As Integer, ByVal iMMS As Integer, ByVal sFile As StringBuilder) As Integer
    Public Declare Function Orion_GetMarkerSetName Lib "Cortex.dll" (ByVal iCapContext As Integer, ByVal iMainMarkerSet As Integer, ByVal MarkerSetName As StringBuilder) As Integer
    ''' <summary>
    ''' Orion_GetMetaData takes no buffer size, so sb must be sized beforehand.
    ''' Orion_GetMetaDataLength below takes the same two ANSI strings and returns an Integer, and
    ''' the marshaller already adds one character for the terminator to whatever Capacity is set.
    ''' </summary>
    Public Declare Function Orion_GetMetaData Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal CapFileName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByVal sb As StringBuilder) As Integer
    Public Declare Function Orion_GetMetaDataLength Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal CapFileName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Orion_GetNumberOfMarkerSets Lib "Cortex.dll" (ByVal iCapContext As Integer) As Integer
    Public Declare Function Orion_GetRelativeFolder Lib "Cortex.dll" (ByVal iFolder As Integer, ByVal folder As StringBuilder) As Integer
    Public Declare Function Orion_GetSingleMSLegacyNamingEnabled Lib "Cortex.dll" () As Integer
    Public Declare Function Orion_GetSystemSetupFileName Lib "Cortex.dll" (ByVal calFilename As StringBuilder, ByVal iValue As Integer) As Integer
    Public Declare Function Orion_Live_CaptureIsLoaded Lib "Cortex.dll" () As Integer
    Public Declare Function Orion_Live_CloseCapture Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Orion_Live_LoadCapture Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strCaptureFile As String, ByVal bLoadCal As Integer) As Integer
    Public Declare Function Orion_LoadSetup Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal fileName As String, ByVal iValue As Integer, ByVal nSetupFileStructVersion As Integer) As Integer
    Public Declare Function Orion_MarkerSetIsEdited Lib "Cortex.dll" (ByVal iContext As Integer, ByVal MSet As Integer) As Integer
    Public Declare Function Orion_MarkerSetIsLoaded Lib "Cortex.dll" (ByVal iValue As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Orion_MergeCapture_Add Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal capFile As String, ByVal frameOffset As Integer) As Integer
    Public Declare Function Orion_MergeCapture_Clear Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' bufCap goes alongside buf, so passing buf.Capacity tells the engine how much room it has.
    ''' The marshaller's buffer is Capacity plus one characters, which leaves room for the
    ''' terminator.
    ''' </summary>
    Public Declare Function Orion_MergeCapture_Merge Lib "Cortex.dll" (ByVal buf As StringBuilder, ByVal bufCap As Integer) As Integer
    Public Declare Function Orion_MoveMarkerSet Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iMarkerSet As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function Orion_NewMarkerSet Lib "Cortex.dll" (ByVal iValue As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByVal opt As Integer) As Integer
    Public Declare Function Orion_PickNearestMarkerSet Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iValue3 As Integer) As Integer
    Public Declare Function Orion_Post_CaptureIsEdited Lib "Cortex.dll" (ByVal bManifestInt As Integer, ByVal bMarkerSetsInt As Integer, ByVal bDataInt As Integer) As Integer
    Public Declare Function Orion_Post_CaptureIsLoaded Lib "Cortex.dll" () As Integer
    Public Declare Function Orion_Post_CloseCapture Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function Orion_Post_HaveMarkerSetData Lib "Cortex.dll" (ByVal iMarkerSet As Integer) As Integer
    Public Declare Function Orion_Post_LoadCapture Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strCaptureFile As String, ByVal bLoadCal As Integer) As Integer
    Public Declare Function Orion_Post_MarkerSetHasSkeletonData Lib "Cortex.dll" (ByVal iMainMarkerSetId As Integer) As Integer
    ''' <summary>
    ''' Options is passed by reference to both getter and setter, so its layout must match the
    ''' engine's. Orion_Post_Package_PushOptions and Orion_Post_Package_PopOptions take nothing.
    ''' </summary>
    Public Declare Function Orion_Post_Package_GetOptions Lib "Cortex.dll" (ByRef Options As DataTypes.sPackageCaptureOptions) As Integer
    Public Declare Function Orion_Post_Package_PopOptions Lib "Cortex.dll" () As Integer
    Public Declare Function Orion_Post_Package_PushOptions Lib "Cortex.dll" () As Integer
    Public Declare Function Orion_Post_Package_SetOptions Lib "Cortex.dll" (ByRef Options As DataTypes.sPackageCaptureOptions) As Integer
    Public Declare Function Orion_Post_PackageCapture Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    ''' <summary>
    ''' numWarnings comes back through the caller's Integer alongside the return value.
    ''' </summary>
    Public Declare Function Orion_Post_ReplaceTracks Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByRef numWarnings As Integer) As Integer
    Public Declare Function Orion_Post_SaveCapture Lib "Cortex.dll" () As Integer
    Public Declare Function Orion_Post_SaveCaptureAs Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    ''' <summary>
    ''' arg is a DataTypes.sTrimCaptureOptions passed by reference, so its layout must match the
    ''' engine's. strCapFileName goes in front as ANSI.
    ''' </summary>
    Public Declare Function Orion_Post_TrimCapture Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strCapFileName As String, ByRef arg As DataTypes.sTrimCaptureOptions) As Integer
    Public Declare Function Orion_QuickProp Lib "Cortex.dll" (ByVal iValue As Integer, ByVal opt As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Orion_RemoveAllMarkerSets Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Orion_RemoveMainMarkerSet Lib "Cortex.dll" (ByVal iSet As Integer) As Integer
    Public Declare Function Orion_RemoveMarkerSet Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iMarkerSet As Integer) As Integer
    Public Declare Function Orion_RemoveMarkerSetByFileName Lib "Cortex.dll" (ByVal iValue As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal sMarkerSetPath As String) As Integer
    ''' <summary>
    ''' bForceReload is a four-byte BOOL at the end, after two Integers and an ANSI path.
    ''' </summary>
    Public Declare Function Orion_ReplaceMarkerSet Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iOtherMS As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal fileName As String, ByVal bForceReload As Boolean) As Integer
    Public Declare Function Orion_SaveMarkerSet Lib "Cortex.dll" (ByVal iContext As Integer, ByVal iMarkerSet As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal fileName As String) As Integer
    Public Declare Function Orion_SaveSetup Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strCalName As String, ByVal iValue As Integer) As Integer
    Public Declare Function Orion_SetAddHtrEnabled Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function Orion_SetMainMarkerSet Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iNextMS As Integer) As Integer
    Public Declare Function Orion_SetMarkerSetName Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iMarkerSet As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal strName As String) As Integer
    ''' <summary>
    ''' Three ANSI strings come first, then an Integer. All three strings share a type, so the
    ''' compiler does not check their order.
    ''' </summary>
    Public Declare Function Orion_SetMetaData Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, <MarshalAs(UnmanagedType.LPStr)> ByVal szText2 As String, <MarshalAs(UnmanagedType.LPStr)> ByVal sSelected As String, ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' iFolder goes by value and the folder as ANSI. Orion_GetRelativeFolder returns the folder
    ''' through a StringBuilder for the same index.
    ''' </summary>
    Public Declare Function Orion_SetRelativeFolder Lib "Cortex.dll" (ByVal iFolder As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal cleaned As String) As Integer
    Public Declare Function Orion_SetSingleMSLegacyNamingEnabled Lib "Cortex.dll" (ByVal bEnabled As Integer) As Integer

    Public Declare Function OrVelAndAcc_SetDifference Lib "Cortex.dll" (ByVal iDiff As Integer) As Integer

    Public Declare Function Popups_GetQuietMode Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Handle is a window handle by value, and reading a form's Handle property creates its window
    ''' on first access.
    ''' </summary>
    Public Declare Function Popups_SetParentWindow Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function Popups_SetQuietMode Lib "Cortex.dll" (ByVal NewMode As Integer) As Integer

    Public Declare Function PoseID_DeleteModelPose Lib "Cortex.dll" () As Integer
    Public Declare Function PoseID_ModelPoseExists Lib "Cortex.dll" () As Integer
    Public Declare Function PoseID_ModifyTemplate Lib "Cortex.dll" () As Integer
    Public Declare Function PoseID_SetActive Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function PoseID_SetActorPose Lib "Cortex.dll" () As Integer
    Public Declare Function PoseID_SetModelPose Lib "Cortex.dll" () As Integer

    Public Declare Function Post_AnalyzeTemplate Lib "Cortex.dll" () As Integer
    Public Declare Function Post_AutoID Lib "Cortex.dll" () As Integer
    Public Declare Function Post_bVMsHaveBeenCalculated Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Post_CalcSkeleton Lib "Cortex.dll" (ByVal bMainMarkerSetOnly As Integer) As Integer
    Public Declare Function Post_CalculateVMarkers Lib "Cortex.dll" (ByVal bMainMarkerSetOnly As Integer) As Integer
    Public Declare Function Post_CleanUnnamed Lib "Cortex.dll" () As Integer
    Public Declare Function Post_Copy Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' iTemplateType, iLo and iHi go by value in that order. Post_ExtendTemplate, Post_MeasureProp
    ''' and Post_UpdatePropMeasurement take three Integers in the same order.
    ''' </summary>
    Public Declare Function Post_CreateTemplate Lib "Cortex.dll" (ByVal iTemplateType As Integer, ByVal iLo As Integer, ByVal iHi As Integer) As Integer
    Public Declare Function Post_CutInside Lib "Cortex.dll" () As Integer
    Public Declare Function Post_CutOutside Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' The second parameter is named LoadedTracks_GetNumberOfFrames, like the function. Within the
    ''' Declare it only labels an Integer, so the caller passes the number itself, for instance the
    ''' result of calling that function. Post_DeleteDataOutsideVolume has the same shape.
    ''' </summary>
    Public Declare Function Post_DeleteArtificialData Lib "Cortex.dll" (ByVal iStartFrame As Integer, ByVal LoadedTracks_GetNumberOfFrames As Integer) As Integer
    Public Declare Function Post_DeleteDataOutsideVolume Lib "Cortex.dll" (ByVal iStartFrame As Integer, ByVal LoadedTracks_GetNumberOfFrames As Integer) As Integer
    Public Declare Function Post_DeleteShortSnippets Lib "Cortex.dll" (ByVal nFramesSnippetLength As Integer) As Integer
    Public Declare Function Post_DeleteUnnamed Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Four Integers go in pairs: a marker number and its flag, then the second marker and its
    ''' flag. Each flag belongs to the marker before it, so the pairs must stay together.
    ''' </summary>
    Public Declare Function Post_ExchangeMarkers Lib "Cortex.dll" (ByVal iMarkerNum1 As Integer, ByVal bIsUnamed1 As Integer, ByVal iMarkerNum2 As Integer, ByVal bIsUnamed2 As Integer) As Integer
    Public Declare Function Post_ExportFBX Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, <MarshalAs(UnmanagedType.LPStr)> ByVal szText2 As String) As Integer
    Public Declare Function Post_ExtendTemplate Lib "Cortex.dll" (ByVal iTemplateType As Integer, ByVal iLo As Integer, ByVal iHi As Integer) As Integer
    Public Declare Function Post_FilterAll Lib "Cortex.dll" (ByVal iFilterType As Integer, ByVal fValue As Single) As Integer
    Public Declare Function Post_GetRangeHi Lib "Cortex.dll" () As Integer
    Public Declare Function Post_GetRangeLo Lib "Cortex.dll" () As Integer
    Public Declare Function Post_GetRenderCalciumDuringCalc Lib "Cortex.dll" () As Integer
    Public Declare Function Post_GetSlotName Lib "Cortex.dll" (ByVal Index As Integer, ByVal sbNameSpace As StringBuilder) As Integer
    ''' <summary>
    ''' Four marker indices go by value, and the three offsets come back through the caller's
    ''' Singles.
    ''' </summary>
    Public Declare Function Post_GetSnapToOffsets Lib "Cortex.dll" (ByVal iSnapToMarker As Integer, ByVal iOriginMarker As Integer, ByVal iLongAxisMarker As Integer, ByVal iPlaneMarker As Integer, ByRef fLongAxisOffset As Single, ByRef fPlaneOffset As Single, ByRef fPerpOffset As Single) As Integer
    Public Declare Function Post_GetValidateJoins Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Post_GRF_Filter_Butterworth_GetCutoff returns a Single and SetCutoff takes a Double. A value
    ''' read and set back widens without change, but one set and read back is narrowed to Single.
    ''' </summary>
    Public Declare Function Post_GRF_Filter_Butterworth_GetCutoff Lib "Cortex.dll" () As Single
    Public Declare Function Post_GRF_Filter_Butterworth_SetCutoff Lib "Cortex.dll" (ByVal Cutoff As Double) As Integer
    Public Declare Function Post_GRF_Filter_GCV_GetSplineOrder Lib "Cortex.dll" () As Integer
    Public Declare Function Post_GRF_Filter_GCV_SetSplineOrder Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Post_GRF_Filter_GetMethod Lib "Cortex.dll" () As Integer
    Public Declare Function Post_GRF_Filter_SetMethod Lib "Cortex.dll" (ByVal Method As Integer) As Integer
    Public Declare Function Post_HideMarkers Lib "Cortex.dll" () As Integer
    Public Declare Function Post_Join_6D Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function Post_JoinAll Lib "Cortex.dll" (ByVal iType As Integer, ByVal MaxGapSize As Integer) As Integer
    Public Declare Function Post_JoinRigidBody Lib "Cortex.dll" () As Integer
    Public Declare Function Post_JoinVirtual Lib "Cortex.dll" (ByVal iMarker As Integer, ByVal iDef As Integer) As Integer
    Public Declare Function Post_JoinVirtual_Multiple Lib "Cortex.dll" () As Integer
    Public Declare Function Post_LoadRawFiles Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFilename As String, ByVal iValue As Integer) As Integer
    Public Declare Function Post_MakeUnnamed Lib "Cortex.dll" () As Integer
    Public Declare Function Post_MarkerIsHidden Lib "Cortex.dll" (ByVal Index As Integer) As Integer
    Public Declare Function Post_MeasureProp Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iLo As Integer, ByVal iHi As Integer) As Integer
    Public Declare Function Post_NoSelectedFrames Lib "Cortex.dll" () As Integer
    Public Declare Function Post_Paste Lib "Cortex.dll" () As Integer
    Public Declare Function Post_PoseID Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Post_RectifyLinkages Lib "Cortex.dll" () As Integer
    Public Declare Function Post_RectifySolidObject Lib "Cortex.dll" () As Integer
    Public Declare Function Post_RefineSolverModel Lib "Cortex.dll" () As Integer
    Public Declare Function Post_RetrackAll Lib "Cortex.dll" (ByVal nFramesTest As Integer) As Integer
    ''' <summary>
    ''' bBasePosition is a four-byte BOOL here, while Post_SaveHtr_GetBasePositionOption and
    ''' Post_SaveHtr_SetBasePositionOption carry the option as an Integer.
    ''' </summary>
    Public Declare Function Post_SaveHtr Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFileName As String, ByVal bBasePosition As Boolean) As Integer
    Public Declare Function Post_SaveHtr_GetBasePositionOption Lib "Cortex.dll" () As Integer
    Public Declare Function Post_SaveHtr_SetBasePositionOption Lib "Cortex.dll" (ByVal iBasePosition As Integer) As Integer
    Public Declare Function Post_SaveHtr_SetRotationOrder Lib "Cortex.dll" (ByVal iRotationOrder As Integer) As Integer
    ''' <summary>
    ''' Four Integers go by value: what to search for, two unnamed values, and a direction, in that
    ''' order.
    ''' </summary>
    Public Declare Function Post_Search Lib "Cortex.dll" (ByVal iWhatToSearchFor As Integer, ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iDir As Integer) As Integer
    Public Declare Function Post_SetRangeHi Lib "Cortex.dll" (ByVal iInitialSelectedFrame As Integer) As Integer
    Public Declare Function Post_SetRangeLo Lib "Cortex.dll" (ByVal iInitialSelectedFrame As Integer) As Integer
    Public Declare Function Post_SetRenderCalciumDuringCalc Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function Post_SetStopIt Lib "Cortex.dll" (ByVal bStopIt As Integer) As Integer
    Public Declare Function Post_SetValidateJoins Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Post_SmartRectify Lib "Cortex.dll" () As Integer
    Public Declare Function Post_StabalizeSelectedMarkers Lib "Cortex.dll" (ByVal iSegName As Integer) As Integer
    Public Declare Function Post_Template_UseAllMarkers Lib "Cortex.dll" (ByVal bValue As Integer) As Integer
    Public Declare Function Post_TemplateID Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Post_TemplateRectify Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' Cluster_eps is a Single and Cluster_MinPts an Integer, both by value, so a fractional eps
    ''' keeps its fraction but MinPts does not.
    ''' </summary>
    Public Declare Function Post_TrackClusters Lib "Cortex.dll" (ByVal Cluster_eps As Single, ByVal Cluster_MinPts As Integer) As Integer
    Public Declare Function Post_Undo Lib "Cortex.dll" () As Integer
    Public Declare Function Post_UnhideMarkers Lib "Cortex.dll" () As Integer
    Public Declare Function Post_UpdatePropMeasurement Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iLo As Integer, ByVal iHi As Integer) As Integer
    Public Declare Function Post_WriteAnbFile_AllFrames Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal fileName As String) As Integer
    Public Declare Function Post_WriteAnbFile_SelectedFrames Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFilename As String) As Integer

    Public Declare Function PostTimeCode_GetStandard Lib "Cortex.dll" () As Integer

    Public Declare Function PostTrigger_Allocate Lib "Cortex.dll" () As Integer
    Public Declare Function PostTrigger_GetMaxFileSize Lib "Cortex.dll" () As Integer
    Public Declare Function PostTrigger_GetMaxFrames Lib "Cortex.dll" () As Integer
    Public Declare Function PostTrigger_SetMaxFileSize Lib "Cortex.dll" (ByVal nPostTriggerMaxFileSize As Integer) As Integer
    Public Declare Function PostTrigger_SetMaxFrames Lib "Cortex.dll" (ByVal nPostTriggerMaxFrames As Integer) As Integer

    Public Declare Function PostUndo_GetActive Lib "Cortex.dll" () As Integer
    Public Declare Function PostUndo_GetNumberAvailable Lib "Cortex.dll" () As Integer
    Public Declare Function PostUndo_Reset Lib "Cortex.dll" () As Integer
    Public Declare Function PostUndo_SetActive Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    Public Declare Function Project_ExportedMergedFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFileName As String) As Integer
    Public Declare Function Project_GetCameraEnabledFlag Lib "Cortex.dll" (ByVal iCamera As Integer) As Integer
    Public Declare Function Project_GetNumberOfCameras Lib "Cortex.dll" () As Integer
    Public Declare Function Project_GetUnits Lib "Cortex.dll" (ByVal GroupName As StringBuilder) As Integer
    Public Declare Function Project_GetUpAxis Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' strFilename goes as ANSI. Project_Save takes its path the same way, and each returns only an
    ''' Integer.
    ''' </summary>
    Public Declare Function Project_Load Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFilename As String) As Integer
    Public Declare Function Project_Save Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFileName As String) As Integer
    Public Declare Function Project_SetCollectionName Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal str As String) As Integer
    Public Declare Function Project_SetCollectionNumber Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    Public Declare Function ProjectFile_GetNumberOfCameras Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szCustomCalFileName As String) As Integer
    Public Declare Function ProjectFile_IsCompatible Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal fileName As String) As Integer

    Public Declare Function Raptor_GetFocusEnable Lib "Cortex.dll" () As Integer
    Public Declare Function Raptor_GetGSMargin Lib "Cortex.dll" (ByVal iFirstCamera As Integer) As Integer
    Public Declare Function Raptor_GetGSMinPixel Lib "Cortex.dll" (ByVal iFirstCamera As Integer) As Integer
    Public Declare Function Raptor_GetGSVizMode Lib "Cortex.dll" (ByVal iFirstCamera As Integer) As Integer
    Public Declare Function Raptor_GetHardwareMode Lib "Cortex.dll" (ByVal iFirstCamera As Integer) As Integer
    Public Declare Function Raptor_GetOvalLimit Lib "Cortex.dll" (ByVal iFirstCamera As Integer) As Integer
    Public Declare Function Raptor_RequestGrayscaleImage Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Raptor_SetFocusEnable Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Raptor_SetFocusingCamera Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' Raptor_SetGSMargin, SetGSMinPixel and SetOvalLimit take the value first and the camera
    ''' second, while their getters take only iFirstCamera. Raptor_SetGSVizMode and
    ''' Raptor_SetHardwareMode take two unnamed Integers.
    ''' </summary>
    Public Declare Function Raptor_SetGSMargin Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iCamera As Integer) As Integer
    Public Declare Function Raptor_SetGSMinPixel Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iCamera As Integer) As Integer
    Public Declare Function Raptor_SetGSVizMode Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function Raptor_SetHardwareMode Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function Raptor_SetOvalLimit Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iCamera As Integer) As Integer
    Public Declare Function Raptor_StartFocusing Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    Public Declare Function Raptor12_QC Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    ''' <summary>
    ''' Raptor4SyncOut_GetCorrection returns a Single and Raptor4SyncOut_SetCorrection takes one, so
    ''' the correction round-trips unchanged.
    ''' </summary>
    Public Declare Function Raptor4SyncOut_GetCorrection Lib "Cortex.dll" () As Single
    Public Declare Function Raptor4SyncOut_SetCorrection Lib "Cortex.dll" (ByVal correction As Single) As Integer

    Public Declare Function RawData_GetSource Lib "Cortex.dll" () As Integer
    Public Declare Function RawData_SetSource Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    Public Declare Function RawFiles_GetSpeedOption Lib "Cortex.dll" () As Integer
    Public Declare Function RawFiles_SetSpeedOption Lib "Cortex.dll" (ByVal nSimSpeed As Integer) As Integer

    Public Declare Function Recording_GetFrameCount Lib "Cortex.dll" () As Integer
    Public Declare Function Recording_IsOkayToStart Lib "Cortex.dll" () As Integer
    Public Declare Function Recording_IsStarted Lib "Cortex.dll" () As Integer
    Public Declare Function Recording_Start Lib "Cortex.dll" () As Integer
    Public Declare Function Recording_Stop Lib "Cortex.dll" () As Integer

    Public Declare Function Retarget_Create Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Retarget_Exists Lib "Cortex.dll" () As Integer
    Public Declare Function Retarget_GetShowRetarget Lib "Cortex.dll" () As Integer
    Public Declare Function Retarget_SetShowRetarget Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Retarget_SwapMarkerSets Lib "Cortex.dll" () As Integer

    Public Declare Function RigidSubset_GetIsUnique Lib "Cortex.dll" (ByVal iSubset As Integer) As Integer
    ''' <summary>
    ''' bValue goes as a four-byte BOOL, while RigidSubset_GetIsUnique returns an Integer.
    ''' </summary>
    Public Declare Function RigidSubset_SetIsUnique Lib "Cortex.dll" (ByVal iSubset As Integer, ByVal bValue As Boolean) As Integer

    ''' <summary>
    ''' Each RtAna_ call has a variant ending in 2 that adds an ANSI DeviceName in front of the
    ''' channel. The plain variants take the channel first.
    ''' </summary>
    Public Declare Function RtAna_AnalogOutputSetVoltage Lib "Cortex.dll" (ByVal iChannel As Integer, ByVal voltage As Double) As Integer
    Public Declare Function RtAna_AnalogOutputSetVoltage2 Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal DeviceName As String, ByVal iChannel As Integer, ByVal voltage As Double) As Integer
    Public Declare Function RtAna_DigitalOutputIsOn Lib "Cortex.dll" (ByVal iChannel As Integer) As Integer
    Public Declare Function RtAna_DigitalOutputIsOn2 Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal DeviceName As String, ByVal iChannel As Integer) As Integer
    Public Declare Function RtAna_DigitalOutputOff Lib "Cortex.dll" (ByVal iChannel As Integer) As Integer
    Public Declare Function RtAna_DigitalOutputOff2 Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal DeviceName As String, ByVal iChannel As Integer) As Integer
    Public Declare Function RtAna_DigitalOutputOn Lib "Cortex.dll" (ByVal iChannel As Integer) As Integer
    Public Declare Function RtAna_DigitalOutputOn2 Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal DeviceName As String, ByVal iChannel As Integer) As Integer

    Public Declare Function SceneControl_GetFile Lib "Cortex.dll" (ByVal strFile As StringBuilder) As Integer
    Public Declare Function SceneControl_GetOrientation Lib "Cortex.dll" (ByVal dValue As Double, ByVal dValue2 As Double, ByVal dValue3 As Double) As Integer
    Public Declare Function SceneControl_GetOrigin Lib "Cortex.dll" (ByVal dValue As Double, ByVal dValue2 As Double, ByVal dValue3 As Double) As Integer
    Public Declare Function SceneControl_SetFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFile As String) As Integer
    Public Declare Function SceneControl_SetOrientation Lib "Cortex.dll" (ByVal dValue As Double, ByVal dValue2 As Double, ByVal dValue3 As Double) As Integer
    Public Declare Function SceneControl_SetOrigin Lib "Cortex.dll" (ByVal dValue As Double, ByVal dValue2 As Double, ByVal dValue3 As Double) As Integer

    ''' <summary>
    ''' SDK2_GetCamTrakDecimalPlaces returns a Double and SDK2_SetCamTrakDecimalPlaces takes one, so
    ''' that pair matches. SDK2_GetFrameReduction returns an Integer while SDK2_SetFrameReduction
    ''' takes a Double.
    ''' </summary>
    Public Declare Function SDK2_GetCamTrakDecimalPlaces Lib "Cortex.dll" () As Double
    Public Declare Function SDK2_GetCamTrakDecimalPlacesEnabled Lib "Cortex.dll" () As Integer
    Public Declare Function SDK2_GetEnabled Lib "Cortex.dll" () As Integer
    Public Declare Function SDK2_GetFrameReduction Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' The ports are Integers, wider than the 0 to 65535 a TCP or UDP port can take, so these
    ''' declarations do not limit the range.
    ''' </summary>
    Public Declare Function SDK2_GetGeneralRequestPort Lib "Cortex.dll" () As Integer
    Public Declare Function SDK2_GetMaxHops Lib "Cortex.dll" () As Integer
    Public Declare Function SDK2_GetMulticastPort Lib "Cortex.dll" () As Integer
    Public Declare Function SDK2_GetNicCard Lib "Cortex.dll" (ByRef nLength As Integer) As Integer
    Public Declare Function SDK2_SetCamTrakDecimalPlaces Lib "Cortex.dll" (ByVal dValue As Double) As Integer
    Public Declare Function SDK2_SetCamTrakDecimalPlacesEnabled Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function SDK2_SetEnabled Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SDK2_SetFrameReduction Lib "Cortex.dll" (ByVal dValue As Double) As Integer
    Public Declare Function SDK2_SetGeneralRequestPort Lib "Cortex.dll" (ByVal portNumber As Integer) As Integer
    Public Declare Function SDK2_SetMaxHops Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SDK2_SetMulticastPort Lib "Cortex.dll" (ByVal portNumber As Integer) As Integer
    Public Declare Function SDK2_SetNicCard Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal address As String) As Integer

    Public Declare Function Segment_GetCurrent Lib "Cortex.dll" () As Integer
    Public Declare Function Segment_IsSelected Lib "Cortex.dll" (ByVal iTempSelection As Integer) As Integer
    Public Declare Function Segment_SetAsSelected Lib "Cortex.dll" (ByVal iSegment As Integer) As Integer
    Public Declare Function Segment_SetSelected Lib "Cortex.dll" (ByVal iGridRow As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function Segment_ToggleSelected Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    ''' <summary>
    ''' The three markers come back through the caller's Integers. Segro_SetSegmentMarkers takes
    ''' three markers by value after the segment, and Segro_SetSegment takes a name, three markers
    ''' and three Single rotations.
    ''' </summary>
    Public Declare Function Segro_GetSegmentMarkers Lib "Cortex.dll" (ByVal Index As Integer, ByRef iOriginMarker As Integer, ByRef iLongAxisMarker As Integer, ByRef iPlaneAxisMarker As Integer) As Integer
    Public Declare Function Segro_GetSegmentOffsets Lib "Cortex.dll" (ByVal iSegment As Integer, ByRef fRotateX As Single, ByRef fRotateY As Single, ByRef z As Single) As Integer
    Public Declare Function Segro_SetSegment Lib "Cortex.dll" (ByVal Index As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal strName As String, ByVal iOriginMarker As Integer, ByVal iLongAxisMarker As Integer, ByVal iPlaneAxisMarker As Integer, ByVal fRotateX As Single, ByVal fRotateY As Single, ByVal fRotateZ As Single) As Integer
    Public Declare Function Segro_SetSegmentMarkers Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal iNewM1 As Integer, ByVal iOldM2 As Integer, ByVal iOldM3 As Integer) As Integer
    ''' <summary>
    ''' Segro_SetSegmentOffsets returns a Single, not an Integer like most setters, and the declared
    ''' return type must stay Single for the right register to be read.
    ''' </summary>
    Public Declare Function Segro_SetSegmentOffsets Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal xOff As Single, ByVal yOff As Single, ByVal z As Single) As Single

    Public Declare Function SelectRect_3D_Finish Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function SelectRect_3D_Start Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function SelectRect_3D_Stretch Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer

    Public Declare Function SetSave_ADD Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetSave_ANB Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetSave_AVI Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetSave_C3D Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetSave_CGV Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetSave_DIFF Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' The value is a Double here, matching GetSave_Duration, which returns a Double.
    ''' </summary>
    Public Declare Function SetSave_Duration Lib "Cortex.dll" (ByVal iValue As Double) As Integer
    Public Declare Function SetSave_EMG Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetSave_EVT Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetSave_Filename Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal fileName As String) As Integer
    Public Declare Function SetSave_GTR Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' bValue goes as a four-byte BOOL. SetSave_PostTriggerMode is the only SetSave_ setter taking
    ''' a Boolean; the rest take Integers, except Duration, which takes a Double, and Filename,
    ''' which takes an ANSI string.
    ''' </summary>
    Public Declare Function SetSave_PostTriggerMode Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function SetSave_TRB Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetSave_TRC Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetSave_UseExternalTrigger Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetSave_VCX Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetSave_WAV Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    Public Declare Function Skeleton_CreateFromSkin Lib "Cortex.dll" () As Integer
    Public Declare Function Skeleton_DeleteModel Lib "Cortex.dll" () As Integer
    Public Declare Function Skeleton_DeleteSegment Lib "Cortex.dll" (ByVal iSegment As Integer) As Integer
    Public Declare Function Skeleton_GetNumberOfSegments Lib "Cortex.dll" () As Integer
    Public Declare Function Skeleton_GetSegmentName Lib "Cortex.dll" (ByVal iFirstSegmentFound As Integer, ByVal strSegmentName As StringBuilder) As Integer
    Public Declare Function Skeleton_GetSegmentParent Lib "Cortex.dll" (ByVal iSegment As Integer) As Integer
    Public Declare Function Skeleton_GetUndoBufferSize Lib "Cortex.dll" () As Integer
    Public Declare Function Skeleton_InsertSegment Lib "Cortex.dll" (ByVal Skeleton_GetNumberOfSegments As Integer) As Integer
    Public Declare Function Skeleton_IsCalcium Lib "Cortex.dll" () As Integer
    Public Declare Function Skeleton_IsHybrid Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' The Boolean return is read as a four-byte BOOL, so any nonzero value becomes True.
    ''' Skeleton_IsSegmentNameValid returns the same way and takes a Boolean after the name.
    ''' </summary>
    Public Declare Function Skeleton_IsSegmentNameUsed Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Boolean
    Public Declare Function Skeleton_IsSegmentNameValid Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, ByVal bValue As Boolean) As Boolean
    Public Declare Function Skeleton_RefitByGlobalScale Lib "Cortex.dll" () As Integer
    Public Declare Function Skeleton_SetFillInTheGaps Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function Skeleton_SetSegmentName Lib "Cortex.dll" (ByVal Index As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function Skeleton_SetSegmentParent Lib "Cortex.dll" (ByVal Index As Integer, ByVal Parent As Integer) As Integer
    Public Declare Function Skeleton_Undo Lib "Cortex.dll" () As Integer

    ''' <summary>
    ''' SkyInterop_GetCommandToExecute and SkyInterop_GetScriptToExecute return text through
    ''' caller-sized StringBuilders.
    ''' </summary>
    Public Declare Function SkyInterop_GetCommandToExecute Lib "Cortex.dll" (ByVal sbCommand As StringBuilder) As Integer
    Public Declare Function SkyInterop_GetScriptToExecute Lib "Cortex.dll" (ByVal sbScript As StringBuilder) As Integer
    ''' <summary>
    ''' bReturn goes as a four-byte BOOL, and varReturn as a VARIANT built from whatever boxed type
    ''' the caller passes.
    ''' </summary>
    Public Declare Function SkyInterop_SetCommandReturn Lib "Cortex.dll" (ByVal bReturn As Boolean, <MarshalAs(UnmanagedType.Struct)> ByVal varReturn As Object) As Integer

    Public Declare Function Solver_AttachMarker Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal iGridRow As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function Solver_AttachSelectedMarkers Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function Solver_ChangeUnits Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szUnits As String) As Integer
    Public Declare Function Solver_CommitChangesToModel Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' fpSnapVector is a Double array written through a pointer, after the segment and an Integer.
    ''' </summary>
    Public Declare Function Solver_ComputeSnapToValues Lib "Cortex.dll" (ByVal iSegment As Integer, ByVal iValue As Integer, ByVal fpSnapVector() As Double) As Integer
    Public Declare Function Solver_ExportMotionFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szFilename As String) As Integer
    ''' <summary>
    ''' m_CalciumInfo is a DataTypes.SolverModelInfo passed by reference, so its layout must match
    ''' what the engine writes.
    ''' </summary>
    Public Declare Function Solver_GetModelInfo Lib "Cortex.dll" (ByRef m_CalciumInfo As DataTypes.SolverModelInfo) As Integer
    ''' <summary>
    ''' Index is a VB Long, a 64-bit value, unlike the Integer indices elsewhere; an Integer
    ''' argument widens to it implicitly. Solver_SetSegment takes a Long too, while
    ''' Solver_SetSegment_Preview takes an Integer.
    ''' </summary>
    Public Declare Function Solver_GetSegment Lib "Cortex.dll" (ByVal Index As Long, ByRef sSolverSegment As DataTypes.SolverSegment) As Integer
    Public Declare Function Solver_GetUnitsFactor Lib "Cortex.dll" () As Double
    Public Declare Function Solver_ReadModFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szFilename As String) As Integer
    Public Declare Function Solver_ScaleModel Lib "Cortex.dll" (ByVal NewScaleFactor As Double) As Integer
    Public Declare Function Solver_SetAccuracyOption Lib "Cortex.dll" (ByVal fValue As Single) As Integer
    Public Declare Function Solver_SetFootContactOption Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Solver_SetJointLimitsOption Lib "Cortex.dll" (ByVal bUseJointLimits As Integer) As Integer
    Public Declare Function Solver_SetMatrixMethod Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Solver_SetSegment Lib "Cortex.dll" (ByVal Index As Long, ByRef sSolverSegment As DataTypes.SolverSegment) As Integer
    Public Declare Function Solver_SetSegment_Preview Lib "Cortex.dll" (ByVal iSeg As Integer, ByRef arg As DataTypes.SolverSegment) As Integer
    ''' <summary>
    ''' NewLength is a Double and bAdjustChildren an Integer flag, after the segment index.
    ''' </summary>
    Public Declare Function Solver_SetSegmentLength Lib "Cortex.dll" (ByVal Index As Integer, ByVal NewLength As Double, ByVal bAdjustChildren As Integer) As Integer
    Public Declare Function Solver_WriteModFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szFilename As String) As Integer
    ''' <summary>
    ''' Two ANSI strings go in order: the marker-set file name, then the model file name.
    ''' </summary>
    Public Declare Function Solver_WriteModFileFromMarkerSetFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal mstrFileNameNoPath As String, <MarshalAs(UnmanagedType.LPStr)> ByVal modFileName As String) As Integer

    Public Declare Function Sounds_GetQuietMode Lib "Cortex.dll" () As Integer
    Public Declare Function Sounds_SetQuietMode Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    Public Declare Function Streaming_GetUseVMFill Lib "Cortex.dll" () As Integer
    Public Declare Function Streaming_GetValidateJoins Lib "Cortex.dll" () As Integer
    Public Declare Function Streaming_SetValidateJoins Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function Streaming_UseVMFill Lib "Cortex.dll" (ByVal bEnabled As Integer) As Integer

    Public Declare Function SubRegion_IsSelected Lib "Cortex.dll" (ByVal iSubset As Integer) As Integer
    Public Declare Function SubRegion_SetSelected Lib "Cortex.dll" (ByVal iSubset As Integer, ByVal iValue As Integer) As Integer

    Public Declare Function System_DumpSolverLog Lib "Cortex.dll" () As Integer
    Public Declare Function System_GetAbsMaxNumberOfCameras Lib "Cortex.dll" () As Integer
    Public Declare Function System_GetAbsMinNumberOfCameras Lib "Cortex.dll" () As Integer
    Public Declare Function System_GetBuildDate Lib "Cortex.dll" (ByVal BuildDateSB As StringBuilder) As Integer
    Public Declare Function System_GetMaxNumberOfCameras Lib "Cortex.dll" () As Integer
    Public Declare Function System_GetNumberOfMarkerSlots Lib "Cortex.dll" () As Integer
    Public Declare Function System_SetMaxNumberOfCameras Lib "Cortex.dll" (ByVal nMaxCameras As Integer) As Integer
    Public Declare Function System_SetNumberOfMarkerSlots Lib "Cortex.dll" (ByVal nMarkerSlots As Integer) As Integer
    Public Declare Function System_ToggleSolverLogEnabled Lib "Cortex.dll" () As Integer

    Public Declare Function Template_CompleteFrames Lib "Cortex.dll" (ByVal iLo As Integer, ByVal iHi As Integer) As Integer

    ''' <summary>
    ''' Two StringBuilders come back at once, both caller-sized. TemplateControl_SetLinkStretchParm
    ''' takes the same two as ANSI strings in the same order.
    ''' </summary>
    Public Declare Function TemplateControl_GetLinkStretchParm Lib "Cortex.dll" (ByVal strGetBadSearchUsesFrame As StringBuilder, ByVal strGetNewID As StringBuilder) As Integer
    Public Declare Function TemplateControl_ResetIds Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function TemplateControl_SetLinkStretchParm Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strBadSearchFrame As String, <MarshalAs(UnmanagedType.LPStr)> ByVal strNewId As String) As Integer

    Public Declare Function Threads_GetCalcSkeleton Lib "Cortex.dll" () As Integer
    Public Declare Function Threads_GetCalcSkeletonCount Lib "Cortex.dll" () As Integer
    Public Declare Function Threads_GetDetectEvents Lib "Cortex.dll" () As Integer
    Public Declare Function Threads_GetIdentifying Lib "Cortex.dll" () As Integer
    Public Declare Function Threads_GetIdentifyingCount Lib "Cortex.dll" () As Integer
    Public Declare Function Threads_GetRawDataCount Lib "Cortex.dll" () As Integer
    Public Declare Function Threads_GetTracking Lib "Cortex.dll" () As Integer
    Public Declare Function Threads_GetTrackingCount Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Info is a ThreadInfo structure passed by reference and written for index iValue, so its
    ''' layout must match the engine's.
    ''' </summary>
    Public Declare Function Threads_GetUsageInfo Lib "Cortex.dll" (ByVal iValue As Integer, ByRef Info As ThreadInfo) As Integer
    Public Declare Function Threads_PossiblyPause Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' The Threads_Set calls take bEnabled as an Integer, so a Boolean passed through CInt arrives
    ''' as -1. The Threads_Get calls return Integers.
    ''' </summary>
    Public Declare Function Threads_SetCalcSkeleton Lib "Cortex.dll" (ByVal bEnabled As Integer) As Integer
    Public Declare Function Threads_SetDetectEvents Lib "Cortex.dll" (ByVal bEnabled As Integer) As Integer
    Public Declare Function Threads_SetIdentifying Lib "Cortex.dll" (ByVal bEnabled As Integer) As Integer
    Public Declare Function Threads_SetTracking Lib "Cortex.dll" (ByVal bEnabled As Integer) As Integer
    Public Declare Function Threads_StartCollecting Lib "Cortex.dll" () As Integer
    Public Declare Function Threads_StopCollecting Lib "Cortex.dll" () As Integer

    ''' <summary>
    ''' iFrame goes by value, the text comes back in TimeS, and an Integer follows by value.
    ''' </summary>
    Public Declare Function TimeCode_Frames2String Lib "Cortex.dll" (ByVal iFrame As Integer, ByVal TimeS As StringBuilder, ByVal iValue As Integer) As Integer
    Public Declare Function TimeCode_GetLiveModeStandard Lib "Cortex.dll" () As Integer
    Public Declare Function TimeCode_GetOffset Lib "Cortex.dll" () As Integer
    Public Declare Function TimeCode_SetLiveModeStandard Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    ''' <summary>
    ''' hHandle is a window handle, followed by two four-byte BOOLs.
    ''' </summary>
    Public Declare Function TimeLines_Display Lib "Cortex.dll" (ByVal hHandle As IntPtr, ByVal bValue As Boolean, ByVal bValue2 As Boolean) As Integer
    Public Declare Function TimeLines_Init Lib "Cortex.dll" (ByVal hHandle As IntPtr) As Integer

    ''' <summary>
    ''' The TrackControl_ getters and setters match in type pair by pair: Singles for prediction
    ''' error, residual, speed and separation, and Integers for minimum cameras and the
    ''' shape-analysis flag.
    ''' </summary>
    Public Declare Function TrackControl_GetMaxPredErr Lib "Cortex.dll" () As Single
    Public Declare Function TrackControl_GetMaxRes Lib "Cortex.dll" () As Single
    Public Declare Function TrackControl_GetMaxSpeed Lib "Cortex.dll" () As Single
    Public Declare Function TrackControl_GetMinCameras Lib "Cortex.dll" () As Integer
    Public Declare Function TrackControl_GetMinSeparation Lib "Cortex.dll" () As Single
    Public Declare Function TrackControl_GetShapeAnalysisFlag Lib "Cortex.dll" () As Integer
    Public Declare Function TrackControl_SetMaxPredErr Lib "Cortex.dll" (ByVal fValue As Single) As Integer
    Public Declare Function TrackControl_SetMaxRes Lib "Cortex.dll" (ByVal fValue As Single) As Integer
    Public Declare Function TrackControl_SetMaxSpeed Lib "Cortex.dll" (ByVal fValue As Single) As Integer
    Public Declare Function TrackControl_SetMinCameras Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function TrackControl_SetMinSeparation Lib "Cortex.dll" (ByVal fValue As Single) As Integer
    Public Declare Function TrackControl_SetShapeAnalysisFlag Lib "Cortex.dll" (ByVal Index As Integer) As Integer

    ''' <summary>
    ''' Three Booleans go as four-byte BOOLs. All share one type, so the compiler does not check
    ''' their order.
    ''' </summary>
    Public Declare Function TrackFileOutput_UpdateParams Lib "Cortex.dll" (ByVal bValue As Boolean, ByVal bValue2 As Boolean, ByVal bValue3 As Boolean) As Integer

    Public Declare Function TwoDDisplay_DeleteAllMasks Lib "Cortex.dll" (ByVal bSelectedCamerasOnly As Integer) As Integer
    Public Declare Function TwoDDisplay_DeleteMask Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' iMarkerSet is ByRef, so the engine receives the address of the caller's Integer and can
    ''' change it, while iValue goes by value.
    ''' </summary>
    Public Declare Function TwoDDisplay_DrawFrame Lib "Cortex.dll" (ByRef iMarkerSet As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function TwoDDisplay_FinishNewRectangle Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal i2dAction As Integer) As Integer
    Public Declare Function TwoDDisplay_GetClickedCamera Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function TwoDDisplay_Init Lib "Cortex.dll" (ByVal iWindow As IntPtr) As Integer
    Public Declare Function TwoDDisplay_Pan Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function TwoDDisplay_PanEnd Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function TwoDDisplay_PanStart Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function TwoDDisplay_Release Lib "Cortex.dll" () As Integer
    Public Declare Function TwoDDisplay_ResetAllCamerasGreyscaleRegion Lib "Cortex.dll" () As Integer
    Public Declare Function TwoDDisplay_ResetAllCamerasZoom Lib "Cortex.dll" () As Integer
    Public Declare Function TwoDDisplay_ResetSelectedCameraGreyscaleRegion Lib "Cortex.dll" () As Integer
    Public Declare Function TwoDDisplay_ResetSelectedCameraZoom Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' The TwoDDisplay_ display setters take Booleans as four-byte BOOLs, except
    ''' SetShowBrightnessValues, SetShowMinMaxLineValues and SetShowThresholdValues, which take an
    ''' Integer named show.
    ''' </summary>
    Public Declare Function TwoDDisplay_SetBlobDisplayOption Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function TwoDDisplay_SetGreyscaleAroundCentroid Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function TwoDDisplay_SetInfoPixel Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function TwoDDisplay_SetShowBackCalcCentroids Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function TwoDDisplay_SetShowBrightnessValues Lib "Cortex.dll" (ByVal show As Integer) As Integer
    Public Declare Function TwoDDisplay_SetShowCentroidNames Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function TwoDDisplay_SetShowCentroidNumbers Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function TwoDDisplay_SetShowCentroids Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    ''' <summary>
    ''' ShowGrid goes as a four-byte BOOL and GridSize as an Integer, in that order.
    ''' </summary>
    Public Declare Function TwoDDisplay_SetShowGrid Lib "Cortex.dll" (ByVal ShowGrid As Boolean, ByVal GridSize As Integer) As Integer
    Public Declare Function TwoDDisplay_SetShowMinMaxLineValues Lib "Cortex.dll" (ByVal show As Integer) As Integer
    Public Declare Function TwoDDisplay_SetShowPixelInfo Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function TwoDDisplay_SetShowRawCentroids Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function TwoDDisplay_SetShowSnapshots Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function TwoDDisplay_SetShowThresholdValues Lib "Cortex.dll" (ByVal show As Integer) As Integer
    Public Declare Function TwoDDisplay_SetShowVolumeFloor Lib "Cortex.dll" (ByVal bValue As Boolean) As Integer
    Public Declare Function TwoDDisplay_StartNewRectangle Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function TwoDDisplay_StretchNewRectangle Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function TwoDDisplay_TakeSnapshots Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function TwoDDisplay_UpdateSelection Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iValue3 As Integer) As Integer
    Public Declare Function TwoDDisplay_Zoom Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iValue3 As Integer) As Integer
    Public Declare Function TwoDDisplay_ZoomToGreyscaleRegion Lib "Cortex.dll" () As Integer
    Public Declare Function TwoDDisplay_ZoomToOneToOne Lib "Cortex.dll" () As Integer

    Public Declare Function UMarker_GetCurrent Lib "Cortex.dll" () As Integer
    Public Declare Function UMarker_GetName Lib "Cortex.dll" (ByVal iIndex As Integer, ByVal sBuf As StringBuilder) As Integer
    Public Declare Function UMarker_IsSelected Lib "Cortex.dll" (ByVal iIndex As Integer) As Integer
    Public Declare Function UMarker_SetSelected Lib "Cortex.dll" (ByVal iCurObjectID As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function UMarker_ToggleSelected Lib "Cortex.dll" (ByVal nVertIndex As Integer) As Integer

    ''' <summary>
    ''' UserCalculation_Create returns an IntPtr from an ANSI string and an Integer.
    ''' UserCalculation_Destroy takes one back, and UserCalculation_GetHandle returns one by index.
    ''' </summary>
    Public Declare Function UserCalculation_Create Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal str As String, ByVal iValue As Integer) As IntPtr
    Public Declare Function UserCalculation_Destroy Lib "Cortex.dll" (ByVal ptrCalculation As IntPtr) As Integer
    Public Declare Function UserCalculation_GetCount Lib "Cortex.dll" () As Integer
    Public Declare Function UserCalculation_GetFileName Lib "Cortex.dll" (ByVal calchandle As IntPtr, ByVal cal As StringBuilder) As Integer
    Public Declare Function UserCalculation_GetHandle Lib "Cortex.dll" (ByVal calcIndex As Integer) As IntPtr
    Public Declare Function UserCalculation_GetIndex Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal str As String) As Integer
    ''' <summary>
    ''' UserCalculation_GetLeftOperandHandle and UserCalculation_GetRightOperandHandle return
    ''' further IntPtrs from a calculation's handle. UserCalculation_InitializeLeftOperand and
    ''' InitializeRightOperand take a calculation's handle with an Integer.
    ''' </summary>
    Public Declare Function UserCalculation_GetLeftOperandHandle Lib "Cortex.dll" (ByVal calchandle As IntPtr) As IntPtr
    ''' <summary>
    ''' psz is a ByRef VARIANT whatever its name, and it comes back converted to an Object like the
    ''' other property getters.
    ''' </summary>
    Public Declare Function UserCalculation_GetProperty Lib "Cortex.dll" (ByVal Handle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByRef psz As Object) As Integer
    Public Declare Function UserCalculation_GetRightOperandHandle Lib "Cortex.dll" (ByVal calchandle As IntPtr) As IntPtr
    Public Declare Function UserCalculation_InitializeLeftOperand Lib "Cortex.dll" (ByVal ptrCalculation As IntPtr, ByVal iValue As Integer) As Integer
    Public Declare Function UserCalculation_InitializeRightOperand Lib "Cortex.dll" (ByVal ptrCalculation As IntPtr, ByVal iValue As Integer) As Integer
    Public Declare Function UserCalculation_Load Lib "Cortex.dll" () As Integer
    Public Declare Function UserCalculation_LoadLocal Lib "Cortex.dll" () As Integer
    Public Declare Function UserCalculation_MoveDown Lib "Cortex.dll" (ByVal ptrCalculation As IntPtr) As Integer
    Public Declare Function UserCalculation_MoveUp Lib "Cortex.dll" (ByVal ptrCalculation As IntPtr) As Integer
    ''' <summary>
    ''' szText2 is a by-value VARIANT whatever its name, so the boxed type passed decides what the
    ''' engine receives.
    ''' </summary>
    Public Declare Function UserCalculation_SetProperty Lib "Cortex.dll" (ByVal Handle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, <MarshalAs(UnmanagedType.Struct)> ByVal szText2 As Object) As Integer

    Public Declare Function UserGraphs_AddPage Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_CalculateDataVariables_Post Lib "Cortex.dll" (ByVal iFrame As Integer) As Integer
    Public Declare Function UserGraphs_Clear Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_DeleteGraph Lib "Cortex.dll" (ByVal iSelectedGraph As Integer) As Integer
    Public Declare Function UserGraphs_DeletePage Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_DeleteSeries Lib "Cortex.dll" (ByVal iSelectedGraph As Integer, ByVal iSelectedSeries As Integer) As Integer
    Public Declare Function UserGraphs_DeSelectPage Lib "Cortex.dll" (ByVal iSelectedPage As Integer) As Integer
    Public Declare Function UserGraphs_DoubleClick Lib "Cortex.dll" (ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function UserGraphs_ExtendNormalRange Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_ExtendNormalRangeForAllSelectedPages Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_GetDrawCycles Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_GetGraphIndex Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' vRetVal comes back as a VARIANT converted to an Object for page iPage.
    ''' UserGraphs_SetPageForGetProperty also takes a page number as an Integer.
    ''' </summary>
    Public Declare Function UserGraphs_GetGraphPageProperty Lib "Cortex.dll" (ByVal iPage As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByRef vRetVal As Object) As Integer
    Public Declare Function UserGraphs_GetGraphProperty Lib "Cortex.dll" (ByVal iGraph As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByRef varProperty As Object) As Integer
    Public Declare Function UserGraphs_GetHighFrame Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_GetLowFrame Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_GetNumberOfGraphPages Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_GetNumberOfGraphs Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_GetNumberOfSeries Lib "Cortex.dll" (ByVal iGraph As Integer) As Integer
    Public Declare Function UserGraphs_GetPageIndex Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_GetProperty Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByRef varName As Object) As Integer
    Public Declare Function UserGraphs_GetRectangle Lib "Cortex.dll" (ByVal iGraph As Integer, ByRef left As Integer, ByRef right As Integer, ByRef top As Integer, ByRef bottom As Integer) As Integer
    Public Declare Function UserGraphs_GetSeriesDataVariableHandle Lib "Cortex.dll" (ByVal iGraph As Integer, ByVal iSeriesIndex As Integer) As IntPtr
    Public Declare Function UserGraphs_GetSeriesProperty Lib "Cortex.dll" (ByVal iGraph As Integer, ByVal iSeries As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByRef varProperty As Object) As Integer
    ''' <summary>
    ''' The four statistics calls and UserGraphs_GetSeriesValue take page, graph and series in that
    ''' order, with GetSeriesValue adding a frame, and all return Singles.
    ''' </summary>
    Public Declare Function UserGraphs_GetSeriesStatistics_Maximum Lib "Cortex.dll" (ByVal iPage As Integer, ByVal iGraph As Integer, ByVal iSeries As Integer) As Single
    Public Declare Function UserGraphs_GetSeriesStatistics_Mean Lib "Cortex.dll" (ByVal iPage As Integer, ByVal iGraph As Integer, ByVal iSeries As Integer) As Single
    Public Declare Function UserGraphs_GetSeriesStatistics_Minimum Lib "Cortex.dll" (ByVal iPage As Integer, ByVal iGraph As Integer, ByVal iSeries As Integer) As Single
    Public Declare Function UserGraphs_GetSeriesStatistics_StdDev Lib "Cortex.dll" (ByVal iPage As Integer, ByVal iGraph As Integer, ByVal iSeries As Integer) As Single
    Public Declare Function UserGraphs_GetSeriesValue Lib "Cortex.dll" (ByVal iPage As Integer, ByVal iGraph As Integer, ByVal iSeries As Integer, ByVal iFrame As Integer) As Single
    Public Declare Function UserGraphs_GetValueByMouse Lib "Cortex.dll" (ByVal iX As Integer, ByVal iY As Integer) As Double
    Public Declare Function UserGraphs_InitializeSeriesDataVariable Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iValue3 As Integer) As Integer
    Public Declare Function UserGraphs_InsertEmptyGraphFrame Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_InsertGraph Lib "Cortex.dll" (ByVal iSelectedGraph As Integer) As Integer
    Public Declare Function UserGraphs_InsertPage Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' iSelectedGraph comes before iSelectedSeries, and UserGraphs_DeleteSeries takes the same two
    ''' in the same order.
    ''' </summary>
    Public Declare Function UserGraphs_InsertSeries Lib "Cortex.dll" (ByVal iSelectedGraph As Integer, ByVal iSelectedSeries As Integer) As Integer
    Public Declare Function UserGraphs_IsDirty Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_Load Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal gaitgraphfn As String) As Integer
    Public Declare Function UserGraphs_Pan Lib "Cortex.dll" (ByVal iState As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function UserGraphs_PixelToFrame Lib "Cortex.dll" (ByVal iGraph As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function UserGraphs_PixelToGraph Lib "Cortex.dll" (ByVal CursorX As Integer, ByVal CursorY As Integer) As Integer
    Public Declare Function UserGraphs_Redraw Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_RedrawHighLights Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_RefreshAllocatedSpace Lib "Cortex.dll" (ByVal index As Integer) As Integer
    Public Declare Function UserGraphs_Release Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_RunAllTheLiveScripts Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_Save Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal DescFilename As String) As Integer
    ''' <summary>
    ''' bSelectedRange is an Integer flag after the ANSI path.
    ''' </summary>
    Public Declare Function UserGraphs_SaveData Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFilename As String, ByVal bSelectedRange As Integer) As Integer
    Public Declare Function UserGraphs_SaveImage Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal sFilename As String) As Integer
    Public Declare Function UserGraphs_SelectPage Lib "Cortex.dll" (ByVal iSelectedPage As Integer) As Integer
    Public Declare Function UserGraphs_SetDrawCycles Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function UserGraphs_SetError Lib "Cortex.dll" (ByVal index As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    ''' <summary>
    ''' iFrame goes by value, followed by a four-byte BOOL.
    ''' </summary>
    Public Declare Function UserGraphs_SetFrame_Post Lib "Cortex.dll" (ByVal iFrame As Integer, ByVal bValue As Boolean) As Integer
    Public Declare Function UserGraphs_SetGraphIndex Lib "Cortex.dll" (ByVal iCurrentGraph As Integer) As Integer
    Public Declare Function UserGraphs_SetGraphProperty Lib "Cortex.dll" (ByVal iValue As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByVal vValue As Object) As Integer
    Public Declare Function UserGraphs_SetNumberOfGraphs Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function UserGraphs_SetPageForGetProperty Lib "Cortex.dll" (ByVal iPage As Integer) As Integer
    Public Declare Function UserGraphs_SetPageIndex Lib "Cortex.dll" (ByVal iSelectedPage As Integer) As Integer
    Public Declare Function UserGraphs_SetProperty Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByVal FullSpec As Object) As Integer
    ''' <summary>
    ''' The last argument is a by-value VARIANT whatever its lValue name.
    ''' </summary>
    Public Declare Function UserGraphs_SetSeriesProperty Lib "Cortex.dll" (ByVal iGraph As Integer, ByVal iValue As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String, <MarshalAs(UnmanagedType.Struct)> ByVal lValue As Object) As Integer
    ''' <summary>
    ''' dValue is a Double, while UserGraphs_GetSeriesValue returns a Single, so a value set here
    ''' and read back there is narrowed to Single precision.
    ''' </summary>
    Public Declare Function UserGraphs_SetSeriesValue Lib "Cortex.dll" (ByVal iGraph As Integer, ByVal iSeries As Integer, ByVal dValue As Double) As Integer
    Public Declare Function UserGraphs_SetWindow Lib "Cortex.dll" (ByVal iWindow As IntPtr) As Integer
    Public Declare Function UserGraphs_XY_AddGraph Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function UserGraphs_XY_AddPage Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function UserGraphs_XY_GetGraphName Lib "Cortex.dll" (ByVal iPage As Integer, ByVal iGraph As Integer, ByVal sName As StringBuilder) As Integer
    Public Declare Function UserGraphs_XY_GetNumberOfGraphs Lib "Cortex.dll" (ByVal iPage As Integer) As Integer
    Public Declare Function UserGraphs_XY_GetNumberOfPages Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_XY_GetPageName Lib "Cortex.dll" (ByVal iPage As Integer, ByVal sName As StringBuilder) As Integer
    ''' <summary>
    ''' iFileH, iGraphH and iSeriesH come back through the caller's Integers for the given page,
    ''' graph and series. UserGraphs_XY_SetSeries takes the same six values by value in the same
    ''' order.
    ''' </summary>
    Public Declare Function UserGraphs_XY_GetSeries Lib "Cortex.dll" (ByVal iPage As Integer, ByVal iGraph As Integer, ByVal iValue As Integer, ByRef iFileH As Integer, ByRef iGraphH As Integer, ByRef iSeriesH As Integer) As Integer
    Public Declare Function UserGraphs_XY_Init Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_XY_Load Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal LoadedFileName As String) As Integer
    Public Declare Function UserGraphs_XY_MoveGraphDown Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function UserGraphs_XY_MoveGraphUp Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function UserGraphs_XY_MovePageDown Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function UserGraphs_XY_MovePageUp Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function UserGraphs_XY_Redraw Lib "Cortex.dll" () As Integer
    Public Declare Function UserGraphs_XY_RemoveGraph Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function UserGraphs_XY_RemovePage Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function UserGraphs_XY_Save Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal LoadedFileName As String) As Integer
    Public Declare Function UserGraphs_XY_SetGraphName Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function UserGraphs_XY_SetPageName Lib "Cortex.dll" (ByVal iValue As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function UserGraphs_XY_SetSeries Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iValue3 As Integer, ByVal iFile As Integer, ByVal iGraph As Integer, ByVal iSeries As Integer) As Integer
    Public Declare Function UserGraphs_XY_SetWindow Lib "Cortex.dll" (ByVal hWnd As IntPtr) As Integer
    Public Declare Function UserGraphs_Zoom Lib "Cortex.dll" (ByVal iStep As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer

    ''' <summary>
    ''' Three Double arrays go by pointer, then AngleOrder by value. Double() is blittable and
    ''' pinned, so anything the engine writes into any of the three lands in the caller's arrays.
    ''' </summary>
    Public Declare Function V3_ChangeReferenceSystem Lib "Cortex.dll" (ByVal V3d_Src() As Double, ByVal V3d_Dst() As Double, ByVal V3d_NewSys() As Double, ByVal AngleOrder As Integer) As Integer

    Public Declare Function ViewVideo_ConnectCameras Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function ViewVideo_DeleteAlias Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function ViewVideo_DeleteReferenceVideoCalibration Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function ViewVideo_DiscoverCaptureDevices Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function ViewVideo_DrawFrame Lib "Cortex.dll" (ByVal iCurFrame As Integer) As Integer
    Public Declare Function ViewVideo_GetAlias Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal sDeviceName As String, ByVal sAlias As StringBuilder) As Integer
    Public Declare Function ViewVideo_GetAliasCount Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' devId and devAlias come back in two caller-sized buffers for index iValue.
    ''' ViewVideo_GetAliasCount takes nothing and returns an Integer.
    ''' </summary>
    Public Declare Function ViewVideo_GetAliasInfo Lib "Cortex.dll" (ByVal iValue As Integer, ByVal devId As StringBuilder, ByVal devAlias As StringBuilder) As Integer
    Public Declare Function ViewVideo_GetAudioCaptureDeviceName Lib "Cortex.dll" (ByVal sName As StringBuilder) As Integer
    Public Declare Function ViewVideo_GetAudioSource Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal CurrentSource As StringBuilder) As Integer
    Public Declare Function ViewVideo_GetBackdropDevice Lib "Cortex.dll" (ByVal deviceName As StringBuilder) As Integer
    Public Declare Function ViewVideo_GetCompressionFilterName Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iFilterName As StringBuilder) As Integer
    Public Declare Function ViewVideo_GetDeviceCount Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function ViewVideo_GetDeviceHandleFromIndex Lib "Cortex.dll" (ByVal iDeviceID As Integer, ByVal iValue As Integer) As IntPtr
    Public Declare Function ViewVideo_GetDeviceHandleFromName Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As IntPtr
    Public Declare Function ViewVideo_GetDeviceInfoFromAviFileName Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal DeviceID As String, ByVal sName As StringBuilder, ByVal sAlias As StringBuilder) As Integer
    Public Declare Function ViewVideo_GetDeviceName Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal sb As StringBuilder) As Integer
    Public Declare Function ViewVideo_GetEnabled Lib "Cortex.dll" (ByVal dev As IntPtr) As Integer
    Public Declare Function ViewVideo_GetFilterCount Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function ViewVideo_GetFilterName Lib "Cortex.dll" (ByVal iValue As Integer, ByVal sbText As StringBuilder) As Integer
    Public Declare Function ViewVideo_GetForceInterlaced Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function ViewVideo_GetFrameOffset Lib "Cortex.dll" () As Integer
    Public Declare Function ViewVideo_GetNumberOfCompressionFilters Lib "Cortex.dll" () As Integer
    Public Declare Function ViewVideo_GetNumberOfReferenceVideoCalibrations Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Format is a DataTypes.DVVideoFormat passed by reference for device Handle.
    ''' ViewVideo_SetPreferredFormat and ViewVideo_IsFormatSupported take the format as an Integer
    ''' instead of this structure.
    ''' </summary>
    Public Declare Function ViewVideo_GetPreferredFormat Lib "Cortex.dll" (ByVal Handle As IntPtr, ByRef Format As DataTypes.DVVideoFormat) As Integer
    Public Declare Function ViewVideo_GetPropertiesSettingsType Lib "Cortex.dll" () As Integer
    Public Declare Function ViewVideo_GetReferenceVideoCalibrationDeviceName Lib "Cortex.dll" (ByVal ReferenceVideoCalibrationIndex As Integer, ByVal devId As StringBuilder) As Integer
    Public Declare Function ViewVideo_GetSaveFilePath Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal sPath As StringBuilder) As Integer
    ''' <summary>
    ''' bUsing comes back through the caller's Integer, while ViewVideo_SetUsingSaveFilePath takes
    ''' it as a four-byte BOOL.
    ''' </summary>
    Public Declare Function ViewVideo_GetUsingSaveFilePath Lib "Cortex.dll" (ByVal Handle As IntPtr, ByRef bUsing As Integer) As Integer
    Public Declare Function ViewVideo_GetVideoCompression Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal CurrentCompression As StringBuilder) As Integer
    Public Declare Function ViewVideo_GetWavFrameOffset Lib "Cortex.dll" () As Integer
    Public Declare Function ViewVideo_IsEmbeddedAudioSupported Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function ViewVideo_IsFormatSupported Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal Format As Integer) As Integer
    Public Declare Function ViewVideo_Pan Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function ViewVideo_PanEnd Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function ViewVideo_PanStart Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function ViewVideo_RefitWindow Lib "Cortex.dll" () As Integer
    Public Declare Function ViewVideo_ResetDevice Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function ViewVideo_ResetZoom Lib "Cortex.dll" () As Integer
    Public Declare Function ViewVideo_SetAlias Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal DeviceID As String, <MarshalAs(UnmanagedType.LPStr)> ByVal sAlias As String) As Integer
    Public Declare Function ViewVideo_SetAudioCaptureDeviceName Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function ViewVideo_SetAudioSource Lib "Cortex.dll" (ByVal Handle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal Source As String) As Integer
    Public Declare Function ViewVideo_SetBackdropDevice Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strTypeEx As String) As Integer
    Public Declare Function ViewVideo_SetBackdropEnabled Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function ViewVideo_SetEnabled Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal bEnabled As Boolean) As Integer
    Public Declare Function ViewVideo_SetForceInterlaced Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal bForce As Boolean) As Integer
    Public Declare Function ViewVideo_SetFrameOffset Lib "Cortex.dll" (ByVal val As Integer) As Integer
    Public Declare Function ViewVideo_SetPreferredFormat Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal Format As Integer) As Integer
    Public Declare Function ViewVideo_SetSaveFilePath Lib "Cortex.dll" (ByVal Handle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal sPath As String) As Integer
    Public Declare Function ViewVideo_SetSelection Lib "Cortex.dll" (ByVal Handle As IntPtr) As Integer
    Public Declare Function ViewVideo_SetTempFolder Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer
    Public Declare Function ViewVideo_SetUsingSaveFilePath Lib "Cortex.dll" (ByVal Handle As IntPtr, ByVal bUsing As Boolean) As Integer
    Public Declare Function ViewVideo_SetVideoCompression Lib "Cortex.dll" (ByVal Handle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal CompressionName As String) As Integer
    ''' <summary>
    ''' val is a Short, 16 bits, while ViewVideo_GetWavFrameOffset returns an Integer. CShort on a
    ''' value outside -32,768 to 32,767 throws OverflowException.
    ''' </summary>
    Public Declare Function ViewVideo_SetWavFrameOffset Lib "Cortex.dll" (ByVal val As Short) As Integer
    Public Declare Function ViewVideo_SetWindow Lib "Cortex.dll" (ByVal handle As IntPtr) As Integer
    Public Declare Function ViewVideo_ShowDeviceSettings Lib "Cortex.dll" (ByVal bStopVideoFlag As Boolean) As Integer
    Public Declare Function ViewVideo_UpdateSelection Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function ViewVideo_Zoom Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iValue3 As Integer) As Integer
    ''' <summary>
    ''' ViewVideo_ZoomRectStart, ZoomRectStretch and ZoomRectEnd each take two Integers by value and
    ''' return only an Integer, as do ViewVideo_PanStart, Pan and PanEnd.
    ''' </summary>
    Public Declare Function ViewVideo_ZoomRectEnd Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function ViewVideo_ZoomRectStart Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer
    Public Declare Function ViewVideo_ZoomRectStretch Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer) As Integer

    Public Declare Function VMarker_GetCurrent Lib "Cortex.dll" () As Integer
    Public Declare Function VMarker_IsSelected Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function VMarker_SetAsSelected Lib "Cortex.dll" (ByVal iNew As Integer) As Integer
    Public Declare Function VMarker_SetSelected Lib "Cortex.dll" (ByVal iVMarker As Integer, ByVal iValue As Integer) As Integer
    Public Declare Function VMarker_ToggleSelected Lib "Cortex.dll" (ByVal iValue As Integer) As Integer

    Public Declare Function WaveFile_Done Lib "Cortex.dll" () As Integer
    Public Declare Function WaveFile_Play Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szText As String) As Integer

    Public Declare Function XYZGraphs_DoubleClick Lib "Cortex.dll" (ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function XYZGraphs_GetRectangle Lib "Cortex.dll" (ByVal iGraph As Integer, ByRef left As Integer, ByRef right As Integer, ByRef top As Integer, ByRef bottom As Integer) As Integer
    Public Declare Function XYZGraphs_GetValueByMouse Lib "Cortex.dll" (ByVal iX As Integer, ByVal iY As Integer) As Double
    Public Declare Function XYZGraphs_Init Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' Five Integers go by value: x, y, series, graph and the bStarting flag.
    ''' </summary>
    Public Declare Function XYZGraphs_PaintData Lib "Cortex.dll" (ByVal XValue As Integer, ByVal YValue As Integer, ByVal iSeries As Integer, ByVal iGraph As Integer, ByVal bStarting As Integer) As Integer
    Public Declare Function XYZGraphs_Pan Lib "Cortex.dll" (ByVal iState As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function XYZGraphs_PickMarker Lib "Cortex.dll" (ByVal CursorX As Integer, ByVal CursorY As Integer, ByVal iMarker As Integer, ByVal iGraph As Integer) As Integer
    Public Declare Function XYZGraphs_PixelToFrame Lib "Cortex.dll" (ByVal iGraph As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    Public Declare Function XYZGraphs_PixelToGraph Lib "Cortex.dll" (ByVal CursorX As Integer, ByVal CursorY As Integer) As Integer
    Public Declare Function XYZGraphs_Redraw Lib "Cortex.dll" () As Integer
    Public Declare Function XYZGraphs_RedrawHighLights Lib "Cortex.dll" () As Integer
    Public Declare Function XYZGraphs_Release Lib "Cortex.dll" () As Integer
    Public Declare Function XYZGraphs_SetAccelForSpikes Lib "Cortex.dll" (ByVal sngSizeOfBigAccel As Single) As Integer
    Public Declare Function XYZGraphs_SetProperty Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szProperty As String, <MarshalAs(UnmanagedType.Struct)> ByVal vValue As Object) As Integer
    Public Declare Function XYZGraphs_SetSizeOfSpikes Lib "Cortex.dll" (ByVal sngSizeOfSpikes As Single) As Integer
    Public Declare Function XYZGraphs_SetSizeOfSwitches Lib "Cortex.dll" (ByVal sngSizeOfSwitches As Single) As Integer
    Public Declare Function XYZGraphs_SetWindow Lib "Cortex.dll" (ByVal iWindow As IntPtr) As Integer
    Public Declare Function XYZGraphs_Zoom Lib "Cortex.dll" (ByVal iStep As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer

    ''' <summary>
    ''' pSource is a raw pointer passed unchanged, and the text comes back in sbText, which the
    ''' caller sizes before the call.
    ''' </summary>
    Public Declare Function ConvertToString Lib "Cortex.dll" (ByVal pSource As IntPtr, ByVal sbText As StringBuilder) As Integer
    ''' <summary>
    ''' Eleven arguments go by value: the render handle, two Integers, three Single colour
    ''' components and five more Integers. An Integer such as 255 passed for a component widens to
    ''' 255.0, not to a fraction.
    ''' </summary>
    Public Declare Function DrawRuler Lib "Cortex.dll" (ByVal RenderHandle As IntPtr, ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal fRed As Single, ByVal fGreen As Single, ByVal fBlue As Single, ByVal iValue3 As Integer, ByVal iValue4 As Integer, ByVal iValue5 As Integer, ByVal iValue6 As Integer, ByVal iValue7 As Integer) As Integer
    ''' <summary>
    ''' eFilterIndex is a Short, so an Integer argument needs CShort, which throws OverflowException
    ''' outside -32,768 to 32,767.
    ''' </summary>
    Public Declare Function ExportCentroidData Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFilename As String, ByVal eFilterIndex As Short) As Integer
    Public Declare Function GetAbsoluteMaxNumberOfMarkers Lib "Cortex.dll" () As Integer
    Public Declare Function GetAbsoluteMinNumberOfMarkers Lib "Cortex.dll" () As Integer
    Public Declare Function GetAnalogIndex Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strChannelName As String) As Integer
    Public Declare Function GetBackgroundColor0 Lib "Cortex.dll" () As Integer
    Public Declare Function GetFlirReferenceVideo Lib "Cortex.dll" () As Integer
    Public Declare Function GetForegroundColor Lib "Cortex.dll" () As Integer
    Public Declare Function GetMaxNumberOfCameras Lib "Cortex.dll" () As Integer
    Public Declare Function GetMaxNumberOfMarkers Lib "Cortex.dll" () As Integer
    Public Declare Function GetMaxNumberOfSegments Lib "Cortex.dll" () As Integer
    Public Declare Function GetMySkyScriptsDir Lib "Cortex.dll" (ByVal sbText As StringBuilder) As Integer
    Public Declare Function GetPostFloorColor Lib "Cortex.dll" () As Integer
    Public Declare Function GetRTFloorColor Lib "Cortex.dll" () As Integer
    Public Declare Function GetSelectedCamera Lib "Cortex.dll" () As Integer
    Public Declare Function GetThreeDBackground Lib "Cortex.dll" () As Integer
    Public Declare Function GetUserFilesDir Lib "Cortex.dll" (ByVal szDir As StringBuilder) As Integer
    Public Declare Function GetVideoFilename Lib "Cortex.dll" (ByVal strFilename As StringBuilder) As Integer
    ''' <summary>
    ''' InitializeEverything and UninitializeEverything take nothing and return an Integer each.
    ''' </summary>
    Public Declare Function InitializeEverything Lib "Cortex.dll" () As Integer
    ''' <summary>
    ''' AppLicense goes as an ANSI string, and the answer comes back as an Integer.
    ''' </summary>
    Public Declare Function IsLicensed Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal AppLicense As String) As Integer
    Public Declare Function IsRealTime Lib "Cortex.dll" () As Integer
    Public Declare Function LoadTracksFile Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal fileName As String) As Integer
    Public Declare Function LookupColor Lib "Cortex.dll" (ByVal Index As Integer) As Integer
    Public Declare Function SendThisMessage Lib "Cortex.dll" (ByVal iValue As Integer, ByVal iValue2 As Integer, ByVal iValue3 As Integer) As Integer
    ''' <summary>
    ''' DarkModeEnabled is an Integer flag by value, so a Boolean passed through CInt arrives as -1.
    ''' </summary>
    Public Declare Function SetBlackBackground Lib "Cortex.dll" (ByVal DarkModeEnabled As Integer) As Integer
    Public Declare Function SetDebugLooping Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetDisplayedFrame Lib "Cortex.dll" (ByVal iCurFrame As Integer) As Integer
    Public Declare Function SetFlirReferenceVideo Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetIdentifyingMode Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    ''' <summary>
    ''' WindowHandle is ByRef, so the engine receives the address of the caller's IntPtr rather than
    ''' the handle value. Passing Me.Handle directly sends the address of a temporary copy, because
    ''' a read-only property cannot be passed by reference.
    ''' </summary>
    Public Declare Function SetMessageWindow Lib "Cortex.dll" (ByRef WindowHandle As IntPtr) As Integer
    Public Declare Function SetMySkyScriptsDir Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strNetworkSkyFolder As String) As Integer
    Public Declare Function SetPresentationModeOnly Lib "Cortex.dll" () As Integer
    Public Declare Function SetRecordingPossible Lib "Cortex.dll" (ByVal iValue As Integer) As Integer
    Public Declare Function SetSelectedAxis Lib "Cortex.dll" (ByVal iAxis As Integer) As Integer
    Public Declare Function SetSelectedCamera Lib "Cortex.dll" (ByVal iCamera As Integer) As Integer
    Public Declare Function SetUserFilesDir Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal szDir As String) As Integer
    Public Declare Function SetVideoFilename Lib "Cortex.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strFilename As String) As Integer
    ''' <summary>
    ''' Four Integers go by value in the order Major, Minor, Micro, Build. All share one type, so
    ''' the compiler does not check their order.
    ''' </summary>
    Public Declare Function TellVersionNumber Lib "Cortex.dll" (ByVal Major As Integer, ByVal Minor As Integer, ByVal Micro As Integer, ByVal Build As Integer) As Integer
    Public Declare Function UninitializeEverything Lib "Cortex.dll" () As Integer

End Module
