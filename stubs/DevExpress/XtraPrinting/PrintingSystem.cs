// Stand-in for DevExpress.XtraPrinting.PrintingSystem: the document a print link builds; the
// stand-in link prints through the framework's PrintDocument.
namespace DevExpress.XtraPrinting
{
    public class PrintingSystem
    {
    }
}
