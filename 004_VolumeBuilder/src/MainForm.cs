/*
 * Keeps a camera grid, a property grid and the display and volume controls in step with the engine
 * reached through CortexDLL. The engine owns the cameras: m_Cameras is rebuilt from the engine's
 * camera count after each add, delete or import, and the grid is then rebound with its selection
 * restored by row index. Grid selection is pushed into the engine and the property grid, and the
 * property row selected there decides which translate or rotate gizmo the engine shows.
 * Configurations are read and written through ApplicationConfiguration, and m_bIsDirty decides
 * whether New, Open and closing first offer to save. The engine must be initialized in Load before
 * any other call and is torn down on close.
 */
namespace VolumeBuilder {
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Globalization;
    using System.Linq;
    using System.Windows.Forms;
    using System.Xml.Serialization;
    
    public partial class MainForm : Form {
        /// <summary>
        /// One entry per engine camera, in engine index order; it is refilled in place so the
        /// binding source keeps pointing at the same list.
        /// </summary>
        private List<CameraProperties> m_Cameras;
        /// <summary>
        /// Its Clear empties m_Cameras itself, and items added straight to the list stay unseen by
        /// the grid until RefreshGrid resets the bindings.
        /// </summary>
        private BindingSource m_DataSource;
        /// <summary>
        /// Handle of the gizmo currently enabled in the engine, with 0 meaning none; RefreshGizmos
        /// disables it before enabling another.
        /// </summary>
        private int m_iGizmoIndex;
        /// <summary>
        /// Set by camera, property and bounds edits and by import; cleared by New, Open and a
        /// finished Save; read by SaveIfNeededAndWanted.
        /// </summary>
        internal bool m_bIsDirty;
        /// <summary>
        /// Path of the last file opened or saved; null or empty sends Save to Save As.
        /// </summary>
        private String m_LoadedFileName;

        public MainForm() {
            InitializeComponent();
            m_Cameras = new List<CameraProperties>();
            m_DataSource = new BindingSource();
            m_DataSource.DataSource = m_Cameras;
            // With auto columns off only the two designer columns show, filled by their
            // DataPropertyName from OneBasedIndex and Type.
            m_CamerasGrid.AutoGenerateColumns = false;
            m_CamerasGrid.DataSource = m_DataSource;
        }

        /// <summary>
        /// The engine is initialized before the 3D view's Init and before any other engine call.
        /// </summary>
        private void Initialize() {
            CortexDLL.Initialize();
            m_3dView.Init();
        }

        /// <summary>
        /// Each assignment that changes a control's value fires its handler, which writes the same
        /// value back; the bounds writes leave m_bIsDirty alone because ReplaceBoundsComponent only
        /// marks a real difference.
        /// </summary>
        private void RefreshSettingsFromDLL() {
            int isFieldOfView = CortexDLL.MainDisplay_GetDrawingFieldOfView();
            int FovDepth = CortexDLL.MainDisplay_GetDrawingFieldOfViewDepth();
            int isCoverage = CortexDLL.MainDisplay_GetDrawingCameraCoverage();
            int showMinCovCameras = CortexDLL.MainDisplay_GetShowCameraCoverageMinCameras();
            float[] bounds = new float[6];
            // Filled as minX, maxX, minY, maxY, minZ, maxZ, the order the six assignments below
            // follow.
            CortexDLL.Calibration_GetSpaceBounds(bounds);
            System.Text.StringBuilder szFile = new System.Text.StringBuilder(1024);
            CortexDLL.SceneControl_GetFile(szFile);
            cbSceneFile.Text = szFile.ToString();
            m_cbShowFOV.Checked = isFieldOfView != 0;
            m_sliderFOVDistance.Value = FovDepth;
            m_cbShowCoverage.Checked = isCoverage != 0;
            // NumericUpDown rejects values outside its Minimum..Maximum, and the designer sets
            // Minimum to 1.
            m_udNumCameras.Value = showMinCovCameras;
            m_MinX.Value = bounds[0];
            m_MaxX.Value = bounds[1];
            m_MinY.Value = bounds[2];
            m_MaxY.Value = bounds[3];
            m_MinZ.Value = bounds[4];
            m_MaxZ.Value = bounds[5];
        }

