using System;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;

namespace Belvebex
{
/// <summary>
/// Agenda form. Controls come from InitializeComponent, except the grid, which Load creates at run
/// time and places in painelClientes.
/// </summary>
public class FormAgendaEvvanor : System.Windows.Forms.Form
{

	/// <summary>
	/// Helper whose ComboRepresentante call fills cbRepresentante with the full representative list
	/// in AlimentaRepresentante.
	/// </summary>
	private ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
	/// <summary>
	/// Gives Preenche the data adapter for the agenda select through SQL_CONSULTA.
	/// </summary>
	private SControle.SControle SControle = new SControle.SControle();
	/// <summary>
	/// Holds a single table, "Agenda". Preenche fills it, and the grid and both text boxes bind to
	/// it. Gravar and VerificaGravacao read its row states.
	/// </summary>
	private DataSet ds = new DataSet();
	/// <summary>
	/// Public helper. Load sets its Sessao, and the form uses it for connections, commands, scalar
	/// queries and building the grid.
	/// </summary>
	public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
	/// <summary>
	/// Style passed to Classe.CriaGrade in Load. It is public so a caller can change it before the
	/// form loads.
	/// </summary>
	public decimal MeuEstilo = 1;
	/// <summary>
	/// Session copied from BelvebexConecta in Load and passed to SQL_CONSULTA on every Preenche.
	/// </summary>
	string Sessao = "";

	/// <summary>
	/// Display columns of the grid's first split. Load uses it to hide, size and lock columns by
	/// name.
	/// </summary>
	C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;

	/// <summary>
	/// Replaced on every Preenche. Gravar hangs its UpdateCommand on whichever adapter last filled
	/// the table, so Preenche must have run at least once before saving.
	/// </summary>
	OracleDataAdapter adapterAgenda;
	/// <summary>
	/// Created by Classe.CriaGrade in Load rather than by the designer, so it does not exist until
	/// Load runs.
	/// </summary>
	C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridAgenda;

	/// <summary>
	/// Currency manager of the Agenda table in the form's BindingContext. EndCurrentEdit on it
	/// pushes a pending text box edit into the current row before changes are read.
	/// </summary>
	CurrencyManager cm;
	/// <summary>
	/// Copy of PeriodoInicial as it stands right after Load sets the first day of the month.
	/// </summary>
	private DateTime dataBase;
	/// <summary>
	/// Zero means the full representative list has not been loaded. AlimentaRepresentante stores
	/// the count here, so the list loads once, unless the count itself comes back as zero.
	/// </summary>
	private decimal totalRepresentantes = 0;
	/// <summary>
	/// Bold font built on first use in the FetchCellStyle handler and reused for every later cell.
	/// </summary>
	private System.Drawing.Font fonteNegrito;
	/// <summary>
	/// The first instance built, by any route, becomes the shared Default instance.
	/// </summary>
	public FormAgendaEvvanor()
	{

		InitializeComponent();
		if ((defaultInstance == null))
            defaultInstance = this;
	}


	private static FormAgendaEvvanor defaultInstance;
	/// <summary>
	/// Creates the form on first access. Only a form created here gets the FormClosed handler that
	/// clears the shared reference; a form first created directly with new is stored by the
	/// constructor without that handler.
	/// </summary>
	public static FormAgendaEvvanor Default
	{
		get
		{
			if ((defaultInstance == null))
			{
				defaultInstance = new FormAgendaEvvanor();
				defaultInstance.FormClosed += defaultInstance_FormClosed;
			}
			return defaultInstance;
		}
	}

    private static void defaultInstance_FormClosed(System.Object sender, System.Windows.Forms.FormClosedEventArgs e)
    {
        // The next read of Default then builds a fresh form instead of returning the closed one.
        defaultInstance = null;
    }

    /// <summary>
    /// Asks whether to save before leaving when the Agenda table has pending changes. Yes runs
    /// Gravar; No calls AcceptChanges. Any exception, including one from Gravar, is shown in a
    /// message box.
    /// </summary>
    private void VerificaGravacao()
    {
        System.Windows.Forms.DialogResult resposta = System.Windows.Forms.DialogResult.No;
        DataSet dataset = null;
        // The order matters. UpdateData moves the grid's open cell edit into the table, and
        // EndCurrentEdit does the same for the bound text boxes. Without these steps a last edit
        // would not show in GetChanges.
        AtualizarGrade();
        cm.EndCurrentEdit();
        try
        {
            // GetChanges returns null when no row is added, modified or deleted, and the question
            // is then skipped.
            dataset = ds.GetChanges();

            if ((dataset != null))
            {
                resposta = System.Windows.Forms.MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

                if ((resposta == System.Windows.Forms.DialogResult.Yes))
                {
                    Gravar();
                }
                else
                {
                    // AcceptChanges keeps the edited values in the table but marks them unchanged,
                    // so a later adapter Update no longer writes them.
                    ds.Tables["Agenda"].AcceptChanges();
                }
            }
        }
        catch (Exception ex)
        {
            System.Windows.Forms.MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
        }
    }

