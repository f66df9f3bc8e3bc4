// Stand-in for DevExpress.XtraEditors.Controls.SpinEventArgs: a spin editor's step up or down.
using System.ComponentModel;

namespace DevExpress.XtraEditors.Controls
{
    public class SpinEventArgs : HandledEventArgs
    {
        public SpinEventArgs(bool isSpinUp)
        {
            IsSpinUp = isSpinUp;
        }

        public bool IsSpinUp { get; }
    }

    public delegate void SpinEventHandler(object sender, SpinEventArgs e);
}
