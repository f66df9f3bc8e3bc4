/*
 * Shows a list of companies in the upper grid and, below it, the contact-log rows of the selected
 * company, both held in one shared DataSet. Load fills the company and lookup tables through
 * Preenche, binds the upper grid and its navigator, loads the log through PreencheAtendimento,
 * links the two tables with a relation on codigo, binds the lower grid to that relation, and
 * attaches three lookup dropdowns. Moving to another company row first offers to save pending log
 * edits and then reloads the log. Saving writes companies first and log rows second, and closing
 * the form offers to save pending changes in either table.
 */
using System;
using System.Windows.Forms;
using System.Data.OracleClient;
using C1.Win.C1TrueDBGrid;
using System.Data;
using System.Drawing;


namespace Belvebex {
    public partial class Form0555 : Form {
        /// <summary>
        /// Scratch handle for whichever display-column collection is being set up; each block
        /// reassigns it before use.
        /// </summary>
        C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
        /// <summary>
        /// Copied from BelvebexConecta.Default.Sessao in Load and handed to every adapter factory
        /// and to Classe.
        /// </summary>
        private string Sessao;
        /// <summary>
        /// Adapter for the company view; BtGravar_Click writes the company table back through it.
        /// </summary>
        OracleDataAdapter adapter;
        private OracleDataAdapter adapterComl_tipo_cliente;
        private OracleDataAdapter adapterMark_empresas_atendimento;
        private OracleDataAdapter adapterMark_situacao_concluido;
        private OracleDataAdapter adapterV_coml_repres_nome;
        /// <summary>
        /// Holds every table and the EmpresaAtendimento relation; grids, navigators and dropdowns
        /// bind to it by table name, so those names must stay as used in the bindings.
        /// </summary>
        private readonly DataSet ds = new DataSet();
        //Belvebex classes chamadas
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// SControle supplies the representative and client-type adapters and SMarketing the
        /// company, log and completion-status adapters; Load asks each for them once.
        /// </summary>
        public SControle.SControle SControle = new SControle.SControle();
        public SMarketing.SMarketing SMarketing = new SMarketing.SMarketing();

        /// <summary>
        /// Only builds the controls; no data is loaded until Load runs.
        /// </summary>
        public Form0555() {
            InitializeComponent();
        }

