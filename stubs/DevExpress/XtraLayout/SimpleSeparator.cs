// Stand-in for DevExpress.XtraLayout.SimpleSeparator: a layout cell drawn as a separating line;
// the stand-in leaves it empty.
namespace DevExpress.XtraLayout
{
    public class SimpleSeparator : BaseLayoutItem
    {
        public SizeConstraintsType SizeConstraintsType { get; set; }
    }
}
