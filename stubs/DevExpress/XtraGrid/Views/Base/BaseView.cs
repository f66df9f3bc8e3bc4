// Stand-in for DevExpress.XtraGrid.Views.Base.BaseView: a view of a GridControl's data; the grid
// shows its main view.
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraGrid.Views.Base
{
    public partial class BaseView : Component, ISupportInitialize
    {
        private GridControl gridControl;

        public string Name { get; set; }

        public GridControl GridControl
        {
            get => gridControl;
            set
            {
                gridControl = value;
                gridControl?.Rebuild();
            }
        }

        /// <summary>Raised as the mouse moves over the grid while this is its main view.</summary>
        public event MouseEventHandler MouseMove;

        internal void RaiseMouseMove(MouseEventArgs e) => MouseMove?.Invoke(this, e);

        public void BeginInit() { }

        public void EndInit() => gridControl?.Rebuild();
    }
}
