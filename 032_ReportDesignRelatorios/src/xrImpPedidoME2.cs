namespace _ReportDesign.Relatorios
{
    /// <summary>
    /// O mesmo pedido de xrImpPedidoME, na via que o xrImpPedidoMEA42 imprime três vezes na folha A4.
    /// </summary>
    public class xrImpPedidoME2 : xrImpPedidoME
    {
    }
}
