// Stand-in for C1.Win.C1Command.C1DockingTabPage: a TabPage whose tab can be hidden; a hidden
// page leaves its tab control and comes back at its place when shown again.
using System.Windows.Forms;

namespace C1.Win.C1Command
{
    public class C1DockingTabPage : TabPage
    {
        private TabControl owner;
        private int place;

        public System.Drawing.Color TabBackColor { get; set; }

        /// <summary>Whether this page is the one its tab control shows.</summary>
        public bool IsSelected => Parent is TabControl tabs && tabs.SelectedTab == this;

        public string CaptionText
        {
            get => Text;
            set => Text = value;
        }

        public System.Drawing.Color TabBackColorSelected { get; set; }

        /// <summary>A hidden page stays on its form: its controls bind through its tab control.</summary>
        public override BindingContext BindingContext
        {
            get => owner != null ? owner.BindingContext : base.BindingContext;
            set => base.BindingContext = value;
        }

        public bool TabVisible
        {
            get => owner == null;
            set
            {
                if (!value && owner == null && Parent is TabControl tabs)
                {
                    owner = tabs;
                    place = tabs.TabPages.IndexOf(this);
                    tabs.TabPages.Remove(this);
                }
                else if (value && owner != null)
                {
                    owner.TabPages.Insert(System.Math.Min(place, owner.TabPages.Count), this);
                    owner = null;
                }
            }
        }
    }
}
