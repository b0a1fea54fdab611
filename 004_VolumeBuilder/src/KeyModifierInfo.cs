using System.Windows.Forms;

namespace VolumeBuilder
{
    /// <summary>
    /// Snapshot of Alt and Ctrl taken in the constructor. The properties never read the keyboard
    /// again.
    /// </summary>
    class KeyModifierInfo
    {
        public bool Alt { get; private set; }
        public bool Ctrl { get; private set; }
        public KeyModifierInfo()
        {
            Keys keys = Control.ModifierKeys;
            Alt = (keys & Keys.Alt) == Keys.Alt;
            Ctrl = (keys & Keys.Control) == Keys.Control;
        }
    }
}