        /// <summary>
        /// The engine appends the camera, so after the rebuild it is the last row while the old
        /// selection is kept by index.
        /// </summary>
        private void AddCamera() {
            CortexDLL.Project_AddCamera();
            m_bIsDirty = true;
            ResetCamerasList();        
        }

        private void DeleteSelectedCameras() {
            int[] rows = GetSelectedRows();
            if (rows != null) {
                // Example: selected rows {3,1} sort to {1,3}; camera 3 is removed first, so camera
                // 1 still has index 1 when it goes.
                Array.Sort(rows);
                //remove the rows from last to first to ensure they aren't reshuffled after the delete.
                for (int icam = rows.Length - 1; icam >= 0; --icam) {
                    CortexDLL.Project_RemoveCamera(rows[icam]);
                }
                m_bIsDirty = true;
            }
            // Runs even with no selection. The selection it restores is the old row indices, so
            // after deleting row 1 of three cameras, row 1, formerly row 2, is selected again.
            ResetCamerasList();
        }

        /// <summary>
        /// Leaves m_bIsDirty to the callers.
        /// </summary>
        private void DeleteAllCameras() {
            CortexDLL.Project_RemoveAllCameras();
            ResetCamerasList();
        }

        private void ResetCamerasList() {
            int[] selection = GetSelectedRows();
            // Emptying the list drops the grid selection while the old rows are left without
            // their cameras, so it is dropped first and no null camera reaches the property grid.
            m_CamerasGrid.ClearSelection();
            m_DataSource.Clear();
            int ncams = CortexDLL.Project_GetNumberOfCameras();
            for (int icam = 0; icam < ncams; ++icam) {
                // Each entry is built with its engine index, so list position and engine index
                // stay equal.
                m_Cameras.Add(new CameraProperties(icam));
            }
            RefreshGrid(selection);
        }

        private void RefreshGrid() {
            RefreshGrid(GetSelectedRows());
        }

        private void RefreshGrid(int[] selection) {
            // Passing true makes the grid rebuild its rows from the list, which can drop the
            // selection, hence the loop below. Example: selection {1,4} with three rows left
            // selects only row 1. Each Selected assignment fires SelectionChanged, pushing the
            // selection to the engine.
            m_DataSource.ResetBindings(true);
            if (selection != null) {
                //re-select the same rows (in case some cams have been removed)
                for (int irow = 0; irow < m_CamerasGrid.Rows.Count; ++irow)
                    m_CamerasGrid.Rows[irow].Selected = selection.Contains(irow);
            }
        }

        /// <summary>
        /// Returns null rather than an empty array when nothing is selected; indices come in
        /// SelectedRows order, not sorted.
        /// </summary>
        private int[] GetSelectedRows() {
            int nrows = m_CamerasGrid.SelectedRows.Count;
            if (nrows == 0)
                return null;
            int[] rows = new int[nrows];
            for (int irow = 0; irow < nrows; ++irow)
                rows[irow] = m_CamerasGrid.SelectedRows[irow].Index;
            return rows;
        }

        /// <summary>
        /// Tells the engine for every row whether it is selected and hands the selected rows' bound
        /// CameraProperties, in row order, to the property grid for editing together; nothing
        /// selected gives null.
        /// </summary>
        private void UpdateSelectedCameras() {
            Object[] selectedCams = null;
            if (m_CamerasGrid.SelectedRows.Count > 0) {
                selectedCams = new Object[m_CamerasGrid.SelectedRows.Count];
            }
            int icam = 0;
            for (int irow = 0; irow < m_CamerasGrid.Rows.Count; ++irow) {
                DataGridViewRow row = m_CamerasGrid.Rows[irow];
                CortexDLL.Camera_SetSelected(irow, (row.Selected ? 1 : 0));
                if (row.Selected)
                    selectedCams[icam++] = row.DataBoundItem;
            }
            m_CameraProperties.SelectedObjects = selectedCams;
        }

