// Stand-in for DevExpress.XtraEditors.IStyleController: what gives an editor its look (a layout
// control); the stand-in draws every editor in the plain Windows Forms look.
namespace DevExpress.XtraEditors
{
    public interface IStyleController
    {
    }
}
