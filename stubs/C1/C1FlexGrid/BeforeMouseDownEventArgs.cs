// Stand-in for C1.Win.C1FlexGrid.BeforeMouseDownEventArgs and its handler: a click of the mouse
// on the grid before the grid acts on it; Cancel keeps the grid from acting.
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public delegate void BeforeMouseDownEventHandler(object sender, BeforeMouseDownEventArgs e);

    public class BeforeMouseDownEventArgs : MouseEventArgs
    {
        public BeforeMouseDownEventArgs(MouseButtons button, int clicks, int x, int y, int delta)
            : base(button, clicks, x, y, delta)
        {
        }

        public bool Cancel { get; set; }
    }
}