	/// <summary>
	/// Sets up the form in a fixed order: session, period dates, representative combo, grid, data
	/// fill, binding, captions, column layout, text box binding, and row highlighting.
	/// </summary>
	private void FormAgendaEvvanor_Load(System.Object sender, System.EventArgs e)
	{
        this.Cursor = Cursors.AppStarting;
        System.Windows.Forms.Cursor.Current = Cursors.AppStarting;
        // The session must be set before the first query below, because Classe and Preenche both
        // depend on it.
        Sessao = BelvebexConecta.Default.Sessao;
        Classe.Sessao = BelvebexConecta.Default.Sessao;

        string sData = "";
        // The server's current date truncated to its month and formatted as day/month/year; for
        // example, day 17 of a month becomes day 01 of that month. Convert.ToDateTime parses the
        // text with the current culture. On any failure the catch leaves the picker's existing
        // value in place.
        string sSQL = " select to_char(trunc(sysdate, 'month'),'DD/MM/YYYY') data from dual";
        try
        {
            sData = Classe.DBRetornaValor(sSQL);
            PeriodoInicial.Value = Convert.ToDateTime(sData);

        }
        catch { }
        // Takes whatever the picker holds at this point, whether the query succeeded or not.
        dataBase = PeriodoInicial.Value;

        // Last day of the server's current month, parsed into PeriodoFinal. A failure is ignored
        // in the same way.
        sSQL = " select last_day(to_char(trunc(sysdate, 'month'),'DD/MM/YYYY')) data from dual";
        try
        {
            sData = Classe.DBRetornaValor(sSQL);
            PeriodoFinal.Value = Convert.ToDateTime(sData);
        }
        catch { }

        sSQL = "select -1 codigo, 'Todos' nome from dual " + " order by 2";

        Belvebex.Default.PreencherC1Combo(cbRepresentante, "codigo", "nome", sSQL);
        cbRepresentante.SelectedValue = -1;

        // The grid is built with MeuEstilo and placed in painelClientes, which the designer docks
        // to fill the space between the filter and note panels.
        c1TDBGridAgenda = Classe.CriaGrade(MeuEstilo);
        painelClientes.Controls.Add(c1TDBGridAgenda);

        // Must come before the DataSource assignment and the column lookups below, because the
        // "Agenda" table and its columns only exist after the first Fill. Every column name used
        // below comes from the select in Preenche.
        Preenche();
        // Users can only edit existing rows. Gravar relies on this, since the adapter has no
        // insert or delete command.
        c1TDBGridAgenda.AllowAddNew = false;
        c1TDBGridAgenda.AllowDelete = false;
        c1TDBGridAgenda.DataSource = ds.Tables["Agenda"];


        c1TDBGridAgenda.Columns["data_agenda"].Caption = "Agenda";
        c1TDBGridAgenda.Columns["cliente"].Caption = "Cliente";
        c1TDBGridAgenda.Columns["nome_cliente"].Caption = "Razão social";
        c1TDBGridAgenda.Columns["nome_fantasia"].Caption = "Nome fantasia";
        c1TDBGridAgenda.Columns["cidade_cliente"].Caption = "Cidade";
        c1TDBGridAgenda.Columns["pessoa_contato"].Caption = "Contato";
        c1TDBGridAgenda.Columns["fone"].Caption = "Telefone";
        c1TDBGridAgenda.Columns["grupo_produto"].Caption = "Grupo";
        c1TDBGridAgenda.Columns["descricao_grupo"].Caption = "Descrição grupo";
        c1TDBGridAgenda.Columns["ultimo_pedido"].Caption = "Últ.pedido";
        c1TDBGridAgenda.Columns["ultima_compra"].Caption = "Últ.compra";
        c1TDBGridAgenda.Columns["ultimo_prazo"].Caption = "Últ.prazo";
        c1TDBGridAgenda.Columns["ultima_qtde"].Caption = "Últ.qtde";
        c1TDBGridAgenda.Columns["ultimo_preco"].Caption = "Últ.preço";
        c1TDBGridAgenda.Columns["frete"].Caption = "Frete";
        c1TDBGridAgenda.Columns["caminhao"].Caption = "Caminhão";
        c1TDBGridAgenda.Columns["vencto_cadastro"].Caption = "Vencto cadastro";
        c1TDBGridAgenda.Columns["potencial"].Caption = "Meta";
        c1TDBGridAgenda.Columns["consumo"].Caption = "Consumo";
        c1TDBGridAgenda.Columns["nome_preposto"].Caption = "Digitador";
        c1TDBGridAgenda.Columns["nome_repres"].Caption = "Vendedor Externo";
        c1TDBGridAgenda.Columns["desc_segmento"].Caption = "Segmento";
        // Two decimals with thousands grouping; for example, 1234567.5 shows as 1,234,567.50, with
        // separators taken from the current culture.
        c1TDBGridAgenda.Columns["mes_ano_1_valor"].NumberFormat = "###,###,##0.00";
        c1TDBGridAgenda.Columns["mes_ano_2_valor"].NumberFormat = "###,###,##0.00";
        c1TDBGridAgenda.Columns["mes_ano_3_valor"].NumberFormat = "###,###,##0.00";
        c1TDBGridAgenda.Columns["mes_ano_4_valor"].NumberFormat = "###,###,##0.00";
        c1TDBGridAgenda.Columns["mes_ano_5_valor"].NumberFormat = "###,###,##0.00";
        c1TDBGridAgenda.Columns["mes_ano_6_valor"].NumberFormat = "###,###,##0.00";
        c1TDBGridAgenda.Columns["potencial"].NumberFormat = "###,###,##0.00";
        c1TDBGridAgenda.Columns["consumo"].NumberFormat = "###,###,##0.00";
        c1TDBGridAgenda.Columns["ultimo_preco"].NumberFormat = "###,###,##0.00";
        c1TDBGridAgenda.Columns["ultima_qtde"].NumberFormat = "###,###,##0.00";


        // Runs after binding, because it sets captions on grid columns that appear only once
        // DataSource is set.
        AjustaTituloMeses();

        Cols = c1TDBGridAgenda.Splits[0].DisplayColumns;

        // The row key and the two note columns are hidden; the notes appear in the text boxes
        // under the grid.
        Cols["codigo"].Visible = false;
        Cols["informacao"].Visible = false;
        Cols["adicionar_informacao"].Visible = false;

        // Widths in pixels.
        Cols["data_agenda"].Width = 70;
        Cols["cliente"].Width = 60;
        Cols["nome_cliente"].Width = 180;
        Cols["nome_fantasia"].Width = 160;
        Cols["cidade_cliente"].Width = 180;
        Cols["pessoa_contato"].Width = 120;
        Cols["desc_segmento"].Width = 120;
        Cols["nome_repres"].Width = 150;
        Cols["nome_preposto"].Width = 180;
        Cols["fone"].Width = 80;
        Cols["grupo_produto"].Width = 40;
        Cols["descricao_grupo"].Width = 150;
        Cols["ultimo_pedido"].Width = 80;
        Cols["ultima_compra"].Width = 80;
        Cols["ultimo_prazo"].Width = 80;
        Cols["ultima_qtde"].Width = 80;
        Cols["ultimo_preco"].Width = 80;
        Cols["frete"].Width = 80;
        Cols["caminhao"].Width = 90;
        Cols["vencto_Cadastro"].Width = 90;
        Cols["potencial"].Width = 80;
        Cols["mes_ano_1_valor"].Width = 80;
        Cols["mes_ano_2_valor"].Width = 80;
        Cols["mes_ano_3_valor"].Width = 80;
        Cols["mes_ano_4_valor"].Width = 80;
        Cols["mes_ano_5_valor"].Width = 80;
        Cols["mes_ano_6_valor"].Width = 80;

        // Of the visible columns, only data_agenda and nome_preposto remain editable. Gravar sends
        // only data_agenda to the database.
        Cols["cliente"].Locked = true;
        Cols["nome_cliente"].Locked = true;
        Cols["nome_fantasia"].Locked = true;
        Cols["cidade_cliente"].Locked = true;
        Cols["pessoa_contato"].Locked = true;
        Cols["nome_repres"].Locked = true;
        Cols["desc_segmento"].Locked = true;
        Cols["fone"].Locked = true;
        Cols["grupo_produto"].Locked = true;
        Cols["descricao_grupo"].Locked = true;
        Cols["ultimo_pedido"].Locked = true;
        Cols["ultima_compra"].Locked = true;
        Cols["ultimo_prazo"].Locked = true;
        Cols["ultima_qtde"].Locked = true;
        Cols["ultimo_preco"].Locked = true;
        Cols["frete"].Locked = true;
        Cols["caminhao"].Locked = true;
        Cols["vencto_Cadastro"].Locked = true;
        Cols["potencial"].Locked = true;
        Cols["consumo"].Locked = true;
        Cols["mes_ano_1_valor"].Locked = true;
        Cols["mes_ano_2_valor"].Locked = true;
        Cols["mes_ano_3_valor"].Locked = true;
        Cols["mes_ano_4_valor"].Locked = true;
        Cols["mes_ano_5_valor"].Locked = true;
        Cols["mes_ano_6_valor"].Locked = true;

        // Both boxes follow the grid's current row. TxtInformacao is read-only and shows the
        // stored information. TxtAdicionarInforme holds a new note, which Gravar inserts when it
        // is longer than one character.
        TxtInformacao.DataSource = ds.Tables["Agenda"];
        TxtInformacao.DataField = "informacao";

        TxtAdicionarInforme.DataSource = ds.Tables["Agenda"];
        TxtAdicionarInforme.DataField = "adicionar_informacao";

        // Needed by Gravar and VerificaGravacao to commit the text box edit of the current row.
        cm = (CurrencyManager)this.BindingContext[ds.Tables["Agenda"]];

        // The handler only runs for display columns whose FetchStyle is on. In the select order
        // those are 3, 5 and 20: descricao_grupo, nome_cliente and potencial. Only those cells can
        // turn red.
        c1TDBGridAgenda.FetchCellStyle += c1TDBGridAgenda_FetchCellStyle;
        c1TDBGridAgenda.Splits[0].DisplayColumns[3].FetchStyle = true;
        c1TDBGridAgenda.Splits[0].DisplayColumns[5].FetchStyle = true;
        c1TDBGridAgenda.Splits[0].DisplayColumns[20].FetchStyle = true;

        // Restored only when Load completes, because this method has no overall try block.
        this.Cursor = Cursors.Default;
        System.Windows.Forms.Cursor.Current = Cursors.Default;
    }

