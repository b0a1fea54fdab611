/* Stands in for Cortex.dll, the motion-capture engine (tracking, cameras, rendering; Windows-only
 * native code that can't be had here) called by 001_coRTex (module EVaRT_dll_Declarations and
 * CaptureManifest.vb) and by 004_VolumeBuilder (class CortexDLL).
 * It exports every entry point those declare, with the same parameter and return types. Each one
 * answers the engine's OK (0) or a zero/empty value and leaves its out-values as they are, so the
 * programs' own code runs with no cameras, capture data or model; the few commented below keep
 * what the programs set and read back (values, colours, the names of the captures loaded and the
 * mode shown, the package options, the marker sets and the main one, listed in the capture
 * manifest with their files, live devices with their properties, additional captures with the
 * values set on each and their lists (a text file of their files, one a line), virtual markers,
 * events and cycles they add, the data variables of threshold events and graph series,
 * the force-plate configuration, the metadata texts set on capture files, and one value for each
 * Set/Get pair of the settings pages, per camera where the call takes one), write a copy of the
 * loaded capture's file where it is packaged or trimmed, answer bounds, "none" and device types
 * where a zero would stop the callers, or do the plain text work on paths and addresses that their
 * names say. While the environment variable CORTEX_STANDIN_GLOVES is set, it presents one simulated
 * Cyberglove and one Shapehand glove.
 * IsLicensed answers "not licensed" (-1) for every licence.
 * Built by stubs/native.targets into libCortex.so; the programs' .config maps Cortex.dll to it. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>
#include <arpa/inet.h>

typedef void *P; /* handle, ByRef value (a ByRef Object is a VARIANT *), array */
typedef struct { unsigned short vt, reserved[3];
    union { long long bytes[2]; short i2; int i4; float r4; double r8; unsigned char ui1; unsigned short *bstr; } value; } VARIANT; /* ByVal Object */
typedef char *S; /* ANSI text: String in, StringBuilder buffer out */

#define I(name, params) int name params { return 0; }
#define F(name, params) float name params { return 0; }
#define D(name, params) double name params { return 0; }
#define H(name, params) void *name params { return 0; }
#define V(name, params) void name params { }

#define MAX_CAMERAS 64 /* the cameras a project holds */
/* A value the program sets and reads back (its settings pages, the force-plate configuration):
 * <prefix>Set<item> keeps it, <prefix>Get<item> answers it (0 before any set). Per camera: the
 * value kept for each camera slot, set for one camera or, with camera -1, for every one. */
#define KEEP(prefix, item, get, set) static set g_##prefix##item; \
    get prefix##Get##item(void) { return (get)g_##prefix##item; } \
    int prefix##Set##item(set value) { g_##prefix##item = value; return 0; }
#define KEEP_PER_CAMERA(prefix, item) static int g_##prefix##item[MAX_CAMERAS]; \
    int prefix##Get##item(int camera) { return camera >= 0 && camera < MAX_CAMERAS ? g_##prefix##item[camera] : 0; } \
    int prefix##Set##item(int value, int camera) \
    { \
        if (camera < -1 || camera >= MAX_CAMERAS) return -1; \
        for (int i = 0; i < MAX_CAMERAS; i++) if (camera == -1 || i == camera) g_##prefix##item[i] = value; \
        return 0; \
    }
#define TEXT_MAX 260
static void CopyText(S dst, const char *src) { snprintf(dst, TEXT_MAX, "%s", src); }
int Filename_Exists(S path);
int Filename_GetName(S path, S name);
int Filename_RemoveSuffix(S path);
int Filename_IsSamePath(S a, S b);
static void UnixPath(const char *path, char *name);

int IsLicensed(S szLicence) { return -1; }

/* Copies the text the engine posted with a window message into the caller's buffer. This stand-in
 * posts no messages, so no text of its own can arrive: a message the program takes for one (under
 * Mono, WinForms itself sends 1025, WM_MOUSE_ENTER, whose lParam is no text) gives an empty text. */
int ConvertToString(P pSource, S sbText) { if (sbText) sbText[0] = 0; return 0; }

/* A named property (of a device or an event) that the program sets and reads back as an Object,
 * given back as a VARIANT of its type vt: a text (VT_BSTR, 8), a whole number (VT_I4, 3), a real
 * (VT_R4, 4) or a yes/no (VT_BOOL, 11). A value set as any number type is kept as its number. A
 * text comes and goes as a BSTR laid out as Mono lays it out off Windows: UTF-16 in a malloc'd
 * block, its byte length in the 4 bytes before it; Mono frees the ones given back. */
struct Property { char name[32]; unsigned short vt; double number; char text[TEXT_MAX]; };
static struct Property *FindProperty(struct Property *p, int n, const char *name)
{
    for (int i = 0; i < n; i++) if (!strcmp(p[i].name, name)) return &p[i];
    return 0;
}
static void KeepValue(struct Property *p, const VARIANT *v)
{
    switch (v->vt) {
    case 8: {
        int i = 0;
        for (; v->value.bstr && v->value.bstr[i] && i < TEXT_MAX - 1; i++) p->text[i] = v->value.bstr[i] < 256 ? v->value.bstr[i] : '?';
        p->text[i] = 0;
        return;
    }
    case 2: case 11: p->number = v->value.i2; return;
    case 3: p->number = v->value.i4; return;
    case 4: p->number = v->value.r4; return;
    case 5: p->number = v->value.r8; return;
    case 17: p->number = v->value.ui1; return;
    }
}
static void GiveValue(const struct Property *p, VARIANT *v)
{
    int n = strlen(p->text);
    unsigned int *block;
    memset(&v->value, 0, sizeof v->value);
    switch (v->vt = p->vt) {
    case 8:
        if (!(block = malloc(4 + 2 * (n + 1)))) { v->vt = 0; return; }
        block[0] = 2 * n;
        v->value.bstr = (unsigned short *)(block + 1);
        for (int i = 0; i <= n; i++) v->value.bstr[i] = (unsigned char)p->text[i];
        return;
    case 3: v->value.i4 = p->number; return;
    case 4: v->value.r4 = p->number; return;
    case 11: v->value.i2 = p->number ? -1 : 0; return;
    }
}

I(ADD_ExportAsyncDataFilesForCapture, (S a0))
I(ADD_GetChannelCount, (int a0))
I(ADD_GetChannelDevice, (int a0, int a1))
I(ADD_GetChannelName, (int a0, int a1, S a2))
I(ADD_GetDeviceChannelCount, (int a0, int a1))
I(ADD_GetDeviceChannelName, (int a0, int a1, int a2, S a3))
I(ADDGraphs_AddADDChannelToCurrentPage, (int a0, S a1, S a2))
I(ADDGraphs_AddPage, (void))
I(ADDGraphs_GetRectangle, (int a0, P a1, P a2, P a3, P a4))
D(ADDGraphs_GetValueByMouse, (int a0, int a1, P a2))
I(ADDGraphs_IsChannelBeingGraphedOnCurrentPage, (int a0, S a1, S a2))
I(ADDGraphs_Pan, (int a0, int a1, int a2))
I(ADDGraphs_PickChannel, (int a0, int a1, int a2, int a3))
I(ADDGraphs_PixelToFrame, (int a0, int a1, int a2))
I(ADDGraphs_PixelToGraph, (int a0, int a1))
I(ADDGraphs_Redraw, (void))
I(ADDGraphs_RedrawHighlights, (void))
I(ADDGraphs_Release, (void))
I(ADDGraphs_RemoveADDChannelFromCurrentPage, (int a0, S a1, S a2))
I(ADDGraphs_RemoveAllADDChannelsFromCurrentPage, (void))
I(ADDGraphs_RemoveCurrentPage, (void))
I(ADDGraphs_SetWindow, (P a0))
I(ADDGraphs_Zoom, (int a0, int a1, int a2))
I(AMTI_GetChannelName, (int a0, S a1))
I(AMTI_GetNumberOfChannels, (void))
I(Analog_EnableAll, (int a0))
I(Analog_GetChannelName, (int a0, S a1))
I(Analog_GetEnabled, (int a0, int a1))
I(Analog_GetGain, (int a0, int a1))
I(Analog_GetNumberOfChannels, (void))
I(Analog_GetSampleRate2, (P a0, P a1))
I(Analog_GetTerminalConfig, (void))
I(Analog_SetChannelName, (int a0, S a1))
I(Analog_SetEnabled, (int a0, int a1))
I(Analog_SetGain, (int a0, int a1))
I(Analog_SetSampleRate2, (int a0, int a1))
I(Analog_SetTerminalConfig, (int a0))
I(AnalogGraphs_AddAnalogChannelToCurrentPage, (S a0))
I(AnalogGraphs_AddPage, (void))
I(AnalogGraphs_GetChannelName, (int a0, S a1))
I(AnalogGraphs_GetGraphProperty, (S a0, P a1, int a2))
I(AnalogGraphs_GetNumberOfGraphs, (void))
I(AnalogGraphs_GetNumberOfPages, (void))
I(AnalogGraphs_GetPackedActiveIndex, (int a0))
I(AnalogGraphs_GetProperty, (S a0, P a1))
I(AnalogGraphs_GetRectangle, (int a0, P a1, P a2, P a3, P a4))
I(AnalogGraphs_GetSelectedPage, (void))
I(AnalogGraphs_GetSelectedPageTitle, (S a0))
D(AnalogGraphs_GetValueByMouse, (int a0, int a1, P a2))
I(AnalogGraphs_Init, (P a0))
I(AnalogGraphs_IsChannelBeingGraphed, (S a0))
I(AnalogGraphs_Load, (S a0))
I(AnalogGraphs_MouseDown, (int a0, int a1))
I(AnalogGraphs_Pan, (int a0, int a1, int a2))
I(AnalogGraphs_PickChannel, (int a0, int a1, int a2, int a3))
I(AnalogGraphs_PixelToFrame, (int a0, int a1, int a2))
I(AnalogGraphs_PixelToGraph, (int a0, int a1))
I(AnalogGraphs_Redraw, (void))
I(AnalogGraphs_RefreshConnectionToChannels, (void))
I(AnalogGraphs_RefreshHighlight, (void))
I(AnalogGraphs_Release, (void))
I(AnalogGraphs_RemoveAnalogChannelFromCurrentPage, (S a0))
I(AnalogGraphs_RemoveCurrentGraph, (void))
I(AnalogGraphs_RemoveCurrentPage, (void))
I(AnalogGraphs_Save, (S a0))
I(AnalogGraphs_SetAnalogFramePlaybackOffset, (int a0, int a1))
I(AnalogGraphs_SetGraphProperty, (S a0, VARIANT a1, int a2))
I(AnalogGraphs_SetProperty, (S a0, VARIANT a1))
I(AnalogGraphs_SetSelectedPage, (int a0))
I(AnalogGraphs_SetSelectedPageTitle, (S a0))
I(AnalogGraphs_SetWindow, (P a0))
I(AnalogGraphs_Zoom, (int a0, int a1, int a2))
I(AnalogSetup_Load, (S a0))
I(AnalysisGraphs_AddAngle, (int a0, int a1, int a2, int a3))
I(AnalysisGraphs_AddPair, (int a0, int a1))
I(AnalysisGraphs_ClearAngles, (void))
I(AnalysisGraphs_ClearPairs, (void))
I(AnalysisGraphs_DoubleClick, (int a0, int a1))
I(AnalysisGraphs_GetRectangle, (int a0, P a1, P a2, P a3, P a4))
D(AnalysisGraphs_GetValueByMouse, (int a0, int a1))
I(AnalysisGraphs_Init, (void))
I(AnalysisGraphs_Pan, (int a0, int a1, int a2))
I(AnalysisGraphs_PickMarker, (int a0, int a1, int a2, int a3))
I(AnalysisGraphs_PixelToFrame, (int a0, int a1, int a2))
I(AnalysisGraphs_PixelToGraph, (int a0, int a1))
I(AnalysisGraphs_Redraw, (void))
I(AnalysisGraphs_RedrawHighLights, (void))
I(AnalysisGraphs_Release, (void))
I(AnalysisGraphs_SetProperty, (S a0, VARIANT a1))
I(AnalysisGraphs_SetWindow, (P a0))
I(AnalysisGraphs_Zoom, (int a0, int a1, int a2))
I(Audio_SetWindow, (P a0))
I(AutoFocus_Start, (void))
I(Backdrop_DeleteRect, (void))
I(Backdrop_FinishRect, (void))
I(Backdrop_StartRect, (int a0, int a1))
I(Backdrop_StretchRect, (int a0, int a1))
I(C3D_DoImport, (S a0, S a1, P a2))
I(C3D_GetExcludeManufacturerGroup, (void))
I(C3D_GetInfoForImportDialog, (S a0, P a1))
I(C3D_SetExcludeManufacturerGroup, (int a0))
I(Calcium_CreateFromHTRFile, (S a0))
I(Calcium_UpdateFromHTRFile, (S a0))
I(CalFloor_DoCalibration, (S a0))
I(Calibration_ActiveRefinement, (int a0))
I(Calibration_AdjustViaFloorMarkers, (void))
I(Calibration_EstablishOrigin, (S a0))
/* The calibration's values per camera: what is set for a camera is answered for it. */
static int g_AlternatePositionFlags[MAX_CAMERAS];
static double g_FocalLengths[MAX_CAMERAS];
static int CameraSlotOk(int i) { return i >= 0 && i < MAX_CAMERAS; }
int Calibration_GetAlternatePositionFlag(int i) { return CameraSlotOk(i) ? g_AlternatePositionFlags[i] : 0; }
int Calibration_SetAlternatePositionFlag(int i, int flag) { if (!CameraSlotOk(i)) return -1; g_AlternatePositionFlags[i] = flag; return 0; }
double Calibration_GetFocalLength(int i) { return CameraSlotOk(i) ? g_FocalLengths[i] : 0; }
int Calibration_SetFocalLength(int i, double focal) { if (!CameraSlotOk(i)) return -1; g_FocalLengths[i] = focal; return 0; }
I(Calibration_GetFilename, (S a0, S a1))
F(Calibration_GetFloorMarkerDistance, (void))
F(Calibration_GetFloorMarkerSize, (void))
/* The L-frame offsets (6 values), the calibration units (text; empty before any set) and the
 * L-frame measurements (4 markers, x y z each), as set. */
