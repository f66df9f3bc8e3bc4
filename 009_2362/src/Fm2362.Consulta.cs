/*
 * Runs the report query that belongs to the tab page the user has selected on tcRelatorio when the
 * consult button is clicked. The click handler first requires both main date boxes to hold text.
 * It then copies the filter editors' current values and the form fields _empresa and _filial into
 * the named parameters of one CustomSqlQuery held by the data source DsGrid. Which query is
 * written, and which parameters it receives, depends on the tab. DsGrid.Fill then runs behind a
 * wait form, and any exception it raises is shown in a message box instead of leaving the handler.
 */
using ClasseBelvebex;
using DevExpress.DataAccess.Sql;
using DevExpress.XtraEditors;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.XtraGrid.Views.Layout;
using DevExpress.XtraGrid.Views.Layout.ViewInfo;
using DevExpress.XtraReports.Parameters;
using System;
using System.Windows.Forms;

namespace _2362
{
    public partial class Fm2362 : Form
    {
        #region [ Código-Fonte ]

        /// <summary>
        /// Parameters are written only for the query that matches the selected tab, so the queries
        /// of the other tabs keep the values from their last run. If the selected index matches
        /// none of the eight pages, no parameter changes, yet Fill still runs. A conversion that
        /// fails while parameters are being set throws before the try block and is not caught by
        /// it. One example is Convert.ToDecimal on a client value that is not numeric.
        /// </summary>
        private void BtConsulta_Click(object sender, EventArgs e)
        {
            // Both dates must be filled to run the report. The warning appears when either date
            // box is empty.
            if(EdDataIni.Text != "" && EdDataFim.Text != "") {
                // Each branch compares SelectedTabPageIndex with the TabIndex property of a tab
                // page, so the match depends on the TabIndex values set on tbRelatorio through
                // tbRelatorio8, and the first equal page in this chain wins. If the query found by
                // name is not a CustomSqlQuery, the as cast yields null and reading Parameters
                // throws NullReferenceException.
                if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
                {
                    // The two main dates come from the DateTime property of the date editors.
                    // Their Text was checked above, but start and end are not compared, so a start
                    // later than the end is sent as is.
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                    // The ENC date range has no emptiness check, so whatever the editors' DateTime
                    // property returns when blank is passed to the query.
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery).Parameters, "P_DATA_ENC_INI").Value = EdDataEncIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery).Parameters, "P_DATA_ENC_FIM").Value = EdDataEncFim.DateTime;
                    // P_SITUACAO, P_PEDIDO, P_CONTRATO and P_COD_CLIENTE receive the raw EditValue
                    // objects with no conversion, so a null or the editor's own value type reaches
                    // the query unchanged.
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery).Parameters, "P_SITUACAO").Value = CbSituacao.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery).Parameters, "P_PEDIDO").Value = edPedido.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery).Parameters, "P_CONTRATO").Value = edContrato.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery).Parameters, "P_COD_CLIENTE").Value = edNexxus.EditValue;
                    // Convert.ToString turns a null EditValue into an empty string, so a cleared
                    // product box sends "" rather than null, and a value of 7 is sent as "7".
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                    // Company and branch come from form fields rather than editors, so they must
                    // already hold usable values when the button is clicked. Every branch passes
                    // both of them.
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery).Parameters, "P_FILIAL").Value = _filial;
                    // Convert.ToDecimal maps a null EditValue to 0, so an empty client selection
                    // arrives as 0. A string such as "15" becomes 15m, while text that is not a
                    // number throws FormatException here, outside the try block.
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryMargemContrib"] as CustomSqlQuery).Parameters, "P_TIPO_REGISTRO").Value = Convert.ToString(CbTipo.EditValue);
                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
                {
                    // QryFaturamentoMes gets the same thirteen parameters as the first tab plus
                    // P_CLIENTE_FATURA, fourteen in all.
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_DATA_ENC_INI").Value = EdDataEncIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_DATA_ENC_FIM").Value = EdDataEncFim.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_SITUACAO").Value = CbSituacao.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_PEDIDO").Value = edPedido.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_CONTRATO").Value = edContrato.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_COD_CLIENTE").Value = edNexxus.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_FILIAL").Value = _filial;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_TIPO_REGISTRO").Value = Convert.ToString(CbTipo.EditValue);
                    // The P_CLIENTE_FATURA value is sent as a string, so a null selection in
                    // CbClienteFaturar becomes "" through Convert.ToString.
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoMes"] as CustomSqlQuery).Parameters, "P_CLIENTE_FATURA").Value = Convert.ToString(CbClienteFaturar.EditValue);
                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
                {
                    // QryFaturamentoAnual takes exactly the same fourteen parameters, from the
                    // same editors, as the QryFaturamentoMes branch.
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_DATA_ENC_INI").Value = EdDataEncIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_DATA_ENC_FIM").Value = EdDataEncFim.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_SITUACAO").Value = CbSituacao.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_PEDIDO").Value = edPedido.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_CONTRATO").Value = edContrato.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_COD_CLIENTE").Value = edNexxus.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_FILIAL").Value = _filial;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_TIPO_REGISTRO").Value = Convert.ToString(CbTipo.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoAnual"] as CustomSqlQuery).Parameters, "P_CLIENTE_FATURA").Value = Convert.ToString(CbClienteFaturar.EditValue);
                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio4.TabIndex)
                {
                    // QryProdutoMes uses the thirteen parameters of the first tab and leaves out
                    // P_CLIENTE_FATURA.
                    ParameterHelper.GetByName((DsGrid.Queries["QryProdutoMes"] as CustomSqlQuery).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryProdutoMes"] as CustomSqlQuery).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryProdutoMes"] as CustomSqlQuery).Parameters, "P_DATA_ENC_INI").Value = EdDataEncIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryProdutoMes"] as CustomSqlQuery).Parameters, "P_DATA_ENC_FIM").Value = EdDataEncFim.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryProdutoMes"] as CustomSqlQuery).Parameters, "P_SITUACAO").Value = CbSituacao.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryProdutoMes"] as CustomSqlQuery).Parameters, "P_PEDIDO").Value = edPedido.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryProdutoMes"] as CustomSqlQuery).Parameters, "P_CONTRATO").Value = edContrato.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryProdutoMes"] as CustomSqlQuery).Parameters, "P_COD_CLIENTE").Value = edNexxus.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryProdutoMes"] as CustomSqlQuery).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryProdutoMes"] as CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;
                    ParameterHelper.GetByName((DsGrid.Queries["QryProdutoMes"] as CustomSqlQuery).Parameters, "P_FILIAL").Value = _filial;
                    ParameterHelper.GetByName((DsGrid.Queries["QryProdutoMes"] as CustomSqlQuery).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryProdutoMes"] as CustomSqlQuery).Parameters, "P_TIPO_REGISTRO").Value = Convert.ToString(CbTipo.EditValue);
                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio5.TabIndex)
                {
                    // QryFaturamentoGrupoEconomico also uses the first tab's thirteen parameters,
                    // read from the same editors.
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoGrupoEconomico"] as CustomSqlQuery).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoGrupoEconomico"] as CustomSqlQuery).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoGrupoEconomico"] as CustomSqlQuery).Parameters, "P_DATA_ENC_INI").Value = EdDataEncIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoGrupoEconomico"] as CustomSqlQuery).Parameters, "P_DATA_ENC_FIM").Value = EdDataEncFim.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoGrupoEconomico"] as CustomSqlQuery).Parameters, "P_SITUACAO").Value = CbSituacao.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoGrupoEconomico"] as CustomSqlQuery).Parameters, "P_PEDIDO").Value = edPedido.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoGrupoEconomico"] as CustomSqlQuery).Parameters, "P_CONTRATO").Value = edContrato.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoGrupoEconomico"] as CustomSqlQuery).Parameters, "P_COD_CLIENTE").Value = edNexxus.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoGrupoEconomico"] as CustomSqlQuery).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoGrupoEconomico"] as CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoGrupoEconomico"] as CustomSqlQuery).Parameters, "P_FILIAL").Value = _filial;
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoGrupoEconomico"] as CustomSqlQuery).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryFaturamentoGrupoEconomico"] as CustomSqlQuery).Parameters, "P_TIPO_REGISTRO").Value = Convert.ToString(CbTipo.EditValue);
                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio6.TabIndex)
                {
                    // QryDespesasMes receives only five parameters: the main dates, company,
                    // branch and P_FIXO_VARIAVEL. The client, product, situation and ENC date
                    // filters on the form have no effect on this tab.
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesasMes"] as CustomSqlQuery).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesasMes"] as CustomSqlQuery).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesasMes"] as CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesasMes"] as CustomSqlQuery).Parameters, "P_FILIAL").Value = _filial;
                    // CbTipoCusto is read only in this branch. It is converted to a string, so a
                    // null selection becomes "".
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesasMes"] as CustomSqlQuery).Parameters, "P_FIXO_VARIAVEL").Value = Convert.ToString(CbTipoCusto.EditValue);
                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio7.TabIndex)
                {
                    // QryDespesaContrato takes eleven parameters: the first tab's set without
                    // P_PRODUTO and P_TIPO_REGISTRO, so CbProduto and CbTipo do not filter this
                    // tab.
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesaContrato"] as CustomSqlQuery).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesaContrato"] as CustomSqlQuery).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesaContrato"] as CustomSqlQuery).Parameters, "P_DATA_ENC_INI").Value = EdDataEncIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesaContrato"] as CustomSqlQuery).Parameters, "P_DATA_ENC_FIM").Value = EdDataEncFim.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesaContrato"] as CustomSqlQuery).Parameters, "P_SITUACAO").Value = CbSituacao.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesaContrato"] as CustomSqlQuery).Parameters, "P_PEDIDO").Value = edPedido.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesaContrato"] as CustomSqlQuery).Parameters, "P_CONTRATO").Value = edContrato.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesaContrato"] as CustomSqlQuery).Parameters, "P_COD_CLIENTE").Value = edNexxus.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesaContrato"] as CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesaContrato"] as CustomSqlQuery).Parameters, "P_FILIAL").Value = _filial;
                    ParameterHelper.GetByName((DsGrid.Queries["QryDespesaContrato"] as CustomSqlQuery).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio8.TabIndex)
                {
                    // QryRecebimentoMensal takes twelve parameters. It has no ENC date range but
                    // adds P_CLIENTE_FATURA, so EdDataEncIni and EdDataEncFim do not filter this
                    // tab.
                    ParameterHelper.GetByName((DsGrid.Queries["QryRecebimentoMensal"] as CustomSqlQuery).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryRecebimentoMensal"] as CustomSqlQuery).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                    ParameterHelper.GetByName((DsGrid.Queries["QryRecebimentoMensal"] as CustomSqlQuery).Parameters, "P_SITUACAO").Value = CbSituacao.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryRecebimentoMensal"] as CustomSqlQuery).Parameters, "P_PEDIDO").Value = edPedido.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryRecebimentoMensal"] as CustomSqlQuery).Parameters, "P_CONTRATO").Value = edContrato.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryRecebimentoMensal"] as CustomSqlQuery).Parameters, "P_COD_CLIENTE").Value = edNexxus.EditValue;
                    ParameterHelper.GetByName((DsGrid.Queries["QryRecebimentoMensal"] as CustomSqlQuery).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryRecebimentoMensal"] as CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;
                    ParameterHelper.GetByName((DsGrid.Queries["QryRecebimentoMensal"] as CustomSqlQuery).Parameters, "P_FILIAL").Value = _filial;
                    ParameterHelper.GetByName((DsGrid.Queries["QryRecebimentoMensal"] as CustomSqlQuery).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryRecebimentoMensal"] as CustomSqlQuery).Parameters, "P_TIPO_REGISTRO").Value = Convert.ToString(CbTipo.EditValue);
                    ParameterHelper.GetByName((DsGrid.Queries["QryRecebimentoMensal"] as CustomSqlQuery).Parameters, "P_CLIENTE_FATURA").Value = Convert.ToString(CbClienteFaturar.EditValue);
                }

                // Only the wait form and Fill sit inside the try. A failure while loading is
                // reported by its message, and the handler then goes on to close the wait form.
                try
                {
                    // SqlDataSource.Fill runs on the calling thread, so this wait form stays on
                    // screen for the whole load and is closed only after Fill returns or throws.
                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm("Aguarde", "Carregando dados...");
                    // Fill with no arguments loads every query of the data source, not just the
                    // one configured above. Each query runs with whatever parameter values it
                    // currently holds, including those left from earlier clicks on other tabs.
                    this.DsGrid.Fill();
                }
                catch (Exception ex)
                {
                    // Only the exception's message text is shown, with no title or icon, and
                    // execution continues to the close call below.
                    MessageBox.Show(ex.Message);
                }
                // This close call sits after the try/catch rather than in a finally, so it runs
                // after success or after a caught exception. It is reached only on the path where
                // both dates were given, which matches the show call above.
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseDefaultWaitForm();
            } else {
                // Reached when either date box is empty. Nothing is queried and the grid is
                // left unchanged.
                MessageBox.Show("Favor informar as datas!", "Aviso",
                    MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }   
        #endregion
    }

}
