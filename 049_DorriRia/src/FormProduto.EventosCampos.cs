/*
 * Event handlers for a product form that move focus between tabs, keep weight averages up to date,
 * check typed codes against Oracle tables and run product-level actions. Most database access goes
 * through the static Classe helpers: DBRetornaValor for single-value lookups, and
 * ConexaoBanco/ConexaoComando for commands the form opens and closes itself. The form fields
 * _empresa, _usuario and _filial are shared by the queries and by the external program launch, and
 * Classe.Sessao carries the session into that launch. Most lookup failures are caught and ignored,
 * so a bad value or query leaves the form unchanged instead of raising an error.
 */
using System;
using System.Data;
using System.Windows.Forms;
using System.Data.OracleClient;
using C1.Win.C1TrueDBGrid;


using ClasseBelvebex;

namespace DorriRia
{
    /// <summary>
    /// Summary description for FormProduto.
    /// </summary>

    public partial class FormProduto : System.Windows.Forms.Form
    {
        /// <summary>
        /// Turns off the three tab panels together; HabilitaPainel turns the same three panels back
        /// on.
        /// </summary>
        private void DesabilitaPainel()
        {
            painelGuiaInformacoes.Enabled = false;
            painelGuiaEstoque.Enabled = false;
            painelGuiaPCP.Enabled = false;

        }

        private void HabilitaPainel()
        {
            painelGuiaInformacoes.Enabled = true;
            painelGuiaEstoque.Enabled = true;
            painelGuiaPCP.Enabled = true;
        }

        /// <summary>
        /// Disposes the form once it has closed; any exception thrown by Dispose is swallowed, so
        /// closing never raises an error from here.
        /// </summary>
        public void FormProduto_FormClosed(object sender, FormClosedEventArgs e)
        {
            try
            {
                this.Dispose();
            }
            catch
            {

            }
        }