        /// <summary>
        /// Copies the engine's per-camera selection into the grid, so the grid must have one row
        /// per engine camera. The handler is detached because each Selected assignment would
        /// otherwise run UpdateSelectedCameras, pushing a half-copied selection back and clearing
        /// engine cameras not yet copied; one explicit call follows instead.
        /// </summary>
        public void SelectionChanged() {
            m_CamerasGrid.SelectionChanged -= new EventHandler(m_CamerasGrid_SelectionChanged);
            int ncams = CortexDLL.Project_GetNumberOfCameras();
            for (int icam = 0; icam < ncams; ++icam) {
                if (CortexDLL.Camera_IsSelected(icam) != 0)
                    m_CamerasGrid.Rows[icam].Selected = true;
                else
                    m_CamerasGrid.Rows[icam].Selected = false;
            }
            UpdateSelectedCameras();
            RefreshGizmos();
            m_CamerasGrid.SelectionChanged += new EventHandler(m_CamerasGrid_SelectionChanged);
        }

        /// <summary>
        /// Only one gizmo is live at a time: any previous one is disabled before the selected
        /// property is checked.
        /// </summary>
        public void RefreshGizmos() {
            if (m_iGizmoIndex != 0) {
                CortexDLL.GizmoManager_DisableGizmo(m_iGizmoIndex);
                m_iGizmoIndex = 0;
            }
            // With no camera selected the Index row is chosen, so Position or Rotation cannot stay
            // selected with nothing to move.
            if (m_CameraProperties.SelectedObjects.Length == 0) {
                SetSelectedProperty("Index");
                return;
            }
            GridItem selected = m_CameraProperties.SelectedGridItem;
            if (selected == null)
                return;
            String name = selected.Label;
            // The gizmo goes to the first selected camera only, by its engine index; any label
            // other than Position or Rotation leaves no gizmo.
            CameraProperties cam = (CameraProperties)m_CameraProperties.SelectedObjects[0];
            if (name == "Position")
                m_iGizmoIndex = CortexDLL.GizmoManager_EnableGizmo(6, cam.Index, "TRANSLATION");
            else if (name == "Rotation")
                m_iGizmoIndex = CortexDLL.GizmoManager_EnableGizmo(6, cam.Index, "ROTATION");
        }

        /// <summary>
        /// Climbs from the selected item to the root and searches the whole tree; nothing happens
        /// when no item is selected. Selecting fires SelectedGridItemChanged and so RefreshGizmos,
        /// which is how the Tools menu turns gizmos on and off.
        /// </summary>
        private void SetSelectedProperty(String Name) {
            if (m_CameraProperties.SelectedGridItem == null)
                return;
            GridItem root = m_CameraProperties.SelectedGridItem;
            GridItem parent = root.Parent;
            while (parent != null) {
                root = parent;
                parent = root.Parent;
            }
            SetSelectedProperty(Name, root);
        }

        /// <summary>
        /// Depth-first search by label; the first match wins.
        /// </summary>
        private Boolean SetSelectedProperty(String Name, GridItem ParentGridItem) {
            if (ParentGridItem == null)
                return false;
            if (ParentGridItem.Label == Name) {
                m_CameraProperties.SelectedGridItem = ParentGridItem;
                return true;
            }
            foreach (GridItem item in ParentGridItem.GridItems) {
                if (SetSelectedProperty(Name, item))
                    return true;
            }
            return false;
        }

        public void RefreshProperties() {
            m_CameraProperties.Refresh();
        }

//////////////////////////////////////////////////////////////////////
// File Menu Commands
//////////////////////////////////////////////////////////////////////

        public void NewConfiguration() {
            // Only Cancel aborts; No drops the unsaved edits.
            if (SaveIfNeededAndWanted() == DialogResult.Cancel)
                return;
            // With the name forgotten, the next Save asks for one.
            m_LoadedFileName = null;
            DeleteAllCameras();
            m_bIsDirty = false;
        }

