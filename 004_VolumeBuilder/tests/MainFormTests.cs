/*
 * Each test opens the main form and reaches its private controls through reflection. It clicks
 * buttons and menu items, edits cameras the way the property grid does, and sets inputs directly.
 * It then checks the grid rows, the values read back through the CortexDLL calls, and the files
 * written. Modal dialogs would block a click, so AnswerDialogs starts a UI timer that fills in and
 * accepts whatever dialog is open. Every test writes into its own temporary folder, and Dispose
 * clears the dirty flag before closing the form so no save prompt appears.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using VolumeBuilder;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

// Each test opens the main window as Program.Main does and works it through its menus, buttons and
// inputs; the engine behind it is the stand-in of stubs/Cortex.
public class MainFormTests : IDisposable
{
    private readonly MainForm m_Form;
    private readonly string m_Dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());

    public MainFormTests()
    {
        Directory.CreateDirectory(m_Dir);
        m_Form = new MainForm();
        Program.g_Main = m_Form;
        m_Form.Show();
        // DoEvents lets queued window messages run, so the form is fully shown before the test
        // touches its controls.
        Application.DoEvents();
    }

    public void Dispose()
    {
        // A test's unsaved edits are not saved.
        typeof(MainForm).GetField("m_bIsDirty", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(m_Form, false);
        m_Form.Close();
        m_Form.Dispose();
        // The recursive delete also removes any configuration files the test saved there.
        Directory.Delete(m_Dir, true);
    }

    /// <summary>
    /// A wrong field name makes GetField return null, and the call then throws
    /// NullReferenceException instead of returning a default.
    /// </summary>
    private T Get<T>(string field) =>
        (T)typeof(MainForm).GetField(field, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(m_Form);

    private DataGridView Grid => Get<DataGridView>("m_CamerasGrid");
    private PropertyGrid Properties => Get<PropertyGrid>("m_CameraProperties");

    /// <summary>
    /// PerformClick is looked up on the runtime type because Button and ToolStripMenuItem each
    /// declare it with no shared base that has it.
    /// </summary>
    private void Click(string field) => Get<object>(field).GetType().GetMethod("PerformClick").Invoke(Get<object>(field), null);

    /// <summary>
    /// Each row becomes its first two cells joined by a space, for example "1 EAGLE".
    /// </summary>
    private List<string> Rows() =>
        Grid.Rows.Cast<DataGridViewRow>().Select(r => r.Cells[0].Value + " " + r.Cells[1].Value).ToList();

    private void AddCameras(int count)
    {
        for (int i = 0; i < count; i++)
            Click("btnAdd");
    }

    // As a click on the row does: it becomes the current row and the only one selected.
    private void SelectRow(int row)
    {
        Grid.ClearSelection();
        // Setting CurrentCell moves the current row; clearing first and then setting Selected
        // leaves exactly this row selected.
        Grid.CurrentCell = Grid.Rows[row].Cells[0];
        Grid.Rows[row].Selected = true;
        // Lets any work queued by the selection change finish before the property grid is read.
        Application.DoEvents();
    }

    // Edits a property of the cameras selected in the property grid, as typing in its row does.
    private void Edit(string property, string text)
    {
        object[] cams = Properties.SelectedObjects;
        // The descriptor comes from the first object and is applied to every selected camera. Its
        // TypeConverter parses text such as "(1, 2, 3.25)" the same way typed input is parsed.
        PropertyDescriptor pd = TypeDescriptor.GetProperties(cams[0])[property];
        foreach (object cam in cams)
            pd.SetValue(cam, pd.Converter.ConvertFromString(text));
        // Refresh makes the grid re-read the values that were just set.
        Properties.Refresh();
    }

    /// <summary>
    /// Reads the value's ToString for the first selected camera, so rounding such as "(1.5, -2.3,
    /// 3)" is what gets compared.
    /// </summary>
    private string Shown(string property) =>
        TypeDescriptor.GetProperties(Properties.SelectedObjects[0])[property].GetValue(Properties.SelectedObjects[0]).ToString();

    private float[] EngineBounds()
    {
        var bounds = new float[6];
        // The six floats come back in the same order as the six bound inputs set in
        // VolumeBoundsInputsSetTheEngineBounds.
        CortexDLL.Calibration_GetSpaceBounds(bounds);
        return bounds;
    }

    // Answers the dialogs the next action opens: a file dialog gets fileName and is accepted, a
    // message box is acknowledged or answered. Returns the type and caption of each dialog seen.
    private List<string> AnswerDialogs(string fileName, string answer = "Yes")
    {
        var seen = new List<string>();
        // A Windows Forms timer ticks on the UI thread, so it still fires inside a modal dialog's
        // message loop while the Click that opened the dialog is blocked.
        var timer = new Timer { Interval = 200 };
        timer.Tick += (s, e) =>
        {
            // The forms are copied first because accepting a dialog closes it, which changes
            // Application.OpenForms during the loop.
            foreach (Form dialog in Application.OpenForms.Cast<Form>().Where(f => f != m_Form).ToList())
            {
                seen.Add(dialog.GetType().Name + ": " + dialog.Text);
                List<Control> controls = All(dialog).ToList();
                // A file dialog is recognised by its editable drop-down combo box; a dialog
                // without one only gets a button pressed.
                ComboBox name = controls.OfType<ComboBox>().FirstOrDefault(c => c.DropDownStyle == ComboBoxStyle.DropDown);
                if (name != null)
                    name.Text = fileName;
                // The first button in control order whose text matches any of these is pressed, so
                // answer only decides when no Save, Open or OK button comes first.
                Button accept = controls.OfType<Button>().FirstOrDefault(b => b.Text == "Save" || b.Text == "Open" || b.Text == "OK" || b.Text == answer);
                if (accept != null)
                    accept.PerformClick();
                else
                    dialog.Close();
            }
        };
        timer.Start();
        // The timer keeps polling until the form closes, so one AnswerDialogs call covers every
        // dialog a test opens.
        m_Form.FormClosed += (s, e) => timer.Dispose();
        // The list is filled by later ticks, so callers read it only after the action that opens
        // the dialogs.
        return seen;
    }

    /// <summary>
    /// Yields depth first with each parent before its children.
    /// </summary>
    private static IEnumerable<Control> All(Control parent)
    {
        foreach (Control c in parent.Controls)
        {
            yield return c;
            foreach (Control child in All(c))
                yield return child;
        }
    }

    [Fact]
    public void NewConfigurationRemovesAllCameras()
    {
        AddCameras(2);
        // Two added cameras make the configuration edited, so New asks first, and "No" discards
        // them without saving.
        AnswerDialogs(null, "No");
        Click("mnuNewConfig");
        Assert.Empty(Rows());
        // Checks that the engine is emptied as well as the grid.
        Assert.Equal(0, CortexDLL.Project_GetNumberOfCameras());
    }

    [Fact]
    public void NewAfterAnEditAsksAndYesSaves()
    {
        string file = Path.Combine(m_Dir, "edited.mvb");
        AddCameras(1);
        // Yes on the Save? box leads to a file dialog, which receives this path.
        List<string> dialogs = AnswerDialogs(file);

        Click("mnuNewConfig");

        Assert.Equal("MessageBoxForm: Save?", dialogs[0]);
        Assert.Contains("<Camera>", File.ReadAllText(file));
        Assert.Empty(Rows());
    }

    [Fact]
    public void ClosingAfterAnEditAsksAndCancelKeepsTheWindow()
    {
        AddCameras(1);
        // Cancel on the closing prompt is expected to keep the form open; a shown modeless form is
        // otherwise disposed by Close.
        List<string> dialogs = AnswerDialogs(null, "Cancel");

        m_Form.Close();

        Assert.Equal("MessageBoxForm: Save?", dialogs[0]);
        Assert.False(m_Form.IsDisposed);
        Assert.Single(Rows());
    }

    [Fact]
    public void APositionEditShownRoundedMakesNewAsk()
    {
        AddCameras(1);
        // Saving first makes the configuration unedited, so only the later Position edit can make
        // New ask.
        m_Form.SaveConfiguration(Path.Combine(m_Dir, "layout.mvb"));
        SelectRow(0);
        // 3.25 is displayed with one decimal, yet the edit must still count as a change.
        Edit("Position", "(1, 2, 3.25)");
        List<string> dialogs = AnswerDialogs(null, "Cancel");

        Click("mnuNewConfig");

        // Exactly one dialog: after Cancel no file dialog follows and the camera stays.
        Assert.Equal(new[] { "MessageBoxForm: Save?" }, dialogs);
        Assert.Single(Rows());
    }

    [Fact]
    public void AddAndRemoveButtonsChangeTheCameras()
    {
        AddCameras(3);
        // New cameras are numbered from 1 and start as EAGLE.
        Assert.Equal(new[] { "1 EAGLE", "2 EAGLE", "3 EAGLE" }, Rows());

        SelectRow(1);
        Click("btnRemove");

        // The remaining rows are renumbered 1 and 2 rather than keeping 3.
        Assert.Equal(new[] { "1 EAGLE", "2 EAGLE" }, Rows());
        Assert.Equal(2, CortexDLL.Project_GetNumberOfCameras());
        // The removed row's index is selected again, now the last row; removing it leaves one.
        Assert.True(Grid.Rows[1].Selected);

        Click("btnRemove");
        Assert.Equal(new[] { "1 EAGLE" }, Rows());
    }

    [Fact]
    public void RemovingTwoSelectedCamerasLeavesTheThird()
    {
        AddCameras(3);
        SelectRow(0);
        // Row 0 stays current while row 2 joins the selection, which makes a selection of two.
        Grid.Rows[2].Selected = true;

        Click("btnRemove");

        Assert.Equal(new[] { "1 EAGLE" }, Rows());
        Assert.Equal(1, CortexDLL.Project_GetNumberOfCameras());
    }

    [Fact]
    public void EditingTheSelectedCamerasInThePropertyGridReachesTheEngine()
    {
        AddCameras(2);
        SelectRow(1);

        Edit("Type", "HAWK");
        Edit("FocalLength", "12.5");
        Edit("Position", "(1.5, -2.26, 3)");
        Edit("Rotation", "(10, 20, -30.04)");

        // Grid row 1 is engine camera 1: the engine counts from 0 while the grid shows numbers
        // from 1, and camera 0 keeps type 0.
        Assert.Equal((int)CameraProperties.CameraType.HAWK, CortexDLL.Camera_GetType(1));
        Assert.Equal(0, CortexDLL.Camera_GetType(0));
        Assert.Equal("12.5", Shown("FocalLength"));
        // The grid shows one decimal, rounded half up for negative values too.
        Assert.Equal("(1.5, -2.3, 3)", Shown("Position"));
        Assert.Equal("(10, 20, -30)", Shown("Rotation"));
        var pose = new double[6];
        CortexDLL.Camera_GetPosition(1, pose);
        // The engine keeps full precision; the rounding in the grid never reaches the pose, which
        // holds three position values and then three rotation values.
        Assert.Equal(new[] { 1.5, -2.26, 3, 10, 20, -30.04 }, pose);
    }

    [Fact]
    public void VolumeBoundsInputsSetTheEngineBounds()
    {
        var inputs = new[] { "m_MinX", "m_MaxX", "m_MinY", "m_MaxY", "m_MinZ", "m_MaxZ" };
        var values = new[] { -1000.5, 1000, -2000, 2000, 10, 3000 };
        for (int i = 0; i < 6; i++)
            Get<DevComponents.Editors.DoubleInput>(inputs[i]).Value = values[i];

        // Compared as floats because the engine holds the bounds as floats; every value here,
        // -1000.5 included, is exact in float.
        Assert.Equal(values.Select(v => (float)v), EngineBounds());
    }

    [Fact]
    public void DisplaySwitchesAndTheFovSliderReachTheEngine()
    {
        Get<CheckBox>("m_cbShowFOV").Checked = true;
        Get<CheckBox>("m_cbShowCoverage").Checked = true;
        Get<CheckBox>("m_cbShowVolume").Checked = true;
        // The minimum camera count for the coverage display and the field-of-view depth are set
        // directly on their controls.
        Get<NumericUpDown>("m_udNumCameras").Value = 5;
        Get<DevComponents.DotNetBar.Controls.Slider>("m_sliderFOVDistance").Value = 7500;

        Assert.Equal(1, CortexDLL.MainDisplay_GetDrawingFieldOfView());
        Assert.Equal(1, CortexDLL.MainDisplay_GetDrawingCameraCoverage());
        Assert.Equal(5, CortexDLL.MainDisplay_GetShowCameraCoverageMinCameras());
        Assert.Equal(7500, CortexDLL.MainDisplay_GetDrawingFieldOfViewDepth());

        Get<CheckBox>("m_cbShowFOV").Checked = false;
        // Unchecking sends 0, so the switch works in both directions.
        Assert.Equal(0, CortexDLL.MainDisplay_GetDrawingFieldOfView());
    }

    [Fact]
    public void SavedConfigurationOpensWithItsCamerasAndBounds()
    {
        string file = Path.Combine(m_Dir, "layout.mvb");
        AddCameras(2);
        SelectRow(0);
        Edit("Type", "OWL");
        Edit("FocalLength", "8");
        Edit("Position", "(100, -200.5, 300)");
        Edit("Rotation", "(0, 90, 180)");
        Get<DevComponents.Editors.DoubleInput>("m_MinX").Value = -4321;
        m_Form.SaveConfiguration(file);

        Click("mnuNewConfig");
        // MinX is zeroed after New, so only the opened file can bring back -4321.
        Get<DevComponents.Editors.DoubleInput>("m_MinX").Value = 0;
        m_Form.OpenConfiguration(file);

        // Camera order and camera 0's edits survive the save and reopen; the second camera keeps
        // its defaults.
        Assert.Equal(new[] { "1 OWL", "2 EAGLE" }, Rows());
        Assert.Equal((int)CameraProperties.CameraType.OWL, CortexDLL.Camera_GetType(0));
        Assert.Equal(8f, CortexDLL.Camera_GetFocalLength(0));
        var pose = new double[6];
        CortexDLL.Camera_GetPosition(0, pose);
        Assert.Equal(new[] { 100, -200.5, 300, 0, 90, 180 }, pose);
        // The bound is restored both in the input and in the engine.
        Assert.Equal(-4321, Get<DevComponents.Editors.DoubleInput>("m_MinX").Value);
        Assert.Equal(-4321f, EngineBounds()[0]);
    }

    [Fact]
    public void ConfigurationSavedUnderADecimalCommaCultureOpensWithItsBoundsAndPose()
    {
        string file = Path.Combine(m_Dir, "layout.mvb");
        AddCameras(1);
        SelectRow(0);
        Edit("Position", "(100, -200.5, 300)");
        Get<DevComponents.Editors.DoubleInput>("m_MinX").Value = -4321.5;
        var culture = System.Threading.Thread.CurrentThread.CurrentCulture;
        // Save and open both run where the decimal separator is a comma, and the fractions -200.5
        // and -4321.5 must come back intact.
        System.Threading.Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
        try
        {
            m_Form.SaveConfiguration(file);
            Click("mnuNewConfig");
            Get<DevComponents.Editors.DoubleInput>("m_MinX").Value = 0;
            m_Form.OpenConfiguration(file);
        }
        finally
        {
            // Restored in finally so code that runs later on this thread is not left under de-DE.
            System.Threading.Thread.CurrentThread.CurrentCulture = culture;
        }

        var pose = new double[6];
        CortexDLL.Camera_GetPosition(0, pose);
        // Only Position was edited, so the three rotation values stay 0.
        Assert.Equal(new double[] { 100, -200.5, 300, 0, 0, 0 }, pose);
        Assert.Equal(-4321.5f, EngineBounds()[0]);
    }

    [Fact]
    public void SaveAsWritesTheChosenFileAndSaveThenWritesItAgain()
    {
        string file = Path.Combine(m_Dir, "chosen.mvb");
        AddCameras(1);
        List<string> dialogs = AnswerDialogs(file);

        Click("mnuSaveConfig");

        // With no file name yet, Save shows the file dialog once.
        Assert.Single(dialogs);
        Assert.Contains("<Setting name=\"Type\" value=\"EAGLE\" />", File.ReadAllText(file));

        AddCameras(1);
        Click("mnuSaveConfig");
        // The second Save writes to the chosen file without asking again.
        Assert.Single(dialogs);
        // Splitting on "<Camera>" gives one more piece than there are occurrences, so 2 means both
        // cameras were written.
        Assert.Equal(2, File.ReadAllText(file).Split(new[] { "<Camera>" }, StringSplitOptions.None).Length - 1);
    }

    [Fact]
    public void ImportSetupReplacesTheCamerasWithTheEngines()
    {
        string file = Path.Combine(m_Dir, "setup.cal");
        // The file exists so the open dialog, which by default requires an existing file, accepts
        // it.
        File.WriteAllText(file, "");
        AddCameras(2);
        // The scene file is set in the engine before the import, and the combo box is expected to
        // show it afterwards.
        CortexDLL.SceneControl_SetFile("studio.fbx");
        List<string> dialogs = AnswerDialogs(file);

        Click("mnuImportSetup");

        Assert.Single(dialogs);
        Assert.Equal("studio.fbx", Get<ComboBox>("cbSceneFile").Text);
        // The stand-in engine loads no cameras from a setup file.
        Assert.Empty(Rows());
        Assert.False(Get<ToolStripMenuItem>("mnuExportSetup").Visible);
    }

    [Fact]
    public void ToolsMenuMovesTheGizmoBetweenPositionRotationAndNone()
    {
        AddCameras(2);
        SelectRow(1);

        Click("mnuTranslateCamera");
        Assert.Equal("Position", Properties.SelectedGridItem.Label);
        int translate = Get<int>("m_iGizmoIndex");
        // A nonzero index marks an active gizmo, and 0 means none, as checked below.
        Assert.NotEqual(0, translate);

        Click("mnuRotateCamera");
        Assert.Equal("Rotation", Properties.SelectedGridItem.Label);
        Assert.NotEqual(translate, Get<int>("m_iGizmoIndex"));

        Click("mnuCloseGizmos");
        // With no gizmo, the grid moves its selection to the Index row.
        Assert.Equal("Index", Properties.SelectedGridItem.Label);
        Assert.Equal(0, Get<int>("m_iGizmoIndex"));
    }

    [Fact]
    public void OpeningAFileThatIsNotAConfigReportsItAndKeepsRunning()
    {
        string file = Path.Combine(m_Dir, "notes.mvb");
        File.WriteAllText(file, "not a configuration");
        // The bounds edit makes the configuration edited, so Open first asks to save, which "No"
        // answers.
        Get<DevComponents.Editors.DoubleInput>("m_MaxY").Value = 2500;
        List<string> dialogs = AnswerDialogs(file, "No");

        Click("mnuOpenConfig");

        // The unsaved bounds edit is not saved, then the file is chosen and its error shown.
        Assert.Equal(3, dialogs.Count);
        Assert.StartsWith("MessageBoxForm", dialogs[2]);
        Assert.False(m_Form.IsDisposed);
        Assert.Empty(Rows());
        // The failed open keeps the earlier bound and camera list, and the form still adds cameras
        // afterwards.
        Assert.Equal(2500, Get<DevComponents.Editors.DoubleInput>("m_MaxY").Value);
        AddCameras(1);
        Assert.Single(Rows());
    }

    [Fact]
    public void SaveAfterAFailedOpenAsksForAFileNameInsteadOfOverwriting()
    {
        string file = Path.Combine(m_Dir, "notes.mvb"), named = Path.Combine(m_Dir, "named.mvb");
        File.WriteAllText(file, "not a configuration");
        List<string> dialogs = AnswerDialogs(named);

        // Opened directly, so the only dialog from this call is the failed open's message.
        m_Form.OpenConfiguration(file);
        Click("mnuSaveConfig");

        // The second dialog is the file dialog shown by Save, which receives named.mvb.
        Assert.Equal(2, dialogs.Count);
        // The unreadable file is left untouched instead of being overwritten.
        Assert.Equal("not a configuration", File.ReadAllText(file));
        Assert.True(File.Exists(named));
    }

    [Fact]
    public void SaveAfterAFailedOpenLeavesThePreviousFileAsItWas()
    {
        string layout = Path.Combine(m_Dir, "layout.mvb"), file = Path.Combine(m_Dir, "notes.mvb");
        File.WriteAllText(file, "not a configuration");
        AddCameras(1);
        m_Form.SaveConfiguration(layout);
        string saved = File.ReadAllText(layout);
        // The save dialog gets another name, so any write to layout.mvb would have to come from
        // Save itself.
        AnswerDialogs(Path.Combine(m_Dir, "named.mvb"));

        m_Form.OpenConfiguration(file);
        Click("mnuSaveConfig");

        // The earlier file keeps its saved content after the failed open and the Save.
        Assert.Equal(saved, File.ReadAllText(layout));
    }
}
