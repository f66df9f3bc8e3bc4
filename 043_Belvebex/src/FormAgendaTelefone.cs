using System;
using System.Data;
using System.Windows.Forms;
using C1.Win.C1TrueDBGrid;
using ClasseBelvebex;
using SControle;
using System.Data.OracleClient;

namespace Belvebex
{
    public partial class FormAgendaTelefone : Form
    {
        private readonly DataSet ds = new DataSet();

        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        public SControle.SControle SControle = new SControle.SControle();

        private C1DisplayColumnCollection Cols;
        private string Sessao;

        private OracleDataAdapter adapterAgen_Telefone;

        private C1TrueDBGrid c1TDBGridTelefone;

        private static FormAgendaTelefone defaultInstance;

        public FormAgendaTelefone()
        {
            InitializeComponent();

            if (defaultInstance == null)
            {
                defaultInstance = this;
                FormClosed += defaultInstance_FormClosed;
            }
        }

        /// <summary>
        /// Default builds the form on first use and clears the field when it closes, so the next
        /// access creates a fresh form.
        /// </summary>
        public static FormAgendaTelefone Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormAgendaTelefone();
                    defaultInstance.FormClosed += defaultInstance_FormClosed;
                }

                return defaultInstance;
            }
        }

        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        private void FormAgendaTelefone_Load(object sender, EventArgs e)
        {
            /*Desenha a tela de agenda de telefone*/
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;
            c1InputPanel3.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo);

            //Cria uma grade na janela da agenda de telefone
            c1TDBGridTelefone = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);

            //Coloca a grade na janela da agenda de telefone
            PainelAgenda.Controls.Add(c1TDBGridTelefone);
            // Paints the new grid before the database query below blocks the screen.
            Update();

            //Estabelece o evento de nome em MAIUSCULO
            c1TDBGridTelefone.AfterColEdit += c1TDBGridTelefone_AfterColEdit;

            adapterAgen_Telefone = SControle.AGEN_TELEFONE(Sessao);

            // The adapter's select command takes a :codigo parameter, which must hold a value
            // before Fill runs.
            adapterAgen_Telefone.SelectCommand.Parameters[":codigo"].Value = DBNull.Value;

            // Fill creates the agen_telefone table, so it must run before the grid and navigator
            // bind to it and before the columns below are looked up by name.
            PreencheTelefone();

            //Liga a grade as tabelas
            c1TDBGridTelefone.DataSource = ds.Tables["agen_telefone"];
            // The grid and the navigator edit the same table.
            NavAGEN_TELEFONE.DataSource = ds.Tables["agen_telefone"];

            //Colocando os nomes de coluna em Português
            c1TDBGridTelefone.Columns["codigo"].Caption = "Código";
            c1TDBGridTelefone.Columns["nome"].Caption = "Nome";
            c1TDBGridTelefone.Columns["pessoa_contato"].Caption = "Contato";
            c1TDBGridTelefone.Columns["fone"].Caption = "Telefone";
            c1TDBGridTelefone.Columns["celular"].Caption = "Celular";
            c1TDBGridTelefone.Columns["fax"].Caption = "Fax";
            c1TDBGridTelefone.Columns["e_mail"].Caption = "E-mail";
            c1TDBGridTelefone.Columns["correntista"].Caption = "Correntista";
            c1TDBGridTelefone.Columns["fone_alternativo"].Caption = "Fone alternativo";
            c1TDBGridTelefone.Columns["whatsapp"].Caption = "Whatsapp";

            //Determinar propiedades de la grilla

            c1TDBGridTelefone.ExtendRightColumn = true;
            // Rows added or deleted here stay in the local table until Gravar saves them.
            c1TDBGridTelefone.AllowAddNew = true;
            c1TDBGridTelefone.AllowDelete = true;
            c1TDBGridTelefone.AllowSort = true;


            //Determinar varias propiedades ao mesmo tempo

            Cols = c1TDBGridTelefone.Splits[0].DisplayColumns;

            //Alinhamento horizontal

            //CODIGO
            Cols[0].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;

            //NOME
            Cols[1].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;


            //////////////////////////////////////////////////////////////
            //Alinhamento dos titulos das colunas

            //CODIGO
            Cols[0].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far;

            //NOME
            Cols[1].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;



            //Largura das colunas
            //CODIGO
            Cols[0].Width = 50;

            //NOME
            Cols[1].Width = 200;

            //PESSOA CONTATO
            Cols[2].Width = 150;

            //FONE
            Cols[3].Width = 90;
            //CELULAR
            Cols[4].Width = 90;

            //FAX
            Cols[5].Width = 90;

            //E-MAIL
            Cols[6].Width = 200;

            //Correntista
            Cols[7].Visible = false;

            //Fone alternativo
            Cols[8].Width = 100;
        }

        private void BtGravar_Click(object sender, EventArgs e)
        {
            //Utilizando metodo generico Salva para salvar tabela agen_telefone

            Classe.Salva(Sessao, adapterAgen_Telefone, null, ds.Tables["agen_telefone"]);

            // Marks every row unchanged so a later Gravar does not send the same edits again.
            ds.Tables["agen_telefone"].AcceptChanges();
        }

        private void BtRefresh_Click(object sender, EventArgs e)
        {
            // Fill adds to the rows already held, so clearing first keeps rows from doubling. Any
            // edits not yet saved are discarded.
            ds.Tables["agen_telefone"].Clear();
            PreencheTelefone();
        }

        private void PreencheTelefone()
        {
            //Atualiza os dados da grade
            adapterAgen_Telefone.Fill(ds, "agen_telefone");
        }

        /// <summary>
        /// Columns 1 and 2 are nome and pessoa_contato only because of the order the query returns
        /// them. Reordering that query changes which fields are upper-cased.
        /// </summary>
        private void c1TDBGridTelefone_AfterColEdit(object sender, ColEventArgs e)
        {
            /*
			 * Modifica o texto digitado da coluna Nome e a Pessoa do Contato para maiusculo
			 *
			 * Parametros: nenhum.
			 *
			 * Var.de retorno: nenhuma. Apenas modifica o texto na coluna Nome e Pessoa do Contato da grid.
			 *
			 */

            if (e.ColIndex == 1 | e.ColIndex == 2)
            {
                string intencao = "";

                // ToUpper follows the current culture's casing rules.
                intencao = c1TDBGridTelefone.Columns[e.ColIndex].Text.ToUpper();

                c1TDBGridTelefone.Columns[e.ColIndex].Text = intencao;
            }
        }

        /*Fecha a janela da agenda de telefone*/
        private void FormAgendaTelefone_FormClosed(object sender, FormClosedEventArgs e)
        {
            Dispose();
        }

        private void FormAgendaTelefone_FormClosing(object sender, FormClosingEventArgs e)
        {
            // FormClosing runs before FormClosed, so the data set is released before the form is
            // disposed.
            ds.Dispose();
        }

        #region Filtros
        private void c1Button1_Click(object sender, EventArgs e)
        {
            // The % button turns the name filter into a pattern match. The = button's empty
            // operator restores the grid's default comparison.
            c1TDBGridTelefone.Columns["nome"].FilterOperator = "Like";
        }

        private void c1Button2_Click(object sender, EventArgs e)
        {
            c1TDBGridTelefone.Columns["nome"].FilterOperator = "";
        }
        #endregion
    }
}
