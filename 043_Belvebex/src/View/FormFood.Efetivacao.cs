/*
 * Takes payment for a table's order and resets the payment screen. The receive button checks that
 * the payment fields match the amount due less change. In one Oracle transaction it then lowers
 * each grid item's open balance, closes the order once nothing is left, and writes one till entry
 * per payment. A payment type whose movto_banco is "N" also gets a negated counter entry. After
 * the commit it can print a receipt on a text printer, then refreshes the screen. The other
 * handlers move focus on Enter, recalculate when the discount changes, print kitchen tickets, and
 * clear fields and grids when the user goes back or switches tabs.
 */
using System;
using System.Data;
using System.Windows.Forms;
using ClasseBelvebex;
using System.Data.OracleClient;
using C1.Win.C1InputPanel;
using ZXing;


namespace Belvebex.View
{
    public partial class FormFood : Form
    {
        /// <summary>
        /// Each early exit shows a numbered message and returns before any database work, so a
        /// rejected receipt leaves the order untouched.
        /// </summary>
        private void btEfetivar_Click(Object sender, EventArgs e)
        {
            // The flag is set to "N" right before calculagrid runs, so only this run's
            // recalculation can set it to "S" and stop the receipt.
            erro_recebido = "N";
            calculagrid();
            if (erro_recebido == "S")
            {
                MessageBox.Show("1 Informe um valor válido para recebimento.");
                return;
            }
            double recebido_atu = 0;
            // Empty or non-numeric text makes the conversion throw, so recebido_atu stays 0 and
            // the next check rejects it.
            try
            {
                recebido_atu = Convert.ToDouble(pdFormaPagto1.Text);
            }
            catch
            {
            }

            if (recebido_atu == 0)
            {
                MessageBox.Show("2 Informe um valor válido para recebimento.");
                return;
            }
            double recebido_atu2 = 0;
            // The second payment is optional. A failed parse leaves 0, and a second till entry is
            // written only when this value is above zero.
            try
            {
                recebido_atu2 = Convert.ToDouble(pdFormaPagto2.Text);
            }
            catch
            {
            }

            double desconto = 0;

            try
            {
                desconto = Convert.ToDouble( pdDesconto.Text );
            }
            catch
            {
            }

            double troco = 0;
            
            // Empty change text counts as zero change.
            try
            {
                troco = Convert.ToDouble(pdTroco.Text);
            }
            catch
            {
            }

            double soma_recebimento = recebido_atu + recebido_atu2;

            // Both sides are rounded to cents so double rounding noise cannot fail the check.
            // Example: valor_recebido 50.00 and troco 5.00 give 45.00; payments of 30.00 and 15.00
            // sum to 45.00 and pass, while 30.00 alone fails with message 3.
            if (Math.Round(valor_recebido - troco, 2) != Math.Round(soma_recebimento, 2))
            {
                MessageBox.Show("3 Informe um valor válido para recebimento.");
                return;
            }

            // atualiza saldo dos itens recebidos - para pedido antigo
            BuscaPedido(pdMesa.Text);
            // The order number is kept here, after BuscaPedido, for the receipt header printed
            // after the commit.
            string codigo_pedido = BelvebexConecta.Default.pedido;
            // The item balances, the order's closing and the till entries are written in one
            // transaction, so that a step that fails undoes those before it.
            OracleConnection conn_efetivar = Classe.ConexaoBanco();
            conn_efetivar.Open();
            OracleTransaction tx_efetivar = conn_efetivar.BeginTransaction(IsolationLevel.ReadCommitted);
            // A value read in that transaction, which sees what the receipt wrote so far.
            string ValorNaTransacao(string sql)
            {
                // The command is put on conn_efetivar and tx_efetivar, so next codes and balances
                // count rows inserted earlier in this receipt. Convert.ToString turns a null or
                // database-null result into an empty string, and the catch does the same for any
                // query error.
                OracleCommand cmd_valor = Classe.ConexaoComando(sql);
                cmd_valor.Connection = conn_efetivar;
                cmd_valor.Transaction = tx_efetivar;
                try
                {
                    return Convert.ToString(cmd_valor.ExecuteScalar());
                }
                catch
                {
                    return "";
                }
                finally
                {
                    // The finally disposes the command on both the return from the try and the
                    // return from the catch.
                    cmd_valor.Dispose();
                }
            }
            int i = 1;

            // The loop starts at row 1, so row 0 is never treated as an item.
            for (; i < fg.Rows.Count; i++)
            {
                // The outer try takes errors from reading the grid, such as a null cell whose
                // ToString throws, so that row is skipped and the loop continues. A database error
                // is handled by the inner catch, which ends the whole receipt.
                try
                {
                    // Column 10 holds the quantity received now and column 7 the item's sequence;
                    // together with the order number they pick the item row.
                    string quantidade_recebida = fg[i, 10].ToString();
                    string sequencia = fg[i, 7].ToString();

                    // Quantity, sequence and order are bound as parameters, while company and
                    // branch are concatenated. Example: an item with saldo 3 and 2 received is
                    // left with saldo 1.
                    OracleCommand cmd_update_dep_parc = Classe.ConexaoComando(" update coml_pedido_itens  set saldo = saldo - :quantidade where empresa = " + _empresa + " and filial = " + _filial + " and sequencia = :sequencia and pedido = :pedido");
                    cmd_update_dep_parc.Parameters.AddWithValue("quantidade", quantidade_recebida);
                    cmd_update_dep_parc.Parameters.AddWithValue("sequencia", sequencia);
                    cmd_update_dep_parc.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
                    try
                    {
                        cmd_update_dep_parc.Connection = conn_efetivar;
                        cmd_update_dep_parc.Transaction = tx_efetivar;
                        cmd_update_dep_parc.CommandType = CommandType.Text;
                        cmd_update_dep_parc.ExecuteNonQuery();
                    }

                    catch (Exception er)
                    {
                        // The rollback also undoes the balance updates already made for earlier
                        // rows in this loop.
                        MessageBox.Show("Erro: " + er);
                        cmd_update_dep_parc.Dispose();
                        tx_efetivar.Rollback();
                        conn_efetivar.Close();
                        return;
                    }
                    cmd_update_dep_parc.Dispose();
                }
                catch
                {
                }
            }


            Classe.Sessao = BelvebexConecta.Default.Sessao;

            // The sum runs inside the transaction, so it reflects the updates just made above.
            string Resultado4 = " select sum(saldo) saldo from coml_pedido_itens where empresa = " + _empresa + " and filial = " + _filial + " and pedido = '" + BelvebexConecta.Default.pedido + "'";
            OracleCommand DCmd4 = Classe.ConexaoComando(Resultado4);
            DCmd4.Connection = conn_efetivar;
            DCmd4.Transaction = tx_efetivar;
            DCmd4.CommandType = CommandType.Text;
            try
            {
                OracleDataReader row4 = Classe.DBReader();
                row4 = DCmd4.ExecuteReader();
                while (row4.Read())
                {
                    string saldo = row4["saldo"].ToString();
                    // Only a sum that prints as "0" sets situacao to 2. A positive remainder
                    // leaves the order as it is. So does a null sum, which prints as an empty
                    // string.
                    if (saldo == "0")
                    {
                        OracleCommand cmd_update_dep = Classe.ConexaoComando(" update coml_pedido  set situacao = 2  where empresa = " + _empresa + " and filial = " + _filial + " and pedido = '" + BelvebexConecta.Default.pedido + "'");
                        try
                        {
                            cmd_update_dep.Connection = conn_efetivar;
                            cmd_update_dep.Transaction = tx_efetivar;
                            cmd_update_dep.CommandType = CommandType.Text;
                            cmd_update_dep.ExecuteNonQuery();
                        }

                        catch (Exception er)
                        {
                            MessageBox.Show("Erro: " + er);
                            cmd_update_dep.Dispose();
                            row4.Close();
                            tx_efetivar.Rollback();
                            conn_efetivar.Close();
                            return;
                        }
                        cmd_update_dep.Dispose();
                    }
                }
            }
            catch (Exception er)
            {
                // If the read or its loop throws, everything written so far is rolled back and the
                // receipt ends.
                DCmd4.Dispose();
                tx_efetivar.Rollback();
                conn_efetivar.Close();
                MessageBox.Show(er.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            finally
            {
                DCmd4.Dispose();
            }
            DCmd4.Dispose();

            // This is the current highest pdv_sequencial, not one past it. Every till row of this
            // receipt, counter entries included, is written with this same value.
            string Resultado2 = " select to_char(nvl(max(pdv_sequencial),0)) codigo " +
                                "  from cpag_movto_conta " +
                                " where empresa = " + _empresa +
                                "  and filial = " + _filial;
            // This read and the movto_banco lookup below go through Classe.DBRetornaValor, not
            // ValorNaTransacao.
            string NCODIGO2 = Classe.DBRetornaValor(Resultado2);

            // When the first payment type's movto_banco is "N", a negated counter entry follows
            // the first till row.
            Resultado2 = " select movto_banco from crec_tipo_baixa " +
                                " where codigo = " + cbFormaPagto.SelectedValue;
            string banco_movto = Classe.DBRetornaValor(Resultado2);

            // The previous balance is taken at sysdate with 1 as the third argument, the same
            // value that is written to conta.
            Resultado2 = " select to_char(f_cpag_saldo_anterior("
                        + _empresa + ", "
                        + _filial + ", 1, sysdate)) from dual";
            string Saldo_Ant2 = Classe.DBRetornaValor(Resultado2);

            // The next code is the highest existing code plus one. Example: highest 120 gives 121;
            // no rows gives nvl 0, then 1.
            Resultado2 = " select to_char(nvl(max(codigo),0) + 1) codigo " +
                                "  from cpag_movto_conta " +
                                " where empresa = " + _empresa +
                                "  and filial = " + _filial;

            string cpag_codigo = Classe.DBRetornaValor(Resultado2);

            string historico = "Recebimento do pedido: " + BelvebexConecta.Default.pedido + 
                                " Mesa: " + pdMesa.Text +" Forma de pagamento: " + cbFormaPagto.Text;



            // Amounts go into the SQL as literals. Replace turns a comma decimal separator into a
            // dot, so 45,5 under a comma culture becomes 45.5. Only historico is a bound
            // parameter. The entry has tipo_movto 4, and docto and pedido are both the order
            // number.
            OracleCommand DCmd2 = Classe.ConexaoComando("insert into cpag_movto_conta (" +
                                                         "empresa, filial, codigo, conta, saldo_anterior," +
                                                         "valor,  emissao, historico, dep_um_dia, docto, tipo_movto, " +
                                                         "titulo, data_contabil, conta_custo,  estorno, " +
                                                         "usuario_estorno, filial_pedido, pedido, nota_saida, " +
                                                         "filial_chamada, chamada, tipo_baixa, pdv_sequencial) " +
                                                         "values (" +
                                                         _empresa + ", " +
                                                         _filial + ", " +
                                                         cpag_codigo + ", 1, " +
                                                         Saldo_Ant2.Replace(",", ".") + ", " +
                                                         recebido_atu.ToString().Replace(",", ".") + ",  sysdate, " +
                                                         ":historico, null, '" +
                                                         BelvebexConecta.Default.pedido + "', 4, null, sysdate, null,  null, null, " +
                                                         _filial + ", '" +
                                                         BelvebexConecta.Default.pedido + "', null, null, null, " +
                                                         cbFormaPagto.SelectedValue + ", " +
                                                         NCODIGO2 + ")");
            DCmd2.Parameters.AddWithValue("historico", historico);


            try
            {
                DCmd2.Connection = conn_efetivar;
                DCmd2.Transaction = tx_efetivar;
                DCmd2.CommandType = CommandType.Text;
                DCmd2.ExecuteNonQuery();
            }
            catch (Exception er)
            {
                MessageBox.Show("Erro: " + er);
                DCmd2.Dispose();
                tx_efetivar.Rollback();
                conn_efetivar.Close();
                return;
            }
            DCmd2.Dispose();
            // contra-partida

            if (banco_movto == "N")
            {
                // The balance and next code are read through the transaction, so they include the
                // row just inserted. Example: after code 121 was written, the counter entry gets
                // 122.
                Resultado2 = " select to_char(f_cpag_saldo_anterior("
                        + _empresa + ", "
                        + _filial + ", 1, sysdate)) from dual";
                Saldo_Ant2 = ValorNaTransacao(Resultado2);

                Resultado2 = " select to_char(nvl(max(codigo),0) + 1) codigo " +
                                    "  from cpag_movto_conta " +
                                    " where empresa = " + _empresa +
                                    "  and filial = " + _filial;

                cpag_codigo = ValorNaTransacao(Resultado2);

                historico = "Contra-Partida do pedido: " + BelvebexConecta.Default.pedido +
                                    " Mesa: " + pdMesa.Text + " Forma de pagamento: " + cbFormaPagto.Text;
                // Negating the amount makes the pair cancel out. Example: 45.5 and -45.5 sum to
                // zero in conta 1. The entry is written with tipo_movto 1 instead of 4.
                recebido_atu = recebido_atu * -1;

                // The counter entry keeps the same tipo_baixa, order and pdv_sequencial as the
                // entry it offsets.
                OracleCommand DCmd3 = Classe.ConexaoComando("insert into cpag_movto_conta (" +
                                            "empresa, filial, codigo, conta, saldo_anterior," +
                                            "valor,  emissao, historico, dep_um_dia, docto, tipo_movto, " +
                                            "titulo, data_contabil, conta_custo,  estorno, " +
                                            "usuario_estorno, filial_pedido, pedido, nota_saida, " +
                                            "filial_chamada, chamada, tipo_baixa, pdv_sequencial) " +
                                            "values (" +
                                            _empresa + ", " +
                                            _filial + ", " +
                                            cpag_codigo + ", 1, " +
                                            Saldo_Ant2.ToString().Replace(",", ".") + ", " +
                                            recebido_atu.ToString().Replace(",", ".") + ",  sysdate, " +
                                            ":historico, null, '" +
                                            BelvebexConecta.Default.pedido + "', 1, null, sysdate, null,  null, null, " +
                                            _filial + ", '" +
                                            BelvebexConecta.Default.pedido + "', null, null, null, " +
                                            cbFormaPagto.SelectedValue + ", " +
                                            NCODIGO2 + ")");
                DCmd3.Parameters.AddWithValue("historico", historico);


                try
                {
                    DCmd3.Connection = conn_efetivar;
                    DCmd3.Transaction = tx_efetivar;
                    DCmd3.CommandType = CommandType.Text;
                    DCmd3.ExecuteNonQuery();
                }
                catch (Exception er)
                {
                    MessageBox.Show("Erro: " + er);
                    DCmd3.Dispose();
                    tx_efetivar.Rollback();
                    conn_efetivar.Close();
                    return;
                }
                DCmd3.Dispose();
                // contra-partida
            }


            // A negative second amount is also skipped, not only a zero one.
            if (recebido_atu2 > 0)
            {
                // gera 2a forma pagto
                
                Resultado2 = " select movto_banco from crec_tipo_baixa " +
                                " where codigo = " + cbFormaPagto2.SelectedValue;
                 // The second payment type's movto_banco decides its own counter entry,
                 // independently of the first.
                 string banco_movto2 = Classe.DBRetornaValor(Resultado2);

                Resultado2 = " select to_char(f_cpag_saldo_anterior("
                            + _empresa + ", "
                            + _filial + ", 1, sysdate)) from dual";
                 // These reads see every row this receipt has inserted so far. Example: after
                 // codes 121 and 122, the second payment gets 123.
                 string Saldo_Ant2_2 = ValorNaTransacao(Resultado2);

                 Resultado2 = " select to_char(nvl(max(codigo),0) + 1) codigo " +
                                     "  from cpag_movto_conta " +
                                     " where empresa = " + _empresa +
                                     "  and filial = " + _filial;

                 string cpag_codigo2 = ValorNaTransacao(Resultado2);

                 string historico2 = "Recebimento do pedido: " + BelvebexConecta.Default.pedido +
                                 " Mesa: " + pdMesa.Text+ " Forma de pagamento: " + cbFormaPagto2.Text;



                 // This has the same layout as the first payment's entry, with the second amount
                 // and payment type and tipo_movto 4.
                 OracleCommand DCmd2_2 = Classe.ConexaoComando("insert into cpag_movto_conta (" +
                                                              "empresa, filial, codigo, conta, saldo_anterior," +
                                                              "valor,  emissao, historico, dep_um_dia, docto, tipo_movto, " +
                                                              "titulo, data_contabil, conta_custo,  estorno, " +
                                                              "usuario_estorno, filial_pedido, pedido, nota_saida, " +
                                                              "filial_chamada, chamada, tipo_baixa, pdv_sequencial) " +
                                                              "values (" +
                                                              _empresa + ", " +
                                                              _filial + ", " +
                                                              cpag_codigo2 + ", 1, " +
                                                              Saldo_Ant2_2.Replace(",", ".") + ", " +
                                                              recebido_atu2.ToString().Replace(",", ".") + ",  sysdate, " +
                                                              ":historico, null, '" +
                                                              BelvebexConecta.Default.pedido + "', 4, null, sysdate, null,  null, null, " +
                                                              _filial + ", '" +
                                                              BelvebexConecta.Default.pedido + "', null, null, null, " +
                                                              cbFormaPagto2.SelectedValue + ", " +
                                                              NCODIGO2 + ")");
                 DCmd2_2.Parameters.AddWithValue("historico", historico2);


                 try
                 {
                     DCmd2_2.Connection = conn_efetivar;
                     DCmd2_2.Transaction = tx_efetivar;
                     DCmd2_2.CommandType = CommandType.Text;
                     DCmd2_2.ExecuteNonQuery();
                 }
                 catch (Exception er)
                 {
                     MessageBox.Show("Erro: " + er);
                     DCmd2_2.Dispose();
                     tx_efetivar.Rollback();
                     conn_efetivar.Close();
                     return;
                 }
                 DCmd2_2.Dispose();
                 // contra-partida
                 if (banco_movto2 == "N")
                 {
                        // The counter entry for the second payment reuses the Saldo_Ant2,
                        // cpag_codigo and historico variables, which the first payment's steps no
                        // longer need.
                        Resultado2 = " select to_char(f_cpag_saldo_anterior("
                        + _empresa + ", "
                        + _filial + ", 1, sysdate)) from dual";
                        Saldo_Ant2 = ValorNaTransacao(Resultado2);

                        Resultado2 = " select to_char(nvl(max(codigo),0) + 1) codigo " +
                                            "  from cpag_movto_conta " +
                                            " where empresa = " + _empresa +
                                            "  and filial = " + _filial;

                        cpag_codigo = ValorNaTransacao(Resultado2);

                        historico = "Contra-Partida do pedido: " + BelvebexConecta.Default.pedido +
                                            " Mesa: " + pdMesa.Text  + " Forma de pagamento: " + cbFormaPagto2.Text;
                        // The amount is negated the same way as for the first payment, so this
                        // pair also sums to zero.
                        recebido_atu2 = recebido_atu2 * -1;

                        OracleCommand DCmd3 = Classe.ConexaoComando("insert into cpag_movto_conta (" +
                                                    "empresa, filial, codigo, conta, saldo_anterior," +
                                                    "valor,  emissao, historico, dep_um_dia, docto, tipo_movto, " +
                                                    "titulo, data_contabil, conta_custo,  estorno, " +
                                                    "usuario_estorno, filial_pedido, pedido, nota_saida, " +
                                                    "filial_chamada, chamada, tipo_baixa, pdv_sequencial) " +
                                                    "values (" +
                                                    _empresa + ", " +
                                                    _filial + ", " +
                                                    cpag_codigo + ", 1, " +
                                                    Saldo_Ant2.ToString().Replace(",", ".") + ", " +
                                                    recebido_atu2.ToString().Replace(",", ".") + ",  sysdate, " +
                                                    ":historico, null, '" +
                                                    BelvebexConecta.Default.pedido + "', 1, null, sysdate, null,  null, null, " +
                                                    _filial + ", '" +
                                                    BelvebexConecta.Default.pedido + "', null, null, null, " +
                                                    cbFormaPagto2.SelectedValue + ", " +
                                                    NCODIGO2 + ")");
                        DCmd3.Parameters.AddWithValue("historico", historico);


                        try
                        {
                            DCmd3.Connection = conn_efetivar;
                            DCmd3.Transaction = tx_efetivar;
                            DCmd3.CommandType = CommandType.Text;
                            DCmd3.ExecuteNonQuery();
                        }
                        catch (Exception er)
                        {
                            MessageBox.Show("Erro: " + er);
                            DCmd3.Dispose();
                            tx_efetivar.Rollback();
                            conn_efetivar.Close();
                            return;
                        }
                        DCmd3.Dispose();
                        // contra-partida
                 }

            }
            // Every failure path above rolls back, closes the connection and returns, so only a
            // fully written receipt reaches this commit.
            tx_efetivar.Commit();
            conn_efetivar.Close();


            double troco_atu = 0;
            try
            {
                troco_atu = Convert.ToDouble(pdTroco.Text);
            }
            catch
            {
            }

            string Resultado1 = " select to_char(f_cpag_saldo_anterior("
                        + _empresa + ", "
                        + _filial + ", 1, sysdate)) from dual";
            string Saldo_Ant = Classe.DBRetornaValor(Resultado1);

            Resultado1 = " select to_char(nvl(max(codigo),0) + 1) codigo " +
                                "  from cpag_movto_conta " +
                                " where empresa = " + _empresa +
                                "  and filial = " + _filial;

            string cpag_codigo1 = Classe.DBRetornaValor(Resultado1);

            string historico1 = "Troco do pedido: " + BelvebexConecta.Default.pedido +
                                " Mesa: " + pdMesa.Text;

            // Success is reported only after the commit, before the optional receipt printing.
            MessageBox.Show("Recebimento concluido com sucesso", "Recebimento", MessageBoxButtons.OK, MessageBoxIcon.Information);


            DialogResult rs = DialogResult.No;
            // Button1 is the default, so pressing Enter answers Yes and prints.
            rs = MessageBox.Show("Deseja imprimir recibo da Comanda / Mesa " + pdMesa.Text, "Pedido Comanda / Mesa",
                             MessageBoxButtons.YesNo,
                             MessageBoxIcon.Question,
                             MessageBoxDefaultButton.Button1);

            if (rs == DialogResult.Yes)
            {

                // The company's fantasia name is the first line of the receipt.
                string selectsql1 = "select to_char(fantasia) from sist_empresa " +
                                    " where empresa = " + _empresa + " and filial = " + _filial;
                string nomeempresa = Classe.DBRetornaValor(selectsql1);

                string porta = string.Empty;

                // The printer port comes from this parameter function and is passed to zt.Inicio
                // when the header is printed.
                Resultado1 = "select to_char(F_SIST_VALOR_PARAMETRODEF("
                           + _empresa + ", " + _filial + ", 1128,'LPT3')) from dual ";
                porta = Classe.DBRetornaValor(Resultado1);

                ImprimeTexto zt = new ImprimeTexto();

                // The table's location is read from the order row and printed under the table
                // number.
                string consulta_local = "select to_char(mesa_local) from coml_pedido " +
                                    " where empresa = " + _empresa + " and filial = " + _filial +
                                    " and pedido = '" + BelvebexConecta.Default.pedido + "'";
                string mesa_local = Classe.DBRetornaValor(consulta_local);

                double totalbruto = 0;
                string cabecalho = "N";
                int x_lin = 1;
                // This loop walks the same grid rows as the balance update, starting at row 1.
                for (; x_lin < fg.Rows.Count; x_lin++)
                {
                    try
                    {
                        // The text is placed in the SQL as a literal, so single quotes are
                        // doubled. Cast to char(6) cuts it to six characters and pads it with
                        // spaces, so "ABC" becomes "ABC   " and the columns line up. Oracle treats
                        // a substr start of 0 as 1.
                        Resultado1 = "select cast(substr('" + fg[x_lin, 1].ToString().Replace("'", "''") + "',0,6) as char(6)) from dual ";
                        string codigo_produto = Classe.DBRetornaValor(Resultado1);

                        // The description is fixed at 21 characters the same way, to fit under the
                        // Descricao heading.
                        Resultado1 = "select cast(substr('" + fg[x_lin, 2].ToString().Replace("'", "''") + "',0,21)as char(21)) from dual ";
                        string descr_produto = Classe.DBRetornaValor(Resultado1);

                        // Column 4 is the unit price and column 10 the quantity received, the same
                        // column taken off the item balance. A row that fails to parse is skipped
                        // and not added to the total.
                        double val_unit = Convert.ToDouble(fg[x_lin, 4].ToString());
                        double quantidade = Convert.ToDouble(fg[x_lin, 10].ToString());
                        // Example: unit price 12.50 and quantity 2 give 25.00.
                        double val_total = val_unit * quantidade;

                        // The header, and the opening of the printer port, happen once, on the
                        // first row that parses.
                        if (cabecalho == "N")
                        {
                            zt.Inicio(porta);
                            zt.ImpLF(nomeempresa);
                            zt.ImpLF("-----------------------------------------------");
                            zt.Pula(1);
                            zt.ImpLF("Comanda / Mesa:   " + pdMesa.Text);
                            zt.ImpLF("Local:   " + mesa_local);
                            zt.ImpLF("Pedido: " + codigo_pedido);
                            zt.Pula(1);
                            zt.ImpLF("_____________Recebimento Pedido_______________");
                            zt.Pula(1);
                            zt.ImpLF("Prod.  Descricao              Qtde      Valor ");
                            zt.ImpLF("----------------------------------------------");
                            cabecalho = "S";
                        }

                        // Only positive quantities get a printed line, but every parsed row's
                        // total is added to totalbruto below.
                        if (quantidade > 0)
                        {
                            // The total uses the current culture's separators; 1234.5 prints as
                            // 1,234.50 in English or 1.234,50 in a comma culture.
                            zt.ImpLF(codigo_produto + descr_produto + "   " + quantidade + "       " + val_total.ToString("###,###,##0.00"));
                        }

                        totalbruto = totalbruto + val_total;
                    }

                    catch
                    {

                    }
                }

                // The footer shows the summed totals, the current date and time, then line feeds
                // before the cut.
                zt.ImpLF("----------------------------------------------");
                zt.ImpLF("Total do Recibo:              R$ " + totalbruto.ToString("###,###,##0.00"));

                zt.Pula(2);
                zt.ImpLF(DateTime.Now.ToString());
                zt.Pula(3);
                // The paper is cut before zt.Fim closes the print.
                zt.Corta();
                zt.Fim();


            }
            // These run whether or not the receipt was printed.
            receber();
            criatilebar();
        }
         
        /// <summary>
        /// Enter is swallowed and turned into Tab, so leaving the discount field ends the edit the
        /// same way as tabbing.
        /// </summary>
        private void pdDesconto_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                e.Handled = true;
                e.SuppressKeyPress = true;
                // Moving focus raises pdDesconto_Validating, which recalculates the grid with the
                // new discount.
                SendKeys.Send("{TAB}"); // whatever key to finish the editing
            }
        }

