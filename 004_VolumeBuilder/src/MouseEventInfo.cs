/*
 * Turns a WinForms mouse event into read-only flags for the left, middle and right buttons, plus
 * the cursor position and a new KeyModifierInfo, all captured once at construction.
 */
using System.Windows.Forms;

namespace VolumeBuilder
{
    class MouseEventInfo
    {
        public bool Left { get; private set; }
        public bool Middle { get; private set; }
        public bool Right { get; private set; }
        public int X { get; private set; }
        public int Y { get; private set; }
        public KeyModifierInfo KeyModifiers { get; private set; }
        public MouseEventInfo(MouseEventArgs arg)
        {
            // Button is a flags value, so each button is tested by masking, and several flags are
            // true together when buttons are pressed at once.
            Left = ((arg.Button & MouseButtons.Left) == MouseButtons.Left);
            Middle = ((arg.Button & MouseButtons.Middle) == MouseButtons.Middle);
            Right = ((arg.Button & MouseButtons.Right) == MouseButtons.Right);
            KeyModifiers = new KeyModifierInfo();
            X = arg.X;
            Y = arg.Y;
        }
        /// <summary>
        /// Only the three tracked buttons count here, so an event raised by the extra side buttons
        /// alone yields false.
        /// </summary>
        private bool HasButton()
        {
            return Left || Middle || Right;
        }
    }
}
