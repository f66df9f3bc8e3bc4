/*
 * Runs a Windows Forms screen for a shared appointment agenda, with an edit panel for user, date,
 * half-hour slot and text, plus read-only "scheduled by" and registration-date fields. The grid,
 * search panel, toolbar and menu all come from the shared Classe object. ControleRegistro holds
 * the edit state: 0 while browsing, 1 for a new entry and 2 for an edit. Toolbar and menu clicks
 * route to the new, alter, save and delete methods, and grid selection changes reload the panel
 * through LeCadastro once __TestaEdicao has dealt with any pending edit. Saving and deleting call
 * Oracle stored procedures keyed by user, date text and hour, and searching rebuilds a where
 * clause and refills the grid.
 */
using ClasseBelvebex;
using System;
using System.Data;
using System.Data.OracleClient;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using ComboBelvebex;
using System.Data.OleDb;
using Telerik.WinControls.UI;
using SControle;

namespace Belvebex
{
    public class Form1585 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Stays null unless assigned, so Dispose checks it before releasing it.
        /// </summary>
        private System.ComponentModel.Container components;
        internal System.Windows.Forms.Panel PainelCadastro;
        internal System.Windows.Forms.Label Label4;
        internal System.Windows.Forms.ComboBox CbUsuario;
        internal System.Windows.Forms.ComboBox CBHora;
        internal System.Windows.Forms.Label Label3;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.TextBox TxtCompromisso;
        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.Label LblCodigo;
        internal System.Windows.Forms.TextBox TxtAgendadoPor;
        internal System.Windows.Forms.Label Label5;
        internal System.Windows.Forms.TextBox TxtDataCadastro;
        /// <summary>
        /// Appointment date; save and delete send only its day, month and year, never the time.
        /// </summary>
        internal System.Windows.Forms.DateTimePicker txtdata;

        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The finally block makes the base form dispose even if releasing components throws.
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1585));
            PainelCadastro = new System.Windows.Forms.Panel();
            txtdata = new System.Windows.Forms.DateTimePicker();
            Label5 = new System.Windows.Forms.Label();
            TxtDataCadastro = new System.Windows.Forms.TextBox();
            Label4 = new System.Windows.Forms.Label();
            CbUsuario = new System.Windows.Forms.ComboBox();
            CBHora = new System.Windows.Forms.ComboBox();
            Label3 = new System.Windows.Forms.Label();
            Label2 = new System.Windows.Forms.Label();
            TxtCompromisso = new System.Windows.Forms.TextBox();
            Label1 = new System.Windows.Forms.Label();
            LblCodigo = new System.Windows.Forms.Label();
            TxtAgendadoPor = new System.Windows.Forms.TextBox();
            PainelCadastro.SuspendLayout();
            SuspendLayout();
            // 
            // PainelCadastro
            // 
            PainelCadastro.Controls.Add(txtdata);
            PainelCadastro.Controls.Add(Label5);
            PainelCadastro.Controls.Add(TxtDataCadastro);
            PainelCadastro.Controls.Add(Label4);
            PainelCadastro.Controls.Add(CbUsuario);
            PainelCadastro.Controls.Add(CBHora);
            PainelCadastro.Controls.Add(Label3);
            PainelCadastro.Controls.Add(Label2);
            PainelCadastro.Controls.Add(TxtCompromisso);
            PainelCadastro.Controls.Add(Label1);
            PainelCadastro.Controls.Add(LblCodigo);
            PainelCadastro.Controls.Add(TxtAgendadoPor);
            PainelCadastro.Dock = System.Windows.Forms.DockStyle.Bottom;
            PainelCadastro.Location = new System.Drawing.Point(0, 187);
            PainelCadastro.Name = "PainelCadastro";
            PainelCadastro.Size = new System.Drawing.Size(552, 154);
            PainelCadastro.TabIndex = 1;
            // 
            // txtdata
            // 
            txtdata.CalendarFont = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            txtdata.Location = new System.Drawing.Point(114, 31);
            txtdata.Name = "txtdata";
            txtdata.Size = new System.Drawing.Size(271, 20);
            txtdata.TabIndex = 24;
            // 
            // Label5
            // 
            Label5.AutoSize = true;
            Label5.Location = new System.Drawing.Point(37, 124);
            Label5.Name = "Label5";
            Label5.Size = new System.Drawing.Size(75, 13);
            Label5.TabIndex = 21;
            Label5.Text = "Data Cadastro";
            // 
            // TxtDataCadastro
            // 
            TxtDataCadastro.Location = new System.Drawing.Point(114, 124);
            TxtDataCadastro.Name = "TxtDataCadastro";
            TxtDataCadastro.ReadOnly = true;
            TxtDataCadastro.Size = new System.Drawing.Size(131, 20);
            TxtDataCadastro.TabIndex = 23;
            // 
            // Label4
            // 
            Label4.AutoSize = true;
            Label4.Location = new System.Drawing.Point(68, 11);
            Label4.Name = "Label4";
            Label4.Size = new System.Drawing.Size(43, 13);
            Label4.TabIndex = 19;
            Label4.Text = "Usuário";
            // 
            // CbUsuario
            // 
            CbUsuario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            CbUsuario.FormattingEnabled = true;
            CbUsuario.Location = new System.Drawing.Point(114, 8);
            CbUsuario.Name = "CbUsuario";
            CbUsuario.Size = new System.Drawing.Size(271, 21);
            CbUsuario.TabIndex = 18;
            // 
            // CBHora
            // 
            CBHora.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            CBHora.FormattingEnabled = true;
            CBHora.Items.AddRange(new object[] {
                "08:00",
                "08:30",
                "09:00",
                "09:30",
                "10:00",
                "10:30",
                "11:00",
                "11:30",
                "12:00",
                "12:30",
                "13:00",
                "13:30",
                "14:00",
                "14:30",
                "15:00",
                "15:30",
                "16:00",
                "16:30",
                "17:00",
                "17:30",
                "18:00",
                "18:30",
                "19:00",
                "19:30",
                "20:00"});
            CBHora.Location = new System.Drawing.Point(114, 54);
            CBHora.Name = "CBHora";
            CBHora.Size = new System.Drawing.Size(67, 21);
            CBHora.TabIndex = 20;
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.Location = new System.Drawing.Point(81, 57);
            Label3.Name = "Label3";
            Label3.Size = new System.Drawing.Size(30, 13);
            Label3.TabIndex = 16;
            Label3.Text = "Hora";
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Location = new System.Drawing.Point(42, 80);
            Label2.Name = "Label2";
            Label2.Size = new System.Drawing.Size(69, 13);
            Label2.TabIndex = 15;
            Label2.Text = "Compromisso";
            // 
            // TxtCompromisso
            // 
            TxtCompromisso.Location = new System.Drawing.Point(114, 78);
            TxtCompromisso.MaxLength = 30;
            TxtCompromisso.Name = "TxtCompromisso";
            TxtCompromisso.Size = new System.Drawing.Size(409, 20);
            TxtCompromisso.TabIndex = 21;
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Location = new System.Drawing.Point(78, 34);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(30, 13);
            Label1.TabIndex = 13;
            Label1.Text = "Data";
            // 
            // LblCodigo
            // 
            LblCodigo.AutoSize = true;
            LblCodigo.Location = new System.Drawing.Point(37, 101);
            LblCodigo.Name = "LblCodigo";
            LblCodigo.Size = new System.Drawing.Size(74, 13);
            LblCodigo.TabIndex = 11;
            LblCodigo.Text = "Agendado por";
            // 
            // TxtAgendadoPor
            // 
            TxtAgendadoPor.Location = new System.Drawing.Point(114, 101);
            TxtAgendadoPor.Name = "TxtAgendadoPor";
            TxtAgendadoPor.ReadOnly = true;
            TxtAgendadoPor.Size = new System.Drawing.Size(182, 20);
            TxtAgendadoPor.TabIndex = 22;
            // 
            // Form1585
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(552, 341);
            Controls.Add(PainelCadastro);
            Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            Name = "Form1585";
            Text = "Agenda Corporativa";
            FormClosing += new System.Windows.Forms.FormClosingEventHandler(Form1585_FormClosing);
            FormClosed += new System.Windows.Forms.FormClosedEventHandler(Form_FormClosed);
            Load += new System.EventHandler(Form_Load);
            PainelCadastro.ResumeLayout(false);
            PainelCadastro.PerformLayout();
            ResumeLayout(false);
        }

        /// <summary>
        /// Walks only the direct children of PainelCadastro: text boxes are blanked and both combos
        /// are deselected whenever a ComboBox child is met. With two combos that happens twice. The
        /// date picker is left holding its previous value.
        /// </summary>
        public void LimpaCampos()
        {
            {
                var withBlock = PainelCadastro;
                Control c;
                var enumerator = withBlock.Controls.GetEnumerator();

                while (enumerator.MoveNext())
                {
                    c = (Control)enumerator.Current;
                    if (c is TextBox | c is MaskedTextBox)
                    {
                        c.Text = "";
                    }
                    else if (c is ComboBox)
                    {
                        CBHora.SelectedItem = null;
                        CbUsuario.SelectedItem = null;
                    }
                }
            }
        }

        /// <summary>
        /// Enters state 1 with a cleared, unlocked panel; the date picker keeps whatever date was
        /// last shown.
        /// </summary>
        public void NovoRegistro()
        {
            LimpaCampos();
            ControleRegistro = 1;
            PainelCadastro.Enabled = true;
            // Preselects the logged-in user's code, converted to decimal, as the owner of the new
            // entry.
            CbUsuario.SelectedValue = Convert.ToDecimal(BelvebexConecta.Default.CodigoUsuario);
            CbUsuario.Focus();
        }

        /// <summary>
        /// Enters state 2 without reloading, so the fields keep what LeCadastro last put there.
        /// SalvarCadastro treats states 1 and 2 alike through the same procedure.
        /// </summary>
        public void AlterarCadastro()
        {
            ControleRegistro = 2;
            PainelCadastro.Enabled = true;
            CbUsuario.Focus();
        }
        
        
        
        private delegate void ___Sair_click();

        
        #region  meudataGridView_SelectionChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles meudataGridView.SelectionChanged

        /// <summary>
        /// Runs on every grid selection change and once from __Inicializa with null arguments,
        /// which it does not use. If __TestaEdicao leaves the state nonzero because a save failed,
        /// loading is skipped so the user's input stays on screen.
        /// </summary>
        private void meudataGridView_SelectionChanged(object sender, System.EventArgs e)
        {
            __TestaEdicao();
            if (ControleRegistro != 0)
                return;
            LimpaCampos();
            // Any failure here, such as a missing current row or cell, is ignored and leaves the
            // panel cleared.
            try
            {
                LeCadastro(Classe.meuDataGridView.CurrentRow.Cells["Usuario"].Value.ToString(), Convert.ToDateTime(Classe.meuDataGridView.CurrentRow.Cells["Data"].Value), Classe.meuDataGridView.CurrentRow.Cells["Hora_Compromisso"].Value.ToString());
            }
            catch (Exception)
            {
            }
        }
        #endregion

        #region Variáveis Gerais

        /// <summary>
        /// Fills both the edit combo and the search combo from one query, then tells Classe which
        /// view, columns and ordering the grid uses. __Inicializa calls this before IniciarCampos
        /// reads these settings.
        /// </summary>
        private void AlimentaVariaveis()
        {
            //Declarando as variaveis e propriedades utilizadas na classe
            string sql;
            sql = "select codigo, decode(nome_usuario,null,login,nome_usuario) nome_usuario " + " from sist_usuario " + " where perfil_acesso is not null and ativo = 'S' union all " + "select -1 codigo, 'Todos' from dual " + " order by 2";

            Belvebex.Default.PreencherCbo(CbUsuario, "codigo", "nome_usuario", sql);
            Belvebex.Default.PreencherCbo(Classe.CbProcura, "codigo", "nome_usuario", sql);

            Classe.Sessao = BelvebexConecta.Default.Sessao;
            Classe.NomeTabela = "v_sist_agenda_compromisso";
            // Seven columns fill indices 0 to 6, in the order the grid is asked to show them.
            Classe.ColunasTabelas[0] = "nome_usuario";
            Classe.ColunasTabelas[1] = "data";
            Classe.ColunasTabelas[2] = "hora_compromisso";
            Classe.ColunasTabelas[3] = "compromisso";
            Classe.ColunasTabelas[4] = "nome_agendado_por";
            Classe.ColunasTabelas[5] = "data_cadastro";
            Classe.ColunasTabelas[6] = "usuario";
            Classe.OrdenarRegistro = " order by nome_usuario, data, hora_compromisso asc";
        }


        #endregion

        #region Botões comandos

        private void btProcura_Click(object sender, System.EventArgs e)
        {
            if (Classe.CbProcura.SelectedValue.ToString() != "-1")
                Classe.FiltrarRegistro = " where usuario = " + Classe.CbProcura.SelectedValue + " and trunc(data) between to_date('" + LiteralTexto(Classe.TxtDataInicial.Text) + "','DD/MM/YYYY') and to_date('" + LiteralTexto(Classe.TxtDataFinal.Text) + "','dd/mm/yyyy')";
            else
                Classe.FiltrarRegistro = " where trunc(data) between to_date('" + LiteralTexto(Classe.TxtDataInicial.Text) + "','DD/MM/YYYY') and to_date('" + LiteralTexto(Classe.TxtDataFinal.Text) + "','dd/mm/yyyy')";
            // The filter is also kept in FiltrarRegistro, so ExcluirCadastro later refreshes the
            // grid with the same search.
            Classe.MontaGrade(Classe.FiltrarRegistro);
        }

        /// <summary>
        /// Turns null into an empty string and doubles each single quote so the text can sit inside
        /// an SQL literal, e.g. a'b becomes a''b.
        /// </summary>
        private static string LiteralTexto(string texto)
        {
            return (texto ?? string.Empty).Replace("'", "''");
        }
        #endregion

        /// <summary>
        /// Shared helper that supplies the connection, commands, grid, panels, toolbar and menu
        /// used throughout the form.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        /// <summary>
        /// Sends the panel to one stored procedure for both new and edited entries. Only a
        /// successful call resets the state and locks the panel.
        /// </summary>
        public void SalvarCadastro()
        {
            OracleConnection pCon = Classe.ConexaoBanco();
            OracleCommand pComando = Classe.ConexaoComando("P_GRAVA_SIST_AGENDA_FONE");
            pComando.Connection = pCon;
            pComando.CommandType = CommandType.StoredProcedure;

            try
            {
                pComando.Parameters.Add("p_usuario", OracleType.Int16).Value = CbUsuario.SelectedValue;
                // Built without leading zeros: day 5 of month 3 gives "5/3/" followed by the
                // four-digit year.
                pComando.Parameters.Add("p_data", OracleType.VarChar).Value = txtdata.Value.Day + "/" + txtdata.Value.Month + "/" + txtdata.Value.Year;
                // The slot text as listed, e.g. "08:30", or null when no hour is selected.
                pComando.Parameters.Add("p_hora", OracleType.VarChar).Value = CBHora.SelectedItem;
                pComando.Parameters.Add("p_compromisso", OracleType.VarChar).Value = TxtCompromisso.Text;
                // The entry is recorded as scheduled by the logged-in user, not by the user chosen
                // in the combo.
                pComando.Parameters.Add("p_agendado_por", OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario;
                pCon.Open();
                pComando.ExecuteNonQuery();
                pCon.Close();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                pCon.Close();
                return;
            }

            ControleRegistro = 0;
            PainelCadastro.Enabled = false;
            MessageBox.Show("Cadastro salvo com sucesso");
        }

        /// <summary>
        /// Asks for confirmation with No as the default, then deletes by the user, date and hour
        /// currently on the panel. The state is reset and the panel locked whether the answer is
        /// Yes or No.
        /// </summary>
        public void ExcluirCadastro()
        {
            DialogResult mensagem = MessageBox.Show("Confirma a exclusão deste cadastro", "Excluir Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
            if (mensagem == DialogResult.Yes)
            {
                try
                {
                    OracleConnection pCon = Classe.ConexaoBanco();
                    OracleCommand pComando = Classe.ConexaoComando("p_exclui_sist_agenda_fone");
                    pComando.Connection = pCon;
                    pComando.CommandType = CommandType.StoredProcedure;

                    try
                    {
                        pComando.Parameters.Add("p_usuario", OracleType.Int16).Value = CbUsuario.SelectedValue;
                        pComando.Parameters.Add("p_data", OracleType.VarChar).Value = txtdata.Value.Day + "/" + txtdata.Value.Month + "/" + txtdata.Value.Year;
                        pComando.Parameters.Add("p_hora", OracleType.VarChar).Value = CBHora.SelectedItem;
                        pCon.Open();
                        pComando.ExecuteNonQuery();
                        pCon.Close();
                    }
                    catch (Exception erro)
                    {
                        // A failed call returns before the grid refresh and before the state
                        // reset.
                        MessageBox.Show(erro.Message);
                        pCon.Close();
                        return;
                    }

                }
                catch (Exception)
                {
                }
                // Reloads the grid with the last filter so the deleted entry disappears.
                Classe.MontaGrade(Classe.FiltrarRegistro);
            }
            ControleRegistro = 0;
            PainelCadastro.Enabled = false;
        }

        

        /// <summary>
        /// Releases the grid panel and grid taken from Classe along with the form itself.
        /// </summary>
        private void Form_FormClosed(object sender, System.Windows.Forms.FormClosedEventArgs e)
        {
            Classe.PainelGrade.Dispose();
            Classe.meuDataGridView.Dispose();
            Dispose();
        }

        private void Form1585_FormClosing(object sender, FormClosingEventArgs e)
        {
        }

        #region Eventos do Usuário

        public decimal ControleRegistro;

        /// <summary>
        /// The first instance built becomes the shared Default one and clears itself from that slot
        /// when closed, so Default then creates a fresh form.
        /// </summary>
        public Form1585()
        {
            // Esta chamada é exigida pelo Windows Form Designer.
            InitializeComponent();

            // Add any initialization after the InitializeComponent() call
            if (defaultInstance == null)
            {
                defaultInstance = this;
                this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(defaultInstance_FormClosed);
            }
        }

        #region Default Instance

        private static Form1585 defaultInstance;
        /// <summary>
        /// Added by the VB.Net to C# Converter to support default instance behavour in C#
        /// </summary>
        public static Form1585 Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new Form1585();
                }

                return defaultInstance;
            }
        }

        private static void defaultInstance_FormClosed(object sender, System.Windows.Forms.FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        #endregion

        
        /// <summary>
        /// Initialization runs before the window is maximized and redrawn.
        /// </summary>
        private void Form_Load(object sender, System.EventArgs e)
        {
            __Inicializa();
            WindowState = System.Windows.Forms.FormWindowState.Maximized;
            Update();
        }

        /// <summary>
        /// The order of steps matters here. The combos and table settings are filled before the
        /// search combo gets its value and before IniciarCampos builds the grid. Handlers are
        /// attached before the final selection call, so the first row is loaded into the panel.
        /// </summary>
        private void __Inicializa()
        {
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            ControleRegistro = 0;
            Classe.MostraPaineis();
            Classe.MostraCBProcura(true);
            AlimentaVariaveis();

            Controls.Add(Classe.PainelGrade);
            Controls.Add(Classe.PainelPesquisa);
            Controls.Add(Classe.ToolStrip1);
            Controls.Add(Classe.MenuStrip1);

            // These values replace the designer's scale, font and size once the shared panels have
            // been added.
            AutoScaleDimensions = new System.Drawing.SizeF(9, 16);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            Font = new System.Drawing.Font("Tahoma", (float)8, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            ClientSize = new System.Drawing.Size(680, 460);
            ControlBox = true;
            ForeColor = System.Drawing.Color.Sienna;
            KeyPreview = true;
            Margin = new System.Windows.Forms.Padding(4);
            BackColor = Color.White;
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            ResumeLayout(false);
            PerformLayout();

            PainelCadastro.Enabled = false;

            // Button and menu entries share one handler per action, so both routes behave
            // identically.
            Classe.BotaoNovo.Click += __NovoRegistro_Click;
            Classe.MenuNovoRegistro.Click += __NovoRegistro_Click;
            Classe.meuDataGridView.SelectionChanged += meudataGridView_SelectionChanged;
            Classe.BtProcura.Click += btProcura_Click;
            Classe.BotaoSair.Click += __Sair_Click;
            Classe.MenuSair.Click += __Sair_Click;
            Classe.BotaoAlterar.Click += __AlterarRegistro_Click;
            Classe.MenuAlterar.Click += __AlterarRegistro_Click;
            Classe.MenuSalvar.Click += __SalvarRegistro_Click;
            Classe.BotaoSalvar.Click += __SalvarRegistro_Click;
            Classe.MenuExcluirRegistro.Click += __ExcluirRegistro_Click;
            Classe.BotaoExcluir.Click += __ExcluirRegistro_Click;
            Classe.CbProcura.SelectedValue = Convert.ToDecimal(BelvebexConecta.Default.CodigoUsuario);
            // The initial search shows only the logged-in user's entries, using the same clause as
            // the user branch of btProcura_Click.
            Classe.FiltrarRegistro = " where usuario = " + Classe.CbProcura.SelectedValue + " and trunc(data) between to_date('" + LiteralTexto(Classe.TxtDataInicial.Text) + "','DD/MM/YYYY') and to_date('" + LiteralTexto(Classe.TxtDataFinal.Text) + "','dd/mm/yyyy')";
            Classe.IniciarCampos(Classe.Sessao, Classe.FiltrarRegistro, Classe.NomeTabela, Classe.ColunasTabelas, Classe.OrdenarRegistro);

            System.Windows.Forms.DataGridViewCellStyle celStyle = new System.Windows.Forms.DataGridViewCellStyle();
            // Format "d" shows the Data column as a short date with no time.
            celStyle.Format = "d";
            Classe.meuDataGridView.Columns["Data"].DefaultCellStyle = celStyle;

            meudataGridView_SelectionChanged(null, null);
        }
        #region Eventos Botões            

        private void __TestaEdicao()
        {
            // The dialog defaults to No. Unless a save fails, the panel is locked and the state
            // reset afterwards.
            if (ControleRegistro != 0)
            {
                DialogResult mensagem = MessageBox.Show("Deseja Salvar o cadastro editado", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
                if (mensagem == DialogResult.Yes)
                {
                    SalvarCadastro();
                    // SalvarCadastro leaves the state nonzero only when it failed, so returning
                    // here keeps the panel editable and the typed values intact.
                    if (ControleRegistro != 0)
                        return;
                }
            }
            PainelCadastro.Enabled = false;
            ControleRegistro = 0;
        }

        private void __NovoRegistro_Click(object sender, System.EventArgs e)
        {
            NovoRegistro();
        }

        /// <summary>
        /// The form closes after the prompt even when the save inside __TestaEdicao failed.
        /// </summary>
        private void __Sair_Click(object sender, System.EventArgs e)
        {
            __TestaEdicao();
            Close();
        }

        private void __AlterarRegistro_Click(object sender, System.EventArgs e)
        {
            AlterarCadastro();
        }

        private void __SalvarRegistro_Click(object sender, System.EventArgs e)
        {
            SalvarCadastro();
        }

        private void __ExcluirRegistro_Click(object sender, System.EventArgs e)
        {
            ExcluirCadastro();
        }

        /// <summary>
        /// Loads the entry for one user, date and hour into the panel. Code "-1" drops the user
        /// condition, so every user's entry at that slot matches, and because each row read
        /// overwrites the fields, the last row wins.
        /// </summary>
        private void LeCadastro(string CodigoConsultar, DateTime data, string hora)
        {
            ControleRegistro = 0;
            LimpaCampos();
            string sql = string.Empty;
            if (CodigoConsultar!="-1")
                sql = "select usuario, nome_usuario, to_char(data, 'DD/MM/YYYY') data, compromisso, " + " nome_agendado_por, data_cadastro, hora_compromisso " + " from v_sist_agenda_compromisso " + " where usuario = :usuario and data = to_date(:data,'dd/mm/yyyy') and hora_compromisso = :hora";
            else
                sql = "select usuario, nome_usuario, to_char(data, 'DD/MM/YYYY') data, compromisso, " + " nome_agendado_por, data_cadastro, hora_compromisso " + " from v_sist_agenda_compromisso " + " where data = to_date(:data,'dd/mm/yyyy') and hora_compromisso = :hora";                
            var pCon = Classe.ConexaoBanco();
            var pComando = Classe.ConexaoComando(sql);
            pComando.Connection = pCon;
            pComando.CommandType = CommandType.Text;
            if (CodigoConsultar != "-1")
                pComando.Parameters.AddWithValue("usuario", CodigoConsultar);
            // to_date reads this as dd/mm/yyyy, so the current culture's short date must use that
            // layout for the match to work.
            pComando.Parameters.AddWithValue("data", data.ToShortDateString());
            pComando.Parameters.AddWithValue("hora", (object)hora ?? DBNull.Value);
            try
            {
                pCon.Open();
                // The reader from DBReader is replaced at once by the one ExecuteReader returns.
                OracleDataReader pLeitor = Classe.DBReader();
                pLeitor = pComando.ExecuteReader();

                while (pLeitor.Read())
                {
                    // Each field is read in its own try, so a null or unreadable column leaves
                    // only that field blank while the others still load.
                    try
                    {
                        TxtAgendadoPor.Text = pLeitor.GetString(4);
                    }
                    catch (Exception erro) { }
                    try
                    {
                        TxtCompromisso.Text = pLeitor.GetString(3);
                    }
                    catch (Exception erro) { }
                    try
                    {
                        // The view returns the date as 'DD/MM/YYYY' text, which is parsed back
                        // with the current culture.
                        txtdata.Value = Convert.ToDateTime(pLeitor.GetString(2));
                    }
                    catch (Exception erro) { }
                    try
                    {
                        // Selects an hour only when the text equals one of the listed half-hour
                        // entries.
                        CBHora.SelectedItem = pLeitor.GetString(6);
                    }
                    catch (Exception erro) { }
                    try
                    {
                        TxtDataCadastro.Text = pLeitor.GetDateTime(5).ToString();
                    }
                    catch (Exception erro) { }
                    try
                    {
                        CbUsuario.SelectedValue = pLeitor.GetDecimal(0);
                    }
                    catch (Exception erro) { }
                }
                pComando.Dispose();
                pCon.Close();
                pCon.Dispose();
            }
            catch (Exception e)
            {
                pComando.Dispose();
                pCon.Close();
                pCon.Dispose();
                MessageBox.Show(e.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            pComando.Dispose();
            pCon.Close();
            pCon.Dispose();

            // After a load the entry is read-only until AlterarCadastro unlocks it.
            PainelCadastro.Enabled = false;
        }
        #endregion
        #endregion
    }
}