static float g_Offsets[6], g_Measurements[4][3];
static char g_Units[TEXT_MAX];
int Calibration_GetOffsets(P offsets) { memcpy(offsets, g_Offsets, sizeof g_Offsets); return 0; }
int Calibration_SetOffsets(P offsets) { memcpy(g_Offsets, offsets, sizeof g_Offsets); return 0; }
int Calibration_GetUnits(S units) { CopyText(units, g_Units); return strlen(units); }
int Calibration_SetUnits(S units) { CopyText(g_Units, units); return 0; }
/* No calibration is loaded: lengths are in the engine's base unit, millimetres (factor 1). */
int Calibration_GetUnitsFactor(S sbUnits) { if (sbUnits) strcpy(sbUnits, "mm"); return 1; }
KEEP(Calibration_, UpAxis, int, int)
I(Calibration_Load, (S a0, int a1))
I(Calibration_LoadCustomSettings, (S a0))
I(Calibration_ProtectLensCorrection, (int a0))
I(Calibration_Save, (S a0))
I(Calibration_SetFloorMarkerDistance, (float a0))
I(Calibration_SetFloorMarkerSize, (float a0))
I(Calibration_SetForSelectedCamerasOnly, (int a0))
I(Calibration_SnapToProp, (void))
I(Calibration_StoreFilename, (S a0, S a1))
I(Calibration_TransferFocalLengths, (void))
I(CalRefine_IsCollecting, (void))
I(CalRefine_StartCollecting, (S a0))
I(CalRefine_StopCollecting, (void))
I(CalSeed_DoCalibration, (S a0))
I(CalSeed_GetDeviceType, (S a0))
int CalSeed_GetMeasurements(P measurements) { memcpy(measurements, g_Measurements, sizeof g_Measurements); return 0; }
int CalSeed_SetMeasurements(P measurements) { memcpy(g_Measurements, measurements, sizeof g_Measurements); return 0; }
I(CalSeed_SetActivation, (int a0))
I(CalWand_Cleanup, (void))
I(CalWand_Completed, (void))
I(CalWand_DataAnalysis_CameraCoverage, (S a0, int a1))
I(CalWand_DataAnalysis_ExtraCentroids, (S a0, int a1))
I(CalWand_DataAnalysis_SufficientData, (S a0, int a1))
I(CalWand_GetCaptureDuration, (void))
I(CalWand_GetCaptureProgress, (void))
KEEP(CalWand_, MetricRefinementEnabled, int, int)
I(CalWand_GetResidualAvg, (void))
I(CalWand_GetResidualDev, (void))
KEEP(CalWand_, UnconstrainedIterations, double, int)
KEEP(CalWand_, UpdateUpdatesLensCorrection, int, int)
F(CalWand_GetUResidualAvg, (int a0))
F(CalWand_GetVResidualAvg, (int a0))
F(CalWand_GetWandLength, (void))
I(CalWand_GetWandLengthAvg, (void))
I(CalWand_GetWandLengthDev, (void))
I(CalWand_Interrupt, (void))
I(CalWand_IsCollecting, (void))
I(CalWand_IsProcessing, (void))
I(CalWand_Reset, (void))
I(CalWand_SetActivation, (int a0))
I(CalWand_SetCaptureDuration, (int a0))
I(CalWand_SetWandLength, (float a0))
I(CalWand_StartCollecting, (S a0))
I(CalWand_StartProcessing, (void))
I(CalWand_StopCollecting, (void))
I(CalWand_StoppedCollecting, (void))
D(Camera_GetAngleX, (void))
D(Camera_GetAngleY, (void))
D(Camera_GetAngleZ, (void))
I(Camera_GetCalibrationStatus, (int a0))
F(Camera_GetCameraConstant, (int a0))
I(Camera_GetCapabilities, (int a0, P a1))
I(Camera_GetCentroidAnalysis, (P a0))
I(Camera_GetCentroidCount, (int a0))
I(Camera_GetDisabledForTrackingFlag, (int a0))
I(Camera_GetFieldOfView, (int a0, P a1, P a2))
I(Camera_GetHardwareStatus, (int a0))
F(Camera_GetPrincipalPtU, (void))
F(Camera_GetPrincipalPtV, (void))
I(Camera_GetSensorSize, (int a0, P a1, P a2))
D(Camera_GetX, (void))
D(Camera_GetY, (void))
D(Camera_GetZ, (void))
I(Camera_SetDisabledForTrackingFlag, (int a0, int a1))
I(CameraCalibration_Load, (S a0, int a1))
I(Cameras_AutoMask_Start, (int a0, int a1, int a2))
I(Cameras_AutoMask_Stop, (void))
I(Cameras_AutoThreshold, (void))
I(Cameras_DeleteSelected, (void))
I(Cameras_GetCameraSystem, (void))
I(Cameras_GetCentMaxLines, (int a0))
I(Cameras_GetCentMinLines, (int a0))
D(Cameras_GetCentMinMaxLines_MAX, (void))
I(Cameras_GSAutoMask, (void))
I(Cameras_SetCentMaxLines, (int a0, int a1))
I(Cameras_SetCentMaxLines2, (int a0, int a1))
I(Cameras_SetCentMinLines, (int a0, int a1))
I(Cameras_SetCentMinLines2, (int a0, int a1))
I(Cameras_SetEditGroup, (int a0))
I(Cameras_SetFanLevel, (int a0))
V(Cameras_SetRenderedCameraCones, (int a0))
I(Cameras_SetUltraHighSpeedMode, (int a0))
I(Cameras_ShowStreamingErrors, (int a0))
I(Cameras_SortByAzimuth, (void))
I(Cameras_SortByIPAddress, (void))
I(Cameras_SwapPositions, (int a0, int a1))
I(CameraSetup_Load, (S a0, int a1))
I(CamTrackCal_AddCalibrationFrame, (P a0))
I(CamTrackCal_AddCentroidByMouse, (int a0, int a1))
I(CamTrackCal_BeginCollectionForTableEntry, (void))
I(CamTrackCal_CalculateTableEntry, (void))
I(CamTrackCal_Cancel, (void))
I(CamTrackCal_CancelTableEntry, (void))
I(CamTrackCal_CommitTableEntry, (void))
I(CamTrackCal_DeleteCalibration, (void))
I(CamTrackCal_DeleteCalibrationFrame, (void))
I(CamTrackCal_DeleteTableEntry, (int a0))
I(CamTrackCal_FindBaseTableEntry, (void))
I(CamTrackCal_FindTableEntry, (int a0, int a1))
I(CamTrackCal_FindWandMS, (void))
I(CamTrackCal_Finish, (void))
I(CamTrackCal_GetAddingCentroidsByMouse, (void))
I(CamTrackCal_GetBaseOffset, (P a0, P a1, P a2, P a3, P a4, P a5))
I(CamTrackCal_GetCalArrayCount, (void))
I(CamTrackCal_GetCalibrationFrameCount, (void))
I(CamTrackCal_GetCameraView, (void))
I(CamTrackCal_GetEncoder, (void))
I(CamTrackCal_GetEncoderName, (S a0))
I(CamTrackCal_GetEncoderPort, (S a0))
I(CamTrackCal_GetEncoderValuesBeingCalibrated, (P a0, P a1))
I(CamTrackCal_GetFocus, (void))
I(CamTrackCal_GetFrameColor, (P a0, P a1, P a2))
I(CamTrackCal_GetIdealizedLens, (void))
I(CamTrackCal_GetIris, (void))
I(CamTrackCal_GetManualID, (void))
I(CamTrackCal_GetShowCameraView, (void))
I(CamTrackCal_GetTableEntryCount, (void))
I(CamTrackCal_GetTableEntryEncoderValues, (int a0, P a1, P a2))
I(CamTrackCal_GetThresholds, (P a0, P a1))
I(CamTrackCal_GetValuesAtEncoderPosition, (int a0, int a1, P a2))
I(CamTrackCal_GetValuesFromTableEntry, (int a0, P a1))
I(CamTrackCal_GetZoom, (void))
I(CamTrackCal_IsStarted, (void))
I(CamTrackCal_SetAddingCentroidsByMouse, (int a0))
I(CamTrackCal_SetBaseOffset, (double a0, double a1, double a2, double a3, double a4, double a5))
I(CamTrackCal_SetFrameColor, (int a0, int a1, int a2))
I(CamTrackCal_SetIdealizedLens, (int a0))
I(CamTrackCal_SetManualID, (int a0))
I(CamTrackCal_SetShowCameraView, (int a0))
I(CamTrackCal_SetStationary, (int a0))
I(CamTrackCal_SetThresholds, (P a0, int a1))
I(CamTrackCal_ShiftTableEncoderValues, (int a0, int a1))
I(CamTrackCal_ShowCameraView, (int a0))
I(CamTrackCal_StartCamTrack, (int a0, int a1))
I(CamTrackCal_StartKite, (int a0, int a1))
I(CamTrackCal_StartStationary, (int a0))
I(CamTrackCalTableRender_ExportHeatMap, (S a0))
I(CamTrackCalTableRender_GetHeatMapResolution, (void))
I(CamTrackCalTableRender_GetHeatMapValue, (void))
I(CamTrackCalTableRender_GetPointSource, (void))
I(CamTrackCalTableRender_GetRenderedEncoderValues, (P a0, P a1))
I(CamTrackCalTableRender_Init, (P a0))
I(CamTrackCalTableRender_Render, (P a0, P a1, P a2, P a3))
I(CamTrackCalTableRender_SetFromCalPoint, (int a0))
I(CamTrackCalTableRender_SetFromMouse, (int a0, int a1))
I(CamTrackCalTableRender_SetHeatMapResolution, (int a0))
I(CamTrackCalTableRender_SetHeatMapValue, (int a0))
I(CamTrackCalTableRender_SetPointSource, (int a0))
/* The colour slots the program sets (ColorsForm: 0-15 markers, 16 background, 17 foreground,
 * 18 RT floor, 19 post floor, 21 3D background, ...) as OLE colours, read back by LookupColor and
 * the named getters. */
#define COLOR_SLOTS 32
static int g_Colors[COLOR_SLOTS];
int Colors_SetColor(int i, int color) { if (i < 0 || i >= COLOR_SLOTS) return -1; g_Colors[i] = color; return 0; }
int LookupColor(int i) { return i >= 0 && i < COLOR_SLOTS ? g_Colors[i] : 0; }
int GetBackgroundColor0(void) { return g_Colors[16]; }
int GetForegroundColor(void) { return g_Colors[17]; }
int GetRTFloorColor(void) { return g_Colors[18]; }
int GetPostFloorColor(void) { return g_Colors[19]; }
int GetThreeDBackground(void) { return g_Colors[21]; }
I(Colors_SetDarkTheme, (void))
I(Colors_SetLightTheme, (void))
I(Condor_AdjustLensAperture, (int a0, int a1))
I(Condor_AdjustLensFocus, (int a0, int a1))
I(Condor_GetLensInfo, (int a0, P a1, P a2, P a3, P a4, P a5, P a6))
I(Context_GetAnalogChannelName, (int a0, S a1))
I(Context_GetAnalogRateMultiple, (void))
I(Context_GetAnalogSampleRate, (void))
F(Context_GetAnalogSampleRatef, (void))
I(Context_GetForces, (P a0))
I(Context_GetFrameNumber, (void))
I(Context_GetFrameRate, (void))
F(Context_GetFrameRatef, (void))
I(Context_GetMarkerAcceleration, (int a0, P a1))
I(Context_GetMarkerPosition, (int a0, P a1))
I(Context_GetMarkerVelocity, (int a0, P a1))
I(Context_GetNumberOfActiveChannels, (void))
I(Context_GetNumberOfForcePlates, (void))
I(Context_GetNumberOfFrames, (void))
I(Context_GetSnapToOffsets, (float a0, float a1, float a2, int a3, int a4, int a5, float a6, float a7, float a8))
I(Context_IsAnalogChannelActive, (int a0))
I(Context_PoseID, (int a0))
I(ContinuousCal_CheckRegistrationCentroids, (void))
I(ContinuousCal_GetMarkersAreStable, (void))
I(ContinuousCal_GetMarkerSetName, (S a0))
I(ContinuousCal_GetSelectedCameras, (P a0))
I(ContinuousCal_RegisterMarkerSet, (int a0))
I(ContinuousCal_SetActive, (int a0))
I(ContinuousCal_SetMarkersAreStable, (int a0))
I(ContinuousCal_UpdateSelectedCamerasOnly, (int a0))
I(Corvid_BuildMarsFilename, (S a0, S a1))
I(Corvid_MainMarkerSetIs, (void))
I(Corvid_NewSubject, (S a0))
/* The data variables the program initializes, one for a threshold event or a graph series: each
 * is a slot of this table, its address the handle (the same while it lives), holding its type as
 * initialized (DataTypes.DataVariableType), the graph and series it is for (graph -1: an event's)
 * and the properties the selectors set on it, each kept as the type it is set as; initializing it
 * again gives it the new type and no properties. Destroying its event frees its slot. */
#define MAX_DATA_VARIABLES 128
#define DATA_VARIABLE_PROPERTIES 16
#define ID_MAX 128 /* the smallest buffer the callers give for an ID */
static struct DataVariable { int used, type, graph, series, n; struct Property properties[DATA_VARIABLE_PROPERTIES]; } g_DataVariables[MAX_DATA_VARIABLES];
static const char *const g_DataVariableTypes[] = { "", "Marker Position", "Marker Velocity", "Marker Acceleration",
    "Marker Residual", "Virtual Marker Position", "Virtual Marker Velocity", "Virtual Marker Acceleration",
    "Segment Position", "Segment Velocity", "Segment Acceleration", "Segment Rotation", "Segment Angular Velocity",
    "Segment Angular Acceleration", "Segment Power", "Segment Length", "Segment COM", "Segment Moment", "Segment Force",
    "Analog Voltage", "Force Plate COP", "Force Plate Force", "Force Plate Free Moment", "User Defined", "Constant",
    "MarkerSet Template Residual", "MarkerSet Average 3D Residual", "MarkerSet Solve Residual", "SDK2 Latency",
    "Camera Residual", "Tracking 3D Residual", "Two Marker Distance", "Four Marker Angle", "Encoder Zoom",
    "Encoder Focus", "Kinetics COP", "Kinetics GRF", "Kinetics Free Moment", "Async Device Data" };
#define DATA_VARIABLE_TYPES (int)(sizeof g_DataVariableTypes / sizeof g_DataVariableTypes[0])
static struct DataVariable *DataVariableOf(P handle)
{
    struct DataVariable *v = handle;
    return v >= g_DataVariables && v < g_DataVariables + MAX_DATA_VARIABLES && v->used ? v : 0;
}
/* Initializes the variable v (a free slot when there is none yet) to the type given, with no
 * properties; answers it, 0 when the table is full. */
static struct DataVariable *InitializeDataVariable(struct DataVariable *v, int type, int graph, int series)
{
    for (int i = 0; !v && i < MAX_DATA_VARIABLES; i++) if (!g_DataVariables[i].used) v = &g_DataVariables[i];
    if (v) *v = (struct DataVariable) { 1, type, graph, series };
    return v;
}
int DataVariable_GetType(P handle) { return DataVariableOf(handle) ? DataVariableOf(handle)->type : 0; }
int DataVariable_SetProperty(P handle, S name, VARIANT value)
{
    struct DataVariable *v = DataVariableOf(handle);
    struct Property *p = v ? FindProperty(v->properties, v->n, name) : 0;
    if (v && !p && v->n < DATA_VARIABLE_PROPERTIES) {
        p = &v->properties[v->n++];
        snprintf(p->name, sizeof p->name, "%s", name);
    }
    if (!p) return -1;
    p->vt = value.vt == 2 || value.vt == 17 ? 3 : value.vt == 5 ? 4 : value.vt; /* whole numbers as VT_I4, reals as VT_R4 */
    KeepValue(p, &value);
    return 0;
}
/* Answers 1 when the property is set on the variable (its callers take a nonzero answer for one
 * read), 0 when it is not. */
int DataVariable_GetProperty(P handle, S name, VARIANT *value)
{
    struct Property *p = DataVariableOf(handle) ? FindProperty(DataVariableOf(handle)->properties, DataVariableOf(handle)->n, name) : 0;
    if (!p) return 0;
    GiveValue(p, value);
    return 1;
}
/* The ID: the type's name, then each property set, as name=value (empty for no variable or type
 * NONE); answers its length. */
int DataVariable_GetID(P handle, S id)
{
    struct DataVariable *v = DataVariableOf(handle);
    int n = 0;
    id[0] = 0;
    if (v && v->type) n = snprintf(id, ID_MAX, "%s", v->type < DATA_VARIABLE_TYPES ? g_DataVariableTypes[v->type] : "Data Variable");
    for (int i = 0; v && v->type && i < v->n && n < ID_MAX; i++) {
        struct Property *p = &v->properties[i];
        n += p->vt == 8 ? snprintf(id + n, ID_MAX - n, "%s%s=%s", i ? ", " : ": ", p->name, p->text)
                        : snprintf(id + n, ID_MAX - n, "%s%s=%g", i ? ", " : ": ", p->name, p->number);
    }
    return strlen(id);
}
I(DEV_DoAction, (P a0, int a1))
I(DEV_GetActionCount, (P a0))
I(DEV_GetActionName, (P a0, int a1, S a2))
H(DEV_GetChild, (P a0, int a1))
I(DEV_GetChildCount, (P a0))
/* No device here has child devices (DEV_GetChildCount answers 0): the child type is
 * GenericDevice (14), which the device editor takes for none. */
int DEV_GetChildType(P dev) { return 14; }
I(DEV_GetEnabled, (P a0))
I(DEV_GetReceivingStatus, (P a0))
I(DEV_IsConnected, (P a0))
I(DEV_RefreshStateProperties, (P a0))
I(DEV_SetEnabled, (P a0, int a1))
/* The live devices the program creates (Devices tab): each is a slot of this table, its address
 * the handle, holding its type, a number (0: free slot) that with the type makes its name, and
 * the values of its properties (those of g_DeviceProperties, which every device has: a text, a
 * whole number, a yes/no and a choice of three texts); destroying one frees its slot. A device type of
 * 13 (Unknown) asks for devices of every type. */
#define MAX_DEVICES 64
#define DEVICE_PROPERTIES 4
static const struct Property g_DeviceProperties[DEVICE_PROPERTIES] = { { "ComPort", 8 }, { "FramesToAverage", 3 }, { "BoolBoth", 11 },
    { "Parity", 8, 0, "None" } };
static const char *const g_Parities[] = { "None", "Odd", "Even" }; /* Parity's standard values, texts as named */
static struct Device { int type, number; struct Property properties[DEVICE_PROPERTIES]; } g_Devices[MAX_DEVICES];
static int g_nDevicesMade;
static const char *const g_DeviceTypes[] = { "Encoder", "AMTI Plate", "Kistler Controller", "Kistler Plate",
    "3Space Sensor Array", "3Space Sensor", "Tobii Eye Tracker", "Delsys Trigno Base", "Delsys Trigno Sensor",
    "Force Plate Controller", "Force Plate", "Noraxon Base", "Noraxon Sensor" };
#define DEVICE_TYPES (int)(sizeof g_DeviceTypes / sizeof g_DeviceTypes[0])
static struct Device *DeviceOf(P dev)
{
    struct Device *d = dev;
    return d >= g_Devices && d < g_Devices + MAX_DEVICES && d->number ? d : 0;
}
P DEV_CreateLiveDevice(int type, P parent)
{
    for (int i = 0; i < MAX_DEVICES; i++)
        if (!g_Devices[i].number) {
            g_Devices[i].type = type;
            g_Devices[i].number = ++g_nDevicesMade;
            memcpy(g_Devices[i].properties, g_DeviceProperties, sizeof g_DeviceProperties);
            return &g_Devices[i];
        }
    return 0;
}
int DEV_DestroyLiveDevice(P dev) { if (!DeviceOf(dev)) return -1; DeviceOf(dev)->number = 0; return 0; }
int DEV_CanDestroy(P dev) { return DeviceOf(dev) != 0; }
P DEV_GetDevice(int index, int type)
{
    for (int i = 0; i < MAX_DEVICES; i++)
        if (g_Devices[i].number && (type == 13 || g_Devices[i].type == type) && index-- == 0) return &g_Devices[i];
    return 0;
}
int DEV_GetDeviceCount(int type) { int n = 0; while (DEV_GetDevice(n, type)) n++; return n; }
int DEV_GetType(P dev) { return DeviceOf(dev) ? DeviceOf(dev)->type : 13; }
int DEV_GetTypeString(int type, S text) { CopyText(text, type >= 0 && type < DEVICE_TYPES ? g_DeviceTypes[type] : "Unknown"); return 0; }
int DEV_GetName(P dev, S name)
{
    struct Device *d = DeviceOf(dev);
    name[0] = 0;
    if (d) snprintf(name, TEXT_MAX, "%s %d", d->type >= 0 && d->type < DEVICE_TYPES ? g_DeviceTypes[d->type] : "Device", d->number);
    return 0;
}
static struct Property *DevicePropertyOf(P dev, const char *name) { return DeviceOf(dev) ? FindProperty(DeviceOf(dev)->properties, DEVICE_PROPERTIES, name) : 0; }
int DEV_GetPropertiesCount(P dev) { return DeviceOf(dev) ? DEVICE_PROPERTIES : 0; }
int DEV_GetPropertyName(P dev, int i, S name) { CopyText(name, DeviceOf(dev) && i >= 0 && i < DEVICE_PROPERTIES ? g_DeviceProperties[i].name : ""); return 0; }
int DEV_GetPropertyType(P dev, S name) { return DevicePropertyOf(dev, name) ? DevicePropertyOf(dev, name)->vt : 0; }
/* Every property can be written (1; 0 would be read-only). */
int DEV_GetPropertyIsReadonly(P dev, S name) { return DevicePropertyOf(dev, name) != 0; }
int DEV_GetPropertyValue(P dev, S name, VARIANT *value, int verbosity)
{
    if (!DevicePropertyOf(dev, name)) return -1;
    GiveValue(DevicePropertyOf(dev, name), value);
    return 0;
}
int DEV_SetPropertyValue(P dev, S name, VARIANT value, int verbosity)
{
    if (!DevicePropertyOf(dev, name)) return -1;
    KeepValue(DevicePropertyOf(dev, name), &value);
    return 0;
}
int DEV_GetPropertyNumberOfStandardValues(P dev, S name) { return DevicePropertyOf(dev, name) && !strcmp(name, "Parity") ? 3 : 0; }
int DEV_GetPropertyStandardValue(P dev, S name, int i, S text, VARIANT *value)
{
    if (i < 0 || i >= DEV_GetPropertyNumberOfStandardValues(dev, name)) return -1;
    struct Property choice = { "", 8 };
    CopyText(choice.text, g_Parities[i]);
    CopyText(text, g_Parities[i]);
    GiveValue(&choice, value);
    return 0;
}
/* The type questions, from the table of device types: the AMTI, Kistler and force plates are
 * plates, the Tobii is an eye tracker. */
