// Stand-in for C1.Win.C1Input.C1Button: a button.
using System.Windows.Forms;

namespace C1.Win.C1Input
{
    public class C1Button : Button
    {
        public VisualStyle VisualStyle { get; set; }
        public VisualStyle VisualStyleBaseStyle { get; set; }
    }
}
