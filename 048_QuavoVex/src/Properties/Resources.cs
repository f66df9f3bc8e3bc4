using System.Drawing;

namespace QuavoVex.Properties
{
    /// <summary>
    /// The images of the sender's buttons and result grid. The pictures themselves are not part of
    /// the sources: each one is a blank placeholder.
    /// </summary>
    internal static class Resources
    {
        private static Bitmap Blank() => new Bitmap(16, 16);

        internal static Bitmap book_open => Blank();

        internal static Bitmap cross => Blank();

        internal static Bitmap disk => Blank();

        internal static Bitmap email => Blank();

        internal static Bitmap enviado => Blank();

        internal static Bitmap nao_enviado => Blank();

        internal static Bitmap novolote => Blank();

        internal static Bitmap page_find => Blank();

        internal static Bitmap pdf => Blank();

        internal static Bitmap printer => Blank();

        internal static Bitmap script_code => Blank();

        internal static Bitmap server_connect => Blank();
    }
}