int DEV_TypeIsPlate(int type) { return type == 1 || type == 3 || type == 10; }
int DEV_TypeIsEyeTracker(int type) { return type == 6; }
/* The devices of a capture's data (any context) are the live devices. */
int ADD_GetDeviceCount(int context) { return DEV_GetDeviceCount(13); }
int ADD_GetDeviceType(int context, int i) { return DEV_GetType(DEV_GetDevice(i, 13)); }
int ADD_GetDeviceName(int context, int i, S name) { return DEV_GetName(DEV_GetDevice(i, 13), name); }
I(Device_Add, (S a0))
I(Device_GetProperty, (S a0, int a1, S a2, P a3))
I(Device_Remove, (S a0, int a1))
I(Device_SetProperty, (S a0, int a1, S a2, VARIANT a3))
I(DrawRuler, (P a0, int a1, int a2, float a3, float a4, float a5, int a6, int a7, int a8, int a9, int a10))
I(DrawRuler_GetDrawCycles, (void))
I(DrawRuler_GetDrawEvents, (void))
I(DrawRuler_GetEventAreaHeight, (void))
I(DrawRuler_SetDrawCycles, (int a0))
I(DrawRuler_SetDrawEvents, (int a0))
I(Eagle_DownloadExecutable2, (S a0, int a1, int a2))
I(Eagle_GetBrightness2, (int a0))
I(Eagle_GetBuildDate, (int a0, S a1))
I(Eagle_GetCameraAddress, (S a0))
I(Eagle_GetCameraModel, (int a0, S a1))
I(Eagle_GetCameraSerialNumber, (int a0, S a1))
I(Eagle_GetFPGADate, (int a0, S a1))
F(Eagle_GetFrameRate, (void))
KEEP(Eagle_, HardwareSyncOption, int, int)
I(Eagle_GetMasterCameraIndex, (void))
I(Eagle_GetRingLightType, (int a0))
I(Eagle_GetShutterSpeed, (void))
I(Eagle_GetSoftwareMasksOnly, (void))
KEEP(Eagle_, StudioSyncOption, int, int)
I(Eagle_GetStudioSyncStatus, (void))
I(Eagle_GetVersionString, (int a0, S a1))
I(Eagle_HasLanded, (void))
I(Eagle_IsSafeToGoLive, (void))
I(Eagle_RebootAll, (void))
I(Eagle_RomToRam, (void))
I(Eagle_SendStringCommand, (int a0, S a1))
I(Eagle_SetBrightness, (int a0))
I(Eagle_SetBrightness2, (int a0, int a1))
I(Eagle_SetCameraAddress, (S a0))
F(Eagle_SetFrameRate, (float a0))
I(Eagle_SetHostAddress, (S a0))
I(Eagle_SetMasterCamera, (void))
I(Eagle_SetShutterSpeed, (int a0))
I(Eagle_SetSoftwareMasksOnly, (int a0))
I(Eagle_SetSunlightFilter, (int a0))
I(Eagle_ShowImage, (int a0))
I(Eagle_TellCamerasTheNetwork, (void))
I(EMG_Devices_Init, (void))
I(EMG_Devices_Manage, (int a0))
I(Encoder_AttachToKite, (P a0, int a1))
I(Encoder_AttachToMarkerSet, (S a0, S a1))
H(Encoder_CreateLiveEncoderDevice, (void))
I(Encoder_DetachFromKite, (int a0))
I(Encoder_DetachFromMarkerSet, (S a0))
H(Encoder_FindHandleByPort, (S a0, int a1))
I(Encoder_GetBaudRate, (P a0))
I(Encoder_GetCount, (int a0))
D(Encoder_GetEffectiveSampleRate, (P a0))
D(Encoder_GetErrorCount, (P a0))
I(Encoder_GetFocus, (P a0))
I(Encoder_GetFramesToAverage, (P a0))
H(Encoder_GetHandle, (int a0, int a1))
I(Encoder_GetIris, (P a0))
I(Encoder_GetParity, (P a0))
I(Encoder_GetPollBoth, (P a0))
I(Encoder_GetPortName, (S a0, P a1))
I(Encoder_GetProtocol, (P a0))
I(Encoder_GetReferenceName, (S a0, P a1))
I(Encoder_GetStopBits, (P a0))
I(Encoder_GetZoom, (P a0))
I(Encoder_GetZoomsPerFocus, (P a0))
I(Encoder_IsMonitoring, (P a0))
I(Encoder_IsReceiving, (P a0))
I(Encoder_RemoveLiveEncoderDevice, (P a0))
I(Encoder_ResetPort, (P a0))
I(Encoder_SetBaudRate, (int a0, P a1))
I(Encoder_SetFramesToAverage, (P a0, int a1))
I(Encoder_SetParity, (int a0, P a1))
I(Encoder_SetPollBoth, (int a0, P a1))
I(Encoder_SetPortName, (S a0, P a1))
I(Encoder_SetProtocol, (int a0, P a1))
I(Encoder_SetStopBits, (int a0, P a1))
I(Encoder_SetZoomsPerFocus, (P a0, int a1))
I(Encoder_ToggleMonitoring, (int a0, P a1))
/* The events the program defines (Event Definer): each keeps its type, gait type and the values
 * of the properties every event has (g_EventProperties: empty texts and zeros to begin with);
 * destroying one moves the later ones down a place. The groups list events by index and follow
 * that move. The selected event and instance are kept as set (-1: none). */
#define MAX_EVENTS 64
#define EVENT_PROPERTIES 11
#define MAX_GROUPS 16
static const struct Property g_EventProperties[EVENT_PROPERTIES] = { { "Name", 8 }, { "Description", 8 }, { "MarkerSet", 8 },
    { "Script", 8 }, { "ColorR", 3 }, { "ColorG", 3 }, { "ColorB", 3 }, { "EnabledInLive", 11 }, { "EnabledInPost", 11 },
    { "Threshold", 4 }, { "Trigger", 3 } };
static struct Event { int type, gaitType; struct Property properties[EVENT_PROPERTIES]; struct DataVariable *variable; } g_Events[MAX_EVENTS];
static struct Group { int n, events[MAX_EVENTS]; } g_Groups[MAX_GROUPS];
static int g_nEvents, g_nGroups, g_SelectedEvent = -1, g_SelectedInstance = -1;
static int EventOk(int i) { return i >= 0 && i < g_nEvents; }
static int GroupOk(int g) { return g >= 0 && g < g_nGroups; }
int Events_CreateNewEvent(int type, int gaitType)
{
    if (g_nEvents == MAX_EVENTS) return -1;
    g_Events[g_nEvents] = (struct Event) { type, gaitType };
    memcpy(g_Events[g_nEvents].properties, g_EventProperties, sizeof g_EventProperties);
    return g_nEvents++;
}
int Events_DestroyEvent(int i)
{
    if (!EventOk(i)) return -1;
    if (g_Events[i].variable) g_Events[i].variable->used = 0;
    memmove(&g_Events[i], &g_Events[i + 1], (--g_nEvents - i) * sizeof g_Events[0]);
    for (struct Group *g = g_Groups; g < g_Groups + g_nGroups; g++) {
        int n = 0;
        for (int k = 0; k < g->n; k++) if (g->events[k] != i) g->events[n++] = g->events[k] - (g->events[k] > i);
        g->n = n;
    }
    return 0;
}
int Events_GetNumberOfEvents(void) { return g_nEvents; }
int Events_GetEventType(int i) { return EventOk(i) ? g_Events[i].type : -1; }
int Events_GetEventGaitType(int i) { return EventOk(i) ? g_Events[i].gaitType : -1; }
static struct Property *EventPropertyOf(int i, const char *name) { return EventOk(i) ? FindProperty(g_Events[i].properties, EVENT_PROPERTIES, name) : 0; }
int Events_SetEventProperty(int i, S name, VARIANT value)
{
    if (!EventPropertyOf(i, name)) return -1;
    KeepValue(EventPropertyOf(i, name), &value);
    return 0;
}
int Events_GetEventProperty(int i, S name, VARIANT *value)
{
    if (!EventPropertyOf(i, name)) return -1;
    GiveValue(EventPropertyOf(i, name), value);
    return 0;
}
int Events_CreateNewGroup(void) { if (g_nGroups == MAX_GROUPS) return -1; g_Groups[g_nGroups].n = 0; return g_nGroups++; }
int Events_DestroyGroup(int g)
{
    if (!GroupOk(g)) return -1;
    memmove(&g_Groups[g], &g_Groups[g + 1], (--g_nGroups - g) * sizeof g_Groups[0]);
    return 0;
}
int Events_GetNumberOfGroups(void) { return g_nGroups; }
int Events_GetNumberOfEventsInGroup(int g) { return GroupOk(g) ? g_Groups[g].n : 0; }
int Events_GetEventInGroup(int g, int k) { return GroupOk(g) && k >= 0 && k < g_Groups[g].n ? g_Groups[g].events[k] : -1; }
int Events_GroupContainsEvent(int g, int i)
{
    for (int k = 0; GroupOk(g) && k < g_Groups[g].n; k++) if (g_Groups[g].events[k] == i) return 1;
    return 0;
}
int Events_AddEventToGroup(int g, int i)
{
    if (!GroupOk(g) || !EventOk(i) || Events_GroupContainsEvent(g, i)) return -1;
    g_Groups[g].events[g_Groups[g].n++] = i;
    return 0;
}
int Events_SetEventSelection(int event, int instance) { g_SelectedEvent = event; g_SelectedInstance = instance; return 0; }
int Events_GetEventSelection(int *event, int *instance) { *event = g_SelectedEvent; *instance = g_SelectedInstance; return 0; }
I(Events_AddEventInstance, (int a0, int a1))
I(Events_AddEventInstance_Context, (int a0, int a1))
I(Events_ClearAllEventInstances, (void))
/* The cycles the program defines (Event Definer, Add Cycle): each keeps the values of the
 * properties every cycle has (g_CycleProperties: empty texts and zeros to begin with); destroying
 * one moves the later ones down a place. Their instances would come from capture data: none. */
#define MAX_CYCLES 64
#define CYCLE_PROPERTIES 8
static const struct Property g_CycleProperties[CYCLE_PROPERTIES] = { { "Name", 8 }, { "Description", 8 }, { "MarkerSet", 8 },
    { "ColorR", 3 }, { "ColorG", 3 }, { "ColorB", 3 }, { "StartEvent", 8 }, { "EndEvent", 8 } };
static struct Property g_Cycles[MAX_CYCLES][CYCLE_PROPERTIES];
static int g_nCycles;
static int CycleOk(int i) { return i >= 0 && i < g_nCycles; }
int Events_CreateNewCycle(void)
{
    if (g_nCycles == MAX_CYCLES) return -1;
    memcpy(g_Cycles[g_nCycles], g_CycleProperties, sizeof g_CycleProperties);
    return g_nCycles++;
}
int Events_DestroyCycle(int i)
{
    if (!CycleOk(i)) return -1;
    memmove(g_Cycles[i], g_Cycles[i + 1], (--g_nCycles - i) * sizeof g_Cycles[0]);
    return 0;
}
int Events_GetNumberOfCycles(void) { return g_nCycles; }
static struct Property *CyclePropertyOf(int i, const char *name) { return CycleOk(i) ? FindProperty(g_Cycles[i], CYCLE_PROPERTIES, name) : 0; }
int Events_SetCycleProperty(int i, S name, VARIANT value)
{
    if (!CyclePropertyOf(i, name)) return -1;
    KeepValue(CyclePropertyOf(i, name), &value);
    return 0;
}
int Events_GetCycleProperty(int i, S name, VARIANT *value)
{
    if (!CyclePropertyOf(i, name)) return -1;
    GiveValue(CyclePropertyOf(i, name), value);
    return 0;
}
I(Events_GetCycleInstance, (int a0, int a1, P a2, P a3))
I(Events_GetCycleIntsanceSelection, (int a0, int a1))
I(Events_GetEventInstance, (int a0, int a1))
I(Events_GetEventInstance_Context, (int a0, int a1))
I(Events_GetNumberOfCycleInstances, (int a0))
I(Events_GetNumberOfEventInstances, (int a0))
I(Events_GetNumberOfEventInstances_Context, (int a0))
/* A threshold event's (type 2) data variable: none until the program initializes one. */
P Events_GetThresholdEventDataVariableHandle(int i) { return EventOk(i) ? g_Events[i].variable : 0; }
int Events_InitializeThresholdEventDataVariable(int i, int type)
{
    if (!EventOk(i) || g_Events[i].type != 2) return -1;
    g_Events[i].variable = InitializeDataVariable(g_Events[i].variable, type, -1, -1);
    return g_Events[i].variable ? 0 : -1;
}
I(Events_LoadDefinitions, (S a0))
I(Events_Post_AutoDiscoverEvents, (void))
I(Events_RemoveEventInstance, (int a0, int a1))
I(Events_RemoveEventInstance_Context, (int a0, int a1))
I(Events_SetCycleIntsanceSelection, (int a0, int a1, int a2))
I(Events_SetEventInstance, (int a0, int a1, int a2))
I(Events_UnloadDefinitions, (void))
I(Export_AnalysisFile, (S a0, int a1, int a2))
I(Export_C3D_File, (S a0, int a1, int a2, int a3, P a4, int a5, int a6, int a7))
I(Export_Forces_File, (S a0))
I(Export_GetSelectedFramesWarning, (void))
I(ExportCentroidData, (S a0, short a1))
I(EyeTracker_AddCalibrationPoint, (void))
I(EyeTracker_CalibrationInProgess, (void))
I(EyeTracker_CancelCalibration, (void))
I(EyeTracker_ClearCalibrationData, (void))
I(EyeTracker_FinishCalibration, (void))
I(EyeTracker_GetCalibrationPoint, (int a0, P a1))
I(EyeTracker_GetNumberOfCalibrationPoints, (void))
I(EyeTracker_StartCalibration, (int a0, int a1))
I(FIFO_GetFrameNumber, (void))
I(FIFO_SetFrameNumber, (int a0))
I(ForcePlates_AutozeroMultipleFrames, (float a0))
I(ForcePlates_GetAutozero, (void))
KEEP(ForcePlates_, CheckOnPlate, int, int)
KEEP(ForcePlates_, CheckOnPlateMargin, float, float)
KEEP(ForcePlates_, CompatibilityScaleMode, int, int)
/* The force plates the program configures (Force Plate Configuration): up to the 50 its buffers
 * hold, each laid out as 001's sForcePlate; the whole buffer is given back, the slots past the
 * count empty. */
#define MAX_PLATES 50
typedef struct { unsigned type; float width, length, scale, position[3], orientation[9], electricalOrigin[3], calibration[144];
    char serial[16]; unsigned char attached; int attachedObject, attachedSegment; float attachedPosition[3], attachedOrientation[9];
    int asyncType; char asyncDevice[256]; } ForcePlate;
static ForcePlate g_Plates[MAX_PLATES];
static int g_nPlates;
int ForcePlates_GetCurrentConfiguration(P plates, int *n) { memcpy(plates, g_Plates, sizeof g_Plates); *n = g_nPlates; return 0; }
int ForcePlates_SetCurrentConfiguration(P plates, int n)
{
    if (n < 0 || n > MAX_PLATES) return -1;
    memset(g_Plates, 0, sizeof g_Plates);
    memcpy(g_Plates, plates, n * sizeof g_Plates[0]);
    g_nPlates = n;
    return 0;
}
int ForcePlates_GetNumberOfPlates(void) { return g_nPlates; }
KEEP(ForcePlates_, DigitalPlatesEnabled, int, int)
KEEP(ForcePlates_, MergeDistance, float, float)
KEEP(ForcePlates_, MergeIsEnabled, int, int)
KEEP(ForcePlates_, Threshold, float, float)
KEEP(ForcePlates_, UseThreshold, int, int)
KEEP(ForcePlates_, UsingSteps, int, int)
I(ForcePlates_ReadForceplaCalFile, (S a0, P a1, int a2))
I(ForcePlates_ReadOriginFromDevice, (int a0, P a1, P a2, P a3))
I(ForcePlates_SetAutozero, (int a0))
I(ForcePlates_StoreForcePlateOffsets, (int a0))
I(ForcePlates_WriteForceplaCalFile, (S a0, P a1, int a2))
KEEP(Gait_, WalkAxis, int, int)
/* The bounds of the marker slots and cameras the system settings take (the settings file's
 * defaults are 192 slots and 32 cameras). */
