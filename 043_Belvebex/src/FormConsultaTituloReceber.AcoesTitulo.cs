/*
 * Handles the title-query screen's actions on titles receivable: grid clicks that open related
 * programs, loading a title's payments, saving, cancelling and reactivating. Clicking certain
 * columns of c1TDBGridTitulos asks for confirmation. It then queries the user's permission rows
 * for a fixed program code and starts an external process with the session, company, branch, user
 * and selected title or client as arguments. MostrarPagtos sets the cancel/reactivate buttons from
 * the selected row's status and reloads its payments. BtCancelar_Click calls a stored procedure
 * and BtReativar_Click runs a direct update. Both refresh the grid through BtConsultar_Click
 * afterwards. Every action reads the current row by fixed column index, so the grid's column
 * layout has to stay in sync with these indices.
 */
using System;
using System.ComponentModel;
using C1.Win.C1Command;
using C1.Win.C1Input;
using C1.Win.C1List;
using C1.Win.C1TrueDBGrid;
using System.Data;
using C1.Win.C1FlexGrid;
using System.Windows.Forms;
using System.Data.OracleClient;
using Telerik.WinControls.UI;
using System.Text;
using System.Diagnostics;

using Microsoft.VisualBasic;
using System.IO.Ports;
using ClasseBelvebex;
using ComboBelvebex;
using SControle;

