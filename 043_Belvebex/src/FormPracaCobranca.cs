using System;
using System.Data;
using System.Windows.Forms;
using System.Data.OracleClient;
using C1.Win.C1TrueDBGrid;
using C1.Win.C1List;

namespace Belvebex
{
    public partial class FormPracaCobranca : System.Windows.Forms.Form
    {
        // Inicializando a nossa classe BelvebexClasse, SFinanceiro e ComboBelvebex.
        readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        readonly SFinanceiro.SFinanceiro SFinanceiro = new SFinanceiro.SFinanceiro();

        // Inicializando a nossa tabela de memória
        readonly DataSet ds = new DataSet();

        // Inicializando a nossa variavel responsável pela formatação da grade principal e estilo dos formulários.
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        public decimal MeuEstilo = BelvebexConecta.Default.MeuEstilo;
        private string tituloPrograma = "";

        // Váriaveis de controle
        private C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
        private C1TrueDBDropdown ComboBanco;
        /// <summary>
        /// The same adapter both fills the table and writes it back in Gravar.
        /// </summary>
        private OracleDataAdapter adapterCONT_BANCO_PRACA_COBRANCA;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridPracaCobranca;

        /// <summary>
        /// This is true only after a failed load. It makes Load close the form and makes
        /// VerificaGravacao skip the save prompt.
        /// </summary>
        private bool sair;
        private int _empresa;
        private int _filial;

        public FormPracaCobranca()
        {
            InitializeComponent();
        }

