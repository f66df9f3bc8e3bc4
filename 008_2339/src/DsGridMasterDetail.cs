/*
 * Defines the in-memory tables of an order screen with item lots: orders, their items, the lots
 * given to each item, a wide copy of an item row and a product's stock lots. Every table is built
 * by Tabela from alternating column names and types. The constructor adds all five tables, keys
 * the orders on company, branch and order, and links orders to items and items to lots. The
 * relation keys come from Chave and always begin with EMPRESA and FILIAL.
 */
using System;
using System.Data;

namespace _2339
{
    /// <summary>
    /// The orders of the lot screen (TdPedido), their items (TdItens) and the lots already given
    /// to each item (TdLote), joined by the relations the grid's levels name; DataTableCopy holds
    /// the item row copied before the lots are saved, DataTableESTO_LOTE a product's lots in stock.
    /// </summary>
    public class DsGridMasterDetail : DataSet
    {
        /// <summary>
        /// Relation names must be unique within the DataSet.
        /// </summary>
        public const string RelacaoItens = "Itens do Pedido/Orçamento";
        public const string RelacaoLote = "Lote";

        public DsGridMasterDetail()
        {
            DataSetName = "DsGridMasterDetail";
            // The tables are added before the relations, because a relation can only be added when
            // its tables belong to this DataSet. The auto-property initializers have already run
            // here, so the tables exist.
            Tables.Add(TdPedido);
            Tables.Add(TdItens);
            Tables.Add(TdLote);
            Tables.Add(DataTableCopy);
            Tables.Add(DataTableESTO_LOTE);
            // With this key, adding a second order with the same company, branch and order throws
            // a ConstraintException.
            TdPedido.PrimaryKey = new[] { TdPedido.Columns["EMPRESA"], TdPedido.Columns["FILIAL"], TdPedido.Columns["PEDIDO"] };
            // createConstraints is false, so no foreign key is created: items whose order is
            // missing are accepted, and deletes do not cascade.
            Relations.Add(new DataRelation(RelacaoItens, Chave(TdPedido, "PEDIDO"), Chave(TdItens, "PEDIDO"), false));
            // No unique key covers the item side, so two item rows with the same company, branch,
            // order and product both get every matching lot as their children.
            Relations.Add(new DataRelation(RelacaoLote, Chave(TdItens, "PEDIDO", "PRODUTO"), Chave(TdLote, "PEDIDO", "PRODUTO"), false));
        }

        public TdPedidoDataTable TdPedido { get; } = new TdPedidoDataTable();

        public TdItensDataTable TdItens { get; } = new TdItensDataTable();

        public TdLoteDataTable TdLote { get; } = new TdLoteDataTable();

        public DataTableCopyDataTable DataTableCopy { get; } = new DataTableCopyDataTable();

        public DataTableESTO_LOTEDataTable DataTableESTO_LOTE { get; } = new DataTableESTO_LOTEDataTable();

        /// <summary>
        /// Builds EMPRESA and FILIAL followed by the columns named. For example, Chave(TdItens,
        /// "PEDIDO", "PRODUTO") returns four columns. A name the table lacks leaves a null entry in
        /// the array.
        /// </summary>
        private static DataColumn[] Chave(DataTable tabela, params string[] campos)
        {
            var colunas = new DataColumn[campos.Length + 2];
            colunas[0] = tabela.Columns["EMPRESA"];
            colunas[1] = tabela.Columns["FILIAL"];
            for (int i = 0; i < campos.Length; i++)
                colunas[i + 2] = tabela.Columns[campos[i]];
            return colunas;
        }

        /// <summary>A table of the given columns, each a name and its type, in order.</summary>
        public abstract class Tabela : DataTable
        {
            /// <summary>
            /// colunas alternates a name and its Type. For ("A", typeof(int), "B", typeof(string)),
            /// i takes the values 0 and 2. An odd count makes colunas[i + 1] go out of range, and
            /// an element in the wrong position fails its cast.
            /// </summary>
            protected Tabela(string nome, params object[] colunas) : base(nome)
            {
                for (int i = 0; i < colunas.Length; i += 2)
                    Columns.Add((string)colunas[i], (Type)colunas[i + 1]);
            }
        }

