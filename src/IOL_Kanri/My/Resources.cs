using System.Drawing;
using System.Resources;

namespace IOL_Kanri.My.Resources
{
    /// <summary>
    /// The program's images, read from Resources.resx.
    /// </summary>
    internal static class Resources
    {
        private static readonly ResourceManager ResourceManager = new ResourceManager("IOL_Kanri.My.Resources", typeof(Resources).Assembly);

        // The clinic's logo: a blank placeholder image.
        internal static Bitmap solnofen
        {
            get { return (Bitmap)ResourceManager.GetObject("solnofen"); }
        }
    }
}
