/*
 * Shows a read-only report of order items whose order has a programação (a.op) set, filtered by
 * emission period, branch, status and programação text. Load reads session, company and branch
 * from BelvebexConecta.Default, sets the window title, fills both combos with a -1 "all" entry
 * preselected, installs the grid translations and opens _db. Consultar then runs AtualizaGrid,
 * which rebuilds the grid from one query inside BeginUpdate/EndUpdate. Excel export and print
 * preview use whatever rows the grid holds at that moment, so both are empty until a query has
 * run.
 */
using System;
using System.Diagnostics;
using System.Windows.Forms;
using My.Resources;
using Telerik.WinControls;
using Telerik.WinControls.Data;
using Telerik.WinControls.Localization;
using Telerik.WinControls.UI;
using Telerik.WinControls.UI.Export;
using Belvebex.UI.Translate;
using WindowsFormsApplication1.UI.Translate;
using ClasseBelvebex;

using System.Data.Odbc;

namespace Belvebex.View
{
    public partial class FormRelatPedidoOP : Form
    {
        /// <summary>
        /// The default instance hooks FormClosed to reset this field, so the next
        /// Default call builds a fresh form.
        /// </summary>
        private static FormRelatPedidoOP defaultInstance;

        public int CodigoEmpresa;
        public int CodigoFilial;
        /// <summary>
        /// Whichever instance is built first, directly or through Default, becomes the shared
        /// default instance.
        /// </summary>
        public FormRelatPedidoOP()
        {
            this.InitializeComponent();
            if (defaultInstance == null)
            {
                defaultInstance = this;
                this.FormClosed += defaultInstance_FormClosed;
            }
        }

        /// <summary>
        /// Returns the live shared instance, or builds one when none exists or the last one was
        /// closed.
        /// </summary>
        public static FormRelatPedidoOP Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormRelatPedidoOP();
                    defaultInstance.FormClosed += defaultInstance_FormClosed;
                }

