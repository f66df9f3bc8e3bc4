/*
 * Runs two Oracle searches built from screen filters and fills a ListView with the resulting rows.
 * The first search lists romaneios with their summed weight and volume, and the second lists
 * viagens with driver, plate and dates. Each search clears the list, appends its optional filters
 * to a fixed base query, reads the rows through the shared BancoDados object and shows a warning
 * when nothing comes back. Combo boxes are filled through the utility object, which is built from
 * the same connection string.
 */
using System;
using System.Linq;
using System.Text;
using ClasseBelvebex;
using System.Windows.Forms;
using System.Data.OracleClient;

namespace _02263.Controller
{
    class SearchController
    {
        /// <summary>
        /// Used only by LoadCombos.
        /// </summary>
        private Belvebex.Utilitarium _util;
        /// <summary>
        /// Runs both search queries.
        /// </summary>
        private BancoDados _db;

        public SearchController(string con)
        {
            _db = new BancoDados(con);
            _util = new Belvebex.Utilitarium(con);
        }

        /// <summary>
        /// Doubles each single quote so a value can sit inside a quoted SQL literal without ending
        /// it, so O'Brien becomes O''Brien. Null stays null.
        /// </summary>
        private static string Sql(string valor)
        {
            return valor == null ? null : valor.Replace("'", "''");
        }