int GetAbsoluteMaxNumberOfMarkers(void) { return 10000; }
int GetAbsoluteMinNumberOfMarkers(void) { return 1; }
I(GetAnalogIndex, (S a0))
F(GetData_3dResidual, (void))
F(GetData_AnalogVoltage, (int a0))
F(GetData_AnalogVoltageSubsample, (int a0, int a1))
I(GetData_BackCalcMarker, (int a0, P a1))
I(GetData_CameraCentroid, (int a0, int a1, P a2))
I(GetData_CameraResidual, (int a0, P a1))
I(GetData_CameraSeesMarker, (int a0, int a1))
I(GetData_EncoderFocus, (S a0))
I(GetData_EncoderZoom, (S a0))
I(GetData_ForcePlateForces, (int a0, P a1))
I(GetData_ForcePlateForcesSubsample, (int a0, int a1, P a2))
I(GetData_FrameNumber, (void))
F(GetData_KineticsForcePlateForces, (int a0, P a1))
I(GetData_Kite, (int a0, P a1))
D(GetData_KiteResidual, (int a0))
I(GetData_Marker, (int a0, P a1))
I(GetData_MarkerIndex, (S a0))
I(GetData_MarkerName, (int a0, S a1))
I(GetData_MarkerSet, (void))
D(GetData_MarkerSet3dResidual, (void))
I(GetData_NumberOfMarkers, (void))
I(GetData_NumberOfSegments, (void))
I(GetData_NumberOfVMarkers, (void))
I(GetData_ProgramMode, (void))
I(GetData_Reset, (void))
D(GetData_SDK2Latency, (void))
I(GetData_SegmentAcceleration, (int a0, P a1))
I(GetData_SegmentAcceleration2, (int a0, int a1, P a2))
I(GetData_SegmentAngles, (int a0, int a1, P a2))
I(GetData_SegmentAngles2, (int a0, int a1, int a2, int a3, P a4))
I(GetData_SegmentAngularAcceleration, (int a0, P a1))
I(GetData_SegmentAngularAcceleration2, (int a0, int a1, P a2))
I(GetData_SegmentAngularVelocity, (int a0, P a1))
I(GetData_SegmentAngularVelocity2, (int a0, int a1, P a2))
I(GetData_SegmentCenterOfMass, (int a0, P a1))
I(GetData_SegmentForces, (int a0, P a1))
F(GetData_SegmentFP, (int a0))
I(GetData_SegmentIndex, (S a0))
F(GetData_SegmentLength, (int a0))
I(GetData_SegmentMatrix, (int a0, P a1))
I(GetData_SegmentMoments, (int a0, P a1))
I(GetData_SegmentName, (int a0, S a1))
I(GetData_SegmentPosition, (int a0, P a1))
F(GetData_SegmentPower, (int a0))
F(GetData_SegmentPowers, (int a0, P a1))
F(GetData_SegmentPowers2, (int a0, int a1, P a2))
I(GetData_SegmentVelocity, (int a0, P a1))
I(GetData_SegmentVelocity2, (int a0, int a1, P a2))
I(GetData_SetFrameNumber, (int a0))
I(GetData_SetMarkerSet, (int a0))
I(GetData_SetProgramMode, (int a0))
D(GetData_SkeletonResidual, (void))
I(GetData_TemplateResidual, (void))
I(GetData_UMarker, (int a0, P a1))
F(GetData_UserGraphs, (int a0, int a1))
D(GetData_UserGraphSeries, (int a0, int a1))
I(GetData_VMarker, (int a0, P a1))
I(GetData_VMarkerIndex, (S a0))
I(GetData_VMarkerName, (int a0, S a1))
KEEP(, FlirReferenceVideo, int, int)
I(GetMaxNumberOfMarkers, (void))
I(GetMaxNumberOfSegments, (void))
I(GetMySkyScriptsDir, (S a0))
I(GetSave_ADD, (void))
I(GetSave_ANB, (void))
I(GetSave_AVI, (void))
I(GetSave_CGV, (void))
D(GetSave_Duration, (void))
I(GetSave_EVT, (void))
I(GetSave_GTR, (void))
I(GetSave_TRB, (void))
I(GetSave_TRC, (void))
I(GetSave_UseExternalTrigger, (void))
I(GetSave_VCX, (void))
I(GetSave_WAV, (void))
I(GetVideoFilename, (S a0))
I(GizmoManager_DisableAllGizmos, (void))
I(GizmoManager_DisableGizmo, (int a0))
I(GizmoManager_MouseDown, (int a0, int a1, int a2))
I(GizmoManager_MouseMove, (int a0, int a1, int a2))
I(GizmoManager_MouseUp, (int a0, int a1, int a2))
I(GizmoManager_SelectionChanged, (void))
V(GizmoManager_SetGizmoMaxSizeEnabled, (int a0))
I(Hybrid_RefitSegmentLengths, (void))
I(Hybrid_RefitZeroPose, (void))
KEEP(Identifying_, MissingAllowed, int, int)
I(InitializeEverything, (void))
I(InsightFocus_Start, (void))
I(InsightFocus_Stop, (void))
I(InsightFocus_UpdateCameraDisplayBoards, (void))
int IPAddress_ConvertLongToString(int address, S text)
{
    struct in_addr a = { address };
    inet_ntop(AF_INET, &a, text, INET_ADDRSTRLEN);
    return strlen(text);
}
I(IPAddress_GetAllOfMine, (P a0, int a1))
I(IsRealTime, (void))
I(Kinetics_Calculate, (int a0))
I(Kinetics_ClearModelDefinition, (void))
I(Kinetics_CreateModelDefinition, (void))
I(Kinetics_ExportKineticsFile, (S a0))
I(Kinetics_GetMassModelType, (void))
I(Kinetics_GetNumberOfSegments, (void))
I(Kinetics_GetSegment, (int a0, P a1))
I(Kinetics_GetSex, (void))
I(Kinetics_HaveModel, (void))
I(Kinetics_ImportKineticsFile, (S a0))
I(Kinetics_LoadModelDefinition, (S a0))
I(Kinetics_SaveModelDefinition, (S a0))
I(Kinetics_SetForcesWithoutForceplates, (int a0))
I(Kinetics_SetMassModelType, (int a0))
I(Kinetics_SetSegment, (int a0, P a1))
I(Kinetics_SetSex, (int a0))
I(Kinetics_ShowGlobalCOM, (int a0))
I(Kinetics_ShowJointForces, (int a0))
I(Kinetics_ShowJointMoments, (int a0))
I(Kinetics_ShowSegCOMAngularAcc, (int a0))
I(Kinetics_ShowSegCOMAngularVel, (int a0))
I(Kinetics_ShowSegCOMGravityVec, (int a0))
I(Kinetics_ShowSegCOMLinearAcc, (int a0))
I(Kinetics_ShowSegCOMLinearVel, (int a0))
I(KineticsGraph_GetChildren, (int a0, P a1))
I(KineticsGraph_GetCurrentGraph, (void))
I(KineticsGraph_GetProperty, (int a0, S a1, P a2))
I(KineticsGraph_GetSeriesList, (int a0, P a1))
D(KineticsGraph_GetSeriesValue, (int a0))
I(KineticsGraph_SetVisibility, (int a0, int a1))
I(KinGraphs_DoubleClick, (int a0, int a1))
I(KinGraphs_GetRectangle, (int a0, P a1, P a2, P a3, P a4))
D(KinGraphs_GetValueByMouse, (int a0, int a1))
I(KinGraphs_Init, (void))
I(KinGraphs_Pan, (int a0, int a1, int a2))
I(KinGraphs_PickSegment, (int a0, int a1, int a2, int a3))
I(KinGraphs_PixelToFrame, (int a0, int a1, int a2))
I(KinGraphs_PixelToGraph, (int a0, int a1))
I(KinGraphs_Redraw, (void))
I(KinGraphs_RedrawHighLights, (void))
I(KinGraphs_Release, (void))
I(KinGraphs_SetProperty, (S a0, VARIANT a1))
I(KinGraphs_SetWindow, (P a0))
I(KinGraphs_Zoom, (int a0, int a1, int a2))
I(KistlerDevice_GetSyncIn, (void))
I(KistlerDevice_SetSyncIn, (int a0))
I(Kite_CreateCeilingFromFrame, (int a0, S a1))
I(Kite_GetCurrentKiteCameraCal, (void))
I(Kite_GetEncoderPort, (int a0, S a1))
I(Kite_GetNumberOfTrackedCentroids, (int a0))
I(Kite_GetPO, (int a0, P a1, P a2, P a3, P a4, P a5, P a6, P a7))
I(Kite_GetRefVideoDevice, (int a0, S a1))
I(Kite_GetStatus, (int a0))
I(Kite_IsEnabled, (void))
I(Kite_SetCurrentKiteCameraCal, (int a0))
I(Kite_SetEnabled, (int a0))
I(KiteCal_GetBaseOffset, (P a0))
I(KiteCal_GetDefaultOffset, (P a0))
I(KiteCal_GetStudioOffset, (P a0))
I(KiteCal_GetTFrameIndex, (void))
I(KiteCal_GetTFrameMeasurements, (int a0, P a1))
I(KiteCal_SetBaseOffset, (P a0))
I(KiteCal_SetDefaultOffset, (P a0))
I(KiteCal_SetOption, (int a0))
I(KiteCal_SetStudioOffset, (P a0))
I(KiteCal_SetTFrameIndex, (int a0))
I(KiteCal_SetTFrameMeasurements, (int a0, P a1))
I(KiteRefiner_Cancel, (void))
I(KiteRefiner_CurrentAction, (void))
I(KiteRefiner_GetStatus, (P a0, P a1, P a2, P a3, P a4))
I(KiteRefiner_IsCanceled, (void))
I(KiteRefiner_IsStopped, (void))
I(KiteRefiner_Start, (int a0, int a1))
I(KiteRefiner_Stop, (void))
I(Kyowa_Exists, (void))
I(Kyowa_RunCalibration, (P a0, int a1))
I(Link_GetCurrent, (void))
I(Link_IsSelected, (int a0))
I(Link_SetAsSelected, (int a0))
I(Link_SetSelected, (int a0, int a1))
I(Link_ToggleSelected, (int a0))
I(LoadedAnalog_ReplaceNames, (void))
I(LoadedAnalog_ReplaceSetup, (void))
I(LoadedTracks_AdjustData, (double a0, double a1, double a2, double a3, double a4, double a5, double a6))
I(LoadedTracks_ExportAncFile, (S a0))
I(LoadedTracks_ExportMergedTrb, (S a0))
I(LoadedTracks_ExportMergedTrc, (S a0))
I(LoadedTracks_ExportTrb, (S a0))
I(LoadedTracks_ExportTrc, (S a0))
I(LoadedTracks_GetFrameNumber, (void))
I(LoadedTracks_GetHighFrame, (void))
I(LoadedTracks_GetHighFrameLock, (void))
I(LoadedTracks_GetLowFrame, (void))
I(LoadedTracks_GetLowFrameLock, (void))
I(LoadedTracks_GetNumberOfFrames, (void))
I(LoadedTracks_GetPlayMode, (void))
I(LoadedTracks_ImportAncFile, (S a0))
I(LoadedTracks_ModifySpeedFactor, (int a0))
I(LoadedTracks_SelectNoFrames, (void))
I(LoadedTracks_SetFrameNumber, (int a0))
I(LoadedTracks_SetHighFrame, (int a0))
I(LoadedTracks_SetHighFrameLock, (int a0))
I(LoadedTracks_SetLowFrame, (int a0))
I(LoadedTracks_SetLowFrameLock, (int a0))
I(LoadedTracks_SetPlayMode, (int a0))
I(LoadedTracks_ShiftAnalogData, (int a0))
I(LoadedTracks_ShiftSelectedAnalogChannels, (int a0))
I(LoadedTracks_StopPlayAndWait, (void))
I(LoadedTracks_UnloadAll, (void))
I(LoadedTracks_ZoomToSelectedRange, (void))
I(LoadTracksFile, (S a0))
I(MainDisplay_AnimateFrame3D, (void))
I(MainDisplay_AutoRotate, (int a0))
I(MainDisplay_CenterSelection, (void))
I(MainDisplay_DefaultView, (void))
I(MainDisplay_DrawFrame3D, (int a0))
KEEP(MainDisplay_, ButterflyForces, int, int)
KEEP(MainDisplay_, ButterflyForcesInterval, int, int)
KEEP(MainDisplay_, ButterflyLinks, int, int)
KEEP(MainDisplay_, ButterflyLinksInterval, int, int)
KEEP(MainDisplay_, ButterflyMarkers, int, int)
KEEP(MainDisplay_, ButterflyMarkersInterval, int, int)
KEEP(MainDisplay_, ButterflySegments, int, int)
KEEP(MainDisplay_, ButterflySegmentsInterval, int, int)
I(MainDisplay_GetCamTrakDelayEnabled, (void))
I(MainDisplay_GetCamTrakDelayFrames, (void))
/* The 3-D view's clip planes: the near plane keeps what is set; both start inside the settings
 * page's spinners (near 1 to 1000, far 1 to 1,000,000). */
static float g_NearClip = 10, g_FarClip = 100000;
int MainDisplay_GetClipPlanes(float *nearClip, float *farClip) { *nearClip = g_NearClip; *farClip = g_FarClip; return 0; }
I(MainDisplay_GetDebugSkinRenderOptions_BindPose, (void))
I(MainDisplay_GetDebugSkinRenderOptions_BoneAxis, (void))
I(MainDisplay_GetDebugSkinRenderOptions_Bones, (void))
I(MainDisplay_GetDebugSkinRenderOptions_Joints, (void))
I(MainDisplay_GetDebugSkinRenderOptions_Objects, (void))
I(MainDisplay_GetDebugSkinRenderOptions_Skins, (void))
I(MainDisplay_GetDebugSkinRenderOptions_Wireframe, (void))
KEEP(MainDisplay_, DistortionOption, int, int)
F(MainDisplay_GetForceFactor, (void))
I(MainDisplay_GetFrameNumber, (void))
I(MainDisplay_GetKeepCentered, (void))
I(MainDisplay_GetSelectedIndex, (void))
static int g_ShowLatency, g_ShowRigidObjectsInSkins, g_WormBefore, g_WormAfter;
int MainDisplay_GetShowLatency(void) { return g_ShowLatency; }
int MainDisplay_ShowLatency(int on) { g_ShowLatency = on; return 0; }
int MainDisplay_GetShowRigidObjectsInSkins(void) { return g_ShowRigidObjectsInSkins; }
int MainDisplay_ShowRigidObjectsInSkins(int on) { g_ShowRigidObjectsInSkins = on; return 0; }
I(MainDisplay_GetStudioCamDrawingFieldOfViewDepth, (void))
int MainDisplay_GetTimeWormFeathering(int *before, int *after) { *before = g_WormBefore; *after = g_WormAfter; return 0; }
int MainDisplay_SetTimeWormFeathering(int before, int after) { g_WormBefore = before; g_WormAfter = after; return 0; }
I(MainDisplay_GetUnselectedMarsOpacity, (void))
I(MainDisplay_GetViewParams, (int a0, P a1, P a2, P a3, P a4, P a5, P a6))
I(MainDisplay_Init, (P a0, P a1, P a2, P a3))
I(MainDisplay_InitResources, (void))
I(MainDisplay_KeepCentered, (int a0))
I(MainDisplay_OrthographicView, (int a0))
I(MainDisplay_PanByMouse, (float a0, float a1))
I(MainDisplay_PerspectiveView, (void))
I(MainDisplay_PickNearestMarker, (int a0, int a1))
I(MainDisplay_PickNearestObject, (int a0, int a1))
I(MainDisplay_PickNearestOfThese, (int a0, int a1, P a2))
I(MainDisplay_QuickIDMode, (int a0))
I(MainDisplay_Release, (void))
I(MainDisplay_ReleaseFocus, (void))
I(MainDisplay_RequestRedraw, (int a0))
I(MainDisplay_RequestRedraw2, (int a0, int a1))
I(MainDisplay_RequestRedrawReason, (int a0))
I(MainDisplay_RequestRedrawType, (int a0))
I(MainDisplay_Reset, (void))
I(MainDisplay_ResetViewingParameters, (void))
I(MainDisplay_RotateByMouse, (float a0, float a1))
I(MainDisplay_SetButterflyEnabled, (int a0))
I(MainDisplay_SetCameraPerspective, (int a0))
I(MainDisplay_SetCamTrakDelayEnabled, (int a0))
I(MainDisplay_SetCamTrakDelayFrames, (int a0))
I(MainDisplay_SetDebugSkinRenderOptions_BindPose, (int a0))
I(MainDisplay_SetDebugSkinRenderOptions_BoneAxis, (int a0))
I(MainDisplay_SetDebugSkinRenderOptions_Bones, (int a0))
I(MainDisplay_SetDebugSkinRenderOptions_Joints, (int a0))
I(MainDisplay_SetDebugSkinRenderOptions_Objects, (int a0))
I(MainDisplay_SetDebugSkinRenderOptions_Skins, (int a0))
I(MainDisplay_SetDebugSkinRenderOptions_Wireframe, (int a0))
I(MainDisplay_SetDrawingCameraRays, (int a0))
I(MainDisplay_SetDrawingCameras, (int a0))
I(MainDisplay_SetDrawingFloor, (int a0))
I(MainDisplay_SetFocusByMouse, (float a0, float a1))
I(MainDisplay_SetForceFactor, (float a0))
I(MainDisplay_SetLinkOverride, (int a0))
I(MainDisplay_SetMirroredDisplay, (int a0))
int MainDisplay_SetNearClip(float nearClip) { g_NearClip = nearClip; return 0; }
I(MainDisplay_SetPane, (int a0))
I(MainDisplay_SetRelativeViewing, (int a0))
I(MainDisplay_SetStudioCamDrawingFieldOfView, (int a0))
I(MainDisplay_SetStudioCamDrawingFieldOfViewDepth, (int a0))
I(MainDisplay_SetUnselectedMarsOpacity, (float a0))
I(MainDisplay_SetUseCameraConeForCoverage, (int a0))
I(MainDisplay_SetUsingDebugSkinRenderOptions, (int a0))
I(MainDisplay_SetViewParams, (int a0, float a1, float a2, float a3, float a4, float a5, float a6))
I(MainDisplay_ShowBackCalculatedTracks, (int a0))
I(MainDisplay_ShowForceplateMoments, (int a0))
I(MainDisplay_ShowForceplateNumbers, (int a0))
I(MainDisplay_ShowForces, (int a0))
I(MainDisplay_ShowHtrData, (int a0))
I(MainDisplay_ShowIdentifiedData, (int a0))
/* The mode the program shows (live data, or loaded tracks in post-processing and presentation):
 * the capture getters' current capture is the one of this mode. */
static int g_ShowingPost;
int MainDisplay_ShowingLiveData(void) { g_ShowingPost = 0; return 0; }
int MainDisplay_ShowingLoadedTracks(void) { g_ShowingPost = 1; return 0; }
I(MainDisplay_ShowLinks, (int a0))
I(MainDisplay_ShowMarkerNames, (int a0))
I(MainDisplay_ShowMarkerNumbers, (int a0))
I(MainDisplay_ShowMarkerSetNames, (int a0))
I(MainDisplay_ShowModelPose, (int a0, int a1))
I(MainDisplay_ShowResidual, (int a0))
I(MainDisplay_ShowScene, (int a0))
I(MainDisplay_ShowSkeletonAxes, (int a0))
I(MainDisplay_ShowSkeletonShadow, (int a0))
I(MainDisplay_ShowSkin, (int a0))
I(MainDisplay_ShowSubregions, (int a0))
I(MainDisplay_ShowTimeWorms, (int a0))
I(MainDisplay_ShowUnidentifiedData, (int a0))
I(MainDisplay_ShowVirtualMarkers, (int a0))
I(MainDisplay_ToggleMarkerNumber, (int a0))
I(MainDisplay_UnzoomToSelected, (void))
I(MainDisplay_ZoomAll, (void))
I(MainDisplay_ZoomByMouse, (float a0, float a1))
I(MainDisplay_ZoomToSelected, (void))
I(Marker_IsSelected, (int a0))
I(Marker_SetAsSelected, (int a0))
I(Marker_SetSelected, (int a0, int a1))
I(Marker_ToggleSelected, (int a0))
I(Markers_CountSelected, (void))
I(Markers_SelectAll, (void))
I(Markers_SelectNone, (void))
/* The marker sets the program adds (File, Add MarkerSet, or New MarkerSet by name, with no file
 * yet): their files, one list for every capture context, their names and whether each is shown (as
 * it is when added); a set from a file is named after it. */
