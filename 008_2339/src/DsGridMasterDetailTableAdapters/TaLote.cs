namespace _2339.DsGridMasterDetailTableAdapters
{
    /// <summary>The lots already given to the items of every order, oldest expiry first, under
    /// the names the lot level's columns read, with the lot's manufacturing date.</summary>
    public class TaLote : TaConsulta
    {
        public const string Sql =
            "SELECT I.EMPRESA, I.FILIAL, I.PEDIDO, I.PRODUTO, I.QTDE, I.LOTE_ESTOQUE LOTE, L.FABRICACAO, I.LOTE_VALIDADE VALIDADE\n" +
            "  FROM COML_PEDIDO_ITENS I\n" +
            "  LEFT JOIN ESTO_LOTE L ON L.EMPRESA = I.EMPRESA AND L.FILIAL = I.FILIAL AND L.PRODUTO = I.PRODUTO AND L.LOTE = I.LOTE_ESTOQUE\n" +
            " WHERE I.LOTE_ESTOQUE IS NOT NULL\n" +
            " ORDER BY I.LOTE_VALIDADE";

        public virtual int FillLote(DsGridMasterDetail.TdLoteDataTable dataTable) => Fill(dataTable, Sql);
    }
}
