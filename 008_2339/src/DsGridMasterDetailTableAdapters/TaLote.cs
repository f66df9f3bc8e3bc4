namespace _2339.DsGridMasterDetailTableAdapters
{
    /// <summary>The lots already given to the items of every order, oldest expiry first.</summary>
    public class TaLote : TaConsulta
    {
        public const string Sql =
            "SELECT EMPRESA, FILIAL, PEDIDO, PRODUTO, QTDE, LOTE_ESTOQUE, LOTE_VALIDADE\n" +
            "  FROM COML_PEDIDO_ITENS\n" +
            " WHERE LOTE_ESTOQUE IS NOT NULL\n" +
            " ORDER BY LOTE_VALIDADE";

        public virtual int FillLote(DsGridMasterDetail.TdLoteDataTable dataTable) => Fill(dataTable, Sql);
    }
}