#define MAX_MARKER_SETS 64
static struct MarkerSet { char file[TEXT_MAX], name[TEXT_MAX]; int hidden; } g_MarkerSets[MAX_MARKER_SETS];
static int g_nMarkerSets, g_MainMarkerSet = -1;
static int MarkerSetOk(int i) { return i >= 0 && i < g_nMarkerSets; }
static void KeepMarkerSetFile(struct MarkerSet *set, S file)
{
    CopyText(set->file, file);
    Filename_GetName(set->file, set->name);
    Filename_RemoveSuffix(set->name);
}
int MarkerSet_GetVisible(int i) { return MarkerSetOk(i) && !g_MarkerSets[i].hidden; }
int MarkerSet_SetVisible(int i, int visible) { if (!MarkerSetOk(i)) return -1; g_MarkerSets[i].hidden = !visible; return 0; }
int Orion_NewMarkerSet(int context, S name, int kind)
{
    if (g_nMarkerSets == MAX_MARKER_SETS) return -1;
    g_MarkerSets[g_nMarkerSets] = (struct MarkerSet) { "" };
    CopyText(g_MarkerSets[g_nMarkerSets++].name, name);
    return 0;
}
int Orion_AddMarkerSet(int context, S file)
{
    if (g_nMarkerSets == MAX_MARKER_SETS) return -1;
    g_MarkerSets[g_nMarkerSets] = (struct MarkerSet) { "" };
    KeepMarkerSetFile(&g_MarkerSets[g_nMarkerSets++], file);
    return 0;
}
int Orion_ReplaceMarkerSet(int context, int i, S file, int reload) { if (!MarkerSetOk(i)) return -1; KeepMarkerSetFile(&g_MarkerSets[i], file); return 0; }
int Orion_RemoveMarkerSet(int context, int i)
{
    if (!MarkerSetOk(i)) return -1;
    memmove(&g_MarkerSets[i], &g_MarkerSets[i + 1], (--g_nMarkerSets - i) * sizeof g_MarkerSets[0]);
    if (g_MainMarkerSet >= i) g_MainMarkerSet = g_MainMarkerSet == i ? -1 : g_MainMarkerSet - 1;
    return 0;
}
int Orion_RemoveAllMarkerSets(int context) { g_nMarkerSets = 0; g_MainMarkerSet = -1; return 0; }
int Orion_GetNumberOfMarkerSets(int context) { return g_nMarkerSets; }
/* The getters answer the length of what they give, 0 for no such marker set. */
int Orion_GetMarkerSetFileName(int context, int i, S file) { CopyText(file, MarkerSetOk(i) ? g_MarkerSets[i].file : ""); return strlen(file); }
int Orion_GetMarkerSetName(int context, int i, S name) { CopyText(name, MarkerSetOk(i) ? g_MarkerSets[i].name : ""); return strlen(name); }
/* The index of the marker set held, or -1: not loaded. */
int Orion_FindMarkerSetIndexByFileName(int context, S file)
{
    for (int i = 0; i < g_nMarkerSets; i++) if (Filename_IsSamePath(g_MarkerSets[i].file, file)) return i;
    return -1;
}
int Orion_FindMarkerSetIndexByName(int context, S name)
{
    char held[TEXT_MAX];
    for (int i = 0; i < g_nMarkerSets; i++) if (Orion_GetMarkerSetName(context, i, held) && !strcmp(held, name)) return i;
    return -1;
}
/* The main marker set: the index the program sets (any context and group, as the sets are one
 * list), -1 for none (callers' "no main marker set"); cleared when it is released or removed. Its
 * model is named as the set: Model_GetName answers that name's length, 0 with no main set. */
int Orion_GetMainMarkerSet(int context, int group) { return g_MainMarkerSet; }
int Orion_SetMainMarkerSet(int context, int i) { if (i != -1 && !MarkerSetOk(i)) return -1; g_MainMarkerSet = i; return 0; }
int Orion_RemoveMainMarkerSet(int i) { if (i == g_MainMarkerSet) g_MainMarkerSet = -1; return 0; }
int Model_GetName(S name) { CopyText(name, MarkerSetOk(g_MainMarkerSet) ? g_MarkerSets[g_MainMarkerSet].name : ""); return strlen(name); }
int Model_SetName(S name) { if (!MarkerSetOk(g_MainMarkerSet)) return -1; CopyText(g_MarkerSets[g_MainMarkerSet].name, name); return 0; }
I(MarkerSet_ApplyPropTransform, (int a0, double a1, double a2, double a3, double a4, double a5, double a6))
I(MarkerSet_AssignToTalonGlove, (int a0, int a1, int a2, int a3))
I(MarkerSet_GetAssignedGloveID, (int a0))
I(MarkerSet_GetCamTrakDevice, (int a0, S a1))
I(MarkerSet_GetFilename, (int a0, S a1))
I(MarkerSet_GetMergePrefixOption, (void))
I(MarkerSet_GetName, (int a0, S a1))
I(MarkerSet_GetNumberOfMarkers, (int a0))
I(MarkerSet_GetNumberOfSubRegions, (int a0))
F(MarkerSet_GetPersonHeight, (void))
I(MarkerSet_GetPersonName, (S a0))
F(MarkerSet_GetPersonWeight, (void))
I(MarkerSet_GetPropExtraStretch, (int a0, double a1))
I(MarkerSet_GetPropIsPrecise, (int a0, int a1))
I(MarkerSet_GetPropMarkerErrorRange, (int a0, int a1, double a2))
I(MarkerSet_GetPropMarkerMeasuredOffset, (int a0, int a1, double a2, double a3, double a4))
I(MarkerSet_GetPropRotation, (int a0, P a1))
I(MarkerSet_GetPropRotationOrder, (int a0))
I(MarkerSet_GetPropTranslation, (int a0, P a1))
I(MarkerSet_GetSkeletonType, (int a0))
I(MarkerSet_IsCalcium, (int a0))
I(MarkerSet_IsCamTrak, (int a0))
I(MarkerSet_IsLoaded, (int a0))
I(MarkerSet_IsProp, (int a0))
I(MarkerSet_IsProp_Context, (int a0, int a1))
I(MarkerSet_IsPropSkeleton, (int a0))
I(MarkerSet_Max, (void))
I(MarkerSet_Prop_AddMarkers, (void))
I(MarkerSet_Prop_RemeasureSelectedMarkers, (void))
I(MarkerSet_Prop_StartRemeasure, (int a0, int a1))
I(MarkerSet_Prop_StopRemeasure, (int a0, int a1))
I(MarkerSet_PropOrigin_SnapTo, (int a0))
I(MarkerSet_ResetIDs, (S a0))
I(MarkerSet_SetMergePrefixOption, (int a0))
I(MarkerSet_SetPersonHeight, (double a0))
I(MarkerSet_SetPersonName, (S a0))
I(MarkerSet_SetPersonWeight, (double a0))
I(MarkerSet_SetPropExtraStretch, (int a0, double a1))
I(MarkerSet_SetPropIsPrecise, (int a0, int a1))
I(MarkerSet_SetPropMarkerErrorRange, (int a0, int a1, double a2))
I(MarkerSet_SetPropMarkerMeasuredOffset, (int a0, int a1, double a2, double a3, double a4))
I(MarkerSet_SetPropRotation, (int a0, P a1))
I(MarkerSet_SetPropRotationOrder, (int a0, int a1))
I(MarkerSet_SetPropTranslation, (int a0, P a1))
I(MarkerSet_Unload, (int a0))
F(Midas_GetCameraCaptureRateAsFloat, (void))
I(Midas_GetThreshold, (int a0))
I(Midas_SetCameraEnabledState, (int a0, int a1))
I(Midas_SetThreshold, (int a0))
I(Midas_SetThreshold2, (int a0, int a1))
I(MMS_GetEncoderPort, (S a0))
I(MMS_GetName, (S a0))
I(MMS_HasCamTrakCal, (void))
I(MMS_HasTracksData, (void))
I(MMS_IsSet, (void))
/* The simulated gloves, plugged in only while the environment variable CORTEX_STANDIN_GLOVES is
 * set: device 0 a Cyberglove, device 1 a Shapehand glove, each with its type and name (answered 1:
 * found), run here (managed locally) and keeping the enabled flag set; their sensors read zero. */
static const char *g_gloveType[] = { "Cybergloves", "Shapehand Gloves" }, *g_gloveName[] = { "Cyberglove 1", "Shapehand Glove 1" };
static int g_gloveEnabled[2];
int MocapDevices_GetNumberOfDevices(int all) { return getenv("CORTEX_STANDIN_GLOVES") ? 2 : 0; }
static int Glove(int id) { return id >= 0 && id < MocapDevices_GetNumberOfDevices(1); }
int MocapDevices_GetDeviceTypeName(int id, S type) { if (!Glove(id)) return 0; CopyText(type, g_gloveType[id]); return 1; }
int MocapDevices_GetDeviceName(int id, S name) { if (!Glove(id)) return 0; CopyText(name, g_gloveName[id]); return 1; }
int MocapDevices_Enable(int id, int enable) { if (Glove(id)) g_gloveEnabled[id] = enable != 0; return 0; }
int MocapDevices_IsEnabled(int id) { return Glove(id) && g_gloveEnabled[id]; }
int MocapDevices_ManagedLocally(int id) { return Glove(id); }
I(MocapDevices_AssignDeviceToMarkerset, (int a0, int a1))
I(MocapDevices_AssignGloveSensorToModelDof, (int a0, int a1, int a2, int a3))
I(MocapDevices_GetCalibrationPoseName, (int a0, S a1, int a2))
D(MocapDevices_GetCalMax, (int a0, int a1, int a2))
D(MocapDevices_GetCalMin, (int a0, int a1, int a2))
I(MocapDevices_GetFramesPerSecond, (int a0))
I(MocapDevices_GetGloveDofCount, (int a0))
I(MocapDevices_GetGloveDriverAddress, (int a0, S a1))
I(MocapDevices_GetGloveModelSegmentCount, (int a0))
I(MocapDevices_GetGloveSensorAssignedToModelDof, (int a0, int a1, P a2, P a3))
int MocapDevices_GetMarkersetAssignedToDevice(int a0, int a1) { return -1; } /* no marker set assigned to a glove */
I(MocapDevices_GetModelDofCalOffset, (int a0, int a1, P a2))
I(MocapDevices_GetModelDofCalScale, (int a0, int a1, P a2))
I(MocapDevices_GetModelDofValueAtCalMax, (int a0, int a1, P a2))
I(MocapDevices_GetModelDofValueAtCalMin, (int a0, int a1, P a2))
I(MocapDevices_GetProperty, (int a0, S a1, S a2))
I(MocapDevices_GetRootNodeOffset, (int a0, P a1))
D(MocapDevices_GetSensorCalibrated, (int a0, int a1, int a2, double a3))
I(MocapDevices_GetSensorName, (int a0, int a1, int a2, S a3))
D(MocapDevices_GetSensorRaw, (int a0, int a1, int a2, double a3))
I(MocapDevices_GetSkeletonDofCount, (int a0))
I(MocapDevices_GetSkeletonDofName, (int a0, int a1, S a2))
I(MocapDevices_IsConnected, (int a0))
I(MocapDevices_LoadCalibration, (int a0, S a1))
I(MocapDevices_LoadMapping, (int a0, S a1))
I(MocapDevices_LoadModel, (int a0, S a1))
I(MocapDevices_Reset, (int a0))
I(MocapDevices_SaveCalFile, (int a0, S a1))
I(MocapDevices_SetCalibrationFromPose, (int a0, int a1))
I(MocapDevices_SetCalMax, (int a0, int a1, int a2, double a3))
I(MocapDevices_SetCalMin, (int a0, int a1, int a2, double a3))
I(MocapDevices_SetDeviceName, (int a0, S a1))
I(MocapDevices_SetModelDofCalOffset, (int a0, int a1, double a2))
I(MocapDevices_SetModelDofCalScale, (int a0, int a1, double a2))
I(MocapDevices_SetModelDofValueAtCalMax, (int a0, int a1, double a2))
I(MocapDevices_SetModelDofValueAtCalMin, (int a0, int a1, double a2))
I(MocapDevices_SetRootNodeOffset, (int a0, P a1))
I(MocapDevices_StartCalibration, (int a0))
I(MocapDevices_StartDeviceDriver, (int a0))
I(MocapDevices_StopCalibration, (int a0))
I(Model_AddLink, (int a0, int a1, int a2))
/* The virtual-marker definitions the program adds and edits (Tools, Virtual Marker Definitions):
 * name, type, the three markers it is built from and its offsets, read back by the same index. */
#define MAX_VMARKERS 64
static struct VMarker { char name[TEXT_MAX]; int type, markers[3]; double offsets[3]; } g_VMarkers[MAX_VMARKERS];
static int g_nVMarkers;
static int VMarkerOk(int i) { return i >= 0 && i < g_nVMarkers; }
int Model_EditVMdefinition(short i, S name, int type, int m1, int m2, int m3, double sx, double sy, double sz, int segment)
{
    if (!VMarkerOk(i)) return -1;
    struct VMarker *v = &g_VMarkers[i];
    CopyText(v->name, name);
    v->type = type; v->markers[0] = m1; v->markers[1] = m2; v->markers[2] = m3;
    v->offsets[0] = sx; v->offsets[1] = sy; v->offsets[2] = sz;
    return i;
}
int Model_AddVMdefinition(int i, S name, int type, int m1, int m2, int m3, double sx, double sy, double sz, int segment)
{
    if (g_nVMarkers == MAX_VMARKERS) return -1;
    i = i < 0 || i > g_nVMarkers ? g_nVMarkers : i;
    memmove(&g_VMarkers[i + 1], &g_VMarkers[i], (g_nVMarkers - i) * sizeof g_VMarkers[0]);
    g_nVMarkers++;
    return Model_EditVMdefinition(i, name, type, m1, m2, m3, sx, sy, sz, segment);
}
int Model_GetNumberOfVMarkers(void) { return g_nVMarkers; }
int Model_GetVMarkerName(int i, S name) { CopyText(name, VMarkerOk(i) ? g_VMarkers[i].name : ""); return 0; }
int Model_GetVMarkerType(int i) { return VMarkerOk(i) ? g_VMarkers[i].type : 0; }
int Model_GetVMarkerMarkers(int i, int *m1, int *m2, int *m3)
{
    if (VMarkerOk(i)) { *m1 = g_VMarkers[i].markers[0]; *m2 = g_VMarkers[i].markers[1]; *m3 = g_VMarkers[i].markers[2]; }
    return 0;
}
int Model_GetVMarkerOffsets(int i, float *sx, float *sy, float *sz)
{
    if (VMarkerOk(i)) { *sx = g_VMarkers[i].offsets[0]; *sy = g_VMarkers[i].offsets[1]; *sz = g_VMarkers[i].offsets[2]; }
    return 0;
}
I(Model_ClearAll, (void))
I(Model_CreateOrthotrakSkeleton, (S a0, S a1))
I(Model_DeleteAllLinks, (void))
I(Model_DeleteLink, (int a0))
I(Model_DeleteMarker, (int a0))
I(Model_DeleteVMarker, (int a0))
I(Model_GetCurrentMarker, (void))
D(Model_GetFilteringDelay, (void))
I(Model_GetLink, (int a0, P a1, P a2, P a3, P a4))
F(Model_GetLinkMaxLength, (int a0))
F(Model_GetLinkMinLength, (int a0))
I(Model_GetLinkVisible, (int a0))
I(Model_GetMarkerColor, (int a0))
I(Model_GetMarkerColorIndex, (int a0))
I(Model_GetMarkerFiltering, (void))
I(Model_GetMarkerIndex, (S a0))
I(Model_GetMarkerName, (int a0, S a1))
I(Model_GetMarkerOptional, (int a0))
I(Model_GetModelPoseMarker, (int a0, float a1, float a2, float a3))
I(Model_GetNumberOfLinks, (void))
I(Model_GetNumberOfMarkers, (void))
I(Model_GetRBFiltering, (void))
I(Model_GetSegmentIndex, (S a0))
I(Model_GetSkeletonAngleOrder, (void))
I(Model_GetSkeletonBoneAxis, (void))
I(Model_GetSkeletonType, (void))
I(Model_GetSkinFilename, (S a0))
F(Model_GetSkinTransparency, (void))
F(Model_GetStationaryLimit_Orientation, (void))
F(Model_GetStationaryLimit_Position, (void))
I(Model_GetStationaryLock, (void))
I(Model_GetStationaryLock_AutoOnSettings, (P a0, P a1))
I(Model_GetStationaryLock_nFramesBack, (void))
I(Model_GetTemplateType, (void))
I(Model_GetVMJoinDef, (int a0, int a1, P a2, P a3, P a4, P a5))
I(Model_ImportProp, (S a0))
I(Model_InsertMarker, (int a0))
I(Model_MoveMarkerIndex, (int a0, int a1))
I(Model_MoveVMarkerIndex, (int a0, int a1))
I(Model_ReplaceLink, (int a0, int a1, int a2, int a3, float a4))
I(Model_SelectAllLinks, (int a0))
I(Model_SelectNone, (void))
I(Model_SetCurrentLink, (int a0))
I(Model_SetFilteringDelay, (double a0))
I(Model_SetLinkColor, (int a0, int a1))
I(Model_SetLinkFudgeFactor, (int a0, float a1))
I(Model_SetLinkMaxLength, (int a0, float a1))
I(Model_SetLinkMinLength, (int a0, float a1))
I(Model_SetLinkVisible, (int a0, int a1))
I(Model_SetMarkerColorIndex, (int a0, int a1))
I(Model_SetMarkerFiltering, (int a0))
I(Model_SetMarkerName, (int a0, S a1))
I(Model_SetMarkerOptional, (int a0, int a1))
I(Model_SetModelPoseMarker, (int a0, float a1, float a2, float a3))
I(Model_SetRBFiltering, (int a0))
I(Model_SetSkeletonAngleOrder, (int a0))
I(Model_SetSkeletonBoneAxis, (int a0))
I(Model_SetSkeletonType, (int a0))
I(Model_SetSkinFilename, (S a0))
I(Model_SetSkinTransparency, (float a0))
I(Model_SetStationaryLimit_Orientation, (float a0))
I(Model_SetStationaryLimit_Position, (float a0))
I(Model_SetStationaryLock, (int a0))
I(Model_SetStationaryLock_AutoOnSettings, (double a0, int a1))
I(Model_SetStationaryLock_nFramesBack, (double a0))
I(Model_SetVMJoinDef, (int a0, int a1, int a2, int a3, int a4))
I(Model_SortThisLink, (int a0))
I(Model_TemplateExists, (int a0))
I(ModelControl_GetNumberOfSegments, (void))
I(ModelControl_GetNumberOfSkinNodes, (void))
I(ModelControl_GetSegmentName, (int a0, S a1))
I(ModelControl_GetSkinNode, (int a0, S a1, P a2, P a3, P a4, P a5))
I(ModelControl_GetSkinScaleToData, (void))
I(ModelControl_GetSkinUseInverseGlobalScale, (void))
I(ModelControl_GetSkinUsingGPU, (void))
I(ModelControl_SetSkinScaleToData, (int a0))
I(ModelControl_SetSkinUseInverseGlobalScale, (int a0))
I(MQ16_Add, (void))
I(MQ16_GetProperty, (int a0, S a1, P a2))
I(MQ16_Remove, (int a0))
I(MQ16_SetProperty, (int a0, S a1, VARIANT a2))
I(Nail_ChangeSubRegionIndex, (int a0, int a1))
I(Nail_GetMarkerInSubRegion, (int a0, int a1, P a2, P a3, P a4, P a5, P a6))
I(Nail_GetNumberOfMarkersInSubRegion, (int a0))
I(Nail_GetNumberOfSubRegions, (void))
I(Nail_GetSubRegionName, (int a0, S a1))
I(Nail_GetSubRegionOrigin, (int a0, P a1, P a2, P a3))
I(Nail_InsertSubRegion, (int a0))
I(Nail_RemoveSubRegion, (int a0))
I(Nail_SetMaxErrorForSubRegionMarker, (int a0, int a1, float a2))
I(Nail_SetSubRegionName, (int a0, S a1))
I(Nail_ToggleMarkerInSubRegion, (int a0, int a1))
H(OGL_CreateBinding, (P a0))
I(OGL_DestroyBinding, (P a0))
/* The additional captures the program loads beside the main one (one set for every context):
 * each is a slot of this table, its address the handle, holding the capture's file name (empty:
 * free slot) and the values the program sets on it, each answered as it was set (0 or empty before
 * any set; shown in 3-D per context); a capture file that exists can be loaded; unloading frees its
 * slot with its values. A list of the captures is a text file of their file names, one a line. */