        /// <summary>
        /// Each row is one romaneio. PESO is the sum of PESO_BRUTO times QTDE over its order items,
        /// and VOLUME does the same with M3. For example, items (QTDE 3, PESO_BRUTO 2.5) and (QTDE
        /// 1, PESO_BRUTO 4) give PESO 11.5.
        /// </summary>
        public void loadDada(ListView lvl, string dateBegin, string dateEnd, string sCidade)
        {
            StringBuilder str = new StringBuilder();
            lvl.Items.Clear();

            // The left joins keep a romaneio that has no orders. NVL turns the missing values into
            // 0, so that romaneio shows PESO and VOLUME of 0. Only romaneios with SITUACAO 1 that
            // are not already in FRO_ROMANEIO are listed.
            str.Append(" SELECT A.EMPRESA, A.FILIAL, A.ROMANEIO, TRUNC(A.EMISSAO) EMISSAO, A.DATA_EMBARQUE, A.DESC_VOLUME, " +
                       " SUM(NVL(E.PESO_BRUTO, 0) * NVL(D.QTDE, 0)) PESO, SUM(NVL(E.M3, 0) * NVL(D.QTDE,0)) VOLUME " +
                       " FROM COML_ROMANEIO A  " +
                       " LEFT OUTER JOIN COML_ROMANEIO_PEDIDO B " +
                       "        ON (B.EMPRESA  = A.EMPRESA) " +
                       "        AND (B.FILIAL   = A.FILIAL) " +
                       "        AND (B.ROMANEIO = A.ROMANEIO) " +
                       " LEFT OUTER JOIN COML_PEDIDO C " +
                       "        ON (C.EMPRESA = B.EMPRESA) " +
                       "        AND (C.FILIAL = B.FILIAL_PEDIDO) " +
                       "        AND (C.PEDIDO = B.PEDIDO) " +
                       " LEFT OUTER JOIN COML_PEDIDO_ITENS D " +
                       "        ON (D.EMPRESA = B.EMPRESA) " +
                       "        AND (D.FILIAL  = B.FILIAL_PEDIDO) " +
                       "        AND (D.PEDIDO  = B.PEDIDO) " +
                       " LEFT OUTER JOIN V_ENGE_PRODUTO_CADASTRO E " +
                       "        ON (E.EMPRESA = D.EMPRESA) " +
                       "        AND (E.PRODUTO = D.PRODUTO) " +
                       " LEFT OUTER JOIN SIST_CORRENTISTA H " +
                       "        ON H.CODIGO = C.CLIENTE " +
                       " LEFT OUTER JOIN SIST_CIDADE F " +
                       "        ON F.CODIGO = H.CIDADE " +
                       " LEFT OUTER JOIN SIST_ESTADO G " +
                       "        ON G.CODIGO = F.ESTADO " +
                       " WHERE A.SITUACAO = 1 " +
                       "   AND A.ROMANEIO NOT IN (SELECT ROMANEIO FROM FRO_ROMANEIO) "
                       );


            // The text "  /  /" counts as no date. The period filter is added only when both dates
            // are given, and they must be in day/month/year form.
            if (!dateBegin.Equals("  /  /") && !dateEnd.Equals("  /  /"))
                str.Append(" AND TRUNC(A.EMISSAO) BETWEEN TO_DATE('" + Sql(dateBegin) + "', 'DD/MM/YYYY') AND TO_DATE('" + Sql(dateEnd) + "', 'DD/MM/YYYY') ");

            // The city is matched against "state abbreviation/city name", upper-cased, with
            // F_SIST_TRANSLATE applied to both sides. Because this tests left-joined columns,
            // romaneios without a matching city drop out.
            if (!sCidade.Equals(""))
            {
                str.Append(" AND F_SIST_TRANSLATE(UPPER(G.SIGLA||'/'||F.DESCRICAO)) = F_SIST_TRANSLATE(UPPER('" + Sql(sCidade) + "')) ");
            }

            // Grouping on A.EMISSAO still lets the select show TRUNC(A.EMISSAO), because the
            // truncation is an expression of a grouped column.
            str.Append(" GROUP BY A.EMPRESA, A.FILIAL, A.ROMANEIO, A.EMISSAO, A.DATA_EMBARQUE, A.DESC_VOLUME ");

            OracleDataReader rd = _db.DataReader(str.ToString());

            // When nothing matches, the list stays empty because it was cleared above.
            if (!rd.HasRows)
                MessageBox.Show("Não existem registros no periodo selecionado!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            else
            {
                while (rd.Read())
                {
                    ListViewItem item = new ListViewItem(rd["EMPRESA"].ToString());
                    item.SubItems.Add(rd["FILIAL"].ToString());
                    item.SubItems.Add(rd["ROMANEIO"].ToString());
                    try
                    {
                        // A NULL date reads as "", which Convert.ToDateTime rejects, so the cell
                        // becomes blank instead of failing the whole load. "d" uses the current
                        // culture's short date.
                        item.SubItems.Add(Convert.ToDateTime(rd["EMISSAO"].ToString()).Date.ToString("d"));
                    }
                    catch { item.SubItems.Add(""); }
                    try
                    {
                        item.SubItems.Add(Convert.ToDateTime(rd["DATA_EMBARQUE"].ToString()).Date.ToString("d"));
                    }
                    catch { item.SubItems.Add(""); }
                    item.SubItems.Add(rd["DESC_VOLUME"].ToString());
                    item.SubItems.Add(rd["PESO"].ToString());
                    item.SubItems.Add(rd["VOLUME"].ToString());
                    lvl.Items.Add(item);
                }
            }
            // The reader is closed after either branch.
            rd.Close();


        }


        /// <summary>
        /// Lists the viagens of one empresa and filial. The remaining filters are added only when
        /// their text is not empty.
        /// </summary>
        public void PesquisaViagem(ListView lvl, int empresa, int filial, string dtinicio, string dtfim, string cdviagem, string motorista, string placa, string destino)
        {
            StringBuilder str = new StringBuilder();
            lvl.Items.Clear();

            // The driver comes from the supplier view, limited to TIPO 0. A trip without a
            // matching supplier still appears, with an empty name.
            str.Append(" SELECT V.CODIGO, C.NOME, V.PLACA, V.DESTINO, V.DATA_CADASTRO, V.DATA_FINALIZADA, V.DATA_RETORNO, V.DATA_SAIDA, V.SITUACAO " +
                       "   FROM FRO_VIAGEM V " +
                       "   LEFT OUTER JOIN V_CPAG_FORNECEDOR C ON (C.CODIGO = V.MOTORISTA) " +
                       "                                      AND (C.TIPO   = 0) " +
                       "   WHERE V.EMPRESA = " + empresa +
                       "    AND V.FILIAL  = " + filial);


            // TRUNC drops the time, so trips registered at any hour of the end date are included.
            if (!dtinicio.Equals("  /  /") && !dtfim.Equals("  /  /"))
                str.Append(" AND TRUNC(V.DATA_CADASTRO) BETWEEN TO_DATE('" + Sql(dtinicio) + "', 'DD/MM/YYYY') AND TO_DATE('" + Sql(dtfim) + "', 'DD/MM/YYYY') ");

            if (cdviagem != "")
                str.Append(" AND V.CODIGO = '" + Sql(cdviagem) + "' ");

            // The name must match exactly. Because the filter tests the joined column, trips
            // without a matching driver are excluded.
            if (motorista != "")
                str.Append(" AND C.NOME = '" + Sql(motorista) + "' ");

            if (placa != "")
                str.Append(" AND V.PLACA = '" + Sql(placa) + "' ");

            // Substring match that ignores case, so "camp" finds "CAMPINAS".
            if (destino != "")
                str.Append(" AND UPPER(V.DESTINO) like UPPER('%" + Sql(destino) + "%') ");

            str.Append(" ORDER BY V.CODIGO ");


            OracleDataReader rd = _db.DataReader(str.ToString());

            if (!rd.HasRows)
                MessageBox.Show("Não existem registros no periodo selecionado!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            else
            {
                while (rd.Read())
                {
                    // The nine cells follow this order, which the ListView's columns must match.
                    ListViewItem item = new ListViewItem(rd["CODIGO"].ToString());
                    item.SubItems.Add(rd["NOME"].ToString());
                    item.SubItems.Add(rd["PLACA"].ToString());
                    item.SubItems.Add(rd["DESTINO"].ToString());
                    try
                    {
                        item.SubItems.Add(Convert.ToDateTime(rd["DATA_CADASTRO"].ToString()).Date.ToString("d"));
                    }
                    catch { item.SubItems.Add(""); }

                    try
                    {
                        item.SubItems.Add(Convert.ToDateTime(rd["DATA_FINALIZADA"].ToString()).Date.ToString("d"));
                    }
                    catch { item.SubItems.Add(""); }

                    try
                    {
                        item.SubItems.Add(Convert.ToDateTime(rd["DATA_RETORNO"].ToString()).Date.ToString("d"));
                    }
                    catch { item.SubItems.Add(""); }

                    try
                    {
                        item.SubItems.Add(Convert.ToDateTime(rd["DATA_SAIDA"].ToString()).Date.ToString("d"));
                    }
                    catch { item.SubItems.Add(""); }

                    item.SubItems.Add(rd["SITUACAO"].ToString());
                    lvl.Items.Add(item);
                }
            }
            rd.Close();
        }

        /// <summary>
        /// Passes the query and the display and value column names straight to the utility object.
        /// </summary>
        public void LoadCombos(ComboBox aComboBox, string sSql, string sDisplay, string sValue)
        {
            _util.CreateCombo(aComboBox, sSql, sDisplay, sValue);
        }

    }//fim Search
}
