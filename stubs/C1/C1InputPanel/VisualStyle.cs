// Stand-in for C1.Win.C1InputPanel.VisualStyle.
namespace C1.Win.C1InputPanel
{
    public enum VisualStyle { Custom, System, Office2007Blue, Office2007Silver, Office2007Black, Office2010Blue, Office2010Silver, Office2010Black, Office2003, Office2007, Money }
}