    /// <summary>
    /// Selects the agenda rows for the company, branch, base date and optional representative into
    /// the "Agenda" table. Callers clear the table first, since Fill adds the fetched rows to
    /// whatever the table already holds.
    /// </summary>
    private void Preenche()
    {

        string SQL_DATASET = "";
        string sData = "";

            // Built without zero padding; for example, day 5 of month 3 gives "5/3/" followed by
            // the year. The text is compared as a literal with trunc(a.data_base), so the match
            // depends on the database session converting this day/month/year text to a date.
            sData = PeriodoInicial.Value.Day + "/" + PeriodoInicial.Value.Month + "/" + PeriodoInicial.Value.Year;

            try
            {
                string sWHERE_R;
                string sRepres;

                sWHERE_R = "";
                sRepres = "";
                if (cbRepresentante.SelectedValue.ToString() == "-1")
                {
                    sWHERE_R = "";
                }
                else
                {
                    sRepres = cbRepresentante.SelectedValue.ToString();
                    // With a representative chosen, rows that have no representative are kept
                    // along with that representative's rows.
                    sWHERE_R = " and (a.repres is null or a.repres = :repres)";
                }

                SQL_DATASET = "select a.codigo, a.data_agenda, a.grupo_produto, a.descricao_grupo, " +
                 " a.cliente, a.nome_cliente, a.nome_fantasia, " +
                 " a.cidade_cliente, a.pessoa_contato, a.fone, " +
                " a.nome_repres, a.desc_segmento, " +
                " a.ultimo_pedido, a.ultima_compra, a.ultimo_prazo, a.ultima_qtde, a.ultimo_preco, " +
                " a.frete, a.caminhao, a.vencto_cadastro, a.potencial, a.consumo, a.mes_ano_1_valor, a.mes_ano_2_valor, " +
                " a.mes_ano_3_valor, a.mes_ano_4_valor, a.mes_ano_5_valor, a.mes_ano_6_valor, " +
                " a.informacao, a.adicionar_informacao, a.nome_preposto " +
                " from v_coml_agenda_evvanor a where a.empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and a.filial = " + BelvebexConecta.Default.CodigoFilial + " and trunc(a.data_base) = '" + sData + "'" + sWHERE_R + " order by a.data_agenda, a.descricao_grupo, a.nome_cliente";

                // Kept in the field so Gravar later updates through the adapter that filled the
                // current rows.
                adapterAgenda = SControle.SQL_CONSULTA(Sessao, SQL_DATASET);
                if (sWHERE_R.Length > 0)
                {
                    // The parameter is added only when the clause containing :repres is part of
                    // the query.
                    adapterAgenda.SelectCommand.Parameters.AddWithValue(":repres", sRepres);
                }
                adapterAgenda.Fill(ds, "Agenda");

            }
            catch (Exception ex)
            {
                // On error, the table keeps whatever it held before.
                System.Windows.Forms.MessageBox.Show(ex.ToString());
            }

    }

