/*
 * Launches numbered programs from the main form and prints order tickets to a text printer.
 * ExecutaPrograma checks that the number parses, confirms through an Oracle query that the user's
 * profile grants the program, logs the access, records the last access, and clears this terminal's
 * transaction rows. It then dispatches on the program type to an external executable, to a Form in
 * this assembly found by reflection through CriaInstancia, or to a report form. The two print
 * handlers resolve the table's order through BuscaPedido, which leaves it in
 * BelvebexConecta.Default.pedido, and read the printer port from a parameter. They stream lines
 * through ImprimeTexto between Inicio and Fim. The kitchen print then marks the items it printed
 * and stamps the order's data_inicio, which the conference print shows as the kitchen time.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Diagnostics;
using System.Reflection;
using System.Windows.Forms;

namespace Belvebex.View
{
    public partial class FormFood : Form
    {
        #region EXECUTA PROGRAMA
        /// <summary>
        /// Takes the program number as text and uses it three ways: as a literal in SQL, as a
        /// double for the mapping below, and as padded text in the title. Returns early on bad
        /// input, no login, no permission or any logging failure.
        /// </summary>
        public void ExecutaPrograma(string ProgramaExecutar)
        {
            // Copies the session into Classe before any Classe database helper runs.
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            try
            {
                // The parse only validates the input. Non-numeric or empty text such as "abc" or
                // "" returns silently, with no message.
                decimal.Parse(ProgramaExecutar);
            }
            catch (Exception)
            {
                return;
            }
            // Stays "0" when no row is found, but that path returns at the permission check
            // anyway.
            string tipoPrograma = "0";
            // An empty user code means nobody is connected, so the form is hidden instead of
            // launching.
            if (BelvebexConecta.Default.CodigoUsuario.Length == 0)
            {
                MessageBox.Show("Você precisa se conectar ao sistema");
                this.Hide();
                return;
            }
            bool encontrou = false;
            bool jaAcessado = false;
            if (ProgramaExecutar.Length != 0)
            {
                // Returns path, title and type only when the user's access profile lists the
                // program and its module exists in sist_consulti_modulos. A program passes the
                // business filter when its tipo_negocio is 0 or equals the session's value, or for
                // every program when the contract value equals the fixed literal. The program
                // number is spliced into the text; the other three values are bound.
                string sql = "SELECT b.path, b.titulo, to_char(b.tipo_programa)  from sist_perfil_programas a, sist_programas b, sist_consulti_modulos c, sist_usuario d where a.programa = " + ProgramaExecutar +
                    " and a.perfil = d.perfil_acesso  and d.codigo = :codigo_usuario" +
                    " and a.programa = b.codigo  and ((:cnpj_contrato = '12345678000100')  or (b.tipo_negocio = 0 or b.tipo_negocio = :tipo_negocio" +
                    ")) and b.modulo_05 = c.modulo ";
                OracleConnection conOracle = Classe.ConexaoBanco();
                OracleCommand Comando = Classe.ConexaoComando(sql);
                Comando.Connection = conOracle;
                Comando.CommandType = CommandType.Text;
                Comando.Parameters.AddWithValue("codigo_usuario", BelvebexConecta.Default.CodigoUsuario);
                // Appending "" turns a null CnpjContrato into an empty string, so the bound
                // parameter always has a value.
                Comando.Parameters.AddWithValue("cnpj_contrato", BelvebexConecta.Default.CnpjContrato + "");
                Comando.Parameters.AddWithValue("tipo_negocio", BelvebexConecta.Default.TipoNegocio);
                try
                {
                    conOracle.Open();
                    OracleDataReader DataReader = Classe.DBReader();
                    DataReader = Comando.ExecuteReader();
                    // If several rows match, the values of the last row read are the ones kept.
                    while (DataReader.Read())
                    {
                        PathPrograma = DataReader.GetString(0);
                        DescricaoPrograma = DataReader.GetString(1);
                        tipoPrograma = DataReader.GetString(2);
                        // Pads the number to four digits, e.g. "12" gives "Title [0012]". This
                        // labelled title is what the report branch passes on.
                        DescricaoPrograma = DescricaoPrograma + " [" + ProgramaExecutar.PadLeft(4, '0') + "]";
                        encontrou = true;
                    }
                }
                catch (Exception ex)
                {
                    Comando.Dispose();
                    conOracle.Close();
                    conOracle.Dispose();
                    // A query failure shows the full exception and stops before anything is
                    // logged.
                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
                finally
                {
                    Comando.Dispose();
                    conOracle.Close();
                    conOracle.Dispose();
                }
                Comando.Dispose();
                conOracle.Close();
                conOracle.Dispose();

                // Holds the running program number during the launch; it is reset to empty at the
                // end of the method.
                CodigoPrograma = ProgramaExecutar;
                // No matching row means the profile does not grant this program, or the business
                // filter excluded it.
                if (!encontrou)
                {
                    MessageBox.Show("Você não possui acesso a este programa");
                    return;
                }

                // The login has its quotes doubled because it sits inside a SQL literal. Time
                // comes from the database clock, and '.NET' goes in the browser column. A failed
                // insert aborts the launch.
                BelvebexConecta.Default.strSQL = "insert into sist_log_acesso (login, data, ip, programa, browser, empresa, filial) values ('" + (BelvebexConecta.Default.LoginUsuario + "").Replace("'", "''") +
                    "', sysdate, '" + Classe.EnderecoIP() + "'," + ProgramaExecutar + ",'.NET', " + BelvebexConecta.Default.CodigoEmpresa + ", " + BelvebexConecta.Default.CodigoFilial + ")";
                if (!Classe.DBdml(BelvebexConecta.Default.strSQL))
                {
                    MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }

                jaAcessado = false;
                // Any failure of the insert is treated as the user and program pair already being
                // present, and the update below refreshes its date instead. Only a failure of that
                // update is reported.
                BelvebexConecta.Default.strSQL = "insert into sist_ultimos_acessos(programa, usuario, data_acesso)  values (" + ProgramaExecutar + ", " + BelvebexConecta.Default.CodigoUsuario + ", sysdate)";
                if (!Classe.DBdml(BelvebexConecta.Default.strSQL))
                {
                    jaAcessado = true;
                }
                if (jaAcessado)
                {
                    BelvebexConecta.Default.strSQL = " Update sist_ultimos_acessos  set data_acesso = sysdate where programa = " + ProgramaExecutar + " and usuario  = " + BelvebexConecta.Default.CodigoUsuario;
                    if (!Classe.DBdml(BelvebexConecta.Default.strSQL))
                    {
                        MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        return;
                    }
                }

                string tipoCorrentista = null;
                int tipoRequisicao = 0;
                // The comparison is numeric, so "0004" and "4" both match. The listed program
                // numbers set a three-letter code, and 131 and 132 set the request type to 0 or 1.
                // Any other number leaves the code null, which concatenates as empty and gives
                // p_tipo_correntista=''.
                double numeroPrograma = double.Parse(ProgramaExecutar);
                if (numeroPrograma == 4d)
                {
                    tipoCorrentista = "CON";
                }
                else if (numeroPrograma == 233d)
                {
                    tipoCorrentista = "REP";
                }
                else if (numeroPrograma == 203d)
                {
                    tipoCorrentista = "CLI";
                }
                else if (numeroPrograma == 55d)
                {
                    tipoCorrentista = "FUN";
                }
                else if (numeroPrograma == 473d)
                {
                    tipoCorrentista = "SOC";
                }
                else if (numeroPrograma == 247d)
                {
                    tipoCorrentista = "FOR";
                }
                else if (numeroPrograma == 32d)
                {
                    tipoCorrentista = "COR";
                }
                else if (numeroPrograma == 131d)
                {
                    tipoRequisicao = 0;
                }
                else if (numeroPrograma == 132d)
                {
                    tipoRequisicao = 1;
                }

                // Clears the sist_transacao rows keyed by this machine's name and IP before
                // starting anything. A failure aborts the launch.
                BelvebexConecta.Default.strSQL = " delete from sist_transacao  where terminal = '" + Environment.MachineName + "' and ip  = '" + Classe.EnderecoIP() + "'";
                if (!Classe.DBdml(BelvebexConecta.Default.strSQL))
                {
                    MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }

                // Order matters: types "1" and "2" are tested first, then any path ending in "OGR"
                // in any case whatever its type, then "4", "3" and "5". A type the chain does not
                // handle launches nothing but still refreshes the last-access list.
                if (tipoPrograma == "1")
                {
                    try
                    {
                        string executavel = "ifrun60.exe";
                        // The started form is always form_transicao.fmx; the requested program
                        // travels only as P_PROGRAMA. PathPrograma keeps this overwritten value
                        // after the call.
                        PathPrograma = "form_transicao.fmx";
                        // Order: form path, connection string, then name=value pairs. Text values
                        // are single-quoted, and the session is double-quoted so it stays a single
                        // argument.
                        string argumentos = Classe.PathBelvebex() + PathPrograma + " " + StringConexao +
                            " p_ip='" + Classe.EnderecoIP() +
                            "' p_terminal='" + Environment.MachineName +
                            "' P_PROGRAMA=" + ProgramaExecutar +
                            " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa +
                            " p_filial=" + BelvebexConecta.Default.CodigoFilial +
                            " p_login=" + BelvebexConecta.Default.CodigoUsuario +
                            " p_tipo_requisicao=" + tipoRequisicao +
                            " p_tipo_correntista='" + tipoCorrentista +
                            "' p_cliente=" + CodigoCliente +
                            " p_sessao=\"" + BelvebexConecta.Default.Sessao + "\"";
                        // Process.Start does not wait for the process. Only a failure to start,
                        // such as the executable not being found, reaches the catch.
                        Process.Start(executavel, argumentos);
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    }
                }
                else if (tipoPrograma == "2")
                {
                    try
                    {
                        string executavel = "rwrun60.exe";
                        // Here the stored path is the report module. The connection goes as
                        // USERID, and the title carries the "[nnnn]" label built above.
                        string argumentos = " module='" + Classe.PathBelvebex() + PathPrograma +
                            "' USERID='" + StringConexao +
                            "' p_empresa=" + BelvebexConecta.Default.CodigoEmpresa +
                            "  p_filial=" + BelvebexConecta.Default.CodigoFilial +
                            "  p_login=" + BelvebexConecta.Default.CodigoUsuario +
                            "  p_titulo_programa='" + DescricaoPrograma + "'";
                        Process.Start(executavel, argumentos);
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    }
                }
                else if (PathPrograma.Length >= 3 && PathPrograma.Substring(PathPrograma.Length - 3, 3).ToUpper() == "OGR")
                {
                    try
                    {
                        string executavel = "ifrun60.exe";
                        PathPrograma = "form_transicao.fmx";
                        string argumentos = Classe.PathBelvebex() + PathPrograma + " " + StringConexao +
                            " p_ip='" + Classe.EnderecoIP() +
                            "' p_terminal='" + Environment.MachineName +
                            "' P_PROGRAMA=" + ProgramaExecutar +
                            " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa +
                            " p_filial=" + BelvebexConecta.Default.CodigoFilial +
                            " p_login=" + BelvebexConecta.Default.CodigoUsuario +
                            " p_tipo_requisicao=" + tipoRequisicao +
                            " p_tipo_correntista='" + tipoCorrentista +
                            "' p_cliente=" + CodigoCliente;
                        Process.Start(executavel, argumentos);
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    }
                }
                else if (tipoPrograma == "4")
                {
                    // Splitting with an empty separator array splits on white space, e.g. "app.exe
                    // /x" gives executavel "app.exe" and parametros "/x". Tokens after the second
                    // are ignored. A path with no space makes partes[1] throw, which the empty
                    // catch swallows, leaving parametros "".
                    string[] partes = PathPrograma.Split(new char[0]);
                    string executavel = "";
                    string parametros = "";
                    try
                    {
                        executavel = partes[0];
                        parametros = partes[1];
                    }
                    catch
                    {
                    }
                    // The standard switches follow the stored parameters: -s session in quotes, -p
                    // program, -e company, -f branch, -u user.
                    string argumentos = "-s\"" + BelvebexConecta.Default.Sessao + "\"" +
                        " -p" + ProgramaExecutar +
                        " -e" + BelvebexConecta.Default.CodigoEmpresa +
                        " -f" + BelvebexConecta.Default.CodigoFilial +
                        " -u" + BelvebexConecta.Default.CodigoUsuario;
                    try
                    {
                        // The executable is resolved relative to the application's startup folder,
                        // not the system PATH.
                        string pasta = Application.StartupPath + System.IO.Path.DirectorySeparatorChar;
                        Process.Start(pasta + executavel, parametros + " " + argumentos);
                    }
                    catch
                    {
                        // Every start failure, whatever its cause, is reported as the program not
                        // being found.
                        MessageBox.Show("O programa " + ProgramaExecutar + " " + executavel + " não foi encontrado no sistema operacional");
                    }
                }
                else if (tipoPrograma == "3")
                {
                    // For type "3" the stored path holds the class name of a Form in this
                    // assembly.
                    CriaInstancia(PathPrograma);
                }
                else if (tipoPrograma == "5")
                {
                    // For type "5" the stored path is ignored and the form named FormRelatorio is
                    // opened.
                    CriaInstancia("FormRelatorio");
                }
                // Runs after every branch, including launches whose failure was only shown in a
                // message box.
                BelvebexConecta.Default.AlimentaUltimosAcessos();
            }
            CodigoPrograma = "";
        }

        /// <summary>
        /// Scans every type of the executing assembly and creates and shows, with a parameterless
        /// constructor and without blocking, each one whose short Name equals Path and whose direct
        /// base type is Form. Forms deriving from another form class are not matched. No match does
        /// nothing; same-named forms in different namespaces are each shown.
        /// </summary>
        public void CriaInstancia(string Path)
        {
            Assembly assembly = Assembly.GetExecutingAssembly();
            Type[] tipos = assembly.GetTypes();
            for (int i = 0; i < tipos.Length; i++)
            {
                Type tipoBase = tipos[i].BaseType;
                // Compares the base type's full name as a string, so only direct subclasses of
                // Form pass.
                if (tipoBase.ToString() == "System.Windows.Forms.Form")
                {
                    // Lists every candidate form on the console output while scanning.
                    Console.WriteLine(tipos[i].Name + " ---- " + tipos[i].FullName);
                    if (tipos[i].Name.Equals(Path))
                    {
                        Form form = (Form)Activator.CreateInstance(tipos[i]);
                        form.Show();
                    }
                }
            }
        }
        #endregion EXECUTA PROGRAMA

        /// <summary>
        /// Rebuilds the tiles through criatilebar.
        /// </summary>
        private void btAtualizar_Click(object sender, EventArgs e)
        {
            criatilebar();
        }

        /// <summary>
        /// On tabPage3 the message is shown, but e.Cancel is left unchanged, so focus still moves
        /// and only the store is skipped. Non-empty text becomes the shared mesa that later code
        /// reads.
        /// </summary>
        private void pdMesa_Validating(object sender, CancelEventArgs e)
        {
            if (tabControl1.SelectedTab == tabPage3)
            {
                MessageBox.Show("Não é possivel abrir pedido na tela de recebimento.", "Abrir Pedido", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            if (pdMesa.Text.Length == 0)
            {
                return;
            }
            BelvebexConecta.Default.mesa = pdMesa.Text;
        }

        /// <summary>
        /// Enter is swallowed, so no KeyPress follows, and a Tab is sent instead. Focus moves on,
        /// which fires the Validating handler above.
        /// </summary>
        private void pdMesa_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                e.Handled = true;
                e.SuppressKeyPress = true;
                SendKeys.Send("{TAB}");
            }
        }

        #region IMPRESSAO CONFERENCIA
        /// <summary>
        /// Asks for confirmation, then prints every item of the table's order, grouped, with the
        /// order total and three timestamps.
        /// </summary>
        private void btConfere_Click(object sender, EventArgs e)
        {
            if (pdMesa.Text.Length == 0)
            {
                MessageBox.Show("Selecione uma Comanda / Mesa para impressão!");
                return;
            }
            DialogResult resposta = MessageBox.Show("Deseja imprimir a Conferência da mesa: " + pdMesa.Text + " ?", "Impressão", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (resposta == DialogResult.No)
            {
                return;
            }
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            BuscaPedido(pdMesa.Text);
            if (BelvebexConecta.Default.pedido.Length == 0)
            {
                MessageBox.Show("Comanda / Mesa não possui pedido para impressão!");
                return;
            }
            // Quotes are doubled because the order is spliced into the literal queries below. The
            // item query binds the raw value instead.
            string pedido = BelvebexConecta.Default.pedido.Replace("'", "''");

            string porta = string.Empty;
            // Reads the port from parameter 1128 with 'LPT3' as the function's default argument.
            // The kitchen print uses 1129, so the two tickets can go to different printers.
            string sqlPorta = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1128,'LPT3')) from dual ";
            porta = Classe.DBRetornaValor(sqlPorta);
            ImprimeTexto impressao = new ImprimeTexto();

            string sqlLocal = "select to_char(mesa_local) from coml_pedido  where empresa = " + _empresa + " and filial = " + _filial + " and pedido = '" + pedido + "'";
            string local = Classe.DBRetornaValor(sqlLocal);

            string qtde = "";
            string valor = "";
            string produto = "";
            string descricao = "";
            string fantasia = "";
            // "N" until the first item row prints the header and calls Inicio; "S" afterwards, so
            // the header appears once.
            string cabecalho = "N";
            double total = 0d;
            string obs = "";
            string horarioCozinha = ".";
            string horarioPedido = ".";
            try
            {
                // A failing lookup shows a message and aborts the print. The "." defaults are
                // replaced by whatever DBRetornaValor returns.
                horarioCozinha = Classe.DBRetornaValor("Select to_char(data_inicio, 'dd/mm/yyyy hh:mi')  from coml_pedido a  where a.empresa = " + _empresa + " and a.filial = " + _filial + " and a.pedido  = '" + pedido + "'");
            }
            catch
            {
                MessageBox.Show("Horario não encontrado.");
                return;
            }
            try
            {
                horarioPedido = Classe.DBRetornaValor("Select to_char(data_sistema, 'dd/mm/yyyy hh:mi')  from coml_pedido a  where a.empresa = " + _empresa + " and a.filial = " + _filial + " and a.pedido  = '" + pedido + "'");
            }
            catch
            {
                MessageBox.Show("Horario não encontrado.");
                return;
            }

            // Groups by the first 6 product characters, the first 21 description characters, unit
            // price, trade name and obs, summing quantity and value. The same product at two
            // prices or with two notes prints as two lines. Casting to char pads the text, so the
            // columns line up without separators.
            string sql = "select cast(substr(a.produto,0,6) as char(6)), cast(substr(a.descricao,0,21)as char(21)), \r\n                              to_char(sum(a.qtde), '990d00'), \r\n                              to_char(a.preco_unitario, '999G999G990d00'),\r\n                              to_char(sum(a.valor_item), '999G990d00'), b.fantasia,\r\n                              sum(a.valor_item), a.obs  from  coml_pedido_itens a, sist_empresa b where a.empresa = " +
                _empresa + " and a.filial = " + _filial + " and a.pedido = :pedido" +
                " and a.empresa = b.empresa  and a.filial  = b.filial group by cast(substr(a.produto,0,6) as char(6)), cast(substr(a.descricao,0,21)as char(21)), to_char(a.preco_unitario, '999G999G990d00'), b.fantasia, a.obs";
            OracleConnection conOracle = Classe.ConexaoBanco();
            OracleCommand Comando = Classe.ConexaoComando(sql);
            Comando.Connection = conOracle;
            Comando.CommandType = CommandType.Text;
            Comando.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
            try
            {
                conOracle.Open();
                OracleDataReader DataReader = Classe.DBReader();
                DataReader = Comando.ExecuteReader();
                while (DataReader.Read())
                {
                    produto = DataReader.GetString(0);
                    descricao = DataReader.GetString(1);
                    qtde = DataReader.GetString(2);
                    DataReader.GetString(3);
                    valor = DataReader.GetString(4);
                    fantasia = DataReader.GetString(5);
                    obs = "";
                    try
                    {
                        // A null obs makes GetString throw; the empty catch keeps obs as "".
                        obs = DataReader.GetString(7);
                    }
                    catch
                    {
                    }
                    if (cabecalho == "N")
                    {
                        impressao.Inicio(porta);
                        impressao.ImpLF(impressao.Normal);
                        impressao.ImpLF(fantasia);
                        impressao.Pula(1);
                        impressao.ImpLF("Comanda / Mesa:   " + pdMesa.Text);
                        impressao.ImpLF("Local:   " + local);
                        impressao.ImpLF("Pedido: " + BelvebexConecta.Default.pedido);
                        impressao.Pula(1);
                        impressao.ImpLF("_____________Conferencia Pedido_______________");
                        impressao.ImpLF("Prod.  Descricao              Qtde      Valor ");
                        impressao.ImpLF("----------------------------------------------");
                        cabecalho = "S";
                    }
                    impressao.ImpLF(impressao.Expandido);
                    // Relies on the fixed widths: 6 product characters and 21 description
                    // characters, then the formatted quantity and value joined with no spaces.
                    impressao.ImpLF(produto + descricao + qtde + valor);
                    impressao.ImpLF(obs);
                    // The total is parsed from the formatted text of column 4 with the current
                    // culture. For example '12,50' adds 12.5 only when the culture's decimal mark
                    // is a comma, so the Oracle and Windows number formats must agree.
                    total = total + Convert.ToDouble(DataReader.GetString(4));
                }
            }
            catch (Exception ex)
            {
                Comando.Dispose();
                conOracle.Close();
                conOracle.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            finally
            {
                Comando.Dispose();
                conOracle.Close();
                conOracle.Dispose();
            }
            Comando.Dispose();
            conOracle.Close();
            conOracle.Dispose();

            impressao.ImpLF(impressao.Normal);
            impressao.ImpLF("----------------------------------------------");
            // Uses the current culture's separators, e.g. 1234.5 prints as "1,234.50" under an
            // English culture.
            impressao.ImpLF("Total do Pedido:                  R$ " + total.ToString("###,###,##0.00"));
            impressao.Pula(1);
            impressao.ImpLF("Horário Atual:    " + DateTime.Now.ToString());
            impressao.ImpLF("Horário Cozinha:  " + horarioCozinha);
            impressao.ImpLF("Horário Pedido:   " + horarioPedido);
            // Feeds three lines before the cut; Fim closes the print started by Inicio.
            impressao.Pula(3);
            impressao.Corta();
            impressao.Fim();
        }
        #endregion IMPRESSAO CONFERENCIA

        #region IMPRESSAO COZINHA
        /// <summary>
        /// Prints only the order's items of product family 2 that are not yet marked printed, one
        /// line each in sequence order, without any confirmation prompt. It then marks exactly
        /// those items and stamps the order's start time.
        /// </summary>
        private void imprimecozinha()
        {
            if (pdMesa.Text.Length == 0)
            {
                MessageBox.Show("Selecione uma Comanda / Mesa para impressão!");
                return;
            }
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            BuscaPedido(pdMesa.Text);
            if (BelvebexConecta.Default.pedido.Length == 0)
            {
                MessageBox.Show("Comanda / Mesa não possui pedido para impressão!");
                return;
            }
            string pedido = BelvebexConecta.Default.pedido.Replace("'", "''");

            string porta = string.Empty;
            string sqlPorta = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1129,'LPT3')) from dual ";
            porta = Classe.DBRetornaValor(sqlPorta);
            ImprimeTexto impressao = new ImprimeTexto();
            string qtde = "";
            string produto = "";
            string descricao = "";
            string fantasia = "";
            string cabecalho = "N";
            string obs = "";
            // Collects each printed sequence between commas, e.g. 3 then 12 gives ",3,12,".
            // Testing ",seq," keeps "1" from matching inside ",12,".
            string sequenciasImpressas = ",";

            string sqlLocal = "select to_char(mesa_local) from coml_pedido  where empresa = " + _empresa + " and filial = " + _filial + " and pedido = '" + pedido + "'";
            string local = Classe.DBRetornaValor(sqlLocal);

            // Ungrouped, with the full description and per-item quantity. Column 9 is the sequence
            // as text, and it must match the text the marking pass reads.
            string sql = "select cast(substr(a.produto,0,6) as char(6)), a.descricao, \r\n                              to_char(a.qtde, '990d00'), \r\n                              to_char(a.preco_unitario, '999G999G990d00'),\r\n                              to_char(a.valor_item, '999G990d00'), b.fantasia,\r\n                              a.valor_item, c.familia_produto, a.obs, to_char(a.sequencia)   from  coml_pedido_itens a, sist_empresa b, v_enge_produto_cadastro c where a.empresa = " +
                _empresa + " and a.filial = " + _filial + " and a.pedido = :pedido" +
                " and a.empresa = b.empresa  and a.filial  = b.filial and c.empresa = a.empresa  and c.produto = a.produto  and c.familia_produto = 2  and nvl(a.impresso, 'N') = 'N'  order by a.sequencia";
            OracleConnection conOracle = Classe.ConexaoBanco();
            OracleCommand Comando = Classe.ConexaoComando(sql);
            Comando.Connection = conOracle;
            Comando.CommandType = CommandType.Text;
            Comando.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
            try
            {
                conOracle.Open();
                OracleDataReader DataReader = Classe.DBReader();
                DataReader = Comando.ExecuteReader();
                while (DataReader.Read())
                {
                    produto = DataReader.GetString(0);
                    descricao = DataReader.GetString(1);
                    qtde = DataReader.GetString(2);
                    fantasia = DataReader.GetString(5);
                    sequenciasImpressas += DataReader.GetString(9) + ",";
                    obs = "";
                    try
                    {
                        obs = DataReader.GetString(8);
                    }
                    catch
                    {
                    }
                    if (cabecalho == "N")
                    {
                        impressao.Inicio(porta);
                        impressao.ImpLF(impressao.Normal);
                        impressao.ImpLF(fantasia);
                        impressao.ImpLF("-----------------------------------------------");
                        impressao.Pula(1);
                        impressao.ImpLF("Comanda / Mesa:   " + pdMesa.Text);
                        impressao.ImpLF("Local:   " + local);
                        impressao.ImpLF("Pedido:  " + BelvebexConecta.Default.pedido);
                        impressao.ImpLF("Setor:   COZINHA");
                        impressao.Pula(1);
                        impressao.ImpLF("_____________Retaguarda  Pedido_______________");
                        impressao.Pula(1);
                        impressao.ImpLF("Prod.  Descricao                       Qtde   ");
                        impressao.ImpLF("----------------------------------------------");
                        cabecalho = "S";
                    }
                    impressao.ImpLF(impressao.Expandido);
                    impressao.ImpLF(produto + " " + descricao + "    " + qtde);
                    impressao.ImpLF(obs);
                }
            }
            catch (Exception ex)
            {
                Comando.Dispose();
                conOracle.Close();
                conOracle.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            finally
            {
                Comando.Dispose();
                conOracle.Close();
                conOracle.Dispose();
            }
            Comando.Dispose();
            conOracle.Close();
            conOracle.Dispose();

            // The footer, cut and Fim come only when at least one item printed. With no pending
            // items nothing prints, and the pass below marks nothing because the list is just ",".
            if (cabecalho == "S")
            {
                impressao.ImpLF(impressao.Normal);
                impressao.ImpLF("----------------------------------------------");
                impressao.Pula(2);
                impressao.ImpLF(DateTime.Now.ToString());
                impressao.Pula(3);
                impressao.Corta();
                impressao.Fim();
            }

            // Repeats the filter of the print query and adds sequencia; only the items printed
            // above are marked as printed.
            sql = "select cast(substr(a.produto,0,6) as char(6)), cast(substr(a.descricao,0,21)as char(21)), \r\n                              to_char(a.qtde, '990d00'), \r\n                              to_char(a.preco_unitario, '999G999G990d00'),\r\n                              to_char(a.valor_item, '999G990d00'), b.fantasia,\r\n                              a.valor_item, c.familia_produto, to_char(a.sequencia)   from  coml_pedido_itens a, sist_empresa b, v_enge_produto_cadastro c where a.empresa = " +
                _empresa + " and a.filial = " + _filial + " and a.pedido = :pedido" +
                " and a.empresa = b.empresa  and a.filial  = b.filial and c.empresa = a.empresa  and c.produto = a.produto  and c.familia_produto = 2  and nvl(a.impresso, 'N') = 'N'  order by a.sequencia";
            // Rows that turn pending between the two queries are skipped, because their sequence
            // is not in the list, so they print next time.
            conOracle = Classe.ConexaoBanco();
            Comando = Classe.ConexaoComando(sql);
            Comando.Connection = conOracle;
            Comando.CommandType = CommandType.Text;
            Comando.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
            try
            {
                conOracle.Open();
                OracleDataReader DataReader = Classe.DBReader();
                DataReader = Comando.ExecuteReader();
                while (DataReader.Read())
                {
                    // Column 8 here is the same to_char(sequencia) as column 9 of the print query,
                    // so the text comparison matches.
                    string sequencia = DataReader.GetString(8);
                    if (!sequenciasImpressas.Contains("," + sequencia + ","))
                    {
                        continue;
                    }
                    OracleConnection conUpdate = Classe.ConexaoBanco();
                    // Each item gets its own short-lived connection while the reader's connection
                    // stays open. An error stops the loop, so later items stay unmarked and print
                    // again on the next run.
                    OracleCommand ComandoUpdate = Classe.ConexaoComando(" update coml_pedido_itens  set impresso = 'S'  where empresa = " + _empresa + " and filial = " + _filial + " and sequencia = :sequencia and pedido = :pedido");
                    try
                    {
                        ComandoUpdate.Connection = conUpdate;
                        ComandoUpdate.CommandType = CommandType.Text;
                        ComandoUpdate.Parameters.AddWithValue("sequencia", sequencia);
                        ComandoUpdate.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
                        conUpdate.Open();
                        ComandoUpdate.ExecuteNonQuery();
                        conUpdate.Close();
                    }
                    catch (Exception exItem)
                    {
                        MessageBox.Show("Erro: " + exItem);
                        ComandoUpdate.Dispose();
                        conUpdate.Dispose();
                        conUpdate.Close();
                        return;
                    }
                    ComandoUpdate.Dispose();
                    conUpdate.Dispose();
                    conUpdate.Close();

                    conUpdate = Classe.ConexaoBanco();
                    // nvl keeps the first timestamp. The update runs once per marked item, but
                    // only the first run changes the value, which the conference print shows as
                    // the kitchen time.
                    ComandoUpdate = Classe.ConexaoComando(" update coml_pedido  set data_inicio = nvl(data_inicio, sysdate)  where empresa = " + _empresa + " and filial = " + _filial + " and pedido = :pedido");
                    try
                    {
                        ComandoUpdate.Connection = conUpdate;
                        ComandoUpdate.CommandType = CommandType.Text;
                        ComandoUpdate.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
                        conUpdate.Open();
                        ComandoUpdate.ExecuteNonQuery();
                        conUpdate.Close();
                    }
                    catch (Exception exPedido)
                    {
                        MessageBox.Show("Erro: " + exPedido);
                        ComandoUpdate.Dispose();
                        conUpdate.Dispose();
                        conUpdate.Close();
                        return;
                    }
                    ComandoUpdate.Dispose();
                    conUpdate.Dispose();
                    conUpdate.Close();
                }
            }
            catch (Exception ex)
            {
                Comando.Dispose();
                conOracle.Close();
                conOracle.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            finally
            {
                Comando.Dispose();
                conOracle.Close();
                conOracle.Dispose();
            }
            Comando.Dispose();
            conOracle.Close();
            conOracle.Dispose();
        }
        #endregion IMPRESSAO COZINHA
    }
}