                return defaultInstance;
            }
        }

        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        #region variaveis globais
        private string Sessao = "";
        /// <summary>
        /// Set in Load; _empresa restricts every report query to the session's company.
        /// </summary>
        int _empresa; int _filial;
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        public string tituloConsultar = "";
        private string tituloPrograma = "";
        public decimal MeuEstilo = 1;
        /// <summary>
        /// Stays null until Load runs, so FillGridPedido can only be used after the form has
        /// loaded.
        /// </summary>
        private BancoDados _db;

        #endregion

        private void FormRelatPedidoOP_Load(object sender, EventArgs e)
        {


            this.Sessao = BelvebexConecta.Default.Sessao;
            this.Classe.Sessao = BelvebexConecta.Default.Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;
            // Title suffix is the fantasia name plus "(empresa/filial)"; for company 1, branch 2
            // it reads "Name(1/2)".
            string tituloEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial + "");
            tituloPrograma = Belvebex.Default.DescricaoPrograma;
            Text = tituloPrograma + " - " + tituloEmpresa;

            
            string SqlCbo = "";
            // Lists only the current company's branches linked to the current user, plus a -1
            // "Todas as filiais" row, sorted by display name.
            SqlCbo = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + _empresa + " union all select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual  order by 2";
            // Preselecting -1 means FillGridPedido adds no branch filter until the user picks one.
            Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", SqlCbo); cbFilial.SelectedValue = -1M;

            // Codes 0–3 match the decode in the report query. Sorting by code as text puts '-1'
            // first, because '-' sorts before digits.
            SqlCbo = "select '0' codigo, 'Aberto' nome from dual union all select '1' codigo, 'Cancelado' nome from dual " +
                                          " union all select '2' codigo, 'Faturado' nome from dual " +
                                          " union all select '3' codigo, 'Aguardando Entrega' nome from dual " +
                                          " union all select '-1' codigo, 'Todos' nome from dual  order by 1";
            Belvebex.Default.PreencherCbo(cbSituacao, "codigo", "nome", SqlCbo); cbSituacao.SelectedValue = "-1";

            // These providers are static, so the translations apply to every RadGridView and print
            // dialog created afterwards, not only this form.
            Telerik.WinControls.Localization.LocalizationProvider<Telerik.WinControls.UI.Localization.RadGridLocalizationProvider>.CurrentProvider = new WindowsFormsApplication1.UI.Translate.RadGridTranslate();
            Telerik.WinControls.Localization.LocalizationProvider<Telerik.WinControls.UI.PrintDialogsLocalizationProvider>.CurrentProvider = new global::Belvebex.UI.Translate.PrintPreviewTranslate();

            _db = new BancoDados(Classe.ConexaoString());


        }

        private void btnExcel_Click(object sender, EventArgs e)
        {

            ExportToExcelML excelExporter = new ExportToExcelML(this.radGridPedido);
            excelExporter.ExportVisualSettings = true;
            excelExporter.SheetName = "Pedidos";

            {
                try
                {
                    DialogoBox.FileName = "Rel_Pedido_OP.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    // The export runs only after the user confirms a non-empty file name.
                    if (DialogoBox.ShowDialog() == System.Windows.Forms.DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        this.Cursor = Cursors.WaitCursor;
                        excelExporter.RunExport(DialogoBox.FileName);


                        this.Cursor = Cursors.Default;
                        MessageBox.Show("Planilha exportada com sucesso");

                        // Opens the exported file with whatever program the system associates with
                        // .xls.
                        System.Diagnostics.Process.Start(DialogoBox.FileName);
                    }
                }
                catch
                {
                    // Covers failures from the save dialog, the export and opening the file.
                    MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
                }

            }

        }
        private void btnPrint_Click(object sender, EventArgs e)
        {
            radGridPedido.PrintPreview();
        }

        private void BtConsultar_Click(object sender, EventArgs e)
        {
            AtualizaGrid();
        }

        private void AtualizaGrid()
        {
            // Lets pending window messages run, such as repainting after the click, before the
            // grid is rebuilt.
            Application.DoEvents();
            radGridPedido.BeginUpdate();
            this.FillGridPedido(radGridPedido);
            radGridPedido.EndUpdate();
        }


        public void FillGridPedido(RadGridView gridView)
        {
            // Old rows are removed first, so each query replaces the previous result instead of
            // appending to it.
            gridView.Rows.Clear();
            string where = "";
            where = where + " and trunc(a.emissao) between '" + data_inicial.Text + "' and '" + data_final.Text + "' ";
            // -1 is the "all" entry; any other branch code is appended unquoted as a number.
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
                where = where + " and a.filial = " + cbFilial.SelectedValue + "";
            if (Convert.ToInt32(cbSituacao.SelectedValue) != -1)
                where = where + " and a.situacao = " + cbSituacao.SelectedValue + "";
            try
            {

                // Single quotes are doubled before quoting, so A'B becomes 'A''B' in the SQL.
                if (txtProgramacao.Text.Length>0)
                    where = where + " and a.op = '" + txtProgramacao.Text.Replace("'", "''") + "' ";



            }
            catch
            { }


            string sSql = "";

            // Rows are added by position, so these 21 selected values must stay in the same order
            // as the grid's 21 columns. For example, the sixth value, a.op, fills "Programação".
            // The (+) outer joins keep orders that have no transporter, or whose product has no
            // group. Status codes outside 0–3 display as 'Outras'.
            sSql = " select a.pedido, a.cliente||' '||c.nome, " +
                    " to_char(a.emissao, 'dd/mm/yyyy') emissao, " +
                    " decode(a.situacao, 0, 'Aberto', 1, 'Cancelado', 2, 'Faturado', 3, 'Aguardando Entrega', 'Outras'),"+
                    " a.transp||' '||d.nome,"+
                    " a.op, to_char(a.inicio_producao, 'dd/mm/yyyy'), to_char(a.previsao_coleta, 'dd/mm/yyyy'), to_char(a.data_coleta, 'dd/mm/yyyy'),"+
                    " to_char(a.valor_frete, 'fm999G999G990D00'),"+
                    " b.produto, b.descricao, "+
                    " f.nome material, e.desc_cor cor, e.comprimento||' x '||e.largura||' x '||e.espessura formato, "+
                    " to_char(b.qtde, 'fm999G999G990D0000'), b.unidade_venda, b.ordem_producao, b.obs,"+
                    " a.obs, a.obs_frete"+
                    " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_cpag_fornecedor d,"+
                    " v_enge_produto_cadastro e, admm_grupo f"+
                    " where a.empresa    =  " + _empresa + 
                    where+
                    " and d.codigo(+) = a.transp"+
                    " and a.empresa = b.empresa"+
                    " and a.filial = b.filial"+
                    " and a.pedido = b.pedido"+
                    " and a.cliente = c.codigo"+
                    " and e.grupo   = f.codigo (+)"+
                    " and e.empresa = f.empresa (+)"+
                    " and e.produto = b.produto"+
                    " and e.empresa = b.empresa"+
                    " and a.op is not null"+
                    " order by a.emissao, a.pedido";

            // The reader is obtained outside the try below, so a failure while running the query
            // is not caught by that handler.
            System.Data.OracleClient.OracleDataReader dr = _db.DataReader(sSql);
            try
            {
                while (dr.Read())
                {
                    // Each record is copied field by field into an array sized to the reader's
                    // field count.
                    object[] row0 = new object[dr.FieldCount];
                    for (int i = 0; i < dr.FieldCount; i++)
                    {
                        row0[i] = dr.GetValue(i);
                    }
                    gridView.Rows.Add(row0);
                }
                dr.Dispose(); dr.Close();
            }
            catch (Exception ex)
            {
                // If reading fails, the rows already added stay in the grid next to the error
                // message.
                MessageBox.Show("Não foi possível carregar os pedidos: " + ex.Message);
            }


        }
    }
}
