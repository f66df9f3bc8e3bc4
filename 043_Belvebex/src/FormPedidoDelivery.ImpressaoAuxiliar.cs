/*
 * Prints an order's items as a text slip on a port read from a system parameter, shows a
 * customer's recent purchases, builds a product's observation text with add-on prices, and finds a
 * customer by phone. The delivery print button saves the order header and items first, prints,
 * then marks the order as printed. impr_auxiliar_balcao repeats the same slip and query but reads
 * a different parameter code, never asks about reprinting and never updates the order. Both build
 * the header on the first item row and add the items' values into the total printed at the end.
 */
using System;
using System.Data;
using System.Windows.Forms;
using System.Data.OracleClient;
using Belvebex.View;

namespace Belvebex
{
    public partial class FormPedidoDelivery : Form
    {
        private void btImprAuxiliar_Click(object sender, EventArgs e)
        {
            try
            {
                // A failure while saving the header is shown and stops the method, so nothing is
                // printed. With no number the method stops here.
                GravarCabecalhoPedido();
                // The header save can finish without an exception and still leave
                // _cabecalhoGravado false; in that case nothing is saved or printed either.
                if (!_cabecalhoGravado) return;
            }
            catch (Exception erroCabecalho)
            {
                // An empty order number takes priority over the exception text, so the user sees
                // the "select an order" message rather than the header error.
                if (pdNumero.Text.Length == 0)
                {
                    MessageBox.Show("Selecione um pedido para impressão.", "ERRO: ",
                        MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
                MessageBox.Show(erroCabecalho.Message, "ERRO: ",
                    MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            // Items are saved only after the header save succeeded, and inserirClicado is cleared
            // right after, before any printing check.
            GravarPedidoItens();
            inserirClicado = false;

            // The order number is checked again after both saves, so the print queries below never
            // run with an empty order filter.
            if (pdNumero.Text.Length == 0)
            {
                MessageBox.Show("Selecione um pedido para impressão.", "ERRO: ",
                    MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            // Classe's queries use Classe.Sessao, so the current session is copied before the
            // first database call.
            Classe.Sessao = BelvebexConecta.Default.Sessao;

            string varlpt3 = "";
            // Parameter 1161 is read for this company and branch, with 'LPT3' passed as the last
            // argument; the text returned is what impressora.Inicio receives as the port.
            string VarSQL = "select to_char(F_SIST_VALOR_PARAMETRODEF(" +
                            _empresa + ", " + 
                            _filial + ", 1161,'LPT3')) from dual ";

            varlpt3 = Classe.DBRetornaValor(VarSQL);


            string varimpresso;
            // nvl turns a null flag into 'N', so only an order already flagged 'S' leads to the
            // reprint question.
            VarSQL = "select nvl(impresso, 'N') from coml_pedido " +
                " where empresa = " + _empresa + " and " +
                "    filial = " + _filial + " and " +
                "    pedido = '" + pdNumero.Text.Replace("'", "''") + "'";

            varimpresso = Classe.DBRetornaValor(VarSQL);

            // Answering Yes, which is the default button, goes on to print; No leaves without
            // printing or changing the flag.
            if (varimpresso == "S")
            {
                DialogResult result2 = DialogResult.No;
                result2 = MessageBox.Show("Pedido já foi impresso para Entrega. Reimprimir?",
                                           "Impressão Entrega", MessageBoxButtons.YesNo,
                                           MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (result2 == DialogResult.No) return;
            }
            ImprimeTexto impressora = new ImprimeTexto();

            string quantidade = "";
            string valoritem = "";
            string produto = "";
            string descricao = "";
            string empresa = "";
            string cabecalho = "N";
            double total = 0;
            string obs = "";

            // Oracle reads substr from position 0 as position 1, so the product keeps its first 6
            // characters and the description its first 21, and CHAR pads both to full width. With
            // the to_char masks this gives fixed-width columns, so the plain concatenation on the
            // item line lines up under the column header. Columns 3 and 6 are read but not
            // printed.
            string strSQL = @"select cast(substr(a.produto,0,6) as char(6)), cast(substr(a.descricao,0,21)as char(21)), 
                              to_char(a.qtde, '990d00'), 
                              to_char(a.preco_unitario, '999G999G990d00'),
                              to_char(a.valor_item, '999G990d00'), b.fantasia,
                              a.valor_item, a.obs  from  coml_pedido_itens a, sist_empresa b where a.empresa = " + _empresa +
                             " and a.filial = " + _filial +
                             " and a.pedido = '" + pdNumero.Text.Replace("'", "''") + "'" +
                             " and a.empresa = b.empresa " +
                             " and a.filial  = b.filial";

            OracleConnection Myconn = Classe.ConexaoBanco();
            OracleCommand cmd = Classe.ConexaoComando(strSQL);
            cmd.Connection = Myconn;
            cmd.CommandType = CommandType.Text;

            try
            {
                Myconn.Open();
                // The reader from Classe.DBReader is replaced at once by the command's own reader;
                // only the second one is used.
                OracleDataReader drItens = Classe.DBReader();
                drItens = cmd.ExecuteReader();

                while (drItens.Read())
                {
                    produto = drItens.GetString(0);
                    descricao = drItens.GetString(1);
                    quantidade = drItens.GetString(2);
                    drItens.GetString(3);
                    valoritem = drItens.GetString(4);
                    empresa = drItens.GetString(5);
                    // GetString throws when obs is null, and the catch turns that into an empty
                    // string so the row still prints.
                    try
                    {
                        obs = drItens.GetString(7);
                    }
                    catch
                    {
                        obs = "";
                    }
                    // The flag makes the company name, customer data and column header print once,
                    // on the first row. Inicio is called only here, so the port is opened only
                    // once a row has been read.
                    if (cabecalho == "N")
                    {
                        impressora.Inicio(varlpt3);
                        impressora.ImpLF(impressora.ExpandidoNormal);
                        //linha para nome da empresa que esta logada
                        impressora.ImpLF(empresa);
                        impressora.ImpLF("----------------------------------------------");
                        impressora.Pula(1);
                        impressora.ImpLF("CPF/CNPJ: " + pdCPFCNPJ.Text);
                        impressora.ImpLF("CLIENTE: " + pdNomeCliente.Text);
                        impressora.ImpLF("ENDEREÇO: " + pdEndereco.Text + ", " + pdNumeroEndereco.Text);
                        impressora.ImpLF("COMPLEMENTO: " + pdComplemento.Text);
                        impressora.ImpLF("BAIRRO: " + pdBairro.Text);
                        impressora.ImpLF("CIDADE: " + CbCidade.Text);
                        impressora.ImpLF("TELEFONE: " + pdFone.Text);
                        impressora.Pula(1);
                        impressora.ImpLF("-------------- D E L I V E R Y ---------------");
                        impressora.Pula(1);
                        impressora.ImpLF("Forma Entrega: " + cbFrete.Text);
                        impressora.ImpLF("Pedido para Entrega: " + pdNumero.Text);
                        impressora.Pula(1);
                        impressora.ImpLF("Prod.  Descricao              Qtde      Valor ");
                        impressora.ImpLF("----------------------------------------------");
                        cabecalho = "S";
                    }
                    // Each item line is preceded by ExpandidoNormal, and a non-empty observation
                    // goes on its own indented line below the item.
                    impressora.ImpLF(impressora.ExpandidoNormal);
                    impressora.ImpLF(produto + descricao + quantidade + valoritem);
                    if (obs.Length > 0)
                    {
                        impressora.ImpLF(" " + obs);
                    }
                    // The total is built by parsing the formatted column 4, whose group and
                    // decimal characters come from the Oracle session, so the parse follows the
                    // current .NET culture. For example, with ',' as decimal and '.' as group on
                    // both sides, "1.234,50" parses to 1234.5.
                    total = total + Convert.ToDouble(drItens.GetString(4));
                }
            }
            catch (Exception erro)
            {
                // A read error shows the full exception and returns before the footer, so a slip
                // started on the first row gets no total, cut or Fim.
                cmd.Dispose();
                Myconn.Close();
                Myconn.Dispose();
                MessageBox.Show(erro.ToString(), "ERRO: ",
                        MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            finally
            {
                cmd.Dispose();
                Myconn.Close();
                Myconn.Dispose();
            }

            cmd.Dispose();
            Myconn.Close();
            Myconn.Dispose();

            impressora.ImpLF("----------------------------------------------");
            // The total uses the current culture's separators; 1234.5 prints as "1,234.50" in an
            // invariant-style culture or "1.234,50" in pt-BR.
            impressora.ImpLF("Total do Pedido:                  R$ " + total.ToString("###,###,##0.00"));
            impressora.Pula(1);
            impressora.ImpLF(DateTime.Now.ToString());
            // The footer switches to impressora.Normal, advances with Pula(3), calls Corta and
            // closes with Fim.
            impressora.ImpLF(impressora.Normal);
            impressora.Pula(3);
            impressora.Corta();
            impressora.Fim();

            // grava pedido como impresso
            BelvebexConecta.Default.strSQL = " update coml_pedido set impresso = 'S' " +
                " where empresa = " + _empresa +
                " and filial = " + _filial +
                " and pedido = '" + pdNumero.Text.Replace("'", "''") + "'";

            // The flag is written only after the slip was sent, so if this update fails the error
            // is shown and the order stays unflagged even though it was printed.
            if (!Classe.DBdml(BelvebexConecta.Default.strSQL))
            {
                MessageBox.Show(Classe.DBErro, "ERRO: ",
                            MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            MessageBox.Show("Pedido impresso para Entrega.", "Impressão Entrega",
                MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        /// <summary>
        /// Unlike the delivery button it saves nothing, skips the printed-flag check and update,
        /// and reads parameter 1128 for the port instead of 1161.
        /// </summary>
        private void impr_auxiliar_balcao()
        {
            if (pdNumero.Text.Length == 0)
            {
                MessageBox.Show("Selecione um pedido para impressão.", "ERRO: ",
                    MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            Classe.Sessao = BelvebexConecta.Default.Sessao;

            string varlpt3 = "";
            string VarSQL = "select to_char(F_SIST_VALOR_PARAMETRODEF(" +
                            _empresa + ", " + 
                            _filial + ", 1128,'LPT3')) from dual ";

            varlpt3 = Classe.DBRetornaValor(VarSQL);


            ImprimeTexto impressora = new ImprimeTexto();

            string quantidade = "";
            string valoritem = "";
            string produto = "";
            string descricao = "";
            string empresa = "";
            string cabecalho = "N";
            double total = 0;
            string obs = "";

            // Same query and fixed-width column layout as the delivery slip, filtered by the order
            // number on the form.
            string strSQL = @"select cast(substr(a.produto,0,6) as char(6)), cast(substr(a.descricao,0,21)as char(21)), 
                              to_char(a.qtde, '990d00'), 
                              to_char(a.preco_unitario, '999G999G990d00'),
                              to_char(a.valor_item, '999G990d00'), b.fantasia,
                              a.valor_item, a.obs  from  coml_pedido_itens a, sist_empresa b where a.empresa = " + _empresa +
                             " and a.filial = " + _filial +
                             " and a.pedido = '" + pdNumero.Text.Replace("'", "''") + "'" +
                             " and a.empresa = b.empresa " +
                             " and a.filial  = b.filial";

            OracleConnection Myconn = Classe.ConexaoBanco();
            OracleCommand cmd = Classe.ConexaoComando(strSQL);
            cmd.Connection = Myconn;
            cmd.CommandType = CommandType.Text;

            
            try
            {
                Myconn.Open();
                OracleDataReader drItens = Classe.DBReader();
                drItens = cmd.ExecuteReader();

                // Header-once logic, null observation handling and the total built from the
                // formatted column 4 all work as in the delivery print.
                while (drItens.Read())
                {
                    produto = drItens.GetString(0);
                    descricao = drItens.GetString(1);
                    quantidade = drItens.GetString(2);
                    drItens.GetString(3);
                    valoritem = drItens.GetString(4);
                    empresa = drItens.GetString(5);
                    try
                    {
                        obs = drItens.GetString(7);
                    }
                    catch
                    {
                        obs = "";
                    }
                    if (cabecalho == "N")
                    {
                        impressora.Inicio(varlpt3);
                        impressora.ImpLF(impressora.ExpandidoNormal);
                        //linha para nome da empresa que esta logada
                        impressora.ImpLF(empresa);
                        impressora.ImpLF("----------------------------------------------");
                        impressora.Pula(1);
                        impressora.ImpLF("CPF/CNPJ: " + pdCPFCNPJ.Text);
                        impressora.ImpLF("CLIENTE: " + pdNomeCliente.Text);
                        impressora.ImpLF("ENDEREÇO: " + pdEndereco.Text + ", " + pdNumeroEndereco.Text);
                        impressora.ImpLF("COMPLEMENTO: " + pdComplemento.Text);
                        impressora.ImpLF("BAIRRO: " + pdBairro.Text);
                        impressora.ImpLF("CIDADE: " + CbCidade.Text);
                        impressora.ImpLF("TELEFONE: " + pdFone.Text);
                        impressora.Pula(1);
                        impressora.ImpLF("-------------- D E L I V E R Y ---------------");
                        impressora.Pula(1);
                        impressora.ImpLF("Forma Entrega: " + cbFrete.Text);
                        impressora.ImpLF("Pedido para Entrega: " + pdNumero.Text);
                        impressora.Pula(1);
                        impressora.ImpLF("Prod.  Descricao              Qtde      Valor ");
                        impressora.ImpLF("----------------------------------------------");
                        cabecalho = "S";
                    }
                    impressora.ImpLF(impressora.ExpandidoNormal);
                    impressora.ImpLF(produto + descricao + quantidade + valoritem);
                    if (obs.Length > 0)
                    {
                        impressora.ImpLF(" " + obs);
                    }
                    // Like the delivery slip, this total depends on the Oracle session separators
                    // and the .NET culture agreeing.
                    total = total + Convert.ToDouble(drItens.GetString(4));
                }
            }
            catch (Exception e)
            {
                cmd.Dispose();
                Myconn.Close();
                Myconn.Dispose();
                MessageBox.Show(e.ToString(), "ERRO: ",
                        MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            finally
            {
                cmd.Dispose();
                Myconn.Close();
                Myconn.Dispose();
            }

            cmd.Dispose();
            Myconn.Close();
            Myconn.Dispose();

            impressora.ImpLF("----------------------------------------------");
            impressora.ImpLF("Total do Pedido:                  R$ " + total.ToString("###,###,##0.00"));
            impressora.Pula(1);
            impressora.ImpLF(DateTime.Now.ToString());
            impressora.ImpLF(impressora.Normal);
            impressora.Pula(3);
            impressora.Corta();
            impressora.Fim();
        }

        /// <summary>
        /// An empty CPF/CNPJ, or one with no matching entry in sist_correntista, ends the method
        /// with no message.
        /// </summary>
        private void btUltimasCompras_Click(object sender, EventArgs e)
        {
            if (pdCPFCNPJ.Text.Length == 0)
            {
                return;
            }
            string SQL = "select to_char(codigo) from sist_correntista " +
                " where cpf_cnpj = '" + pdCPFCNPJ.Text.Replace("'", "''") + "'";

            string Codigo = Classe.DBRetornaValor(SQL);

            if (Codigo.Length == 0)
            {
                return;
            }

            string strSQL = "";
            // Items come from every order of this customer in the current company and branch,
            // except orders with situacao 1, newest issue date first.
            strSQL = "select a.produto, a.descricao, a.qtde, " +
                "    a.preco_unitario, a.valor_item, a.saldo, a.sequencia, a.pedido, " +
                "    to_char(b.emissao, 'dd/mm/yyyy') emissao " +
                "    from coml_pedido_itens a, coml_pedido b " +
                "   where a.empresa = " + _empresa +
                "   and a.filial = " + _filial +
                "   and a.pedido = b.pedido " +
                "   and a.filial = b.filial " +
                "   and a.empresa = b.empresa " +
                "   and b.situacao <> 1 " + // Diferente de cancelado
                "   and b.cliente = " + Codigo +
                " order by b.emissao desc";

            OracleConnection Con = Classe.ConexaoBanco();
            OracleCommand Com = Classe.ConexaoComando(strSQL);
            Com.Connection = Con;
            Com.CommandType = CommandType.Text;

            string siglamsg = "Últimas Compras do cliente: " + pdNomeCliente.Text;

            try
            {
                Con.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = Com.ExecuteReader();
                // The cap counts item rows, not orders; for three orders of four items each, the
                // list shows the newest order's four items, the next order's four, and two items
                // of the third.
                int i = 0;
                while (dr.Read())
                {
                    siglamsg = siglamsg + "\n \nProduto: " + dr["produto"] + " " +
                        dr["descricao"] + "\nQtde: " + dr["qtde"] + " Data: " + dr["emissao"] + " Valor: " +
                        dr["valor_item"];
                    i = i + 1;
                    if (i == 10) break;
                }
            }
            catch (Exception erro)
            {
                // After a read error the rows already added are still shown in the summary box
                // below.
                MessageBox.Show("Erro: " + erro);
                Com.Dispose();
                Con.Dispose();
                Con.Close();
            }
            Com.Dispose();
            Con.Dispose();
            Con.Close();
            MessageBox.Show(siglamsg, "Últimas Compras", MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        /// <summary>
        /// A selected value of "-1" means no observation is chosen, and the click does nothing.
        /// </summary>
        private void btAddObs_Click(object sender, EventArgs e)
        {
            if (cbObs.SelectedValue.ToString() != "-1")
            {
                double ValorAdicional = 0;
                // The add-on price is the sale price of the first product linked to the
                // observation code. Any failure in the lookup or the number conversion is
                // swallowed, which leaves ValorAdicional at 0, so the line is added without a
                // price.
                try
                {
                    /**** código nota produto obs que foram incluidos como adicionais de produtos ****/
                    string cod_produto = Classe.DBRetornaValor("Select to_char(produto) from fisc_obs_nota_produto where " +
                        " empresa = " + _empresa +
                        " and filial = " + _filial +
                        " and codigo_obs = " + cbObs.SelectedValue.ToString() + " and rownum = 1");

                    string vlrAdicional = Classe.DBRetornaValor("Select to_char(f_cust_preco_venda(" + _empresa + ", " +
                        _filial + ", '" + cod_produto.Replace("'", "''") + "', null)) from dual");

                    /**** variável com o valor aux do produto para somar os adicionais ****/
                    ValorAdicional = Convert.ToDouble(vlrAdicional);

                    /**** variável com o valor geral de todos os adicionais lançados para esse pedido ****/
                    valorAdicionais = valorAdicionais + Math.Round(ValorAdicional, 2);

                    /**** label com a soma dos adicionais ****/
                    lblAdicionais.Text = Math.Round(valorAdicionais, 2).ToString();
                }
                catch { }
                // The "\r\n" prefix is added only when the box already holds text, so entries go
                // one per line without a blank first line. For example, code 12 "Bacon" priced 3.5
                // adds "(12) Bacon R$ 3.5", with the decimal separator taken from the current
                // culture.
                if (pdObsProduto.Text.Length > 0)
                {
                    if (ValorAdicional > 0)
                    {
                        pdObsProduto.AppendText("\r\n(" + cbObs.SelectedValue.ToString() + ") " +
                           cbObs.Text + " R$ " + ValorAdicional);
                    }
                    else
                    {
                        pdObsProduto.AppendText("\r\n(" + cbObs.SelectedValue.ToString() + ") " +
                           cbObs.Text);
                    }
                }
                else
                {
                    if (ValorAdicional > 0)
                    {
                        pdObsProduto.AppendText("(" + cbObs.SelectedValue.ToString() + ") " +
                           cbObs.Text + " R$ " + ValorAdicional);
                    }
                    else
                    {
                        pdObsProduto.AppendText("(" + cbObs.SelectedValue.ToString() + ") " +
                           cbObs.Text);
                    }
                }
            }
        }

        /// <summary>
        /// Only the text is cleared; valorAdicionais and lblAdicionais keep the sums built by
        /// btAddObs.
        /// </summary>
        private void btClearObs_Click(object sender, EventArgs e)
        {
            pdObsProduto.Text = "";
        }

        private void btConsultaFone_Click(object sender, EventArgs e)
        {
            // btNovoPedido's click handler runs before the lookup, even when no customer is found
            // afterwards.
            if (pdtelefone.Text.Length > 0)
            {
                btNovoPedido.PerformClick();
                string codcliente = "";
                // nvl turns a null DDD into 48, so customers without a stored DDD match only when
                // 48 is typed. rownum = 1 keeps just one of several customers that share the
                // number.
                codcliente = Classe.DBRetornaValor("select to_char(codigo) from v_coml_cliente " +
                    " where fone = '" + pdtelefone.Text.Replace("'", "''") + "' " +
                    " and nvl(ddd_fone, 48) = '" + pdDDDConsulta.Text.Replace("'", "''") + "'" +
                    " and rownum = 1");

                // The customer grid is hidden whether or not the phone matches anyone.
                c1TDBGridConsultaCliente.Visible = false;
                if (codcliente.Length == 0)
                {
                    MessageBox.Show("Cliente não cadastrado.", "Pesquisa Cliente",
                        MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }
                // The code found is passed with an empty second argument.
                ConsultaCliente(codcliente, "");
            }
            else
            {
                MessageBox.Show("Informe um telefone para consulta.", "Pesquisa Cliente",
                    MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

        private void btLimpaFone_Click(object sender, EventArgs e)
        {
            // Only the phone box is cleared; the DDD box and the customer data already loaded stay
            // as they are.
            pdtelefone.Text = "";
        }

        /// <summary>
        /// Limpar os recursos que estão sendo usados.
        /// </summary>
        /// <param name="disposing">true se for necessário descartar os recursos gerenciados; caso contrário, false.</param>
        protected override void Dispose(bool disposing)
        {
            // components is disposed only on an explicit Dispose call, while base.Dispose always
            // runs.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