        private void pdDesconto_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // The recalculation runs whenever focus leaves the discount field, including through
            // the Enter key handled above.
            calculagrid();
        }

        private void TempoparaChat_Tick(object sender, EventArgs e)
        {
            // Each timer tick calls criatilebar again.
            criatilebar();
        }

        private void btBalcao_Click(object sender, EventArgs e)
        {
            DialogResult rs = DialogResult.No;
            rs = MessageBox.Show("Deseja imprimir produtos na Retaguarda da mesa: " + pdMesa.Text + " ?", "Impressão",
                             MessageBoxButtons.YesNo,
                             MessageBoxIcon.Question,
                             MessageBoxDefaultButton.Button1);

            if (rs == DialogResult.No)
            {
                return;
            }
            // The balcony print runs before the kitchen print. Answering No skips both.
            imprimebalcao();
            imprimecozinha();
        }

        /// <summary>
        /// The payment fields are cleared here. SelectTab raises SelectedIndexChanged only if the
        /// tab actually changes, and that handler also empties both grids.
        /// </summary>
        private void pdVoltar_Click(object sender, EventArgs e)
        {
            pdValorItem.Text = string.Empty;
            pdValorSaldo.Text = string.Empty;
            pdRecebido.Text = string.Empty;
            pdTroco.Text = string.Empty;

            lblHoraCozinha.Text = string.Empty;
            lblHoraPedido.Text = string.Empty;
            tbObsConferencia.Text = string.Empty;
            pdDesconto.Text = string.Empty;
            pdFormaPagto1.Text = string.Empty;
            pdFormaPagto2.Text = string.Empty;
            tabPage3.Enabled = false;
            tabControl1.SelectTab(tabPage1);
        }