        /// <summary>
        /// The order of steps matters: parameters are set before filling, the relation needs both
        /// tables filled, and the lower grid can only bind to the relation path after the relation
        /// exists.
        /// </summary>
        private void Form0555_Load(object sender, EventArgs e) {
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;

            adapter = SMarketing.V_MARK_EMPRESAS(Sessao);
            adapter.SelectCommand.Parameters[":empresa"].Value = BelvebexConecta.Default.CodigoEmpresa;
            // The company query and the three lookup queries below all get DBNull for :codigo
            // rather than a code.
            adapter.SelectCommand.Parameters[":codigo"].Value = DBNull.Value;

            adapterMark_empresas_atendimento = SMarketing.MARK_EMPRESAS_ATENDIMENTO(Sessao);
            adapterV_coml_repres_nome = SControle.V_COML_REPRES_NOME(Sessao);
            adapterComl_tipo_cliente = SControle.COML_TIPO_CLIENTE(Sessao);
            adapterMark_situacao_concluido = SMarketing.MARK_SITUACAO_CONCLUIDO(Sessao);
            
            adapterV_coml_repres_nome.SelectCommand.Parameters[":codigo"].Value = DBNull.Value;
            adapterComl_tipo_cliente.SelectCommand.Parameters[":codigo"].Value = DBNull.Value;
            adapterMark_situacao_concluido.SelectCommand.Parameters[":codigo"].Value = DBNull.Value;
           
            Preenche();
            // Without this table the bindings and column lookups below would throw; if the company
            // fill failed, Preenche has already queued the form to close.
            if (!ds.Tables.Contains("v_mark_empresas")) {
                return;
            }
            NavV_MARK_EMPRESAS.SetDataBinding(ds, "v_mark_empresas");
            c1TDBGridAgenda.SetDataBinding(ds, "v_mark_empresas");

            c1TDBGridAgenda.Columns["codigo"].Caption = "Código";
            c1TDBGridAgenda.Columns["nome"].Caption = "Nome";
            c1TDBGridAgenda.Columns["pessoa_contato"].Caption = "Contato";
            c1TDBGridAgenda.Columns["telefone"].Caption = "Telefone";
            c1TDBGridAgenda.Columns["ramo_atividade"].Caption = "Segmento";
            c1TDBGridAgenda.Columns["data_agenda"].Caption = "Data Agenda";
            c1TDBGridAgenda.Columns["representante"].Caption = "Representante";
            c1TDBGridAgenda.Columns["nome_regiao"].Caption = "Região";
            c1TDBGridAgenda.Columns["desc_cidade"].Caption = "Cidade";
            c1TDBGridAgenda.Columns["situacao_concluido_motivo"].Caption = "Situação para conclusão";
            c1TDBGridAgenda.Columns["data_contato"].Caption = "Data Último Contato";
            c1TDBGridAgenda.ExtendRightColumn = true;
            c1TDBGridAgenda.AllowAddNew = false;
            c1TDBGridAgenda.AllowDelete = true;
            c1TDBGridAgenda.AllowSort = true;

            // Indexes 0 to 3, 7 and 8 depend on the column order the view returns, so a change in
            // that order resizes different columns; named lookups are unaffected.
            Cols = c1TDBGridAgenda.Splits[0].DisplayColumns;
            Cols[0].Style.HorizontalAlignment = AlignHorzEnum.Near;
            Cols[1].Style.HorizontalAlignment = AlignHorzEnum.Near;  
            Cols[0].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;
            Cols[1].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;  
            Cols[0].Width = 200;
            Cols[1].Width = 200;
            Cols[2].Width = 100;
            Cols[3].Width = 200;
            Cols["obs"].Visible = false;
            Cols["representante"].Width = 200;
            Cols["representante"].Style.HorizontalAlignment = AlignHorzEnum.Near;
            Cols["representante"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;
            Cols["ramo_atividade"].Style.HorizontalAlignment = AlignHorzEnum.Near;
            Cols["ramo_atividade"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;
            Cols["situacao_concluido_motivo"].Width = 200;
            Cols["situacao_concluido_motivo"].Style.HorizontalAlignment = AlignHorzEnum.Near;
            Cols["situacao_concluido_motivo"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;
            Cols["codigo"].Width = 70;
            Cols["data_agenda"].Width = 70;
            Cols["data_contato"].Width = 70;
            Cols["data_contato"].Style.HorizontalAlignment = AlignHorzEnum.Near;
            Cols["data_contato"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;
            Cols[7].Width = 200;
            Cols[8].Width = 200;

            // Runs after the upper grid is bound, so the code read from its current row belongs to
            // the first company shown.
            PreencheAtendimento();
            if (ds.Tables["mark_empresas_atendimento"] == null) {
                return;
            }
            // Adding the relation also adds constraints, so codigo must be unique in the company
            // table and every log row must reference an existing company, or this call throws.
            ds.Relations.Add("EmpresaAtendimento", ds.Tables["v_mark_empresas"].Columns["codigo"],ds.Tables["mark_empresas_atendimento"].Columns["codigo"]);  
            // Attached only after the first fill and the relation, so the initial binding never
            // runs the save-and-reload path.
            c1TDBGridAgenda.RowColChange += new RowColChangeEventHandler(c1TDBGridAgenda_RowColChange);

            c1TDBGridAtendimento.Splits[0].EditorStyle.BackColor = Color.Beige;
            c1TDBGridAtendimento.Splits[0].EditorStyle.ForeColor = Color.Black;
            NavMARK_EMPRESAS_ATENDIMENTO.SetDataBinding(ds,"v_mark_empresas.EmpresaAtendimento");
            // Binding through the relation path makes the lower grid show only the log rows of the
            // company current in the upper grid.
            c1TDBGridAtendimento.SetDataBinding(ds, "v_mark_empresas.EmpresaAtendimento");

            Cols = c1TDBGridAtendimento.Splits[0].DisplayColumns;
            Cols[0].Style.HorizontalAlignment = AlignHorzEnum.Far;
            Cols[1].Style.HorizontalAlignment = AlignHorzEnum.Near;
            Cols[0].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far;
            Cols[1].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;
            Cols[0].Width = 90;
            Cols[1].Width = 100;
            // Columns 1 to 3 are hidden by position, so they depend on the log table's column
            // order.
            Cols[1].Visible = false;
            Cols[2].Visible = false;
            Cols[3].Visible = false;
            Cols["controle"].Visible = false;

            // These columns are filled by c1TDBGridAtendimento_OnAddNew, so users cannot type over
            // them.
            Cols["data_contato"].Locked = true;
            Cols["login"].Locked = true;
            Cols["desc_usuario"].Locked = true;

            c1TDBGridAtendimento.ExtendRightColumn = true;
            c1TDBGridAtendimento.Columns["data_contato"].Caption = "Data";
            c1TDBGridAtendimento.Columns["informacao"].Caption = "Informação";
            c1TDBGridAtendimento.Columns["desc_usuario"].Caption = "Atendente";

            // The table was filled under a lowercase name; DataTableCollection falls back to a
            // case-insensitive match when only one table fits, which this lookup relies on.
            c1TDBDropDownRepres.DataSource = ds.Tables["V_COML_REPRES_NOME"];
            c1TDBGridAgenda.Columns["representante"].DropDown = c1TDBDropDownRepres;
            c1TDBDropDownRepres.ValueMember = "codigo";
            c1TDBDropDownRepres.DisplayMember = "nome";
            // With translation on, the cell keeps the codigo value but displays the matching nome
            // from the dropdown.
            c1TDBGridAgenda.Columns["representante"].ValueItems.Translate = true;
            c1TDBDropDownRepres.ValueTranslate = true;
            c1TDBDropDownRepres.ExtendRightColumn = true;

            Cols = c1TDBDropDownRepres.DisplayColumns;           
            Cols[0].Style.HorizontalAlignment = AlignHorzEnum.Far;
            Cols[1].Style.HorizontalAlignment = AlignHorzEnum.Near;
            Cols[0].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far;
            Cols[1].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;
            Cols[0].Width = 90;
            Cols[1].Width = 100;

            // Same pattern as the representative dropdown: stores codigo, shows descricao.
            c1TDBDropDownRamo.DataSource = ds.Tables["coml_tipo_cliente"];
            c1TDBGridAgenda.Columns["ramo_atividade"].DropDown = c1TDBDropDownRamo;
            c1TDBDropDownRamo.ValueMember = "codigo";
            c1TDBDropDownRamo.DisplayMember = "descricao";
            c1TDBGridAgenda.Columns["ramo_atividade"].ValueItems.Translate = true;
            c1TDBDropDownRamo.ValueTranslate = true;
            c1TDBDropDownRamo.ExtendRightColumn = true;

            Cols = c1TDBDropDownRamo.DisplayColumns;
            Cols[0].Style.HorizontalAlignment = AlignHorzEnum.Far;
            Cols[1].Style.HorizontalAlignment = AlignHorzEnum.Near;
            Cols[0].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far;
            Cols[1].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;
            Cols[0].Width = 90;
            Cols[1].Width = 100;
	
            // Same pattern again, for the completion-status column.
            c1TDBDropDownSituacao.DataSource = ds.Tables["mark_situacao_concluido"];
            c1TDBGridAgenda.Columns["situacao_concluido_motivo"].DropDown = c1TDBDropDownSituacao;
            c1TDBDropDownSituacao.ValueMember = "codigo";
            c1TDBDropDownSituacao.DisplayMember = "descricao";
            c1TDBGridAgenda.Columns["situacao_concluido_motivo"].ValueItems.Translate = true;
            c1TDBDropDownSituacao.ValueTranslate = true;
            c1TDBDropDownSituacao.ExtendRightColumn = true;

            Cols = c1TDBDropDownSituacao.DisplayColumns;
            Cols[0].Style.HorizontalAlignment = AlignHorzEnum.Far;
            Cols[1].Style.HorizontalAlignment = AlignHorzEnum.Near;
            Cols[0].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far;
            Cols[1].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;
            Cols[0].Width = 90;
            Cols[1].Width = 100;
        }

        /// <summary>
        /// Also called with null arguments from TestaGravacaoTudo and TestaGravacaoAtendimento, so
        /// every automatic save still asks the user; No is the default button.
        /// </summary>
        private void BtGravar_Click(object sender, EventArgs e) {
            DialogResult dialogResult = DialogResult.No;
            dialogResult = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
            if (dialogResult == DialogResult.Yes) {
                // Companies are written before their contact-log rows. An error in the first
                // Update stops the save, so the contact-log rows are not saved.
                try {
                    adapter.Update(ds.Tables["v_mark_empresas"]);
                    adapterMark_empresas_atendimento.Update(ds.Tables["mark_empresas_atendimento"]);
                    // Reached only when both updates succeed, marking both tables as unchanged so
                    // the close and row-change checks find nothing left to save.
                    ds.Tables["v_mark_empresas"].AcceptChanges();
                    ds.Tables["mark_empresas_atendimento"].AcceptChanges();
                    MessageBox.Show("Cadastro salvo com sucesso");
                }
                catch (Exception E) {
                    // The full exception text is appended to the message.
                    MessageBox.Show("Não foi possível gravar o cadastro. Contacte o suporte com esta informação. " + E);
                }
            }
        }

        /// <summary>
        /// Unsaved edits are discarded without asking. The log table is cleared first because
        /// clearing a parent table that still has related child rows throws.
        /// </summary>
        private void BtRefresh_Click(object sender, EventArgs e) {
            ds.Tables["mark_empresas_atendimento"].Clear();
            ds.Tables["v_mark_empresas"].Clear();
            Preenche();
            PreencheAtendimento();
        }

        /// <summary>
        /// A failed company fill stops here and closes the form, while a failed lookup fill only
        /// reports the error and continues. Fill adds to rows already present, so each lookup table
        /// is cleared first; the company table is cleared by BtRefresh_Click instead.
        /// </summary>
        private void Preenche() {
            try {
                adapter.Fill(ds, "v_mark_empresas");
            }
            catch (Exception E) {
                MessageBox.Show("A view v_mark_empresas não existe ou está com problemas. Contacte o suporte com esta informação. " + E);
                // Closed once the caller has returned: a form disposed inside Load cannot finish
                // showing.
                BeginInvoke(new MethodInvoker(Close));
                return;
            }
            try {
                if (ds.Tables.Contains("coml_tipo_cliente")) ds.Tables["coml_tipo_cliente"].Clear();
                adapterComl_tipo_cliente.Fill(ds, "coml_tipo_cliente");
            }
            catch (Exception E) {
                MessageBox.Show("A tabela coml_tipo_cliente não existe ou está com problemas. Contacte o suporte com esta informação. " + E);
            }
            try {
                if (ds.Tables.Contains("v_coml_repres_nome")) ds.Tables["v_coml_repres_nome"].Clear();
                adapterV_coml_repres_nome.Fill(ds, "v_coml_repres_nome");
            }
            catch (Exception E) {
                MessageBox.Show("A view v_coml_repres_nome não existe ou está com problemas. Contacte o suporte com esta informação. " + E);
            }
            try {
                if (ds.Tables.Contains("mark_situacao_concluido")) ds.Tables["mark_situacao_concluido"].Clear();
                adapterMark_situacao_concluido.Fill(ds, "mark_situacao_concluido");
            }
            catch (Exception E) {
                MessageBox.Show("A tabela mark_situacao_concluido não existe ou está com problemas. Contacte o suporte com esta informação. " + E);
            }
        }

        /// <summary>
        /// Fills the log for the company in the current upper-grid row. It does not clear the log
        /// table; AlterouCliente and BtRefresh_Click do that before calling it.
        /// </summary>
        private void PreencheAtendimento() {
            decimal decCodigo = -1;
            try {
                // Reads the code from column index 5 of the current row. With no current row or a
                // value that cannot be converted, the exception is swallowed and the query runs
                // with -1.
                decCodigo = Convert.ToDecimal(c1TDBGridAgenda[c1TDBGridAgenda.Row, 5]);
            }
            catch {
            }
            adapterMark_empresas_atendimento.SelectCommand.Parameters[":empresa"].Value = BelvebexConecta.Default.CodigoEmpresa;
            adapterMark_empresas_atendimento.SelectCommand.Parameters[":codigo"].Value = decCodigo;
            try {
                adapterMark_empresas_atendimento.Fill(ds, "mark_empresas_atendimento");
            }
            catch (Exception E) {
                MessageBox.Show("A tabela mark_empresas_atendimento não existe ou está com problemas. Contacte o suporte com esta informação. " + E);
            }
        }

        /// <summary>
        /// Prefills the new log row with the current user, the current time formatted with the
        /// current culture, the company code and the user's name.
        /// </summary>
        private void c1TDBGridAtendimento_OnAddNew(object sender, EventArgs e) {
            c1TDBGridAtendimento.Columns["login"].Text = BelvebexConecta.Default.CodigoUsuario;
            c1TDBGridAtendimento.Columns["data_contato"].Text = DateTime.Now.ToString();
            c1TDBGridAtendimento.Columns["empresa"].Text = Convert.ToString(BelvebexConecta.Default.CodigoEmpresa);
            // Convert.ToDecimal throws unless CodigoUsuario is numeric text.
            c1TDBGridAtendimento.Columns["desc_usuario"].Text = Classe.DBNomeUsuario(Convert.ToDecimal(c1TDBGridAtendimento.Columns["login"].Text));
            Cols = c1TDBGridAtendimento.Splits[0].DisplayColumns;
        }

        /// <summary>
        /// A log row whose controle column reads exactly "1" cannot be edited.
        /// </summary>
        private void c1TDBGridAtendimento_BeforeColEdit(object sender, BeforeColEditEventArgs e) {
            if (c1TDBGridAtendimento.Columns["controle"].Text == "1") {
                e.Cancel = true;
            }
        }

        private void BtCadastro_Click(object sender, EventArgs e) {
            // Convert.ToInt16 accepts codes only up to 32767; a code of 40000, for example, throws
            // OverflowException before program 398 starts.
            Belvebex.Default.CodigoCliente = Convert.ToInt16(c1TDBGridAgenda.Columns["Codigo"].Text); 
            Belvebex.Default.ExecutaPrograma("398");
        }

        /// <summary>
        /// Builds a two-line tip with the company name and, after "OBS: ", the obs column, which is
        /// hidden in the grid and readable only here.
        /// </summary>
        private void c1TDBGridAgenda_FetchCellTips(object sender, FetchCellTipsEventArgs e) {
            string text;
            C1DataColumn col = c1TDBGridAgenda.Columns["nome"];
            text = col.CellText(e.Row) + "\n";
            col = c1TDBGridAgenda.Columns["obs"];
            text = text + "OBS: " + col.CellText(e.Row);
            e.CellTip = text;
        }

        /// <summary>
        /// Clearing first stops rows of the previous company from piling up, since Fill adds to
        /// existing rows.
        /// </summary>
        private void AlterouCliente() {
            if (ds.Tables["mark_empresas_atendimento"] != null) {
                ds.Tables["mark_empresas_atendimento"].Clear();
            }
            PreencheAtendimento();
        }

        /// <summary>
        /// The save check must run before AlterouCliente clears the log table; if the user answers
        /// No, the pending log edits are lost.
        /// </summary>
        private void c1TDBGridAgenda_RowColChange(object sender, RowColChangeEventArgs e) {
            TestaGravacaoAtendimento();
            AlterouCliente();
        }

        /// <summary>
        /// Shows the whole informacao text, which can be longer than what the cell displays.
        /// </summary>
        private void c1TDBGridAtendimento_FetchCellTips(object sender, FetchCellTipsEventArgs e) {
            string text;
            C1DataColumn col = c1TDBGridAtendimento.Columns["informacao"];
            text = col.CellText(e.Row);
            e.CellTip = text;
        }

        /// <summary>
        /// UpdateData pushes any edit still in progress in either grid into the DataSet, so
        /// GetChanges also sees it.
        /// </summary>
        private void TestaGravacaoTudo() {
            c1TDBGridAtendimento.UpdateData();
            c1TDBGridAgenda.UpdateData();
            DataSet dsChanges = null;
            if (ds != null) {
                dsChanges = ds.GetChanges();
                if (dsChanges != null) {
                    BtGravar_Click(null, null);
                }
            }
        }

        /// <summary>
        /// Checks only the log table; pending company edits wait for Gravar or for the form
        /// closing.
        /// </summary>
        private void TestaGravacaoAtendimento() {
            DataTable dtChanges = null;
            if (ds.Tables["mark_empresas_atendimento"] != null) { 
                dtChanges = ds.Tables["mark_empresas_atendimento"].GetChanges();
                if (dtChanges != null) {
                    BtGravar_Click(null, null);
                }
            }
        }

        /// <summary>
        /// Closing is never cancelled, whatever the save prompt returns; the DataSet is disposed
        /// only after the save check.
        /// </summary>
        private void Form0555_FormClosing(object sender, FormClosingEventArgs e) {
            TestaGravacaoTudo();
            ds.Dispose();
        }
    }
}
