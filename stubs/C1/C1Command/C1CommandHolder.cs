// Stand-in for C1.Win.C1Command.C1CommandHolder: the component that holds a form's commands; it
// keeps the form it is given.
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.C1Command
{
    public class C1CommandHolder : Component, ISupportInitialize
    {
        public Control Owner { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