	/// <summary>
	/// Sets the six month column captions. It first applies "Mês 1" to "Mês 6", then overwrites
	/// them with the labels stored on one agenda row for the base date. When no row matches, or
	/// reading fails, the defaults or the labels set so far remain.
	/// </summary>
	private void AjustaTituloMeses()
	{
        string sData;
        string SQL_DATASET;
        OracleConnection conn;
        OracleCommand cmd;
        OracleDataReader ODataReader;

        sData = PeriodoInicial.Value.Day + "/" + PeriodoInicial.Value.Month + "/" + PeriodoInicial.Value.Year;

        // Uses the same unpadded date text as Preenche. rownum = 1 returns at most one row, so the
        // loop below runs at most once.
        SQL_DATASET = "select a.mes_ano_1, a.mes_ano_2, a.mes_ano_3, a.mes_ano_4, a.mes_ano_5, a.mes_ano_6 " +
        " from coml_agenda_evvanor a, v_coml_cliente b, admm_grupo c " +
        " where a.empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and a.filial = " + BelvebexConecta.Default.CodigoFilial + " and trunc(a.data_base) = '" + sData + "'" +
        " and a.cliente = b.codigo " +
        " and a.empresa = c.empresa " +
        " and a.grupo_produto = c.codigo " +
        " and rownum = 1";

        try
        {
            // Applied first, so the columns still have captions when the query below finds nothing
            // or fails.
            c1TDBGridAgenda.Columns["mes_ano_1_valor"].Caption = "Mês 1";
            c1TDBGridAgenda.Columns["mes_ano_2_valor"].Caption = "Mês 2";
            c1TDBGridAgenda.Columns["mes_ano_3_valor"].Caption = "Mês 3";
            c1TDBGridAgenda.Columns["mes_ano_4_valor"].Caption = "Mês 4";
            c1TDBGridAgenda.Columns["mes_ano_5_valor"].Caption = "Mês 5";
            c1TDBGridAgenda.Columns["mes_ano_6_valor"].Caption = "Mês 6";
        }
        catch { }

        // A new connection and command for this query, both released in the finally block.
        conn = Classe.ConexaoBanco();
        cmd = Classe.ConexaoComando(SQL_DATASET);
        cmd.Connection = conn;
        cmd.CommandType = CommandType.Text;

        try
        {
            conn.Open();

            ODataReader = Classe.DBReader();

            ODataReader = cmd.ExecuteReader();
            // GetString throws on a null label. The catch then keeps whichever captions were
            // already replaced.
            while ((ODataReader.Read()))
            {
                c1TDBGridAgenda.Columns["mes_ano_1_valor"].Caption = ODataReader.GetString(0);
                c1TDBGridAgenda.Columns["mes_ano_2_valor"].Caption = ODataReader.GetString(1);
                c1TDBGridAgenda.Columns["mes_ano_3_valor"].Caption = ODataReader.GetString(2);
                c1TDBGridAgenda.Columns["mes_ano_4_valor"].Caption = ODataReader.GetString(3);
                c1TDBGridAgenda.Columns["mes_ano_5_valor"].Caption = ODataReader.GetString(4);
                c1TDBGridAgenda.Columns["mes_ano_6_valor"].Caption = ODataReader.GetString(5);
            }
            ODataReader.Close();

        }
        catch { }
        finally
        {
            // Runs on success and on failure alike.
            cmd.Dispose();
            conn.Close();
            conn.Dispose();
        }
	}

	/// <summary>
	/// Runs the stored procedure that builds the agenda for the chosen base date, then reloads the
	/// grid. Clear drops any unsaved edits in the table without asking.
	/// </summary>
	private void btGerarAgenda_Click(System.Object sender, System.EventArgs e)
	{
        this.Cursor = Cursors.AppStarting;
        System.Windows.Forms.Cursor.Current = Cursors.AppStarting;
        // executar a procedure
        OracleConnection conexao = Classe.ConexaoBanco();
        OracleCommand comando = Classe.ConexaoComando("p_coml_agenda_evvanor");
        comando.Connection = conexao;
        comando.CommandType = CommandType.StoredProcedure;
        // Company, branch and login are sent as 16-bit integer parameters.
        comando.Parameters.Add("p_empresa", OracleType.Int16).Value = BelvebexConecta.Default.CodigoEmpresa;
        comando.Parameters.Add("p_filial", OracleType.Int16).Value = BelvebexConecta.Default.CodigoFilial;
        // ToShortDateString follows the current culture's short date pattern, so the text the
        // procedure receives depends on the machine's culture. The same text goes into both date
        // parameters.
        comando.Parameters.Add("v_data_base", OracleType.VarChar).Value = PeriodoInicial.Value.ToShortDateString();
        comando.Parameters.Add("v_data_base_pedido", OracleType.VarChar).Value = PeriodoInicial.Value.ToShortDateString();

        comando.Parameters.Add("p_login", OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario;
        try
        {
            conexao.Open();
            comando.ExecuteNonQuery();
            conexao.Close();
        }
        catch (Exception ex)
        {
            // On failure, the method closes and releases everything, restores the cursor, reports
            // the error and returns without reloading, so the grid keeps its previous rows.
            comando.Dispose();
            conexao.Close();
            conexao.Dispose();

            this.Cursor = Cursors.Default;
            System.Windows.Forms.Cursor.Current = Cursors.Default;

            System.Windows.Forms.MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            return;
        }
        finally
        {
            comando.Dispose();
        }

        // Reloads with the current filters and re-reads the month captions for the base date.
        ds.Tables["Agenda"].Clear();
        Preenche();

        AjustaTituloMeses();

        this.Cursor = Cursors.Default;
        System.Windows.Forms.Cursor.Current = Cursors.Default;
    }

    /// <summary>
    /// Confirms with No as the default button, then saves. Exceptions thrown inside Gravar are
    /// caught here and shown.
    /// </summary>
    private void BtGravar_Click(System.Object sender, System.EventArgs e)
    {
        try
        {
            System.Windows.Forms.DialogResult resposta = System.Windows.Forms.DialogResult.No;

            resposta = System.Windows.Forms.MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);

            if ((resposta == System.Windows.Forms.DialogResult.Yes))
            {
                Gravar();
            }
        }
        catch (Exception ex)
        {
            System.Windows.Forms.MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
        }
    }