namespace Belvebex
{
    public partial class FormConsultaTituloReceber : Form
    { 
        /// <summary>
        /// Dispatches on the clicked column: 13 opens the title record, 1 opens the
        /// collection-contact record, 8 opens client credits and 18 opens title forecasts. The
        /// branches test distinct column numbers, so only one runs per click. Each branch asks
        /// Yes/No first and does nothing on No.
        /// </summary>
        private void c1TDBGridTitulos_RowColClick(object sender, C1.Win.C1TrueDBGrid.BeforeColEditEventArgs e)
        {
            string reg = string.Empty;

            // Column 1 holds the title number and column 0 its branch; both are read before any
            // branch so every action uses the row that was current at click time.
            string titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();
            // p_filial_titulo carries the clicked title's own branch.
            string filial = c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString();

            DialogResult dlgResult = DialogResult.No;
 
            // Ir para o cadastro do Titulo a Receber
            if (c1TDBGridTitulos.Col == 13)
            {
                // A blank title number skips the prompt entirely, so empty rows never launch
                // anything.
                if (titulo.Length > 0)
                {
                    dlgResult = MessageBox.Show("Consultar cadastro do titulo a receber? ", "Titulo a Receber",
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                        MessageBoxDefaultButton.Button1);

                    if (dlgResult == DialogResult.Yes)
                    {
                        try
                        {
                            string path = "", titulojanela = "";

                            // Connect string in user/password@database form, handed to the
                            // external runner as its second argument.
                            string db = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;

                            // Program code passed both to the permission query and to the launched
                            // form as P_PROGRAMA.
                            string programa = "316";

                                // Returns rows only when the user's access profile includes this
                                // program, the program's module exists in sist_consulti_modulos,
                                // and either the contract CNPJ equals the fixed literal or the
                                // program's business type is 0 or the configured one. Apostrophes
                                // in the CNPJ are doubled so it cannot close the SQL literal.
                                string sql = "SELECT b.path, b.titulo, to_char(b.tipo_programa)  from sist_perfil_programas a, " +
                                    "sist_programas b, sist_consulti_modulos c, sist_usuario d where a.programa = " + programa +
                                    " and a.perfil = d.perfil_acesso  and d.codigo = "+ BelvebexConecta.Default.CodigoUsuario +
                                    " and a.programa = b.codigo  and (('"+ (BelvebexConecta.Default.CnpjContrato + "").Replace("'", "''") +
 "' = '00000000000191')  or (b.tipo_negocio = 0 or b.tipo_negocio = "+ BelvebexConecta.Default.TipoNegocio +")) and b.modulo_05 = c.modulo "; 

                                OracleConnection vconnection = Classe.ConexaoBanco();
                                OracleCommand odocommand = Classe.ConexaoComando(sql);
                                odocommand.Connection = vconnection;
                                odocommand.CommandType = CommandType.Text;
                                try
                                {
                                    vconnection.Open();
                                    // The reader object from Classe.DBReader is replaced at once
                                    // by the result of ExecuteReader; only the latter is read.
                                    OracleDataReader oreader = Classe.DBReader();
                                    oreader = odocommand.ExecuteReader();
                                    // When several rows come back, the variables keep the last
                                    // row's values; titulojanela gets the code left-padded to four
                                    // digits, e.g. "316" becomes "0316".
                                    while (oreader.Read() == true)
                                    {
                                        path = oreader.GetString(0);
                                        titulojanela = oreader.GetString(1);
                                        oreader.GetString(2).ToString();
                                        titulojanela = titulojanela + " [" + programa.PadLeft(4, '0') + "]";
                                    }
                                }
                                catch (Exception ex)
                                {
                                    // A query failure releases the command and connection, shows
                                    // the exception and returns from the handler, so the external
                                    // program is not started.
                                    odocommand.Dispose();
                                    vconnection.Close();
                                    vconnection.Dispose();
                                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                    return;
                                }
                                finally
                                {
                                    // Runs on both the success and error paths, so the connection
                                    // is closed before the process is launched.
                                    odocommand.Dispose();
                                    vconnection.Close();
                                    vconnection.Dispose();
                                }
                                odocommand.Dispose();
                                vconnection.Close();
                                vconnection.Dispose();

                                string programa2 = "ifrun60.exe";

                                // The launch target is fixed to the transition form regardless of
                                // the path read from the query.
                                path = "form_transicao.fmx";
                                // Arguments are space-separated: the form file under
                                // Classe.PathBelvebex(), the connect string, then name=value
                                // pairs; IP and terminal are wrapped in single quotes.
                                string argumentos = Classe.PathBelvebex() + path;
                                argumentos += " " + db;
                                argumentos += " p_ip='" + Classe.EnderecoIP() + "'";
                                argumentos += " p_terminal='" + Environment.MachineName + "'";
                                argumentos += " P_PROGRAMA=" + programa;
                                argumentos += " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa;
                                // _filial is the form-level branch, which the column-18 branch may
                                // have overwritten with an earlier row's branch.
                                argumentos += " p_filial=" + _filial;
                                argumentos += " p_login=" + BelvebexConecta.Default.CodigoUsuario;
                                argumentos += " p_titulo=" + titulo;
                                argumentos += " p_filial_titulo=" + filial;
                                // Convert.ToChar(34) is the double-quote character, so the session
                                // value stays one argument even if it contains spaces.
                                argumentos += " p_sessao=" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao + Convert.ToChar(34);

                                // Process.Start returns without waiting, so the grid stays usable
                                // while the launched form runs.
                                System.Diagnostics.Process.Start(programa2, argumentos);
                        }
                        catch (Exception er)
                        {
                            // Launch errors, such as the runner executable not being found, are
                            // shown here rather than propagated to the grid.
                            MessageBox.Show(er.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        }
                        finally
                        {
                        }
                    }
                }
            }

            // Ir para o cadastro de contato de cobranças
            if (c1TDBGridTitulos.Col == 1)
            {
                // Same blank-title guard as the column-13 branch; only the program code differs.
                if (titulo.Length > 0)
                {
                    dlgResult = MessageBox.Show("Consultar cadastro de contato de cobranças? ", "Titulo a Receber",
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                        MessageBoxDefaultButton.Button1);

                    if (dlgResult == DialogResult.Yes)
                    {
                        try
                        {
                            string path = "", titulojanela = "";

                            string db = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;

                            // Different program code; the permission query and argument list are
                            // otherwise identical to the column-13 branch.
                            string programa = "1577";

                            string sql = "SELECT b.path, b.titulo, to_char(b.tipo_programa)  from sist_perfil_programas a, " +
                                "sist_programas b, sist_consulti_modulos c, sist_usuario d where a.programa = " + programa +
                                " and a.perfil = d.perfil_acesso  and d.codigo = "+ BelvebexConecta.Default.CodigoUsuario +
                                " and a.programa = b.codigo  and (('"+ (BelvebexConecta.Default.CnpjContrato + "").Replace("'", "''") +
"' = '00000000000191')  or (b.tipo_negocio = 0 or b.tipo_negocio = "+ BelvebexConecta.Default.TipoNegocio +")) and b.modulo_05 = c.modulo ";


                            OracleConnection vconnection = Classe.ConexaoBanco();
                            OracleCommand odocommand = Classe.ConexaoComando(sql);
                            odocommand.Connection = vconnection;
                            odocommand.CommandType = CommandType.Text;
                            try
                            {
                                vconnection.Open();
                                OracleDataReader oreader = Classe.DBReader();
                                oreader = odocommand.ExecuteReader();
                                while (oreader.Read() == true)
                                {
                                    path = oreader.GetString(0);
                                    titulojanela = oreader.GetString(1);
                                    oreader.GetString(2).ToString();
                                    titulojanela = titulojanela + " [" + programa.PadLeft(4, '0') + "]";
                                }
                            }
                            catch (Exception ex)
                            {
                                // As above, a failed permission query aborts the whole handler
                                // before anything is started.
                                odocommand.Dispose();
                                vconnection.Close();
                                vconnection.Dispose();
                                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                return;
                            }
                            finally
                            {
                                odocommand.Dispose();
                                vconnection.Close();
                                vconnection.Dispose();
                            }
                            odocommand.Dispose();
                            vconnection.Close();
                            vconnection.Dispose();

                            string programa2 = "ifrun60.exe";

                            path = "form_transicao.fmx";
                            string argumentos = Classe.PathBelvebex() + path;
                            argumentos += " " + db;
                            argumentos += " p_ip='" + Classe.EnderecoIP() + "'";
                            argumentos += " p_terminal='" + Environment.MachineName + "'";
                            argumentos += " P_PROGRAMA=" + programa;
                            argumentos += " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa;
                            argumentos += " p_filial=" + _filial;
                            argumentos += " p_login=" + BelvebexConecta.Default.CodigoUsuario;
                            argumentos += " p_titulo=" + titulo;
                            argumentos += " p_filial_titulo=" + filial;
                            argumentos += " p_sessao=" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao + Convert.ToChar(34);

                            // Starts the runner with the title and its branch, exactly as in the
                            // column-13 branch.
                            System.Diagnostics.Process.Start(programa2, argumentos);
                        }
                        catch (Exception er)
                        {
                            MessageBox.Show(er.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        }
                        finally
                        {
                        }
                    }
                }
            }
     

            // Ir para os créditos do cliente
            if (c1TDBGridTitulos.Col == 8)
            {
                // Column 7 holds the client code that is passed to the credits program.
                string cliente = c1TDBGridTitulos[c1TDBGridTitulos.Row, 7].ToString();
                double valorCredito=0;
                try
                {
                    // Column 91 holds the client's credit balance; text that fails to convert
                    // leaves 0, which suppresses the prompt.
                    valorCredito = Convert.ToDouble(c1TDBGridTitulos[c1TDBGridTitulos.Row, 91].ToString());
                }
                catch { }
                // Only a positive balance offers the credits screen; zero or negative values do
                // nothing.
                if (valorCredito > 0)
                {
                    dlgResult = MessageBox.Show("Consultar créditos com o cliente? ", "Créditos",
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                        MessageBoxDefaultButton.Button1);



                    if (dlgResult == DialogResult.Yes)
                    {
                        try
                        {
                            string path = "", titulojanela = "";

                            string db = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;

                            // Program code for the credits screen, used in both the permission
                            // query and P_PROGRAMA.
                            string programa = "515";

                            string sql = "SELECT b.path, b.titulo, to_char(b.tipo_programa)  from sist_perfil_programas a, " +
                                "sist_programas b, sist_consulti_modulos c, sist_usuario d where a.programa = " + programa +
                                " and a.perfil = d.perfil_acesso  and d.codigo = "+ BelvebexConecta.Default.CodigoUsuario +
                                " and a.programa = b.codigo  and (('"+ (BelvebexConecta.Default.CnpjContrato + "").Replace("'", "''") +
"' = '00000000000191')  or (b.tipo_negocio = 0 or b.tipo_negocio = "+ BelvebexConecta.Default.TipoNegocio +")) and b.modulo_05 = c.modulo ";


                            OracleConnection vconnection = Classe.ConexaoBanco();
                            OracleCommand odocommand = Classe.ConexaoComando(sql);
                            odocommand.Connection = vconnection;
                            odocommand.CommandType = CommandType.Text;
                            try
                            {
                                vconnection.Open();
                                OracleDataReader oreader = Classe.DBReader();
                                oreader = odocommand.ExecuteReader();
                                while (oreader.Read() == true)
                                {
                                    path = oreader.GetString(0);
                                    titulojanela = oreader.GetString(1);
                                    oreader.GetString(2).ToString();
                                    titulojanela = titulojanela + " [" + programa.PadLeft(4, '0') + "]";
                                }
                            }
                            catch (Exception ex)
                            {
                                odocommand.Dispose();
                                vconnection.Close();
                                vconnection.Dispose();
                                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                return;
                            }
                            finally
                            {
                                odocommand.Dispose();
                                vconnection.Close();
                                vconnection.Dispose();
                            }
                            odocommand.Dispose();
                            vconnection.Close();
                            vconnection.Dispose();

                            string programa2 = "ifrun60.exe";

                            path = "form_transicao.fmx";
                            string argumentos = Classe.PathBelvebex() + path;
                            argumentos += " " + db;
                            argumentos += " p_ip='" + Classe.EnderecoIP() + "'";
                            argumentos += " p_terminal='" + Environment.MachineName + "'";
                            argumentos += " P_PROGRAMA=" + programa;
                            argumentos += " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa;
                            argumentos += " p_filial=" + _filial;
                            argumentos += " p_login=" + BelvebexConecta.Default.CodigoUsuario;
                            // This branch passes the client as p_cliente instead of the title and
                            // title branch.
                            argumentos += " p_cliente=" + cliente;
                            argumentos += " p_sessao=" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao + Convert.ToChar(34);

                            System.Diagnostics.Process.Start(programa2, argumentos);
                        }
                        catch (Exception er)
                        {
                            MessageBox.Show(er.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        }
                        finally
                        {
                        }
                    }
                }
            }
            // Ir para os previsão de títulos dos clientes
            if (c1TDBGridTitulos.Col == 18)
            {
                // Unlike the other branches, no blank-title check is made here, so the prompt
                // appears for any row.
                string cliente = c1TDBGridTitulos[c1TDBGridTitulos.Row, 7].ToString();

                // Title number from column 1, passed below as the -x switch.
                string tituloContr = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();

                    dlgResult = MessageBox.Show("Consultar previsões de titulos com o cliente? ", "Previsões",
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                        MessageBoxDefaultButton.Button1);

                    if (dlgResult == DialogResult.Yes)
                    {
                        try
                        {
                            string path = "", titulojanela = "";

                            string db = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;

                            // Here the path returned by the permission query is actually used to
                            // locate the executable.
                            string programa = "2328";

                            string sql = "SELECT b.path, b.titulo, to_char(b.tipo_programa)  from sist_perfil_programas a, " +
                                "sist_programas b, sist_consulti_modulos c, sist_usuario d where a.programa = " + programa +
                                " and a.perfil = d.perfil_acesso  and d.codigo = "+ BelvebexConecta.Default.CodigoUsuario +
                                " and a.programa = b.codigo  and (('"+ (BelvebexConecta.Default.CnpjContrato + "").Replace("'", "''") +
"' = '00000000000191')  or (b.tipo_negocio = 0 or b.tipo_negocio = "+ BelvebexConecta.Default.TipoNegocio +")) and b.modulo_05 = c.modulo ";


                            OracleConnection vconnection = Classe.ConexaoBanco();
                            OracleCommand odocommand = Classe.ConexaoComando(sql);
                            odocommand.Connection = vconnection;
                            odocommand.CommandType = CommandType.Text;
                            try
                            {
                                vconnection.Open();
                                OracleDataReader oreader = Classe.DBReader();
                                oreader = odocommand.ExecuteReader();
                                while (oreader.Read() == true)
                                {
                                    path = oreader.GetString(0);
                                    titulojanela = oreader.GetString(1);
                                    oreader.GetString(2).ToString();
                                    titulojanela = titulojanela + " [" + programa.PadLeft(4, '0') + "]";
                                }
                            }
                            catch (Exception ex)
                            {
                                odocommand.Dispose();
                                vconnection.Close();
                                vconnection.Dispose();
                                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                return;
                            }
                            finally
                            {
                                odocommand.Dispose();
                                vconnection.Close();
                                vconnection.Dispose();
                            }
                            odocommand.Dispose();
                            vconnection.Close();
                            vconnection.Dispose();

                              // Split() with no arguments splits on whitespace: a path like
                              // "prog.exe arg" gives x = "prog.exe" and y2 = "arg". With one token
                              // the catch leaves y2 empty; with no row path is "" and x stays "".
                              var y = path.Split();
                                           string x = "";
                                           string y2 = "";
                                           try
                                           {
                                               x = y[0];
                                               y2 = y[1];
                                           }
                                           catch { }

                            int CodigoEmpresa = 0;
                            try
                            {
                                // Column 86 holds the company code; a parse failure keeps 0 for
                                // company.
                                CodigoEmpresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
                                   // This assignment changes the form-level _filial, which later
                                   // launches from the other branches send as p_filial.
                                   _filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
                            }
                            catch { }

                            // Switch-style arguments: -s quoted session, -p program, -e row
                            // company, -f the configured branch, -u user, -x title, -z the row's
                            // branch.
                            string comando = "-s" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao + Convert.ToChar(34) +
    " -p" + programa + " -e" + CodigoEmpresa + " -f" + BelvebexConecta.Default.CodigoFilial + " -u" + BelvebexConecta.Default.CodigoUsuario + " -x" + tituloContr + " -z" + _filial;
                            
                            // The executable is resolved relative to the application's startup
                            // folder, not the Belvebex path used by the runner branches.
                            string linha2 = System.Windows.Forms.Application.StartupPath + System.IO.Path.DirectorySeparatorChar;
                            path = linha2 + x;

                            try
                            {
                                // y2 from the query path comes first, then the switches, separated
                                // by one space.
                                Process.Start(path, y2 + " " + comando);
                            }
                            catch
                            {
                                // Any start failure is reported as the program not being found,
                                // naming the code and executable.
                                MessageBox.Show("O programa " + programa + " " + x + " não foi encontrado no sistema operacional");
                            }
                        }
                        catch (Exception er)
                        {
                            MessageBox.Show(er.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        }
                        finally
                        {
                        }
                    }
            }
        }


        /// <summary>
        /// Refreshes the detail area for the current grid row: title value, cancel/reactivate
        /// availability and the payments table.
        /// </summary>
        private void MostrarPagtos()
        {
            try
            {
                // Column 8 is the title value; a non-numeric cell resets valorTitulo to 0.
                valorTitulo = Convert.ToDouble(c1TDBGridTitulos[c1TDBGridTitulos.Row, 8].ToString());
            }
            catch {
                valorTitulo = 0;
            }

            // Both buttons start disabled, so if the status cell cannot be parsed neither action
            // is offered.
            BtCancelar.Enabled = false;
            BtReativar.Enabled = false;

            try
            {
                // Column 2 is the status code. Below 10, cancelling is allowed; 10 and above locks
                // the cancel reason. 20 and above also enables reactivation, e.g. 15 leaves both
                // buttons off while 25 enables only Reativar.
                if (Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row,2].ToString())>=10)
                { 
                    this.TxtMotivoCancto.ReadOnly = true;
                    BtCancelar.Enabled = false;
                    if (Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 2].ToString()) >= 20)
                    {
                        BtReativar.Enabled = true;
                    }
                }
                else
                {
                    // The cancel reason becomes editable only when cancelling is possible,
                    // matching BtCancelar_Click's requirement for a reason.
                    this.TxtMotivoCancto.ReadOnly = false;
                    BtCancelar.Enabled = true;
                    BtReativar.Enabled = false;
                }

            }
            catch { }

            // Titulo e Filial
            try
            {
                // The previous row's payments are cleared first so they don't stay mixed with the
                // new ones; a missing table is ignored.
                ds.Tables["TitulosPagto"].Clear();
            }
            catch { }
            try
            {
                // Arguments are the branch from column 0 and the title from column 1, in that
                // order.
                this.PreenchePagtosTitulo(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString(), c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString());
            }
            catch { }
        }


