// Stand-in for C1.Win.C1List.DropdownPositionEnum.
namespace C1.Win.C1List
{
    public enum DropdownPositionEnum { Default, LeftDown, RightDown, LeftUp, RightUp, AbsoluteLeft, LeftBelow, Automatic, Left }
}
