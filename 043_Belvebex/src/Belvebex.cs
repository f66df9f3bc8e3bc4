/*
 * Main window of the program, a partial Form class. Its six module buttons drive a shared layout:
 * each click first puts every icon back in its resting position, then lifts the clicked one, shows
 * that module's context menu just below its shadow and, for most modules, refills one shared tile
 * group with program tiles. Menu items carry a program code in their text; the clicked handler
 * stores that code in CodigoPrograma, and the close handler runs the program and clears it. A
 * static instance is exposed through Default and is reset when that form closes. LeLogoMarcas
 * looks up the logo file name for the current company and branch in an Oracle table and loads that
 * image into FiguraLogoCliente.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Net.Mime;
using System.Windows.Forms;
using ClasseBelvebex;
using DevExpress.XtraBars.Navigation;
using Microsoft.VisualBasic.CompilerServices;
using My;
using My.Resources;
using Newtonsoft.Json.Linq;
using Telerik.WinControls.UI;

namespace Belvebex
{
    public partial class Belvebex : Form
    {
        #region Fields

        /// <summary>
        /// Source of the database connection, the command and the install path that LeLogoMarcas
        /// uses.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        public int CodigoCliente;
        /// <summary>
        /// Handoff between the two drop-down handlers: the item-clicked handler writes it and the
        /// drop-down-closed handler reads it and then resets it to empty.
        /// </summary>
        public string CodigoPrograma = "";
        public string cnpj_empresa;
        /// <summary>
        /// Created together with this form, when its fields are initialised.
        /// </summary>
        private readonly FormSales FormSales = new FormSales();

        public string DescricaoPrograma = "";
        /// <summary>
        /// Holds 101 slots, indexes 0 to 100, all null until something assigns them.
        /// </summary>
        public FormChat[] FormNovo = new FormChat[101];
        private string CompromissoDASOito;
        public System.DateTime DataAgenda = new System.DateTime();

        /// <summary>
        /// These six menus start empty here; each module button's click handler shows one of them
        /// under its icon.
        /// </summary>
        public System.Windows.Forms.ContextMenuStrip MenuAdministrativoCS = new System.Windows.Forms.ContextMenuStrip();
        public System.Windows.Forms.ContextMenuStrip MenuCentroControleCS = new System.Windows.Forms.ContextMenuStrip();
        public System.Windows.Forms.ContextMenuStrip MenuComercialCS = new System.Windows.Forms.ContextMenuStrip();
        public System.Windows.Forms.ContextMenuStrip MenuControladoriaCS = new System.Windows.Forms.ContextMenuStrip();
        public System.Windows.Forms.ContextMenuStrip MenuEngenhariaCS = new System.Windows.Forms.ContextMenuStrip();
        public System.Windows.Forms.ContextMenuStrip MenuFinanceiroCS = new System.Windows.Forms.ContextMenuStrip();
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusLabel1;

        public int ModuloClicado;
        public string PathPrograma = "";
        public string StringConexao = "";
        public string titulo_723 = "", titulo_713 = "";
        private ClasseBelvebex.BancoDados _db;
        private int _idProcessoRobozenthi;
        private int _idProcessoAtualizador;
        public int filial_723, filial_713;
        private static Belvebex defaultInstance;

        /// <summary>
        /// group1 is the one group every module button reuses: the handler detaches it, adds it
        /// back, renames it and refills it.
        /// </summary>
        private DevExpress.XtraBars.Navigation.TileBarGroup group1 = new DevExpress.XtraBars.Navigation.TileBarGroup();
        private DevExpress.XtraBars.Navigation.TileBarGroup group2 = new DevExpress.XtraBars.Navigation.TileBarGroup();
        private DevExpress.XtraBars.Navigation.TileBarGroup group3 = new DevExpress.XtraBars.Navigation.TileBarGroup();

        private System.ComponentModel.IContainer components;
        internal System.Windows.Forms.PictureBox BotaoAdm;
        internal System.Windows.Forms.PictureBox BotaoComercial;
        internal System.Windows.Forms.PictureBox BotaoControladoria;
        internal System.Windows.Forms.PictureBox BotaoEngenharia;
        internal System.Windows.Forms.PictureBox BotaoFinanceiro;
        internal System.Windows.Forms.ToolTip DicaBelvebex;
        internal System.Windows.Forms.ContextMenuStrip MnuAtalhoPrograma;
        internal System.Windows.Forms.ToolStripMenuItem MnuProgramaFavoritos;
        internal System.Windows.Forms.ToolStripMenuItem MnuProgramaExecutar;
        internal System.Windows.Forms.ContextMenuStrip MnuUltimosAcessos;
        internal System.Windows.Forms.ToolStripMenuItem MnuUltimosFavoritos;
        internal System.Windows.Forms.ToolStripMenuItem MnuUltimosExecutar;
        internal System.Windows.Forms.ContextMenuStrip MnuOpcoesGerais;
        internal System.Windows.Forms.ToolStripMenuItem AlterarMinhaSenhaToolStripMenuItem;
        internal System.Windows.Forms.ToolStripMenuItem VerificarMeuCadastroParaChatToolStripMenuItem;
        internal System.Windows.Forms.Timer TempoparaChat;
        internal System.Windows.Forms.TextBox TxtUsuario;
        internal System.Windows.Forms.Label LblUsuario;
        internal System.Windows.Forms.ComboBox CbEmpresa;
        internal System.Windows.Forms.Label LblEmpresa;
        internal System.Windows.Forms.ComboBox CBFavoritos;
        internal System.Windows.Forms.Label LblFavoritos;
        internal System.Windows.Forms.TextBox TxtPrograma;
        internal System.Windows.Forms.PictureBox FiguraLogoCliente;
        internal System.Windows.Forms.Label LblPrograma;
        internal System.Windows.Forms.ComboBox CbUltimosAcessos;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.Panel PainelGrade;
        internal System.Windows.Forms.Panel PainelPrincipal;
        internal System.Windows.Forms.PictureBox BotaoCentroControle;
        internal System.Windows.Forms.PictureBox FiguraEmpresa;
        internal System.Windows.Forms.PictureBox PictureBox2;
        internal System.Windows.Forms.Panel Panel1;
        internal System.Windows.Forms.PictureBox SombraIconeAdm;
        internal System.Windows.Forms.PictureBox SombraIconeControle;
        internal System.Windows.Forms.PictureBox SombraIconeControladoria;
        internal System.Windows.Forms.PictureBox SombraIconeEngenharia;
        internal System.Windows.Forms.PictureBox SombraIconeFinanceiro;
        internal System.Windows.Forms.PictureBox SombraIconeComercial;
        internal System.Windows.Forms.ToolStripMenuItem FinanceiroPessoalToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem meuEstiloToolStripMenuItem;
        private System.Windows.Forms.Panel panel3;
        internal System.Windows.Forms.MonthCalendar CalendarioAgenda;
        private System.Windows.Forms.Panel PainelGradeCompromisso;
        internal System.Windows.Forms.DataGridView DGCompromisso;
        private System.Windows.Forms.DataGridViewTextBoxColumn hora;
        private System.Windows.Forms.DataGridViewTextBoxColumn Compromisso;
        private System.Windows.Forms.DataGridViewTextBoxColumn Data;
        private System.Windows.Forms.Label LblVersao;
        private System.Windows.Forms.Label LblSuporte;
        internal System.Windows.Forms.PictureBox btAtualizador;
        private DevExpress.XtraBars.Navigation.TileBar tileBarProgramas;
        private DevExpress.XtraBars.Navigation.TileBar tileBarFavoritos;
        private DevExpress.XtraBars.Navigation.TileBar tileBarAtalhos;
        private System.Windows.Forms.ToolStripMenuItem MnuRemoverFavorito;
        private System.Windows.Forms.ToolStripMenuItem MnuUltimosRemoveFav;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.PictureBox pictureBox1;
        private System.Windows.Forms.Timer timerComanda;
        private System.Windows.Forms.Timer timerAssistencia;
        private System.ComponentModel.BackgroundWorker bwComanda;
        private System.Windows.Forms.Timer timerTitulosGerencial;
        private System.ComponentModel.BackgroundWorker bwTitulosGerencial;
        private System.ComponentModel.BackgroundWorker bwAssistencia;
        private System.Windows.Forms.Timer timerPedidoBling;
        private System.ComponentModel.BackgroundWorker bwPedidoBling;
        private System.ComponentModel.BackgroundWorker bwConsultaPortalBelvebex;
        private System.Windows.Forms.Timer timercoletapedido;
        private System.ComponentModel.BackgroundWorker bwpedidoscoleta;
        private System.ComponentModel.BackgroundWorker bwPedidos2054;
        private System.Windows.Forms.Timer timerPedidos2054;
        private System.Windows.Forms.Timer timerpedidomonetizze;
        private System.ComponentModel.BackgroundWorker bwmonetizze;
        private System.Windows.Forms.Timer timerCienciaFocus;
        private System.Windows.Forms.Timer timerLicenca;
        private System.Windows.Forms.Timer timerPedidoLojaIntegrada;
        private System.ComponentModel.BackgroundWorker bwLojaIntegrada;

        #endregion

        #region Properties

        /// <summary>
        /// Lazily created shared instance of this form.
        /// </summary>
        public static Belvebex Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    // The constructor below also sees defaultInstance as null and assigns it, and
                    // then this line assigns the same object again.
                    defaultInstance = new Belvebex();
                    // The FormClosed handler is attached only on this path, so a form built
                    // directly with new does not clear the shared reference when it closes.
                    defaultInstance.FormClosed += defaultInstance_FormClosed;
                }


                return defaultInstance;
            }
        }

        #endregion

        #region Constructors and Destructors

        /// <summary>
        /// Builds the designer controls first, so LblVersao exists before its text is set.
        /// </summary>
        public Belvebex()
        {
            InitializeComponent();

            // Only the first form constructed becomes the shared instance; later ones leave it
            // unchanged.
            if (defaultInstance == null)
            {
                defaultInstance = this;
            }

            LblVersao.Text = "Versão " + Application.ProductVersion;
        }

        #endregion

        #region Methods

        /// <summary>
        /// Clearing the reference makes the next read of Default create a new form instead of
        /// returning a closed and disposed one.
        /// </summary>
        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        /// <summary>
        /// Keeps the first four characters of the clicked item's text as the program code; for
        /// example an item text of "1234 Abc" stores "1234". Text shorter than four characters
        /// makes Substring throw.
        /// </summary>
        public void toolStripDropDownItem_DropDownItemClicked(object sender, ToolStripItemClickedEventArgs e)
        {
            CodigoPrograma = e.ClickedItem.Text.Substring(0, 4);
        }

        /// <summary>
        /// Runs after the click handler has stored the code. If the drop-down closes without a
        /// click, ExecutaPrograma gets the empty string left by the previous reset.
        /// </summary>
        public void toolStripDropDownItem_DropDownClosed(object sender, EventArgs e)
        {
            ExecutaPrograma(CodigoPrograma);
            // Resetting here stops a later close without a click from running the previous program
            // again.
            CodigoPrograma = "";
        }

        /// <summary>
        /// Standard designer dispose: the component container is released only for an explicit
        /// dispose, then the base form releases its own resources.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing &&
                (components != null))
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        /// <summary>
        /// Puts every module icon back at Y = 25 with the normal shadow image. Each click handler
        /// calls this first and then lifts only its own icon, so at most one icon appears raised.
        /// </summary>
        public void AjustaAlturaModulo()
        {
            BotaoFinanceiro.Location = new Point(BotaoFinanceiro.Location.X, 25);
            BotaoCentroControle.Location = new Point(BotaoCentroControle.Location.X, 25);
            BotaoEngenharia.Location = new Point(BotaoEngenharia.Location.X, 25);
            BotaoControladoria.Location = new Point(BotaoControladoria.Location.X, 25);
            BotaoAdm.Location = new Point(BotaoAdm.Location.X, 25);
            BotaoComercial.Location = new Point(BotaoComercial.Location.X, 25);

            SombraIconeFinanceiro.Image = Resources.sombra_icone;
            SombraIconeControle.Image = Resources.sombra_icone;
            SombraIconeComercial.Image = Resources.sombra_icone;
            SombraIconeAdm.Image = Resources.sombra_icone;
            SombraIconeEngenharia.Image = Resources.sombra_icone;
            SombraIconeControladoria.Image = Resources.sombra_icone;
        }

        private void BotaoFinanceiro_Click(object sender, EventArgs e)
        {
            AjustaAlturaModulo();
            // Y = 8 lifts the clicked icon 17 pixels above the resting position of 25.
            BotaoFinanceiro.Location = new Point(BotaoFinanceiro.Location.X, 8);
            SombraIconeFinanceiro.Image = Resources.sombra_icone_menor;

            // The menu position is the form's location plus the panel's offset plus the shadow's
            // offset, with 45 pixels added to Y. For example, with the form at (100, 50), the
            // panel at (10, 20) and the shadow at (200, 30), the menu opens at (310, 145).
            MenuFinanceiroCS.Show(Location.X + PainelPrincipal.Location.X + SombraIconeFinanceiro.Location.X, Location.Y + PainelPrincipal.Location.Y + SombraIconeFinanceiro.Location.Y + 45);
            // Removal throws if the group is not in the tile bar yet, for example on the first
            // click; the empty catch ignores that, and the Add below then places the group at the
            // end.
            try
            {
                tileBarProgramas.Groups.Remove(group1);
            }
            catch (Exception exx)
            {
            }
            tileBarProgramas.Groups.Add(group1);
            group1.Text = "Financeiro";// group é o TileBarGroup
            int Contagem = 0;
            Contagem = group1.Items.Count;
            // The loop runs Count + 1 times and always removes index 0. For example, with 3 items
            // it removes all three and the fourth RemoveAt throws, which the empty catch swallows,
            // leaving the group empty.
            for (int i = 0; i <= Contagem; i++)
            {
                try
                {
                    group1.Items.RemoveAt(0);
                }
                catch (Exception ex)
                {
                }
                
            }
            // Tiles are appended to the emptied group in the order of these calls, so this order
            // is the order shown.
            PreencheTilebar("766");
            PreencheTilebar("339");
            PreencheTilebar("1047");
            PreencheTilebar("866");
            PreencheTilebar("723");
            PreencheTilebar("713");
            PreencheTilebar("259");
            PreencheTilebar("260");
            PreencheTilebar("1097");
            PreencheTilebar("1412");


        }

        /// <summary>
        /// Same sequence as the finance button, for the control-centre icon, menu and tile list.
        /// </summary>
        private void BotaoCentroControle_Click(object sender, EventArgs e)
        {
            AjustaAlturaModulo();
            BotaoCentroControle.Location = new Point(BotaoCentroControle.Location.X, 8);
            SombraIconeControle.Image = Resources.sombra_icone_menor;

            MenuCentroControleCS.Show(Location.X + PainelPrincipal.Location.X + SombraIconeControle.Location.X, Location.Y + PainelPrincipal.Location.Y + SombraIconeControle.Location.Y + 45);
            try
            {
                tileBarProgramas.Groups.Remove(group1);
            }
            catch (Exception exx)
            {
            }// group é o TileBarGroup
            tileBarProgramas.Groups.Add(group1);
            group1.Text = "Centro de Controle";
            int Contagem = 0;
            Contagem = group1.Items.Count;
            // Same Count + 1 clearing loop as above; the extra pass throws on the empty collection
            // and the catch ignores it.
            for (int i = 0; i <= Contagem; i++)
            {
                try
                {
                    group1.Items.RemoveAt(0);
                }
                catch (Exception ex)
                {
                }

            }
            // Five tiles, added in this order.
            PreencheTilebar("1");
            PreencheTilebar("2");
            PreencheTilebar("31");
            PreencheTilebar("35");
            PreencheTilebar("904");
        }

        /// <summary>
        /// Unlike the other module buttons, this one only lifts the icon and shows the menu. group1
        /// keeps the title and tiles of whichever module was opened before.
        /// </summary>
        private void BotaoEngenharia_Click(object sender, EventArgs e)
        {
            AjustaAlturaModulo();
            BotaoEngenharia.Location = new Point(BotaoEngenharia.Location.X, 8);
            SombraIconeEngenharia.Image = Resources.sombra_icone_menor;

            MenuEngenhariaCS.Show(Location.X + PainelPrincipal.Location.X + SombraIconeEngenharia.Location.X, Location.Y + PainelPrincipal.Location.Y + SombraIconeEngenharia.Location.Y + 45);
        }

        /// <summary>
        /// Same sequence as the finance button, for the controllership icon, menu and tile list.
        /// </summary>
        private void BotaoControladoria_Click(object sender, EventArgs e)
        {
            AjustaAlturaModulo();
            BotaoControladoria.Location = new Point(BotaoControladoria.Location.X, 8);
            SombraIconeControladoria.Image = Resources.sombra_icone_menor;
            MenuControladoriaCS.Show(Location.X + PainelPrincipal.Location.X + SombraIconeControladoria.Location.X, Location.Y + PainelPrincipal.Location.Y + SombraIconeControladoria.Location.Y + 45);
            try
            {
                tileBarProgramas.Groups.Remove(group1);
            }
            catch (Exception exx)
            {
            }// group é o TileBarGroup
            tileBarProgramas.Groups.Add(group1);
            group1.Text = "Controladoria";
            int Contagem = 0;
            Contagem = group1.Items.Count;
            // Clears group1 by repeated RemoveAt(0); the pass after it is empty throws and is
            // caught.
            for (int i = 0; i <= Contagem; i++)
            {
                try
                {
                    group1.Items.RemoveAt(0);
                }
                catch (Exception ex)
                {
                }

            }
            // Eight tiles, added in this order.
            PreencheTilebar("195");
            PreencheTilebar("194");
            PreencheTilebar("492");
            PreencheTilebar("528");
            PreencheTilebar("2295");
            PreencheTilebar("533");
            PreencheTilebar("975");
            PreencheTilebar("50");
        }

        /// <summary>
        /// Same sequence as the finance button, for the administrative icon, menu and tile list.
        /// </summary>
        private void BotaoAdm_Click(object sender, EventArgs e)
        {
            AjustaAlturaModulo();
            BotaoAdm.Location = new Point(BotaoAdm.Location.X, 8);
            SombraIconeAdm.Image = Resources.sombra_icone_menor;

            MenuAdministrativoCS.Show(Location.X + PainelPrincipal.Location.X + SombraIconeAdm.Location.X, Location.Y + PainelPrincipal.Location.Y + SombraIconeAdm.Location.Y + 45);
            try
            {
                tileBarProgramas.Groups.Remove(group1);
            }
            catch (Exception exx)
            {
            }// group é o TileBarGroup
            tileBarProgramas.Groups.Add(group1);
            group1.Text = "Administrativo";
            int Contagem = 0;
            Contagem = group1.Items.Count;
            // Clears group1 with the same pattern; the extra removal on an empty collection is
            // swallowed.
            for (int i = 0; i <= Contagem; i++)
            {
                try
                {
                    group1.Items.RemoveAt(0);
                }
                catch (Exception ex)
                {
                }

            }
            // Six tiles, added in this order.
            PreencheTilebar("203");
            PreencheTilebar("247");
            PreencheTilebar("668");
            PreencheTilebar("832");
            PreencheTilebar("1278");
            PreencheTilebar("99");
        }

        /// <summary>
        /// Same sequence as the finance button, for the commercial icon, menu and tile list.
        /// </summary>
        private void BotaoComercial_Click(object sender, EventArgs e)
        {
            AjustaAlturaModulo();
            BotaoComercial.Location = new Point(BotaoComercial.Location.X, 8);
            SombraIconeComercial.Image = Resources.sombra_icone_menor;

            MenuComercialCS.Show(Location.X + PainelPrincipal.Location.X + SombraIconeComercial.Location.X, Location.Y + PainelPrincipal.Location.Y + SombraIconeComercial.Location.Y + 45);
            try
            {
                tileBarProgramas.Groups.Remove(group1);
            }
            catch (Exception exx)
            {
            }// group é o TileBarGroup
            tileBarProgramas.Groups.Add(group1);
            group1.Text = "Comercial";
            int Contagem = 0;
            Contagem = group1.Items.Count;
            // Clears group1 before the commercial tiles are added; the final iteration's exception
            // is ignored.
            for (int i = 0; i <= Contagem; i++)
            {
                try
                {
                    group1.Items.RemoveAt(0);
                }
                catch (Exception ex)
                {
                }

            }
            // Eight tiles, added in this order.
            PreencheTilebar("1993");
            PreencheTilebar("2500");
            PreencheTilebar("935");
            PreencheTilebar("3000");
            PreencheTilebar("98");
            PreencheTilebar("809");
            PreencheTilebar("142");
            PreencheTilebar("217");
        }




        /// <summary>
        /// Reads the logo file name for the company and branch codes held by
        /// BelvebexConecta.Default, then loads that file from the logomarcas folder under the
        /// program path into FiguraLogoCliente.
        /// </summary>
        public void LeLogoMarcas()
        {
            string NomeArquivo = null;
            System.Data.OracleClient.OracleConnection cnn;
            System.Data.OracleClient.OracleCommand cmm;
            System.Data.OracleClient.OracleDataReader rs;

            // The query is stored in the shared BelvebexConecta.Default.strSQL, so it replaces
            // whatever query was kept there.
            BelvebexConecta.Default.strSQL =
                "SELECT arquivo_logo " + " from sist_empresa where " + " empresa = :empresa" +
                " and filial = :filial";

            // The command uses named bind variables, so the two codes are passed as parameter
            // values and are not spliced into the SQL text.
            cnn = Classe.ConexaoBanco();
            cmm = Classe.ConexaoComando(BelvebexConecta.Default.strSQL);
            cmm.Connection = cnn;
            cmm.CommandType = CommandType.Text;
            cmm.Parameters.AddWithValue("empresa", BelvebexConecta.Default.CodigoEmpresa);
            cmm.Parameters.AddWithValue("filial", BelvebexConecta.Default.CodigoFilial);

            try
            {
                cnn.Open();

                // The reader obtained here is replaced straight away by the result of
                // ExecuteReader on the next line.
                rs = Classe.DBReader();
                rs = cmm.ExecuteReader();

                // Every row is read and each one overwrites the name, so with several matches the
                // last row wins, and with none NomeArquivo stays null.
                while (rs.Read())
                {
                    // A NULL arquivo_logo makes GetString throw, which goes to the catch below,
                    // shows the error and leaves the current logo untouched.
                    NomeArquivo = rs.GetString(0);
                }

                // The command and connection are released both on success and in the catch, so the
                // connection is closed on either path.
                cmm.Dispose();
                cnn.Close();
                cnn.Dispose();
            }
            catch (Exception ex)
            {
                cmm.Dispose();
                cnn.Close();
                cnn.Dispose();

                MessageBox.Show(ex.ToString(), "ERRO: ",
                    MessageBoxButtons.OK, MessageBoxIcon.Hand);
                // Returning here skips the image load, so the form keeps whatever logo it already
                // had.
                return;
            }

            try
            {
                // With a null NomeArquivo the path ends in the folder itself and loading fails
                // silently. The file is copied and closed, and the previous logo released.
                Image LogoAnterior = FiguraLogoCliente.Image;
                using (Image LogoArquivo = Bitmap.FromFile(Classe.PathBelvebex() + "\\logomarcas\\" + NomeArquivo))
                {
                    FiguraLogoCliente.Image = new Bitmap(LogoArquivo);
                }
                // The old image is released only after the new one is assigned, so the PictureBox
                // never holds a disposed image.
                if (LogoAnterior != null) LogoAnterior.Dispose();
            }
            catch (Exception ex)
            {
            }
        }

        /// <summary>
        /// Starts the system calculator as a separate process, resolved by name through the system
        /// search path.
        /// </summary>
        private void BotaoCalculadora_Click(object sender, EventArgs e)
        {
            Process.Start("calc.exe");
        }
        #endregion

    }
}
