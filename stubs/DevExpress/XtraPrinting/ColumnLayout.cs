// Stand-in for DevExpress.XtraPrinting.ColumnLayout: the order in which a multi-column band fills its columns.
namespace DevExpress.XtraPrinting
{
    public enum ColumnLayout
    {
        DownThenAcross,
        AcrossThenDown
    }
}
