using ClasseBelvebex;
using System.Data.OracleClient;
using System;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using System.Diagnostics;

namespace Belvebex
{
public partial class Belvebex {
  #region BACKGROUNDWORKER

    /// <summary>
    /// Runs on a BackgroundWorker thread, yet MessageBox.Show is called from here. For each branch
    /// whose parameter 1240 is 'S', it fetches orders through buscar_pedidos_monetizze. The
    /// branch's sincroniza_SALES flag is held at 'N' for the duration of the fetch.
    /// </summary>
    private void bwmonetizze_DoWork(object sender, DoWorkEventArgs e)
    {
        string filial = "";
        string strSQLBanco = "select to_char(filial) from sist_parametro_item " +
                                        " where empresa = " + BelvebexConecta.Default.CodigoEmpresa +
                                        " and campo = 1240 " +
                                        " and valor = 'S'";

        OracleConnection conexao = Classe.ConexaoBanco();
        OracleCommand conexaoDbComandOracle = Classe.ConexaoComando(strSQLBanco);
        conexaoDbComandOracle.Connection = conexao;
        conexaoDbComandOracle.CommandType = CommandType.Text;

        try
        {
            conexao.Open();
            OracleDataReader conexaoOracleDataReader = Classe.DBReader();
            conexaoOracleDataReader = conexaoDbComandOracle.ExecuteReader();
            while (conexaoOracleDataReader.Read())
            {
                filial = conexaoOracleDataReader.GetString(0);

                // A null flag counts as 'S', so a branch that has never been flagged is treated as
                // free to sync. A value of 'N' means a sync is under way and the branch is
                // skipped.
                string sincroniza_SALES = Classe.DBRetornaValor("select nvl(sincroniza_SALES, 'S') from sist_empresa where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + filial);
                if (sincroniza_SALES == "S")
                {
                    // The flag is cleared before fetching, so any other process that checks
                    // sincroniza_SALES will skip this branch until it is set back to 'S' below.
                    BelvebexConecta.Default.strSQL = " Update sist_empresa set sincroniza_SALES = 'N' " +
                                            " where empresa = " + BelvebexConecta.Default.CodigoEmpresa +
                                            " and filial = " + filial;
                    if (!Classe.DBdml(BelvebexConecta.Default.strSQL))
                    {
                        MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                        // Returning here ends the loop. The remaining branches are not processed,
                        // and ReportProgress(100) is never reached.
                        return;
                    }
                    
                    // When ambiente_SALES is null it defaults to 'T'. The same value is stored in
                    // FormSales.ambiente and passed to ambiente_urls.
                    string ambiente_SALES = Classe.DBRetornaValor("select nvl(ambiente_SALES, 'T') from sist_empresa where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + filial);

                    FormSales._empresa = BelvebexConecta.Default.CodigoEmpresa;
                    // filial arrives as text from to_char(filial), so it must convert to an Int32.
                    // Otherwise the catch below shows the exception and the branch keeps its 'N'
                    // flag.
                    FormSales._filial = Convert.ToInt32(filial);
                    FormSales._usuario = Convert.ToInt32(BelvebexConecta.Default.CodigoUsuario);
                    FormSales.cnpj_empresa = cnpj_empresa;
                    FormSales.Sessao = BelvebexConecta.Default.Sessao;
                    FormSales.Classe.Sessao = BelvebexConecta.Default.Sessao;
                    FormSales.ambiente = ambiente_SALES;
                    // ambiente_urls and the fields set above are assigned before
                    // buscar_pedidos_monetizze. They are shared FormSales state, and that call
                    // runs with whatever values they hold at that point.
#if FORMSALES
                    try
                    {
                        FormSales.ambiente_urls(ambiente_SALES);
                        FormSales.buscar_pedidos_monetizze();
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    }
#endif

                    // This step sets the flag back so the next run will pick up the branch, also
                    // after a fetch that failed, whose error is shown above.
                    BelvebexConecta.Default.strSQL = " Update sist_empresa set sincroniza_SALES = 'S' " +
                                            " where empresa = " + BelvebexConecta.Default.CodigoEmpresa +
                                            " and filial = " + filial;
                    if (!Classe.DBdml(BelvebexConecta.Default.strSQL))
                    {
                        MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                        return;
                    }
                }
            }
        }
        catch (Exception ex)
        {
            conexaoDbComandOracle.Dispose();
            conexao.Close();
            conexao.Dispose();
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            return;
        }
        finally
        {
            conexaoDbComandOracle.Dispose();
            conexao.Close();
            conexao.Dispose();
        }

        conexaoDbComandOracle.Dispose();
        conexao.Close();
        conexao.Dispose();

        bwmonetizze.ReportProgress(100);
    }

        /// <summary>
        /// The purchasing module is launched only when the current branch has a non-empty
        /// token_focus. Each tick with a token starts a new process.
        /// </summary>
        private void timerCienciaFocus_Tick(object sender, EventArgs e)
        {
            string token_ciencia = Classe.DBRetornaValor("Select token_focus from sist_empresa where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + BelvebexConecta.Default.CodigoFilial);
            if (token_ciencia.Length > 0)
            {
                try
                {
                    System.Diagnostics.Process exec_compras = new System.Diagnostics.Process();

                    exec_compras.StartInfo.FileName = System.IO.Path.Combine(Application.StartupPath, "BelvebexCompras.exe");
                    char d = '"';
                    // The session is wrapped in double quotes so it can hold spaces as a single
                    // argument. The result has the form -s"<session>" -u<user> -e<company>
                    // -f<branch> -m1.
                    exec_compras.StartInfo.Arguments = "-s" + d + BelvebexConecta.Default.Sessao + d + " -u" + BelvebexConecta.Default.CodigoUsuario + " -e" + BelvebexConecta.Default.CodigoEmpresa + " -f" + BelvebexConecta.Default.CodigoFilial + " -m1";
                    // Failures to start the process, such as the executable not being found, are
                    // silently ignored.
                    exec_compras.Start();
                }
                catch { }
            }
        }


        /// <summary>
        /// The first tick terminates the whole process with exit code 0 straight away. Forms are
        /// not closed and no cleanup runs.
        /// </summary>
        private void timerLicenca_Tick(object sender, EventArgs e)
        {
                Environment.Exit(0);
        }

    private void timerPedidoLojaIntegrada_Tick(object sender, EventArgs e)
    {
        // The timer is switched off so that a tick cannot call RunWorkerAsync while the worker is
        // busy, which would throw. bwLojaIntegrada_RunWorkerCompleted turns it back on.
        timerPedidoLojaIntegrada.Enabled = false;

        string strSQL = "select to_char(nvl(replica_sales, 'N')) from sist_usuario where codigo = " + BelvebexConecta.Default.CodigoUsuario;
        string replica_sales = Classe.DBRetornaValor(strSQL);
        
        // Only users whose replica_sales is 'S' run the fetch, and a null value counts as 'N'. For
        // any other user the timer stays off, because RunWorkerCompleted never fires to re-enable
        // it.
        if (replica_sales == "S")
        {
            bwLojaIntegrada.RunWorkerAsync();
        }
    }

    /// <summary>
    /// This mirrors bwmonetizze_DoWork, but selects branches through parameter 1242 and calls
    /// buscar_pedidos_lojaintegrada. It uses the same sincroniza_SALES flag, so it and the other
    /// worker cannot fetch for the same branch at the same moment.
    /// </summary>
    private void bwLojaIntegrada_DoWork(object sender, DoWorkEventArgs e)
    {
        string filial = "";
        string strSQLBanco = "select to_char(filial) from sist_parametro_item " +
                                        " where empresa = " + BelvebexConecta.Default.CodigoEmpresa +
                                        " and campo = 1242 " +
                                        " and valor = 'S'";

        OracleConnection conexao = Classe.ConexaoBanco();
        OracleCommand conexaoDbComandOracle = Classe.ConexaoComando(strSQLBanco);
        conexaoDbComandOracle.Connection = conexao;
        conexaoDbComandOracle.CommandType = CommandType.Text;

        try
        {
            conexao.Open();
            OracleDataReader conexaoOracleDataReader = Classe.DBReader();
            conexaoOracleDataReader = conexaoDbComandOracle.ExecuteReader();
            while (conexaoOracleDataReader.Read())
            {
                filial = conexaoOracleDataReader.GetString(0);

                string sincroniza_SALES = Classe.DBRetornaValor("select nvl(sincroniza_SALES, 'S') from sist_empresa where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + filial);
                if (sincroniza_SALES == "S")
                {
                    BelvebexConecta.Default.strSQL = " Update sist_empresa set sincroniza_SALES = 'N' " +
                                            " where empresa = " + BelvebexConecta.Default.CodigoEmpresa +
                                            " and filial = " + filial;
                    if (!Classe.DBdml(BelvebexConecta.Default.strSQL))
                    {
                        MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                        return;
                    }

                    string ambiente_SALES = Classe.DBRetornaValor("select nvl(ambiente_SALES, 'T') from sist_empresa where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + filial);

                    FormSales._empresa = BelvebexConecta.Default.CodigoEmpresa;
                    FormSales._filial = Convert.ToInt32(filial);
                    FormSales._usuario = Convert.ToInt32(BelvebexConecta.Default.CodigoUsuario);
                    FormSales.cnpj_empresa = cnpj_empresa;
                    FormSales.Sessao = BelvebexConecta.Default.Sessao;
                    FormSales.Classe.Sessao = BelvebexConecta.Default.Sessao;
                    FormSales.ambiente = ambiente_SALES;
#if FORMSALES
                    try
                    {
                        FormSales.ambiente_urls(ambiente_SALES);
                        FormSales.buscar_pedidos_lojaintegrada();
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    }
#endif

                    BelvebexConecta.Default.strSQL = " Update sist_empresa set sincroniza_SALES = 'S' " +
                                            " where empresa = " + BelvebexConecta.Default.CodigoEmpresa +
                                            " and filial = " + filial;
                    if (!Classe.DBdml(BelvebexConecta.Default.strSQL))
                    {
                        MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                        return;
                    }
                }
            }
        }
        catch (Exception ex)
        {
            conexaoDbComandOracle.Dispose();
            conexao.Close();
            conexao.Dispose();
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            return;
        }
        finally
        {
            conexaoDbComandOracle.Dispose();
            conexao.Close();
            conexao.Dispose();
        }

        conexaoDbComandOracle.Dispose();
        conexao.Close();
        conexao.Dispose();

        bwLojaIntegrada.ReportProgress(100);
    }

    /// <summary>
    /// Re-enabling the timer here is the only thing that resumes polling. It fires after every exit
    /// from DoWork, including the early returns.
    /// </summary>
    private void bwLojaIntegrada_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
    {
        timerPedidoLojaIntegrada.Enabled = true;
    }
    #endregion

}
}
