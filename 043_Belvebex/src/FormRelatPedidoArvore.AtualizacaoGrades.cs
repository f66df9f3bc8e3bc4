/*
 * Refreshes four report grids by rebuilding each grid's top summary row and then refilling its
 * rows between BeginUpdate and EndUpdate. The CP, liberações and análise de vendas grids are
 * filled by FillGridCP, FillGridLiberacoes and FillGridAnalisedeVendas. The segment-target grid is
 * filled by FillGridMetaSegmento, which calls the stored procedure P_COML_pedido_Meta_segmento
 * with parameters taken from the form's filter combo boxes. It then reads TEMP_META_SEGMENTO for
 * the same company and copies each record into the grid. The procedure call always comes before
 * that SELECT, so whatever it writes is in place before the read.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using System.Data.OleDb;
using C1.Win.C1FlexGrid;
using Telerik.WinControls.UI;
using Telerik.WinControls;
using System.Data.OracleClient;

using System.Drawing.Printing;
using ClasseBelvebex;

namespace Belvebex
{
    public partial class FormRelatPedidoArvore : Form
    {
        private void AtualizaGridCP()
        {
            // Processes pending window messages so the form can repaint before the rebuild; any
            // other queued UI events also run at this point.
            Application.DoEvents();
            radGridCP.MasterTemplate.ShowTotals = true;
            // Clearing first keeps repeated refreshes from stacking a new summary row on top of
            // the ones from earlier calls.
            radGridCP.SummaryRowsTop.Clear();
           
            // The "Total" and "Percentual" items have no {0} placeholder, so they show only their
            // label text. The items with "{0}" show the computed count or sum under their own
            // column.
            GridViewSummaryItem sumItem = new GridViewSummaryItem("column10", "Total", GridAggregateFunction.Count);
            GridViewSummaryItem sumItem2 = new GridViewSummaryItem("column11", "{0}", GridAggregateFunction.Count);
            GridViewSummaryItem sumItem3 = new GridViewSummaryItem("column7", "Percentual", GridAggregateFunction.Count);
            GridViewSummaryItem sumItem4 = new GridViewSummaryItem("column14", "{0}", GridAggregateFunction.Sum);
           
            
            // All four items share a single summary row, and each value appears under the column
            // it names.
            GridViewSummaryRowItem summaryRowItem = new GridViewSummaryRowItem(new GridViewSummaryItem[] { sumItem, sumItem2, sumItem3, sumItem4 });
            radGridCP.SummaryRowsTop.Add(summaryRowItem);

            // Suspends grid layout while rows are added, so the grid redraws once when EndUpdate
            // runs after the fill.
            radGridCP.BeginUpdate();
            FillGridCP(radGridCP);
            radGridCP.EndUpdate();
        }

        private void AtualizaGridLiberacoes()
        {
            Application.DoEvents();
            radGridLiberacoes.MasterTemplate.ShowTotals = true;
            radGridLiberacoes.SummaryRowsTop.Clear();

            // "{0:d}" is the .NET standard short-date format, so DateTime values in column6 show
            // without a time part.
            radGridLiberacoes.Columns["column6"].FormatString = "{0:d}";

            GridViewSummaryItem sumItem = new GridViewSummaryItem("column10", "Total", GridAggregateFunction.Count);
            GridViewSummaryItem sumItem2 = new GridViewSummaryItem("column11", "{0}", GridAggregateFunction.Count);

            GridViewSummaryRowItem summaryRowItem = new GridViewSummaryRowItem(new GridViewSummaryItem[] { sumItem, sumItem2 });
            radGridLiberacoes.SummaryRowsTop.Add(summaryRowItem);

            radGridLiberacoes.BeginUpdate();
            FillGridLiberacoes(radGridLiberacoes);
            radGridLiberacoes.EndUpdate();

        }

        private void AtualizaGridAnaliseVendas()
        {
            Application.DoEvents();
            radGridAnalisedeVendas.MasterTemplate.ShowTotals = true;
            radGridAnalisedeVendas.SummaryRowsTop.Clear();

            // These four columns are the same ones summed in the summary row built below.
            radGridAnalisedeVendas.Columns["column9"].FormatString = "{0:d}";
            radGridAnalisedeVendas.Columns["column11"].FormatString = "{0:d}";
            radGridAnalisedeVendas.Columns["column13"].FormatString = "{0:d}";
            radGridAnalisedeVendas.Columns["column15"].FormatString = "{0:d}";


            // Counts rows under column8, shown as the literal label "Total".
            GridViewSummaryItem sumItem = new GridViewSummaryItem("column8", "Total", GridAggregateFunction.Count);
            GridViewSummaryItem sumItem2 = new GridViewSummaryItem("column9", "{0}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem3 = new GridViewSummaryItem("column11", "{0}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem4 = new GridViewSummaryItem("column13", "{0}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem5 = new GridViewSummaryItem("column15", "{0}", GridAggregateFunction.Sum);
           

            GridViewSummaryRowItem summaryRowItem = new GridViewSummaryRowItem(new GridViewSummaryItem[] { sumItem, sumItem2, sumItem3, sumItem4, sumItem5 });
            radGridAnalisedeVendas.SummaryRowsTop.Add(summaryRowItem);

            radGridAnalisedeVendas.BeginUpdate();
            FillGridAnalisedeVendas(radGridAnalisedeVendas);
            radGridAnalisedeVendas.EndUpdate();

        }

        private void AtualizaGridMetaSegmento()
        {
            Application.DoEvents();
            // Here the summary rows are cleared before ShowTotals is set; both happen before the
            // new row is added, so the order has no effect on the result.
            radGridMeta.SummaryRowsTop.Clear();
            radGridMeta.MasterTemplate.ShowTotals = true;

            // "{0:C}" formats each sum as currency in the current culture. There are seventeen
            // items, covering column4 and column6 through column21; column5 gets no total.
            GridViewSummaryItem sumItem3 = new GridViewSummaryItem("column4", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem4 = new GridViewSummaryItem("column6", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem5 = new GridViewSummaryItem("column7", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem6 = new GridViewSummaryItem("column8", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem7 = new GridViewSummaryItem("column9", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem8 = new GridViewSummaryItem("column10", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem9 = new GridViewSummaryItem("column11", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem10 = new GridViewSummaryItem("column12", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem11 = new GridViewSummaryItem("column13", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem12 = new GridViewSummaryItem("column14", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem13 = new GridViewSummaryItem("column15", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem14 = new GridViewSummaryItem("column16", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem15 = new GridViewSummaryItem("column17", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem16 = new GridViewSummaryItem("column18", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem17 = new GridViewSummaryItem("column19", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem18 = new GridViewSummaryItem("column20", "{0:C}", GridAggregateFunction.Sum);
            GridViewSummaryItem sumItem19 = new GridViewSummaryItem("column21", "{0:C}", GridAggregateFunction.Sum);
          
            GridViewSummaryRowItem summaryRowItem = new GridViewSummaryRowItem(new GridViewSummaryItem[] { sumItem3, sumItem4, sumItem5, sumItem6, sumItem7, sumItem8,sumItem9, sumItem10, sumItem11, sumItem12, sumItem13, sumItem14, sumItem15, sumItem16, sumItem17, sumItem18, sumItem19});
            radGridMeta.SummaryRowsTop.Add(summaryRowItem);

            radGridMeta.BeginUpdate();
            FillGridMetaSegmento(radGridMeta);
            radGridMeta.EndUpdate();
        }

        /// <summary>
        /// Clears the grid, runs the meta-por-segmento procedure with the current filters, then
        /// loads TEMP_META_SEGMENTO rows for _empresa into gridView. Each record becomes one grid
        /// row, with values placed by position.
        /// </summary>
        public void FillGridMetaSegmento(RadGridView gridView)
        {
            try
            {
                // Rows are cleared before any database work, so a failed query leaves an empty
                // grid rather than rows from the previous refresh.
                gridView.Rows.Clear();
                OracleConnection cnn = Classe.ConexaoBanco();
                OracleCommand cmd = Classe.ConexaoComando("");

                cmd = Classe.ConexaoComando("P_COML_pedido_Meta_segmento");
                cmd.Connection = cnn;
                cmd.CommandType = CommandType.StoredProcedure;
                // Company and branch are always sent. Every filter below is added only when its
                // combo holds something other than its "all" sentinel; an omitted parameter is
                // simply not added to the command.
                cmd.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                cmd.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;

                //Cliente
                if (Convert.ToString(cbCliente.SelectedValue) != "-1")
                {
                    // The client filter is skipped when SelectedValue converts to the string "-1".
                    int cliente = Convert.ToInt32(cbCliente.SelectedValue);
                    cmd.Parameters.Add("p_cliente", OracleType.Number, 5).Value = cliente;
                }

                //Representante
                if (Convert.ToInt32(cbRepres.SelectedValue) != -1)
                {
                    // Unlike the client check, this one converts to int before comparing. A null
                    // SelectedValue becomes 0, passes the check and is sent as 0, while a
                    // non-numeric value throws FormatException.
                    int repres = Convert.ToInt32(cbRepres.SelectedValue);
                    cmd.Parameters.Add("p_repres", OracleType.Number, 5).Value = repres;
                }

                //Representante externo
                if (Convert.ToInt32(cbRepresExt.SelectedValue) != -1)
                {
                    int nvendedor_externo = Convert.ToInt32(cbRepresExt.SelectedValue);
                    cmd.Parameters.Add("p_vendedor_externo", OracleType.Number, 5).Value = nvendedor_externo;
                }


                //Grupo do Produto
                string sGrupoProd = string.Empty;
                // The group combo uses "00000000" as its sentinel. Calling ToString directly means
                // this line needs a selected value, whereas Convert.ToString would give an empty
                // string for null.
                if (cbGrupoProd.SelectedValue.ToString() != "00000000")
                {
                    sGrupoProd = cbGrupoProd.SelectedValue.ToString();
                    cmd.Parameters.Add("p_grupo", OracleType.VarChar, 15).Value = sGrupoProd;
                }

                //SubGrupo do Produto
                string sSubGrupoProd = string.Empty;
                if (cbSubGrupoProd.SelectedValue.ToString() != "00000000")
                {
                    sSubGrupoProd = cbSubGrupoProd.SelectedValue.ToString();
                    cmd.Parameters.Add("p_sub_grupo", OracleType.VarChar, 15).Value = sSubGrupoProd;
                }


                //Produto
                string sProduto = string.Empty;
                // The product code is sent as text, up to 40 characters, not as a number.
                if (Convert.ToString(cbProduto.SelectedValue) != "-1")
                {
                    sProduto = Convert.ToString(cbProduto.SelectedValue);
                    cmd.Parameters.Add("p_produto", OracleType.VarChar, 40).Value = sProduto;
                }

                //Grupo Economico
                if (Convert.ToString(cbGrupoEconomico.SelectedValue) != "-1")
                {
                    int grupo_economico = Convert.ToInt32(cbGrupoEconomico.SelectedValue);
                    cmd.Parameters.Add("p_grupo_economico", OracleType.Number, 5).Value = grupo_economico;
                }

                //Tipo de cliente
                if (Convert.ToString(cbSegmento.SelectedValue) != "-1")
                {
                    int tipo_cliente = Convert.ToInt32(cbSegmento.SelectedValue);
                    cmd.Parameters.Add("p_tipo_cliente", OracleType.Number, 5).Value = tipo_cliente;
                }

                //Inscricao Estadual
                string sInscEst = string.Empty;
                // For the state-registration filter the sentinel is "2", not "-1"; any other
                // selected value is sent as a string.
                if (Convert.ToString(cbInscCliente.SelectedValue) != "2")
                {
                    sInscEst = Convert.ToString(cbInscCliente.SelectedValue);
                    cmd.Parameters.Add("p_tipo_insc_estadual", OracleType.VarChar, 5).Value = sInscEst;
                }

                //Situacao
                int iSituacao = 0;
                // Maps the situation combo to a number: CAR gives 0, FAT gives 2, "1" gives 1 and
                // "2" gives 2. FAT and "2" therefore send the same value, and any other selection
                // adds no p_situacao at all.
                if (Convert.ToString(cbSituacao.SelectedValue) == "CAR")
                {
                    iSituacao = 0;
                    cmd.Parameters.Add("p_situacao", OracleType.Number, 5).Value = iSituacao;
                }
                else if (Convert.ToString(cbSituacao.SelectedValue) == "FAT")
                {
                    iSituacao = 2;
                    cmd.Parameters.Add("p_situacao", OracleType.Number, 5).Value = iSituacao;
                }
                else if (Convert.ToString(cbSituacao.SelectedValue) == "1")
                {
                    iSituacao = 1;
                    cmd.Parameters.Add("p_situacao", OracleType.Number, 5).Value = iSituacao;
                }
                else if (Convert.ToString(cbSituacao.SelectedValue) == "2")
                {
                    iSituacao = 2;
                    cmd.Parameters.Add("p_situacao", OracleType.Number, 5).Value = iSituacao;
                }

                //Cidade
                if (Convert.ToString(cbCidade.SelectedValue) != "-1")
                {
                    int cidade = Convert.ToInt32(cbCidade.SelectedValue);
                    cmd.Parameters.Add("p_cidade", OracleType.Number, 5).Value = cidade;
                }

                //UF Cliente
                if (Convert.ToString(cbUFCliente.SelectedValue) != "-1")
                {
                    // UF is sent as a numeric code, so this combo's SelectedValue must convert to
                    // int.
                    int estado = Convert.ToInt32(cbUFCliente.SelectedValue);
                    cmd.Parameters.Add("p_estado", OracleType.Number, 5).Value = estado;
                }
                
                //Situacao Tributaria
                string sSituacaoTrib = string.Empty;
                // Always added, using sSituacaoTrib exactly as it was initialised, since nothing
                // in this method assigns it.
                cmd.Parameters.Add("p_situacao_tributaria", OracleType.VarChar, 5).Value = sSituacaoTrib;

                // Builds the first day of data_final's month; for any day in March this gives
                // "01/03/" followed by the year. In a custom format string, "/" is replaced by the
                // current culture's date separator, so under a culture that uses "." the text
                // would be "01.03.yyyy".
                cmd.Parameters.Add("p_data", OracleType.VarChar, 10).Value = "01/" + data_final.Value.ToString("MM/yyyy");

                cmd.Parameters.Add("p_id", OracleType.VarChar, 10).Value = "010101";

                try
                {
                    // The connection is opened only for the procedure call. If the call fails, the
                    // error is shown and execution still goes on to the SELECT below.
                    cnn.Open();
                    cmd.ExecuteNonQuery();
                    cnn.Close();
                }
                catch (Exception e)
                {
                    MessageBox.Show("Erro: " + e);
                    cmd.Dispose(); cnn.Dispose(); cnn.Close();
                }
                cmd.Dispose(); cnn.Dispose(); cnn.Close();

                // The to_char masks use G and D, which take the group and decimal characters from
                // the Oracle session settings, so the money columns arrive as formatted strings.
                // The query returns 23 columns, ordered by the third one, CLIENTE. The company
                // filter is concatenated into the text rather than bound as a parameter.
                string sSQL = @"SELECT EMPRESA, FILIAL, CLIENTE,
                            SEGMENTO, to_char(VENDAS_ANTERIOR, '999G999G990d00'), PERC_META,
                            to_char(META_ATUAL, '999G999G990d00'), to_char(META_MEDIA_MENSAL, '999G999G990d00'), to_char(REAL_MEDIA_MENSAL, '999G999G990d00'),
                            to_char(JANEIRO, '999G999G990d00'), to_char(FEVEREIRO, '999G999G990d00'),to_char(MARCO, '999G999G990d00') ,
                            to_char(ABRIL, '999G999G990d00'), to_char(MAIO, '999G999G990d00'), to_char(JUNHO, '999G999G990d00'),
                            to_char(JULHO, '999G999G990d00'), to_char(AGOSTO, '999G999G990d00'), to_char(SETEMBRO, '999G999G990d00'), 
                            to_char(OUTUBRO, '999G999G990d00'), to_char(NOVEMBRO, '999G999G990d00'), to_char(DEZEMBRO, '999G999G990d00'),   
                            to_char(TOTAL_METAS_REAL, '999G999G990d00'), REGIAO         
                            FROM TEMP_META_SEGMENTO where empresa    =  " + _empresa + @" order by 3 ";

                // The read goes through _db rather than cnn, so it does not depend on the
                // connection that was closed above.
                OracleDataReader reader = this._db.DataReader(sSQL);

                try
                {
                    while (reader.Read())
                    {
                        // Copies every field in SELECT order. Rows.Add fills grid columns by
                        // position, so the grid's column order must match the SELECT list: EMPRESA
                        // first, then the month values, with REGIAO last.
                        object[] valores = new object[reader.FieldCount];
                        for (int i = 0; i < reader.FieldCount; i++)
                        {
                            valores[i] = reader.GetValue(i);
                        }
                        // Each record becomes one grid row; when the table has no rows for the
                        // company, the grid stays empty.
                        gridView.Rows.Add(valores);
                    }

                    // Any exception while reading is caught and ignored, so the grid can be left
                    // partly filled with no message shown.
                    reader.Dispose();
                    reader.Close();
                }
                catch (Exception) { }

            }
            catch (Exception)
            {
                // Rethrowing with a bare throw keeps the original stack trace. Errors such as
                // conversion failures while building parameters therefore reach the Atualiza
                // caller unchanged.
                throw;
            }
        }
    }
}
