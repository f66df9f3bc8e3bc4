// Stand-in for DevExpress.XtraGrid.Blending.XtraGridBlending, the grid's translucency component.
// No form places one; it stands so that the namespace that 2433 imports exists.
using System.ComponentModel;

namespace DevExpress.XtraGrid.Blending
{
    public class XtraGridBlending : Component
    {
    }
}