        public void OpenConfiguration() {
            if (SaveIfNeededAndWanted() == DialogResult.Cancel)
                return;
            DialogResult result = m_OpenConfigDialog.ShowDialog();
            if (result == DialogResult.OK)
                OpenConfiguration(m_OpenConfigDialog.FileName);
        }

        public void OpenConfiguration(String FileName) {
            // Both the local list and the DLL are emptied before reading. A failing Read leaves
            // the project with no cameras and no file name, so Save asks where to write.
            int[] selection = GetSelectedRows();
            m_CamerasGrid.ClearSelection();
            m_DataSource.Clear();
            CortexDLL.Project_RemoveAllCameras();
            ApplicationConfiguration appConfig = new ApplicationConfiguration();
            m_LoadedFileName = appConfig.Read(FileName) ? FileName : null;
            int ncams = appConfig.GetNumberOfCameras();
            for (int icam = 0; icam < ncams; ++icam) {
                CortexDLL.Project_AddCamera();
                // The engine camera is added before its entry is filled, keeping list index and
                // engine index equal.
                CameraProperties cam = new CameraProperties(icam);
                cam.SetType(appConfig.GetCameraSetting(icam, "Type"));
                cam.SetFocalLength(appConfig.GetCameraSetting(icam, "FocalLength"));
                cam.Position = appConfig.GetCameraSetting(icam, "Position");
                cam.Rotation = appConfig.GetCameraSetting(icam, "Rotation");
                m_Cameras.Add(cam);
            }
            String boundStr = appConfig.GetSetting("VolumeBounds");
            // Volume bounds are stored as "minX, maxX, minY, maxY, minZ, maxZ", the same order as
            // the DLL bounds array. No bounds, or any other field count, leaves the current bounds
            // untouched.
            String[] bounds = (boundStr ?? "").Split(new char[] { ',' });
            if (bounds.Length == 6) {
                DevComponents.Editors.DoubleInput[] inputs = new DevComponents.Editors.DoubleInput[6] {
                    m_MinX,m_MaxX,m_MinY,m_MaxY,m_MinZ,m_MaxZ
                };
                for (int ib = 0; ib < 6; ++ib) {
                    // Example "-5000, 5000, -5000, 5000, 0, 10000": the Float style allows the
                    // leading space, so " 5000" parses; a field that fails to parse sets that
                    // bound to 0. Each assignment fires m_MinMax_ValueChanged and writes the
                    // engine bounds.
                    Double.TryParse(bounds[ib], NumberStyles.Float, CultureInfo.InvariantCulture, out double result);
                    inputs[ib].Value = result;
                }
            };
            // Cleared after the bounds, since their handler writes can set the flag.
            m_bIsDirty = false;
            // Rows are reselected by the indices held before loading.
            RefreshGrid(selection);
        }

        public void SaveConfiguration() {
            if (m_LoadedFileName == null || m_LoadedFileName.Length == 0) {
                SaveConfigurationAs();
                return;
            }
            SaveConfiguration(m_LoadedFileName);
        }

