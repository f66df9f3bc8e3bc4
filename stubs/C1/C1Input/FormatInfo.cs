// Stand-in for C1.Win.C1Input.FormatInfo: how an input box shows or edits its value, kept as set.
namespace C1.Win.C1Input
{
    public class FormatInfo
    {
        public FormatTypeEnum FormatType { get; set; }
        public string CustomFormat { get; set; } = "";
        public FormatInfoInheritFlags Inherit { get; set; }
    }
}
