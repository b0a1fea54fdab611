// Stand-in for the file-dialog extender's FileDialogControlBase (with AddonWindowLocation and the
// Win32Types enums): a UserControl of extra options. ShowDialog shows it in a window beside a file
// name box, opens its OpenFileDialog or SaveFileDialog (per FileDlgType), raises FileNameChanged for
// each name chosen or typed, and on OK hands the chosen file back in FileDlgFileName.
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace FileDialogExtenders
{
    /// <summary>Where the extra options stand: right of the file part, or below it.</summary>
    public enum AddonWindowLocation { WindowRightOfDialog, BottomLefOfParentForm }

    public delegate void PathChangedEventHandler(IWin32Window sender, string filePath);

    public class FileDialogControlBase : UserControl
    {
        public static class Win32Types
        {
            public enum FolderViewMode { fvm_Tiles }
            public enum FileDialogType { FileOpen, SaveFileDialog }
        }

        public string FileDlgCaption { get; set; } = "";
        public bool FileDlgCheckFileExists { get; set; } = true;
        public string FileDlgDefaultExt { get; set; } = "";
        public Win32Types.FolderViewMode FileDlgDefaultViewMode { get; set; }
        public string FileDlgFileName { get; set; } = "";
        public string FileDlgFilter { get; set; } = "";
        public string FileDlgOkCaption { get; set; }
        public bool FileDlgShowHelp { get; set; }
        public AddonWindowLocation FileDlgStartLocation { get; set; }
        public Win32Types.FileDialogType FileDlgType { get; set; }

        public event PathChangedEventHandler FileNameChanged;

        public DialogResult ShowDialog() => ShowDialog(null);

        /// <summary>
        /// Unlike the real extender, which places this control inside the native Windows file
        /// dialog, this stub hosts the control in its own form beside a file name box and opens a
        /// standard OpenFileDialog or SaveFileDialog from there. That dialog opens as soon as the
        /// form is shown. Cancelling that first pick cancels the whole call, while a later Browse
        /// that is cancelled keeps the form open.
        /// </summary>
        public DialogResult ShowDialog(IWin32Window owner)
        {
            bool save = FileDlgType == Win32Types.FileDialogType.SaveFileDialog;
            bool right = FileDlgStartLocation == AddonWindowLocation.WindowRightOfDialog;
            var name = new TextBox { Text = FileDlgFileName ?? "", Location = new Point(8, 26), Width = 284, Anchor = AnchorStyles.Left | AnchorStyles.Top | AnchorStyles.Right };
            var browse = new Button { Text = "Browse...", Location = new Point(8, 54), Width = 90 };
            var ok = new Button { Text = FileDlgOkCaption ?? (save ? "Save" : "Open"), Location = new Point(136, 54), Width = 75 };
            var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new Point(217, 54), Width = 75 };
            var filePart = new Panel { Dock = right ? DockStyle.Left : DockStyle.Top, Width = 300, Height = 86 };
            filePart.Controls.AddRange(new Control[] { new Label { Text = "File name:", Location = new Point(8, 6), AutoSize = true }, name, browse, ok, cancel });

            using (var host = new Form
            {
                Text = FileDlgCaption, StartPosition = FormStartPosition.CenterParent, ShowInTaskbar = false,
                MinimizeBox = false, MaximizeBox = false, AcceptButton = ok, CancelButton = cancel,
                ClientSize = right ? new Size(Width + filePart.Width, Math.Max(Height, filePart.Height))
                                   : new Size(Math.Max(Width, filePart.Width), Height + filePart.Height),
            })
            {
                DockStyle dock = Dock;
                Dock = DockStyle.Fill;
                host.Controls.Add(this);
                host.Controls.Add(filePart);

                name.TextChanged += (s, e) => { FileDlgFileName = name.Text; FileNameChanged?.Invoke(this, name.Text); };
                bool first = true;
                EventHandler pick = (s, e) =>
                {
                    string chosen = Browse(host, name.Text, save);
                    if (chosen != null) name.Text = chosen;
                    else if (first) host.DialogResult = DialogResult.Cancel;
                    first = false;
                };
                browse.Click += pick;
                host.Shown += pick;
                ok.Click += (s, e) =>
                {
                    string file = name.Text;
                    if (file.Length == 0 || file.IndexOfAny(new[] { '*', '?' }) >= 0) return;
                    if (!save && FileDlgCheckFileExists && !File.Exists(file))
                    {
                        MessageBox.Show(host, file + "\nFile not found.", FileDlgCaption);
                        return;
                    }
                    host.DialogResult = DialogResult.OK;
                };

                DialogResult result = host.ShowDialog(owner);
                host.Controls.Remove(this);
                Dock = dock;
                if (result == DialogResult.OK) FileDlgFileName = name.Text;
                return result;
            }
        }

        /// <summary>Shows the file dialog, starting from the folder and name in current; Nothing if cancelled.</summary>
        private string Browse(IWin32Window owner, string current, bool save)
        {
            using (FileDialog dlg = save ? (FileDialog)new SaveFileDialog() : new OpenFileDialog())
            {
                dlg.Title = FileDlgCaption;
                dlg.Filter = FileDlgFilter;
                dlg.DefaultExt = (FileDlgDefaultExt ?? "").Trim('"');
                dlg.CheckFileExists = FileDlgCheckFileExists;
                dlg.ShowHelp = FileDlgShowHelp;
                if (current.Length > 0)
                {
                    string dir = Path.GetDirectoryName(current);
                    if (!string.IsNullOrEmpty(dir) && Directory.Exists(dir)) dlg.InitialDirectory = dir;
                    if (current.IndexOfAny(new[] { '*', '?' }) < 0) dlg.FileName = Path.GetFileName(current);
                }
                return dlg.ShowDialog(owner) == DialogResult.OK ? dlg.FileName : null;
            }
        }
    }
}
