// Stand-in for C1.Win.C1InputPanel.InputNavigatorItems: the buttons a data navigator shows.
namespace C1.Win.C1InputPanel
{
    [System.Flags]
    public enum InputNavigatorItems
    {
        None = 0,
        First = 1, MoveFirst = 1,
        Previous = 2, MovePrevious = 2,
        Position = 4,
        CountLabel = 8,
        Next = 16, MoveNext = 16,
        Last = 32, MoveLast = 32,
        AddNew = 64,
        Delete = 128,
        Apply = 256,
        Cancel = 512,
        Default = 1023,
        Add = 64,
        All = 1023,
        Current = 4,
        Details = 1024,
        Count = 8,
        Navigators = 51,
        BackForward = 18,
        AddNewButton = 64,
        DeleteButton = 128,
        Save = 256,
        Edit = 2048,
        PositionStatus = 4096
    }
}
