// Stand-in for C1.Win.C1Input.VisualStyle.
namespace C1.Win.C1Input
{
    public enum VisualStyle { Custom, System, Office2007, Office2007Blue, Office2007Silver, Office2007Black, Office2010Blue, Office2010Silver, Office2010Black, Office2013, Office2013Blue, Metro, Office2003 }
}
