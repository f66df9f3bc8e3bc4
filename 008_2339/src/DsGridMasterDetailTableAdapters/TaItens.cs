namespace _2339.DsGridMasterDetailTableAdapters
{
    /// <summary>The items of every order, one row a product: the rows of its lots summed.</summary>
    public class TaItens : TaConsulta
    {
        public const string Sql =
            "SELECT EMPRESA, FILIAL, PEDIDO, PRODUTO, MAX(DESCRICAO) DESCRICAO, SUM(QTDE) QTDE, SUM(VALOR_ITEM) VALOR_ITEM,\n" +
            "       SUM(SALDO) SALDO, SUM(VALOR_DESCONTO) VALOR_DESCONTO, MAX(UNIDADE_VENDA) UNIDADE_VENDA,\n" +
            "       MAX(PRECO_UNITARIO) PRECO_UNITARIO\n" +
            "  FROM COML_PEDIDO_ITENS\n" +
            " GROUP BY EMPRESA, FILIAL, PEDIDO, PRODUTO\n" +
            " ORDER BY EMPRESA, FILIAL, PEDIDO, PRODUTO";

        public virtual int FillItens(DsGridMasterDetail.TdItensDataTable dataTable) => Fill(dataTable, Sql);
    }
}
