// Stand-in for C1.Win.C1Input.NumericInputKeyFlags: the keys a numeric input box takes, kept as set.
namespace C1.Win.C1Input
{
    [System.Flags]
    public enum NumericInputKeyFlags
    {
        None = 0, F9 = 1, Minus = 2, Plus = 4, Decimal = 8, X = 16,
        Back = 32, Delete = 64, Home = 128, End = 256, Left = 512, Right = 1024, Up = 2048, Down = 4096,
        All = 8191
    }
}