        private void VerificaGravacao()
        {

            if (!(sair))
            {
                System.Windows.Forms.DialogResult resultado = System.Windows.Forms.DialogResult.No;

                DataSet ds2 = null;

                // This pushes the cell still being edited into the DataSet. Without it, GetChanges
                // would not see that last edit and the save prompt could be skipped.
                AtualizarGrade();

                try
                {
                    // Verifica se houveram alterações na tabela de memória.
                    ds2 = this.ds.GetChanges();

                    // Se HouveAlteracao ou Deletado então grava as alterações.
                    if (ds2 != null)
                    {
                        // Button1, "Yes", is the default, so pressing Enter saves.
                        resultado = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                        if (resultado == DialogResult.Yes)
                        {
                            Gravar();
                        }
                    }
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }

        private void FormPracaCobranca_Load(object sender, EventArgs e)
        {
            // Configurações do visual da tela
            Classe.Sessao = BelvebexConecta.Default.Sessao;

            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;
            tituloPrograma = Belvebex.Default.DescricaoPrograma;

            string nomefantasia;

            // The company name gets the codes appended. For example, empresa 1 and filial 2 give
            // "Name(1/2)".
            nomefantasia = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial + "");
            this.Text = tituloPrograma + " - " + nomefantasia;

            #region PRAÇA DE COBRANÇA

            // Configurações de Query
            adapterCONT_BANCO_PRACA_COBRANCA = SFinanceiro.CONT_BANCO_PRACA_COBRANCA(Classe.Sessao);
            // The select command reads this parameter on every Fill, so it must hold a value
            // before Preenche runs.
            adapterCONT_BANCO_PRACA_COBRANCA.SelectCommand.Parameters[":banco"].Value = DBNull.Value;

            // Preenche a tabela de memoria com a query configurada ".Fill".
            Preenche();
            // Preenche sets sair when the load fails. The form then closes here, before the grid
            // setup below tries to look up columns such as "banco" in a table that Fill never
            // built.
            if (sair == true)
            {
                this.Hide();
                // Closed once Load has returned: a form closed inside Load cannot finish showing.
                this.BeginInvoke(new MethodInvoker(this.Close));
                return;
            }

            // Cria a grade principal no painel selecionado 
            c1TDBGridPracaCobranca = Classe.CriaGrade(MeuEstilo);
            painelGridPracaCobranca.Controls.Add(c1TDBGridPracaCobranca);

            // Vincula a grade principal á tabela de memória e ao nosso navegador
            c1TDBGridPracaCobranca.SetDataBinding(ds, "CONT_BANCO_PRACA_COBRANCA");
            NavPracaCobranca.SetDataBinding(ds, "CONT_BANCO_PRACA_COBRANCA");

            // Configura visual da Grade principal, colunas visiveis, tamanho, descrição, formatação, aparencia.

            // Corrigindo nomes dos caption.
            c1TDBGridPracaCobranca.Columns["banco"].Caption = "Banco";
            c1TDBGridPracaCobranca.Columns["cep"].Caption = "CEP";

            Cols = this.c1TDBGridPracaCobranca.Splits[0].DisplayColumns;
            this.c1TDBGridPracaCobranca.ExtendRightColumn = true;
            Cols["banco"].Width = 300;
            Cols["cep"].Width = 200;
            Cols["banco_anterior"].Visible = false;
            Cols["cep_anterior"].Visible = false;
            Cols["banco"].Style.HorizontalAlignment = AlignHorzEnum.Near;
            Cols["banco"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;

            #endregion

            // Configurações das combos.

            #region COMBO BANCO

            // Chama o DropDown de Banco criado em ComboBelvebex
            ComboBanco = this.ComboBelvebex.DropDownBanco(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, this);

            // Faz a grade "Pegar" o DropDown Criado para sua coluna selecionada e qualidades de funcionamento.
            c1TDBGridPracaCobranca.Columns["banco"].DropDown = ComboBanco;
            // With Translate on, the cell shows the drop-down's text for the stored bank value
            // instead of the raw value.
            c1TDBGridPracaCobranca.Columns["banco"].ValueItems.Translate = true;
            c1TDBGridPracaCobranca.Splits[0].DisplayColumns["banco"].ButtonAlways = true;
            c1TDBGridPracaCobranca.Splits[0].DisplayColumns["banco"].AutoComplete = true;
            c1TDBGridPracaCobranca.Splits[0].DisplayColumns["banco"].AutoDropDown = true;

            #endregion

        }

        // Preenche a tabela de memoria com a query selecionada 
        private void Preenche()
        {
            try
            {
                adapterCONT_BANCO_PRACA_COBRANCA.Fill(ds, "CONT_BANCO_PRACA_COBRANCA");
                sair = false;
            }
            catch (System.Exception ex)
            {
                MessageBox.Show("Problemas com a tabela CONT_BANCO_PRACA_COBRANCA. Por favor contacte o suporte. Erro retornado: " + ex);
                sair = true;
            }
        }

        private void Gravar()
        {
            adapterCONT_BANCO_PRACA_COBRANCA.Update(ds.Tables["CONT_BANCO_PRACA_COBRANCA"]);
            // Marking every row unchanged means a later GetChanges returns null, so the exit
            // prompt does not ask about data that was just saved. If Update throws, this line and
            // the success message are not reached, and the exception goes to the caller.
            ds.Tables["CONT_BANCO_PRACA_COBRANCA"].AcceptChanges();
            MessageBox.Show("Cadastro salvo com sucesso");
        }

        // Grava no banco de dados as alterações da tabela de memória.
        private void BtGravarPracaCobranca_Click(object sender, EventArgs e)
        {
            try
            {
                // The cell still being edited goes into ds first, so that it is saved too.
                AtualizarGrade();
                Gravar();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        // Atualiza a tela e traz tudo que há de ultimo no banco de dados. Cuidado com alterações não gravadas no banco.
        private void BtRefreshPracaCobranca_Click(object sender, EventArgs e)
        {
            // Clearing first throws away unsaved edits and stops Fill from adding the fresh rows
            // on top of the old ones. If the reload fails, sair is set but the form stays open
            // with an empty table.
            ds.Tables["CONT_BANCO_PRACA_COBRANCA"].Clear();
            Preenche();
        }

        // Função chamada no momento que o cadastro for gravar, para fixar na tabela de memória tudo o que foi alterado na grade.
        private void AtualizarGrade()
        {
            c1TDBGridPracaCobranca.UpdateData();
        }
    }
}
