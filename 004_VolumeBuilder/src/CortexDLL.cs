/*
 * Declares the native entry points of Cortex.dll that the program calls, together with its return
 * codes, data-source ids and message ids, and runs the library's startup sequence. Each static
 * extern call goes straight into the DLL. String arguments marshal as ANSI, the DllImport default.
 * StringBuilder arguments receive text that the library writes into the buffer within its existing
 * capacity. Initialize registers the main form's handle as the message window, sets capacity
 * limits, initializes the library, applies display and identification options, and finally empties
 * the project so that later code starts with no cameras.
 */
using System;
using System.Text;
using System.Security;
using System.Runtime.InteropServices;

using System.Windows.Forms;

namespace VolumeBuilder
{
    class CortexDLL
    {
        const string DLL_NAME = @"Cortex.dll";

        public const int OK = 0;
        public const int ERRFLAG = -1;
        public const int CAP_LIVE = -3;


        public const int SOURCE_NONE = 0;
        public const int SOURCE_RAWFILES = 1;
        public const int SOURCE_CAMERAS = 3;

        // System messages
        public const int MSG_USER_START = (1024);
        public const int MSG_WAND_DONE = (MSG_USER_START + 16); // 1040
        public const int MSG_PROGRESS = (MSG_USER_START + 20); // 1044
        /// <summary>
        /// Each message id is MSG_USER_START plus a fixed offset; for example,
        /// MSG_GREYSCALE_REQUEST is 1024 + 27 = 1051.
        /// </summary>
        public const int MSG_GREYSCALE_REQUEST = (MSG_USER_START + 27);
        public const int MSG_SNAPSHOTS_DONE = (MSG_USER_START + 33); // 1057     

        /// <summary>
        /// Declared as out, so the library receives a pointer to the caller's IntPtr variable
        /// rather than the handle value itself.
        /// </summary>
        [DllImport(DLL_NAME)]
        public static extern int SetMessageWindow(out IntPtr WindowHandle);

        [DllImport(DLL_NAME)]
        public static extern int InitializeEverything();

        [DllImport(DLL_NAME)]
        public static extern int UninitializeEverything();

		[DllImport(DLL_NAME)]
		public static extern int TellVersionNumber(int Major, int Minor, int Micro, int Build);

		/// <summary>
		/// Initialize sets this limit and the ones after it before calling InitializeEverything.
		/// </summary>
		[DllImport(DLL_NAME)]
		public static extern int System_SetNumberOfMarkerSlots(int nMarkerSlots);

		[DllImport(DLL_NAME)]
		public static extern int System_SetMaxNumberOfCameras(int nMaxCameras);

		[DllImport(DLL_NAME)]
		public static extern int PostTrigger_SetMaxFrames(int nPostTriggerMaxFrames);

		[DllImport(DLL_NAME)]
		public static extern int PostTrigger_SetMaxFileSize(int nPostTriggerMaxFileSize);

		[DllImport(DLL_NAME)]
		public static extern int Identifying_SetMissingAllowed(int nMissingAllowed);

        [DllImport(DLL_NAME)]
		public static extern int Colors_SetColor(int Index, int Color);

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_Init(IntPtr WindowHandle1,
					IntPtr WindowHandle2,
					IntPtr WindowHandle3,
					IntPtr WindowHandle4);

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_SetPane(int iWhich1To4);

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_PerspectiveView();

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_DrawFrame3D(int dummy_iActualFrame);

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_Reset();

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_PanByMouse(float X, float Y);

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_RotateByMouse(float X, float Y);

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_ZoomByMouse(float X, float Y);
	
		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_SetFocusByMouse(float x, float y);

		/// <summary>
		/// Parameters with a b prefix take int flags; Initialize passes 1 to enable and 0 to
		/// disable.
		/// </summary>
		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_ShowResidual(int bValue);
		
		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_SetDrawingCameras(int bValue);

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_SetDrawingFieldOfView(int bDraw);

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_SetDrawingFieldOfViewDepth(int iDepth);

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_SetDrawingCameraCoverage(int bDraw);

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_SetDrawingCaptureVolume(int bDraw);

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_ShowCameraCoverageMinCameras(int nCameras);
	
		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_GetDrawingFieldOfView();

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_GetDrawingFieldOfViewDepth();

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_GetDrawingCameraCoverage();

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_GetShowCameraCoverageMinCameras();

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_PickNearestObject(int x, int y);

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_GetSelectedIndex();

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_ShowScene(int bValue);

		[DllImport(DLL_NAME)]
		public static extern int MainDisplay_SetUseCameraConeForCoverage(int bUse);

		/// <summary>
		/// An array marshals as a pointer to its first element with no length, so the caller must
		/// supply as many floats as the library reads. Blittable arrays are pinned, so values the
		/// library writes into them can be seen after the call.
		/// </summary>
		[DllImport(DLL_NAME)]
		public static extern int Calibration_SetSpaceBounds(float[] Bounds);

		[DllImport(DLL_NAME)]
		public static extern int Calibration_GetSpaceBounds(float[] Bounds);

		[DllImport(DLL_NAME)]
		public static extern int Calibration_Load(string szFile, int bIsCompatible);

		[DllImport(DLL_NAME)]
		public static extern int Project_GetNumberOfCameras();

