// Stand-in for DevExpress.LookAndFeel.DefaultLookAndFeel: the component a form drops in to give
// every control one skin; the stand-in controls draw in the plain WinForms style.
using System.ComponentModel;

namespace DevExpress.LookAndFeel
{
    public class DefaultLookAndFeel : Component
    {
        public DefaultLookAndFeel() { }

        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();

        public DefaultLookAndFeel(IContainer container)
        {
            container.Add(this);
        }
    }
}