        /// <summary>
        /// Enter or Tab in the factor field goes straight to the stock tab and its first checkbox,
        /// instead of following the normal focus order.
        /// </summary>
        private void prodFatorGuiaBasica_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return || e.KeyCode == Keys.Tab)
            {
                TabGuias.SelectedTab = GuiaEstoqueArmazenagem;
                cbControlaEstoque.Focus();
            }
        }

        /// <summary>
        /// Jumps to the stock tab only when prodPesoLiquido is hidden; when it is visible, the key
        /// is left to the normal focus order.
        /// </summary>
        private void cbAtivo_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return || e.KeyCode == Keys.Tab)
            {
                if (prodPesoLiquido.Visible == false)
                {
                    TabGuias.SelectedTab = GuiaEstoqueArmazenagem;
                    cbControlaEstoque.Focus();
                }
            }

        }

        /// <summary>
        /// Enter or Tab on the negative-stock field moves on to the PCP tab and focuses the
        /// revision field.
        /// </summary>
        private void prodEstoqueNegativo_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return || e.KeyCode == Keys.Tab)
            {
                TabGuias.SelectedTab = GuiaPCP;
                prodRevisao.Focus();
            }
        }

        /// <summary>
        /// Same jump to the stock tab, but only when prodFatorGuiaBasica is hidden.
        /// </summary>
        private void prodPesoLiquido_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return || e.KeyCode == Keys.Tab)
            {
                if (prodFatorGuiaBasica.Visible == false)
                {
                    TabGuias.SelectedTab = GuiaEstoqueArmazenagem;
                    cbControlaEstoque.Focus();
                }
            }
        }

        /// <summary>
        /// Sets the culture used by the C1 input control to two decimal digits.
        /// </summary>
        private void prodEspessuraGuiaBasica_CultureInfoSetup(object sender, C1.Win.C1Input.CultureInfoSetupEventArgs e)
        {
            System.Globalization.CultureInfo myInfo = e.CultureInfo;
            myInfo.NumberFormat.NumberDecimalDigits = 2;
        }

        /// <summary>
        /// Averages up to three raw weights into prodPesoBruto and up to three machined weights
        /// into prodPesoLiquido, counting only non-zero entries. Example: raw fields 10, blank, 20
        /// give i = 2 and (10 + 0 + 20) / 2 = 15. A negative entry is non-zero, so it is counted as
        /// well.
        /// </summary>
        private void CalculaMediaPeso()
        {
            double dblprodRealBruto1 = 0;
            double doubleprodRealBruto2 = 0;
            double dblprodRealBruto3 = 0;
            double doublprodRealUsinado1 = 0;
            double doubleprodRealUsinado2 = 0;
            double doubleprodRealUsinado3 = 0;
            double doubleBruto = 0;
            double doubleLiquido = 0;
            int i = 0;
            int j = 0;
            // Text that is empty or will not parse under the current culture becomes 0, and the
            // count below then treats it as a missing entry.
            try
            {
                dblprodRealBruto1 = Convert.ToDouble(prodRealBruto1.Text.ToString());
            }
            catch
            {
                dblprodRealBruto1 = 0;
            }

            try
            {
                doubleprodRealBruto2 = Convert.ToDouble(prodRealBruto2.Text.ToString());
            }
            catch
            {
                doubleprodRealBruto2 = 0;
            }

            try
            {
                dblprodRealBruto3 = Convert.ToDouble(prodRealBruto3.Text.ToString());
            }
            catch
            {
                dblprodRealBruto3 = 0;
            }
            try
            {
                doublprodRealUsinado1 = Convert.ToDouble(prodRealUsinado1.Text.ToString());
            }
            catch
            {
                doublprodRealUsinado1 = 0;
            }
            try
            {
                doubleprodRealUsinado2 = Convert.ToDouble(prodRealUsinado2.Text.ToString());
            }
            catch
            {
                doubleprodRealUsinado2 = 0;
            }

            try
            {
                doubleprodRealUsinado3 = Convert.ToDouble(prodRealUsinado3.Text.ToString());
            }
            catch
            {
                doubleprodRealUsinado3 = 0;
            }

            // i and j count the non-zero raw and machined entries, so blank fields do not pull the
            // averages down.
            if (dblprodRealBruto1 != 0) { i++; }
            if (doubleprodRealBruto2 != 0) { i++; }
            if (dblprodRealBruto3 != 0) { i++; }

            if (doublprodRealUsinado1 != 0) { j++; }
            if (doubleprodRealUsinado2 != 0) { j++; }
            if (doubleprodRealUsinado3 != 0) { j++; }

            // When every entry is zero, the divisor becomes 1 to avoid dividing by zero, and the
            // average comes out as 0.
            if (i == 0) { i = 1; }
            if (j == 0) { j = 1; }

            doubleBruto = (dblprodRealBruto1 + doubleprodRealBruto2 + dblprodRealBruto3) / i;
            doubleLiquido = (doublprodRealUsinado1 + doubleprodRealUsinado2 + doubleprodRealUsinado3) / j;
            // Rounds half away from zero to two decimals: 2.125 becomes 2.13, not the banker's
            // 2.12. The result is formatted with the current culture.
            prodPesoBruto.Text = Math.Round(doubleBruto, 2, MidpointRounding.AwayFromZero).ToString();
            prodPesoLiquido.Text = Math.Round(doubleLiquido, 2, MidpointRounding.AwayFromZero).ToString();

        }

        /// <summary>
        /// All six weight fields recompute both averages on Validating, and none of them sets
        /// e.Cancel, so focus is never held back.
        /// </summary>
        private void prodRealBruto1_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            CalculaMediaPeso();

        }

        private void prodRealBruto2_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            CalculaMediaPeso();

        }

        private void prodRealBruto3_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            CalculaMediaPeso();
        }

        private void prodRealUsinado1_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            CalculaMediaPeso();
        }

        private void prodRealUsinado2_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            CalculaMediaPeso();

        }

        private void prodRealUsinado3_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            CalculaMediaPeso();
        }

        /// <summary>
        /// Tries to open the file path stored in column 2 of the current certificate row with the
        /// shell. If that throws, for example when the cell is empty or the path cannot be opened,
        /// a file dialog lets the user choose a file instead.
        /// </summary>
        private void c1TDBGridEngeProdutoCertificado_ButtonClick(object sender, EventArgs e)
        {

            try
            {
                System.Diagnostics.Process.Start(c1TDBGridEngeProdutoCertificado[c1TDBGridEngeProdutoCertificado.Row, 2].ToString());
                return;
            }
            catch
            {

                try
                {
                    DialogoBox.FileName = c1TDBGridEngeProdutoCertificado[c1TDBGridEngeProdutoCertificado.Row, 2].ToString();
                }
                catch
                {
                }

                DialogoBox.FileName = "";
                DialogoBox.Filter = "Todos Arquivos |*.*";
                DialogoBox.ShowDialog();

                // The dialog starts with an empty FileName, so cancelling leaves it empty and the
                // cell is left unchanged; only a chosen file is written back to column 2.
                if (DialogoBox.FileName.ToString().Length > 1)
                {
                    c1TDBGridEngeProdutoCertificado[c1TDBGridEngeProdutoCertificado.Row, 2] = DialogoBox.FileName.ToString();
                }
            }
        }


        /// <summary>
        /// Runs StrSql and binds the result to pCombo. pChave names the value column and pDescricao
        /// the display column. The layout code that follows expects at least two result columns,
        /// with the key first.
        /// </summary>
        public void PreencherC1Combo(C1.Win.C1List.C1Combo pCombo, string pChave, string pDescricao, string StrSql)
        {
            OracleConnection con = new OracleConnection();
            OracleCommand cmd;

            con = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(StrSql);
            cmd.Connection = con;
            cmd.CommandType = CommandType.Text;

            try
            {
                con.Open();

                OracleDataAdapter da = Classe.DBDataAdapter(cmd);
                DataTable dt = new DataTable();
                da.Fill(dt);
                // ValueMember and DisplayMember are set before DataSource, so the combo binds with
                // the right columns as soon as the table is attached.
                pCombo.ValueMember = pChave.ToString();
                pCombo.DisplayMember = pDescricao.ToString();
                pCombo.DataSource = dt;
            }
            catch (Exception ex)
            {
                // Query errors are shown to the user and not rethrown; the finally block and the
                // layout steps after it still run.
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                // Closes and disposes the connection and the command whether the fill succeeded or
                // not.
                con.Close();
                con.Dispose();
                cmd.Dispose();
            }

            // Hides the code column and widens the name column. With ExtendRightColumn set, the
            // name column fills the 450-pixel dropdown, which shows up to 15 rows.
            pCombo.Splits[0].DisplayColumns[0].Width = 80;
            pCombo.Splits[0].DisplayColumns[0].Visible = false;
            pCombo.Splits[0].DisplayColumns[1].Width = 350;
            pCombo.Columns[0].Caption = "Código";
            pCombo.Columns[1].Caption = "Nome";
            pCombo.DropDownWidth = 450;
            pCombo.DropdownPosition = C1.Win.C1List.DropdownPositionEnum.LeftDown;
            pCombo.ExtendRightColumn = true;
            pCombo.MaxDropDownItems = 15;
        }

        /// <summary>
        /// Runs on every change to the barcode text. It looks for another product of the same
        /// company that already has this barcode. The current product code is excluded so a product
        /// never clashes with itself, and rownum = 1 stops at the first match. Single quotes are
        /// doubled so they cannot end the SQL literals. A message appears for each keystroke while
        /// a match exists.
        /// </summary>
        private void prodCodigoBarrasEAN13_TextChanged(object sender, EventArgs e)
        {
            try
            {
                string sqlStr1;
                string vRetorno;

                sqlStr1 = "select codigo from enge_produto_mestre "
                            + " where empresa = " + _empresa
                            + " and codigo_barra = '" + prodCodigoBarrasEAN13.Text.Replace("'", "''") + "' "
                            + " and codigo <> '" + prodCodigo.Text.Replace("'", "''") + "' and rownum = 1";
                vRetorno = Classe.DBRetornaValor(sqlStr1);
                if (vRetorno.Length > 0)
                {
                    MessageBox.Show("Código de barras já informado no produto: " + vRetorno);
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// The lookup starts once four or more characters are typed. Convert.ToInt64 throws on
        /// non-numeric text, and the empty catch then skips the check silently. If the code is
        /// missing from fisc_nat_operacao, the user is warned and focus returns to the field.
        /// </summary>
        private void prodCfopVenda_TextChanged(object sender, EventArgs e)
        {
            if (prodCfopVenda.TextLength>=4)
            {
                string strSql;
                string retornoDBStr;
                try
                {
                    strSql = "select to_char(codigo) from fisc_nat_operacao "
                                + " where codigo = " + Convert.ToInt64(prodCfopVenda.Text) + " and rownum = 1";
                    retornoDBStr = Classe.DBRetornaValor(strSql);
                    if (retornoDBStr.Length == 0)
                    {
                        MessageBox.Show("CFOP não cadastrado, cadastrar primeiro no programa 195.");
                        prodCfopVenda.Focus();
                    }
                }
                catch
                {
                }
            }
        }

        /// <summary>
        /// On leaving, fewer than four characters, including an empty field, triggers a warning and
        /// puts focus back in the field.
        /// </summary>
        private void prodCfopVenda_Leave(object sender, EventArgs e)
        {
            if (prodCfopVenda.TextLength<4)
            {
                MessageBox.Show("O código de CFOP deve possuir 4 digitos.");
                prodCfopVenda.Focus();
            }
        }

        /// <summary>
        /// Same CFOP existence check as for the sales CFOP, applied to the purchase CFOP field.
        /// </summary>
        private void prodCfopCompra_TextChanged(object sender, EventArgs e)
        {
            if (prodCfopCompra.TextLength >= 4)
            {
                string strSql;
                string retornoDBStr;
                try
                {
                    strSql = "select to_char(codigo) from fisc_nat_operacao "
                                + " where codigo = " + Convert.ToInt64(prodCfopCompra.Text) + " and rownum = 1";
                    retornoDBStr = Classe.DBRetornaValor(strSql);
                    if (retornoDBStr.Length == 0)
                    {
                        MessageBox.Show("CFOP não cadastrado, cadastrar primeiro no programa 195.");
                        prodCfopCompra.Focus();
                    }
                }
                catch
                {
                }
            }
        }

        /// <summary>
        /// Same four-character rule as the sales CFOP Leave handler.
        /// </summary>
        private void prodCfopCompra_Leave(object sender, EventArgs e)
        {
            if (prodCfopCompra.TextLength < 4)
            {
                MessageBox.Show("O código de CFOP deve possuir 4 digitos.");
                prodCfopCompra.Focus();
            }
        }

        /// <summary>
        /// When focus leaves the field, runs the same duplicate-barcode query as the TextChanged
        /// handler; any exception is swallowed.
        /// </summary>
        private void prodCodigoBarrasEAN13_Leave(object sender, EventArgs e)
        {
            try
            {
                string sqlStr1;
                string vRetorno;

                sqlStr1 = "select codigo from enge_produto_mestre "
                            + " where empresa = " + _empresa
                            + " and codigo_barra = '" + prodCodigoBarrasEAN13.Text.Replace("'", "''") + "' "
                            + " and codigo <> '" + prodCodigo.Text.Replace("'", "''") + "' and rownum = 1";
                vRetorno = Classe.DBRetornaValor(sqlStr1);
            }
            catch
            {
            }
        }

        private void cbProtecao_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Copies the selected protection value into prodProtecao.
            prodProtecao.Text = cbProtecao.SelectedValue.ToString();
        }

        /// <summary>
        /// Looks up the hardness of the selected material type. prodDureza is overwritten only when
        /// a value comes back; otherwise the previous text stays.
        /// </summary>
        private void cbMaterialCodigo_SelectedValueChanged(object sender, EventArgs e)
        {
            string sqlStr;
            string retornoDBStr;
            sqlStr = "select dureza from enge_material_tipo where codigo = '" + Convert.ToString(cbMaterialCodigo.SelectedValue).Replace("'", "''") + "'";
            try
            {
                retornoDBStr = Classe.DBRetornaValor(sqlStr);
                if (retornoDBStr.Length > 0)
                {
                    prodDureza.Text = retornoDBStr;
                }

            }
            catch
            {
            }
        }

        /// <summary>
        /// Copies similar-product data from the current product to the product typed in
        /// tbProdDestSimilar through the P_ENGE_COPIA_PRODUTO_SIMILAR stored procedure. With no
        /// current product, nothing happens and no message is shown. With no destination, the user
        /// is asked to enter one.
        /// </summary>
        private void btCopiarSimilar_Click(object sender, EventArgs e)
        {
            if (prodCodigo.Text.Length > 0)
            {
                if (tbProdDestSimilar.Text.Length > 0)
                {
                    // Passes the form's session to Classe before Classe opens the connection.
                    Classe.Sessao = Sessao;
                    OracleConnection con = new OracleConnection();
                    OracleCommand cmd;

                    con = Classe.ConexaoBanco();
                    cmd = Classe.ConexaoComando("P_ENGE_COPIA_PRODUTO_SIMILAR");
                    cmd.Connection = con;
                    cmd.CommandType = CommandType.StoredProcedure;
                    try
                    {
                        // The parameter names and types must match the stored procedure's
                        // signature: company as a number, and origin and destination as
                        // VarChar(40).
                        cmd.Parameters.Add("p_empresa", OracleType.Number, 10).Value = _empresa;
                        cmd.Parameters.Add("p_produto_origem", OracleType.VarChar, 40).Value = prodCodigo.Text;
                        cmd.Parameters.Add("p_produto_destino", OracleType.VarChar, 40).Value = tbProdDestSimilar.Text;
                        con.Open();
                        cmd.ExecuteNonQuery();
                        con.Close();
                        MessageBox.Show("Similares copiados!");
                    }
                    catch (Exception exc)
                    {
                        MessageBox.Show(exc.Message.ToString());
                    }
                }
                else
                {
                    MessageBox.Show("Informe o produto destino!");
                }
            }
        }

        /// <summary>
        /// Keeps the cost account combo in step with the code typed in prodConsCC; empty text
        /// leaves the current selection alone.
        /// </summary>
        private void prodConsCC_TextChanged(object sender, EventArgs e)
        {
            if (prodConsCC.TextLength > 0)
            {
                cbContaCusto.SelectedValue = prodConsCC.Text;
            }

        }

        /// <summary>
        /// Reads the path and title of program 864 for the current user's access profile, then
        /// starts an external launcher for the current product. The launch does not depend on any
        /// rows coming back; only a query exception stops it.
        /// </summary>
        private void btTabelaPreco_Click(object sender, EventArgs e)
        {

            try
            {
                string nomeProg = "";
                string sql = "";
                OracleConnection con = new OracleConnection();
                OracleCommand cmd;
                OracleDataReader dr;
                
                string progPath = "";
                string progCod = "";
                progCod = "864";

                // Joins profile programs, programs, modules and users so that a row is returned
                // only when the user's profile includes program 864.
                sql = "SELECT b.path, b.titulo, to_char(b.tipo_programa)  from sist_perfil_programas a, sist_programas b, sist_consulti_modulos c, sist_usuario d where a.programa = " + progCod
                        + " and a.perfil = d.perfil_acesso  and d.codigo = " + _usuario + " and a.programa = b.codigo "
                        + " and b.modulo_05 = c.modulo ";

                con = Classe.ConexaoBanco();
                cmd = Classe.ConexaoComando(sql);
                cmd.Connection = con;
                cmd.CommandType = CommandType.Text;
                try
                {
                    con.Open();
                    dr = Classe.DBReader();
                    dr = cmd.ExecuteReader();
                        while (dr.Read())
                        {
                            progPath = dr.GetString(0);
                            nomeProg = dr.GetString(1);
                            dr.GetString(2);
                        // progCod is already four characters, so PadLeft leaves it as "0864"-style
                        // text unchanged, and the title reads like "Title [864]" padded to four
                        // digits.
                        nomeProg = nomeProg + " [" + progCod.PadLeft(4, '0') + "]";
                    }
                }
                catch (Exception exc)
                {
                    cmd.Dispose();
                    con.Close();
                    con.Dispose();
                    MessageBox.Show(exc.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
                finally
                {
                    cmd.Dispose();
                    con.Close();
                    con.Dispose();
                }
                cmd.Dispose();
                con.Close();
                con.Dispose();

                // The launcher is started from this fixed absolute path.
                string _appExec = @"C:\belvebex\erp\dotnet\ExecutaPrograma.exe";
                // Convert.ToChar(34) is a double quote, so the session is wrapped in quotes and
                // stays one argument even if it contains spaces. The full command line looks like
                // -s"abc" -u5 -e1 -f2 -vP001 -p864.
                string _sessao = "-s" + Convert.ToChar(34) + Classe.Sessao + Convert.ToChar(34);
                string _parametros = " -u" + _usuario + " -e" + _empresa + " -f" + _filial + " -v" + prodCodigo.Text + " -p" + progCod;

                // A product must be loaded first; with an empty code, an error is shown and no
                // process starts.
                if (prodCodigo.Text.Length > 0)
                {
                    System.Diagnostics.Process.Start(_appExec, _sessao + _parametros);
                }
                else
                {
                    MessageBox.Show("Pesquise um produto antes de consultar a tabela de preços!", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }

            }
            catch (Exception exc)
            {
                MessageBox.Show(exc.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }


        }

        /// <summary>
        /// Same synchronisation as for the cost account combo, here for the revenue cost account
        /// combo.
        /// </summary>
        private void prodConsCCR_TextChanged(object sender, EventArgs e)
        {
            if (prodConsultaCCreceita.TextLength > 0)
            {
                cbContaCustoReceita.SelectedValue = prodConsultaCCreceita.Text;
            }
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The standard designer disposal: the components container is disposed only on an
            // explicit Dispose call, and the base Form then releases its own resources.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

    }
}
