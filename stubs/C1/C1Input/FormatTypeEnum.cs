// Stand-in for the C1.Win.C1Input.FormatTypeEnum values the project sets: how an input box
// formats its value.
namespace C1.Win.C1Input
{
    public enum FormatTypeEnum { DefaultFormat, CustomFormat, ShortDate, LongDate, GeneralNumber }
}