    /// <summary>
    /// Saves in two stages over one connection. First, each row's new note is inserted with its own
    /// command. Then the adapter writes data_agenda for every modified row. The table is reloaded
    /// only if every note was inserted.
    /// </summary>
    private void Gravar()
    {
        OracleConnection conexao = Classe.ConexaoBanco();
        // Company and branch are fixed in the text. :codigo and :data_agenda take their values
        // from the source columns of the same names, so the adapter fills them from each modified
        // row.
        string SQL = "update coml_agenda_evvanor set " + " data_para_compra = :data_agenda " + " where codigo = :codigo and empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + BelvebexConecta.Default.CodigoFilial + "";



        OracleCommand Commando = null;
        Commando = new OracleCommand(SQL, conexao);
        Commando.CommandType = CommandType.Text;
        Commando.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
        Commando.Parameters.Add(new OracleParameter(":data_agenda", OracleType.DateTime, 10, "data_agenda"));

        // Only an update command is set. This works because the grid forbids adding and deleting,
        // so the table holds only modified or unchanged rows.
        adapterAgenda.UpdateCommand = Commando;

        int i;
        bool retorno;
        bool falhou = false;
        string Sql_Insert;
        // Pushes the text box edit of the current row into the table so the loop below sees the
        // note typed there.
        cm.EndCurrentEdit();

        for (i = 0; i <= ds.Tables["Agenda"].Rows.Count - 1; i++)
        {
            // DBNull gives an empty string, so rows with no note are skipped. A one-character note
            // is also skipped; for example, "x" is not saved but "ok" is.
            if (ds.Tables["Agenda"].Rows[i]["adicionar_informacao"].ToString().Length > 1)
            {

                // The note's timestamp is the server's sysdate, and the author is the logged-in
                // user code.
                Sql_Insert = "insert into coml_agenda_evvanor_informe(empresa, filial, codigo_agenda, informe, data, login) " + " values (:empresa, :filial, :codigo_agenda, :informe, " + " sysdate, :login)";

                OracleCommand comandoInforme = new OracleCommand(Sql_Insert, conexao);
                comandoInforme.Parameters.AddWithValue(":empresa", BelvebexConecta.Default.CodigoEmpresa);
                comandoInforme.Parameters.AddWithValue(":filial", BelvebexConecta.Default.CodigoFilial);
                comandoInforme.Parameters.AddWithValue(":codigo_agenda", ds.Tables["Agenda"].Rows[i]["codigo"]);
                comandoInforme.Parameters.AddWithValue(":informe", ds.Tables["Agenda"].Rows[i]["adicionar_informacao"].ToString());
                comandoInforme.Parameters.AddWithValue(":login", BelvebexConecta.Default.CodigoUsuario);
                try
                {
                    // The connection is opened and closed once for each note.
                    conexao.Open();
                    retorno = comandoInforme.ExecuteNonQuery() > 0;
                }
                catch
                {
                    // Any exception counts as a failed insert. The loop goes on with the remaining
                    // rows, and a message is shown for each failure.
                    retorno = false;
                }
                finally
                {
                    conexao.Close();
                    comandoInforme.Dispose();
                }

                if ((retorno == false))
                {
                    System.Windows.Forms.MessageBox.Show("Não inseriu");
                    falhou = true;
                }
                else
                {
                    // Clearing the note marks the row as Modified, so the adapter Update below also
                    // writes data_agenda for that row. The note is cleared only when the insert
                    // succeeded, so a note that failed stays on screen to be saved again.
                    ds.Tables["Agenda"].Rows[i]["adicionar_informacao"] = DBNull.Value;
                }
            }
        }

        // Runs even after a failed insert, so edited agenda dates are saved regardless.
        // AcceptChanges then marks every row unchanged. A failed note is still picked up by the
        // next Gravar, because the loop checks note text rather than row state.
        adapterAgenda.Update(ds.Tables["Agenda"]);
        ds.Tables["Agenda"].AcceptChanges();

        conexao.Dispose();
        // On failure the method stops here, skipping the reload and the success message, so failed
        // notes stay visible.
        if (falhou)
        {
            return;
        }
        // Replaces the rows with the view's current contents for the same filters.
        ds.Tables["Agenda"].Clear();
        Preenche();

        // Reached only when no step above threw and every note was inserted.
        System.Windows.Forms.MessageBox.Show("Cadastro salvo com sucesso");

    }
	/// <summary>
	/// Commits the grid's open cell edit into the bound table, so row states reflect it.
	/// </summary>
	private void AtualizarGrade()
	{
		c1TDBGridAgenda.UpdateData();
	}

	/// <summary>
	/// Attached to the read-only box's Validating event. It has no body, so validation is never
	/// cancelled.
	/// </summary>
	private void TxtInformacao_Validating(System.Object sender, System.ComponentModel.CancelEventArgs e)
	{
	}



	/// <summary>
	/// Colors a cell red and bold when its row's first month value is below its target. The handler
	/// only runs for the columns enabled in Load.
	/// </summary>
	private void c1TDBGridAgenda_FetchCellStyle(object sender, C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs e)
	{
        // Built from a new default Style's font only on the first call; every later cell reuses
        // it.
        if (fonteNegrito == null)
        {
            var _style = new C1.Win.C1TrueDBGrid.Style();
            fonteNegrito = new System.Drawing.Font(_style.Font, System.Drawing.FontStyle.Bold);
        }
        System.Drawing.Font newFont = fonteNegrito;

        // Grid column 22 is mes_ano_1_valor and column 20 is potencial, counting from codigo as 0
        // in the select in Preenche. Adding, removing or reordering selected columns shifts both
        // indices and the FetchStyle indices in the Load handler. A row whose first month sold
        // less than its target is drawn red and bold. Both cells are read as text and parsed with
        // the current culture; an empty cell is not compared.
        if (c1TDBGridAgenda[e.Row, 22].ToString() != "" && c1TDBGridAgenda[e.Row, 20].ToString() != "" && Convert.ToDouble(c1TDBGridAgenda[e.Row, 22].ToString()) < Convert.ToDouble(c1TDBGridAgenda[e.Row, 20].ToString()))
        {
            e.CellStyle.ForeColor = System.Drawing.Color.Red;
            e.CellStyle.Font = newFont;
        }
	}

	private void AlimentaRepresentante()
	{
		if ((totalRepresentantes == 0))
		{
			string sSQL = "select count(*) from v_coml_repres ";
			totalRepresentantes = Classe.RetornaNumero(sSQL);
			// The decimal count is converted to int for the progress maximum.
			FormBarraProgresso.Default.MaximoBarra = Convert.ToInt32(totalRepresentantes);
			FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " + totalRepresentantes + " representantes...";
			FormBarraProgresso.Default.LblPercentual.Visible = false;
			// The bar and percentage are hidden and the label is moved to y 48, so only the count
			// message shows.
			FormBarraProgresso.Default.BarraProgresso.Visible = false;
			FormBarraProgresso.Default.LblBarraProgresso.Location = new System.Drawing.Point((FormBarraProgresso.Default.LblBarraProgresso.Location.X), 48);
			FormBarraProgresso.Default.Show();
			FormBarraProgresso.Default.Update();

			this.ComboBelvebex.ComboRepresentante(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbRepresentante, true);
			FormBarraProgresso.Default.Visible = false;
			FormBarraProgresso.Default.Hide();
			cbRepresentante.SelectedValue = "-1";

		}
	}

