// Stand-in for C1.Win.C1InputPanel.InputNavigatorClickEventArgs: which button of a data
// navigator was clicked, raised after the navigator has done that button's work.
using System;

namespace C1.Win.C1InputPanel
{
    public enum InputNavigatorButton { MoveFirst, MovePrevious, MoveNext, MoveLast, Add, AddNew = Add, Delete, Apply, Cancel }

    public delegate void InputNavigatorClickEventHandler(object sender, InputNavigatorClickEventArgs e);

    public class InputNavigatorClickEventArgs : EventArgs
    {
        public InputNavigatorClickEventArgs(InputNavigatorButton button)
        {
            Button = button;
        }

        public InputNavigatorButton Button { get; }
    }
}
