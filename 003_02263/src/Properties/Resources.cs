using System.Drawing;

namespace _02263.Properties
{
    /// <summary>
    /// The images of the trip screen's toolbar and buttons. The pictures themselves are not part of
    /// the sources: each one is a blank placeholder.
    /// </summary>
    internal static class Resources
    {
        private static Bitmap Blank() => new Bitmap(16, 16);

        internal static Bitmap _new => Blank();

        internal static Bitmap save => Blank();

        internal static Bitmap search => Blank();

        internal static Bitmap print => Blank();

        internal static Bitmap ok => Blank();

        internal static Bitmap error => Blank();
    }
}
