/*
 * Handles the report form's query button. It copies the filter editors' values into named SQL
 * query parameters on the DsGrid data source and then, if both date boxes hold text, runs
 * DsGrid.Fill behind a wait form. The selected tab of tcRelatorio decides which queries receive
 * the values. The grid tab and both chart tabs share QryRelatorio, QryGrafico and QryGrafico2,
 * while each of the other three tabs feeds one query of its own. Filter parameters are written
 * before the date check, so a click with a missing date still leaves the new filter values on the
 * queries without running them.
 */
using System;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using System.Windows;
using System.Data.SqlClient;
using DevExpress.XtraPrinting;
using DevExpress.XtraPrintingLinks;
using DevExpress.XtraPrinting.Preview;
using DevExpress.DataAccess.Sql;
using DevExpress.DataProcessing;
using DevExpress.XtraReports.Parameters;

using ClasseBelvebex;

namespace _2584
{
    public partial class FmRelatorio : Form
    {
        /// <summary>
        /// Click handler with no return value. Its only effects are the parameter values left on
        /// the queries, the wait form, any message box, and whatever DsGrid.Fill loads.
        /// </summary>
        private void BtConsulta_Click(object sender, EventArgs e)
        {
            // A branch is taken only when the selected page index equals that page's TabIndex
            // value. If no branch matches, no filter is written and execution falls through to the
            // date check, so the queries keep the values they held before.
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex || tcRelatorio.SelectedTabPageIndex == tbGrafico1.TabIndex || tcRelatorio.SelectedTabPageIndex == tbGrafico2.TabIndex)
            {
                // Each line looks the query up by name in DsGrid.Queries, casts it to
                // CustomSqlQuery and finds the parameter with ParameterHelper.GetByName. The cast
                // throws InvalidCastException if the named query is of another query type. These
                // conversions run before the try block, so an exception from them is not caught by
                // its handler.
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilial.EditValue);
                // Convert.ToDecimal turns a null EditValue into 0. For example, a client combo
                // holding the boxed integer 15 sends 15m, and one left empty sends 0m. A
                // non-numeric string value would throw FormatException here.
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                // String filters go through Convert.ToString, which formats a non-string editor
                // value, such as a number, as text using the current culture.
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                // P_TECNICO follows the same decimal rule, so a technician combo with no selection
                // sends 0m.
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_TECNICO").Value = Convert.ToDecimal(CbTecnico.EditValue);
                // P_OS receives EditValue unconverted, so the parameter gets whatever object the
                // editor holds, null included. The same holds for P_NOME_SERVICO below and for
                // P_NOTA in the grouped and technician branches.
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_OS").Value = TxtOS.EditValue;
                // P_OCORRENCIA and P_SITUACAO are set only in this first branch. The queries of
                // the other three tabs receive neither value.
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_OCORRENCIA").Value = Convert.ToDecimal(CbOcorrencia.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_SITUACAO").Value = Convert.ToDecimal(CbSituacao.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_TIPO_OS").Value = Convert.ToString(CbTipoOS.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_GRUPO").Value = Convert.ToString(CbGrupo.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_SUB_GRUPO").Value = Convert.ToString(CbSubGrupo.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_FAMILIA").Value = Convert.ToString(CbFamilia.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_NOME_SERVICO").Value = TxtServico.EditValue;
                // QryGrafico gets the same twelve filters from the same editors as QryRelatorio,
                // so the grid and the first chart are filtered alike. Changing one filter means
                // changing it in all three blocks of this branch.
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilial.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_TECNICO").Value = Convert.ToDecimal(CbTecnico.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_OS").Value = TxtOS.EditValue;
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_OCORRENCIA").Value = Convert.ToDecimal(CbOcorrencia.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_SITUACAO").Value = Convert.ToDecimal(CbSituacao.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_TIPO_OS").Value = Convert.ToString(CbTipoOS.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_GRUPO").Value = Convert.ToString(CbGrupo.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_SUB_GRUPO").Value = Convert.ToString(CbSubGrupo.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_FAMILIA").Value = Convert.ToString(CbFamilia.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_NOME_SERVICO").Value = TxtServico.EditValue;

                // QryGrafico2 is the third copy of the same twelve assignments. All three queries
                // are updated together whichever of the three shared tabs is selected.
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilial.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_TECNICO").Value = Convert.ToDecimal(CbTecnico.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_OS").Value = TxtOS.EditValue;
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_OCORRENCIA").Value = Convert.ToDecimal(CbOcorrencia.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_SITUACAO").Value = Convert.ToDecimal(CbSituacao.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_TIPO_OS").Value = Convert.ToString(CbTipoOS.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_GRUPO").Value = Convert.ToString(CbGrupo.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_SUB_GRUPO").Value = Convert.ToString(CbSubGrupo.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_FAMILIA").Value = Convert.ToString(CbFamilia.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_NOME_SERVICO").Value = TxtServico.EditValue;
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
            {
                // Grouped-report branch, twelve parameters in all. Unlike the shared branch, it
                // also passes P_EMPRESA from the _empresa field and P_NOTA from TxtNF, and it
                // leaves out P_OCORRENCIA and P_SITUACAO.
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_EMPRESA").Value = _empresa;
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilial.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                // TxtNF is read only in the grouped and technician branches, so the invoice box
                // has no effect on the other tabs' queries.
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_NOTA").Value = TxtNF.EditValue;
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_TECNICO").Value = Convert.ToDecimal(CbTecnico.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_OS").Value = TxtOS.EditValue;
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_TIPO_OS").Value = Convert.ToString(CbTipoOS.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_GRUPO").Value = Convert.ToString(CbGrupo.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_SUB_GRUPO").Value = Convert.ToString(CbSubGrupo.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_FAMILIA").Value = Convert.ToString(CbFamilia.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_NOME_SERVICO").Value = TxtServico.EditValue;
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
            {
                // Technician branch: it sets the same twelve parameter names as the grouped
                // branch, from the same editors, but on QryRelatorioTecnico.
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_EMPRESA").Value = _empresa;
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilial.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_NOTA").Value = TxtNF.EditValue;
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_TECNICO").Value = Convert.ToDecimal(CbTecnico.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_OS").Value = TxtOS.EditValue;
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_TIPO_OS").Value = Convert.ToString(CbTipoOS.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_GRUPO").Value = Convert.ToString(CbGrupo.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_SUB_GRUPO").Value = Convert.ToString(CbSubGrupo.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_FAMILIA").Value = Convert.ToString(CbFamilia.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_NOME_SERVICO").Value = TxtServico.EditValue;
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio4.TabIndex)
            {
                // Service branch: like the technician branch but without P_NOTA, so eleven
                // parameters are set on QryRelatorioServico.
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioServico"]).Parameters, "P_EMPRESA").Value = _empresa;
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioServico"]).Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilial.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioServico"]).Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioServico"]).Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioServico"]).Parameters, "P_TECNICO").Value = Convert.ToDecimal(CbTecnico.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioServico"]).Parameters, "P_OS").Value = TxtOS.EditValue;
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioServico"]).Parameters, "P_TIPO_OS").Value = Convert.ToString(CbTipoOS.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioServico"]).Parameters, "P_GRUPO").Value = Convert.ToString(CbGrupo.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioServico"]).Parameters, "P_SUB_GRUPO").Value = Convert.ToString(CbSubGrupo.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioServico"]).Parameters, "P_FAMILIA").Value = Convert.ToString(CbFamilia.EditValue);
                ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioServico"]).Parameters, "P_NOME_SERVICO").Value = TxtServico.EditValue;
            }
            
            
            // The fill only runs when both date boxes hold text. If either is empty, the user
            // gets the warning and no query is executed.
            if (EdDataIni.Text != "" && EdDataFim.Text != "")
            {
                // Repeats the tab test from above so the date parameters reach the same queries
                // that just received the filters. Both tests must stay in step whenever a tab or
                // query is added or renamed.
                if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex || tcRelatorio.SelectedTabPageIndex == tbGrafico1.TabIndex || tcRelatorio.SelectedTabPageIndex == tbGrafico2.TabIndex)
                {
                    // The guard checked only the editors' Text, while the values passed come from
                    // their DateTime property. The two dates are passed as chosen, and no ordering
                    // between them is enforced here.
                    ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorio"]).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                    ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico"]).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                    ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryGrafico2"]).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
                {
                    // The grouped query gets only its own two dates, matching the single query its
                    // filters were written to.
                    ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioAgrupado"]).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
                {
                    // The dates go to QryRelatorioTecnico only, in the same way as for the grouped
                    // tab.
                    ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioTecnico"]).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio4.TabIndex)
                {
                    // The dates go to QryRelatorioServico only, completing the fourth branch.
                    ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioServico"]).Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    ParameterHelper.GetByName(((CustomSqlQuery)this.DsGrid.Queries["QryRelatorioServico"]).Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                }
                
                // Only the wait form and the fill are guarded. Any exception from them is reduced
                // to its Message text in a plain message box, and the handler then continues.
                try
                {
                    // The wait form is opened before the fill so it is visible while the
                    // synchronous fill runs inside this click handler.
                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm("Aguarde", "Carregando dados...");
                    // Fill runs on DsGrid with the parameter values set above. Any parameter not
                    // written on this click keeps the value it held before.
                    DsGrid.Fill();
                }
                catch (Exception erro)
                {
                    // The error text appears while the wait form is still open, because the close
                    // call comes only after the catch.
                    MessageBox.Show(erro.Message);
                }
                // This call sits after the try/catch so the wait form is closed both after a
                // successful fill and after a caught error.
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseDefaultWaitForm();
            }
            else
            {
                // The warning is shown when either date box is empty.
                MessageBox.Show("Favor informar as datas!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }
    }
}
