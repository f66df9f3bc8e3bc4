/*
 * Drives a lot-assignment screen for order items. On load it reads session, user, company and
 * branch from the command line, points every data source at the helper's connection string and
 * fills the filter lookups. "Consultar" loads a three-level master/detail grid of orders, their
 * items and lots. The lot button on an item row builds a proposed split of the item quantity
 * across stock lots in a side grid; the user edits it there and "Gravar" checks it, then replaces
 * the item's rows with one row per lot in a single transaction and reloads the grid. Most handlers
 * find their item row through GvApontamentoLote.FocusedRowHandle, which the FocusedViewChanged
 * handler keeps pointed at the master row of the detail last clicked.
 */
using ClasseBelvebex;
using DevExpress.Utils;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Layout;
using Oracle.ManagedDataAccess.Client;
using System;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace _2339
{
    public partial class FmApontamentoLote : Form
    {
        /// <summary>
        /// Branch code parsed from the -f argument in the Load handler; it is used in every query
        /// and write along with _empresa.
        /// </summary>
        int _filial;
        /// <summary>
        /// Defaults for the command-line values. The session already has a value, so the Load check
        /// passes without -s, but user, company and branch must be supplied.
        /// </summary>
        public string sessaoAmbiente = "BELVEBEX Testes";
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "2339";
        /// <summary>
        /// Shared helper that supplies the connection string and single-value queries; its Sessao
        /// is set in the Load handler before any of its other calls here.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();


        /// <summary>
        /// Placeholders that the Load handler overwrites with the numeric -e and -u values.
        /// </summary>
        private int _empresa = 1;
        private int _usuario = 1;
        private string Sessao = "";

        public FmApontamentoLote()
        {
            InitializeComponent();
            // Presets the period filter to the current month: DaysInMonth returns 28 to 31, so the
            // end date is always the month's last day.
            DateTime theQuery = DateTime.Today;
            int days = DateTime.DaysInMonth(theQuery.Year, theQuery.Month);
            DateTime start = new DateTime(theQuery.Year, theQuery.Month, 1);
            DateTime end = new DateTime(theQuery.Year, theQuery.Month, days);

            EdDataini.DateTime = start;
            EdDatafim.DateTime = end;
        }
        private void FmApontamentoLote_Load(object sender, EventArgs e)
        {
            this.StartPosition = FormStartPosition.CenterScreen;
            // Index 0 is the executable path. Each later argument is read as a two-character
            // switch followed by its value, so "-u15" sets usuarioAmbiente to "15".
            string[] args = Environment.GetCommandLineArgs();  //read in the command line arguments.

            // An argument shorter than two characters makes Substring throw. The empty catch
            // swallows that, but the loop stops and later arguments are not read.
            try
            {
                for (int i = 0; i < args.Length; i++)
                {
                    if (args[i].Substring(0, 2) == "-s")
                    {
                        sessaoAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                    else if (args[i].Substring(0, 2) == "-u")
                    {
                        usuarioAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                    else if (args[i].Substring(0, 2) == "-e")
                    {
                        empresaAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                    else if (args[i].Substring(0, 2) == "-f")
                    {
                        filialAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                    else if (args[i].Substring(0, 2) == "-p")
                    {
                        programaAmbiente = args[i].Substring(2, args[i].Length - 2);
                    }
                }
            }
            catch

            {
            }

            // Any of these left empty means the screen was not started with its required
            // arguments, so loading stops before any connection is set up.
            if (sessaoAmbiente.Length < 1 ||
                usuarioAmbiente.Length < 1 ||
                empresaAmbiente.Length < 1 ||
                filialAmbiente.Length < 1)
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }

            // These must be numeric strings; Convert.ToInt32 throws on anything else.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);
            Sessao = sessaoAmbiente;
            Classe.Sessao = Sessao;

            // Builds one display string with the company's trade name and the user's login, which
            // is appended to the window title.
            string sqltexto = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN " +
                 "  from sist_empresa e, sist_usuario u " +
                 " where e.empresa = " + _empresa +
                 "   and e.filial = " + _filial +
                 "   and u.CODIGO = " + _usuario;
            string cs = Classe.DBRetornaValor(sqltexto);

            this.Text += cs;

            string ConexaoString = Classe.ConexaoString();

            // The DevExpress SQL data sources take the same connection string with an
            // "XpoProvider=Oracle;" prefix, while the typed table adapters use a plain
            // OracleConnection.
            DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters conn = new DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters()
            {
                ConnectionString = "XpoProvider=Oracle;" + ConexaoString
            };


            Oracle.ManagedDataAccess.Client.OracleConnection Conn = new Oracle.ManagedDataAccess.Client.OracleConnection(ConexaoString);
            Oracle.ManagedDataAccess.Client.OracleConnection Conn2 = new Oracle.ManagedDataAccess.Client.OracleConnection(ConexaoString);

            // All five table adapters share one connection object.
            TableAdapterGrid.Connection = Conn;
            TableAdapterItens.Connection = Conn;
            TableAdapterLote.Connection = Conn;
            tableAdapterCopy.Connection = Conn;
            tableAdapterESTO_LOTE1.Connection = Conn;
            DsFiltros.ConnectionParameters = conn;
            DsLote.ConnectionParameters = conn;

            // Loads only the filter lookups (orders and clients). DsLote is filled later, per
            // product, by the lot button.
            DsFiltros.Fill();

        }

        private void BtConsultar_Click(object sender, EventArgs e)
        {
            if(RgTipo.EditValue.ToString() == "3")
            {
                TableAdapterGrid.FillPedido(dsGridMasterDetail.TdPedido, _empresa, _filial, Convert.ToDecimal(CbCliente.EditValue), CbCliente.EditValue.ToString(), CbOrcamento.EditValue.ToString(), CbOrcamento.EditValue.ToString(), EdDataini.Text, EdDatafim.Text, 3);
            }
            else if(RgTipo.EditValue.ToString() == "0,2")
            {
                TableAdapterGrid.FillPedido(dsGridMasterDetail.TdPedido, _empresa, _filial, Convert.ToDecimal(CbCliente.EditValue), CbCliente.EditValue.ToString(), CbOrcamento.EditValue.ToString(), CbOrcamento.EditValue.ToString(), EdDataini.Text, EdDatafim.Text, 0);
            }
            else if(RgTipo.EditValue.ToString() == "5")
            {
                TableAdapterGrid.FillPedido(dsGridMasterDetail.TdPedido, _empresa, _filial, Convert.ToDecimal(CbCliente.EditValue), CbCliente.EditValue.ToString(), CbOrcamento.EditValue.ToString(), CbOrcamento.EditValue.ToString(), EdDataini.Text, EdDatafim.Text, 5);
            }
            else
            {
                TableAdapterGrid.FillPedido(dsGridMasterDetail.TdPedido, _empresa, _filial, Convert.ToDecimal(CbCliente.EditValue), CbCliente.EditValue.ToString(), CbOrcamento.EditValue.ToString(), CbOrcamento.EditValue.ToString(), EdDataini.Text, EdDatafim.Text, -1);
            }
            // The item and lot tables are filled without filter arguments; the grid's relations
            // match them to the loaded orders.
            TableAdapterItens.FillItens(dsGridMasterDetail.TdItens);
            TableAdapterLote.FillLote(dsGridMasterDetail.TdLote);
        }

        /// <summary>
        /// Opens the side grid with a proposed split of the focused item's quantity across stock
        /// lots.
        /// </summary>
        private void Btlote_Click(object sender, EventArgs e)
        {
            string produto;
            double qtdeProduto;
            GridView detailView;

            try
            {
                // Level 0 of the focused order is its item view. If no order is expanded the view
                // is null, or PRODUTO/QTDE may not cast to string/double; every such failure lands
                // in the catch below.
                detailView = GvApontamentoLote.GetDetailView(GvApontamentoLote.FocusedRowHandle, 0) as GridView;
                produto = (string)detailView.GetRowCellValue(detailView.FocusedRowHandle, "PRODUTO");
                qtdeProduto = (double)detailView.GetRowCellValue(detailView.FocusedRowHandle, "QTDE");
            }
            catch (Exception error)
            {
                MessageBox.Show("Favor selecionar o pedido para inserir o lote.");
                return;
            }

            // Points the lot lookup query at this company, branch and product and reloads it, so
            // the Lote, Validade and Qtde. Lote dropdowns list only this product's lots with
            // positive stock.
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(DsLote.Queries["QryLote"].Parameters, "P_EMPRESA").Value = _empresa;
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(DsLote.Queries["QryLote"].Parameters, "P_FILIAL").Value = _filial;
            DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(DsLote.Queries["QryLote"].Parameters, "P_PRODUTO").Value = produto;
            DsLote.Fill();

            // Yes sorts lots by ascending validity (oldest first), No by descending, and Cancel
            // leaves before anything is shown.
            DialogResult pergunta = MessageBox.Show("Deseja pegar por lotes mais antigos?",
                                                     "Pergunta",
                                                     MessageBoxButtons.YesNoCancel,
                                                     MessageBoxIcon.Question);

            if (pergunta == DialogResult.Cancel)
            {
                return;
            }

            DsGridMasterDetail.DataTableESTO_LOTEDataTable loteData = tableAdapterESTO_LOTE1.GetData(_empresa, _filial, produto);
            loteData.DefaultView.Sort = (pergunta == DialogResult.Yes) ? "VALIDADE ASC" : "VALIDADE DESC";
            DataView loteDataView = loteData.DefaultView;

            // A zero or negative item quantity has nothing to split.
            if (qtdeProduto <= 0)
            {
                MessageBox.Show("Produto não possui quantidade.",
                               "Informação",
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Information);
                return;
            }

            DataSet ds = new DataSet();
            ds.EnforceConstraints = false;

            // Column order matters: the view has no designer columns, so its columns follow this
            // order and are addressed below by index 0 to 4.
            DataColumn column1 = new DataColumn("Qtde", Type.GetType("System.Double"));
            DataColumn column2 = new DataColumn("Qtde. Lote", Type.GetType("System.Double"));
            DataColumn column3 = new DataColumn("Lote", Type.GetType("System.String"));
            DataColumn column4 = new DataColumn("Validade", Type.GetType("System.DateTime"));
            DataColumn column5 = new DataColumn("Excluir", Type.GetType("System.Boolean"));

            DataTable loteItemData = new DataTable();
            loteItemData.Columns.Add(column1);
            loteItemData.Columns.Add(column2);
            loteItemData.Columns.Add(column3);
            loteItemData.Columns.Add(column4);
            loteItemData.Columns.Add(column5);

            // VerificaLote's result is compared as the total available for the product; if it is
            // below the item quantity, no split is proposed.
            if (Convert.ToDouble(tableAdapterESTO_LOTE1.VerificaLote(_empresa, _filial, produto)) < qtdeProduto)
            {
                MessageBox.Show("Qtde. do pedido maior que o disponível no lote",
                               "Informação",
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Information);
                return;
            }

            // Greedy split in the chosen validity order: each lot takes all it has until the rest
            // fits. Item quantity 10 with lots of 4, 5 and 8 gives rows of 4 (remaining 6), 5
            // (remaining 1) and 1 (remaining 0), and the loop stops at the next lot.
            double qtde = qtdeProduto;
            DataRow newrow;

            foreach (DataRowView dr in loteDataView)
            {
                if (qtde <= 0)
                    break;

                newrow = loteItemData.NewRow();
                if (qtde >= (double)dr["QTDE"])
                {
                    newrow["Qtde"] = (double)dr["QTDE"];
                    qtde = qtde - (double)dr["QTDE"];
                }
                else
                {
                    newrow["Qtde"] = qtde;
                    qtde = 0;
                }

                // Each row also keeps the lot's full stock so that Gravar can check the row
                // quantity against it.
                newrow["Qtde. Lote"] = (double)dr["QTDE"];
                newrow["Lote"] = dr["LOTE"];
                newrow["Validade"] = dr["VALIDADE"];

                loteItemData.Rows.Add(newrow);
            }

            // Lot-editing mode: the order grid is disabled so the focused item cannot change until
            // Gravar or Cancelar restores it.
            GdApontarLote.Width = 450;
            BtGravar.Visible = true;
            BtCancelar.Visible = true;
            GdApontarLote.Visible = true;
            GdApontamentoLote.Enabled = false;

            ds.Tables.Add(loteItemData);
            GdApontarLote.DataSource = loteItemData;

            // Index 4 is Excluir (delete button), 0 Qtde (spin editor), 1 Qtde. Lote, 2 Lote and 3
            // Validade. Columns 1 and 3 are read-only and are set only by picking a lot.
            GvApontarLote.Columns[4].ColumnEdit = BtExcluir;
            GvApontarLote.Columns[4].ToolTip = "Excluir";
            GvApontarLote.Columns[4].Caption = "";
            GvApontarLote.Columns[0].ColumnEdit = EdSpinQTDE;
            GvApontarLote.Columns[1].ColumnEdit = CbQtdeLote;
            GvApontarLote.Columns[2].ColumnEdit = CbLote;
            GvApontarLote.Columns[3].ColumnEdit = CbValidade;
            GvApontarLote.Columns[1].OptionsColumn.AllowEdit = false;
            GvApontarLote.Columns[3].OptionsColumn.AllowEdit = false;
            GvApontarLote.Columns[3].DisplayFormat.FormatType = FormatType.DateTime;
            GvApontarLote.Columns[1].DisplayFormat.FormatType = FormatType.Numeric;
            GvApontarLote.Columns[2].DisplayFormat.FormatType = FormatType.Numeric;
            GvApontarLote.Columns[1].DisplayFormat.FormatString = "{0:n2}";
            GvApontarLote.Columns[2].DisplayFormat.FormatString = "{0:n2}";
        }

        /// <summary>
        /// Leaves lot-editing mode without writing anything; the proposed table is rebuilt on the
        /// next lot click.
        /// </summary>
        private void BtCancelar_Click(object sender, EventArgs e)
        {
            BtGravar.Visible = false;
            BtCancelar.Visible = false;
            GdApontarLote.Visible = false;
            GdApontamentoLote.Enabled = true;
        }

        private void EdSpinQTDE_Spin(object sender, DevExpress.XtraEditors.Controls.SpinEventArgs e)
        {

        }

        /// <summary>
        /// Validates the edited lot rows, then replaces the item's rows in COML_PEDIDO_ITENS with
        /// one row per lot inside one transaction.
        /// </summary>
        private void BtGravar_Click(object sender, EventArgs e)
        {
            double qtdeTotal = 0;
            string psglote = "";

            // The focused item is the same one used by the lot button, because the order grid
            // stays disabled while the side grid is open.
            GridView detailView = GvApontamentoLote.GetDetailView(GvApontamentoLote.FocusedRowHandle, 0) as GridView;
            string produto = (string)detailView.GetRowCellValue(detailView.FocusedRowHandle, "PRODUTO");
            string pedido = (string)detailView.GetRowCellValue(detailView.FocusedRowHandle, "PEDIDO");

            // Checks each row: its quantity may not exceed its lot's stock, and no lot may appear
            // twice. Any failure returns here, before the try, so the side grid stays open for
            // correction.
            for (int i = 0; i < GvApontarLote.DataRowCount; i++)
            {
                if ((double)GvApontarLote.GetRowCellValue(i, "Qtde") > (double)GvApontarLote.GetRowCellValue(i, "Qtde. Lote"))
                {
                    MessageBox.Show("Quantidade do lote insuficiente!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }

                qtdeTotal += (double)GvApontarLote.GetRowCellValue(i, "Qtde");

                psglote += GvApontarLote.GetRowCellValue(i, "Lote") + ",";
                // Each lot is appended with a trailing comma, so a second entry equal to this
                // row's lot aborts the save with "Lotes repetidos".
                int conta = psglote.Split(',').Count(x => x == Convert.ToString(GvApontarLote.GetRowCellValue(i, "Lote")));
                if (conta > 1)
                {
                    MessageBox.Show("Lotes repetidos!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }
            }

            // The sum of all rows must also fit in the product's total available stock.
            if (qtdeTotal > Convert.ToDouble(tableAdapterESTO_LOTE1.VerificaLote(_empresa, _filial, produto)))
            {
                MessageBox.Show("Quantidade do lote insuficiente!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            // Loads the item's current row into DataTableCopy; its first row is the template for
            // every field of the inserted rows except quantity, value and lot data.
            tableAdapterCopy.FillCopy(dsGridMasterDetail.DataTableCopy, _empresa, _filial, pedido, produto);

            try
            {
                bool envia = false;
                bool TIPOPEDIDO = false;
                // insere em coml_pedido_itens

                string ConexaoString = Classe.ConexaoString();

                // The write uses its own connection and transaction, separate from the table
                // adapters' shared connection.
                System.Data.OracleClient.OracleConnection Conn = new System.Data.OracleClient.OracleConnection(ConexaoString);
                Conn.Open();

                System.Data.OracleClient.OracleCommand cmd = Conn.CreateCommand();
                System.Data.OracleClient.OracleTransaction trans;
                trans = Conn.BeginTransaction(IsolationLevel.ReadCommitted);
                cmd.Transaction = trans;

                try
                {
                    //inclive no historico
                    string phistcli = GvApontamentoLote.GetRowCellValue(GvApontamentoLote.FocusedRowHandle, "CLIENTE").ToString();
                    phistcli = phistcli + " - " + GvApontamentoLote.GetRowCellValue(GvApontamentoLote.FocusedRowHandle, "NOME").ToString();

                    // Records history entries before the delete and before the inserts, inside the
                    // same transaction, using the client code and name read from the focused
                    // order.
                    cmd.CommandText = "p_esto_historico";
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;
                    cmd.Parameters.Clear();
                    cmd.Parameters.AddWithValue("p_historico", "Exclusão no Empenho [" + pedido + "] " + phistcli);
                    cmd.ExecuteNonQuery();
                    cmd.CommandType = System.Data.CommandType.Text;

                    // Removes every row of this product in this order, so the inserts below fully
                    // replace them.
                    cmd.CommandText = "DELETE FROM COML_PEDIDO_ITENS " +
                      "  WHERE EMPRESA = :EMPRESA   " +
                      "    AND FILIAL = :FILIAL  " +
                      "    AND PRODUTO = :PRODUTO  " +
                      "    AND PEDIDO = :PEDIDO ";
                    cmd.Parameters.Clear();
                    cmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                    cmd.Parameters.AddWithValue(":FILIAL", _filial);
                    cmd.Parameters.AddWithValue(":PRODUTO", produto);
                    cmd.Parameters.AddWithValue(":PEDIDO", pedido);
                    cmd.ExecuteNonQuery();

                    cmd.CommandText = "p_esto_historico";
                    cmd.CommandType = System.Data.CommandType.StoredProcedure;
                    cmd.Parameters.Clear();
                    cmd.Parameters.AddWithValue("p_historico", "Inclusão no Empenho [" + pedido + "] " + phistcli);
                    cmd.ExecuteNonQuery();
                    cmd.CommandType = System.Data.CommandType.Text;

                    for (int i = 0; i < GvApontarLote.DataRowCount; i++)
                    {
                        // VALOR_ITEM is computed in SQL as lot quantity times unit price, so 3
                        // units at 12.50 store 37.50. SEQUENCIA is inserted as null and
                        // FILIAL_ESTOQUE comes from a database function.
                        cmd.CommandText = "INSERT INTO COML_PEDIDO_ITENS " +
                                            "(   EMPRESA, FILIAL, PEDIDO, PRODUTO, DESCRICAO,   " +
                                            "  QTDE, VALOR_ITEM, SALDO, RENTAB_PRODUTO, FATURAR,   " +
                                            "  UTILIZA_ESTOQUE, VALOR_IPI, VALOR_ICMS, VALOR_ISS, PERC_IPI,   " +
                                            "  PERC_ICMS, PERC_ISS, PERC_DESCONTO, PERC_COMISSAO, PERC_COMISSAO_PRODUTO,    " +
                                            "  VALOR_DESCONTO, VALOR_ORIGEM, SEQUENCIA, QTDE_CANCELADA, TIPO_SAIDA,   " +
                                            "  PERC_COMISSAO_2, VALOR_COBRADO, USUARIO, FATURAR_TROCA, FATURAR_BONIFICACAO,   " +
                                            "  UNIDADE_VENDA, MARCA_RESERVA, BASE_COMISSAO, MOVIMENTOU_ESTOQUE, VALOR_CUSTO,   " +
                                            "  PERC_ACRESCIMO, VALOR_ACRESCIMO, VALOR_IMPOSTO_TRIBUT, QTDE_ENTREGUE, QTDE_SOLICITADA,   " +
                                            "  LIBERADO, PRECO_UNITARIO, LOTE_ESTOQUE, LOTE_VALIDADE, FILIAL_ESTOQUE) " +
                                            "VALUES " +
                                            "(   :EMPRESA, :FILIAL, :PEDIDO, :PRODUTO, :DESCRICAO,   " +
                                            "  :P_QTDE, :P_QTDE * :PRECO_UNITARIO, :SALDO, :RENTAB_PRODUTO, :FATURAR,   " +
                                            "  :UTILIZA_ESTOQUE, :VALOR_IPI, :VALOR_ICMS, :VALOR_ISS, :PERC_IPI,   " +
                                            "  :PERC_ICMS, :PERC_ISS, :PERC_DESCONTO, :PERC_COMISSAO, :PERC_COMISSAO_PRODUTO,   " +
                                            "  :VALOR_DESCONTO, :VALOR_ORIGEM, null,   " +
                                            "  :QTDE_CANCELADA, :TIPO_SAIDA,   " +
                                            "  :PERC_COMISSAO_2, :VALOR_COBRADO, :USUARIO, :FATURAR_TROCA, :FATURAR_BONIFICACAO,   " +
                                            "  :UNIDADE_VENDA, :MARCA_RESERVA, :BASE_COMISSAO, :MOVIMENTOU_ESTOQUE, :VALOR_CUSTO,   " +
                                            "  :PERC_ACRESCIMO, :VALOR_ACRESCIMO, :VALOR_IMPOSTO_TRIBUT, :QTDE_ENTREGUE, :QTDE_SOLICITADA,   " +
                                            "  :LIBERADO, :PRECO_UNITARIO, :LOTE_ESTOQUE, :LOTE_VALIDADE, F_SIST_VALOR_PARAMETRODEF(:EMPRESA, :FILIAL, 345, :FILIAL))";
                        cmd.Parameters.Clear();
                        cmd.Parameters.AddWithValue(":EMPRESA", dsGridMasterDetail.DataTableCopy.Rows[0]["EMPRESA"]);
                        cmd.Parameters.AddWithValue(":FILIAL", dsGridMasterDetail.DataTableCopy.Rows[0]["FILIAL"]);
                        cmd.Parameters.AddWithValue(":PEDIDO", dsGridMasterDetail.DataTableCopy.Rows[0]["PEDIDO"]);
                        cmd.Parameters.AddWithValue(":PRODUTO", dsGridMasterDetail.DataTableCopy.Rows[0]["PRODUTO"]);
                        cmd.Parameters.AddWithValue(":DESCRICAO", dsGridMasterDetail.DataTableCopy.Rows[0]["DESCRICAO"]);
                        cmd.Parameters.AddWithValue(":P_QTDE", GvApontarLote.GetRowCellValue(i,"Qtde"));
                        cmd.Parameters.AddWithValue(":PRECO_UNITARIO", dsGridMasterDetail.DataTableCopy.Rows[0]["PRECO_UNITARIO"]);
                        cmd.Parameters.AddWithValue(":SALDO", dsGridMasterDetail.DataTableCopy.Rows[0]["SALDO"]);
                        cmd.Parameters.AddWithValue(":RENTAB_PRODUTO", dsGridMasterDetail.DataTableCopy.Rows[0]["RENTAB_PRODUTO"]);
                        cmd.Parameters.AddWithValue(":FATURAR", dsGridMasterDetail.DataTableCopy.Rows[0]["FATURAR"]);
                        cmd.Parameters.AddWithValue(":UTILIZA_ESTOQUE", dsGridMasterDetail.DataTableCopy.Rows[0]["UTILIZA_ESTOQUE"]);
                        cmd.Parameters.AddWithValue(":VALOR_IPI", dsGridMasterDetail.DataTableCopy.Rows[0]["VALOR_IPI"]);
                        cmd.Parameters.AddWithValue(":VALOR_ICMS", dsGridMasterDetail.DataTableCopy.Rows[0]["VALOR_ICMS"]);
                        cmd.Parameters.AddWithValue(":VALOR_ISS", dsGridMasterDetail.DataTableCopy.Rows[0]["VALOR_ISS"]);
                        cmd.Parameters.AddWithValue(":PERC_IPI", dsGridMasterDetail.DataTableCopy.Rows[0]["PERC_IPI"]);
                        cmd.Parameters.AddWithValue(":PERC_ICMS", dsGridMasterDetail.DataTableCopy.Rows[0]["PERC_ICMS"]);
                        cmd.Parameters.AddWithValue(":PERC_ISS", dsGridMasterDetail.DataTableCopy.Rows[0]["PERC_ISS"]);
                        cmd.Parameters.AddWithValue(":PERC_DESCONTO", dsGridMasterDetail.DataTableCopy.Rows[0]["PERC_DESCONTO"]);
                        cmd.Parameters.AddWithValue(":PERC_COMISSAO", dsGridMasterDetail.DataTableCopy.Rows[0]["PERC_COMISSAO"]);
                        cmd.Parameters.AddWithValue(":PERC_COMISSAO_PRODUTO", dsGridMasterDetail.DataTableCopy.Rows[0]["PERC_COMISSAO_PRODUTO"]);
                        cmd.Parameters.AddWithValue(":VALOR_DESCONTO", dsGridMasterDetail.DataTableCopy.Rows[0]["VALOR_DESCONTO"]);
                        cmd.Parameters.AddWithValue(":VALOR_ORIGEM", dsGridMasterDetail.DataTableCopy.Rows[0]["VALOR_ORIGEM"]);
                        cmd.Parameters.AddWithValue(":QTDE_CANCELADA", dsGridMasterDetail.DataTableCopy.Rows[0]["QTDE_CANCELADA"]);
                        cmd.Parameters.AddWithValue(":TIPO_SAIDA", dsGridMasterDetail.DataTableCopy.Rows[0]["TIPO_SAIDA"]);
                        cmd.Parameters.AddWithValue(":PERC_COMISSAO_2", dsGridMasterDetail.DataTableCopy.Rows[0]["PERC_COMISSAO_2"]);
                        cmd.Parameters.AddWithValue(":VALOR_COBRADO", dsGridMasterDetail.DataTableCopy.Rows[0]["VALOR_COBRADO"]);
                        cmd.Parameters.AddWithValue(":USUARIO", dsGridMasterDetail.DataTableCopy.Rows[0]["USUARIO"]);
                        cmd.Parameters.AddWithValue(":FATURAR_TROCA", dsGridMasterDetail.DataTableCopy.Rows[0]["FATURAR_TROCA"]);
                        cmd.Parameters.AddWithValue(":FATURAR_BONIFICACAO", dsGridMasterDetail.DataTableCopy.Rows[0]["FATURAR_BONIFICACAO"]);
                        cmd.Parameters.AddWithValue(":UNIDADE_VENDA", dsGridMasterDetail.DataTableCopy.Rows[0]["UNIDADE_VENDA"]);
                        cmd.Parameters.AddWithValue(":MARCA_RESERVA", dsGridMasterDetail.DataTableCopy.Rows[0]["MARCA_RESERVA"]);
                        cmd.Parameters.AddWithValue(":BASE_COMISSAO", dsGridMasterDetail.DataTableCopy.Rows[0]["BASE_COMISSAO"]);
                        cmd.Parameters.AddWithValue(":MOVIMENTOU_ESTOQUE", dsGridMasterDetail.DataTableCopy.Rows[0]["MOVIMENTOU_ESTOQUE"]);
                        cmd.Parameters.AddWithValue(":VALOR_CUSTO", dsGridMasterDetail.DataTableCopy.Rows[0]["VALOR_CUSTO"]);
                        cmd.Parameters.AddWithValue(":PERC_ACRESCIMO", dsGridMasterDetail.DataTableCopy.Rows[0]["PERC_ACRESCIMO"]);
                        cmd.Parameters.AddWithValue(":VALOR_ACRESCIMO", dsGridMasterDetail.DataTableCopy.Rows[0]["VALOR_ACRESCIMO"]);
                        cmd.Parameters.AddWithValue(":VALOR_IMPOSTO_TRIBUT", dsGridMasterDetail.DataTableCopy.Rows[0]["VALOR_IMPOSTO_TRIBUT"]);
                        cmd.Parameters.AddWithValue(":QTDE_ENTREGUE", dsGridMasterDetail.DataTableCopy.Rows[0]["QTDE_ENTREGUE"]);
                        cmd.Parameters.AddWithValue(":QTDE_SOLICITADA", dsGridMasterDetail.DataTableCopy.Rows[0]["QTDE_SOLICITADA"]);
                        cmd.Parameters.AddWithValue(":LIBERADO", dsGridMasterDetail.DataTableCopy.Rows[0]["LIBERADO"]);
                        cmd.Parameters.AddWithValue(":LOTE_ESTOQUE", GvApontarLote.GetRowCellValue(i, "Lote").ToString());
                        // Validade is read back through its string form and parsed with
                        // DateTime.Parse.
                        cmd.Parameters.AddWithValue(":LOTE_VALIDADE", DateTime.Parse(GvApontarLote.GetRowCellValue(i, "Validade").ToString()));

                        cmd.ExecuteNonQuery();
                    }

                    try
                    {
                        // After committing, the order's LOTECOMP and TIPO_PEDIDO are read now,
                        // while the focused row is still the saved order; the reload below changes
                        // the grid.
                        trans.Commit();
                        envia = (GvApontamentoLote.GetRowCellValue(GvApontamentoLote.FocusedRowHandle, "LOTECOMP").ToString() == "1") ? true : false;
                        TIPOPEDIDO = (GvApontamentoLote.GetRowCellValue(GvApontamentoLote.FocusedRowHandle, "TIPO_PEDIDO").ToString() == "0") ? true : false;
                    }
                    catch (Exception error)
                    {
                        MessageBox.Show("Ocorreu um erro ao gravar o(s) Lote(s) selecionado(s): " + error.Message);
                        trans.Rollback();
                    }

                    // Reloads the grid and re-expands the saved order by its key. Find needs
                    // TdPedido's primary key to be company, branch and order.
                    object[] keyvalues = { _empresa, _filial, pedido };

                    BtConsultar.PerformClick();

                    int index = dsGridMasterDetail.TdPedido.Rows.IndexOf(dsGridMasterDetail.TdPedido.Rows.Find(keyvalues));                    
                    GvApontamentoLote.SetMasterRowExpanded(GvApontamentoLote.GetRowHandle(index), true);

                    // The status question appears only when LOTECOMP is "1" and TIPO_PEDIDO is not
                    // "0". A Yes writes the status through UpdatePEDIDO, then reloads and
                    // re-expands again.
                    if (envia && !TIPOPEDIDO)
                    {
                        DialogResult pergunta = MessageBox.Show("Deseja mudar o status do pedido para 'Venda'?",
                                             "Pergunta",
                                             MessageBoxButtons.YesNo,
                                             MessageBoxIcon.Question);
                        if (pergunta == DialogResult.Yes)
                        {
                            tableAdapterESTO_LOTE1.UpdatePEDIDO(0, _usuario, _empresa, _filial, pedido);

                            object[] keyvalues1 = { _empresa, _filial, pedido };

                            BtConsultar.PerformClick();

                            int index1 = dsGridMasterDetail.TdPedido.Rows.IndexOf(dsGridMasterDetail.TdPedido.Rows.Find(keyvalues1));
                            GvApontamentoLote.SetMasterRowExpanded(GvApontamentoLote.GetRowHandle(index1), true);
                        }
                    }

                }
                catch (Exception ex)
                {
                    // A committed or rolled-back transaction no longer reports a connection, so
                    // rollback is tried only while it is still open.
                    if (trans.Connection != null)
                        trans.Rollback();
                    MessageBox.Show("Ocorreu um erro ao gravar o(s) Lote(s) selecionado(s): " + ex.Message);                    
                }
                finally
                {
                    Conn.Dispose();
                }
            }
            finally
            {
                // Once saving has started, lot-editing mode always ends here, whether the save
                // succeeded or failed.
                GdApontarLote.Visible = false;
                GdApontamentoLote.Enabled = true;
                BtCancelar.Visible = false;
                BtGravar.Visible = false;
                GvApontamentoLote.Focus();                
            }
        }

        private void BtExcluir_Click(object sender, EventArgs e)
        {
            // Removes the row only from the side grid's table; nothing changes in the database
            // until Gravar.
            GvApontarLote.DeleteRow(GvApontarLote.FocusedRowHandle);
        }

        /// <summary>
        /// When a lot is picked in the Lote column, its stock and validity from the lookup row fill
        /// the read-only Qtde. Lote and Validade cells, which Gravar then checks the row's quantity
        /// against.
        /// </summary>
        private void CbLote_EditValueChanged(object sender, EventArgs e)
        {
            GvApontarLote.SetFocusedRowCellValue("Qtde. Lote", (sender as LookUpEdit).GetColumnValue("QTDE"));
            GvApontarLote.SetFocusedRowCellValue("Validade", (sender as LookUpEdit).GetColumnValue("VALIDADE"));
        }

        /// <summary>
        /// Keeps an item's value in step when its quantity is edited: QTDE 3 with PRECO_UNITARIO
        /// 12.50 sets VALOR_ITEM to 37.50.
        /// </summary>
        private void GvItens_CellValueChanged(object sender, DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs e)
        {
            // Works through the detail view of the focused order rather than the sender. Setting
            // VALOR_ITEM raises this event again, but that field is not QTDE, so it goes no
            // further.
            GridView detailView = GvApontamentoLote.GetDetailView(GvApontamentoLote.FocusedRowHandle, 0) as GridView;

            if (e.Column.FieldName == "QTDE" && detailView != null)
            {
                detailView.SetFocusedRowCellValue("VALOR_ITEM", (double)detailView.GetFocusedRowCellValue("QTDE") * (double)detailView.GetFocusedRowCellValue("PRECO_UNITARIO"));
            }
        }

        /// <summary>
        /// Paints every cell of an order red when its LOTECOMP is "0". A DBNull value becomes an
        /// empty string and keeps the default colour.
        /// </summary>
        private void GvApontamentoLote_RowCellStyle(object sender, DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs e)
        {
            GridView view = sender as GridView;            
            string teste = view.GetRowCellValue(e.RowHandle, view.Columns["LOTECOMP"]).ToString();
            if (teste == "0")
            {
                e.Appearance.ForeColor = Color.Red;
            }
        }

        /// <summary>
        /// Focusing a detail view moves the parent's focus to the row that owns it, so
        /// GvApontamentoLote.FocusedRowHandle, which the lot button, Gravar and the quantity
        /// handler use, points at the clicked order.
        /// </summary>
        private void GdApontamentoLote_FocusedViewChanged(object sender, DevExpress.XtraGrid.ViewFocusEventArgs e)
        {
            //detalhe selecionado
            if (e.View != null && e.View.IsDetailView)
            {
                ((e.View.ParentView as GridView) as GridView).FocusedRowHandle = e.View.SourceRowHandle;
            }
        }

        private void GdApontamentoLote_Click(object sender, EventArgs e)
        {
        }
    }
}