		[DllImport(DLL_NAME)]
		public static extern int Project_AddCamera();

		[DllImport(DLL_NAME)]
		public static extern int Project_RemoveCamera(int iCamera);

		[DllImport(DLL_NAME)]
		public static extern int Project_RemoveAllCameras();

		[DllImport(DLL_NAME)]
		public static extern int Camera_GetType(int iCamera);

		[DllImport(DLL_NAME)]
		public static extern void Camera_SetType(int iCamera, int iType);

        /// <summary>
        /// CameraProperties passes six doubles here: elements 0 to 2 are the position and 3 to 5
        /// the rotation.
        /// </summary>
        [DllImport(DLL_NAME)]
        public static extern void Camera_GetPosition(int iCamera, double[] sixDof);

        [DllImport(DLL_NAME)]
        public static extern void Camera_SetPosition(int iCamera, double[] sixDof);

		[DllImport(DLL_NAME)]
		public static extern int Camera_SetAsSelected(int iCamera);

		[DllImport(DLL_NAME)]
		public static extern int Camera_SetSelected(int iCamera, int iSelected);

		[DllImport(DLL_NAME)]
		public static extern int Camera_ToggleSelected(int iCamera);

		[DllImport(DLL_NAME)]
		public static extern int Camera_IsSelected(int iCamera);

		[DllImport(DLL_NAME)]
		public static extern int Camera_GetCurrent();

		[DllImport(DLL_NAME)]
		public static extern int GetSelectedCamera();

		[DllImport(DLL_NAME)]
		public static extern int SetSelectedCamera(int iCamera);

		[DllImport(DLL_NAME)]
		public static extern float Camera_GetFocalLength(int iCamera);

		[DllImport(DLL_NAME)]
		public static extern void Camera_SetFocalLength(int iCamera, float FocalLength);

		[DllImport(DLL_NAME)]
		public static extern int GizmoManager_MouseDown(int iFlags, int iPointX, int iPointY);

		[DllImport(DLL_NAME)]
		public static extern int GizmoManager_MouseMove(int iFlags, int iPointX, int iPointY);

		[DllImport(DLL_NAME)]
		public static extern int GizmoManager_MouseUp(int iFlags, int iPointX, int iPointY);

		[DllImport(DLL_NAME)]
		public static extern int GizmoManager_EnableGizmo(int iType, int iIndexSelected, string szGizmoType);

		[DllImport(DLL_NAME)]
		public static extern int GizmoManager_DisableGizmo(int lIndex);

		[DllImport(DLL_NAME)]
		public static extern int GizmoManager_DisableAllGizmos();

		[DllImport(DLL_NAME)]
		public static extern int GizmoManager_SelectionChanged();

		[DllImport(DLL_NAME)]
		public static extern void GizmoManager_SetGizmoMaxSizeEnabled(int bEnabled);

		[DllImport(DLL_NAME)]
		public static extern void Cameras_SetRenderedCameraCones(int bEnabled);

        /// <summary>
        /// The caller must give SymbolPath enough capacity before the call, because the library
        /// writes into that buffer and only up to its capacity is copied back.
        /// </summary>
        [DllImport(DLL_NAME)]
        public static extern int Filename_InsertPathSymbols(string RealPath, StringBuilder SymbolPath);

        [DllImport(DLL_NAME)]
        public static extern int Filename_RemovePathSymbols(string SymbolPath, StringBuilder RealPath);

        [DllImport(DLL_NAME)]
        public static extern int SceneControl_SetFile(string strFile);

        [DllImport(DLL_NAME)]
        public static extern int SceneControl_GetFile(StringBuilder strFile);

        [DllImport(DLL_NAME)]
        public static extern int SetUserFilesDir(string szDir);

        [DllImport(DLL_NAME)]
        public static extern int GetUserFilesDir(StringBuilder szDir);

        /// <summary>
        /// Needs Program.g_Main to exist, since its Handle is read first; reading Control.Handle
        /// creates the window handle if the form has none yet.
        /// </summary>
        public static void Initialize()
        {
            IntPtr hHandle = VolumeBuilder.Program.g_Main.Handle;

            CortexDLL.SetMessageWindow(out hHandle);

            CortexDLL.TellVersionNumber(1, 0, 0, 0);

			CortexDLL.Cameras_SetRenderedCameraCones(1);
			// Capacity limits and post-trigger sizes are set before InitializeEverything; the
			// identification, gizmo and coverage options are applied after it.
			CortexDLL.System_SetNumberOfMarkerSlots(192);
			CortexDLL.System_SetMaxNumberOfCameras(64);

			CortexDLL.PostTrigger_SetMaxFrames(250);
			CortexDLL.PostTrigger_SetMaxFileSize(4000000);

			CortexDLL.InitializeEverything();
			CortexDLL.Identifying_SetMissingAllowed(0);

			CortexDLL.GizmoManager_SetGizmoMaxSizeEnabled(0);

			CortexDLL.MainDisplay_SetUseCameraConeForCoverage(1);       

            // The count is read again after each removal of index 0, so the loop ends only once
            // the library reports no cameras, whatever order it keeps the rest in.
            while (CortexDLL.Project_GetNumberOfCameras() > 0)
                CortexDLL.Project_RemoveCamera(0);
        }
    }
}
