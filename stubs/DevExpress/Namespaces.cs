// Part of the DevExpress stand-in, no DevExpress type: namespaces that the project's files import
// without using any of their types. Each holds one internal marker, so that the imports compile.
namespace DevExpress.XtraGrid.Views.BandedGrid { internal static class Imported { } }
namespace DevExpress.XtraGrid.Views.Layout { internal static class Imported { } }
namespace DevExpress.XtraGrid.Views.Layout.ViewInfo { internal static class Imported { } }
namespace DevExpress.XtraGrid.GroupSummaryEditor { internal static class Imported { } }
namespace DevExpress.XtraGrid.Export { internal static class Imported { } }
namespace DevExpress.XtraGrid.Repository { internal static class Imported { } }
namespace DevExpress.XtraEditors.Filtering { internal static class Imported { } }
namespace DevExpress.XtraPrintingLinks { internal static class Imported { } }
namespace DevExpress.XtraPrinting.Preview { internal static class Imported { } }
namespace DevExpress.DataProcessing { internal static class Imported { } }
namespace DevExpress.DataAccess.Sql.DataApi { internal static class Imported { } }
namespace DevExpress.XtraReports.UI { internal static class Imported { } }