#define MAX_CAPTURES 64
#define MAX_CONTEXTS 8 /* the graphics panes' contexts, 1 to 4 */
typedef struct { float x, y, z; } Triple;
static struct AdditionalCapture {
    char file[TEXT_MAX], liveStartEvent[TEXT_MAX], postStartEvent[TEXT_MAX], postEndEvent[TEXT_MAX];
    int visible3d[MAX_CONTEXTS], triggerMode, liveStartFrame, postStartFrame, postEndFrame, shadeColorEnabled;
    Triple offset3d, shadeColor;
    float opacity;
} g_AdditionalCaptures[MAX_CAPTURES];
static struct AdditionalCapture *AdditionalCaptureOf(P capture)
{
    struct AdditionalCapture *c = capture;
    return c >= g_AdditionalCaptures && c < g_AdditionalCaptures + MAX_CAPTURES && c->file[0] ? c : 0;
}
int Orion_AdditionalCapture_CanBeLoaded(int context, S file, S error, int errorSize)
{
    if (Filename_Exists(file)) return 1;
    snprintf(error, errorSize, "%s does not exist", file);
    return 0;
}
P Orion_AdditionalCapture_Load(int context, S file)
{
    for (int i = 0; i < MAX_CAPTURES; i++)
        if (!g_AdditionalCaptures[i].file[0]) { CopyText(g_AdditionalCaptures[i].file, file); return &g_AdditionalCaptures[i]; }
    return 0;
}
int Orion_AdditionalCapture_Unload(int context, P capture)
{
    if (!AdditionalCaptureOf(capture)) return -1;
    *AdditionalCaptureOf(capture) = (struct AdditionalCapture) { "" };
    return 0;
}
P Orion_AdditionalCapture_GetHandle(int context, int index)
{
    for (int i = 0; i < MAX_CAPTURES; i++)
        if (g_AdditionalCaptures[i].file[0] && index-- == 0) return &g_AdditionalCaptures[i];
    return 0;
}
int Orion_AdditionalCapture_Count(int context) { int n = 0; while (Orion_AdditionalCapture_GetHandle(context, n)) n++; return n; }
int Orion_AdditionalCapture_GetFileName(P capture, S file) { CopyText(file, AdditionalCaptureOf(capture) ? AdditionalCaptureOf(capture)->file : ""); return 0; }
/* A value kept on a capture: Set<item> keeps it (-1: no such capture), Get<item> answers it (a
 * triple into the three out-values; no such capture leaves them as they are). */
#define KEEP_ON_CAPTURE(item, field, type) \
    type Orion_AdditionalCapture_Get##item(P capture) { struct AdditionalCapture *c = AdditionalCaptureOf(capture); return c ? c->field : 0; } \
    int Orion_AdditionalCapture_Set##item(P capture, type value) \
    { struct AdditionalCapture *c = AdditionalCaptureOf(capture); if (!c) return -1; c->field = value; return 0; }
#define KEEP_TEXT_ON_CAPTURE(item, field) \
    int Orion_AdditionalCapture_Get##item(P capture, S text) { struct AdditionalCapture *c = AdditionalCaptureOf(capture); CopyText(text, c ? c->field : ""); return 0; } \
    int Orion_AdditionalCapture_Set##item(P capture, S text) \
    { struct AdditionalCapture *c = AdditionalCaptureOf(capture); if (!c) return -1; CopyText(c->field, text); return 0; }
#define KEEP_TRIPLE_ON_CAPTURE(item, field) \
    int Orion_AdditionalCapture_Get##item(P capture, float *x, float *y, float *z) \
    { struct AdditionalCapture *c = AdditionalCaptureOf(capture); if (!c) return -1; *x = c->field.x; *y = c->field.y; *z = c->field.z; return 0; } \
    int Orion_AdditionalCapture_Set##item(P capture, float x, float y, float z) \
    { struct AdditionalCapture *c = AdditionalCaptureOf(capture); if (!c) return -1; c->field = (Triple) { x, y, z }; return 0; }
KEEP_TEXT_ON_CAPTURE(LiveStartEvent, liveStartEvent)
KEEP_TEXT_ON_CAPTURE(PostStartEvent, postStartEvent)
KEEP_TEXT_ON_CAPTURE(PostEndEvent, postEndEvent)
KEEP_ON_CAPTURE(LiveStartFrame, liveStartFrame, int)
KEEP_ON_CAPTURE(PostStartFrame, postStartFrame, int)
KEEP_ON_CAPTURE(PostEndFrame, postEndFrame, int)
KEEP_ON_CAPTURE(TriggerMode, triggerMode, int)
KEEP_ON_CAPTURE(ShadeColorEnabled, shadeColorEnabled, int)
KEEP_ON_CAPTURE(Opacity, opacity, float)
KEEP_TRIPLE_ON_CAPTURE(Offset3d, offset3d)
KEEP_TRIPLE_ON_CAPTURE(ShadeColor, shadeColor)
int Orion_AdditionalCapture_GetVisible3d(P capture, int context)
{
    struct AdditionalCapture *c = AdditionalCaptureOf(capture);
    return c && context >= 0 && context < MAX_CONTEXTS ? c->visible3d[context] : 0;
}
int Orion_AdditionalCapture_SetVisible3d(P capture, int context, int visible)
{
    struct AdditionalCapture *c = AdditionalCaptureOf(capture);
    if (!c || context < 0 || context >= MAX_CONTEXTS) return -1;
    c->visible3d[context] = visible;
    return 0;
}
/* Saving writes the captures' file names; loading loads each file the list names as Add does (one
 * that can't be loaded is left out). -1 when the list can't be written or read, or leaves one out. */
int Orion_AdditionalCapture_SaveList(int context, S file)
{
    char name[TEXT_MAX];
    FILE *out;
    UnixPath(file, name);
    if (!(out = fopen(name, "w"))) return -1;
    for (int i = 0; i < MAX_CAPTURES; i++) if (g_AdditionalCaptures[i].file[0]) fprintf(out, "%s\n", g_AdditionalCaptures[i].file);
    return fclose(out) ? -1 : 0;
}
int Orion_AdditionalCapture_LoadList(int context, S file)
{
    char name[TEXT_MAX], line[TEXT_MAX], error[TEXT_MAX];
    FILE *in;
    int failed = 0;
    UnixPath(file, name);
    if (!(in = fopen(name, "r"))) return -1;
    while (fgets(line, TEXT_MAX, in)) {
        line[strcspn(line, "\r\n")] = 0;
        if (line[0] && !(Orion_AdditionalCapture_CanBeLoaded(context, line, error, TEXT_MAX) && Orion_AdditionalCapture_Load(context, line))) failed = 1;
    }
    fclose(in);
    return failed ? -1 : 0;
}
I(Orion_AdditionalCapture_SetAsActive, (P a0))
/* The captures loaded in live and in post-processing: their file names (empty: none), set by the
 * loads and Save As, cleared by closing. -3 is the live one, -4 the post one, -1 the one of the mode
 * the program shows and -2 the other. Getting a name answers its length. */
static char g_LiveCapture[TEXT_MAX], g_PostCapture[TEXT_MAX];
static char *CaptureOf(int context)
{
    int post = context == -4 || (context != -3 && (context == -2 ? !g_ShowingPost : g_ShowingPost));
    return post ? g_PostCapture : g_LiveCapture;
}
/* The manifest the caller passes (CaptureManifest.vb's CaptureManifestInterop, 176820 bytes laid
 * out as ANSI, the capture's file name first) names the capture loaded in the mode asked: live (0),
 * post (1), the mode shown (5) or the other (6), and the marker sets held (their count at byte
 * 10676, then their .mars files in 260-byte slots). No capture data is held, so it lists no other
 * file (a marker set's track files stay empty), and one read from a file or a preview (2-4) comes
 * back empty. */
int Orion_CaptureManifest_Get(int source, P manifest)
{
    static const int contexts[] = { -3, -4, 0, 0, 0, -1, -2 };
    char *m = manifest;
    memset(m, 0, 176820);
    if (source < 0 || source >= 7 || !contexts[source]) return 0;
    CopyText(m, CaptureOf(contexts[source]));
    memcpy(m + 10676, &g_nMarkerSets, sizeof g_nMarkerSets);
    for (int i = 0; i < g_nMarkerSets; i++) CopyText(m + 10680 + i * TEXT_MAX, g_MarkerSets[i].file);
    return 0;
}
I(Orion_CaptureManifest_Set, (int a0, P a1))
int Orion_GetCaptureFilename(int context, S file) { CopyText(file, CaptureOf(context)); return strlen(file); }
int Orion_ClearCaptureFilename(int context) { CaptureOf(context)[0] = 0; return 0; }
int Orion_Live_LoadCapture(S file, int loadCal) { CopyText(g_LiveCapture, file); return 0; }
int Orion_Post_LoadCapture(S file, int loadCal) { CopyText(g_PostCapture, file); return 0; }
int Orion_Post_SaveCaptureAs(S file) { CopyText(g_PostCapture, file); return 0; }
int Orion_Live_CloseCapture(int a0) { g_LiveCapture[0] = 0; return 0; }
int Orion_Post_CloseCapture(int a0) { g_PostCapture[0] = 0; return 0; }
int Orion_Live_CaptureIsLoaded(void) { return g_LiveCapture[0] != 0; }
int Orion_Post_CaptureIsLoaded(void) { return g_PostCapture[0] != 0; }
/* Packaging and trimming write the capture at the path given as a copy of the post capture's file
 * (nothing to write when the path is that file); -1 when none is loaded or it can't be copied. */
int Orion_Post_PackageCapture(S file)
{
    char from[TEXT_MAX], to[TEXT_MAX], block[4096];
    FILE *in, *out;
    size_t n;
    int failed;
    if (!g_PostCapture[0]) return -1;
    if (Filename_IsSamePath(g_PostCapture, file)) return 0;
    UnixPath(g_PostCapture, from);
    UnixPath(file, to);
    if (!(in = fopen(from, "rb"))) return -1;
    if (!(out = fopen(to, "wb"))) { fclose(in); return -1; }
    while ((n = fread(block, 1, sizeof block, in)) && fwrite(block, 1, n, out) == n) { }
    failed = ferror(in) || ferror(out);
    fclose(in);
    return fclose(out) || failed ? -1 : 0;
}
int Orion_Post_TrimCapture(S file, P options) { return Orion_Post_PackageCapture(file); }
/* The package options (sPackageCaptureOptions: 15 yes/no flags, each a 4-byte BOOL), all on at
 * first, and the ones Push saved for Pop to put back. */
#define PACKAGE_OPTIONS 15
#define MAX_PUSHED 16
typedef struct { int flags[PACKAGE_OPTIONS]; } PackageOptions;
static PackageOptions g_PackageOptions = { { 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1 } }, g_Pushed[MAX_PUSHED];
static int g_nPushed;
int Orion_Post_Package_GetOptions(P options) { *(PackageOptions *)options = g_PackageOptions; return 0; }
int Orion_Post_Package_SetOptions(P options) { g_PackageOptions = *(PackageOptions *)options; return 0; }
int Orion_Post_Package_PushOptions(void) { if (g_nPushed == MAX_PUSHED) return -1; g_Pushed[g_nPushed++] = g_PackageOptions; return 0; }
int Orion_Post_Package_PopOptions(void) { if (!g_nPushed) return -1; g_PackageOptions = g_Pushed[--g_nPushed]; return 0; }
I(Orion_ClearLoadedSetupFileName, (void))
KEEP(Orion_, AddHtrEnabled, int, int)
I(Orion_GetLoadedSetupFileName, (S a0))
/* Capture metadata: the text set under a key for a capture file (by its path), kept while the
 * program runs; the engine writes it into the capture, the stand-in only holds it. The getters
 * answer the text's length, 0 (empty) for a file or key with nothing set. */
#define MAX_METADATA 256
static struct { char file[TEXT_MAX], key[TEXT_MAX], text[TEXT_MAX]; } g_MetaData[MAX_METADATA];
static int g_nMetaData;
static int FindMetaData(S file, S key)
{
    for (int i = 0; i < g_nMetaData; i++) if (Filename_IsSamePath(g_MetaData[i].file, file) && !strcmp(g_MetaData[i].key, key)) return i;
    return -1;
}
int Orion_GetMetaData(S file, S key, S text) { int i = FindMetaData(file, key); CopyText(text, i < 0 ? "" : g_MetaData[i].text); return strlen(text); }
int Orion_GetMetaDataLength(S file, S key) { int i = FindMetaData(file, key); return i < 0 ? 0 : strlen(g_MetaData[i].text); }
int Orion_SetMetaData(S file, S key, S text, int length)
{
    int i = FindMetaData(file, key);
    if (i < 0 && g_nMetaData == MAX_METADATA) return -1;
    if (i < 0) { i = g_nMetaData++; CopyText(g_MetaData[i].file, file); CopyText(g_MetaData[i].key, key); }
    snprintf(g_MetaData[i].text, TEXT_MAX, "%.*s", length, text);
    return 0;
}
/* The output folders, relative to the capture's, by folder number (OutputStructureSettings). */
#define MAX_FOLDERS 32
static char g_RelativeFolders[MAX_FOLDERS][TEXT_MAX];
int Orion_GetRelativeFolder(int i, S folder) { CopyText(folder, i >= 0 && i < MAX_FOLDERS ? g_RelativeFolders[i] : ""); return strlen(folder); }
int Orion_SetRelativeFolder(int i, S folder) { if (i < 0 || i >= MAX_FOLDERS) return -1; CopyText(g_RelativeFolders[i], folder); return 0; }
KEEP(Orion_, SingleMSLegacyNamingEnabled, int, int)
I(Orion_GetSystemSetupFileName, (S a0, int a1))
I(Orion_LoadSetup, (S a0, int a1, int a2))
I(Orion_MarkerSetIsEdited, (int a0, int a1))
I(Orion_MarkerSetIsLoaded, (int a0, S a1))
I(Orion_MergeCapture_Add, (S a0, int a1))
I(Orion_MergeCapture_Clear, (void))
I(Orion_MergeCapture_Merge, (S a0, int a1))
I(Orion_MoveMarkerSet, (int a0, int a1, int a2))
I(Orion_PickNearestMarkerSet, (int a0, int a1, int a2))
I(Orion_Post_CaptureIsEdited, (int a0, int a1, int a2))
I(Orion_Post_HaveMarkerSetData, (int a0))
I(Orion_Post_MarkerSetHasSkeletonData, (int a0))
I(Orion_Post_ReplaceTracks, (S a0, P a1))
I(Orion_Post_SaveCapture, (void))
I(Orion_QuickProp, (int a0, int a1, S a2))
I(Orion_RemoveMarkerSetByFileName, (int a0, S a1))
I(Orion_SaveMarkerSet, (int a0, int a1, S a2))
I(Orion_SaveSetup, (S a0, int a1))
I(Orion_SetMarkerSetName, (int a0, int a1, S a2))
I(OrVelAndAcc_SetDifference, (int a0))
I(Popups_GetQuietMode, (void))
I(Popups_SetParentWindow, (P a0))
I(Popups_SetQuietMode, (int a0))
I(PoseID_DeleteModelPose, (void))
I(PoseID_ModelPoseExists, (void))
I(PoseID_ModifyTemplate, (void))
I(PoseID_SetActive, (int a0))
I(PoseID_SetActorPose, (void))
I(PoseID_SetModelPose, (void))
I(Post_AnalyzeTemplate, (void))
I(Post_AutoID, (void))
I(Post_bVMsHaveBeenCalculated, (int a0))
I(Post_CalcSkeleton, (int a0))
I(Post_CalculateVMarkers, (int a0))
I(Post_CleanUnnamed, (void))
I(Post_Copy, (void))
I(Post_CreateTemplate, (int a0, int a1, int a2))
I(Post_CutInside, (void))
I(Post_CutOutside, (void))
I(Post_DeleteArtificialData, (int a0, int a1))
I(Post_DeleteDataOutsideVolume, (int a0, int a1))
I(Post_DeleteShortSnippets, (int a0))
I(Post_DeleteUnnamed, (void))
I(Post_ExchangeMarkers, (int a0, int a1, int a2, int a3))
I(Post_ExportFBX, (S a0, S a1))
I(Post_ExtendTemplate, (int a0, int a1, int a2))
I(Post_FilterAll, (int a0, float a1))
I(Post_GetRangeHi, (void))
I(Post_GetRangeLo, (void))
I(Post_GetRenderCalciumDuringCalc, (void))
I(Post_GetSlotName, (int a0, S a1))
I(Post_GetSnapToOffsets, (int a0, int a1, int a2, int a3, P a4, P a5, P a6))
KEEP(Post_, ValidateJoins, int, int)
KEEP(Post_GRF_Filter_Butterworth_, Cutoff, float, double)
KEEP(Post_GRF_Filter_GCV_, SplineOrder, int, int)
KEEP(Post_GRF_Filter_, Method, int, int)
I(Post_HideMarkers, (void))
I(Post_Join_6D, (int a0, int a1))
I(Post_JoinAll, (int a0, int a1))
I(Post_JoinRigidBody, (void))
I(Post_JoinVirtual, (int a0, int a1))
I(Post_JoinVirtual_Multiple, (void))
I(Post_LoadRawFiles, (S a0, int a1))
I(Post_MakeUnnamed, (void))
I(Post_MarkerIsHidden, (int a0))
I(Post_MeasureProp, (int a0, int a1, int a2))
I(Post_NoSelectedFrames, (void))
I(Post_Paste, (void))
I(Post_PoseID, (int a0))
I(Post_RectifyLinkages, (void))
I(Post_RectifySolidObject, (void))
I(Post_RefineSolverModel, (void))
I(Post_RetrackAll, (int a0))
I(Post_SaveHtr, (S a0, int a1))
I(Post_SaveHtr_GetBasePositionOption, (void))
I(Post_SaveHtr_SetBasePositionOption, (int a0))
I(Post_SaveHtr_SetRotationOrder, (int a0))
I(Post_Search, (int a0, int a1, int a2, int a3))
I(Post_SetRangeHi, (int a0))
I(Post_SetRangeLo, (int a0))
I(Post_SetRenderCalciumDuringCalc, (int a0))
I(Post_SetStopIt, (int a0))
I(Post_SmartRectify, (void))
I(Post_StabalizeSelectedMarkers, (int a0))
I(Post_Template_UseAllMarkers, (int a0))
I(Post_TemplateID, (int a0))
I(Post_TemplateRectify, (int a0))
I(Post_TrackClusters, (float a0, int a1))
I(Post_Undo, (void))
I(Post_UnhideMarkers, (void))
I(Post_UpdatePropMeasurement, (int a0, int a1, int a2))
I(Post_WriteAnbFile_AllFrames, (S a0))
I(Post_WriteAnbFile_SelectedFrames, (S a0))
I(PostTimeCode_GetStandard, (void))
I(PostTrigger_Allocate, (void))
I(PostTrigger_GetMaxFileSize, (void))
I(PostTrigger_GetMaxFrames, (void))
I(PostTrigger_SetMaxFileSize, (int a0))
I(PostTrigger_SetMaxFrames, (int a0))
KEEP(PostUndo_, Active, int, int)
I(PostUndo_GetNumberAvailable, (void))
I(PostUndo_Reset, (void))
I(Project_ExportedMergedFile, (S a0))
I(Project_GetCameraEnabledFlag, (int a0))
I(Project_GetUnits, (S a0))
I(Project_GetUpAxis, (void))
I(Project_Load, (S a0))
I(Project_Save, (S a0))
I(Project_SetCollectionName, (S a0))
I(Project_SetCollectionNumber, (int a0))
I(ProjectFile_GetNumberOfCameras, (S a0))
I(ProjectFile_IsCompatible, (S a0))
I(Raptor12_QC, (int a0))
F(Raptor4SyncOut_GetCorrection, (void))
I(Raptor4SyncOut_SetCorrection, (float a0))
I(Raptor_GetFocusEnable, (void))
KEEP_PER_CAMERA(Raptor_, GSMargin)
KEEP_PER_CAMERA(Raptor_, GSMinPixel)
KEEP_PER_CAMERA(Raptor_, GSVizMode)
KEEP_PER_CAMERA(Raptor_, HardwareMode)
KEEP_PER_CAMERA(Raptor_, OvalLimit)
I(Raptor_RequestGrayscaleImage, (int a0))
I(Raptor_SetFocusEnable, (int a0))
I(Raptor_SetFocusingCamera, (int a0))
I(Raptor_StartFocusing, (int a0))
I(RawData_GetSource, (void))
I(RawData_SetSource, (int a0))
KEEP(RawFiles_, SpeedOption, int, int)
I(Recording_GetFrameCount, (void))
I(Recording_IsOkayToStart, (void))
I(Recording_IsStarted, (void))
I(Recording_Start, (void))
I(Recording_Stop, (void))
I(Retarget_Create, (S a0))
I(Retarget_Exists, (void))
I(Retarget_GetShowRetarget, (void))
I(Retarget_SetShowRetarget, (int a0))
I(Retarget_SwapMarkerSets, (void))
I(RigidSubset_GetIsUnique, (int a0))
I(RigidSubset_SetIsUnique, (int a0, int a1))
I(RtAna_AnalogOutputSetVoltage, (int a0, double a1))
I(RtAna_AnalogOutputSetVoltage2, (S a0, int a1, double a2))
I(RtAna_DigitalOutputIsOn, (int a0))
I(RtAna_DigitalOutputIsOn2, (S a0, int a1))
I(RtAna_DigitalOutputOff, (int a0))
I(RtAna_DigitalOutputOff2, (S a0, int a1))
I(RtAna_DigitalOutputOn, (int a0))
I(RtAna_DigitalOutputOn2, (S a0, int a1))
I(SceneControl_GetOrientation, (double a0, double a1, double a2))
I(SceneControl_GetOrigin, (double a0, double a1, double a2))
I(SceneControl_SetOrientation, (double a0, double a1, double a2))
I(SceneControl_SetOrigin, (double a0, double a1, double a2))
KEEP(SDK2_, CamTrakDecimalPlaces, double, double)
KEEP(SDK2_, CamTrakDecimalPlacesEnabled, int, int)
KEEP(SDK2_, Enabled, int, int)
KEEP(SDK2_, FrameReduction, int, double)
KEEP(SDK2_, GeneralRequestPort, int, int)
KEEP(SDK2_, MaxHops, int, int)
KEEP(SDK2_, MulticastPort, int, int)
/* The streaming and AVI NICs' IPv4 addresses, set as text and answered as the number that
 * IPAddress_ConvertLongToString turns back into text; -1 for a text that is no address. */
