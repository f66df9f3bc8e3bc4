namespace _2339.DsGridMasterDetailTableAdapters
{
    /// <summary>
    /// The open orders and quotes of a company and branch issued in a period, with their customer,
    /// delivery city, item quantity and LOTECOMP, "1" once every item has its lot. A customer or
    /// order of "-1" takes all; a type of 0 takes orders (types 0 and 2), -1 every type.
    /// </summary>
    public class TaPedido : TaConsulta
    {
        public const string Sql =
            "SELECT P.EMPRESA, P.FILIAL, P.PEDIDO, P.EMISSAO, P.CLIENTE, C.NOME, P.SITUACAO, C.ENDERECO_ENT, C.BAIRRO_ENT,\n" +
            "       C.CIDADE_ENT, CI.DESCRICAO, E.SIGLA, C.CEP_ENT, P.VALOR, P.TIPO_PEDIDO,\n" +
            "       (SELECT SUM(I.QTDE) FROM COML_PEDIDO_ITENS I\n" +
            "         WHERE I.EMPRESA = P.EMPRESA AND I.FILIAL = P.FILIAL AND I.PEDIDO = P.PEDIDO) QTDE,\n" +
            "       CASE WHEN EXISTS (SELECT 1 FROM COML_PEDIDO_ITENS I\n" +
            "                          WHERE I.EMPRESA = P.EMPRESA AND I.FILIAL = P.FILIAL AND I.PEDIDO = P.PEDIDO\n" +
            "                            AND I.LOTE_ESTOQUE IS NULL) THEN '0' ELSE '1' END LOTECOMP\n" +
            "  FROM COML_PEDIDO P, V_COML_CLIENTE C, SIST_CIDADE CI, SIST_ESTADO E\n" +
            " WHERE C.CODIGO = P.CLIENTE\n" +
            "   AND CI.CODIGO(+) = C.CIDADE_ENT\n" +
            "   AND E.CODIGO(+) = CI.ESTADO\n" +
            "   AND P.EMPRESA = :P_EMPRESA\n" +
            "   AND P.FILIAL = :P_FILIAL\n" +
            "   AND (P.CLIENTE = :P_CLIENTE OR :P_CLIENTE_TODOS = '-1')\n" +
            "   AND (P.PEDIDO = :P_PEDIDO OR :P_PEDIDO_TODOS = '-1')\n" +
            "   AND P.EMISSAO BETWEEN :P_DATAINI AND :P_DATAFIM\n" +
            "   AND P.TIPO_VENDA IN ('O','P')\n" +
            "   AND P.SITUACAO = 0\n" +
            "   AND (P.TIPO_PEDIDO = :P_TIPO OR (:P_TIPO = 0 AND P.TIPO_PEDIDO = 2) OR :P_TIPO = -1)\n" +
            " ORDER BY P.PEDIDO";

        public virtual int FillPedido(DsGridMasterDetail.TdPedidoDataTable dataTable, decimal P_EMPRESA, decimal P_FILIAL,
            decimal P_CLIENTE, string P_CLIENTE_TODOS, string P_PEDIDO, string P_PEDIDO_TODOS, string P_DATAINI, string P_DATAFIM, decimal P_TIPO) =>
            Fill(dataTable, Sql, (":P_EMPRESA", P_EMPRESA), (":P_FILIAL", P_FILIAL), (":P_CLIENTE", P_CLIENTE),
                (":P_CLIENTE_TODOS", P_CLIENTE_TODOS), (":P_PEDIDO", P_PEDIDO), (":P_PEDIDO_TODOS", P_PEDIDO_TODOS),
                (":P_DATAINI", P_DATAINI), (":P_DATAFIM", P_DATAFIM), (":P_TIPO", P_TIPO));
    }
}
