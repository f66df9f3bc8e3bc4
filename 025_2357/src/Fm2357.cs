/*
 * Runs a monthly sales summary. The load handler reads session, user, company and branch from
 * command-line switches, gives both SQL data sources one Oracle connection, and fills the lookup
 * queries behind the filter combos. The query button copies the combo and date values into the
 * grid query's parameters and fills the pivot grid, whose period columns are ordered by a hidden
 * ORDEM field. The load handler must finish first, because it is the only place the connection
 * parameters are set. Other buttons collapse or expand the pivot and export it to an .xlsx file.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraReports.Parameters;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.DataAccess.Sql;
using System.Data.OleDb;
using DevExpress.XtraPivotGrid;
using DevExpress.XtraGrid.Views.BandedGrid;
using DevExpress.XtraEditors;
using System.Collections;

namespace _2357
{
    public partial class Fm2357 : Form
    {
        /// <summary>
        /// These starting values reach the connection singleton in the load handler before any
        /// switch is read. They are replaced only after all four switches parse.
        /// </summary>
        private int _empresa = 999;
        private int _filial;
        private int _usuario = 25;
        /// <summary>
        /// This field starts non-empty, so the load check fails on the session only when "-s" is
        /// passed with nothing after it.
        /// </summary>
        public string sessaoAmbiente = "BELVEBEX Testes";
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "2328";
        private string Sessao;
        /// <summary>
        /// Provides the title lookup and the connection string. Its Sessao is set in the load
        /// handler before either is used.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        public Fm2357()
        {
            // Must run first, because it creates the two date editors set below.
            InitializeComponent();
            DateTime dataAtual = DateTime.Today;                            //Busca a data de hoje
            // Defaults the range to the whole current month: in a 30-day month this gives day 1 to
            // day 30.
            int ultimoDia = DateTime.DaysInMonth(dataAtual.Year, dataAtual.Month);
            DateTime primeiroDiaMes = new DateTime(dataAtual.Year, dataAtual.Month, 1);
            DateTime ultimoDiaMes = new DateTime(dataAtual.Year, dataAtual.Month, ultimoDia);
            EdDataIni.DateTime = primeiroDiaMes;
            EdDataFim.DateTime = ultimoDiaMes;
        }

        /// <summary>
        /// Parses the switches, validates them, sets the window title, connects both data sources
        /// and fills the lookup queries, in that order.
        /// </summary>
        private void Fm2333_Load(object sender, EventArgs e)
        {
            // The singleton gets the field initializers here, not the parsed switch values.
            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;
            // Element 0 is the program path. Each later argument is matched on its first two
            // characters, and the rest becomes the value, so "-e12" sets the company text to "12".
            String[] a = Environment.GetCommandLineArgs();
            int i;
            try
            {
                for (i = 0; i < a.Length; i++)
                {

                    // An argument shorter than two characters throws in Substring. The empty catch
                    // then ends the loop, so any switches after it stay unread.
                    if (a[i].Substring(0, 2) == "-s")
                    {
                        sessaoAmbiente = a[i].Substring(2, a[i].Length - 2);

                    }
                    else if (a[i].Substring(0, 2) == "-u")
                    {
                        usuarioAmbiente = a[i].Substring(2, a[i].Length - 2);
                    }
                    else if (a[i].Substring(0, 2) == "-e")
                    {
                        empresaAmbiente = a[i].Substring(2, a[i].Length - 2);
                    }
                    else if (a[i].Substring(0, 2) == "-f")
                    {
                        filialAmbiente = a[i].Substring(2, a[i].Length - 2);
                    }
                    else if (a[i].Substring(0, 2) == "-p")
                    {
                        programaAmbiente = a[i].Substring(2, a[i].Length - 2);
                    }
                }
            }
            catch
            {
            }
            // All four texts must be non-empty. An empty program switch does not stop the load.
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 || empresaAmbiente.Length < 1
                || filialAmbiente.Length < 1)
            {
                // The warning is shown and the load stops before the conversions below.
                MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }
            // A non-numeric -e, -f or -u value throws here, and the form load is
            // aborted.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);
            Sessao = sessaoAmbiente;
            Classe.Sessao = Sessao;

            // Only the three converted integers go into this text, so non-numeric input has
            // already failed above.
            string sComando =
                "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN   "
                   + "from sist_empresa e, sist_usuario u "
                   + " where e.empresa = " + _empresa + "" + "   and e.filial = " + _filial + ""
                   + "   and u.CODIGO = " + _usuario;
            // The returned text is appended to the designer caption.
            string sDescUsuario = Classe.DBRetornaValor(sComando);
            this.Text += sDescUsuario;

            // CONEXAO COM BANCO PARA TODOS OS DATASOURCES
            string stringConexao = Classe.ConexaoString();
                // Both data sources share this one parameter object. Its text is the provider
                // prefix followed by the connection string returned by Classe.
                var p = new DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters();
                p.ConnectionString = "XpoProvider=Oracle;" + stringConexao;
                var GoogleSheetsDataSource = p;
                DsFiltro.ConnectionParameters = GoogleSheetsDataSource;
                DsGrid.ConnectionParameters = GoogleSheetsDataSource;
                
                //passa dados para os parâmetros da query
                ((DevExpress.DataAccess.Sql.SqlQuery)DsFiltro.Queries["QryNota"]).Parameters.GetByName("P_EMPRESA").Value = _empresa;
                ((DevExpress.DataAccess.Sql.SqlQuery)DsFiltro.Queries["QryNota"]).Parameters.GetByName("P_FILIAL").Value = _filial;

                ((DevExpress.DataAccess.Sql.SqlQuery)DsFiltro.Queries["QrySubGrupo"]).Parameters.GetByName("P_EMPRESA").Value = _empresa;
                ((DevExpress.DataAccess.Sql.SqlQuery)DsFiltro.Queries["QrySubGrupo"]).Parameters.GetByName("P_GRUPO").Value = (-1);

                ((DevExpress.DataAccess.Sql.SqlQuery)DsFiltro.Queries["QryFamilia"]).Parameters.GetByName("P_EMPRESA").Value = _empresa;

                ((DevExpress.DataAccess.Sql.SqlQuery)DsFiltro.Queries["QryFilial"]).Parameters.GetByName("P_EMPRESA").Value = _empresa;


                // Runs after the parameters are set. QrySubGrupo is filled once, with P_GRUPO as
                // -1, and this file does not refill it when the group changes.
                this.DsFiltro.Fill();

        }



        /// <summary>
        /// Collapses every row and column group of the pivot.
        /// </summary>
        private void BtAgrupar_Click(object sender, EventArgs e)
        {
            pivotGridControl1.CollapseAll();
        }

        /// <summary>
        /// Expands every row and column group of the pivot.
        /// </summary>
        private void BtDesagrupar_Click(object sender, EventArgs e)
        {
            pivotGridControl1.ExpandAll();
        }

        /// <summary>
        /// Proposes a default file name and limits the dialog to .xlsx. Any exception from the
        /// dialog or the export shows the folder-permission message.
        /// </summary>
        private void BtExcel_Click(object sender, EventArgs e)
        {
            try
            {
                saveFileDialog.FileName = "ResumoFaturamentoMensal";
                saveFileDialog.Filter = "Arquivos em Excel |*.xlsx";
                if (saveFileDialog.ShowDialog() == DialogResult.OK)
                {
                    if (saveFileDialog.FileName.Length > 0)
                    {
                        pivotGridControl1.ExportToXlsx(saveFileDialog.FileName);
                        MessageBox.Show("Relatório exportado com sucesso", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
            }
        }


        /// <summary>
        /// Copies each combo's EditValue into a grid-query parameter. The default "-1" string or
        /// the decimal -1 converts to -1. A null EditValue becomes 0 through Convert.ToDecimal, or
        /// an empty string for the product.
        /// </summary>
        private void BtConsulta_Click(object sender, EventArgs e)
        {
            TimeSpan subtractedDate = EdDataFim.DateTime.Subtract(EdDataIni.DateTime);
                    
            //passa dados para os parâmetros da query
            ((DevExpress.DataAccess.Sql.SqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters.GetByName("P_EMPRESA").Value = _empresa;
            ((DevExpress.DataAccess.Sql.SqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters.GetByName("P_FILIAL").Value = Convert.ToDecimal(CbFilial.EditValue);
            ((DevExpress.DataAccess.Sql.SqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters.GetByName("P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
            ((DevExpress.DataAccess.Sql.SqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters.GetByName("P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
            ((DevExpress.DataAccess.Sql.SqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters.GetByName("P_NOTA").Value = Convert.ToDecimal(CbNota.EditValue);
            ((DevExpress.DataAccess.Sql.SqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters.GetByName("P_GRUPO").Value = Convert.ToDecimal(CbGrupo.EditValue);
            ((DevExpress.DataAccess.Sql.SqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters.GetByName("P_SUB_GRUPO").Value = Convert.ToDecimal(CbSubgrupo.EditValue);
            ((DevExpress.DataAccess.Sql.SqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters.GetByName("P_FAMILIA_PRODUTO").Value = Convert.ToDecimal(CbFamilia.EditValue);

            // An empty date editor stops the query with a warning. The parameters already set stay
            // as they are.
            if (EdDataIni.Text != "" && EdDataFim.Text != "")
            {
                ((DevExpress.DataAccess.Sql.SqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters.GetByName("P_DATAINI").Value = EdDataIni.DateTime;
                ((DevExpress.DataAccess.Sql.SqlQuery)DsGrid.Queries["QryMargemContrib"]).Parameters.GetByName("P_DATAFIM").Value = EdDataFim.DateTime;

                

                //EXECUTA APENAS SE OS DADOS FOREM PREENCHIDOS
                //carrega todos os dados
                try
                {
                    // The wait form opens before the fill. A fill error is shown as a message box,
                    // and the grid keeps its previous data.
                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm("Aguarde", "Carregando dados...");
                    DsGrid.Fill();
                }
                catch(Exception alerta)
                {
                    MessageBox.Show(alerta.Message);
                }
                // Runs after the catch, so the wait form closes whether the fill succeeds or
                // fails.
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseDefaultWaitForm();

            }
            else
            {
                MessageBox.Show("Favor informar as datas!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

        #region Cor de linha em foco

        /// <summary>
        /// int.MinValue means that no row is under the cursor. The setter stores only a changed
        /// handle.
        /// </summary>
        private int hotTrackRow = int.MinValue;
        private int HotTrackRow
        {
            get { return hotTrackRow; }
            set
            {
                if (hotTrackRow != value)
                {
                    hotTrackRow = value;
                }
            }
        }

        /// <summary>
        /// Takes the sender as a grid view and records the handle of the row cell under the
        /// pointer, or int.MinValue when the pointer is elsewhere.
        /// </summary>
        private void GvMargemContrib_MouseMove(object sender, MouseEventArgs e)
        {
            DevExpress.XtraGrid.Views.Grid.GridView view =
                 (sender as DevExpress.XtraGrid.Views.Grid.GridView);
            DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo info = view.CalcHitInfo(new Point(e.X, e.Y));
            if (info.InRowCell) {
                HotTrackRow = info.RowHandle;
            }
            else
            {
                HotTrackRow = int.MinValue;                
            }
        }


        #endregion


        private void GvMargemContrib_RowCellStyle(object sender, DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs e)
        {


        }

        private void GvMargemContrib_CustomDrawFooterCell(object sender, DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs e)
        {
            
        }

        /// <summary>
        /// Called for each pair of values when a field's sort mode is custom.
        /// </summary>
        private void pivotGridControl1_CustomFieldSort(object sender, DevExpress.XtraPivotGrid.PivotGridCustomFieldSortEventArgs e)
        {
            
            // Only the period field is reordered. Comparing the two rows' ORDEM values, such as 1
            // and 2, gives a negative result, which places the first row's period to the left
            // whatever its formatted date.
            if (e.Field.FieldName == "COMPETENCIA")
            {
                // Retrieve the correct values from the underlying data source.
                object obj1 = e.GetListSourceColumnValue(e.ListSourceRowIndex1, "ORDEM");
                object obj2 = e.GetListSourceColumnValue(e.ListSourceRowIndex2, "ORDEM");

                //Perform the custom sorting. Use the Comaprer object for default sorting rules. 
                e.Result = Comparer.Default.Compare(obj1, obj2);

                //Mark the event as handled. A standard sorting algorithm will not be used.
                e.Handled = true;
            }
        }

        private void labelControl2_Click(object sender, EventArgs e)
        {

        }
    }
}