	/// <summary>
	/// Selects the representative whose code was typed. An empty combo text after the selection
	/// means the code was not in the list; the user is told, and both the combo and the box are
	/// reset. An empty box leaves the selection alone, and all errors are swallowed.
	/// </summary>
	private void TxtCodigoRepres_Validating(System.Object sender, System.ComponentModel.CancelEventArgs e)
	{
		// Loads the list first, because a code can only be matched against entries already in the
		// combo.
		AlimentaRepresentante();
		try
		{
			if (TxtCodigoRepres.Text.Length > 0)
			{
				cbRepresentante.SelectedValue = TxtCodigoRepres.Text;
				if (cbRepresentante.Text.Length == 0)
				{
					System.Windows.Forms.MessageBox.Show("Código de representante não existe.");
					cbRepresentante.SelectedValue = "-1";
					TxtCodigoRepres.Text = "";
				}
			}

		}
		catch
		{

		}
	}

	/// <summary>
	/// Makes sure the full list is present before the dropdown opens.
	/// </summary>
	private void cbRepresentante_BeforeOpen(System.Object sender, System.ComponentModel.CancelEventArgs e)
	{
		AlimentaRepresentante();
	}

	/// <summary>
	/// Exports every grid row to a semicolon-delimited file chosen by the user, offering
	/// "Rel1761.csv" as the default name, and reports any error.
	/// </summary>
	private void c1Button1_Click(System.Object sender, System.EventArgs e)
	{
		try
		{
			DialogoBox.FileName = "Rel1761.csv";
			DialogoBox.Filter = "Arquivos de Excel |*.csv";
			// The single & evaluates both sides. The export runs only when the user confirms and a
			// file name is present.
			if ((DialogoBox.ShowDialog() == System.Windows.Forms.DialogResult.OK & DialogoBox.FileName.Length > 0))
			{

				// ExportToDelimitedFile writes all rows with ";" as the separator and an ASCII
				// encoding.
				c1TDBGridAgenda.ExportToDelimitedFile(DialogoBox.FileName, C1.Win.C1TrueDBGrid.RowSelectorEnum.AllRows, ";", " ", " ", true, "ASCII");

				System.Windows.Forms.MessageBox.Show("Planilha exportada com sucesso");
			}

		}
		catch (Exception ex)
		{
			System.Windows.Forms.MessageBox.Show(ex.ToString(), "ERRO: ", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop);
		}
	}


	/// <summary>
	/// Releases the designer container when it exists, then lets the base form dispose its
	/// controls.
	/// </summary>
	protected override void Dispose (bool disposing)
	{
		if (disposing && components != null) {
			components.Dispose ();
		}
		base.Dispose (disposing);
	}
	
	/// <summary>
	/// Designer container. InitializeComponent never assigns it, so it stays null and Dispose skips
	/// it.
	/// </summary>
	private System.ComponentModel.IContainer components;


	/// <summary>
	/// Designer-created controls. They are internal, so other code in the assembly can reach them.
	/// </summary>
	internal System.Windows.Forms.Panel painelPrincipal;
	internal System.Windows.Forms.Panel painelFiltro;
	internal System.Windows.Forms.Panel painelClientes;
	internal System.Windows.Forms.Panel painelInformacao;
	internal System.Windows.Forms.Button btGerarAgenda;
	internal System.Windows.Forms.Label LblPeriodoInicial;
	internal System.Windows.Forms.DateTimePicker PeriodoInicial;
	internal System.Windows.Forms.Label LblInformacao;
	internal System.Windows.Forms.Button BtGravar;
	internal C1.Win.C1Input.C1TextBox TxtInformacao;
	internal System.Windows.Forms.Label LblPeriodoFinal;
	internal System.Windows.Forms.DateTimePicker PeriodoFinal;
	internal System.Windows.Forms.Label LblAdicionarInformacao;
	internal C1.Win.C1Input.C1TextBox TxtAdicionarInforme;
	internal C1.Win.C1Input.C1TextBox TxtCodigoRepres;
	internal System.Windows.Forms.Label LblRepresentante;
	internal C1.Win.C1List.C1Combo cbRepresentante;
	internal C1.Win.C1Input.C1Button c1Button1;
	internal System.Windows.Forms.SaveFileDialog DialogoBox;

	//Observação: a instrução a seguir é exigida pelo Windows Form Designer.
	//Pode ser modificada usando o Windows Form Designer.  
	//Não a modifique usando o editor de códigos.
	[System.Diagnostics.DebuggerStepThrough()]
	private void InitializeComponent ()
	{
		// Builds the layout. The filter panel is docked at the top at 62 pixels, the note panel at
		// the bottom at 155 pixels, and the clients panel fills the rest. The event handlers are
		// wired here.
		System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormAgendaEvvanor));
		this.painelPrincipal = new System.Windows.Forms.Panel();
		this.painelClientes = new System.Windows.Forms.Panel();
		this.painelInformacao = new System.Windows.Forms.Panel();
		this.LblAdicionarInformacao = new System.Windows.Forms.Label();
		this.TxtAdicionarInforme = new C1.Win.C1Input.C1TextBox();
		this.TxtInformacao = new C1.Win.C1Input.C1TextBox();
		this.LblInformacao = new System.Windows.Forms.Label();
		this.painelFiltro = new System.Windows.Forms.Panel();
		this.TxtCodigoRepres = new C1.Win.C1Input.C1TextBox();
		this.LblRepresentante = new System.Windows.Forms.Label();
		this.cbRepresentante = new C1.Win.C1List.C1Combo();
		this.PeriodoFinal = new System.Windows.Forms.DateTimePicker();
		this.LblPeriodoFinal = new System.Windows.Forms.Label();
		this.BtGravar = new System.Windows.Forms.Button();
		this.btGerarAgenda = new System.Windows.Forms.Button();
		this.LblPeriodoInicial = new System.Windows.Forms.Label();
		this.PeriodoInicial = new System.Windows.Forms.DateTimePicker();
		this.c1Button1 = new C1.Win.C1Input.C1Button();
		this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
		// Layout and initialization are suspended here and resumed at the end, so the properties
		// below are applied together.
		this.painelPrincipal.SuspendLayout();
		this.painelInformacao.SuspendLayout();
		((System.ComponentModel.ISupportInitialize)this.TxtAdicionarInforme).BeginInit();
		((System.ComponentModel.ISupportInitialize)this.TxtInformacao).BeginInit();
		this.painelFiltro.SuspendLayout();
		((System.ComponentModel.ISupportInitialize)this.TxtCodigoRepres).BeginInit();
		((System.ComponentModel.ISupportInitialize)this.cbRepresentante).BeginInit();
		this.SuspendLayout();
		//
		//painelPrincipal
		//
		this.painelPrincipal.BackColor = System.Drawing.Color.White;
		// painelClientes is added first, which puts it at the front of the z-order. It therefore
		// docks last and takes the space left between the top and bottom panels.
		this.painelPrincipal.Controls.Add(this.painelClientes);
		this.painelPrincipal.Controls.Add(this.painelInformacao);
		this.painelPrincipal.Controls.Add(this.painelFiltro);
		this.painelPrincipal.Dock = System.Windows.Forms.DockStyle.Fill;
		this.painelPrincipal.Location = new System.Drawing.Point(0, 0);
		this.painelPrincipal.Name = "painelPrincipal";
		this.painelPrincipal.Size = new System.Drawing.Size(768, 599);
		this.painelPrincipal.TabIndex = 0;
		//
		//painelClientes
		//
		this.painelClientes.Dock = System.Windows.Forms.DockStyle.Fill;
		this.painelClientes.Location = new System.Drawing.Point(0, 62);
		this.painelClientes.Name = "painelClientes";
		this.painelClientes.Size = new System.Drawing.Size(768, 382);
		this.painelClientes.TabIndex = 1;
		//
		//painelInformacao
		//
		this.painelInformacao.Controls.Add(this.LblAdicionarInformacao);
		this.painelInformacao.Controls.Add(this.TxtAdicionarInforme);
		this.painelInformacao.Controls.Add(this.TxtInformacao);
		this.painelInformacao.Controls.Add(this.LblInformacao);
		this.painelInformacao.Dock = System.Windows.Forms.DockStyle.Bottom;
		this.painelInformacao.Location = new System.Drawing.Point(0, 444);
		this.painelInformacao.Name = "painelInformacao";
		this.painelInformacao.Size = new System.Drawing.Size(768, 155);
		this.painelInformacao.TabIndex = 2;