        public void SaveConfiguration(String FileName) {
            ApplicationConfiguration appConfig = new ApplicationConfiguration();
            // Setting names are declared here before any value is set.
            appConfig.InitializeNumberOfCameras(m_Cameras.Count, "Type", "FocalLength", "Position", "Rotation");
            appConfig.AddSetting("VolumeBounds");
            for (int icam = 0; icam < m_Cameras.Count; ++icam) {
                appConfig.SetCameraSetting(icam, "Type", m_Cameras[icam].Type.ToString());
                appConfig.SetCameraSetting(icam, "FocalLength", m_Cameras[icam].FocalLength.ToString());
                appConfig.SetCameraSetting(icam, "Position", m_Cameras[icam].Position);
                appConfig.SetCameraSetting(icam, "Rotation", m_Cameras[icam].Rotation);
            }
            // Written with ", " separators and in the invariant culture's number format, so no
            // decimal comma splits a value. OpenConfiguration splits only on ',', so the written
            // order must match its index order.
            String boundStr = m_MinX.Value.ToString(CultureInfo.InvariantCulture) + ", " + m_MaxX.Value.ToString(CultureInfo.InvariantCulture) + ", "
                            + m_MinY.Value.ToString(CultureInfo.InvariantCulture) + ", " + m_MaxY.Value.ToString(CultureInfo.InvariantCulture) + ", "
                            + m_MinZ.Value.ToString(CultureInfo.InvariantCulture) + ", " + m_MaxZ.Value.ToString(CultureInfo.InvariantCulture);
            appConfig.SetSetting("VolumeBounds", boundStr);
            appConfig.Write(FileName);
            // Set only after Write, so a cancelled Save As leaves the flag set and
            // SaveIfNeededAndWanted reads that as Cancel.
            m_LoadedFileName = FileName;
            m_bIsDirty = false;
        }

        public void SaveConfigurationAs() {
            DialogResult result = m_SaveConfigDialog.ShowDialog();
            if (result == DialogResult.OK)
                SaveConfiguration(m_SaveConfigDialog.FileName);
        }

        public void ExportCalFile() {
        }

        public void ExportCalFile(String FileName) {
        }

        /// <summary>
        /// Cancelling the dialog changes nothing. On OK the cameras are cleared, the engine loads
        /// the file, the controls read its settings back, and the project is marked dirty since it
        /// has no configuration file yet.
        /// </summary>
        public void ImportCalFile() {
            OpenFileDialog dialog = new OpenFileDialog();
            if (dialog.ShowDialog() == DialogResult.OK) {
                DeleteAllCameras();
                CortexDLL.Calibration_Load(dialog.FileName, 0);
                RefreshSettingsFromDLL();
                m_bIsDirty = true;
                ResetCamerasList();
            }
        }

        public void ImportCalFile(String FileName) {
        }


        /// <summary>
        /// Returns OK when there is nothing to save, Yes or No from the prompt, or Cancel.
        /// </summary>
        public DialogResult SaveIfNeededAndWanted() {
            // Callers only abort on Cancel. Yes saves first (a cancelled Save As aborts too); No
            // continues without saving.
            if (m_bIsDirty) {
                DialogResult result = MessageBox.Show("This configuration has been edited. Would you like to save it?", "Save?", MessageBoxButtons.YesNoCancel);
                if (result == DialogResult.Yes) {
                    SaveConfiguration();
                    if (m_bIsDirty)
                        return DialogResult.Cancel;
                }
                return result;
            }
            return DialogResult.OK;
        }

        private void MainForm_Load( object sender, EventArgs e ) {
            Initialize();
            RefreshSettingsFromDLL();
            // A fixed subfolder of the common application data folder; RepopulateScenesList reads
            // it back through GetUserFilesDir to find Scenes.
            String dir = System.Environment.GetFolderPath( System.Environment.SpecialFolder.CommonApplicationData ) + "\\FenvoLin\\Cortex6\\UserFiles";
            CortexDLL.SetUserFilesDir( dir );
        }

        private void MainForm_FormClosing( object sender, FormClosingEventArgs e ) {
            // Cancel keeps the window open; the engine is torn down only when closing goes ahead,
            // so no engine call may follow.
            if (SaveIfNeededAndWanted() == DialogResult.Cancel) {
                e.Cancel = true;
                return;
            }
            CortexDLL.UninitializeEverything();
        }

        private void btnAdd_Click( object sender, EventArgs e ) {
            AddCamera();
        }

        private void btnRemove_Click( object sender, EventArgs e ) {
            DeleteSelectedCameras();
        }

        private void m_CamerasGrid_SelectionChanged( object sender, EventArgs e ) {
            UpdateSelectedCameras();
        }

        private void m_CameraProperties_SelectedGridItemChanged( object sender, SelectedGridItemChangedEventArgs e ) {
            RefreshGizmos();
        }

