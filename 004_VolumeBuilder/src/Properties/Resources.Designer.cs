namespace VolumeBuilder.Properties
{
    using System.Drawing;
    using System.Resources;

    /// <summary>
    /// The images of the main form's Add and Remove buttons (Resources.resx).
    /// </summary>
    internal class Resources
    {
        private static ResourceManager resourceMan;

        internal static ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                    resourceMan = new ResourceManager("VolumeBuilder.Properties.Resources", typeof(Resources).Assembly);
                return resourceMan;
            }
        }

        internal static Bitmap SB_New
        {
            get { return (Bitmap)ResourceManager.GetObject("SB_New"); }
        }

        internal static Bitmap SB_Remove
        {
            get { return (Bitmap)ResourceManager.GetObject("SB_Remove"); }
        }
    }
}
