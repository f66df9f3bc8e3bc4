// Stand-in for DevExpress.XtraPrinting.PageHeaderFooter: a printed page's header and footer.
namespace DevExpress.XtraPrinting
{
    public class PageHeaderFooter
    {
        public PageHeaderArea Header { get; } = new PageHeaderArea();
        public PageHeaderArea Footer { get; } = new PageHeaderArea();
    }
}