        public class TdPedidoDataTable : Tabela
        {
            public TdPedidoDataTable() : base("TdPedido",
                "EMPRESA", typeof(int), "FILIAL", typeof(int), "PEDIDO", typeof(string), "EMISSAO", typeof(DateTime),
                "CLIENTE", typeof(decimal), "NOME", typeof(string), "SITUACAO", typeof(string), "ENDERECO_ENT", typeof(string),
                "BAIRRO_ENT", typeof(string), "CIDADE_ENT", typeof(decimal), "DESCRICAO", typeof(string), "SIGLA", typeof(string),
                "CEP_ENT", typeof(string), "QTDE", typeof(double), "VALOR", typeof(double), "TIPO_PEDIDO", typeof(decimal),
                "LOTECOMP", typeof(string)) { }
        }

        public class TdItensDataTable : Tabela
        {
            /// <summary>
            /// EMPRESA, FILIAL, PEDIDO and PRODUTO have the same types as in TdPedido and TdLote,
            /// which a relation between these columns requires.
            /// </summary>
            public TdItensDataTable() : base("TdItens",
                "EMPRESA", typeof(int), "FILIAL", typeof(int), "PEDIDO", typeof(string), "PRODUTO", typeof(string),
                "DESCRICAO", typeof(string), "QTDE", typeof(double), "VALOR_ITEM", typeof(double), "SALDO", typeof(decimal),
                "VALOR_DESCONTO", typeof(double), "UNIDADE_VENDA", typeof(string), "PRECO_UNITARIO", typeof(double)) { }
        }

        public class TdLoteDataTable : Tabela
        {
            public TdLoteDataTable() : base("TdLote",
                "EMPRESA", typeof(int), "FILIAL", typeof(int), "PEDIDO", typeof(string), "PRODUTO", typeof(string),
                "QTDE", typeof(double), "LOTE", typeof(string), "FABRICACAO", typeof(DateTime), "VALIDADE", typeof(DateTime)) { }
        }

        public class DataTableCopyDataTable : Tabela
        {
            /// <summary>
            /// This table is not in either relation, and its EMPRESA and FILIAL are decimal, while
            /// the related tables use int.
            /// </summary>
            public DataTableCopyDataTable() : base("DataTableCopy",
                "EMPRESA", typeof(decimal), "FILIAL", typeof(decimal), "PEDIDO", typeof(string), "PRODUTO", typeof(string),
                "DESCRICAO", typeof(string), "QTDE", typeof(double), "VALOR_ITEM", typeof(double), "SALDO", typeof(decimal),
                "RENTAB_PRODUTO", typeof(decimal), "FATURAR", typeof(string), "UTILIZA_ESTOQUE", typeof(string),
                "VALOR_IPI", typeof(double), "VALOR_ICMS", typeof(double), "VALOR_ISS", typeof(double), "PERC_IPI", typeof(double),
                "PERC_ICMS", typeof(double), "PERC_ISS", typeof(double), "PERC_DESCONTO", typeof(double), "PERC_COMISSAO", typeof(double),
                "PERC_COMISSAO_PRODUTO", typeof(double), "VALOR_DESCONTO", typeof(double), "VALOR_ORIGEM", typeof(double),
                "SEQUENCIA", typeof(decimal), "QTDE_CANCELADA", typeof(double), "TIPO_SAIDA", typeof(decimal),
                "PERC_COMISSAO_2", typeof(double), "VALOR_COBRADO", typeof(double), "USUARIO", typeof(string),
                "FATURAR_TROCA", typeof(string), "FATURAR_BONIFICACAO", typeof(string), "UNIDADE_VENDA", typeof(string),
                "MARCA_RESERVA", typeof(string), "BASE_COMISSAO", typeof(double), "MOVIMENTOU_ESTOQUE", typeof(string),
                "VALOR_CUSTO", typeof(double), "PERC_ACRESCIMO", typeof(double), "VALOR_ACRESCIMO", typeof(double),
                "VALOR_IMPOSTO_TRIBUT", typeof(double), "QTDE_ENTREGUE", typeof(double), "QTDE_SOLICITADA", typeof(decimal),
                "LIBERADO", typeof(string), "PRECO_UNITARIO", typeof(double)) { }
        }

        public class DataTableESTO_LOTEDataTable : Tabela
        {
            /// <summary>
            /// Stock lots carry FORNECEDOR and no PEDIDO, so they are not tied to any order.
            /// </summary>
            public DataTableESTO_LOTEDataTable() : base("DataTableESTO_LOTE",
                "EMPRESA", typeof(decimal), "FILIAL", typeof(decimal), "PRODUTO", typeof(string), "LOTE", typeof(string),
                "QTDE", typeof(double), "FABRICACAO", typeof(DateTime), "VALIDADE", typeof(DateTime), "FORNECEDOR", typeof(decimal)) { }
        }
    }
}