        /// <summary>
        /// Any tab change clears the payment fields, the client and both grids, whichever tab is
        /// chosen.
        /// </summary>
        private void tabControl1_SelectedIndexChanged(object sender, EventArgs e)
        {
            // tabPage3 is disabled only when the user returns to tabPage1; other tabs leave its
            // state unchanged.
            if (tabControl1.SelectedTab == tabPage1)
            {
                tabPage3.Enabled = false;
            }
            pdValorItem.Text = string.Empty;
            pdValorSaldo.Text = string.Empty;
            pdRecebido.Text = string.Empty;
            pdTroco.Text = string.Empty;
            pdDesconto.Text = string.Empty;
            pdFormaPagto1.Text = string.Empty;
            pdFormaPagto2.Text = string.Empty;
            cbCliente.Text = string.Empty;
            lblHoraCozinha.Text = string.Empty;
            lblHoraPedido.Text = string.Empty;
            tbObsConferencia.Text = string.Empty;
            // Rows are removed from the last one down to 1, so each index stays valid as rows
            // shift. Row 0 is kept.
            int i = fg.Rows.Count - 1;
            for (; i > 0; i--)
            {
                fg.RemoveItem(i);
            }
            int y = fgplano.Rows.Count - 1;
            for (; y > 0; y--)
            {
                fgplano.RemoveItem(y);
            }
        }

        private void cbCliente_SelectedValueChanged(object sender, EventArgs e)
        {
            // A client change empties fgplano down to row 0 but leaves the item grid fg alone.
            int y = fgplano.Rows.Count - 1;
            for (; y > 0; y--)
            {
                fgplano.RemoveItem(y);
            }

        }
    }
}
