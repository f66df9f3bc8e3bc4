/*
 * Edits the bank master table (cont_banco) and eight per-bank child tables through Oracle data
 * adapters, all held in the shared DataSet ds, with one grid and one navigator per table. On load,
 * the adapters are built with empty parameters and filled once. The grids are then created and
 * configured, and TrocaContaContrato reloads the child tables for the bank in the current master
 * row. Moving to another bank, or closing the form, first calls VerificaGravacao, which offers to
 * save pending changes through Gravar. Gravar writes cont_banco first, then fills blank bank and
 * code columns in the child tables, then writes the children. A successful save from the Gravar
 * button reloads everything from the database.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Data.OleDb;
using C1.Win.C1TrueDBGrid;
using C1.Win.C1Input;
using System.Drawing.Drawing2D;
using Telerik.WinControls;
using C1.Win.C1FlexGrid;
using System.Data.SqlClient;
using System.Globalization;
using C1.Win.C1FlexGrid.Util;
using ClasseBelvebex;
using ComboBelvebex;
using SFinanceiro;
using System.Data.OracleClient;

namespace Belvebex
{
    public partial class FormBanco : System.Windows.Forms.Form
    {
        /// <summary>
        /// Factory for the nine adapters created in FormBanco_Load; each call receives the session
        /// text.
        /// </summary>
        public SFinanceiro.SFinanceiro SFinanceiro = new SFinanceiro.SFinanceiro();
        /// <summary>
        /// Helper bound to the session. It builds every grid, runs the max+1 number queries in
        /// Gravar and prints grids for the Imprimir buttons.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Builds the two grid drop-downs, one for the cobranca column and one for the ocorrencia
        /// column.
        /// </summary>
        readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        /// <summary>
        /// Holds all nine tables. Because it is a single DataSet, GetChanges in VerificaGravacao
        /// sees pending edits in any of them. It is disposed in FormBanco_FormClosing.
        /// </summary>
        readonly DataSet ds = new DataSet();
        private decimal MeuEstilo = 1;
        /// <summary>
        /// Set from the program description at load. It becomes the window caption and the title
        /// passed to every print call.
        /// </summary>
        private string tituloPrograma = "";
        /// <summary>
        /// Gravar resets this to false on entry and sets it true only after every adapter update
        /// has returned. BtGravar_Click reloads the screen only when it is true.
        /// </summary>
        private bool gravacaoOk = false;
        
        public FormBanco()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Backing field for Default, reset to null when that instance closes.
        /// </summary>
        private static FormBanco defaultInstance;

        /// <summary>
        /// Lazily creates one shared form. The FormClosed hook clears it, so the next access after
        /// a close builds a fresh form instead of returning a disposed one.
        /// </summary>
        public static FormBanco Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormBanco();
                    defaultInstance.FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
                }

                return defaultInstance;
            }
        }

        /// <summary>
        /// Runs for the shared instance only, since it is attached only in the Default getter.
        /// </summary>
        static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        /// <summary>
        /// Offers to save when any table in ds has pending changes. Errors raised while checking or
        /// saving are shown in a message box and are not rethrown, so the caller always continues.
        /// </summary>
        void VerificaGravacao()
        {
            DialogResult resultado = DialogResult.No;
            DataSet DSMudancas = null;

            // Grid edits still in a cell are pushed into the rows first, and the current
            // cont_banco row edit is ended; otherwise an edit in progress would not show up in
            // GetChanges.
            AtualizarGrade();
            cm.EndCurrentEdit();

            try
            {
                // GetChanges returns null when no row in any table is added, modified or deleted,
                // so the prompt is skipped in that case.
                DSMudancas = ds.GetChanges(); //recupera alterações efetuadas na grade PARA OS DATASETS !!!!
                if (DSMudancas != null)
                {
                    // Here Yes is the default button, while the Gravar button's own prompt
                    // defaults to No. Answering No discards nothing immediately, but the caller's
                    // next reload or dispose will drop the edits.
                    resultado = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                    if (resultado == DialogResult.Yes)
                    {
                        Gravar();
                    }
                }
            }
            catch (Exception Erro)
            {
                MessageBox.Show(Erro.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// One adapter per table. Each comes from a factory in SFinanceiro with a select parameter
        /// named either :banco or :cnb, which TrocaContaContrato sets to the current bank code.
        /// Update on each adapter writes that table back in Gravar.
        /// </summary>
        OracleDataAdapter adapterContBanco;
        OracleDataAdapter adapterContBancoLayoutPadrao;
        OracleDataAdapter adapterContEspecieTitulo;
        OracleDataAdapter adapterContMovtoRemessa;
        OracleDataAdapter adapterCrecTipoMovtoRetorno;
        OracleDataAdapter adapterCrecTipoOcorrenciaRetorno;
        OracleDataAdapter adapterCpagBorderoTipoMovto;
        OracleDataAdapter adapterCpagTipoOcorrenciaRetorno;
        OracleDataAdapter adapterCrecMotivoRejeicao;

        /// <summary>
        /// Order matters here: the adapters must exist before Preenche, and Preenche must run
        /// before the grids bind, because the ds.Tables lookups below expect the filled tables. The
        /// column setup in turn needs the bound grids.
        /// </summary>
        private void FormBanco_Load(object sender, EventArgs e)
        {
            // Session, company and branch come from the shared connection object and are kept in
            // fields for the adapters, drop-downs and print calls.
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;
            tituloPrograma = Belvebex.Default.DescricaoPrograma;
            this.Text = tituloPrograma;

            adapterContBanco = SFinanceiro.CONT_BANCO(Sessao);
            // Every select parameter starts as DBNull, and Preenche runs with these values.
            // TrocaContaContrato later replaces the child parameters with the current bank code.
            adapterContBanco.SelectCommand.Parameters[":codigo"].Value = DBNull.Value;

            adapterContBancoLayoutPadrao = SFinanceiro.CONT_BANCO_LAYOUT_PADRAO(Sessao);
            adapterContBancoLayoutPadrao.SelectCommand.Parameters[":banco"].Value = DBNull.Value;

            adapterContEspecieTitulo = SFinanceiro.CONT_ESPECIE_TITULO(Sessao);
            adapterContEspecieTitulo.SelectCommand.Parameters[":banco"].Value = DBNull.Value;

            adapterContMovtoRemessa = SFinanceiro.CONT_MOVTO_REMESSA(Sessao);
            adapterContMovtoRemessa.SelectCommand.Parameters[":banco"].Value = DBNull.Value;

            adapterCrecTipoMovtoRetorno = SFinanceiro.CREC_TIPO_MOVTO_RETORNO(Sessao);
            adapterCrecTipoMovtoRetorno.SelectCommand.Parameters[":cnb"].Value = DBNull.Value;

            adapterCrecTipoOcorrenciaRetorno = SFinanceiro.CREC_TIPO_OCORRENCIA_RETORNO(Sessao);
            adapterCrecTipoOcorrenciaRetorno.SelectCommand.Parameters[":cnb"].Value = DBNull.Value;

            adapterCpagBorderoTipoMovto = SFinanceiro.CPAG_BORDERO_TIPO_MOVTO(Sessao);
            adapterCpagBorderoTipoMovto.SelectCommand.Parameters[":banco"].Value = DBNull.Value;

            adapterCpagTipoOcorrenciaRetorno = SFinanceiro.CPAG_TIPO_OCORRENCIA_RETORNO(Sessao);
            adapterCpagTipoOcorrenciaRetorno.SelectCommand.Parameters[":cnb"].Value = DBNull.Value;

            adapterCrecMotivoRejeicao = SFinanceiro.CREC_MOTIVO_REJEICAO(Sessao);
            adapterCrecMotivoRejeicao.SelectCommand.Parameters[":cnb"].Value = DBNull.Value;

            Preenche();

            // Each grid is created by Classe in the current style, placed in its panel on the
            // designer layout, and bound to its table. Its navigator is bound to the same table,
            // so Add, Delete and position act on the same rows.
            c1TDBGridContBanco = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelBanco.Controls.Add(c1TDBGridContBanco);
            c1TDBGridContBanco.DataSource = ds.Tables["cont_banco"];
            NavContBanco.DataSource = ds.Tables["cont_banco"];

            c1TDBGridContBancoLayoutPadrao = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelLayoutCobranca.Controls.Add(c1TDBGridContBancoLayoutPadrao);
            c1TDBGridContBancoLayoutPadrao.DataSource = ds.Tables["cont_banco_layout_padrao"];
            NavContBancoLayoutPadrao.DataSource = ds.Tables["cont_banco_layout_padrao"];

            c1TDBGridContEspecieTitulo = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelEspecieTitulo.Controls.Add(c1TDBGridContEspecieTitulo);
            c1TDBGridContEspecieTitulo.DataSource = ds.Tables["cont_especie_titulo"];
            NavContEspecieTitulo.DataSource = ds.Tables["cont_especie_titulo"];

            c1TDBGridContMovtoRemessa = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelMovtoRemessa.Controls.Add(c1TDBGridContMovtoRemessa);
            c1TDBGridContMovtoRemessa.DataSource = ds.Tables["cont_movto_remessa"];
            NavConMovtoRemessa.DataSource = ds.Tables["cont_movto_remessa"];

            c1TDBGridCrecTipoMovtoRetorno = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelMovtoRetorno.Controls.Add(c1TDBGridCrecTipoMovtoRetorno);
            c1TDBGridCrecTipoMovtoRetorno.DataSource = ds.Tables["crec_tipo_movto_retorno"];
            NavCrecTipoMovtoRetorno.DataSource = ds.Tables["crec_tipo_movto_retorno"];

            c1TDBGridCrecTipoOcorrenciaRetorno = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelOcorrenciaRetorno.Controls.Add(c1TDBGridCrecTipoOcorrenciaRetorno);
            c1TDBGridCrecTipoOcorrenciaRetorno.DataSource = ds.Tables["crec_tipo_ocorrencia_retorno"];
            NavCrecTipoOcorrenciaRetorno.DataSource = ds.Tables["crec_tipo_ocorrencia_retorno"];

            c1TDBGridCpagBorderoTipoMovto = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelGradeCpagBorderoTipoMovto.Controls.Add(c1TDBGridCpagBorderoTipoMovto);
            c1TDBGridCpagBorderoTipoMovto.DataSource = ds.Tables["cpag_bordero_tipo_movto"];
            NavCpagBorderoTipoMovto.DataSource = ds.Tables["cpag_bordero_tipo_movto"];

            c1TDBGridCpagTipoOcorrenciaRetorno = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelGradeCpagTipoOcorrenciaRetorno.Controls.Add(c1TDBGridCpagTipoOcorrenciaRetorno);
            c1TDBGridCpagTipoOcorrenciaRetorno.DataSource = ds.Tables["cpag_tipo_ocorrencia_retorno"];
            NavCpagTipoOcorrenciaRetorno.DataSource = ds.Tables["cpag_tipo_ocorrencia_retorno"];

            c1TDBGridCrecMotivoRejeicao = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelMotivoRejeicoes.Controls.Add(c1TDBGridCrecMotivoRejeicao);
            c1TDBGridCrecMotivoRejeicao.DataSource = ds.Tables["crec_motivo_rejeicao"];
            NavCrecMotivoRejeicao.DataSource = ds.Tables["crec_motivo_rejeicao"];

            #region cont_banco

            // Cols is reused for each grid in turn; it always refers to the display columns of the
            // split being configured in the section where it is assigned.
            Cols = c1TDBGridContBanco.Splits[0].DisplayColumns;

            c1TDBGridContBanco.ExtendRightColumn = true;
            c1TDBGridContBanco.Columns["codigo"].Caption = "Código";
            c1TDBGridContBanco.Columns["descricao"].Caption = "Descrição";
            c1TDBGridContBanco.Columns["path_bordero"].Caption = "Pasta para borderô";
            c1TDBGridContBanco.Columns["ultimo_arquivo"].Caption = "Seq. último arquivo enviado";
            c1TDBGridContBanco.Columns["codigo_digito_boleto"].Caption = "Código-díg banco para boleto";
            c1TDBGridContBanco.Columns["texto_local_pagto_1"].Caption = "Informações para pagamento 1";
            c1TDBGridContBanco.Columns["texto_local_pagto_2"].Caption = "Informações para pagamento 2";
            c1TDBGridContBanco.Columns["instrucoes_1"].Caption = "Instruções de protesto 1";
            c1TDBGridContBanco.Columns["instrucoes_2"].Caption = "Instruções de protesto 2";
            c1TDBGridContBanco.Columns["boleto_uso_banco"].Caption = "Campo Uso do banco no boleto";
            c1TDBGridContBanco.Columns["nome_abreviado"].Caption = "Nome abreviado do banco";
            c1TDBGridContBanco.Columns["ultimo_arquivo_folha"].Caption = "Seq. último arquivo folha";
            c1TDBGridContBanco.Columns["cnab_homologado"].Caption = "CNAB homologado";
            c1TDBGridContBanco.Columns["carteiras_homologadas"].Caption = "Carteiras homologadas Cobrança";

            Cols["codigo"].Width = 60;
            Cols["descricao"].Width = 200;
            Cols["path_bordero"].Width = 200;
            Cols["ultimo_arquivo"].Width = 150;
            Cols["codigo_digito_boleto"].Width = 180;
            Cols["texto_local_pagto_1"].Width = 200;
            Cols["texto_local_pagto_2"].Width = 200;
            Cols["instrucoes_1"].Width = 200;
            Cols["instrucoes_2"].Width = 200;
            Cols["boleto_uso_banco"].Width = 200;
            Cols["nome_abreviado"].Width = 140;
            Cols["ultimo_arquivo_folha"].Width = 200;
            Cols["cnab_homologado"].Width = 100;
            Cols["carteiras_homologadas"].Width = 180; 

            #endregion

            // The logo picture box is bound to the logomarca column of cont_banco, so it follows
            // the current bank row.
            ImgLogomarca.DataSource = ds.Tables["cont_banco"];
            ImgLogomarca.DataField = "logomarca";

            // Currency manager for cont_banco from the form's binding context. VerificaGravacao
            // and Gravar call EndCurrentEdit on it to commit the row being edited.
            cm = (CurrencyManager)BindingContext[ds.Tables["cont_banco"]];

            #region cont_banco_layout_padrao

            Cols = c1TDBGridContBancoLayoutPadrao.Splits[0].DisplayColumns;

            c1TDBGridContBancoLayoutPadrao.ExtendRightColumn = true;
            c1TDBGridContBancoLayoutPadrao.Columns["banco"].Caption = "Banco";
            c1TDBGridContBancoLayoutPadrao.Columns["tipo"].Caption = "Tipo";
            c1TDBGridContBancoLayoutPadrao.Columns["campo"].Caption = "Campo";
            c1TDBGridContBancoLayoutPadrao.Columns["Descricao"].Caption = "Descrição";
            c1TDBGridContBancoLayoutPadrao.Columns["tamanho"].Caption = "Tamanho";
            c1TDBGridContBancoLayoutPadrao.Columns["tipo_conteudo"].Caption = "Tipo conteúdo";
            c1TDBGridContBancoLayoutPadrao.Columns["obs"].Caption = "Observações";

            Cols["descricao"].Width = 220;
            Cols["tamanho"].Width = 100;
            Cols["campo"].Width = 120;
            Cols["tipo_conteudo"].Width = 100;
            Cols["obs"].Width = 250;
            // banco and tipo are hidden; for new rows they are filled by the add handlers and by
            // Gravar rather than typed.
            Cols["banco"].Visible = false;
            Cols["tipo"].Visible = false;
            Cols["tamanho"].HeadingStyle.ForeColor = Color.Red;
            Cols["descricao"].HeadingStyle.ForeColor = Color.Red;
            Cols["campo"].HeadingStyle.ForeColor = Color.Red;
            Cols["banco"].HeadingStyle.ForeColor = Color.Red;
            Cols["tipo_conteudo"].HeadingStyle.ForeColor = Color.Red;
            Cols["tipo"].HeadingStyle.ForeColor = Color.Red;

            {
                // The column stores C or N, and with Translate on, the grid shows Caracter or
                // Numérico in a combo instead of the stored letter.
                C1.Win.C1TrueDBGrid.ValueItems VI = c1TDBGridContBancoLayoutPadrao.Columns["tipo_conteudo"].ValueItems;
                VI.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
                VI.Values.Clear();
                VI.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("C", "Caracter"));
                VI.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("N", "Numérico"));
                VI.Translate = true;
                c1TDBGridContBancoLayoutPadrao.Splits[0].DisplayColumns["tipo_conteudo"].ButtonAlways = true;
            }


            #endregion

            #region cont_especie_titulo

            Cols = c1TDBGridContEspecieTitulo.Splits[0].DisplayColumns;

            c1TDBGridContEspecieTitulo.ExtendRightColumn = true;
            c1TDBGridContEspecieTitulo.Columns["banco"].Caption = "Banco";
            c1TDBGridContEspecieTitulo.Columns["codigo"].Caption = "Código";
            c1TDBGridContEspecieTitulo.Columns["Descricao"].Caption = "Descrição";

            Cols["descricao"].Width = 220;
            Cols["codigo"].Width = 100;
            Cols["banco"].Visible = false;
            Cols["descricao"].HeadingStyle.ForeColor = Color.Red;
            Cols["codigo"].HeadingStyle.ForeColor = Color.Red;
            Cols["banco"].HeadingStyle.ForeColor = Color.Red;

            #endregion

            #region cont_movto_remessa

            Cols = c1TDBGridContMovtoRemessa.Splits[0].DisplayColumns;

            c1TDBGridContMovtoRemessa.ExtendRightColumn = true;
            c1TDBGridContMovtoRemessa.Columns["banco"].Caption = "Banco";
            c1TDBGridContMovtoRemessa.Columns["codigo"].Caption = "Código";
            c1TDBGridContMovtoRemessa.Columns["Descricao"].Caption = "Descrição";

            Cols["descricao"].Width = 220;
            Cols["codigo"].Width = 100;
            Cols["banco"].Visible = false;
            Cols["descricao"].HeadingStyle.ForeColor = Color.Red;
            Cols["codigo"].HeadingStyle.ForeColor = Color.Red;
            Cols["banco"].HeadingStyle.ForeColor = Color.Red;

            #endregion

            #region crec_tipo_movto_retorno

            Cols = c1TDBGridCrecTipoMovtoRetorno.Splits[0].DisplayColumns;

            c1TDBGridCrecTipoMovtoRetorno.ExtendRightColumn = true;
            c1TDBGridCrecTipoMovtoRetorno.Columns["cnb"].Caption = "Banco";
            c1TDBGridCrecTipoMovtoRetorno.Columns["codigo"].Caption = "Código";
            c1TDBGridCrecTipoMovtoRetorno.Columns["nome"].Caption = "Descrição";
            c1TDBGridCrecTipoMovtoRetorno.Columns["cobranca"].Caption = "Cobrança";

            Cols["nome"].Width = 520;
            Cols["codigo"].Width = 100;
            Cols["cobranca"].Width = 100;
            // The bank column is hidden here as on every child grid. Gravar fills it from the
            // current bank when it is blank.
            Cols["cnb"].Visible = false;
            Cols["nome"].HeadingStyle.ForeColor = Color.Red;
            Cols["codigo"].HeadingStyle.ForeColor = Color.Red;
            Cols["cobranca"].HeadingStyle.ForeColor = Color.Red;
            Cols["cnb"].HeadingStyle.ForeColor = Color.Red;

            Cols["cobranca"].Style.HorizontalAlignment = AlignHorzEnum.Center;
            Cols["cobranca"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;
            // The cobranca column gets a drop-down built for the company. With Translate on, it
            // shows the drop-down's display value for the stored code.
            ComboCREC_COBRANCA = ComboBelvebex.DropDownCREC_COBRANCA(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);
            c1TDBGridCrecTipoMovtoRetorno.Columns["cobranca"].DropDown = (C1.Win.C1TrueDBGrid.C1TrueDBDropdown)ComboCREC_COBRANCA;
            c1TDBGridCrecTipoMovtoRetorno.Columns["cobranca"].ValueItems.Translate = true;
            c1TDBGridCrecTipoMovtoRetorno.Splits[0].DisplayColumns["cobranca"].ButtonAlways = true;
            c1TDBGridCrecTipoMovtoRetorno.Splits[0].DisplayColumns["cobranca"].AutoComplete = true;
            c1TDBGridCrecTipoMovtoRetorno.Splits[0].DisplayColumns["cobranca"].AutoDropDown = true;

            #endregion

            #region crec_tipo_ocorrencia_retorno

            Cols = c1TDBGridCrecTipoOcorrenciaRetorno.Splits[0].DisplayColumns;

            c1TDBGridCrecTipoOcorrenciaRetorno.ExtendRightColumn = true;
            c1TDBGridCrecTipoOcorrenciaRetorno.Columns["cnb"].Caption = "Banco";
            c1TDBGridCrecTipoOcorrenciaRetorno.Columns["codigo"].Caption = "Código";
            c1TDBGridCrecTipoOcorrenciaRetorno.Columns["nome"].Caption = "Descrição";

            Cols["nome"].Width = 220;
            Cols["codigo"].Width = 100;
            Cols["cnb"].Visible = false;
            Cols["nome"].HeadingStyle.ForeColor = Color.Red;
            Cols["codigo"].HeadingStyle.ForeColor = Color.Red;
            Cols["cnb"].HeadingStyle.ForeColor = Color.Red;


            #endregion

            #region cpag_bordero_tipo_movto

            Cols = c1TDBGridCpagBorderoTipoMovto.Splits[0].DisplayColumns;

            c1TDBGridCpagBorderoTipoMovto.ExtendRightColumn = true;
            c1TDBGridCpagBorderoTipoMovto.Columns["banco"].Caption = "Banco";
            c1TDBGridCpagBorderoTipoMovto.Columns["codigo"].Caption = "Código";
            c1TDBGridCpagBorderoTipoMovto.Columns["Descricao"].Caption = "Descrição";

            Cols["descricao"].Width = 220;
            Cols["codigo"].Width = 100;
            Cols["banco"].Visible = false;
            Cols["descricao"].HeadingStyle.ForeColor = Color.Red;
            Cols["codigo"].HeadingStyle.ForeColor = Color.Red;
            Cols["banco"].HeadingStyle.ForeColor = Color.Red;

            #endregion

            #region cpag_tipo_ocorrencia_retorno

            Cols = c1TDBGridCpagTipoOcorrenciaRetorno.Splits[0].DisplayColumns;

            c1TDBGridCpagTipoOcorrenciaRetorno.ExtendRightColumn = true;
            c1TDBGridCpagTipoOcorrenciaRetorno.Columns["cnb"].Caption = "Banco";
            c1TDBGridCpagTipoOcorrenciaRetorno.Columns["codigo"].Caption = "Código";
            c1TDBGridCpagTipoOcorrenciaRetorno.Columns["nome"].Caption = "Descrição";
            c1TDBGridCpagTipoOcorrenciaRetorno.Columns["codigo_operacao"].Caption = "Código Operação";

            Cols["nome"].Width = 220;
            Cols["codigo"].Width = 100;
            Cols["codigo_operacao"].Width = 100;
            Cols["cnb"].Visible = false;
            Cols["nome"].HeadingStyle.ForeColor = Color.Red;
            Cols["codigo"].HeadingStyle.ForeColor = Color.Red;
            Cols["codigo_operacao"].HeadingStyle.ForeColor = Color.Red;
            Cols["cnb"].HeadingStyle.ForeColor = Color.Red;

            #endregion

            #region crec_motivo_rejeicao

            Cols = c1TDBGridCrecMotivoRejeicao.Splits[0].DisplayColumns;

            c1TDBGridCrecMotivoRejeicao.ExtendRightColumn = true;
            c1TDBGridCrecMotivoRejeicao.Columns["cnb"].Caption = "Banco";
            c1TDBGridCrecMotivoRejeicao.Columns["ocorrencia"].Caption = "Ocorrência";
            c1TDBGridCrecMotivoRejeicao.Columns["rejeicao"].Caption = "Cód.Rejeição";
            c1TDBGridCrecMotivoRejeicao.Columns["descricao"].Caption = "Descrição";
            c1TDBGridCrecMotivoRejeicao.Columns["codigo_operacao"].Caption = "Cód.Operação";

            Cols["ocorrencia"].Width = 250;
            Cols["rejeicao"].Width = 100;
            Cols["descricao"].Width = 250;
            Cols["codigo_operacao"].Width = 100;
            Cols["cnb"].Visible = false;

            Cols["ocorrencia"].Style.HorizontalAlignment = AlignHorzEnum.Center;
            Cols["ocorrencia"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;

            // chave and chave_ocorrencia stay in the table but are not shown.
            Cols["chave"].Visible = false;
            Cols["chave_ocorrencia"].Visible = false;
            Cols["codigo_operacao"].HeadingStyle.ForeColor = Color.Red;
            Cols["descricao"].HeadingStyle.ForeColor = Color.Red;
            Cols["cnb"].HeadingStyle.ForeColor = Color.Red;
            Cols["rejeicao"].HeadingStyle.ForeColor = Color.Red;
            Cols["ocorrencia"].HeadingStyle.ForeColor = Color.Red;

            // Builds the ocorrencia drop-down for the bank in the first grid's current row at
            // load. TrocaContaContrato rebuilds it whenever the bank changes.
            int vBanco = Convert.ToInt32(c1TDBGridContBanco[c1TDBGridContBanco.Row, 0]);
            ComboCrecMotivoRejeicao = (C1.Win.C1TrueDBGrid.C1TrueDBDropdown)ComboBelvebex.DropDownCrecTipoMovtoRetorno(Sessao, BelvebexConecta.Default.MeuEstilo, vBanco, this);
            c1TDBGridCrecMotivoRejeicao.Columns["ocorrencia"].DropDown = (C1.Win.C1TrueDBGrid.C1TrueDBDropdown)ComboCrecMotivoRejeicao;
            c1TDBGridCrecMotivoRejeicao.Columns["ocorrencia"].ValueItems.Translate = true;
            c1TDBGridCrecMotivoRejeicao.Splits[0].DisplayColumns["ocorrencia"].ButtonAlways = true;

            #endregion

            // The row-change handler and the add handler are attached only here, after every grid
            // is built and configured. TrocaContaContrato then loads the child tables for
            // whichever bank row the grid starts on.
            c1TDBGridContBanco.RowColChange += new C1.Win.C1TrueDBGrid.RowColChangeEventHandler(c1TDBGridContBanco_RowColChange);
            c1TDBGridContBancoLayoutPadrao.OnAddNew += new EventHandler(c1TDBGridContBancoLayoutPadrao_OnAddNew);
            TrocaContaContrato();
        }

        /// <summary>
        /// Runs on any row or column move. Only a change of row, meaning a change of bank, triggers
        /// the save prompt and the child reload; moving between columns of the same row does
        /// nothing.
        /// </summary>
        private void c1TDBGridContBanco_RowColChange(object sender, C1.Win.C1TrueDBGrid.RowColChangeEventArgs e)
        {
            if (e.LastRow != c1TDBGridContBanco.Row)
            {
                // The save prompt works on the bank that was left, so the grid is put back on that
                // row while it runs and then moved to the new row again.
                int vLinhaNova = c1TDBGridContBanco.Row;
                // Unhooking first keeps the two Row assignments below from re-entering this
                // handler and prompting again.
                c1TDBGridContBanco.RowColChange -= c1TDBGridContBanco_RowColChange;
                c1TDBGridContBanco.Row = e.LastRow;
                VerificaGravacao();
                c1TDBGridContBanco.Row = vLinhaNova;
                c1TDBGridContBanco.RowColChange += c1TDBGridContBanco_RowColChange;
                // Runs after the grid is back on the new row, so the child tables load for the
                // bank just selected. Unsaved child edits have either been saved or are dropped by
                // the Clear calls inside.
                TrocaContaContrato();
            }
        }

        /// <summary>
        /// Reloads every child table for the bank in the current row. Each table is cleared first
        /// because Fill adds the rows it reads to what is already there. Any pending edits in these
        /// tables are lost, which is why callers run VerificaGravacao before this. A failed fill
        /// shows its error and leaves that table empty.
        /// </summary>
        private void TrocaContaContrato()
        {
            ds.Tables["cont_banco_layout_padrao"].Clear();
            try
            {
                // Column 0 of the master grid is taken as the bank code. The same value is used as
                // :banco or :cnb for each child adapter below.
                adapterContBancoLayoutPadrao.SelectCommand.Parameters[":banco"].Value = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                adapterContBancoLayoutPadrao.Fill(ds, "cont_banco_layout_padrao");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela cont_banco_layout_padrao. " + Erro);
            }

            ds.Tables["cont_especie_titulo"].Clear();
            try
            {
                adapterContEspecieTitulo.SelectCommand.Parameters[":banco"].Value = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                adapterContEspecieTitulo.Fill(ds, "cont_especie_titulo");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela cont_especie_titulo. " + Erro);
            }

            ds.Tables["cont_movto_remessa"].Clear();
            try
            {
                adapterContMovtoRemessa.SelectCommand.Parameters[":banco"].Value = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                adapterContMovtoRemessa.Fill(ds, "cont_movto_remessa");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela cont_movto_remessa. " + Erro);
            }

            ds.Tables["crec_tipo_movto_retorno"].Clear();
            try
            {
                adapterCrecTipoMovtoRetorno.SelectCommand.Parameters[":cnb"].Value = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                adapterCrecTipoMovtoRetorno.Fill(ds, "crec_tipo_movto_retorno");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela crec_tipo_movto_retorno. " + Erro);
            }

            ds.Tables["crec_tipo_ocorrencia_retorno"].Clear();
            try
            {
                adapterCrecTipoOcorrenciaRetorno.SelectCommand.Parameters[":cnb"].Value = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                adapterCrecTipoOcorrenciaRetorno.Fill(ds, "crec_tipo_ocorrencia_retorno");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela crec_tipo_ocorrencia_retorno. " + Erro);
            }

            ds.Tables["cpag_bordero_tipo_movto"].Clear();
            try
            {
                adapterCpagBorderoTipoMovto.SelectCommand.Parameters[":banco"].Value = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                adapterCpagBorderoTipoMovto.Fill(ds, "cpag_bordero_tipo_movto");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela cpag_bordero_tipo_movto. " + Erro);
            }

            ds.Tables["cpag_tipo_ocorrencia_retorno"].Clear();
            try
            {
                adapterCpagTipoOcorrenciaRetorno.SelectCommand.Parameters[":cnb"].Value = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                adapterCpagTipoOcorrenciaRetorno.Fill(ds, "cpag_tipo_ocorrencia_retorno");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela cpag_tipo_ocorrencia_retorno. " + Erro);
            }

            ds.Tables["crec_motivo_rejeicao"].Clear();
            try
            {
                adapterCrecMotivoRejeicao.SelectCommand.Parameters[":cnb"].Value = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                adapterCrecMotivoRejeicao.Fill(ds, "crec_motivo_rejeicao");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela crec_motivo_rejeicao. " + Erro);
            }

            // Rebuilds the occurrence drop-down for the new bank and assigns it to the field and
            // to the grid column set up at load.
            object vCodigoBanco = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
            // An empty code, as on a new bank row not yet saved, skips the rebuild and keeps the
            // drop-down of the previous bank.
            if (vCodigoBanco != null && vCodigoBanco != DBNull.Value && vCodigoBanco.ToString().Length > 0)
            {
                int vBanco = Convert.ToInt32(vCodigoBanco);
                ComboCrecMotivoRejeicao = ComboBelvebex.DropDownCrecTipoMovtoRetorno(Sessao, BelvebexConecta.Default.MeuEstilo, vBanco, this);
                c1TDBGridCrecMotivoRejeicao.Columns["ocorrencia"].DropDown = ComboCrecMotivoRejeicao;
            }
        }

        /// <summary>
        /// Fills all nine tables from their adapters with whatever parameter values they currently
        /// hold. Each fill has its own try, so one failing table does not stop the rest. Fill
        /// appends rows, so callers that reload clear the tables first.
        /// </summary>
        void Preenche()
        {
            try
            {
                // On the first call, the table is created in ds by Fill under the given name. The
                // later ds.Tables lookups by name depend on this.
                adapterContBanco.Fill(ds, "cont_banco");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela cont_banco. " + Erro);
            }

            try
            {
                adapterContBancoLayoutPadrao.Fill(ds, "cont_banco_layout_padrao");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela cont_banco_layout_padrao. " + Erro);
            }

            try
            {
                adapterContEspecieTitulo.Fill(ds, "cont_especie_titulo");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela cont_especie_titulo. " + Erro);
            }

            try
            {
                adapterContMovtoRemessa.Fill(ds, "cont_movto_remessa");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela cont_movto_remessa. " + Erro);
            }

            try
            {
                adapterCrecTipoMovtoRetorno.Fill(ds, "crec_tipo_movto_retorno");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela crec_tipo_movto_retorno. " + Erro);
            }

            try
            {
                adapterCrecTipoOcorrenciaRetorno.Fill(ds, "crec_tipo_ocorrencia_retorno");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela crec_tipo_ocorrencia_retorno. " + Erro);
            }

            try
            {
                adapterCpagBorderoTipoMovto.Fill(ds, "cpag_bordero_tipo_movto");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela cpag_bordero_tipo_movto. " + Erro);
            }

            try
            {
                adapterCpagTipoOcorrenciaRetorno.Fill(ds, "cpag_tipo_ocorrencia_retorno");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela cpag_tipo_ocorrencia_retorno. " + Erro);
            }

            try
            {
                adapterCrecMotivoRejeicao.Fill(ds, "crec_motivo_rejeicao");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro no preenchimento da tabela crec_motivo_rejeicao. " + Erro);
            }
        }

        /// <summary>
        /// After a successful save, the screen is reloaded from the database so that
        /// generated codes and stored values are shown as saved.
        /// </summary>
        private void BtGravar_Click(object sender, EventArgs e)
        {
            // The confirmation defaults to No, so pressing Enter does not save.
            DialogResult resultado = DialogResult.No;
            resultado = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
            if (resultado == DialogResult.Yes)
            {
                Gravar();
                if (gravacaoOk)
                {
                    // The reload clears and refills every table, which also brings back codes
                    // assigned in Gravar as stored in the database.
                    BtAtualiza_Click(null, null);
                }
            }
        }

        /// <summary>
        /// Discards all pending edits. It clears the nine tables, refills them through Preenche,
        /// and then reloads the children for the current bank.
        /// </summary>
        private void BtAtualiza_Click(object sender, EventArgs e)
        {
            /* limpa registros datasets */
            ds.Tables["crec_motivo_rejeicao"].Clear();
            ds.Tables["cont_movto_remessa"].Clear();
            ds.Tables["crec_tipo_movto_retorno"].Clear();
            ds.Tables["crec_tipo_ocorrencia_retorno"].Clear();
            ds.Tables["cpag_bordero_tipo_movto"].Clear();
            ds.Tables["cpag_tipo_ocorrencia_retorno"].Clear();
            ds.Tables["cont_banco_layout_padrao"].Clear();
            ds.Tables["cont_especie_titulo"].Clear();
            ds.Tables["cont_banco"].Clear();
            // The child adapters still hold the bank code set by the last TrocaContaContrato, so
            // Preenche reads that bank's rows. TrocaContaContrato then clears and reads them once
            // more for the bank now in the current row.
            Preenche();
            TrocaContaContrato();
        }

        /// <summary>
        /// Writes the master table first and then the eight child tables. Before writing, it fills
        /// blank keys: the bank code on every child row, and a per-bank running code on six of
        /// them. Any exception from the updates is shown and leaves gravacaoOk false.
        /// </summary>
        void Gravar()
        {
            decimal vcontaux = 0;
            gravacaoOk = false;

            // Flushes all grid edits into ds and ends the current cont_banco edit, so the Update
            // calls see every change.
            AtualizarGrade();
            cm.EndCurrentEdit();

            try
            {
                // A blank code in the current bank row marks a new bank. It gets the highest code
                // over all banks plus one; for example, with a highest code of 104, the new bank
                // becomes 105.
                if (c1TDBGridContBanco[c1TDBGridContBanco.Row, 0].ToString().Length < 1)
                {
                    Classe.Sessao = Sessao;
                    vcontaux = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from cont_banco ");
                    c1TDBGridContBanco[c1TDBGridContBanco.Row, 0] = vcontaux;
                }

                // The master row is written before the loops below copy its code into child rows,
                // so the children reference a bank that is already stored.
                adapterContBanco.Update(ds.Tables["cont_banco"]);
                ds.Tables["cont_banco"].AcceptChanges();

                // Each default-filling loop has its own try with an empty catch; an exception
                // inside one loop ends that loop and the save continues with the next table.
                try
                {
                    // Layout rows only get the bank code; they get no running code here.
                    for (int L = 0; L < ds.Tables["cont_banco_layout_padrao"].Rows.Count; L++)
                    {
                        /* preenche automaticamente o campo códigob caso ele não tenha sido informado */
                        if (ds.Tables["cont_banco_layout_padrao"].Rows[L]["banco"].ToString().Length < 1)
                        {
                            ds.Tables["cont_banco_layout_padrao"].Rows[L]["banco"] = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                        }
                    }
                }
                catch
                {
                }

                try
                {
                    // Next free code for this bank: the stored maximum plus one. With a stored
                    // maximum of 7, two new rows with blank codes get 8 and 9, in table order.
                    // Rows that already have a code keep it and do not move the counter.
                    vcontaux = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from cont_especie_titulo where banco = " + CodigoBancoSql());
                    for (int L = 0; L < ds.Tables["cont_especie_titulo"].Rows.Count; L++)
                    {
                        /* preenche automaticamente o campo códigob caso ele não tenha sido informado */
                        if (ds.Tables["cont_especie_titulo"].Rows[L]["banco"].ToString().Length < 1)
                        {
                            ds.Tables["cont_especie_titulo"].Rows[L]["banco"] = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                        }

                        if (ds.Tables["cont_especie_titulo"].Rows[L]["codigo"].ToString().Length < 1)
                        {
                            ds.Tables["cont_especie_titulo"].Rows[L]["codigo"] = vcontaux;
                            vcontaux = vcontaux + 1;
                        }
                    }
                }
                catch
                {
                }

                try
                {
                    vcontaux = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from cont_movto_remessa where banco = " + CodigoBancoSql());
                    for (int L = 0; L < ds.Tables["cont_movto_remessa"].Rows.Count; L++)
                    {
                        /* preenche automaticamente o campo códigob caso ele não tenha sido informado */
                        if (ds.Tables["cont_movto_remessa"].Rows[L]["banco"].ToString().Length < 1)
                        {
                            ds.Tables["cont_movto_remessa"].Rows[L]["banco"] = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                        }

                        if (ds.Tables["cont_movto_remessa"].Rows[L]["codigo"].ToString().Length < 1)
                        {
                            ds.Tables["cont_movto_remessa"].Rows[L]["codigo"] = vcontaux;
                            vcontaux = vcontaux + 1;
                        }
                    }
                }
                catch
                {
                }

                try
                {
                    // Same numbering as above, but this table keys the bank by cnb.
                    vcontaux = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from crec_tipo_movto_retorno where cnb = " + CodigoBancoSql());
                    for (int L = 0; L < ds.Tables["crec_tipo_movto_retorno"].Rows.Count; L++)
                    {
                        /* preenche automaticamente o campo códigob caso ele não tenha sido informado */
                        if (ds.Tables["crec_tipo_movto_retorno"].Rows[L]["cnb"].ToString().Length < 1)
                        {
                            ds.Tables["crec_tipo_movto_retorno"].Rows[L]["cnb"] = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                        }

                        if (ds.Tables["crec_tipo_movto_retorno"].Rows[L]["codigo"].ToString().Length < 1)
                        {
                            ds.Tables["crec_tipo_movto_retorno"].Rows[L]["codigo"] = vcontaux;
                            vcontaux = vcontaux + 1;
                        }
                    }
                }
                catch
                {
                }

                try
                {
                    vcontaux = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from crec_tipo_ocorrencia_retorno where cnb = " + CodigoBancoSql());
                    for (int L = 0; L < ds.Tables["crec_tipo_ocorrencia_retorno"].Rows.Count; L++)
                    {
                        /* preenche automaticamente o campo códigob caso ele não tenha sido informado */
                        if (ds.Tables["crec_tipo_ocorrencia_retorno"].Rows[L]["cnb"].ToString().Length < 1)
                        {
                            ds.Tables["crec_tipo_ocorrencia_retorno"].Rows[L]["cnb"] = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                        }

                        if (ds.Tables["crec_tipo_ocorrencia_retorno"].Rows[L]["codigo"].ToString().Length < 1)
                        {
                            ds.Tables["crec_tipo_ocorrencia_retorno"].Rows[L]["codigo"] = vcontaux;
                            vcontaux = vcontaux + 1;
                        }
                    }
                }
                catch
                {
                }

                try
                {
                    vcontaux = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from cpag_bordero_tipo_movto where banco = " + CodigoBancoSql());
                    for (int L = 0; L < ds.Tables["cpag_bordero_tipo_movto"].Rows.Count; L++)
                    {
                        /* preenche automaticamente o campo códigob caso ele não tenha sido informado */
                        if (ds.Tables["cpag_bordero_tipo_movto"].Rows[L]["banco"].ToString().Length < 1)
                        {
                            ds.Tables["cpag_bordero_tipo_movto"].Rows[L]["banco"] = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                        }

                        if (ds.Tables["cpag_bordero_tipo_movto"].Rows[L]["codigo"].ToString().Length < 1)
                        {
                            ds.Tables["cpag_bordero_tipo_movto"].Rows[L]["codigo"] = vcontaux;
                            vcontaux = vcontaux + 1;
                        }
                    }
                }
                catch
                {
                }

                try
                {
                    vcontaux = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from cpag_tipo_ocorrencia_retorno where cnb = " + CodigoBancoSql());
                    for (int L = 0; L < ds.Tables["cpag_tipo_ocorrencia_retorno"].Rows.Count; L++)
                    {
                        /* preenche automaticamente o campo códigob caso ele não tenha sido informado */
                        if (ds.Tables["cpag_tipo_ocorrencia_retorno"].Rows[L]["cnb"].ToString().Length < 1)
                        {
                            ds.Tables["cpag_tipo_ocorrencia_retorno"].Rows[L]["cnb"] = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                        }

                        if (ds.Tables["cpag_tipo_ocorrencia_retorno"].Rows[L]["codigo"].ToString().Length < 1)
                        {
                            ds.Tables["cpag_tipo_ocorrencia_retorno"].Rows[L]["codigo"] = vcontaux;
                            vcontaux = vcontaux + 1;
                        }
                    }
                }
                catch
                {
                }

                try
                {
                    // Rejection rows get the bank code, but no code is generated: rejeicao must be
                    // typed. A blank one stops the save here. By then cont_banco has already been
                    // written, and no child table has been updated.
                    for (int L = 0; L < ds.Tables["crec_motivo_rejeicao"].Rows.Count; L++)
                    {
                        /* preenche automaticamente o campo cnb caso ele não tenha sido informado */
                        if (ds.Tables["crec_motivo_rejeicao"].Rows[L]["cnb"].ToString().Length < 1)
                        {
                            ds.Tables["crec_motivo_rejeicao"].Rows[L]["cnb"] = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                        }

                        if (ds.Tables["crec_motivo_rejeicao"].Rows[L]["rejeicao"].ToString().Length < 1)
                        {
                            MessageBox.Show("Você precisa informar o código da rejeição. O cadastro não foi salvo.");
                            return;
                        }
                    }
                }
                catch
                {
                }


                // Child updates run in this fixed order. An exception in one skips the remaining
                // updates and the AcceptChanges calls, and is reported by the outer catch.
                adapterContBancoLayoutPadrao.Update(ds.Tables["cont_banco_layout_padrao"]);
                adapterContEspecieTitulo.Update(ds.Tables["cont_especie_titulo"]);
                adapterContMovtoRemessa.Update(ds.Tables["cont_movto_remessa"]);
                adapterCrecTipoMovtoRetorno.Update(ds.Tables["crec_tipo_movto_retorno"]);
                adapterCrecTipoOcorrenciaRetorno.Update(ds.Tables["crec_tipo_ocorrencia_retorno"]);
                adapterCpagBorderoTipoMovto.Update(ds.Tables["cpag_bordero_tipo_movto"]);
                adapterCpagTipoOcorrenciaRetorno.Update(ds.Tables["cpag_tipo_ocorrencia_retorno"]);
                adapterCrecMotivoRejeicao.Update(ds.Tables["crec_motivo_rejeicao"]);

                ds.Tables["cont_banco_layout_padrao"].AcceptChanges();
                ds.Tables["cont_especie_titulo"].AcceptChanges();
                ds.Tables["cont_movto_remessa"].AcceptChanges();
                ds.Tables["crec_tipo_movto_retorno"].AcceptChanges();
                ds.Tables["crec_tipo_ocorrencia_retorno"].AcceptChanges();
                ds.Tables["cpag_bordero_tipo_movto"].AcceptChanges();
                ds.Tables["cpag_tipo_ocorrencia_retorno"].AcceptChanges();
                ds.Tables["crec_motivo_rejeicao"].AcceptChanges();

                // Reached only when all nine Update calls have returned without an exception.
                gravacaoOk = true;
                MessageBox.Show("Cadastro salvo com sucesso");
            }
            catch (Exception Erro)
            {
                MessageBox.Show("Houve erro: " + Erro);
            }
        }

        /// <summary>
        /// Pushes the cell being edited in each of the nine grids into its bound row. Without this,
        /// the last typed value would not count as a change for GetChanges or Update.
        /// </summary>
        void AtualizarGrade()
        {
            c1TDBGridContBanco.UpdateData();                        
            c1TDBGridContBancoLayoutPadrao.UpdateData();            
            c1TDBGridContEspecieTitulo.UpdateData();                
            c1TDBGridContMovtoRemessa.UpdateData();                 
            c1TDBGridCrecTipoMovtoRetorno.UpdateData();             
            c1TDBGridCrecTipoOcorrenciaRetorno.UpdateData();        
            c1TDBGridCpagBorderoTipoMovto.UpdateData();             
            c1TDBGridCpagTipoOcorrenciaRetorno.UpdateData();        
            c1TDBGridCrecMotivoRejeicao.UpdateData();   
        }

        /// <summary>
        /// Renders the current bank code as SQL text for the number queries in Gravar. The cell is
        /// parsed with the current culture and written with the invariant one; for example, under a
        /// comma-decimal culture, "1.234" parses to 1234 and is returned as "1234".
        /// </summary>
        string CodigoBancoSql()
        {
            decimal codigo;
            if (decimal.TryParse(Convert.ToString(c1TDBGridContBanco[c1TDBGridContBanco.Row, 0]), NumberStyles.Number, CultureInfo.CurrentCulture, out codigo))
            {
                return codigo.ToString(CultureInfo.InvariantCulture);
            }

            // A blank or unparsable code gives "null". The query then has banco = null, which
            // matches no rows, so nvl turns the empty maximum into 0 and numbering starts at 1.
            return "null";
        }

        /// <summary>
        /// Lets the user pick an image file for the logo of the current bank.
        /// </summary>
        private void ImgLogomarca_DoubleClick(object sender, EventArgs e)
        {
            // FileName is cleared before showing the dialog, so a cancelled dialog leaves it empty
            // and the check below skips loading.
            DialogoBox.FileName = "";
            DialogoBox.Filter = "Arquivos de Imagem |*.png;*.bmp;*.gif;*.jpg;*.jpeg;|Arquivos .png|*.png|Arquivos .bmp|*.bmp|Arquivos .gif|*.gif|Arquivos jpg|*.jpg";
            DialogoBox.ShowDialog();

            if (DialogoBox.FileName.Length > 0)
            {
                Image imagemAnterior = ImgLogomarca.Image;
                // The file is read fully into memory before the image is built, so the file is
                // closed by the time the image exists. The replaced image is disposed only after
                // the new one is in place.
                ImgLogomarca.Image = Image.FromStream(new System.IO.MemoryStream(System.IO.File.ReadAllBytes(DialogoBox.FileName)));
                if (imagemAnterior != null) imagemAnterior.Dispose();
            }
        }

        /// <summary>
        /// Sets the first two columns of the new layout row: the current bank code and the fixed
        /// value 240. UpdateData then commits them to the row.
        /// </summary>
        private void c1TDBGridContBancoLayoutPadrao_OnAddNew(object sender, EventArgs e)
        {
            c1TDBGridContBancoLayoutPadrao[c1TDBGridContBancoLayoutPadrao.Row, 0] = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
            c1TDBGridContBancoLayoutPadrao[c1TDBGridContBancoLayoutPadrao.Row, 1] = 240;
            c1TDBGridContBancoLayoutPadrao.UpdateData();
        }

        /// <summary>
        /// The navigator's Add moves the grid to the new row it added last and sets the same two
        /// defaults as OnAddNew.
        /// </summary>
        private void NavContBancoLayoutPadrao_ButtonClick(object sender, C1.Win.C1InputPanel.InputNavigatorClickEventArgs e)
        {
            if (e.Button == C1.Win.C1InputPanel.InputNavigatorButton.AddNew)
            {
                // The new row is the last one; with 5 rows, the grid moves to row index 4 before
                // the two defaults are written.
                c1TDBGridContBancoLayoutPadrao.Row = c1TDBGridContBancoLayoutPadrao.RowCount - 1;
                c1TDBGridContBancoLayoutPadrao[c1TDBGridContBancoLayoutPadrao.Row, 0] = c1TDBGridContBanco[c1TDBGridContBanco.Row, 0];
                c1TDBGridContBancoLayoutPadrao[c1TDBGridContBancoLayoutPadrao.Row, 1] = 240;
            }
        }

        /// <summary>
        /// The close always proceeds: after the optional save, the DataSet is disposed, whether the
        /// user saved or not.
        /// </summary>
        private void FormBanco_FormClosing(object sender, FormClosingEventArgs e)
        {
            VerificaGravacao();
            ds.Dispose();
        }

        /// <summary>
        /// Disposes the form once it has closed. For the shared instance,
        /// defaultInstance_FormClosed also clears the static field.
        /// </summary>
        private void FormBanco_FormClosed(object sender, FormClosedEventArgs e)
        {
            this.Dispose();
        }

        /// <summary>
        /// Each print button sends its tab's grid to Classe.ImprimeGrade with the company, branch
        /// and program title.
        /// </summary>
        private void BtImprimirLayoutCobranca_Click(object sender, EventArgs e)
        {
            Classe.ImprimeGrade(c1TDBGridContBancoLayoutPadrao, _empresa, _filial, tituloPrograma, true);
        }

        private void BtImprimirEspecieTitulos_Click(object sender, EventArgs e)
        {
            Classe.ImprimeGrade(c1TDBGridContEspecieTitulo, _empresa, _filial, tituloPrograma, true);
        }

        private void BtImprimirMovtoRemessa_Click(object sender, EventArgs e)
        {
            Classe.ImprimeGrade(c1TDBGridContMovtoRemessa, _empresa, _filial, tituloPrograma, true);
        }

        private void BtImprimirMovtoRetornoReceber_Click(object sender, EventArgs e)
        {
            Classe.ImprimeGrade(c1TDBGridCrecTipoMovtoRetorno, _empresa, _filial, tituloPrograma, true);
        }

        private void BtImprimirOcorrenciaRetornoReceber_Click(object sender, EventArgs e)
        {
            Classe.ImprimeGrade(c1TDBGridCrecTipoOcorrenciaRetorno, _empresa, _filial, tituloPrograma, true);
        }

        private void BtImprimirMotivoRejeicao_Click(object sender, EventArgs e)
        {
            Classe.ImprimeGrade(c1TDBGridCrecMotivoRejeicao, _empresa, _filial, tituloPrograma, true);
        }

        private void BtImprimirMvtoRetornoPagar_Click(object sender, EventArgs e)
        {
            Classe.ImprimeGrade(c1TDBGridCpagBorderoTipoMovto, _empresa, _filial, tituloPrograma, true);
        }

        private void BtImprimirOcorrenciaRetornoPagar_Click(object sender, EventArgs e)
        {
            Classe.ImprimeGrade(c1TDBGridCpagTipoOcorrenciaRetorno, _empresa, _filial, tituloPrograma, true);
        }
    }

    #region Definição de variáveis

    partial class FormBanco
    {
        /// <summary>
        /// Session text taken from BelvebexConecta at load. It is passed to every adapter factory,
        /// drop-down and number query.
        /// </summary>
        private string Sessao;
        /// <summary>
        /// Company and branch codes read at load; they are used only in the print calls.
        /// </summary>
        private int _empresa;
        private int _filial;
        /// <summary>
        /// The nine grids are created in code at load, not in the designer. Each one is added to
        /// its designer panel and bound to the ds table with the matching name.
        /// </summary>
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridContBanco;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridContBancoLayoutPadrao;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridContEspecieTitulo;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridContMovtoRemessa;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridCrecTipoMovtoRetorno;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridCrecTipoOcorrenciaRetorno;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridCpagBorderoTipoMovto;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridCpagTipoOcorrenciaRetorno;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridCrecMotivoRejeicao;

        /// <summary>
        /// Tracks the current cont_banco row; it is set at load from the form's BindingContext.
        /// </summary>
        private System.Windows.Forms.CurrencyManager cm;

        /// <summary>
        /// Scratch reference reassigned to each grid's display columns while FormBanco_Load
        /// configures that grid.
        /// </summary>
        private C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;

        /// <summary>
        /// Drop-down for the cobranca column of the receivable return movement grid, built once at
        /// load for the company.
        /// </summary>
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown ComboCREC_COBRANCA;
        /// <summary>
        /// Drop-down for the ocorrencia column of the rejection grid. It is built for one bank and
        /// replaced by TrocaContaContrato when the bank changes.
        /// </summary>
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown ComboCrecMotivoRejeicao;
    }

    #endregion
}