		//LblAdicionarInformacao
		//
		this.LblAdicionarInformacao.AutoSize = true;
		this.LblAdicionarInformacao.Location = new System.Drawing.Point(27, 8);
		this.LblAdicionarInformacao.Name = "LblAdicionarInformacao";
		this.LblAdicionarInformacao.Size = new System.Drawing.Size(109, 13);
		this.LblAdicionarInformacao.TabIndex = 9;
		this.LblAdicionarInformacao.Text = "Adicionar informação:";
		////
		////TxtAdicionarInforme
		////
		this.TxtAdicionarInforme.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
		this.TxtAdicionarInforme.Location = new System.Drawing.Point(139, 6);
		this.TxtAdicionarInforme.Multiline = true;
		this.TxtAdicionarInforme.Name = "TxtAdicionarInforme";
		this.TxtAdicionarInforme.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
		this.TxtAdicionarInforme.Size = new System.Drawing.Size(625, 55);
		this.TxtAdicionarInforme.TabIndex = 8;
		this.TxtAdicionarInforme.Tag = null;
		////
		////TxtInformacao
		////
		this.TxtInformacao.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
		this.TxtInformacao.Location = new System.Drawing.Point(140, 67);
		this.TxtInformacao.Multiline = true;
		this.TxtInformacao.Name = "TxtInformacao";
		// Read-only, because it only shows stored information for the current row.
		this.TxtInformacao.ReadOnly = true;
		this.TxtInformacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
		this.TxtInformacao.Size = new System.Drawing.Size(625, 84);
		this.TxtInformacao.TabIndex = 7;
		this.TxtInformacao.Tag = null;
		// Wires the empty Validating handler.
		this.TxtInformacao.Validating += TxtInformacao_Validating;
		//
		//LblInformacao
		//
		this.LblInformacao.AutoSize = true;
		this.LblInformacao.Location = new System.Drawing.Point(12, 67);
		this.LblInformacao.Name = "LblInformacao";
		this.LblInformacao.Size = new System.Drawing.Size(122, 13);
		this.LblInformacao.TabIndex = 1;
		this.LblInformacao.Text = "Informações do contato:";
		//
		//painelFiltro
		//
		this.painelFiltro.Controls.Add(this.c1Button1);
		this.painelFiltro.Controls.Add(this.TxtCodigoRepres);
		this.painelFiltro.Controls.Add(this.LblRepresentante);
		this.painelFiltro.Controls.Add(this.cbRepresentante);
		this.painelFiltro.Controls.Add(this.PeriodoFinal);
		this.painelFiltro.Controls.Add(this.LblPeriodoFinal);
		this.painelFiltro.Controls.Add(this.BtGravar);
		this.painelFiltro.Controls.Add(this.btGerarAgenda);
		this.painelFiltro.Controls.Add(this.LblPeriodoInicial);
		this.painelFiltro.Controls.Add(this.PeriodoInicial);
		this.painelFiltro.Dock = System.Windows.Forms.DockStyle.Top;
		this.painelFiltro.Location = new System.Drawing.Point(0, 0);
		this.painelFiltro.Name = "painelFiltro";
		this.painelFiltro.Size = new System.Drawing.Size(768, 62);
		this.painelFiltro.TabIndex = 0;
		////
		////TxtCodigoRepres
		////
		this.TxtCodigoRepres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
		// The typed code is forced to upper case and limited to 10 characters before the combo
		// lookup in the Validating handler.
		this.TxtCodigoRepres.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
		this.TxtCodigoRepres.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
		this.TxtCodigoRepres.Location = new System.Drawing.Point(109, 36);
		this.TxtCodigoRepres.MaxLength = 10;
		this.TxtCodigoRepres.Name = "TxtCodigoRepres";
		this.TxtCodigoRepres.Size = new System.Drawing.Size(64, 18);
		this.TxtCodigoRepres.TabIndex = 163;
		this.TxtCodigoRepres.Tag = null;
		this.TxtCodigoRepres.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
		this.TxtCodigoRepres.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
		this.TxtCodigoRepres.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
		// Leaving the code box triggers the lookup into cbRepresentante.
		this.TxtCodigoRepres.Validating += TxtCodigoRepres_Validating;
		//
		//LblRepresentante
		//
		this.LblRepresentante.AutoSize = true;
		this.LblRepresentante.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
		this.LblRepresentante.Location = new System.Drawing.Point(16, 38);
		this.LblRepresentante.Name = "LblRepresentante";
		this.LblRepresentante.Size = new System.Drawing.Size(92, 13);
		this.LblRepresentante.TabIndex = 165;
		this.LblRepresentante.Text = "Vendedor Externo";
		////
		////cbRepresentante
		////
		this.cbRepresentante.AddItemSeparator = ';';
		this.cbRepresentante.AutoCompletion = true;
		this.cbRepresentante.AutoDropDown = true;
		this.cbRepresentante.AutoSelect = true;
		this.cbRepresentante.AutoSize = false;
		this.cbRepresentante.Caption = "";
		this.cbRepresentante.CaptionHeight = 14;
		this.cbRepresentante.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
		this.cbRepresentante.ColumnCaptionHeight = 14;
		this.cbRepresentante.ColumnFooterHeight = 14;
		this.cbRepresentante.ContentHeight = 12;
		this.cbRepresentante.DeadAreaBackColor = System.Drawing.Color.Empty;
		this.cbRepresentante.EditorBackColor = System.Drawing.SystemColors.Window;
		this.cbRepresentante.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
		this.cbRepresentante.EditorForeColor = System.Drawing.SystemColors.WindowText;
		this.cbRepresentante.EditorHeight = 12;
		// The image and the PropBag settings below are loaded from the form's resource file.
		this.cbRepresentante.Images.Add((System.Drawing.Image)(resources.GetObject("cbRepresentante.Images")));
		this.cbRepresentante.ItemHeight = 15;
		this.cbRepresentante.Location = new System.Drawing.Point(176, 36);
		this.cbRepresentante.MatchEntryTimeout = (long)2000;
		this.cbRepresentante.MaxDropDownItems = (short)5;
		this.cbRepresentante.MaxLength = 32767;
		this.cbRepresentante.MouseCursor = System.Windows.Forms.Cursors.Default;
		this.cbRepresentante.Name = "cbRepresentante";
		this.cbRepresentante.RowDivider.Color = System.Drawing.Color.DarkGray;
		this.cbRepresentante.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
		this.cbRepresentante.RowSubDividerColor = System.Drawing.Color.DarkGray;
		this.cbRepresentante.Size = new System.Drawing.Size(338, 18);
		this.cbRepresentante.TabIndex = 164;
		this.cbRepresentante.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
		// Opening the dropdown triggers the lazy load of the full representative list.
		this.cbRepresentante.BeforeOpen += cbRepresentante_BeforeOpen;
		this.cbRepresentante.PropBag = resources.GetString("cbRepresentante.PropBag");
		//
		//PeriodoFinal
		//
		this.PeriodoFinal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
		this.PeriodoFinal.Format = System.Windows.Forms.DateTimePickerFormat.Short;
		this.PeriodoFinal.Location = new System.Drawing.Point(236, 11);
		this.PeriodoFinal.Name = "PeriodoFinal";
		this.PeriodoFinal.Size = new System.Drawing.Size(104, 20);
		this.PeriodoFinal.TabIndex = 146;
		//
		//LblPeriodoFinal
		//
		this.LblPeriodoFinal.AutoSize = true;
		this.LblPeriodoFinal.Location = new System.Drawing.Point(217, 14);
		this.LblPeriodoFinal.Name = "LblPeriodoFinal";
		this.LblPeriodoFinal.Size = new System.Drawing.Size(13, 13);
		this.LblPeriodoFinal.TabIndex = 145;
		this.LblPeriodoFinal.Text = "à";
		//
		//BtGravar
		//
		this.BtGravar.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
		this.BtGravar.Location = new System.Drawing.Point(685, 10);
		this.BtGravar.Name = "BtGravar";
		this.BtGravar.Size = new System.Drawing.Size(75, 23);
		this.BtGravar.TabIndex = 144;
		this.BtGravar.Text = "Gravar";
		this.BtGravar.UseVisualStyleBackColor = true;
		// Wires the save button to the confirmation and Gravar.
		this.BtGravar.Click += BtGravar_Click;
		//
		//btGerarAgenda
		//
		this.btGerarAgenda.Location = new System.Drawing.Point(386, 8);
		this.btGerarAgenda.Name = "btGerarAgenda";
		this.btGerarAgenda.Size = new System.Drawing.Size(128, 23);
		this.btGerarAgenda.TabIndex = 143;
		this.btGerarAgenda.Text = "Gerar/Consultar agenda";
		this.btGerarAgenda.UseVisualStyleBackColor = true;
		// Wires the generate button to the stored procedure and reload.
		this.btGerarAgenda.Click += btGerarAgenda_Click;
		//
		//LblPeriodoInicial
		//
		this.LblPeriodoInicial.AutoSize = true;
		this.LblPeriodoInicial.Location = new System.Drawing.Point(24, 14);
		this.LblPeriodoInicial.Name = "LblPeriodoInicial";
		this.LblPeriodoInicial.Size = new System.Drawing.Size(63, 13);
		this.LblPeriodoInicial.TabIndex = 142;
		this.LblPeriodoInicial.Text = "Período de:";
		//
		//PeriodoInicial
		//
		this.PeriodoInicial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
		this.PeriodoInicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
		this.PeriodoInicial.Location = new System.Drawing.Point(109, 11);
		this.PeriodoInicial.Name = "PeriodoInicial";
		this.PeriodoInicial.Size = new System.Drawing.Size(104, 20);
		this.PeriodoInicial.TabIndex = 141;
		//
		//c1Button1
		//
		this.c1Button1.Image = global::My.Resources.Resources.office2007__12_;
		this.c1Button1.Location = new System.Drawing.Point(520, 9);
		this.c1Button1.Name = "c1Button1";
		this.c1Button1.Size = new System.Drawing.Size(62, 45);
		this.c1Button1.TabIndex = 172;
		this.c1Button1.UseVisualStyleBackColor = true;
		this.c1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
		// Wires the image button to the delimited-file export.
		this.c1Button1.Click += c1Button1_Click;
		//
		//FormAgendaEvvanor
		//
		this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
		this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
		this.ClientSize = new System.Drawing.Size(768, 599);
		this.Controls.Add(this.painelPrincipal);
		this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
		this.Name = "FormAgendaEvvanor";
		this.Text = "Agenda de pedidos por grupo de produto";
		// The form opens maximized, so the filled grid area grows with the screen.
		this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
		// The Load handler creates the grid and fills the data, so nothing data-related exists
		// before the form is shown.
		this.Load += FormAgendaEvvanor_Load;
		this.painelPrincipal.ResumeLayout(false);
		this.painelInformacao.ResumeLayout(false);
		this.painelInformacao.PerformLayout();
		((System.ComponentModel.ISupportInitialize)this.TxtAdicionarInforme).EndInit();
		((System.ComponentModel.ISupportInitialize)this.TxtInformacao).EndInit();
		this.painelFiltro.ResumeLayout(false);
		this.painelFiltro.PerformLayout();
		((System.ComponentModel.ISupportInitialize)this.TxtCodigoRepres).EndInit();
		((System.ComponentModel.ISupportInitialize)this.cbRepresentante).EndInit();
		this.ResumeLayout(false);

	}
}
}
