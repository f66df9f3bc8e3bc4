// Stand-in for C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum: the border drawn round the grid.
namespace C1.Win.C1FlexGrid.Util.BaseControls
{
    public enum BorderStyleEnum { None, FixedSingle, Fixed3D, Light3D, XpThemes }
}
