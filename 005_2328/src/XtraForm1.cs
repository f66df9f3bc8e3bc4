/*
 * Lets the user move supplier titles between two read-only grids: the upper grid holds rows filled
 * by FillPrev or FillPrev866, and the lower grid holds rows filled by FillCanc or FillDesp866. The
 * constructor reads command-line switches and looks up the supplier and title type in the
 * database. It may run LoadView and exit, and otherwise builds the designer components and points
 * both table adapters and the supplier lookup at the same Oracle connection string. _Aviso picks
 * the mode: any value other than -1 uses the aviso queries with _filial, and -1 uses the 866
 * queries with _FilialTit. Load, Consultar and both move buttons use the same pair of fills, so
 * both grids always reflect the same dates and supplier.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid.Views;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraEditors.Filtering;
using Belvebex.Prompt;
using Belvebex.Provider;
using Oracle.DataAccess.Client;
using DevExpress.DataAccess.Sql;
using DevExpress.DataAccess.ConnectionParameters;
using ClasseBelvebex;
using _2328.DsTitulosTableAdapters;


namespace _2328
{
    public partial class XtraForm1 : XtraForm
    {
        /// <summary>
        /// Set only when the -x title is found with SITUACAO 0, and stays 0 otherwise; it is passed
        /// to LoadView.Load.
        /// </summary>
        private int iTipoTitulo;
        private decimal cFornecedor = -1;
        /// <summary>
        /// -1 selects title mode; any other value, parsed from -y, selects aviso mode in every fill
        /// and update below.
        /// </summary>
        private int _Aviso = -1;
        /// <summary>
        /// Defaults that the -e and -u switches replace once parsing succeeds.
        /// </summary>
        private int _empresa= 999;
        private int _filial;
        private int _FilialTit;
        private string _Titulo = "";
        private int _usuario = 25;
        /// <summary>
        /// Copied from sessaoAmbiente and handed to Classe before any DBRetornaValor call.
        /// </summary>
        private string Sessao;

        /// <summary>
        /// Filled from switches of the form "-sVALUE": the first two characters pick the field and
        /// the rest is the value.
        /// </summary>
        public String sessaoAmbiente = "BELVEBEX Testes";
        public String usuarioAmbiente = "";
        public String empresaAmbiente = "";
        public String filialAmbiente = "";
        public String programaAmbiente = "2328";
        public String TituloAmbiente = "";
        public String AvisoAmbiente = "";
        public String FilialTitAmbiente = "";  
        /// <summary>
        /// Runs the scalar lookups below through DBRetornaValor and supplies the connection string;
        /// its Sessao must be set first.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        public XtraForm1()
        {
            // The first entry is normally the program path, which matches no switch and is
            // skipped.
            string[] args = Environment.GetCommandLineArgs();
            try
            {
                // A later switch with the same letter overwrites an earlier one. An argument
                // shorter than two characters makes Substring throw, and the empty catch then ends
                // parsing, so later switches are ignored.
                for (int i = 0; i < args.Length; i++)
                {
                    if (args[i].Substring(0, 2) == "-s")
                    {
                        sessaoAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                    if (args[i].Substring(0, 2) == "-u")
                    {
                        usuarioAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                    if (args[i].Substring(0, 2) == "-e")
                    {
                        empresaAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                    if (args[i].Substring(0, 2) == "-f")
                    {
                        filialAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                    if (args[i].Substring(0, 2) == "-p")
                    {
                        programaAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                    if (args[i].Substring(0, 2) == "-x")
                    {
                        TituloAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }

                    if (args[i].Substring(0, 2) == "-y")
                    {
                        AvisoAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }

                    if (args[i].Substring(0, 2) == "-z")
                    {
                        FilialTitAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                }
            }
            catch
            {
            }

            // Only a warning: construction goes on with the defaults, and the conversions below
            // then fail on the empty strings.
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 || empresaAmbiente.Length < 1 || filialAmbiente.Length < 1)
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
            }
            try
            {
                
                _empresa = Convert.ToInt32(empresaAmbiente);
                _filial = Convert.ToInt32(filialAmbiente);
                _usuario = Convert.ToInt32(usuarioAmbiente);
                // Without the -z argument the title's filial defaults to the session filial.
                _FilialTit = FilialTitAmbiente == "" ? _filial : Convert.ToInt32(FilialTitAmbiente);
                // Without -x the aviso number comes from -y. With neither switch, converting ""
                // throws, and the catch shows the message and skips the rest of this block,
                // including setting Sessao. When both -x and -y are given, _Aviso stays -1 and
                // _Titulo stays empty.
                if (TituloAmbiente == "")
                {
                    _Aviso = Convert.ToInt32(AvisoAmbiente);
                }
                else
                {
                    if (AvisoAmbiente == "")
                    {
                        _Titulo = TituloAmbiente;
                    }
                }
                
                Sessao = sessaoAmbiente;
                Classe.Sessao = Sessao;

                // Builds the caption suffix showing the company's trade name and the user's login;
                // only integer values are concatenated into it.
                string varcon = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN " +
                "  from sist_empresa e, sist_usuario u " +
                " where e.empresa = " + _empresa + "   and e.filial = " + _filial +
                "   and u.CODIGO = " + _usuario;
                string resultquery1 = Classe.DBRetornaValor(varcon);

                Text += resultquery1;

                // In title mode the title type is read only for rows with SITUACAO 0, while the
                // supplier is read whatever the situation is. Each query runs twice, once for the
                // emptiness test and once for the value.
                if (_Titulo != "")
                {
                    string SqlCx = "SELECT TO_CHAR(TIPO_TITULO) " +
                   "   FROM CPAG_TITULO" +
                   "  WHERE SITUACAO = 0 " +
                   "    AND EMPRESA = " + _empresa +
                   "    AND FILIAL = " + _FilialTit +
                   "    AND TITULO = '" + _Titulo.Replace("'", "''") + "'";
                    if (Classe.DBRetornaValor(SqlCx) != "")
                    {
                        iTipoTitulo = Convert.ToInt32(Classe.DBRetornaValor(SqlCx));
                    }
                    string SqlFor = "SELECT TO_CHAR(FORNECEDOR) " +
                        "   FROM CPAG_TITULO" +
                        "  WHERE EMPRESA = " + _empresa +
                        "    AND FILIAL = " + _FilialTit +
                        "    AND TITULO = '" + _Titulo.Replace("'", "''") + "'";
                    if (Classe.DBRetornaValor(SqlFor) != "")
                    {
                        cFornecedor = Convert.ToInt32(Classe.DBRetornaValor(SqlFor));
                    }
                }
                // Aviso lookups use the session filial, not _FilialTit.
                if (_Aviso != -1)
                {
                    string SqlFor = "SELECT TO_CHAR(FORNECEDOR) " +
                        "   FROM ADMM_AVISO" +
                        "  WHERE EMPRESA = " + _empresa +
                        "    AND FILIAL = " + _filial +
                        "    AND AVISO = " + _Aviso;
                    if (Classe.DBRetornaValor(SqlFor) != "")
                    {
                        cFornecedor = Convert.ToInt32(Classe.DBRetornaValor(SqlFor));
                    }
                }

            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }

            // The DevExpress data source needs the "XpoProvider=Oracle;" prefix to choose its
            // provider, while the OracleConnection below takes the plain string.
            string ConnectionString = Classe.ConexaoString();

            CustomStringConnectionParameters CustomConnection = new CustomStringConnectionParameters();
            CustomConnection.ConnectionString = "XpoProvider=Oracle;" + ConnectionString;
            CustomStringConnectionParameters conn = CustomConnection;

            Belvebex.BelvebexConecta.Default.Sessao = sessaoAmbiente;
            Belvebex.BelvebexConecta.Default.CodigoUsuario = _usuario.ToString();
            Belvebex.BelvebexConecta.Default.CodigoEmpresa = _empresa;
            Belvebex.BelvebexConecta.Default.CodigoFilial = _filial;
 
            try
            {
                // Only title mode runs LoadView. A true result ends the process with exit code 0
                // before any control exists; an exception is shown and construction continues.
                if (_Aviso == -1)
                {
                    LoadView Load = new LoadView();
                    if (Load.Load(_empresa, _FilialTit, iTipoTitulo, _Titulo, ConnectionString))
                    {
                        Environment.Exit(0);
                    }
                }
            }
            catch (Exception err)
            {
                MessageBox.Show(err.ToString(), "Atenção - LoadView", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            // The designer components must exist before the connections and the date editors are
            // set below. The LoadView call above has to come first so the process can exit without
            // building the form. The designer sets the caption, so the company and user read above
            // are added to it again.
            string legenda = Text;
            InitializeComponent();
            Text += legenda;

            try
            {
                DsFiltro.ConnectionParameters = conn;
                // One connection object is shared by both adapters. The one the designer created
                // is closed before it is replaced.
                OracleConnection oraConn = new OracleConnection(ConnectionString);

                dTAdapterPrev_Canc.Connection.Close();
                dTAdapterPrev_Canc.Connection = oraConn;

                dTAdapterCanc_Prev.Connection.Close();
                dTAdapterCanc_Prev.Connection = oraConn;
            }
            catch (Exception err)
            {
                MessageBox.Show(err.ToString(), "Atenção - Conexão", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            // Defaults the range to the whole current month; in a 28-day February, for example,
            // DataIni is day 1 and DataFim is day 28.
            DateTime DataAtual = DateTime.Today;
            int DiasMes = DateTime.DaysInMonth(DataAtual.Year, DataAtual.Month);
            DateTime DataIni = new DateTime(DataAtual.Year, DataAtual.Month, 1);
            DateTime DataFim = new DateTime(DataAtual.Year, DataAtual.Month, DiasMes);
            EdDataIni.DateTime = DataIni;
            EdDataFim.DateTime = DataFim;


            // Keying both tables by TITULO alone lets Rows.Find locate a moved title after a
            // refill; without a primary key, Find throws.
            DsTitulos.DTPrev_CancDataTable DTv = DsTitulosPrev.DTPrev_Canc;
            DTv.PrimaryKey = new DataColumn[] { DsTitulosPrev.DTPrev_Canc.Columns["TITULO"] };
            DsTitulos.DTCanc_PrevDataTable DTc = DsTitulosCanc.DTCanc_Prev;
            DTc.PrimaryKey = new DataColumn[] { DsTitulosCanc.DTCanc_Prev.Columns["TITULO"] };

            // Set after InitializeComponent so it overrides the designer's -1. Show is called
            // here, inside the constructor.
            CbFornecedor.EditValue = cFornecedor;
            Show();
        }



        /// <summary>
        /// The supplier lookup is filled here, after the constructor has already set its EditValue.
        /// The dates are passed as the editors' display text, not as DateTime values.
        /// </summary>
        private void XtraForm1_Load(object sender, EventArgs e)
        {
            StartPosition = FormStartPosition.CenterScreen;
            DsFiltro.Fill();

            if (_Aviso != -1)
            {
                // If the lookup value is null, Convert.ToDecimal gives 0 rather than -1.
                dTAdapterPrev_Canc.FillPrev(DsTitulosPrev.DTPrev_Canc, EdDataIni.Text, EdDataFim.Text, _filial, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
                dTAdapterCanc_Prev.FillCanc(DsTitulosCanc.DTCanc_Prev, EdDataIni.Text, EdDataFim.Text, _filial, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));

            }
            else
            {
                dTAdapterPrev_Canc.FillPrev866(DsTitulosPrev.DTPrev_Canc, EdDataIni.Text, EdDataFim.Text, _FilialTit, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
                dTAdapterCanc_Prev.FillDesp866(DsTitulosCanc.DTCanc_Prev, EdDataIni.Text, EdDataFim.Text, _FilialTit, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
            }
        }


        /// <summary>
        /// Moves the focused upper-grid title with the mode's update query, refills both grids,
        /// then focuses the same title in the lower grid.
        /// </summary>
        private void BtCancelarTitOnClick(object sender, EventArgs e)
        {
            try
            {
                // With no focused row the cell value is null and nothing happens.
                if (gvTitPrevistos.GetFocusedRowCellValue("TITULO") == null)
                {
                    return;
                }
                // Captured before the refills, which clear and reload the tables and change the
                // focused row.
                String stitulo = gvTitPrevistos.GetFocusedRowCellValue("TITULO").ToString();

                if (_Aviso != -1)
                {
                    // Only the aviso-mode update receives the aviso number.
                    dTAdapterPrev_Canc.UpdatePrev_Canc(_Aviso, gvTitPrevistos.GetFocusedRowCellValue("TITULO").ToString(), _empresa, _filial);
                    dTAdapterPrev_Canc.FillPrev(DsTitulosPrev.DTPrev_Canc, EdDataIni.Text, EdDataFim.Text, _filial, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
                    dTAdapterCanc_Prev.FillCanc(DsTitulosCanc.DTCanc_Prev, EdDataIni.Text, EdDataFim.Text, _filial, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
                }
                else
                {
                    dTAdapterPrev_Canc.UpdatePrev866(gvTitPrevistos.GetFocusedRowCellValue("TITULO").ToString(), _empresa, _FilialTit);
                    dTAdapterPrev_Canc.FillPrev866(DsTitulosPrev.DTPrev_Canc, EdDataIni.Text, EdDataFim.Text, _FilialTit, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
                    dTAdapterCanc_Prev.FillDesp866(DsTitulosCanc.DTCanc_Prev, EdDataIni.Text, EdDataFim.Text, _FilialTit, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
                }
                // The data-table index is turned into a grid row handle so the focus stays right
                // when the view is sorted.
                int rowIndex = DsTitulosCanc.DTCanc_Prev.Rows.IndexOf(DsTitulosCanc.DTCanc_Prev.Rows.Find(stitulo));
                GvTitCancelados.FocusedRowHandle = GvTitCancelados.GetRowHandle(rowIndex);
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }

        /// <summary>
        /// Mirror of BtCancelarTitOnClick: moves the focused lower-grid title back with the mode's
        /// update query, refills both grids and focuses the title in the upper grid.
        /// </summary>
        private void BtAtivarTitOnClick(object sender, EventArgs e)
        {
            try
            {
                if (GvTitCancelados.GetFocusedRowCellValue("TITULO") == null)
                {
                    return;
                }
                String stitulo = GvTitCancelados.GetFocusedRowCellValue("TITULO").ToString();
                
                    if (_Aviso != -1)
                    {
                        dTAdapterCanc_Prev.UpdateCanc_Prev(GvTitCancelados.GetFocusedRowCellValue("TITULO").ToString(), _empresa, _filial);
                        dTAdapterPrev_Canc.FillPrev(DsTitulosPrev.DTPrev_Canc, EdDataIni.Text, EdDataFim.Text, _filial, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
                        dTAdapterCanc_Prev.FillCanc(DsTitulosCanc.DTCanc_Prev, EdDataIni.Text, EdDataFim.Text, _filial, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
                    }
                    else
                    {
                        // In this mode the title's own filial (_FilialTit) is used, as in loading,
                        // confirming and refreshing.
                        dTAdapterCanc_Prev.UpdateDesp866(GvTitCancelados.GetFocusedRowCellValue("TITULO").ToString(), _empresa, _FilialTit);
                        dTAdapterPrev_Canc.FillPrev866(DsTitulosPrev.DTPrev_Canc, EdDataIni.Text, EdDataFim.Text, _FilialTit, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
                        dTAdapterCanc_Prev.FillDesp866(DsTitulosCanc.DTCanc_Prev, EdDataIni.Text, EdDataFim.Text, _FilialTit, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
                    }
                    // Find works because the constructor keyed DTPrev_Canc by TITULO.
                    int rowIndex = DsTitulosPrev.DTPrev_Canc.Rows.IndexOf(DsTitulosPrev.DTPrev_Canc.Rows.Find(stitulo));
                    gvTitPrevistos.FocusedRowHandle = gvTitPrevistos.GetRowHandle(rowIndex);
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message);
            }
        }

        /// <summary>
        /// Refills both grids for the current dates and supplier. In title mode the fills use
        /// _FilialTit, as XtraForm1_Load does.
        /// </summary>
        private void BtConsultar_Click(object sender, EventArgs e)
        {
            // Uses the date editors' current text and the selected supplier, so a changed filter
            // takes effect only through this button or a move.
            if (_Aviso != -1)
            {
                dTAdapterPrev_Canc.FillPrev(DsTitulosPrev.DTPrev_Canc, EdDataIni.Text, EdDataFim.Text, _filial, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
                dTAdapterCanc_Prev.FillCanc(DsTitulosCanc.DTCanc_Prev, EdDataIni.Text, EdDataFim.Text, _filial, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));

            }
            else
            {
                dTAdapterPrev_Canc.FillPrev866(DsTitulosPrev.DTPrev_Canc, EdDataIni.Text, EdDataFim.Text, _FilialTit, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
                dTAdapterCanc_Prev.FillDesp866(DsTitulosCanc.DTCanc_Prev, EdDataIni.Text, EdDataFim.Text, _FilialTit, _empresa, Convert.ToDecimal(CbFornecedor.EditValue));
            }

        }

    }
}
