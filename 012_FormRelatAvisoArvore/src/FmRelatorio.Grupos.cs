/*
 * Partial code of a Windows Forms report window whose load handler reads the session, user,
 * company and branch from command-line switches, stops with a message if any of these is missing,
 * and otherwise puts the company name and login in the title. It then points every DevExpress data
 * source at one Oracle connection and fills only the filter source. The expand and collapse
 * buttons map the selected tab index to one grid view and open or close all of that view's groups.
 * Dispose releases the designer-created component container.
 */
using System;
using System.Windows.Forms;

namespace FormRelatAvisoArvore
{
    public partial class FmRelatorio : System.Windows.Forms.Form
    {
        #region Sub & Functions
        private void BtContrair_Click(object sender, EventArgs e)
        {
            // Index 0 to 11 follows the tab page order, so reordering tabs means reordering these
            // cases; an index with no case, such as -1 when no tab is selected, does nothing.
            switch(TbRelatorio.SelectedTabPageIndex)
            {
                case 0:
                    ContrairGrupo(GvNotas);
                    break;

                case 1:
                    ContrairGrupo(GvProdutos);
                    break;

                case 2:
                    ContrairGrupo(GvCurvaProd);
                    break;

                case 3:
                    ContrairGrupo(GvCurvaFornecedor);
                    break;

                case 4:
                    ContrairGrupo(GvCurvaGrupoEco);
                    break;

                case 5:
                    ContrairGrupo(GvAnaliseFamilia);
                    break;

                case 6:
                    ContrairGrupo(GvEmissao);
                    break;

                case 7:
                    ContrairGrupo(GvFornecedor);
                    break;

                case 8:
                    ContrairGrupo(GvSituacao);
                    break;

                case 9:
                    ContrairGrupo(GvNF);
                    break;

                case 10:
                    ContrairGrupo(GvEntradaPeriodo);
                    break;

                case 11:
                    ContrairGrupo(GvTransportadora);
                    break;

            }
        }

        /// <summary>
        /// Thin wrapper; the button handlers decide which view it acts on.
        /// </summary>
        private void ExpandirGrupo(DevExpress.XtraGrid.Views.Grid.GridView aGridView)
        {
            aGridView.ExpandAllGroups();
        }

        private void ContrairGrupo(DevExpress.XtraGrid.Views.Grid.GridView aGridView)
        {
            aGridView.CollapseAllGroups();
        }

        private void FmRelatorio_Load(object sender, EventArgs e)
        {
            InicializaGrid(GvNotas);
            InicializaGrid(GvProdutos);
            InicializaGrid(GvCurvaProd);
            InicializaGrid(GvCurvaFornecedor);
            InicializaGrid(GvCurvaGrupoEco);
            InicializaGrid(GvAnaliseFamilia);
            InicializaGrid(GvEmissao);            
            InicializaGrid(GvFornecedor);
            InicializaGrid(GvSituacao);
            InicializaGrid(GvNF);
            InicializaGrid(GvEntradaPeriodo);

            // Element 0 is the executable path, which is also run through the switch checks.
            String[] Vetor = Environment.GetCommandLineArgs();
            try
            {
                for (int i = 0; i < Vetor.Length; i++)
                {
                    // Each switch is two characters followed directly by its value, so "-e12"
                    // gives empresaAmbiente "12"; a repeated switch overwrites the earlier value.
                    // An argument shorter than two characters makes Substring throw, and the catch
                    // then ends the whole loop, so switches after it are not read. The program
                    // value is stored but not required below.
                    if (Vetor[i].Substring(0, 2) == "-s")
                        sessaoAmbiente = Vetor[i].Substring(2, Vetor[i].Length - 2);
                    else if (Vetor[i].Substring(0, 2) == "-u")
                        usuarioAmbiente = Vetor[i].Substring(2, Vetor[i].Length - 2);
                    else if (Vetor[i].Substring(0, 2) == "-e")
                        empresaAmbiente = Vetor[i].Substring(2, Vetor[i].Length - 2);
                    else if (Vetor[i].Substring(0, 2) == "-f")
                        filialAmbiente = Vetor[i].Substring(2, Vetor[i].Length - 2);
                    else if (Vetor[i].Substring(0, 2) == "-p")
                        programaAmbiente = Vetor[i].Substring(2, Vetor[i].Length - 2);
                }
            }
            catch
            {
                // ignora
            }

            // The message warns and stops the load, so the conversions below are not reached
            // with a missing value.
            if (string.IsNullOrEmpty(sessaoAmbiente) || string.IsNullOrEmpty(usuarioAmbiente) || string.IsNullOrEmpty(empresaAmbiente) || string.IsNullOrEmpty(filialAmbiente))
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }

            // Convert.ToInt32 throws on non-numeric text such as "1a", and nothing here catches
            // it.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);
            Sessao = sessaoAmbiente;
            // Classe receives the session before its DBRetornaValor and ConexaoString calls below.
            Classe.Sessao = Sessao;

