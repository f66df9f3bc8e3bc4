// Stand-in for the namespaces NFe_Util_2G._2007._07 and ._Cancelamento (the 2007 layout's classes),
// which the project imports and takes nothing from.
namespace NFe_Util_2G._2007._07._Cancelamento
{
    internal static class Cancelamento
    {
    }
}