        private void m_CameraProperties_PropertyValueChanged( object s, PropertyValueChangedEventArgs e ) {
            m_bIsDirty = true;
            // Rebinding redraws the Type column while keeping the selection.
            Program.g_Main.RefreshGrid();
        }

        private void m_cbShowFOV_CheckedChanged(object sender, EventArgs e)
        {
            // 1 and 0 are the engine's on and off flags.
            CortexDLL.MainDisplay_SetDrawingFieldOfView(m_cbShowFOV.Checked ? 1 : 0);
        }

        private void m_cbShowCoverage_CheckedChanged(object sender, EventArgs e)
        {
            CortexDLL.MainDisplay_SetDrawingCameraCoverage(m_cbShowCoverage.Checked ? 1 : 0);
        }

        private void m_cbShowVolume_CheckedChanged(object sender, EventArgs e)
        {
            CortexDLL.MainDisplay_SetDrawingCaptureVolume(m_cbShowVolume.Checked ? 1 : 0);
        }

        private void m_udNumCameras_ValueChanged(object sender, EventArgs e)
        {
            CortexDLL.MainDisplay_ShowCameraCoverageMinCameras( Convert.ToInt32(m_udNumCameras.Value) );
        }

        private void m_sliderFOVDistance_ValueChanged(object sender, EventArgs e)
        {
            // The designer limits the slider to 500..100000, starting at 2000.
            CortexDLL.MainDisplay_SetDrawingFieldOfViewDepth(m_sliderFOVDistance.Value);
        }


//////////////////////////////////////////////////////////////////////
// FILE MENU
//////////////////////////////////////////////////////////////////////

        private void mnuNewConfig_Click(object sender, EventArgs e)
        {
            NewConfiguration();
        }

        private void mnuOpenConfig_Click( object sender, EventArgs e ) {
            OpenConfiguration();
        }

        private void mnuSaveConfig_Click( object sender, EventArgs e ) {
            SaveConfiguration();
        }

        private void mnuSaveConfigAs_Click( object sender, EventArgs e ) {
            SaveConfigurationAs();
        }

        private void mnuImportSetup_Click( object sender, EventArgs e ) {
            ImportCalFile();
        }

        private void mnuExportSetup_Click( object sender, EventArgs e ) {
            ExportCalFile();
        }



//////////////////////////////////////////////////////////////////////
// TOOLS MENU
//////////////////////////////////////////////////////////////////////

        private void mnuMoveCamera_Click( object sender, EventArgs e ) {
            // Selecting Position fires SelectedGridItemChanged, and RefreshGizmos then enables the
            // translation gizmo.
            SetSelectedProperty( "Position" );
        }

        private void mnuRotateCamera_Click( object sender, EventArgs e ) {
            SetSelectedProperty( "Rotation" );
        }

        private void mnuCloseGizmos_Click( object sender, EventArgs e ) {
            // Index has no gizmo, so RefreshGizmos disables the active one and enables none.
            SetSelectedProperty( "Index" );
        }

        /// <summary>
        /// The form sees keys before its controls because the designer sets KeyPreview.
        /// </summary>
        private void MainForm_KeyUp( object sender, KeyEventArgs e ) {
            if ( e.KeyCode == Keys.Escape )
                SetSelectedProperty( "Index" );
        }

        private void m_MinMax_ValueChanged(object sender, EventArgs e)
        {
            // The array follows the engine bounds order, so the sender's position is the component
            // index. Example: m_MaxY is found at i = 3.
            DevComponents.Editors.DoubleInput[] boundaryControls = new DevComponents.Editors.DoubleInput[6] {
                m_MinX, m_MaxX, m_MinY, m_MaxY, m_MinZ, m_MaxZ
            };
            for (Int32 i=0;i< boundaryControls.Length;++i)
                if (sender == boundaryControls[i])
                {
                    ReplaceBoundsComponent(i, (float)boundaryControls[i].Value);
                    break;
                }
        }

