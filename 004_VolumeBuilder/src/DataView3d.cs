/*
 * Hosts a native 3D display from CortexDLL inside a WinForms control, redraws it whenever the
 * application goes idle, and turns mouse input into view navigation, gizmo dragging and camera
 * selection. Init sets the native colour slots, binds the display to this control's window handle
 * and starts idle redraws, so it must run before any frame is drawn. SuspendUpdates and
 * ResumeUpdates share a mutex-guarded flag with the idle handler to pause drawing. After a
 * selection or gizmo change, the mouse handlers notify Program.g_Main.
 */
namespace VolumeBuilder
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Threading;
    using System.Windows.Forms;

    public class DataView3d : UserControl
    {
        private IContainer components = null;
        /// <summary>
        /// Guards m_bRedrawing. IdleRedraw holds it while drawing a frame, so SuspendUpdates called
        /// from another thread waits until the current frame finishes.
        /// </summary>
        private readonly Mutex m_RedrawLock = new Mutex();
        private bool m_bRedrawing;

        public DataView3d()
        {
            this.InitializeComponent();
        }

        public void Init()
        {
            // Fills native colour slots 0 to 23 before the display is initialised.
            CortexDLL.Colors_SetColor(0, 0x880044);
            CortexDLL.Colors_SetColor(1, 0x00CC00);
            CortexDLL.Colors_SetColor(2, 0xCC3322);
            CortexDLL.Colors_SetColor(3, 0x0000AA);
            CortexDLL.Colors_SetColor(4, 0xCC00CC);
            CortexDLL.Colors_SetColor(5, 0x222288);
            CortexDLL.Colors_SetColor(6, 0xAAAAAA);
            CortexDLL.Colors_SetColor(7, 0x666666);
            CortexDLL.Colors_SetColor(8, 0x00AAAA);
            CortexDLL.Colors_SetColor(9, 0x006600);
            CortexDLL.Colors_SetColor(10, 0x5500CC);
            CortexDLL.Colors_SetColor(11, 0x6666BB);
            CortexDLL.Colors_SetColor(12, 0xCC0088);
            CortexDLL.Colors_SetColor(13, 0x6666CC);
            CortexDLL.Colors_SetColor(14, 0x0000FF);
            CortexDLL.Colors_SetColor(15, 0xFF0000);
            CortexDLL.Colors_SetColor(16, 0xFFFFFF);
            CortexDLL.Colors_SetColor(17, 0x010101);
            CortexDLL.Colors_SetColor(18, 0xC0E0C0);
            CortexDLL.Colors_SetColor(19, 0xE0C0C0);
            CortexDLL.Colors_SetColor(20, 0x888888);
            CortexDLL.Colors_SetColor(21, 0xFFFFFF);
            CortexDLL.Colors_SetColor(22, 0xFF0000);
            CortexDLL.Colors_SetColor(23, 0x8F8F8F);
            // Reading Handle forces the window handle to be created, so MainDisplay_Init gets a
            // real window to draw into.
            IntPtr handle = this.Handle;
            CortexDLL.MainDisplay_ShowResidual(0);
            CortexDLL.MainDisplay_SetDrawingCameras(1);
            CortexDLL.MainDisplay_Reset();
            // Every method here selects pane 1 before calling display functions, so each call
            // targets this view whatever pane was selected last.
            CortexDLL.MainDisplay_SetPane(1);
            CortexDLL.MainDisplay_Init(handle, IntPtr.Zero, IntPtr.Zero, IntPtr.Zero);
            CortexDLL.MainDisplay_SetPane(1);
            CortexDLL.MainDisplay_PerspectiveView();
            // Each call to Init adds another Idle subscription, so a second call would draw two
            // frames per idle pass.
            this.m_bRedrawing = true;
            Application.Idle += new EventHandler(this.IdleRedraw);
        }

        /// <summary>
        /// Once this returns, no new frame is drawn until ResumeUpdates sets the flag again.
        /// </summary>
        public void SuspendUpdates()
        {
            this.m_RedrawLock.WaitOne();
            this.m_bRedrawing = false;
            this.m_RedrawLock.ReleaseMutex();
        }

        public void ResumeUpdates()
        {
            this.m_RedrawLock.WaitOne();
            this.m_bRedrawing = true;
            this.m_RedrawLock.ReleaseMutex();
        }

        /// <summary>
        /// Runs on the UI thread each time the message queue empties, drawing one frame while the
        /// flag is set.
        /// </summary>
        private void IdleRedraw(object sender, EventArgs e)
        {
            this.m_RedrawLock.WaitOne();
            if (this.m_bRedrawing)
            {
                CortexDLL.MainDisplay_SetPane(1);
                CortexDLL.MainDisplay_DrawFrame3D(1);
            }
            this.m_RedrawLock.ReleaseMutex();
        }

        /// <summary>
        /// Alt with any button moves the view focus to the click point. A plain left click goes to
        /// the gizmo manager first, and a pick only happens when GizmoManager_MouseDown returns
        /// non-zero.
        /// </summary>
        private void DataView3d_MouseDown(object sender, MouseEventArgs e)
        {
            CortexDLL.MainDisplay_SetPane(1);
            MouseEventInfo info = new MouseEventInfo(e);
            if (info.Left || info.KeyModifiers.Alt)
            {
                if (info.KeyModifiers.Alt)
                {
                    CortexDLL.MainDisplay_SetFocusByMouse(e.X, e.Y);
                }
                else if (CortexDLL.GizmoManager_MouseDown(0, e.X, e.Y) != 0)
                {
                    CortexDLL.MainDisplay_PickNearestObject(e.X, e.Y);
                    CortexDLL.GetSelectedCamera();
                    int index = CortexDLL.MainDisplay_GetSelectedIndex();
                    int iCamera = CortexDLL.Camera_GetCurrent();
                    // Ctrl toggles the picked camera. Clicking the current camera without Ctrl
                    // deselects it. For example, if camera 2 is current and is picked,
                    // Camera_SetSelected(2, 0) runs. Any other pick makes that camera the
                    // selection.
                    if (info.KeyModifiers.Ctrl)
                    {
                        CortexDLL.Camera_ToggleSelected(index);
                    }
                    else if (index == iCamera)
                    {
                        CortexDLL.Camera_SetSelected(index, 0);
                    }
                    else
                    {
                        CortexDLL.Camera_SetAsSelected(index);
                    }
                    // If the picked camera is still selected, it becomes the selected camera.
                    // Otherwise the lowest-indexed selected camera is used, or -1 when none is
                    // selected. For example, if camera 3 is toggled off while camera 1 stays
                    // selected, SetSelectedCamera(1) runs.
                    if (CortexDLL.Camera_IsSelected(index) != 0)
                    {
                        CortexDLL.SetSelectedCamera(index);
                    }
                    else
                    {
                        int count = CortexDLL.Project_GetNumberOfCameras();
                        bool foundSelected = false;
                        // The loop checks every camera in the project.
                        for (int i = 0; i < count; i++)
                        {
                            if (CortexDLL.Camera_IsSelected(i) != 0)
                            {
                                CortexDLL.SetSelectedCamera(i);
                                foundSelected = true;
                                break;
                            }
                        }
                        if (!foundSelected)
                        {
                            CortexDLL.SetSelectedCamera(-1);
                        }
                    }
                    // Lets the main form update after any pick, whether or not the selection
                    // changed.
                    Program.g_Main.SelectionChanged();
                }
            }
        }

        /// <summary>
        /// With Alt held, button combinations are tested before single buttons. Left+Middle zooms
        /// and Left+Right pans, so rotation only happens with Left alone. Without Alt, a left drag
        /// is passed to the gizmo manager.
        /// </summary>
        private void DataView3d_MouseMove(object sender, MouseEventArgs e)
        {
            CortexDLL.MainDisplay_SetPane(1);
            MouseEventInfo info = new MouseEventInfo(e);
            if (info.KeyModifiers.Alt)
            {
                if (info.Left && info.Middle)
                {
                    CortexDLL.MainDisplay_ZoomByMouse(info.X, info.Y);
                }
                else if (info.Left && info.Right)
                {
                    CortexDLL.MainDisplay_PanByMouse(info.X, info.Y);
                }
                else if (info.Left)
                {
                    CortexDLL.MainDisplay_RotateByMouse(info.X, info.Y);
                }
                else if (info.Middle)
                {
                    CortexDLL.MainDisplay_PanByMouse(info.X, info.Y);
                }
                else if (info.Right)
                {
                    CortexDLL.MainDisplay_ZoomByMouse(info.X, info.Y);
                }
            }
            else if (info.Left)
            {
                CortexDLL.GizmoManager_MouseMove(0, e.X, e.Y);
            }
        }

        /// <summary>
        /// A left release ends any gizmo drag and refreshes the main form's gizmos and properties.
        /// This also happens after Alt navigation, because Alt is not checked here.
        /// </summary>
        private void DataView3d_MouseUp(object sender, MouseEventArgs e)
        {
            CortexDLL.MainDisplay_SetPane(1);
            MouseEventInfo info = new MouseEventInfo(e);
            if (info.Left)
            {
                CortexDLL.GizmoManager_MouseUp(0, e.X, e.Y);
                Program.g_Main.RefreshGizmos();
                Program.g_Main.RefreshProperties();
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Besides setting the size and scaling, this wires the three mouse handlers, which are the
        /// control's only input paths.
        /// </summary>
        private void InitializeComponent()
        {
            this.SuspendLayout();
            base.AutoScaleDimensions = new SizeF(6f, 13f);
            base.AutoScaleMode = AutoScaleMode.Font;
            this.Name = "DataView3d";
            base.Size = new Size(629, 526);
            base.MouseDown += new MouseEventHandler(this.DataView3d_MouseDown);
            base.MouseMove += new MouseEventHandler(this.DataView3d_MouseMove);
            base.MouseUp += new MouseEventHandler(this.DataView3d_MouseUp);
            this.ResumeLayout(false);
        }
    }
}
