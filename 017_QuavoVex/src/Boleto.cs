/*
 * Reads session, user, company, branch and title values from the command line, checks that the
 * first four are present, and builds a database connection string from ClasseBelvebex before any
 * query runs. It shows the company and user names in the window title. If a title was given, it
 * lets the user pick a bank account in FormGrade and passes that choice, plus the stored fields,
 * to FormBoleto to render a PDF. The form then closes itself. Form1_Load fills every private field
 * before calling ImprimirBoleto, which only reads them.
 */
using System;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;

namespace QuavoVex
{
    public partial class Boleto : Form
    {
        /// <summary>
        /// Numeric company and branch codes, parsed from the -e and -f arguments.
        /// </summary>
        private int _empresa;
        private int _filial;
        private readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private readonly Belvebex.FormBoleto FormBoleto = new Belvebex.FormBoleto();
        private readonly Belvebex.FormGrade FormGrade = new Belvebex.FormGrade();
        /// <summary>
        /// Raw argument values; an empty string means the flag was never supplied.
        /// </summary>
        private string _empresaAmbiente = "";
        private string _filialAmbiente = "";
        private string _usuario = "";
        private string _usuarioAmbiente = "";
        private string _sessaoAmbiente = "";
        /// <summary>
        /// Built as user/password@database from ClasseBelvebex after ConexaoString runs.
        /// </summary>
        private string _StringConexao = "";
        private string _titulo = "";
        public Boleto()
        {
            InitializeComponent();
        }
        private void Form1_Load(object sender, EventArgs e)
        {
            Text = Text + "     Versão " + Application.ProductVersion.Trim();
            Classe.VariaveisAmbiente();
            var pegadados = Environment.GetCommandLineArgs();
            try
            {
                // Each argument is matched on its first two characters, so "-s123" gives a session
                // of "123", and a repeated flag overwrites the earlier value. An argument shorter
                // than two characters makes Substring throw, and the empty catch then ends the
                // loop, so no later arguments are parsed.
                for (var i = 0; i < pegadados.Length; i++)
                {
                    if (pegadados[i].Substring(0, 2) == "-s")
                    {
                        _sessaoAmbiente = pegadados[i].Substring(2, pegadados[i].Length - 2);
                    }
                    else if (pegadados[i].Substring(0, 2) == "-u")
                    {
                        _usuarioAmbiente = pegadados[i].Substring(2, pegadados[i].Length - 2);
                    }
                    else if (pegadados[i].Substring(0, 2) == "-e")
                    {
                        _empresaAmbiente = pegadados[i].Substring(2, pegadados[i].Length - 2);
                    }
                    else if (pegadados[i].Substring(0, 2) == "-f")
                    {
                        _filialAmbiente = pegadados[i].Substring(2, pegadados[i].Length - 2);
                    }
                    else if (pegadados[i].Substring(0, 2) == "-t")
                    {
                        _titulo = pegadados[i].Substring(2, pegadados[i].Length - 2);
                    }
                }
            }
            catch
            {
            }
            try
            {
                // The title (-t) is optional; any other missing value stops the program.
                if ((_sessaoAmbiente.Length < 1) || (_usuarioAmbiente.Length < 1) || (_empresaAmbiente.Length < 1) || (_filialAmbiente.Length < 1))
                { 
                   MessageBox.Show("Houve Violação nos Parâmetros.", "Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                   Dispose();
                   Application.Exit();
                   return;
                }
                // A non-numeric company or branch throws here. The catch below shows the message
                // and returns without calling Close, so the form stays open.
                _empresa = Convert.ToInt32(_empresaAmbiente);
                _filial = Convert.ToInt32(_filialAmbiente);
                Classe.Sessao = _sessaoAmbiente;
                Classe.ConexaoString();
                _StringConexao = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;
                // Joins company and user only through the WHERE filters and returns one
                // concatenated text, which is appended to the window title.
                var vSql = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN from sist_empresa e, sist_usuario u  where e.empresa = " + _empresa +" and e.filial = " + _filial + " and U.CODIGO = " + Convert.ToInt64(_usuarioAmbiente);
                var valorcnpj = Classe.DBRetornaValor(vSql);
                Text = Text + "Titulo: " + _titulo + valorcnpj;
            }
            catch (Exception ex)
            {
                MessageBox.Show("Não foi possível executar o programa." + ex.Message, "Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }
            // Closing the form started by Application.Run ends the program.
            ImprimirBoleto(_titulo);
            Close();
        }
        private void ImprimirBoleto(string _tituloPadrao)
        {
            // With an empty title nothing is printed and the form simply closes.
            if (_tituloPadrao.Length > 0)
            {
                var Sql1 = @"select valor from sist_parametro_item where empresa = " + _empresa + " and filial = " + _filial + " and campo = 998";
                var valor = Classe.DBRetornaValor(Sql1);
                // A missing parameter 998 counts as "S". That value lists the company's active
                // accounts (cnb nonzero, no inactive date) from all branches; any other value
                // limits the list to the current branch.
                if (valor == string.Empty) valor = "S";
                if (valor == "S")
                {
                    FormGrade.sql = "select codigo, nome descricao, Filial from cont_conta_banco where empresa = " + _empresa +" and cnb <> 0  and data_inativo is null";
                }
                else
                {
                    FormGrade.sql = "select codigo, nome descricao, Filial from cont_conta_banco where empresa = " + _empresa + " and filial = " + _filial + " and cnb <> 0  and data_inativo is null";
                }
                const string select = @"select f_sist_valor_parametrodef(";
                const string select2 = ", 1035, 0) from dual";
                string sqlComplem = _empresa + "," + _filial;
                string sql;


                // For company 1 and branch 2 this gives "select f_sist_valor_parametrodef(1,2,
                // 1035, 0) from dual". The result is a default account code, and "0" means there
                // is no default.
                sql = String.Concat(select, sqlComplem, select2);
                string valorContaBanco = Classe.DBRetornaValor(sql);


                if (valorContaBanco != "0")
                {
                    var results = MessageBox.Show("Usar conta padrão para boleto?", "QuavoVex - Gerar Boleto", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1);
                    // Yes narrows the grid to that one account in the current branch; No keeps the
                    // query chosen above.
                    if (results.ToString().ToUpper() == "YES")
                    {
                        FormGrade.sql = "select codigo, nome descricao, Filial from cont_conta_banco where empresa = " + _empresa + " and filial = " + _filial + " and codigo = " + valorContaBanco + " and cnb <> 0  and data_inativo is null";
                    }
                }

                FormGrade.Sessao = Classe.Sessao;
                FormGrade._empresa = _empresa;
                FormGrade._filial = _filial;
                FormGrade.ShowDialog();
                // An empty code means the grid was closed without a pick.
                if (FormGrade._codigoSelecionado.Length == 0)
                {
                    MessageBox.Show("Nenhuma conta selecionada");
                    return;
                }



                var email = true;
                FormBoleto._contaCorrente = Convert.ToInt32(FormGrade._codigoSelecionado);
                FormBoleto._filialConta = FormGrade._filialSelecionada;
                FormBoleto._empresa = _empresa;
                FormBoleto._filial = _filial;
                FormBoleto.Sessao = Classe.Sessao;
                FormBoleto._codigoUsuario = _usuarioAmbiente;
                FormBoleto.StringConexao = _StringConexao;
                FormBoleto.tituloPrograma = "Impressão de boletos";
                FormBoleto.tituloAvulso = _tituloPadrao;
                FormBoleto.gerarPDF = email;

                try
                { 
                // Removes any earlier PDF; a failure such as a locked file is ignored.
                File.Delete(@"C:\belvebex\Boleto.pdf"); 
                }
                catch
                { }

                // Char 34 is a double quote, so the path reaches FormBoleto already quoted.
                FormBoleto.localPDF = Convert.ToChar(34) + @"C:\belvebex\Boleto.pdf" + Convert.ToChar(34); 

                FormBoleto.ImprimeBackground();
                // Blocks for eight seconds after the background print starts, before control
                // returns to Form1_Load and the form closes.
                Thread.Sleep(8000);
               
            }
        }
    }
}
