using System.Windows.Forms;

namespace VolumeBuilder
{
    /// <summary>
    /// Snapshot of Alt, Ctrl and Shift taken in the constructor. The properties never read the
    /// keyboard again.
    /// </summary>
    class KeyModifierInfo
    {
        public bool Alt { get; private set; }
        public bool Ctrl { get; private set; }
        public bool Shift { get; private set; }
        public KeyModifierInfo()
        {
            Keys keys = Control.ModifierKeys;
            Alt = (keys & Keys.Alt) == Keys.Alt;
            Ctrl = (keys & Keys.Control) == Keys.Control;
            Shift = (keys & Keys.Shift) == Keys.Shift;
        }
    }
}
