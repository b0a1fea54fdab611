/*
 * Starts the WinForms application around one MainForm kept in a static field, and offers shared
 * helpers for path building, error dialogs and rounding.
 */
using System;
using System.Windows.Forms;
using System.IO;

namespace VolumeBuilder
{
    static class Program
    {
        public static MainForm g_Main;

        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main()
        {
            // Both rendering settings must be applied before any window is created, which is why
            // they come before the form is built.
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            // Stored before Run so other code can reach the main form, for example as the owner of
            // the UnexpectedError dialog.
            g_Main = new MainForm();
            Application.Run(g_Main);
        }

        #region Common Functions

        /// <summary>
        /// A trailing separator is appended so callers can concatenate a file name directly.
        /// </summary>
        public static string GetExePath() { return Path.GetDirectoryName(Application.ExecutablePath) + Path.DirectorySeparatorChar; }

        public static string GetAppDataPath() { return Application.CommonAppDataPath + Path.DirectorySeparatorChar; }

        public static void UnexpectedError(string Message)
        {
            string errstr = "Unexpected Error: " + Message + ".  Contact Northwind Support.";
            MessageBox.Show(g_Main, "Error: " + errstr, "Unexpected Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
        }

        public static float RoundToDecimalPlaces(float Value, int NumDecimalPlaces)
        {
            // The count of places becomes a scale factor, e.g. 2 places gives 100.
            int powerOf10 = (int)Math.Pow(10, NumDecimalPlaces);
            // Adding 0.5 before flooring rounds halves up, e.g. 1.236 with 2 places: 123.6 +
            // 0.5 = 124.1, floored to 124, giving 1.24; -1.26 with 1 place gives -1.3.
            return (float)Math.Floor(0.5 + powerOf10 * Value) / powerOf10;
        }
        public static double RoundToDecimalPlaces(double Value, int NumDecimalPlaces)
        {
            int powerOf10 = (int)Math.Pow(10, NumDecimalPlaces);
            // Same halves-up rounding in double precision; halves move toward positive infinity,
            // so 2.5 with 0 places gives 3 but -2.5 gives -2.
            return Math.Floor(0.5 + powerOf10 * Value) / powerOf10;
        }

        #endregion

    }
}