            // Oracle's || joins the literals with the company's trade name and the user's login
            // into a single column, for example "     Empresa: X     Usuário: Y", which is then
            // appended to the window title.
            string Papel = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN   from sist_empresa e, sist_usuario u" +
                           "  where e.empresa = " + _empresa + "   and e.filial = " + _filial +
                           "   and u.CODIGO = " + _usuario;

            string EmpresaPapel = Classe.DBRetornaValor(Papel);
            this.Text = this.Text + EmpresaPapel;
            // Conexão do Banco de Dados --------------------------------------------------------------------------------

            var Conexao = new DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters();
            // The XpoProvider prefix selects the Oracle provider for the DevExpress data access
            // sources that share this parameter object.
            Conexao.ConnectionString = "XpoProvider=Oracle;" + Classe.ConexaoString();
            // Sets the default period to the current month, from day 1 to the last day that
            // DaysInMonth gives, so a 31-day month runs from day 1 to day 31.
            EdDataInicial.EditValue = new DateTime(DateTime.Now.Year, DateTime.Now.Month, 1);
            EdDataFinal.EditValue = new DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.DaysInMonth(DateTime.Now.Year, DateTime.Now.Month));
            // The connection and all the company, user and branch parameters must be set before
            // Fill runs, or the filter queries run without them.
            DsFiltros.ConnectionParameters = Conexao;
            (DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(DsFiltros.Queries["QFilFiliais"].Parameters, "empresa")).Value = _empresa;
            (DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(DsFiltros.Queries["QFilFiliais"].Parameters, "usuario")).Value = _usuario;
            (DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(DsFiltros.Queries["QFilFamiliaProdutos"].Parameters, "empresa")).Value = _empresa;
            (DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(DsFiltros.Queries["QFilProdutos"].Parameters, "empresa")).Value = _empresa;
            (DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(DsFiltros.Queries["QFilMarcaProdutos"].Parameters, "empresa")).Value = _empresa;
            (DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(DsFiltros.Queries["QFilGrupoEmpresas"].Parameters, "empresa")).Value = _empresa;
            (DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(DsFiltros.Queries["QFilGrupoEmpresas"].Parameters, "filial")).Value = _filial;
            DsFiltros.Fill();
            CbCidades.EditValue = -1;
            // The report sources get the same parameter object, but none of them is filled here,
            // so no report data loads during this method.
            DsNotas.ConnectionParameters = Conexao;
            DsProdutos.ConnectionParameters = Conexao;
            DsCurvaProd.ConnectionParameters = Conexao;
            DsCurvaFornecedor.ConnectionParameters = Conexao;
            DsCurvaGrupoEco.ConnectionParameters = Conexao;
            DsAnaliseFamilia.ConnectionParameters = Conexao;
            DsEmissao.ConnectionParameters = Conexao;
            DsFornecedor.ConnectionParameters = Conexao;
            DsSituacao.ConnectionParameters = Conexao;
            DsNF.ConnectionParameters = Conexao;
            DsEntradaPeriodo.ConnectionParameters = Conexao;
            DsaTransportadora.ConnectionParameters = Conexao;
        }

        /// <summary>
        /// Mirrors the collapse handler: the same index-to-view mapping, with groups expanded
        /// instead.
        /// </summary>
        private void BtExpandir_Click_1(object sender, EventArgs e)
        {
            switch (TbRelatorio.SelectedTabPageIndex)
            {
                case 0:
                    ExpandirGrupo(GvNotas);
                    break;

                case 1:
                    ExpandirGrupo(GvProdutos);
                    break;

                case 2:
                    ExpandirGrupo(GvCurvaProd);
                    break;

                case 3:
                    ExpandirGrupo(GvCurvaFornecedor);
                    break;

                case 4:
                    ExpandirGrupo(GvCurvaGrupoEco);
                    break;

                case 5:
                    ExpandirGrupo(GvAnaliseFamilia);
                    break;

                case 6:
                    ExpandirGrupo(GvEmissao);
                    break;

                case 7:
                    ExpandirGrupo(GvFornecedor);
                    break;

                case 8:
                    ExpandirGrupo(GvSituacao);
                    break;

                case 9:
                    ExpandirGrupo(GvNF);
                    break;

                case 10:
                    ExpandirGrupo(GvEntradaPeriodo);
                    break;

                case 11:
                    ExpandirGrupo(GvTransportadora);
                    break;

            }
        }
        #endregion

        // ========================================================================================================================================
        // Interface Gráfica
        // ========================================================================================================================================
        protected override void Dispose(bool disposing)
        {
            // components is the designer's container; it is null when the form created no
            // components, hence the check.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            // The base call runs whether or not disposing is true, so the form's own resources are
            // always released.
            base.Dispose(disposing);
        }
    }
}