      /// <summary>
      /// Saves after confirmation, refreshing valorTitulo from the current row just before calling
      /// Gravar.
      /// </summary>
      private void BtGravar_Click(object sender, EventArgs e)
        {
            bool rt = true;
            try
            {
                DialogResult dlgResult = DialogResult.No;

                // Button2 makes No the default, so pressing Enter does not save.
                dlgResult = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);

                if (dlgResult == DialogResult.Yes)
                {

                    try
                    {
                        // Re-read here so Gravar sees the value of the row current at click time
                        // rather than the one last loaded.
                        this.valorTitulo = Convert.ToDouble(c1TDBGridTitulos[c1TDBGridTitulos.Row, 8].ToString());
                    }
                    catch
                    {
                        this.valorTitulo = 0;
                    }

                    // The success message appears only when Gravar returns true; exceptions from
                    // it land in the outer catch.
                    rt = Gravar();
                    if (rt)
                    {
                        MessageBox.Show("Cadastro salvo com sucesso");
                    }
                }
            }
            catch (Exception er)
            {
                MessageBox.Show(er.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Cancels the selected title through the stored procedure p_crec_cancela_titulo after two
        /// prompts.
        /// </summary>
        private void BtCancelar_Click(object sender, EventArgs e)
        {
            // A reason is required; an empty text box stops here before any prompt.
            if (this.TxtMotivoCancto.Text.Length==0)
            {
                MessageBox.Show("Favor informar o motivo do cancelamento");
                return;
            }
            DialogResult dlgResult = DialogResult.No;

            dlgResult = MessageBox.Show("Deseja cancelar?", "Confirme o cancelamento", MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

            if (dlgResult == DialogResult.Yes)
            {
                // Mode sent as p_cancelar: 1 when the user chooses to cancel all open installments
                // of the same note/order, 2 otherwise.
                int cancelaTodos = 0;
                dlgResult = DialogResult.No;

                // Button2 defaults this second prompt to No, i.e. cancelling only the selected
                // title.
                dlgResult = MessageBox.Show("Deseja cancelar todas as parcelas em aberto do título padrão(da mesma nota/pedido)?", "Cancelar títulos da mesma nota", MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);

                if (dlgResult == DialogResult.Yes)
                {
                    cancelaTodos = 1;
                }
                else
                {
                    cancelaTodos = 2;
                }

                // Company from column 86 and branch from column 0; a parse failure leaves 0 and
                // the procedure still runs with it.
                int CodigoEmpresa = 0;
                int CodigoFilial = 0;
                try
                {
                    CodigoEmpresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
                    CodigoFilial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
                }
                catch { }

                string titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();
                // The session is copied into Classe before the connection is created.
                this.Classe.Sessao = BelvebexConecta.Default.Sessao;
                OracleConnection vconnection = Classe.ConexaoBanco();
                OracleCommand odocommand = Classe.ConexaoComando("p_crec_cancela_titulo");
                odocommand.Connection = vconnection;
                odocommand.CommandType = CommandType.StoredProcedure;
                // Parameter names and types must match the procedure's signature; the reason is
                // capped at 2000 characters and the title at 20.
                odocommand.Parameters.Add("p_empresa", OracleType.Number, 20).Value = CodigoEmpresa;
                odocommand.Parameters.Add("p_filial", OracleType.Number, 20).Value = CodigoFilial;
                odocommand.Parameters.Add("p_motivo_cancto", OracleType.VarChar, 2000).Value = TxtMotivoCancto.Text;
                odocommand.Parameters.Add("p_login", OracleType.Number, 5).Value = BelvebexConecta.Default.CodigoUsuario;
                odocommand.Parameters.Add("p_titulo", OracleType.VarChar, 20).Value = titulo;
                odocommand.Parameters.Add("p_cancelar", OracleType.Number, 2).Value = cancelaTodos;

                try
                {
                    // Gravar runs first and its result is ignored; if it throws, the catch below
                    // shows the error and the procedure is not executed.
                    Gravar();
                    vconnection.Open();
                    odocommand.ExecuteNonQuery();
                    vconnection.Close();
                    MessageBox.Show("Título cancelado com sucesso");
                    // Calling the query handler with null arguments reloads the grid so the new
                    // status and buttons show.
                    BtConsultar_Click(null, null);
                }
                catch (Exception er)
                {
                    // On failure the connection is released and the error shown; the success
                    // message and refresh are skipped.
                    odocommand.Dispose();
                    vconnection.Close();
                    vconnection.Dispose();
                    MessageBox.Show(er.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
                finally
                {
                    odocommand.Dispose();
                }
            }
        }

        /// <summary>
        /// Reactivates a cancelled title by updating crec_titulo directly rather than through a
        /// procedure.
        /// </summary>
        private void BtReativar_Click(object sender, EventArgs e)
        {

            // Column 52 non-empty means the cancellation was already posted to accounting, which
            // blocks reactivation.
            if (c1TDBGridTitulos[c1TDBGridTitulos.Row, 52].ToString().Length > 0)
            {
                MessageBox.Show("Não é possível reativar, pois o cancelamento já foi contabilizado");
                return;
            }

            DialogResult dlgResult = DialogResult.No;

            // No reason or installment choice is asked here, unlike cancellation.
            dlgResult = MessageBox.Show("Deseja Reativar?", "Confirme a reativação", MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

            if (dlgResult == DialogResult.Yes)
            {
                int CodigoEmpresa = 0;
                int CodigoFilial = 0;
                try
                {
                    // Same company and branch columns as cancellation; unparseable cells leave 0,
                    // which then appears in the WHERE clause.
                    CodigoEmpresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
                    CodigoFilial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
                }
                catch { }

                string titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();

                this.Classe.Sessao = BelvebexConecta.Default.Sessao;

                // Sets situacao to 0, clears the cancel date and reason, restores saldo to valor
                // and records the user. Quotes in the title are doubled for the literal.
                string sqlLocal = "update crec_titulo set situacao = 0, data_cancto = null,  motivo_cancto = null, saldo = valor,  login = " + BelvebexConecta.Default.CodigoUsuario + " where empresa = " + CodigoEmpresa + " and filial = " + CodigoFilial + " and titulo = '" + titulo.Replace("'", "''") + "'";

                // Classe.DBdml reports success as a bool instead of throwing, so both outcomes are
                // handled by the if below.
                bool reg = Classe.DBdml(sqlLocal);

                if (reg == true)
                {
                    MessageBox.Show("Título reativado com sucesso");
                    // Refreshes the grid the same way as after cancellation.
                    BtConsultar_Click(null, null);
                }
                else
                    MessageBox.Show("Não foi possível reativar o título");
            }
        }

     }
}
