// Stand-in for DevExpress.Utils.KeyShortcut: the keys that press an editor button, kept as set.
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public class KeyShortcut
    {
        public KeyShortcut(Keys key)
        {
            Key = key;
        }

        public Keys Key { get; }
    }
}