        private void ReplaceBoundsComponent(Int32 Component, float Value)
        {
            // Read, change one component, write back, so the other five keep the engine's values.
            float[] bounds = new float[6];
            CortexDLL.Calibration_GetSpaceBounds(bounds);
            // Showing the engine's own bounds is no edit.
            if (bounds[Component] != Value)
                m_bIsDirty = true;
            bounds[Component] = Value;
            CortexDLL.Calibration_SetSpaceBounds(bounds);
        }

        private void cbSceneFile_DropDown(object Sender, EventArgs Args)
        {
            RepopulateScenesList();
        }
        /// <summary>
        /// Rebuilt each time the list drops down, so new files show up. "&lt;NONE&gt;" sits at
        /// index 0.
        /// </summary>
        private void RepopulateScenesList()
        {
            System.Text.StringBuilder sb = new System.Text.StringBuilder(1024);
            CortexDLL.GetUserFilesDir(sb);
            String userDir = sb.ToString();

            cbSceneFile.Items.Clear();

            cbSceneFile.Items.Add("<NONE>");
            // The current directory is searched first, then Scenes under the user files folder.
            string currentDir = System.Environment.CurrentDirectory;
            RepopulateScenesList(currentDir);
            string userSceneDir = userDir + "\\Scenes\\";
            RepopulateScenesList(userSceneDir);
        }
        private void RepopulateScenesList(string dir)
        {
            // A missing folder adds nothing; only its top level is listed, not subfolders.
            if (System.IO.Directory.Exists(dir))
            {
                // This alias is prefixed to each file name; DropDownClosed turns it back into a
                // path through RemovePathSymbols.
                string dirAlias = InsertPathSymbols(dir);
                // prune app dir from @CURRENTDIR prefix
                dirAlias = dirAlias.Replace(System.Environment.CurrentDirectory, "");
                System.IO.DirectoryInfo dirInfo = new System.IO.DirectoryInfo(dir);
                System.IO.FileInfo[] fileInfos = dirInfo.GetFiles();
                foreach (System.IO.FileInfo fileInfo in fileInfos)
                {
                    // Both suffix tests ignore case, so ".FBX" and ".Dae" match too.
                    if (fileInfo.Name.EndsWith(".fbx", true, null))
                    {
                        cbSceneFile.Items.Add(dirAlias + fileInfo.Name);
                    }
                    if (fileInfo.Name.EndsWith(".dae", true, null))
                    {
                        cbSceneFile.Items.Add(dirAlias + fileInfo.Name);
                    }
                }
            }
        }

        private String InsertPathSymbols(String fileName)
        {
            // The engine writes its result into this 1024-character buffer.
            System.Text.StringBuilder szFilename = new System.Text.StringBuilder(1024);
            CortexDLL.Filename_InsertPathSymbols(fileName, szFilename);
            return szFilename.ToString();
        }

        private String RemovePathSymbols(String fileName)
        {
            System.Text.StringBuilder szFilename = new System.Text.StringBuilder(1024);
            CortexDLL.Filename_RemovePathSymbols(fileName, szFilename);
            return szFilename.ToString();
        }

        private void cbSceneFile_DropDownClosed(object sender, EventArgs Args)
        {
            Cursor oldCursor = Cursor.Current;
            Cursor.Current = Cursors.WaitCursor;
            // Index 0 is "<NONE>" and -1 means nothing chosen; both clear the scene and hide it.
            if (cbSceneFile.SelectedIndex <= 0)
            {
                CortexDLL.SceneControl_SetFile("");
                CortexDLL.MainDisplay_ShowScene(0);
            }
            else
            {
                // Path symbols are removed before the engine gets the path.
                String sceneFile = cbSceneFile.Items[cbSceneFile.SelectedIndex].ToString();
                CortexDLL.SceneControl_SetFile(RemovePathSymbols(sceneFile));
                CortexDLL.MainDisplay_ShowScene(1);
            }
            Cursor.Current = oldCursor;
        }
    }
}
