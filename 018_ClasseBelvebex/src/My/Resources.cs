using System.Drawing;

namespace My.Resources
{
    /// <summary>
    /// The images of the toolbar that TooStripBelvebex builds. The pictures themselves are not part
    /// of the sources: each one is a blank placeholder of the toolbar's image size.
    /// </summary>
    internal static class Resources
    {
        private static Bitmap Blank() => new Bitmap(32, 32);

        internal static Bitmap Novo => Blank();

        internal static Bitmap Lixeira => Blank();

        internal static Bitmap Sair => Blank();

        internal static Bitmap Ajuda => Blank();

        internal static Bitmap Salvar => Blank();

        internal static Bitmap Alterar => Blank();
    }
}
