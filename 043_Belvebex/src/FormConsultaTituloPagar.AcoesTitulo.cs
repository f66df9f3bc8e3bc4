/*
 * Handles the actions a user can start from the payable-titles grid. Clicking certain columns
 * prints a payment form or opens the incoming invoice, the supplier credits or the title forecasts
 * in external programs, and the buttons save, cancel or reactivate the selected title. Every
 * action reads the current grid row by column position, and those positions follow the select list
 * built in PreencheTitulo (0 filial, 1 titulo, 2 situacao, 7 fornecedor, 86 empresa, 91 credito).
 * MostrarPagtos, run after each row change and each search, enables the buttons from the row's
 * situacao and reloads the detail tables through PreenchePagtosTitulo. Cancelling and reactivating
 * end by calling BtConsultar_Click, which rebuilds the grid.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using ClasseBelvebex;
using C1.Win.C1TrueDBGrid;
using System.Data.OracleClient;


namespace Belvebex
{
  public partial class FormConsultaTituloPagar : Form
  {

    /// <summary>
    /// Each region tests the grid's current column, and the four column numbers differ, so one
    /// click runs at most one action. Every action first asks for confirmation. The external
    /// launches pass the session, company and user codes from BelvebexConecta.Default as
    /// command-line arguments.
    /// </summary>
    private void c1TDBGridTitulos_RowColClick(System.Object sender, C1.Win.C1TrueDBGrid.BeforeColEditEventArgs e)
    {
      string aviso = string.Empty;
      string par;
      DialogResult result1 = DialogResult.No;
      
      string wsPath, wvPrograma, wsParametros;

      string wvTabela = "";
      string wsComando="";
      string lsPrograma = "";
      string lsLink = "";
      string lsProgramaTitulo = "";              

      #region Imprimir Ficha de Pagamentos
      // Position 17 of the select list is a.titulo_padrao, and that value becomes p_titulo_padrao
      // of report rel0624.rep. p_empresa and p_filial come from the _empresa and _filial fields,
      // which PreenchePagtosTitulo last set from the selected row.
      if (c1TDBGridTitulos.Col == 17)
      {
        result1 = MessageBox.Show("Deseja imprimir a FP? ", "Ficha de Pagamento", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
        if (result1 == DialogResult.Yes)
        {
          par = c1TDBGridTitulos[c1TDBGridTitulos.Row, 17].ToString();
          wvPrograma = "rel0624.rep";
          // The report arguments are name=value pairs separated by spaces. module points to the
          // report file under Classe.PathBelvebex(), and USERID carries StringConexao.
          wsPath = " module='" + Classe.PathBelvebex() + wvPrograma + "' " +
             "USERID='" + StringConexao + "' " +
                                          " p_empresa=" + _empresa +
                                          "  p_filial=" + _filial +
                                          "  relatorio=624" +
                                          " p_titulo_padrao=" + par + " ";
          this.Classe.GeraRelatorioReports(wsPath);
        }
      }
      #endregion Imprimir Ficha de Pagamentos

      #region Consultar nota-fiscal de entrada
      if (c1TDBGridTitulos.Col == 13)
      {
        // Position 16 is a.aviso. Only rows with a non-empty aviso offer the invoice lookup, and
        // the aviso is passed on as p_aviso.
        aviso = c1TDBGridTitulos[c1TDBGridTitulos.Row, 16].ToString();
        if (aviso.Length > 0)
        {
          result1 = MessageBox.Show("Consultar nota fiscal de entrada? ", "Nota Fiscal de Entrada", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
          if (result1 == DialogResult.Yes)
          {
            try
            {
              wsPath = "";
              wvPrograma = "";
              wsComando = "";
              // Builds a user/password@database connect string from Classe's DB fields; it is
              // placed right after the form file in the launch arguments.
              wsComando = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;
              lsPrograma = "832";

              // Reads program 832 from sist_programas, but only when all of these hold: the user's
              // access profile includes the program, its modulo_05 has a row in
              // sist_consulti_modulos, and either the contract CNPJ equals the literal in the
              // query or the program's tipo_negocio is 0 or the user's business type.
              wvTabela = "SELECT b.path, " +
                "b.titulo, to_char(b.tipo_programa)" +
                " from sist_perfil_programas a, sist_programas b, sist_consulti_modulos c, sist_usuario d " +
                "where a.programa = " + lsPrograma +
                " and a.perfil = d.perfil_acesso " +
                " and d.codigo = :usuario" +
                " and a.programa = b.codigo " +
                " and ((:cnpj = '12345678000100') " +
                " or (b.tipo_negocio = 0 or b.tipo_negocio = :negocio)) " +
                "and b.modulo_05 = c.modulo ";

              // The connection and command come from Classe, and the finally block below closes
              // and disposes them whatever the outcome.
              OracleConnection SCon = Classe.ConexaoBanco();
              OracleCommand ocmdSelect = Classe.ConexaoComando(wvTabela);
              ocmdSelect.Connection = SCon;
              ocmdSelect.CommandType = CommandType.Text;
              ocmdSelect.Parameters.AddWithValue("usuario", BelvebexConecta.Default.CodigoUsuario);
              ocmdSelect.Parameters.AddWithValue("cnpj", BelvebexConecta.Default.CnpjContrato);
              ocmdSelect.Parameters.AddWithValue("negocio", BelvebexConecta.Default.TipoNegocio);
              try
              {
                SCon.Open();
                OracleDataReader dtr = Classe.DBReader();
                dtr = ocmdSelect.ExecuteReader();
                // If several rows come back, the last one wins. If none come back, the variables
                // keep the values they were given above.
                while (dtr.Read())
                {
                  wsPath = dtr.GetString(0);
                  wvPrograma = dtr.GetString(1);
                  lsProgramaTitulo = dtr.GetString(2);
                  // PadLeft pads the code to four digits, so "832" becomes "0832" and the title
                  // reads like "<titulo> [0832]".
                  wvPrograma = wvPrograma + " [" + lsPrograma.PadLeft(4, '0') + "]";
                }
              }
              catch (Exception erro_select)
              {
                ocmdSelect.Dispose();
                SCon.Close();
                SCon.Dispose();
                MessageBox.Show(erro_select.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                // A failed lookup returns from the whole handler, so nothing is launched.
                return;
              }
              finally
              {
                ocmdSelect.Dispose();
                SCon.Close();
                SCon.Dispose();
              }

              ocmdSelect.Dispose();
              SCon.Close();
              SCon.Dispose();

              // ifrun60.exe is started by bare name, whereas the forecasts launch below prefixes
              // the application folder.
              lsLink = "ifrun60.exe";
              // The launch always opens form_transicao.fmx, and the program to show is named only
              // through P_PROGRAMA.
              wsPath = "form_transicao.fmx";
              wsParametros = Classe.PathBelvebex() + wsPath + " " + wsComando +
            " p_ip='" + Classe.EnderecoIP() + "' p_terminal='" + System.Environment.MachineName + "'" +
                                                " P_PROGRAMA=" + lsPrograma +
                                                " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa +
                                                " p_filial=" + _filial +
                                                " p_login=" + BelvebexConecta.Default.CodigoUsuario +
                                                " p_aviso=" + aviso +
                                                " p_sessao=" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao + Convert.ToChar(34);
              System.Diagnostics.Process wini = System.Diagnostics.Process.Start(lsLink, wsParametros);
            }
            catch (Exception erro)
            {
              MessageBox.Show(erro.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
          }
        }
      }
      #endregion Consultar nota-fiscal de entrada

      #region Créditos
      // This column opens the supplier credit lookup. Position 91 is the summed cpag_credito saldo
      // for the row's supplier; the offer appears only when it is above zero, and a value that
      // fails to parse counts as zero.
      if (c1TDBGridTitulos.Col == 8)
      {
        // Position 7 is a.fornecedor; it is passed on as p_fornecedor.
        string fornecedor = c1TDBGridTitulos[c1TDBGridTitulos.Row, 7].ToString();
        double creditos = 0;
        try
        {
          creditos = Convert.ToDouble(c1TDBGridTitulos[c1TDBGridTitulos.Row, 91].ToString());
        }
        catch { }
        if (creditos > 0)
        {
          result1 = MessageBox.Show("Consultar créditos com o fornecedor? ", "Créditos", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
          if (result1 == DialogResult.Yes)
          {
            try
            {
              wsPath = "";
              wvPrograma = "";
              wsComando = "";
              wsComando = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;
              // This uses the same profile and business-type lookup as the invoice region, here
              // for program 518.
              lsPrograma = "518";

              wvTabela = "SELECT b.path, " +
                "b.titulo, to_char(b.tipo_programa)" +
                " from sist_perfil_programas a, sist_programas b, sist_consulti_modulos c, sist_usuario d " +
                "where a.programa = " + lsPrograma +
                " and a.perfil = d.perfil_acesso " +
                " and d.codigo = :usuario" +
                " and a.programa = b.codigo " +
                " and ((:cnpj = '12345678000100') " +
                " or (b.tipo_negocio = 0 or b.tipo_negocio = :negocio)) " +
                "and b.modulo_05 = c.modulo ";

              OracleConnection SCon = Classe.ConexaoBanco();
              OracleCommand ocmdSelect = Classe.ConexaoComando(wvTabela);
              ocmdSelect.Connection = SCon;
              ocmdSelect.CommandType = CommandType.Text;
              ocmdSelect.Parameters.AddWithValue("usuario", BelvebexConecta.Default.CodigoUsuario);
              ocmdSelect.Parameters.AddWithValue("cnpj", BelvebexConecta.Default.CnpjContrato);
              ocmdSelect.Parameters.AddWithValue("negocio", BelvebexConecta.Default.TipoNegocio);
              try
              {
                SCon.Open();
                OracleDataReader dtr = Classe.DBReader();
                dtr = ocmdSelect.ExecuteReader();
                while (dtr.Read())
                {
                  wsPath = dtr.GetString(0);
                  wvPrograma = dtr.GetString(1);
                  lsProgramaTitulo = dtr.GetString(2);
                  wvPrograma = wvPrograma + " [" + lsPrograma.PadLeft(4, '0') + "]";
                }
              }
              catch (Exception erro_select)
              {
                ocmdSelect.Dispose();
                SCon.Close();
                SCon.Dispose();
                MessageBox.Show(erro_select.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                // As in the invoice region, a failed lookup ends the handler before anything is
                // launched.
                return;
              }
              finally
              {
                ocmdSelect.Dispose();
                SCon.Close();
                SCon.Dispose();
              }

              ocmdSelect.Dispose();
              SCon.Close();
              SCon.Dispose();

              lsLink = "ifrun60.exe";
              wsPath = "form_transicao.fmx";
              wsParametros = Classe.PathBelvebex() + wsPath + " " + wsComando +
            " p_ip='" + Classe.EnderecoIP() + "' p_terminal='" + System.Environment.MachineName + "'" +
                                                " P_PROGRAMA=" + lsPrograma +
                                                " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa +
                                                " p_filial=" + _filial +
                                                " p_login=" + BelvebexConecta.Default.CodigoUsuario +
                                                " p_fornecedor=" + fornecedor +
                                                " p_sessao=" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao + Convert.ToChar(34);
              System.Diagnostics.Process wini = System.Diagnostics.Process.Start(lsLink, wsParametros);
            }
            catch (Exception erro)
            {
              MessageBox.Show(erro.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
          }
        }
      }
      #endregion Créditos

      #region Previsões
      // This column opens the title forecasts (program 2328). Unlike the other two launches, it
      // runs the executable named in sist_programas.path from the application folder instead of
      // form_transicao.fmx.
      if (c1TDBGridTitulos.Col == 18)
      {
        string fornecedor = c1TDBGridTitulos[c1TDBGridTitulos.Row, 7].ToString();
        // Position 1 of the select list is a.titulo, and this value travels as the -x argument.
        string empresa = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();
        result1 = MessageBox.Show("Consultar previsões de titulos com o fornecedor? ", "Previsões", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
        if (result1 == DialogResult.Yes)
        {
          try
          {
            wsPath = "";
            wvPrograma = "";
            wsComando = "";
            wsComando = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;
            lsPrograma = "2328";
 
            wvTabela = "SELECT b.path, " +
              "b.titulo, to_char(b.tipo_programa)" +
              " from sist_perfil_programas a, sist_programas b, sist_consulti_modulos c, sist_usuario d " +
              "where a.programa = " + lsPrograma +
              " and a.perfil = d.perfil_acesso " +
              " and d.codigo = :usuario" +
              " and a.programa = b.codigo " +
              " and ((:cnpj = '12345678000100') " +
              " or (b.tipo_negocio = 0 or b.tipo_negocio = :negocio)) " +
              "and b.modulo_05 = c.modulo ";

            OracleConnection SCon = Classe.ConexaoBanco();
            OracleCommand ocmdSelect = Classe.ConexaoComando(wvTabela);
            ocmdSelect.Connection = SCon;
            ocmdSelect.CommandType = CommandType.Text;
            ocmdSelect.Parameters.AddWithValue("usuario", BelvebexConecta.Default.CodigoUsuario);
            ocmdSelect.Parameters.AddWithValue("cnpj", BelvebexConecta.Default.CnpjContrato);
            ocmdSelect.Parameters.AddWithValue("negocio", BelvebexConecta.Default.TipoNegocio);
            try
            {
              SCon.Open();
              OracleDataReader dtr = Classe.DBReader();
              dtr = ocmdSelect.ExecuteReader();
              while (dtr.Read())
              {
                wsPath = dtr.GetString(0);
                wvPrograma = dtr.GetString(1);
                lsProgramaTitulo = dtr.GetString(2);
                wvPrograma = wvPrograma + " [" + lsPrograma.PadLeft(4, '0') + "]";
              }
            }
            catch (Exception erro_select)
            {
              ocmdSelect.Dispose();
              SCon.Close();
              SCon.Dispose();
              MessageBox.Show(erro_select.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
              return;
            }
            finally
            {
              ocmdSelect.Dispose();
              SCon.Close();
              SCon.Dispose();
            }

            ocmdSelect.Dispose();
            SCon.Close();
            SCon.Dispose();

            // The path read from sist_programas holds the executable and its first argument,
            // separated by whitespace.
            wsParametros = wsPath;
            // Split() with no arguments splits on whitespace, so "prog.exe /m" gives the program
            // "prog.exe" and the argument "/m". With a single word, words[1] throws; the catch
            // leaves wsParamToExec empty, and the program still runs without it.
            string[] words = wsParametros.Split();
            string wsProgramaToExec = "";
            string wsParamToExec = "";
            try
            {
              wsProgramaToExec = words[0];
              wsParamToExec = words[1];
            }
            catch { }

            int wnEmpresaToExec = 0;
            int wnFilialToExec = 0;

            try
            {
              // -e and -z take the row's empresa (position 86) and filial (position 0). A parse
              // failure leaves the value not yet read at 0.
              wnEmpresaToExec = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
              wnFilialToExec = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
            }
            catch { }
            // Switch-style arguments: -s is the quoted session, -p the program code, -e and -z the
            // row's company and branch, -f and -u the logged-in branch and user, and -x the row's
            // title.
            wsComando = "-s" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao + Convert.ToChar(34) +
                " -p" + lsPrograma +
                " -e" + wnEmpresaToExec +
                " -f" + BelvebexConecta.Default.CodigoFilial +
                " -u" + BelvebexConecta.Default.CodigoUsuario +
                " -x" + empresa +
                " -z" + wnFilialToExec;

            try
            {
              // Solução para rodar programas da pasta executáveis
              String parDir = Application.StartupPath + System.IO.Path.DirectorySeparatorChar;

              // Any failure to start, such as a missing file, is reported as the program not being
              // found on the operating system.
              System.Diagnostics.Process wini = System.Diagnostics.Process.Start(parDir + wsProgramaToExec, wsParamToExec + " " + wsComando);
            }
            catch
            {
              MessageBox.Show("O programa " + lsPrograma + " " + wsProgramaToExec + " não foi encontrado no sistema operacional");
            }
          }
          catch (Exception erro)
          {
            MessageBox.Show(erro.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
          }
        }
      }
      #endregion Previsões
    }
    /// <summary>
    /// Refreshes valorTitulo and the cancel and reactivate controls for the current row, then
    /// reloads its detail tables. Situacao (position 2) decides the state: below 10, e.g. 0, the
    /// motive box is editable and only cancel is enabled; from 10 to 19, e.g. 11, neither button is
    /// enabled; from 20 on, only reactivate is enabled. If situacao can't be read, both buttons
    /// stay disabled.
    /// </summary>
    private void MostrarPagtos()
    {
      try
      {
        // Position 8 is the converted a.valor; an empty or unreadable cell gives 0.
        valorTitulo = Convert.ToDouble(c1TDBGridTitulos[c1TDBGridTitulos.Row, 8].ToString());
      }
      catch
      {
        valorTitulo = 0;
      }
      BtCancelar.Enabled = false;
      BtReativar.Enabled = false;
      try
      {
        if (Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 2].ToString()) >= 10)
        {
          TxtMotivoCancto.ReadOnly = true;
          BtCancelar.Enabled = false;
          if (Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 2].ToString()) >= 20)
          {
            BtReativar.Enabled = true;
          }
        }
        else
        {
          TxtMotivoCancto.ReadOnly = false;
          BtCancelar.Enabled = true;
          BtReativar.Enabled = false;
        }
      }
      catch { }

      try
      {
        ds.Tables[("TitulosPagto")].Clear();
      }
      catch { }
      try
      {
        // Passes the filial (position 0) and titulo (position 1) of the current row. An exception
        // while reading the row, as on an empty grid, is swallowed.
        this.PreenchePagtosTitulo(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString(), c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString());
      }
      catch { }
    }

    /// <summary>
    /// Asks with No as the default button and refreshes valorTitulo from position 8, using zero if
    /// that cell can't be read. Success is reported only when Gravar returns true, and any
    /// exception is shown in full.
    /// </summary>
    private void BtGravar_Click(object sender, EventArgs e)
    {
      bool retorno = true;
      try
      {
        DialogResult result1 = DialogResult.No;
        result1 = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
        if (result1 == DialogResult.Yes)
        {
          try
          {
            valorTitulo = Convert.ToDouble(c1TDBGridTitulos[c1TDBGridTitulos.Row, 8].ToString());
          }
          catch
          {
            valorTitulo = 0;
          }
          retorno = this.Gravar();
          if (retorno)
          {
            MessageBox.Show("Cadastro salvo com sucesso");
          }
        }
      }
      catch (Exception erro)
      {
        MessageBox.Show(erro.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
      }
    }


    /// <summary>
    /// Cancels the selected title through the stored procedure p_cpag_cancela_titulo, then offers
    /// to release the romaneios and commissions tied to it. The steps run in this order: user
    /// parameter 143, a non-empty motive, confirmation, choice of scope, the procedure call with a
    /// grid refresh, then the two follow-ups. Each follow-up counts its rows first and asks only
    /// when some exist.
    /// </summary>
    private void BtCancelar_Click(object sender, EventArgs e)
    {
      string liberacao = "S";
      string pesquisa;
      try
      {
        // The lookup uses user parameter 143 with default 'S'. Only an explicit 'N' blocks, and a
        // failed lookup is treated as 'S'.
        pesquisa = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 143, 'S') from dual";
        liberacao = Classe.DBRetornaValor(pesquisa);
      }
      catch
      {
        liberacao = "S";
      }
      if (liberacao == "N")
      {
        MessageBox.Show("Você não possui permissão para cancelar títulos.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);
        return;
      }
      if (TxtMotivoCancto.Text.Length == 0)
      {
        MessageBox.Show("Favor informar o motivo do cancelamento");
        return;
      }
      DialogResult result1 = DialogResult.No;
      result1 = MessageBox.Show("Deseja cancelar?", "Confirme o cancelamento", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
      if (result1 == DialogResult.Yes)
      {
        int cancelar = 0;

        result1 = DialogResult.No;
        result1 = MessageBox.Show("Deseja cancelar todas as parcelas em aberto do título padrão(da mesma nota/pedido)?", "Cancelar títulos da mesma nota", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
        if (result1 == DialogResult.Yes)
        {
          // 1 asks the procedure to cancel every open installment that shares the title's
          // titulo_padrao; 2 cancels only this title. The prompt defaults to No, which gives 2.
          cancelar = 1;
        }
        else
        {
          cancelar = 2;
        }

        int empresa = 0;
        int filial = 0;

        try
        {
          // The company comes from position 86 and the branch from position 0; if either can't be
          // parsed, it is sent as 0.
          empresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
          filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
        }
        catch { }
        string titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();

        Classe.Sessao = BelvebexConecta.Default.Sessao;
        OracleConnection wCon = Classe.ConexaoBanco();
        OracleCommand orclcmd = Classe.ConexaoComando("p_cpag_cancela_titulo");
        orclcmd.Connection = wCon;
        orclcmd.CommandType = CommandType.StoredProcedure;
        orclcmd.Parameters.Add("p_empresa", OracleType.Number, 20).Value = empresa;
        orclcmd.Parameters.Add("p_filial", OracleType.Number, 20).Value = filial;
        orclcmd.Parameters.Add("p_motivo_cancto", OracleType.VarChar, 2000).Value = TxtMotivoCancto.Text;
        orclcmd.Parameters.Add("p_login", OracleType.Number, 5).Value = BelvebexConecta.Default.CodigoUsuario;
        orclcmd.Parameters.Add("p_titulo", OracleType.VarChar, 20).Value = titulo;
        orclcmd.Parameters.Add("p_cancelar", OracleType.Number, 2).Value = cancelar;
        try
        {
          // Gravar runs before the procedure. If it throws, the catch reports the error and the
          // procedure is not called.
          Gravar();
          wCon.Open();
          orclcmd.ExecuteNonQuery();
          wCon.Close();
          MessageBox.Show("Título cancelado com sucesso");
          // empresa, filial and titulo are locals captured before this refresh, so the follow-up
          // queries still target the cancelled title even if the refresh changes the current row.
          BtConsultar_Click(null, null);
          
          
        }
        catch (Exception erro)
        {
          orclcmd.Dispose();
          wCon.Close();
          wCon.Dispose();
          MessageBox.Show(erro.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
          // A failed cancellation stops here, so neither the romaneio prompt nor the commission
          // prompt appears.
          return;
        }
        finally
        {
          orclcmd.Dispose();
        }

        string tituloRomaneio = string.Empty;


        // romaneios
        string query = "";
        // Reads the cancelled title's titulo_padrao. If several rows match, the last one wins.
        // Errors are shown, and execution continues.
        query = "select titulo_padrao from cpag_titulo where empresa = " + empresa + " and filial = " + filial + " and titulo = :titulo";
        wCon = Classe.ConexaoBanco();
        orclcmd = Classe.ConexaoComando(query);
        orclcmd.Connection = wCon;
        orclcmd.CommandType = CommandType.Text;
        orclcmd.Parameters.AddWithValue("titulo", titulo);
        try
        {
          wCon.Open();
          OracleDataReader dtr = Classe.DBReader();
          dtr = orclcmd.ExecuteReader();
          while (dtr.Read())
          {
            tituloRomaneio = dtr["titulo_padrao"].ToString();
          }
        }
        catch (Exception erro)
        {
          MessageBox.Show("Erro: " + erro);
          orclcmd.Dispose();
          wCon.Dispose();
          wCon.Close();
        }
        orclcmd.Dispose();
        wCon.Dispose();
        wCon.Close();

        int nrReg = 0;
        // Counts the romaneios still linked to that titulo_padrao. The prompt below appears only
        // for a positive count, and a failed count leaves nrReg at 0.
        query = "select count(*) numero from coml_romaneio_entrada where empresa = " + empresa + " and filial = " + filial + " and titulo_padrao = :titulo_padrao";
        wCon = Classe.ConexaoBanco();
        orclcmd = Classe.ConexaoComando(query);
        orclcmd.Connection = wCon;
        orclcmd.CommandType = CommandType.Text;
        orclcmd.Parameters.AddWithValue("titulo_padrao", tituloRomaneio);
        try
        {
          wCon.Open();
          OracleDataReader dtr = Classe.DBReader();
          dtr = orclcmd.ExecuteReader();
          while (dtr.Read())
          {
            nrReg = Convert.ToInt32(dtr["numero"].ToString());
          }
        }
        catch (Exception erro)
        {
          MessageBox.Show("Erro: " + erro);
          orclcmd.Dispose();
          wCon.Dispose();
          wCon.Close();
        }
        orclcmd.Dispose();
        wCon.Dispose();
        wCon.Close();

        if (nrReg > 0)
        {
          result1 = DialogResult.No;
          result1 = MessageBox.Show("Deseja reativar os Romaneios do título padrão(da mesma nota/pedido)?", "Reativar romaneios", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
          if (result1 == DialogResult.Yes)
          {
            wCon = Classe.ConexaoBanco();
            // Clearing titulo_padrao detaches every matching romaneio of this company and branch.
            // If the update fails, the handler returns and the commission step is skipped.
            orclcmd = Classe.ConexaoComando("update coml_romaneio_entrada set titulo_padrao = null where empresa = " + empresa + " and filial = " + filial + " and titulo_padrao = :titulo_padrao");
            try
            {
              orclcmd.Connection = wCon;
              orclcmd.CommandType = CommandType.Text;
              orclcmd.Parameters.AddWithValue("titulo_padrao", tituloRomaneio);
              wCon.Open();
              orclcmd.ExecuteNonQuery();
              wCon.Close();
              MessageBox.Show("Romaneio reaberto com sucesso");
            }
            catch (Exception erro)
            {
              MessageBox.Show("Erro: " + erro);
              orclcmd.Dispose();
              wCon.Dispose();
              wCon.Close();
              return;
            }
            orclcmd.Dispose();
            wCon.Dispose();
            wCon.Close();

          }
        }

        // comissões
        nrReg = 0;
        // Commissions are linked by the title itself through titulo_comissao, not by
        // titulo_padrao.
        query = "select count(*) numero from coml_pedido where empresa = " + empresa + " and filial = " + filial + " and titulo_comissao = :titulo";
        wCon = Classe.ConexaoBanco();
        orclcmd = Classe.ConexaoComando(query);
        orclcmd.Connection = wCon;
        orclcmd.CommandType = CommandType.Text;
        orclcmd.Parameters.AddWithValue("titulo", titulo);
        try
        {
          wCon.Open();
          OracleDataReader dtr = Classe.DBReader();
          dtr = orclcmd.ExecuteReader();
          while (dtr.Read())
          {
            nrReg = Convert.ToInt32(dtr["numero"].ToString());
          }
        }
        catch (Exception erro)
        {
          MessageBox.Show("Erro: " + erro);
          orclcmd.Dispose();
          wCon.Dispose();
          wCon.Close();
        }
        orclcmd.Dispose();
        wCon.Dispose();
        wCon.Close();

        if (nrReg > 0)
        {
          result1 = DialogResult.No;
          result1 = MessageBox.Show("Deseja reativar as comissões do título (da mesma nota/pedido)?", "Reativar comissões", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
          if (result1 == DialogResult.Yes)
          {
            wCon = Classe.ConexaoBanco();
            // Clears both the settlement date and the title link on the matching orders of this
            // company and branch.
            orclcmd = Classe.ConexaoComando("update coml_pedido set data_acerto_comissao = null, titulo_comissao = null where empresa = " + empresa + " and filial = " + filial + " and titulo_comissao = :titulo");
            try
            {
              orclcmd.Connection = wCon;
              orclcmd.CommandType = CommandType.Text;
              orclcmd.Parameters.AddWithValue("titulo", titulo);
              wCon.Open();
              orclcmd.ExecuteNonQuery();
              wCon.Close();
              MessageBox.Show("Comissão reaberta com sucesso");
            }
            catch (Exception erro)
            {
              MessageBox.Show("Erro: " + erro);
              orclcmd.Dispose();
              wCon.Dispose();
              wCon.Close();
              return;
            }
            orclcmd.Dispose();
            wCon.Dispose();
            wCon.Close();
          }
        }
      }
    }

    /// <summary>
    /// Reactivates a cancelled title with a direct update. Position 52 of the select list is
    /// a.lote_cancto, and a non-empty value blocks reactivation.
    /// </summary>
    private void BtReativar_Click(object sender, EventArgs e)
    {
      if (c1TDBGridTitulos[c1TDBGridTitulos.Row, 52].ToString().Length > 0)
      {
        MessageBox.Show("Não é possível reativar, pois o cancelamento já foi contabilizado");
        return;
      }
      DialogResult result1 = DialogResult.No;
      // The confirmation defaults to Yes.
      result1 = MessageBox.Show("Deseja Reativar?", "Confirme a reativação", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
      if (result1 == DialogResult.Yes)
      {
        int empresa = 0;
        int filial = 0;

        try
        {
          empresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
          filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
        }
        catch { }
        string titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();

        Classe.Sessao = BelvebexConecta.Default.Sessao;
        // Sets situacao back to 0, clears the cancellation date and motive, restores saldo to the
        // full valor and records the user in login. Single quotes in the title text are doubled,
        // and empresa and filial are integers, 0 if unreadable.
        string sql = "update cpag_titulo set situacao = 0, data_cancto = null,  motivo_cancto = null, saldo = valor,  login = " + BelvebexConecta.Default.CodigoUsuario +
          " where empresa = " + empresa + " and filial = " + filial + " and titulo = '" + titulo.Replace("'", "''") + "'";
        // Classe.DBdml reports the outcome as a bool, and the grid is reloaded only when it is
        // true.
        bool retorno = Classe.DBdml(sql);
        if (retorno)
        {
          MessageBox.Show("Título reativado com sucesso");
          BtConsultar_Click(null, null);
        }
        else
        {
          MessageBox.Show("Não foi possível reativar o título");

        }
      }
    }
  }
}
