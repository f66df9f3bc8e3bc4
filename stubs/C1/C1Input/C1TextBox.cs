// Stand-in for C1.Win.C1Input.C1TextBox: a text box; TextDetached (text kept apart from a bound
// value) keeps what is set, as the box binds to no value here.
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.C1Input
{
    public class C1TextBox : TextBox, ISupportInitialize
    {
        public bool TextDetached { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
