// Stand-in for C1.Win.C1List.ComboStyleEnum.
namespace C1.Win.C1List
{
    public enum ComboStyleEnum { DropdownCombo, SimpleCombo, DropdownList }
}
