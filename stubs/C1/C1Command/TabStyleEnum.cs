// Stand-in for C1.Win.C1Command.TabStyleEnum.
namespace C1.Win.C1Command
{
    public enum TabStyleEnum { Default, Classic, Rounded, Sloping, Office2003, Office2007, Office2010, Word2007, VS2008, OneNote, ExcelLike, OfficeOutlook, VS2005, VS2005Document, VisualStudio, Campaign, Office2003WithOutRounding }
}