static int KeepAddress(S address, int *kept)
{
    struct in_addr a;
    if (inet_pton(AF_INET, address, &a) != 1) return -1;
    *kept = a.s_addr;
    return 0;
}
static int g_SDK2NicCard, g_AVINicCard;
int SDK2_GetNicCard(int *address) { *address = g_SDK2NicCard; return 0; }
int SDK2_SetNicCard(S address) { return KeepAddress(address, &g_SDK2NicCard); }
int AVI_GetNicCard(int *address) { *address = g_AVINicCard; return 0; }
int AVI_SetNicCard(S address) { return KeepAddress(address, &g_AVINicCard); }
I(Segment_GetCurrent, (void))
I(Segment_IsSelected, (int a0))
I(Segment_SetAsSelected, (int a0))
I(Segment_SetSelected, (int a0, int a1))
I(Segment_ToggleSelected, (int a0))
I(Segro_GetSegmentMarkers, (int a0, P a1, P a2, P a3))
I(Segro_GetSegmentOffsets, (int a0, P a1, P a2, P a3))
I(Segro_SetSegment, (int a0, S a1, int a2, int a3, int a4, float a5, float a6, float a7))
I(Segro_SetSegmentMarkers, (int a0, int a1, int a2, int a3))
F(Segro_SetSegmentOffsets, (int a0, float a1, float a2, float a3))
I(SelectRect_3D_Finish, (int a0, int a1))
I(SelectRect_3D_Start, (int a0, int a1))
I(SelectRect_3D_Stretch, (int a0, int a1))
I(SendThisMessage, (int a0, int a1, int a2))
I(SetBlackBackground, (int a0))
I(SetDebugLooping, (int a0))
I(SetDisplayedFrame, (int a0))
I(SetIdentifyingMode, (int a0))
I(SetMessageWindow, (P a0))
I(SetMySkyScriptsDir, (S a0))
I(SetPresentationModeOnly, (void))
I(SetRecordingPossible, (int a0))
I(SetSave_ADD, (int a0))
I(SetSave_ANB, (int a0))
I(SetSave_AVI, (int a0))
I(SetSave_C3D, (int a0))
I(SetSave_CGV, (int a0))
I(SetSave_DIFF, (int a0))
I(SetSave_Duration, (double a0))
I(SetSave_EMG, (int a0))
I(SetSave_EVT, (int a0))
I(SetSave_Filename, (S a0))
I(SetSave_GTR, (int a0))
I(SetSave_PostTriggerMode, (int a0))
I(SetSave_TRB, (int a0))
I(SetSave_TRC, (int a0))
I(SetSave_UseExternalTrigger, (int a0))
I(SetSave_VCX, (int a0))
I(SetSave_WAV, (int a0))
I(SetSelectedAxis, (int a0))
I(SetVideoFilename, (S a0))
I(Skeleton_CreateFromSkin, (void))
I(Skeleton_DeleteModel, (void))
I(Skeleton_DeleteSegment, (int a0))
I(Skeleton_GetNumberOfSegments, (void))
I(Skeleton_GetSegmentName, (int a0, S a1))
I(Skeleton_GetSegmentParent, (int a0))
I(Skeleton_GetUndoBufferSize, (void))
I(Skeleton_InsertSegment, (int a0))
I(Skeleton_IsCalcium, (void))
I(Skeleton_IsHybrid, (void))
I(Skeleton_IsSegmentNameUsed, (S a0))
I(Skeleton_IsSegmentNameValid, (S a0, int a1))
I(Skeleton_RefitByGlobalScale, (void))
I(Skeleton_SetFillInTheGaps, (int a0))
I(Skeleton_SetSegmentName, (int a0, S a1))
I(Skeleton_SetSegmentParent, (int a0, int a1))
I(Skeleton_Undo, (void))
I(SkyInterop_GetCommandToExecute, (S a0))
I(SkyInterop_GetScriptToExecute, (S a0))
I(SkyInterop_SetCommandReturn, (int a0, VARIANT a1))
I(Solver_AttachMarker, (int a0, int a1, int a2))
I(Solver_AttachSelectedMarkers, (int a0, int a1))
I(Solver_ChangeUnits, (S a0))
I(Solver_CommitChangesToModel, (void))
I(Solver_ComputeSnapToValues, (int a0, int a1, P a2))
I(Solver_ExportMotionFile, (S a0))
I(Solver_GetModelInfo, (P a0))
I(Solver_GetSegment, (long long a0, P a1))
D(Solver_GetUnitsFactor, (void))
I(Solver_ReadModFile, (S a0))
I(Solver_ScaleModel, (double a0))
I(Solver_SetAccuracyOption, (float a0))
I(Solver_SetFootContactOption, (int a0))
I(Solver_SetJointLimitsOption, (int a0))
I(Solver_SetMatrixMethod, (int a0))
I(Solver_SetSegment, (long long a0, P a1))
I(Solver_SetSegment_Preview, (int a0, P a1))
I(Solver_SetSegmentLength, (int a0, double a1, int a2))
I(Solver_WriteModFile, (S a0))
I(Solver_WriteModFileFromMarkerSetFile, (S a0, S a1))
KEEP(Sounds_, QuietMode, int, int)
I(Streaming_GetUseVMFill, (void))
KEEP(Streaming_, ValidateJoins, int, int)
I(Streaming_UseVMFill, (int a0))
I(SubRegion_IsSelected, (int a0))
I(SubRegion_SetSelected, (int a0, int a1))
I(System_DumpSolverLog, (void))
int System_GetAbsMaxNumberOfCameras(void) { return MAX_CAMERAS; }
int System_GetAbsMinNumberOfCameras(void) { return 1; }
I(System_GetBuildDate, (S a0))
/* The system limits the program sets from its settings are read back under the getters' names. */
static int g_nMaxCameras, g_nMarkerSlots;
int System_SetMaxNumberOfCameras(int n) { g_nMaxCameras = n; return 0; }
int System_GetMaxNumberOfCameras(void) { return g_nMaxCameras; }
int GetMaxNumberOfCameras(void) { return g_nMaxCameras; }
int System_SetNumberOfMarkerSlots(int n) { g_nMarkerSlots = n; return 0; }
int System_GetNumberOfMarkerSlots(void) { return g_nMarkerSlots; }
I(System_ToggleSolverLogEnabled, (void))
I(TellVersionNumber, (int a0, int a1, int a2, int a3))
I(Template_CompleteFrames, (int a0, int a1))
/* The link-stretch parameters, two whole numbers as text: what is set is given back; before any
 * set, the settings pages' own start values. */
static char g_LinkStretchBad[TEXT_MAX] = "12", g_LinkStretchNewId[TEXT_MAX] = "15";
int TemplateControl_GetLinkStretchParm(S bad, S newId) { CopyText(bad, g_LinkStretchBad); CopyText(newId, g_LinkStretchNewId); return 0; }
I(TemplateControl_ResetIds, (int a0))
int TemplateControl_SetLinkStretchParm(S bad, S newId) { CopyText(g_LinkStretchBad, bad); CopyText(g_LinkStretchNewId, newId); return 0; }
I(Threads_GetCalcSkeleton, (void))
I(Threads_GetCalcSkeletonCount, (void))
I(Threads_GetDetectEvents, (void))
I(Threads_GetIdentifying, (void))
I(Threads_GetIdentifyingCount, (void))
I(Threads_GetRawDataCount, (void))
I(Threads_GetTracking, (void))
I(Threads_GetTrackingCount, (void))
I(Threads_GetUsageInfo, (int a0, P a1))
I(Threads_PossiblyPause, (void))
I(Threads_SetCalcSkeleton, (int a0))
I(Threads_SetDetectEvents, (int a0))
I(Threads_SetIdentifying, (int a0))
I(Threads_SetTracking, (int a0))
I(Threads_StartCollecting, (void))
I(Threads_StopCollecting, (void))
I(TimeCode_Frames2String, (int a0, S a1, int a2))
KEEP(TimeCode_, LiveModeStandard, int, int)
I(TimeCode_GetOffset, (void))
I(TimeLines_Display, (P a0, int a1, int a2))
I(TimeLines_Init, (P a0))
KEEP(TrackControl_, MaxPredErr, float, float)
KEEP(TrackControl_, MaxRes, float, float)
KEEP(TrackControl_, MaxSpeed, float, float)
KEEP(TrackControl_, MinCameras, int, int)
KEEP(TrackControl_, MinSeparation, float, float)
KEEP(TrackControl_, ShapeAnalysisFlag, int, int)
I(TrackFileOutput_UpdateParams, (int a0, int a1, int a2))
I(TwoDDisplay_DeleteAllMasks, (int a0))
I(TwoDDisplay_DeleteMask, (void))
I(TwoDDisplay_DrawFrame, (P a0, int a1))
I(TwoDDisplay_FinishNewRectangle, (int a0, int a1, int a2))
I(TwoDDisplay_GetClickedCamera, (int a0, int a1))
I(TwoDDisplay_Init, (P a0))
I(TwoDDisplay_Pan, (int a0, int a1))
I(TwoDDisplay_PanEnd, (int a0, int a1))
I(TwoDDisplay_PanStart, (int a0, int a1))
I(TwoDDisplay_Release, (void))
I(TwoDDisplay_ResetAllCamerasGreyscaleRegion, (void))
I(TwoDDisplay_ResetAllCamerasZoom, (void))
I(TwoDDisplay_ResetSelectedCameraGreyscaleRegion, (void))
I(TwoDDisplay_ResetSelectedCameraZoom, (void))
I(TwoDDisplay_SetBlobDisplayOption, (int a0))
I(TwoDDisplay_SetGreyscaleAroundCentroid, (int a0, int a1))
I(TwoDDisplay_SetInfoPixel, (int a0, int a1))
I(TwoDDisplay_SetShowBackCalcCentroids, (int a0))
I(TwoDDisplay_SetShowBrightnessValues, (int a0))
I(TwoDDisplay_SetShowCentroidNames, (int a0))
I(TwoDDisplay_SetShowCentroidNumbers, (int a0))
I(TwoDDisplay_SetShowCentroids, (int a0))
I(TwoDDisplay_SetShowGrid, (int a0, int a1))
I(TwoDDisplay_SetShowMinMaxLineValues, (int a0))
I(TwoDDisplay_SetShowPixelInfo, (int a0))
I(TwoDDisplay_SetShowRawCentroids, (int a0))
I(TwoDDisplay_SetShowSnapshots, (int a0))
I(TwoDDisplay_SetShowThresholdValues, (int a0))
I(TwoDDisplay_SetShowVolumeFloor, (int a0))
I(TwoDDisplay_StartNewRectangle, (int a0, int a1))
I(TwoDDisplay_StretchNewRectangle, (int a0, int a1))
I(TwoDDisplay_TakeSnapshots, (int a0, int a1))
I(TwoDDisplay_UpdateSelection, (int a0, int a1, int a2))
I(TwoDDisplay_Zoom, (int a0, int a1, int a2))
I(TwoDDisplay_ZoomToGreyscaleRegion, (void))
I(TwoDDisplay_ZoomToOneToOne, (void))
I(UMarker_GetCurrent, (void))
I(UMarker_GetName, (int a0, S a1))
I(UMarker_IsSelected, (int a0))
I(UMarker_SetSelected, (int a0, int a1))
I(UMarker_ToggleSelected, (int a0))
I(UninitializeEverything, (void))
H(UserCalculation_Create, (S a0, int a1))
I(UserCalculation_Destroy, (P a0))
I(UserCalculation_GetCount, (void))
I(UserCalculation_GetFileName, (P a0, S a1))
H(UserCalculation_GetHandle, (int a0))
I(UserCalculation_GetIndex, (S a0))
H(UserCalculation_GetLeftOperandHandle, (P a0))
I(UserCalculation_GetProperty, (P a0, S a1, P a2))
H(UserCalculation_GetRightOperandHandle, (P a0))
I(UserCalculation_InitializeLeftOperand, (P a0, int a1))
I(UserCalculation_InitializeRightOperand, (P a0, int a1))
I(UserCalculation_Load, (void))
I(UserCalculation_LoadLocal, (void))
I(UserCalculation_MoveDown, (P a0))
I(UserCalculation_MoveUp, (P a0))
I(UserCalculation_SetProperty, (P a0, S a1, VARIANT a2))
I(UserGraphs_AddPage, (void))
I(UserGraphs_CalculateDataVariables_Post, (int a0))
I(UserGraphs_Clear, (void))
I(UserGraphs_DeleteGraph, (int a0))
I(UserGraphs_DeletePage, (void))
I(UserGraphs_DeleteSeries, (int a0, int a1))
I(UserGraphs_DeSelectPage, (int a0))
I(UserGraphs_DoubleClick, (int a0, int a1))
I(UserGraphs_ExtendNormalRange, (void))
I(UserGraphs_ExtendNormalRangeForAllSelectedPages, (void))
I(UserGraphs_GetDrawCycles, (void))
I(UserGraphs_GetGraphIndex, (void))
I(UserGraphs_GetGraphPageProperty, (int a0, S a1, P a2))
I(UserGraphs_GetGraphProperty, (int a0, S a1, P a2))
I(UserGraphs_GetHighFrame, (void))
I(UserGraphs_GetLowFrame, (void))
I(UserGraphs_GetNumberOfGraphPages, (void))
I(UserGraphs_GetNumberOfGraphs, (void))
I(UserGraphs_GetNumberOfSeries, (int a0))
I(UserGraphs_GetPageIndex, (void))
I(UserGraphs_GetProperty, (S a0, P a1))
I(UserGraphs_GetRectangle, (int a0, P a1, P a2, P a3, P a4))
/* A graph series' data variable (graphs and series themselves are not kept): none until the
 * program initializes one. */
