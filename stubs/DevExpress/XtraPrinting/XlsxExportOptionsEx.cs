// Stand-in for DevExpress.XtraPrinting.XlsxExportOptionsEx: settings of an XLSX export, kept as set.
using DevExpress.Export;

namespace DevExpress.XtraPrinting
{
    public class XlsxExportOptionsEx
    {
        public ExportType ExportType { get; set; }
    }
}
