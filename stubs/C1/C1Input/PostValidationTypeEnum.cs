// Stand-in for C1.Win.C1Input.PostValidationTypeEnum: how an input box checks its value after it is
// parsed, kept as set.
namespace C1.Win.C1Input
{
    public enum PostValidationTypeEnum { ValuesAndIntervals, PostValidatingEvent }
}