P UserGraphs_GetSeriesDataVariableHandle(int graph, int series)
{
    for (struct DataVariable *v = g_DataVariables; graph >= 0 && v < g_DataVariables + MAX_DATA_VARIABLES; v++)
        if (v->used && v->graph == graph && v->series == series) return v;
    return 0;
}
int UserGraphs_InitializeSeriesDataVariable(int graph, int series, int type)
{
    if (graph < 0) return -1;
    return InitializeDataVariable(UserGraphs_GetSeriesDataVariableHandle(graph, series), type, graph, series) ? 0 : -1;
}
I(UserGraphs_GetSeriesProperty, (int a0, int a1, S a2, P a3))
F(UserGraphs_GetSeriesStatistics_Maximum, (int a0, int a1, int a2))
F(UserGraphs_GetSeriesStatistics_Mean, (int a0, int a1, int a2))
F(UserGraphs_GetSeriesStatistics_Minimum, (int a0, int a1, int a2))
F(UserGraphs_GetSeriesStatistics_StdDev, (int a0, int a1, int a2))
F(UserGraphs_GetSeriesValue, (int a0, int a1, int a2, int a3))
D(UserGraphs_GetValueByMouse, (int a0, int a1))
I(UserGraphs_InsertEmptyGraphFrame, (void))
I(UserGraphs_InsertGraph, (int a0))
I(UserGraphs_InsertPage, (void))
I(UserGraphs_InsertSeries, (int a0, int a1))
I(UserGraphs_IsDirty, (void))
I(UserGraphs_Load, (S a0))
I(UserGraphs_Pan, (int a0, int a1, int a2))
I(UserGraphs_PixelToFrame, (int a0, int a1, int a2))
I(UserGraphs_PixelToGraph, (int a0, int a1))
I(UserGraphs_Redraw, (void))
I(UserGraphs_RedrawHighLights, (void))
I(UserGraphs_RefreshAllocatedSpace, (int a0))
I(UserGraphs_Release, (void))
I(UserGraphs_RunAllTheLiveScripts, (void))
I(UserGraphs_Save, (S a0))
I(UserGraphs_SaveData, (S a0, int a1))
I(UserGraphs_SaveImage, (S a0))
I(UserGraphs_SelectPage, (int a0))
I(UserGraphs_SetDrawCycles, (int a0))
I(UserGraphs_SetError, (int a0, S a1))
I(UserGraphs_SetFrame_Post, (int a0, int a1))
I(UserGraphs_SetGraphIndex, (int a0))
I(UserGraphs_SetGraphProperty, (int a0, S a1, VARIANT a2))
I(UserGraphs_SetNumberOfGraphs, (int a0))
I(UserGraphs_SetPageForGetProperty, (int a0))
I(UserGraphs_SetPageIndex, (int a0))
I(UserGraphs_SetProperty, (S a0, VARIANT a1))
I(UserGraphs_SetSeriesProperty, (int a0, int a1, S a2, VARIANT a3))
I(UserGraphs_SetSeriesValue, (int a0, int a1, double a2))
I(UserGraphs_SetWindow, (P a0))
I(UserGraphs_XY_AddGraph, (int a0, int a1))
I(UserGraphs_XY_AddPage, (int a0))
I(UserGraphs_XY_GetGraphName, (int a0, int a1, S a2))
I(UserGraphs_XY_GetNumberOfGraphs, (int a0))
I(UserGraphs_XY_GetNumberOfPages, (void))
I(UserGraphs_XY_GetPageName, (int a0, S a1))
I(UserGraphs_XY_GetSeries, (int a0, int a1, int a2, P a3, P a4, P a5))
I(UserGraphs_XY_Init, (void))
I(UserGraphs_XY_Load, (S a0))
I(UserGraphs_XY_MoveGraphDown, (int a0, int a1))
I(UserGraphs_XY_MoveGraphUp, (int a0, int a1))
I(UserGraphs_XY_MovePageDown, (int a0))
I(UserGraphs_XY_MovePageUp, (int a0))
I(UserGraphs_XY_Redraw, (void))
I(UserGraphs_XY_RemoveGraph, (int a0, int a1))
I(UserGraphs_XY_RemovePage, (int a0))
I(UserGraphs_XY_Save, (S a0))
I(UserGraphs_XY_SetGraphName, (int a0, int a1, S a2))
I(UserGraphs_XY_SetPageName, (int a0, S a1))
I(UserGraphs_XY_SetSeries, (int a0, int a1, int a2, int a3, int a4, int a5))
I(UserGraphs_XY_SetWindow, (P a0))
I(UserGraphs_Zoom, (int a0, int a1, int a2))
I(V3_ChangeReferenceSystem, (P a0, P a1, P a2, int a3))
I(ViewVideo_ConnectCameras, (int a0))
I(ViewVideo_DeleteAlias, (int a0))
I(ViewVideo_DeleteReferenceVideoCalibration, (int a0))
I(ViewVideo_DiscoverCaptureDevices, (int a0))
I(ViewVideo_DrawFrame, (int a0))
I(ViewVideo_GetAlias, (S a0, S a1))
I(ViewVideo_GetAliasCount, (void))
I(ViewVideo_GetAliasInfo, (int a0, S a1, S a2))
I(ViewVideo_GetAudioCaptureDeviceName, (S a0))
I(ViewVideo_GetAudioSource, (P a0, S a1))
I(ViewVideo_GetBackdropDevice, (S a0))
I(ViewVideo_GetCompressionFilterName, (int a0, S a1))
I(ViewVideo_GetDeviceCount, (int a0))
H(ViewVideo_GetDeviceHandleFromIndex, (int a0, int a1))
H(ViewVideo_GetDeviceHandleFromName, (S a0))
I(ViewVideo_GetDeviceInfoFromAviFileName, (S a0, S a1, S a2))
I(ViewVideo_GetDeviceName, (P a0, S a1))
I(ViewVideo_GetEnabled, (P a0))
I(ViewVideo_GetFilterCount, (int a0))
I(ViewVideo_GetFilterName, (int a0, S a1))
I(ViewVideo_GetForceInterlaced, (P a0))
KEEP(ViewVideo_, FrameOffset, int, int)
I(ViewVideo_GetNumberOfCompressionFilters, (void))
I(ViewVideo_GetNumberOfReferenceVideoCalibrations, (void))
I(ViewVideo_GetPreferredFormat, (P a0, P a1))
I(ViewVideo_GetPropertiesSettingsType, (void))
I(ViewVideo_GetReferenceVideoCalibrationDeviceName, (int a0, S a1))
I(ViewVideo_GetSaveFilePath, (P a0, S a1))
I(ViewVideo_GetUsingSaveFilePath, (P a0, P a1))
I(ViewVideo_GetVideoCompression, (P a0, S a1))
KEEP(ViewVideo_, WavFrameOffset, int, short)
I(ViewVideo_IsEmbeddedAudioSupported, (P a0))
I(ViewVideo_IsFormatSupported, (P a0, int a1))
I(ViewVideo_Pan, (int a0, int a1))
I(ViewVideo_PanEnd, (int a0, int a1))
I(ViewVideo_PanStart, (int a0, int a1))
I(ViewVideo_RefitWindow, (void))
I(ViewVideo_ResetDevice, (P a0))
I(ViewVideo_ResetZoom, (void))
I(ViewVideo_SetAlias, (S a0, S a1))
I(ViewVideo_SetAudioCaptureDeviceName, (S a0))
I(ViewVideo_SetAudioSource, (P a0, S a1))
I(ViewVideo_SetBackdropDevice, (S a0))
I(ViewVideo_SetBackdropEnabled, (int a0))
I(ViewVideo_SetEnabled, (P a0, int a1))
I(ViewVideo_SetForceInterlaced, (P a0, int a1))
I(ViewVideo_SetPreferredFormat, (P a0, int a1))
I(ViewVideo_SetSaveFilePath, (P a0, S a1))
I(ViewVideo_SetSelection, (P a0))
I(ViewVideo_SetTempFolder, (S a0))
I(ViewVideo_SetUsingSaveFilePath, (P a0, int a1))
I(ViewVideo_SetVideoCompression, (P a0, S a1))
I(ViewVideo_SetWindow, (P a0))
I(ViewVideo_ShowDeviceSettings, (int a0))
I(ViewVideo_UpdateSelection, (int a0, int a1))
I(ViewVideo_Zoom, (int a0, int a1, int a2))
I(ViewVideo_ZoomRectEnd, (int a0, int a1))
I(ViewVideo_ZoomRectStart, (int a0, int a1))
I(ViewVideo_ZoomRectStretch, (int a0, int a1))
I(VMarker_GetCurrent, (void))
I(VMarker_IsSelected, (int a0))
I(VMarker_SetAsSelected, (int a0))
I(VMarker_SetSelected, (int a0, int a1))
I(VMarker_ToggleSelected, (int a0))
I(WaveFile_Done, (void))
I(WaveFile_Play, (S a0))
I(XYZGraphs_DoubleClick, (int a0, int a1))
I(XYZGraphs_GetRectangle, (int a0, P a1, P a2, P a3, P a4))
D(XYZGraphs_GetValueByMouse, (int a0, int a1))
I(XYZGraphs_Init, (void))
I(XYZGraphs_PaintData, (int a0, int a1, int a2, int a3, int a4))
I(XYZGraphs_Pan, (int a0, int a1, int a2))
I(XYZGraphs_PickMarker, (int a0, int a1, int a2, int a3))
I(XYZGraphs_PixelToFrame, (int a0, int a1, int a2))
I(XYZGraphs_PixelToGraph, (int a0, int a1))
I(XYZGraphs_Redraw, (void))
I(XYZGraphs_RedrawHighLights, (void))
I(XYZGraphs_Release, (void))
I(XYZGraphs_SetAccelForSpikes, (float a0))
I(XYZGraphs_SetProperty, (S a0, VARIANT a1))
I(XYZGraphs_SetSizeOfSpikes, (float a0))
I(XYZGraphs_SetSizeOfSwitches, (float a0))
I(XYZGraphs_SetWindow, (P a0))
I(XYZGraphs_Zoom, (int a0, int a1, int a2))

/* State the camera-layout editor (004_VolumeBuilder) sets and reads back: the project's cameras
 * (type, focal length, pose, selection), the capture-volume bounds, the display switches it
 * toggles, the user-files folder and the scene file. What a caller sets, a later get returns; the
 * start values are the ones 004's main form shows before it reads them back. */
static struct { int type; float focal; double pose[6]; int selected; } g_Cameras[MAX_CAMERAS];
static int g_nCameras, g_iCurrentCamera = -1, g_nGizmos;
static float g_Bounds[6] = { -5000, 5000, -5000, 5000, 0, 10000 };
static int g_FieldOfView, g_FieldOfViewDepth = 2000, g_Coverage, g_CoverageMinCameras = 3, g_CaptureVolume;
static char g_UserFilesDir[TEXT_MAX], g_SceneFile[TEXT_MAX];

static int CameraOk(int i) { return i >= 0 && i < g_nCameras; }

int Project_AddCamera(void)
{
    if (g_nCameras >= MAX_CAMERAS) return -1;
    memset(&g_Cameras[g_nCameras++], 0, sizeof g_Cameras[0]);
    return 0;
}
int Project_RemoveCamera(int i)
{
    if (!CameraOk(i)) return -1;
    memmove(&g_Cameras[i], &g_Cameras[i + 1], (g_nCameras - i - 1) * sizeof g_Cameras[0]);
    g_nCameras--;
    if (g_iCurrentCamera >= g_nCameras) g_iCurrentCamera = -1;
    return 0;
}
int Project_RemoveAllCameras(void) { g_nCameras = 0; g_iCurrentCamera = -1; return 0; }
int Project_GetNumberOfCameras(void) { return g_nCameras; }
int Camera_GetType(int i) { return CameraOk(i) ? g_Cameras[i].type : 0; }
void Camera_SetType(int i, int type) { if (CameraOk(i)) g_Cameras[i].type = type; }
float Camera_GetFocalLength(int i) { return CameraOk(i) ? g_Cameras[i].focal : 0; }
void Camera_SetFocalLength(int i, float focal) { if (CameraOk(i)) g_Cameras[i].focal = focal; }
int Camera_GetPosition(int i, P pose) { if (!CameraOk(i)) return -1; memcpy(pose, g_Cameras[i].pose, sizeof g_Cameras[i].pose); return 0; }
int Camera_SetPosition(int i, P pose) { if (!CameraOk(i)) return -1; memcpy(g_Cameras[i].pose, pose, sizeof g_Cameras[i].pose); return 0; }
int Camera_IsSelected(int i) { return CameraOk(i) && g_Cameras[i].selected; }
int Camera_SetSelected(int i, int on) { if (!CameraOk(i)) return -1; g_Cameras[i].selected = on != 0; return 0; }
int Camera_ToggleSelected(int i) { if (!CameraOk(i)) return -1; g_Cameras[i].selected = !g_Cameras[i].selected; return 0; }
int Camera_SetAsSelected(int i)
{
    int k;
    if (!CameraOk(i)) return -1;
    for (k = 0; k < g_nCameras; k++) g_Cameras[k].selected = k == i;
    g_iCurrentCamera = i;
    return 0;
}
int Camera_GetCurrent(void) { return g_iCurrentCamera; }
int GetSelectedCamera(void) { return g_iCurrentCamera; }
int SetSelectedCamera(int i) { g_iCurrentCamera = CameraOk(i) ? i : -1; return 0; }
int Calibration_GetSpaceBounds(P bounds) { memcpy(bounds, g_Bounds, sizeof g_Bounds); return 0; }
int Calibration_SetSpaceBounds(P bounds) { memcpy(g_Bounds, bounds, sizeof g_Bounds); return 0; }
int MainDisplay_GetDrawingFieldOfView(void) { return g_FieldOfView; }
int MainDisplay_SetDrawingFieldOfView(int on) { g_FieldOfView = on; return 0; }
int MainDisplay_GetDrawingFieldOfViewDepth(void) { return g_FieldOfViewDepth; }
int MainDisplay_SetDrawingFieldOfViewDepth(int depth) { g_FieldOfViewDepth = depth; return 0; }
int MainDisplay_GetDrawingCameraCoverage(void) { return g_Coverage; }
int MainDisplay_SetDrawingCameraCoverage(int on) { g_Coverage = on; return 0; }
int MainDisplay_GetShowCameraCoverageMinCameras(void) { return g_CoverageMinCameras; }
int MainDisplay_ShowCameraCoverageMinCameras(int n) { g_CoverageMinCameras = n; return 0; }
int MainDisplay_SetDrawingCaptureVolume(int on) { g_CaptureVolume = on; return 0; }
int GetUserFilesDir(S dir) { CopyText(dir, g_UserFilesDir); return 0; }
int SetUserFilesDir(S dir) { CopyText(g_UserFilesDir, dir); return 0; }
int SceneControl_GetFile(S file) { CopyText(file, g_SceneFile); return 0; }
int SceneControl_SetFile(S file) { CopyText(g_SceneFile, file); return 0; }
/* No path symbols are defined here, so a path is the same with them and without. */
int Filename_InsertPathSymbols(S path, S symbolPath) { CopyText(symbolPath, path); return 0; }
int Filename_RemovePathSymbols(S symbolPath, S path) { CopyText(path, symbolPath); return 0; }
int GizmoManager_EnableGizmo(int kind, int iCamera, S mode) { return ++g_nGizmos; }

/* Path helpers: plain text work on a path, in which both '/' and '\\' separate folders. The
 * directory part has no closing separator; a suffix is the text after the last '.' of the name,
 * without the dot. The helpers that write a path answer its length. */
static int IsSep(char c) { return c == '/' || c == '\\'; }
static char *NameOf(const char *path)
{
    const char *name = path;
    for (; *path; path++) if (IsSep(*path)) name = path + 1;
    return (char *)name;
}
static char *SuffixOf(const char *path) { char *dot = strrchr(NameOf(path), '.'); return dot ? dot : (char *)path + strlen(path); }
static int IsAbsolute(const char *path) { return IsSep(path[0]) || (path[0] && path[1] == ':'); }
static void Absolute(const char *path, char *out)
{
    out[0] = 0;
    if (!IsAbsolute(path) && getcwd(out, TEXT_MAX - 1)) strcat(out, "/");
    strncat(out, path, TEXT_MAX - 1 - strlen(out));
}
/* Length of dir when path lies inside it (separators alike), else 0. */
static int InsideOf(const char *path, const char *dir)
{
    int n = strlen(dir);
    if (n && IsSep(dir[n - 1])) n--;
    for (int i = 0; i < n; i++) if (path[i] != dir[i] && !(IsSep(path[i]) && IsSep(dir[i]))) return 0;
    return n && IsSep(path[n]) ? n : 0;
}

int Filename_GetDirectory(S path, S dir)
{
    int n = NameOf(path) - path;
    if (n > 1 && IsSep(path[n - 1])) n--;
    memmove(dir, path, n);
    dir[n] = 0;
    return n;
}
int Filename_GetName(S path, S name) { memmove(name, NameOf(path), strlen(NameOf(path)) + 1); return strlen(name); }
int Filename_GetSuffix(S path, S suffix) { char *dot = SuffixOf(path); CopyText(suffix, *dot ? dot + 1 : dot); return strlen(suffix); }
int Filename_RemoveSuffix(S path) { *SuffixOf(path) = 0; return strlen(path); }
int Filename_ReplaceSuffix(S path, S suffix)
{
    char *dot = SuffixOf(path);
    snprintf(dot, TEXT_MAX - (dot - path), ".%s", suffix);
    return strlen(path);
}
int Filename_MakeAbsolute(S path) { char full[TEXT_MAX]; Absolute(path, full); strcpy(path, full); return strlen(path); }
int Filename_MakeRelativeTo(S path, S dir)
{
    int n = InsideOf(path, dir);
    if (n) memmove(path, path + n + 1, strlen(path + n + 1) + 1);
    return strlen(path);
}
int Filename_MakeRelative(S path) { char cwd[TEXT_MAX]; return Filename_MakeRelativeTo(path, getcwd(cwd, TEXT_MAX) ? cwd : ""); }
int Filename_IsSamePath(S a, S b)
{
    char fa[TEXT_MAX], fb[TEXT_MAX];
    Absolute(a, fa);
    Absolute(b, fb);
    for (int i = 0; fa[i] || fb[i]; i++) if (fa[i] != fb[i] && !(IsSep(fa[i]) && IsSep(fb[i]))) return 0;
    return 1;
}
/* A file is local when it lies in the current directory itself. */
int Filename_IsLocal(S path)
{
    char full[TEXT_MAX], cwd[TEXT_MAX];
    Absolute(path, full);
    Filename_GetDirectory(full, full);
    return getcwd(cwd, TEXT_MAX) && Filename_IsSamePath(full, cwd);
}
static void UnixPath(const char *path, char *name)
{
    CopyText(name, path);
    for (char *c = name; *c; c++) if (*c == '\\') *c = '/';
}
int Filename_Exists(S path)
{
    char name[TEXT_MAX];
    UnixPath(path, name);
    return name[0] && access(name, F_OK) == 0;
}
/* A video-capture name may end in ".vc", standing for its first part ".vc1". */
int Filename_Exists_VC(S path)
{
    char first[TEXT_MAX];
    snprintf(first, TEXT_MAX, "%s1", path);
    return Filename_Exists(path) || Filename_Exists(first);
}
