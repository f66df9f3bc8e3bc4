/*
 * Handles the print actions of the retail order form: a shipping label written as a command file
 * and copied to a device path, a DANFE report launched through the reports tool, and a delivery
 * slip printed line by line through ImprimeTexto. It also lists the customer's recent purchases
 * and builds the product observation text. The DANFE and delivery-slip handlers first save the
 * order header and then its items, and stop when the header save leaves erro_gravar_itens at "S".
 * SQL is built by concatenation, with quoted text values passed through TrataAspas, and runs
 * through the Classe helpers. The label handler can move the order's situation from 2 to 3, and
 * the slip handler sets the order's printed flag.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;
using Belvebex.View;

namespace Belvebex
{
    public partial class FormPedidoVarejo : Form
    {
        /// <summary>
        /// Doubles each single quote so a value can sit inside a quoted SQL literal, and turns null
        /// into an empty string so callers need no null check. Example: O'Brien becomes O''Brien.
        /// </summary>
        private static string TrataAspas(string valor)
        {
            return valor == null ? "" : valor.Replace("'", "''");
        }

        private void btEtiqueta_Click(object sender, EventArgs e)
        {
            DialogResult resposta = DialogResult.No;

            resposta = MessageBox.Show("Confirma a impressão da etiqueta? ",
                                            "Etiqueta de endereço",
                                            MessageBoxButtons.YesNo,
                                            MessageBoxIcon.Question,
                                            MessageBoxDefaultButton.Button1);

            // Only a Yes writes and sends the label; the situation prompt further down runs
            // whether or not the label was printed.
            if (resposta == DialogResult.Yes)
            {
                // Code 2 converted to a char gives the control character placed before the first
                // four commands and the quantity line; the other command lines are written without
                // it.
                int valor = 2;
                char myCharacter = Convert.ToChar(valor);

                System.IO.StreamWriter ProdutosArquivo;
                // The writer opens in append mode, so the delete in the finally block is what
                // keeps each label from being added after the text of an earlier run.
                ProdutosArquivo = new System.IO.StreamWriter(@"c:\belvebex\etiqueta_correio.txt", true);
                try
                {

                ProdutosArquivo.WriteLine(myCharacter.ToString() + "L"); //Inicio do Formulario
                ProdutosArquivo.WriteLine(myCharacter.ToString() + "m"); // Intensidade 0 (-30) 5 maximo
                ProdutosArquivo.WriteLine(myCharacter.ToString() + "e");  // Velocidade 1 (35 milimetros por segundo) 8 maximo
                ProdutosArquivo.WriteLine(myCharacter.ToString() + "PC"); //Parametros iniciais de configuracao (espaco entre as etiquetas)
                ProdutosArquivo.WriteLine("D11"); // Densidade 11
                ProdutosArquivo.WriteLine("H14"); // Calor 14
                ProdutosArquivo.WriteLine("Z"); // Sentido reverso
                ProdutosArquivo.WriteLine("1X1100000300060B870540002002"); //Atribui uma ordem sequencial ao IDs das etiquetas

                // Each RetornoSelect call is a separate database round trip whose result is
                // concatenated right after the fixed command prefix of that line.
                ProdutosArquivo.WriteLine("1E3310000700250B" + Classe.RetornoSelect("select f_sist_tira_char('" + TrataAspas(pdCEP.Text) + "') from dual")); // CEP
                ProdutosArquivo.WriteLine("131100005100070DESTINATARIO:"); // Destinatario:
                ProdutosArquivo.WriteLine("121100005100600Pedido: " + pdNumero.Text); //Numero Pedido
                // The name is cut to 32 characters and the address to 43 before f_sist_translate;
                // the complement, district, city and CEP lines are cut to 48.
                ProdutosArquivo.WriteLine("141100004400070" + Classe.RetornoSelect("select f_sist_translate(substr('" + TrataAspas(pdNomeCliente.Text) + "',1,32)) from dual")); // Nome Cliente
                // The street number is appended in C# after the database call, so the 43-character
                // substr does not cut it.
                ProdutosArquivo.WriteLine("131100003900070" + Classe.RetornoSelect("select f_sist_translate(substr('" + TrataAspas(pdEndereco.Text) + "',1,43)) from dual") + ", " + pdNumeroEndereco.Text.ToString()); // Endereço + numero
                string complemento;
                complemento = "";
                // The complement comes from v_coml_cliente by customer code, not from the form
                // field; nvl turns a missing complement into one space, so a found customer yields
                // a length above zero and the line is written.
                complemento = Classe.RetornoSelect("select nvl(f_sist_translate(substr(complemento, 1,48)),' ') from v_coml_cliente where codigo = '" + TrataAspas(pdCodigoCliente.Text) + "'").ToString();
                if (complemento.Length > 0)
                {
                    try
                    {
                        ProdutosArquivo.WriteLine("131000003400070" + complemento); // Complemento
                    }
                    catch
                    { }
                }
                ProdutosArquivo.WriteLine("131000002900070" + Classe.RetornoSelect("select f_sist_translate(substr('" + TrataAspas(pdBairro.Text) + "',1,48)) from dual")); // Bairro
                // The city name is computed from the combo's selected value; the v_coml_cliente
                // filter by customer code only decides whether a row comes back.
                ProdutosArquivo.WriteLine("131100002400070" + Classe.RetornoSelect("select f_sist_translate(substr(f_sist_retorna_cidade(" + CbCidade.SelectedValue.ToString() + "), 1,48)) from v_coml_cliente where codigo = '" + TrataAspas(pdCodigoCliente.Text) + "'")); // Cidade
                ProdutosArquivo.WriteLine("131100001900070CEP:" + Classe.RetornoSelect("select f_sist_translate(substr('" + TrataAspas(pdCEP.Text) + "',1,48)) from dual")); // CEP

                ProdutosArquivo.WriteLine(myCharacter.ToString() + "Q0001");
                ProdutosArquivo.WriteLine("E");
                // Closing here flushes the text to disk so File.Copy sees the whole label; the
                // finally block closes the writer again.
                ProdutosArquivo.Close();

                // Copies the label file to the path returned by f_sist_valor_parametrodef for this
                // company and branch, called with 559 and 'LPT1'; an existing target is
                // overwritten.
                System.IO.File.Copy(@"c:\\belvebex\\etiqueta_correio.txt", Convert.ToString(Classe.RetornoSelect("Select f_sist_valor_parametrodef(" + _empresa + "," + _filial + ", 559, 'LPT1') from dual")),true);
                }
                finally
                {
                    // Runs on success and on failure, so the temporary file is removed either way;
                    // an exception still propagates after the delete.
                    ProdutosArquivo.Close();
                    System.IO.File.Delete(@"c:\belvebex\etiqueta_correio.txt");
                }
            }

            // Only an order in situation 2 is offered the move to situation 3.
            if (pdSituacao == 2)
            {
                    resposta = MessageBox.Show("Deseja alterar para a situação: Embarcado ? ",
                                                    "Alterar Situação do Pedido",
                                                    MessageBoxButtons.YesNo,
                                                    MessageBoxIcon.Question,
                                                    MessageBoxDefaultButton.Button1);

                    if (resposta == DialogResult.Yes)
                    {
                        string updateSituacao = "";

                        // The row is identified by _filialPedido and TxtPedidoGravar, not by
                        // _filial and pdNumero.
                        updateSituacao = "update coml_pedido set situacao = 3 " +
                                         " where empresa = " + _empresa +
                                         " and filial = " + _filialPedido +
                                         " and pedido = '" + TrataAspas(TxtPedidoGravar.Text) + "'";

                        // On failure pdSituacao stays 2 and the handler returns before any screen
                        // refresh.
                        if (Classe.DBdml(updateSituacao) == false)
                        {
                            MessageBox.Show("Não foi possível alterar a situação");
                            return;
                        }

                        // The local situation, its description, the disabled controls and the
                        // order query are updated only after the database accepts the change.
                        pdSituacao = 3;
                        pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao);
                        Desabilita();
                        AtualizaConsultaPedido();
                      
                    }
            }
        }

        private void btDanfe_Click(object sender, EventArgs e)
        {
            // The header and then the items are saved before the note lookup, so the query runs
            // against the saved order; a header failure flagged by erro_gravar_itens = "S" stops
            // the handler here.
            GravarCabecalhoPedido();
            if (erro_gravar_itens == "S") return;
            GravarPedidoItens();

            inserirClicado = false;

            string nota = string.Empty;
            string serie = string.Empty;
            string NomeRel;
            string comando;

            // Number and series come from two separate queries with the same filter, each limited
            // by rownum = 1 to one coml_nota row in situation 0.
            nota = Classe.DBRetornaValor("select to_char(nota_fiscal) from coml_nota where pedido = '" + TrataAspas(pdNumero.Text) + "' and empresa = " + _empresa + " and filial = " + _filialPedido + " and situacao = 0 and rownum = 1 ");
            serie = Classe.DBRetornaValor("select to_char(serie) from coml_nota where pedido = '" + TrataAspas(pdNumero.Text) + "' and empresa = " + _empresa + " and filial = " + _filialPedido + " and situacao = 0 and rownum = 1 ");

            // An empty note number leads to the "no note" message instead of the report.
            if (nota.Length > 0)
            {
                if (MessageBox.Show("Impressão do pedido: " + pdNumero.Text + "\nConfirma impressão do Danfe deste pedido?",
                                                 "Impressão Danfe",
                                                 MessageBoxButtons.YesNo,
                                                 MessageBoxIcon.Question) == DialogResult.Yes)
                {
                    NomeRel = "rel_danfe_lote.rep";
                       // Builds the argument line for the reports tool: module path, the
                       // connection string as USERID, then the parameters. The title is wrapped in
                       // char 34, a double quote, so its spaces stay in one argument; the note
                       // number goes unquoted and the series quoted.
                       comando = " module='" + Classe.PathBelvebex() + NomeRel + "' " +
                                    "USERID='" + Belvebex.Default.StringConexao + "' " +
                                    " p_empresa=" + _empresa + " " +
                                    " p_filial=" + _filialPedido + " " +
                                    " p_nota_fiscal=" + nota + "" +
                                    " p_serie='" + serie + "'" +
                                    " p_login=" + BelvebexConecta.Default.CodigoUsuario + " " +
                                    " p_titulo_programa=" + Convert.ToChar(34) + descricaoPrograma + Convert.ToChar(34) + " ";

                    Classe.GeraRelatorioReports(comando);
                }
            }
            else
                MessageBox.Show("Não foi gerado Nota Fiscal para este Pedido.",
                                                 "Impressão Danfe",
                                                 MessageBoxButtons.OK,
                                                 MessageBoxIcon.Information);
        }


        private void pdValorFrete_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            
        }

        private void btImprAuxiliar_Click(object sender, EventArgs e)
        {
            // A header save error is shown and stops the print; when no order number is loaded,
            // the error text is replaced by the selection prompt.
            try
            {
                GravarCabecalhoPedido();
                if (erro_gravar_itens == "S") return;
            }
            catch (Exception ERRO)
            {
                if (pdNumero.Text.Length == 0)
                {
                    MessageBox.Show("Selecione um pedido para impressão.", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
                MessageBox.Show(ERRO.Message, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            GravarPedidoItens();
            inserirClicado = false;

            // An order number is still required after a save that did not throw.
            if (pdNumero.Text.Length == 0)
            {
                MessageBox.Show("Selecione um pedido para impressão.", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            // Text in lbMesa marks a table order, and only orders with it empty get the delivery
            // slip.
            if (lbMesa.Text.Length > 0)
            {
                MessageBox.Show("Este não é um pedido Delivery.", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            // Copies the session into Classe before the queries below run.
            Classe.Sessao = BelvebexConecta.Default.Sessao;

            string imp = string.Empty;
            string Orcamento = string.Empty;
            DialogResult resposta = DialogResult.No;

            // The printer target is read with 1161 and 'LPT3' and later handed to
            // ImprimeTexto.Inicio. This handler filters by _filial throughout, while the DANFE and
            // situation code use _filialPedido.
            imp = Classe.DBRetornaValor("select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1161,'LPT3')) from dual ");

            // nvl maps an unset printed flag to 'N'; 'S' means the slip was printed before, and
            // the user must confirm a reprint.
            Orcamento = Classe.DBRetornaValor("select nvl(impresso, 'N') from coml_pedido " + 
                                              " where empresa = " + _empresa + 
                                              " and    filial = " + _filial + 
                                              " and    pedido = '" + TrataAspas(pdNumero.Text) + "'");
            if (Orcamento == "S")
            {
                resposta = DialogResult.No;
                resposta = MessageBox.Show("Pedido já foi impresso para Entrega. Reimprimir?",
                                                "Impressão Entrega",
                                                MessageBoxButtons.YesNo,
                                                MessageBoxIcon.Question,
                                                MessageBoxDefaultButton.Button1);

                if (resposta == DialogResult.No)
                {
                    return;
                }
            }

            ImprimeTexto txt = new ImprimeTexto();
            string desc = "" ;
            string qtde = "";
            string valor = "";
            string total = "";
            string unidade = "";
            string cst = "";
            string st = "";
            // Local flag, separate from the database column: it is set to 'S' after the heading
            // block is written, so the heading prints once, before the first item.
            string impresso = "N";
            double totNota = 0;

            string strSQLSelectRelatorio;
            
            // Columns are read by position: 0 product code cut to 6 characters, 1 description cut
            // to 21, 2 quantity, 3 unit price, 4 item value as text, 5 company fantasia name, 6
            // raw value, 7 obs. The fixed-width char casts line the item text up under the column
            // heading.
            strSQLSelectRelatorio = "select cast(substr(a.produto,0,6) as char(6)), cast(substr(a.descricao,0,21)as char(21)), " +
                                    "                              to_char(a.qtde, '990d00'), " +
                                    "                              to_char(a.preco_unitario, '999G999G990d00'), " +
                                    "                              to_char(a.valor_item, '999G990d00'), b.fantasia, " +
                                    "                              a.valor_item, a.obs  from  coml_pedido_itens a, sist_empresa b where a.empresa = " + _empresa +
                                    " and a.filial = " + _filial +
                                    " and a.pedido = '" + TrataAspas(pdNumero.Text) + 
                                    "' and a.empresa = b.empresa " + 
                                    " and a.filial  = b.filial";

            OracleConnection conn = Classe.ConexaoBanco();
            OracleCommand cmd = Classe.ConexaoComando(strSQLSelectRelatorio);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            try
            {
                conn.Open();
                OracleDataReader drItens = Classe.DBReader();
                drItens = cmd.ExecuteReader();

                while (drItens.Read())
                {
                    // The variable names do not match the columns: unidade holds the product code,
                    // and cst holds the company fantasia name printed at the top.
                    unidade = drItens.GetString(0);
                    desc = drItens.GetString(1);                         
                    qtde = drItens.GetString(2);
                    valor = drItens.GetString(3);
                    total = drItens.GetString(4);
                    cst = drItens.GetString(5);

                    // A null obs makes GetString throw, and st becomes empty, so no extra line is
                    // printed under the item.
                    try
                    {
                        st = drItens.GetString(7);
                    }
                    catch
                    {
                        st = "";
                    }

                    if (impresso == "N")
                    {
                        txt.Inicio(imp);
                        txt.ImpLF(cst);
                        txt.ImpLF("----------------------------------------------");
                        txt.Pula(1);
                        txt.ImpLF("CPF/CNPJ: " + pdCPFCNPJ.Text);
                        txt.ImpLF("CLIENTE: " + pdNomeCliente.Text);
                        txt.ImpLF("ENDEREÇO: " + pdEndereco.Text + ", " + pdNumeroEndereco.Text);
                        txt.ImpLF("COMPLEMENTO: " + pdComplemento.Text);
                        txt.ImpLF("BAIRRO: " + pdBairro.Text);
                        txt.ImpLF("CIDADE: " + CbCidade.Text);
                        txt.ImpLF("TELEFONE: " + pdFone.Text);
                        txt.Pula(1);
                        txt.ImpLF("-------------- D E L I V E R Y ---------------");
                        txt.Pula(1);
                        txt.ImpLF("Pedido para Entrega: " + pdNumero.Text);
                        txt.Pula(1);
                        txt.ImpLF("_____________Conferencia Pedido_______________");
                        txt.Pula(1);
                        txt.ImpLF("Prod.  Descricao              Qtde      Valor ");
                        txt.ImpLF("----------------------------------------------");

                        impresso = "S";
                    }

                    // Each item line is code, description, quantity and item total joined without
                    // separators, relying on the fixed widths above.
                    txt.ImpLF(unidade + desc + qtde + total);
                    if (st.Length > 0)
                    {
                        txt.ImpLF(" " + st);
                    }
                    totNota = totNota + Convert.ToDouble(drItens.GetString(4));              
                }
            }
            catch (Exception ERRO)
            {
                cmd.Dispose();
                conn.Close();
                conn.Dispose();

                MessageBox.Show(ERRO.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            finally
            {
                cmd.Dispose();
                conn.Close();
                conn.Dispose();
            }
            cmd.Dispose();
            conn.Close();
            conn.Dispose();

            txt.ImpLF("----------------------------------------------");
            // The format always shows two decimals and at least one integer digit; 1234.5 prints
            // as 1,234.50 or 1.234,50 depending on culture.
            txt.ImpLF("Total do Pedido:                  R$ " + totNota.ToString("###,###,##0.00"));

            txt.Pula(2);

            txt.ImpLF(System.DateTime.Now.ToString());
            txt.Pula(3);

            txt.Corta();
            txt.Fim();

            // The printed flag is written only after the slip is sent, so an earlier error leaves
            // the order unflagged and the next attempt asks no reprint question.
            BelvebexConecta.Default.strSQL = " update coml_pedido set impresso = 'S' " +
                                           " where empresa = " + _empresa +
                                           " and filial = " + _filial + " and pedido = '" + TrataAspas(pdNumero.Text) + "'";

            if (Classe.DBdml(BelvebexConecta.Default.strSQL) == false)
            {
                MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            MessageBox.Show("Pedido impresso para Entrega.", "Impressão Entrega", MessageBoxButtons.OK, MessageBoxIcon.Information);

        }

        private void btUltimasCompras_Click(object sender, EventArgs e)
        {
            // The customer is found by CPF/CNPJ in sist_correntista, and the code it returns is
            // placed unquoted into the next query.
            string comandoCodigo = "select to_char(codigo) from sist_correntista " +
                               " where cpf_cnpj = '" + TrataAspas(pdCPFCNPJ.Text) + "'";
            string codigo = Classe.DBRetornaValor(comandoCodigo);

            string SQL = "";
            // Items of the customer's orders not in situation 1, newest emission date first.
            SQL = "select a.produto, a.descricao, a.qtde, " +
                  " a.preco_unitario, a.valor_item, a.saldo, a.sequencia, a.pedido, to_char(b.emissao, 'dd/mm/yyyy') emissao " +
                  " from coml_pedido_itens a, coml_pedido b " +
                  "  where a.empresa = " + _empresa +
                  " and a.filial = " + _filial +
                  " and a.pedido = b.pedido " +
                  " and a.filial = b.filial " +
                  " and a.empresa = b.empresa " +
                  " and b.situacao <> 1 " +
                  " and b.cliente = " + codigo + " order by b.emissao desc";

            OracleConnection conn = Classe.ConexaoBanco();
            OracleCommand cmd = Classe.ConexaoComando(SQL);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            string resultado = "Últimas Compras do cliente: " + pdNomeCliente.Text;
            try
            {
                conn.Open();
                OracleDataReader drItens = Classe.DBReader();
                drItens = cmd.ExecuteReader();

                int Contador = 0;

                while (drItens.Read())
                {
                    resultado = resultado + "\n \nProduto: " + drItens["produto"] + " " + drItens["descricao"] + "\nQtde: " + drItens["qtde"]  + " Data: " + drItens["emissao"] + " Valor: " + drItens["valor_item"];

                    Contador = Contador + 1;
                    // Stops after ten rows, so the message shows at most the ten newest items, not
                    // ten orders.
                    if (Contador == 10)
                    {
                        break;
                    }
                }
            }
            catch (Exception Erro)
            {
                // After an error the handler goes on and shows whatever rows were gathered,
                // possibly only the title line.
                MessageBox.Show("Erro: " + Erro);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }
            cmd.Dispose();
            conn.Dispose();
            conn.Close();

            MessageBox.Show(resultado, "Últimas Compras", MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        private void btAddObs_Click(object sender, EventArgs e)
        {

            // The value "-1" in cbObs is treated as no choice, and nothing is added.
            if (cbObs.SelectedValue.ToString() != "-1")
            {
                double adicionais = 0;

                try
                {
                    // The observation's linked product is read from fisc_obs_nota_produto and
                    // priced with f_cust_preco_venda; any failure here, such as an empty or
                    // unparsable price, is swallowed and leaves adicionais at 0, so the text is
                    // added without a price.
                    string adic = Classe.DBRetornaValor("Select to_char(produto) from fisc_obs_nota_produto where  empresa = " + _empresa + " and filial = " + _filial + " and codigo_obs = " + cbObs.SelectedValue.ToString() + " and rownum = 1");

                    string valorAdicional = Classe.DBRetornaValor("Select to_char(f_cust_preco_venda(" + _empresa + ", " + _filial + ", '" + TrataAspas(adic) + "', null)) from dual");

                    adicionais = Convert.ToDouble(valorAdicional);

                    // valorAdicionais is a form-level running sum across clicks. Example: two
                    // clicks on an observation priced 2.5 show 5 in lblAdicionais.
                    valorAdicionais = (valorAdicionais + Math.Round(adicionais, 2));

                    lblAdicionais.Text = Math.Round(valorAdicionais, 2).ToString();
                }
                catch { }

                // A line break goes before the entry only when text already exists, so entries
                // stack one per line as "(code) text", followed by " R$ price" when the price is
                // above 0.
                if (pdObsProduto.Text.Length > 0)
                {
                    if (adicionais > 0)
                    {
                        pdObsProduto.AppendText("\r\n" + "(" + cbObs.SelectedValue.ToString() + ") " + cbObs.Text + " R$ " + adicionais + "");
                    }
                    else
                    {
                        pdObsProduto.AppendText("\r\n" + "(" + cbObs.SelectedValue.ToString() + ") " + cbObs.Text + "");
                    }
                }
                else
                {
                    if (adicionais > 0)
                    {
                        pdObsProduto.AppendText("(" + cbObs.SelectedValue.ToString() + ") " + cbObs.Text +" R$ " + adicionais + "");
                    }
                    else
                    {
                        pdObsProduto.AppendText("(" + cbObs.SelectedValue.ToString() + ") " + cbObs.Text);
                    }
                }
            }
        }

        private void btClearObs_Click(object sender, EventArgs e)
        {
            // Only the text is cleared; valorAdicionais and lblAdicionais keep their totals.
            pdObsProduto.Text = "";
        }

        private void btLimpaCod_Click(object sender, EventArgs e)
        {
            pdNumero.Text = "";
        }

        /// <summary>
        /// The designer's component container is released only when disposing managed resources,
        /// and the base form is disposed in every case.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

    }
}
