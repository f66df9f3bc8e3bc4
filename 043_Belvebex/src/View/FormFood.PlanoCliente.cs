/*
 * Lets the operator pay the current order's items with a customer's prepaid plan credits, and move
 * an order to another table. plano() fills fgplano with the customer's credits that still have
 * units left and are still valid. fgplano_AfterEdit limits the units typed in column 7 to what
 * each credit has left. btBaixaPlano_Click splits those units over the order items typed in fg
 * column 9, then writes the item balances, the usage records and the credit's used count, and
 * marks the order when nothing is left to pay. Every order write reads the order number that
 * BuscaPedido leaves in BelvebexConecta.Default.pedido, and each statement opens its own
 * connection with no transaction spanning them.
 */
using System;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Media;
using System.Data;
using System.Data.OracleClient;
using Belvebex.View;
using System.ServiceProcess;
using C1.Win.C1FlexGrid;

namespace Belvebex.View
{
    public partial class FormFood : Form
    {
        #region Plano Cliente

        /// <summary>
        /// Rebuilds fgplano from the database for the customer picked in cbCliente and the current
        /// branch. Column 7 is the only editable column, and hidden column 8 keeps the credit code
        /// that btBaixaPlano_Click later reads back.
        /// </summary>
        private void plano()
        {

            // An empty pdMesa stops the load before any grid change, so the previous rows stay on
            // screen.
            if (pdMesa.Text.Length == 0)
            {
                MessageBox.Show("Selecione uma Comanda / Mesa para recebimento!");
                return;
            }

            //Ajuste Sessão
            Classe.Sessao = BelvebexConecta.Default.Sessao;

            // Removes rows from the bottom up so the remaining indexes stay valid, and stops at 1
            // so header row 0 is kept.
            int vi = fgplano.Rows.Count - 1;
            for (int i = vi; i > 0; i--)
            {
                fgplano.RemoveItem(i);
            }

            // Sets nine columns: column 0 is hidden and stays empty, columns 1 to 7 show the
            // credit, and column 8 is hidden and holds the credit code.
            fgplano.Cols.Count = 9;
            fgplano.Cols[0].Visible = false;
            fgplano.Cols[8].Visible = false;
            fgplano[0, 1] = "Data";
            fgplano[0, 2] = "Produto";
            fgplano[0, 3] = "Descrição";
            fgplano[0, 4] = "Validade";
            fgplano[0, 5] = "Qtde";
            fgplano[0, 6] = "Utilizada";
            fgplano[0, 7] = "Utilizar";
            fgplano.Cols[1].Width = 62;
            fgplano.Cols[2].Width = 60;
            fgplano.Cols[3].Width = 200;
            fgplano.Cols[4].Width = 50;
            fgplano.Cols[5].Width = 50;
            fgplano.Cols[6].Width = 50;
            fgplano.Cols[7].Width = 50;
            fgplano.Cols[1].AllowEditing = false;
            fgplano.Cols[2].AllowEditing = false;
            fgplano.Cols[3].AllowEditing = false;
            fgplano.Cols[4].AllowEditing = false;
            fgplano.Cols[5].AllowEditing = false;
            fgplano.Cols[6].AllowEditing = false;
            fgplano.Cols[7].AllowEditing = true;


            // Removing the handler before adding it keeps exactly one subscription however many
            // times plano() runs; without this each reload would add another and the limit check
            // would run repeatedly per edit.
            fgplano.AfterEdit -= new RowColEventHandler(fgplano_AfterEdit);
            fgplano.AfterEdit += new RowColEventHandler(fgplano_AfterEdit);


            String sql;
            sql = "";
            // Only credits with units left are returned, that is nvl(qtde_utilizada,0) < qtde, and
            // only while the working days counted by F_SIST_DIAS_UTEIS_PERIODO from the credit
            // date to now are within dias_validade. The empty utilizar column leaves grid column 7
            // blank for input, and "order by 1" lists the oldest credit date first. Example: qtde
            // 10 with 4 used is listed, with 6 units left.
            sql = " select trunc(a.data) data, a.produto, b.desc_produto, a.dias_validade, a.qtde, nvl(a.qtde_utilizada, 0) qtde_utilizada, '' utilizar, a.codigo " +
                  " from crec_credito a, v_enge_produto_cadastro b " +
                  " where a.empresa = " + _empresa +
                  " and a.cliente   = :cliente" +
                  " and a.filial = :filial" +
                  " and b.empresa = a.empresa " +
                  " and a.produto = b.produto " +
                  " and a.produto is not null " +
                  " and nvl(a.qtde_utilizada, 0) < a.qtde " +
                  " and F_SIST_DIAS_UTEIS_PERIODO( a.empresa, a.filial, a.data, sysdate) <= a.DIAS_VALIDADE order by 1 asc";


            // Sets up the query's connection and command and binds the customer and the branch
            // before the reader opens.
            OracleConnection conDatabase = Classe.ConexaoBanco();
            OracleCommand cmdDatabase = Classe.ConexaoComando(sql);
            cmdDatabase.Connection = conDatabase;
            cmdDatabase.CommandType = CommandType.Text;
            // The customer and the branch go in as bound parameters, while the company id is
            // written into the SQL text.
            cmdDatabase.Parameters.AddWithValue("cliente", cbCliente.SelectedValue);
            cmdDatabase.Parameters.AddWithValue("filial", _filial);

            try
            {
                conDatabase.Open();
                OracleDataReader drDatabase = Classe.DBReader();
                drDatabase = cmdDatabase.ExecuteReader();

                while (drDatabase.Read())
                {
                    String nolinha;
                    nolinha = "";
                    // The leading tab leaves hidden column 0 empty, so the eight tab-separated
                    // values fill columns 1 to 8 in query order, with codigo landing in hidden
                    // column 8.
                    nolinha = "\t" + drDatabase["data"] + "\t" +
                                     drDatabase["produto"] + "\t" +
                                     drDatabase["desc_produto"] + "\t" +
                                     drDatabase["dias_validade"] + "\t" +
                                     drDatabase["qtde"] + "\t" +
                                     drDatabase["qtde_utilizada"] + "\t" +
                                     drDatabase["utilizar"] + "\t" +
                                     drDatabase["codigo"];
                    fgplano.AddItem(nolinha);
                }
            }
            catch (Exception ex)
            {
                // After the message, execution carries on to the dispose calls below the catch, so
                // the command and connection are released again on the error path.
                MessageBox.Show("Erro: " + ex);
                cmdDatabase.Dispose();
                conDatabase.Dispose();
                conDatabase.Close();
            }

            cmdDatabase.Dispose();
            conDatabase.Dispose();
            conDatabase.Close();
        }

        /// <summary>
        /// Reloads the order for the table in pdMesa first. If no open order is found, the plan tab
        /// is disabled and the view goes back to tabPage1.
        /// </summary>
        private void btBaixaPlano_Click(object sender, EventArgs e)
        {
            BuscaPedido(pdMesa.Text);

            if (BelvebexConecta.Default.pedido.Length == 0)
            {
                tabPage3.Enabled = false;
                tabControl1.SelectTab(tabPage1);
                return;
            }


            // First pass: counts plan rows with a positive whole number in column 7. Blank or
            // non-numeric entries count as 0, so more than one such row stops the payment before
            // anything is written.
            int codigo = 0;
            int qtde = 0;
            int qtdecontrol = 0;
            for (int r = 1; r < fgplano.Rows.Count; r++)
            {
                try
                {
                    qtde = Convert.ToInt32(fgplano[r, 7].ToString());
                }
                catch
                {
                    qtde = 0;
                }
                if (qtde > 0)
                {
                    qtdecontrol++;
                }
            }
            if (qtdecontrol > 1)
            {
                MessageBox.Show("Somente pode baixar um plano por vez.");
                return;
            }

            // controle becomes "S" only after an item write succeeds, and later steps read it to
            // decide whether to update the credit and check the order balance.
            String controle = "N";
            for (int r = 1; r < fgplano.Rows.Count; r++)
            {
                codigo = 0;
                qtde = 0;
                // The credit code comes from hidden column 8 of every row, including rows with no
                // quantity entered.
                codigo = Convert.ToInt32(fgplano[r, 8].ToString());
                try
                {
                    qtde = Convert.ToInt32(fgplano[r, 7].ToString());
                }
                catch
                {
                    qtde = 0;
                }
                // Only the single row with a positive quantity gets here. Its quantity must be
                // split over the order items in fg, where column 9 is the amount to use, column 6
                // the item's balance and column 7 the item sequence.
                if (qtde > 0)
                {
                    int qtdebaixa = 0;
                    int credito = 0;
                    int itemfg = 0;
                    int totalbaixa = 0;
                    int qtdetotal = 0;

                    // Validation pass with no writes: each fg column 9 amount must not exceed that
                    // item's column 6 balance, and the amounts are summed into qtdetotal.
                    for (int s = 1; s < fg.Rows.Count; s++)
                    {
                        try
                        {
                            itemfg = Convert.ToInt32(fg[s, 9].ToString());
                        }
                        catch
                        {
                            itemfg = 0;
                        }
                        qtdetotal = qtdetotal + itemfg;
                        if (itemfg > Convert.ToInt32(fg[s, 6].ToString()))
                        {
                            MessageBox.Show("Informe um valor de plano igual ou menor ao saldo a pagar.", "Erro Pagamento com Plano");
                            return;
                        }
                    }
                    // The sum must equal the plan quantity exactly. Example: plan quantity 3 with
                    // item amounts 2 and 1 passes; amounts 2 and 2 give 4 and stop.
                    if (qtdetotal != qtde)
                    {
                        MessageBox.Show("Informe um valor total de plano igual ou menor ao saldo a pagar.", "Erro Pagamento com Plano");
                        return;
                    }

                    // Write pass: for each item with a positive amount, lowers the item balance
                    // and records the usage, keeping a running total in totalbaixa.
                    for (int s = 1; s < fg.Rows.Count; s++)
                    {
                        itemfg = 0;
                        qtdebaixa = Convert.ToInt32(fg[s, 6].ToString());
                        credito = Convert.ToInt32(fg[s, 7].ToString());
                        try
                        {
                            itemfg = Convert.ToInt32(fg[s, 9].ToString());
                        }
                        catch
                        {
                            itemfg = 0;
                        }
                        // Stops when a line asks for more than it still owes. The same check
                        // already ran before any line was written.
                        if (itemfg > qtdebaixa)
                        {
                            MessageBox.Show("Informe um valor de plano igual ou menor ao saldo a pagar.", "Erro Pagamento com Plano");
                            return;
                        }
                        // An item amount larger than the whole plan quantity stops the pass; items
                        // already written stay written.
                        if ((itemfg > 0) && (qtde < itemfg))
                        {
                            MessageBox.Show("Informe um valor de plano igual ou menor a ser utilizada.", "Erro Plano");
                            return;
                        }
                        // Caps the item amount at the units still left from the plan quantity.
                        // Example: qtde 5, totalbaixa 4, itemfg 3 becomes 1.
                        if (itemfg > (qtde - totalbaixa))
                        {
                            itemfg = qtde - totalbaixa;
                        }
                        if (itemfg > 0)
                        {
                            // The order is looked up again before each item write; if it has
                            // become empty, the method returns with earlier writes kept.
                            BuscaPedido(pdMesa.Text);

                            if (BelvebexConecta.Default.pedido.Length == 0)
                            {
                                tabPage3.Enabled = false;
                                tabControl1.SelectTab(tabPage1);
                                return;
                            }

                            OracleConnection conDatabase1 = Classe.ConexaoBanco();
                            // Lowers the balance of the order item whose sequence matches fg
                            // column 7 by the units used on it.
                            OracleCommand cmdDatabase1 = Classe.ConexaoComando(" update coml_pedido_itens " +
                                                                               " set saldo = saldo - " + itemfg +
                                                                               " where empresa = " + _empresa + 
                                                                               " and filial = " + _filial + 
                                                                               " and sequencia = " + credito +
                                                                               " and pedido = :pedido");
                            cmdDatabase1.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
                            try
                            {
                                cmdDatabase1.Connection = conDatabase1;
                                cmdDatabase1.CommandType = CommandType.Text;
                                conDatabase1.Open();
                                cmdDatabase1.ExecuteNonQuery();
                                conDatabase1.Close();
                            }
                            catch (Exception ex)
                            {
                                MessageBox.Show("Erro: " + ex);
                                cmdDatabase1.Dispose();
                                conDatabase1.Dispose();
                                conDatabase1.Close();
                                return;
                            }
                            cmdDatabase1.Dispose();
                            conDatabase1.Dispose();
                            conDatabase1.Close();

                            OracleConnection conDatabase2 = Classe.ConexaoBanco();
                            // Records one usage row per item, linking the order to the plan credit
                            // code, with VALOR 0 and QTDE equal to the units used. The customer
                            // comes from the order itself through the subquery, bound separately
                            // as :pedido_sub.
                            OracleCommand cmdDatabase2 = Classe.ConexaoComando(" insert into coml_pedido_credito" +
                                                                               "        (EMPRESA, FILIAL, PEDIDO, " +
                                                                               "         CREDITO, DESCRICAO, DATA, " +
                                                                               "         VALOR, CLIENTE, LOGIN, " +
                                                                               "         FILIAL_CREDITO, QTDE) " +
                                                                               " VALUES (" + _empresa + "," + _filial + 
                                                                               ", :pedido," + 
                                                                               codigo + ", 'Baixa por pagamento de pedido pelo plano', sysdate," +
                                                                               "0, (select cliente from coml_pedido where empresa = " + _empresa +
                                                                               " and filial = " + _filial + " and pedido = :pedido_sub), " + 
                                                                               BelvebexConecta.Default.CodigoUsuario + ", " + _filial + ", "+ itemfg + "  )");
                            cmdDatabase2.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
                            cmdDatabase2.Parameters.AddWithValue("pedido_sub", BelvebexConecta.Default.pedido);
                            try
                            {
                                cmdDatabase2.Connection = conDatabase2;
                                cmdDatabase2.CommandType = CommandType.Text;
                                conDatabase2.Open();
                                cmdDatabase2.ExecuteNonQuery();
                                conDatabase2.Close();
                            }
                            catch (Exception ex)
                            {
                                MessageBox.Show("Erro: " + ex);
                                cmdDatabase2.Dispose();
                                conDatabase2.Dispose();
                                conDatabase2.Close();
                                return;
                            }
                            cmdDatabase2.Dispose();
                            conDatabase2.Dispose();
                            conDatabase2.Close();
                            // Marks that at least one item was written and adds its units to the
                            // running total used by the cap above.
                            controle = "S";
                            totalbaixa = totalbaixa + itemfg;
                        }

                        qtdebaixa = 0;
                        credito = 0;
                        itemfg = 0;
                    }
                    // efetua baixa em crec_credito apenas se houve alguma alteração em itens
                    if (controle == "S")
                    {
                        // Adds the full plan quantity to qtde_utilizada and sets the balance to
                        // the unit value times the units left. Example: valor 100, qtde 10, 4
                        // used, qtde 3 gives 10 × (10 − 7) = 30, with 7 used.
                        OracleConnection conDatabase3 = Classe.ConexaoBanco();
                        OracleCommand cmdDatabase3 = Classe.ConexaoComando(" update crec_credito " +
                                                                           " set saldo = (valor / nvl(qtde,1)) * (nvl(qtde,1) - (nvl(qtde_utilizada,0) + " + qtde + ")), " +
                                                                           " qtde_utilizada = nvl(qtde_utilizada,0) + " + qtde +
                                                                           " where empresa = " + _empresa + 
                                                                           " and filial = " + _filial + 
                                                                           " and codigo = " + codigo);
                        try
                        {
                            cmdDatabase3.Connection = conDatabase3;
                            cmdDatabase3.CommandType = CommandType.Text;
                            conDatabase3.Open();
                            cmdDatabase3.ExecuteNonQuery();
                            conDatabase3.Close();
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show("Erro: " + ex);
                            cmdDatabase3.Dispose();
                            conDatabase3.Dispose();
                            conDatabase3.Close();
                            return;
                        }
                        cmdDatabase3.Dispose();
                        conDatabase3.Dispose();
                        conDatabase3.Close();

                    }

                    // After the writes, sums the order's item balances. The order gets situacao 2
                    // only when that sum reads back as the text "0".
                    if (controle == "S")
                    {
                    
                        //Ajuste Sessão
                        Classe.Sessao = BelvebexConecta.Default.Sessao;
                        String sql;
                        sql = "";
                        // The query returns a single summed row, so the read loop below runs once.
                        sql = " select sum(saldo) saldo from coml_pedido_itens where empresa = " + _empresa +
                              " and filial = " + _filial + 
                              " and pedido = :pedido";



                        OracleConnection conDatabase = Classe.ConexaoBanco();
                        OracleCommand cmdDatabase = Classe.ConexaoComando(sql);
                        cmdDatabase.Connection = conDatabase;
                        cmdDatabase.CommandType = CommandType.Text;
                        cmdDatabase.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);

                        try
                        {
                            conDatabase.Open();
                            OracleDataReader drDatabase = Classe.DBReader();
                            drDatabase = cmdDatabase.ExecuteReader();

                            while (drDatabase.Read())
                            {
                                String saldo;
                                saldo = drDatabase["saldo"].ToString();
                                // The check compares text, so only a sum that prints as "0"
                                // counts; a null sum becomes an empty string and leaves the order
                                // unchanged.
                                if (saldo == "0")
                                        {
                                            OracleConnection conDatabase12 = Classe.ConexaoBanco();
                                            OracleCommand cmdDatabase12 = Classe.ConexaoComando(" update coml_pedido " +
                                                                                                " set situacao = 2 " +
                                                                                                " where empresa = " + _empresa + 
                                                                                                " and filial = " + _filial + 
                                                                                                " and pedido = :pedido");
                                            cmdDatabase12.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
                                            try
                                            {
                                                cmdDatabase12.Connection = conDatabase12;
                                                cmdDatabase12.CommandType = CommandType.Text;
                                                conDatabase12.Open();
                                                cmdDatabase12.ExecuteNonQuery();
                                                conDatabase12.Close();
                                            }
                                            catch (Exception ex)
                                            {
                                                MessageBox.Show("Erro: " + ex);
                                                cmdDatabase12.Dispose();
                                                conDatabase12.Dispose();
                                                conDatabase12.Close();
                                                return;
                                            }
                                            cmdDatabase12.Dispose();
                                            conDatabase12.Dispose();
                                            conDatabase12.Close();
                                        }
                            }
                        }
                        catch (Exception ex_3)
                        {
                            // On error this disposes here and again in finally, then returns, so
                            // the success message is not shown.
                            cmdDatabase.Dispose();
                            conDatabase.Close();
                            conDatabase.Dispose();
                            MessageBox.Show(ex_3.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                            return;
                        }
                        finally
                        {
                            cmdDatabase.Dispose();
                            conDatabase.Close();
                            conDatabase.Dispose();
                        }
                        cmdDatabase.Dispose();
                        conDatabase.Close();
                        conDatabase.Dispose();

                        // Shown once, after the credit update and the balance check for the
                        // selected plan row.
                        MessageBox.Show("Baixa concluida com sucesso", "Baixa pelo Plano", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);

                    }
                }
            }

            // Clears the plan grid after any outcome that reaches here, including when no row had
            // a quantity, so the operator must search again before another payment; receber() then
            // runs.
            int j1 = fgplano.Rows.Count - 1;
            for (int i = j1; i > 0; i--)
            {
                fgplano.RemoveItem(i);
            }
            receber();
        }

        /// <summary>
        /// Checks the value typed in column 7 against what the credit has left, which is column 5
        /// minus column 6. Non-numeric text shows a message and stays in the cell. A value above
        /// what is left resets the cell to "0". Example: qtde 10, used 4, entering 7 resets the
        /// cell; entering 6 is kept.
        /// </summary>
        private void fgplano_AfterEdit(object sender, RowColEventArgs e)
        {
            double estoque = 0;
            double est = 0;
            double qtde = 0;
            double qtdeuti = 0;

            if (fgplano[e.Row, 7].ToString().Length > 0)
            {
                try
                {
                    qtdeuti = Convert.ToDouble(fgplano[e.Row, 7].ToString());
                }
                catch
                {
                    MessageBox.Show("Informe uma quantidade maior que zero.");
                    qtdeuti = 0;
                    return;
                }

                // Zero or negative entries are accepted without a message; btBaixaPlano_Click
                // skips rows whose quantity is not positive.
                if (qtdeuti > 0)
                {
                    try
                    {
                        // Unreadable quantity or used columns count as 0, which can lower what is
                        // treated as left.
                        qtde = Convert.ToDouble(fgplano[e.Row, 5].ToString());
                    }
                    catch
                    {
                        qtde = 0;
                    }

                    try
                    {
                        est = Convert.ToDouble(fgplano[e.Row, 6].ToString());
                    }
                    catch
                    {
                        est = 0;
                    }

                    try
                    {
                        estoque = qtde - est;
                    }
                    catch
                    {
                        MessageBox.Show("Informe uma quantidade válida.");
                        return;
                    }

                    if (estoque < qtdeuti)
                    {
                        MessageBox.Show("Quantidade a ser recebida não pode ser maior que a quantidade de saldo");
                        fgplano[e.Row, 7] = "0";
                    }
                }
            }
        }

        /// <summary>
        /// Always clears the plan grid, then loads credits only when a customer is selected. A
        /// failed conversion and the value -1 are both treated as no customer, leaving the grid
        /// empty.
        /// </summary>
        private void btBuscaPlano_Click(object sender, EventArgs e)
        {
            int vi = fgplano.Rows.Count - 1;
            for (int i = vi; i > 0; i--)
            {
                fgplano.RemoveItem(i);
            }
            int cliente = 0;
            try
            {
                cliente = Convert.ToInt32(cbCliente.SelectedValue);
            }
            catch { 
                cliente = 0; 
            }
            if (cliente == -1) cliente = 0;
            if (cliente != 0)
            {
                plano();
            }
        }

        /// <summary>
        /// Writes 0 into fg column 10 on every data row; an error on a row is ignored and the loop
        /// goes on to the next row.
        /// </summary>
        private void btZerarSaldo_Click(object sender, EventArgs e)
        {
            for (int j = 1; j < fg.Rows.Count; j++)
            {
                try
                {
                    fg[j, 10] = 0;
                }
                catch
                {
                    ;
                }
            }
        }

        #endregion




        private void mnuTrocarMesa_Click(object sender, EventArgs e)
        {
            TrocarMesa();
        }

        #region Outras Funções 

        /// <summary>
        /// Moves the open order of the table in pdMesa to a destination table typed by the
        /// operator, refusing when the destination already has an open order.
        /// </summary>
        private void TrocarMesa()
        {
            if (pdMesa.Text == string.Empty)
            {
                MessageBox.Show("Nenhuma Comanda / Mesa foi selecionada.", "Selecionar Comanda / Mesa", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }

            // Empty or non-numeric input fails Convert.ToInt32 and gives the "valid number"
            // message. Only values above 60 are refused as too high, so zero and negative numbers
            // go on to the lookup.
            string mesa = InputBox("Informe a mesa de destino: ", "Troca de Mesa", "");

            try
            {
                if (Convert.ToInt32(mesa) > 60)
                {
                    MessageBox.Show("Número máximo de mesas ultrapassado.", "Troca de Mesa", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return;
                }
            }
            catch
            {
                MessageBox.Show("Informe um número válido para a mesa destino.", "Troca de Mesa", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }

            string msg = "";

            //validar se existe pedido aberto com mesa de destino
            //Ajuste Sessão
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            String sql1;
            sql1 = "";
            // Looks for open orders (situacao 0) on the destination table in the same company and
            // branch. Any row found sets msg to "S", which blocks the move.
            sql1 = "Select 'S' sim, pedido from coml_pedido where empresa = " + _empresa + " and situacao = 0 and filial = " + _filial + " and mesa = :mesa";

            OracleConnection conDatabase1 = Classe.ConexaoBanco();
            OracleCommand cmdDatabase1 = Classe.ConexaoComando(sql1);
            cmdDatabase1.Connection = conDatabase1;
            cmdDatabase1.CommandType = CommandType.Text;
            cmdDatabase1.Parameters.AddWithValue("mesa", mesa);

            try
            {
                conDatabase1.Open();
                OracleDataReader drDatabase1 = Classe.DBReader();
                drDatabase1 = cmdDatabase1.ExecuteReader();

                while (drDatabase1.Read())
                {
                    msg = drDatabase1.GetString(0);
                    drDatabase1.GetValue(1);
                }
            }
            catch (Exception ex_3)
            {
                cmdDatabase1.Dispose();
                conDatabase1.Close();
                conDatabase1.Dispose();
                MessageBox.Show(ex_3.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }
            finally
            {
                cmdDatabase1.Dispose();
                conDatabase1.Close();
                conDatabase1.Dispose();
            }
            cmdDatabase1.Dispose();
            conDatabase1.Close();
            conDatabase1.Dispose();


            // The destination check runs before the source order is looked up, so an occupied
            // destination is reported even when the source has no open order.
            if (msg == "S")
            {
                MessageBox.Show("Mesa destino já possui pedido aberto.", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }
            else
            {
                // BuscaPedido fills BelvebexConecta.Default.pedido for the source table; empty
                // means nothing to move.
                BuscaPedido(pdMesa.Text);

                if (BelvebexConecta.Default.pedido.Length == 0)
                {
                    MessageBox.Show("Mesa de origem não possui pedido aberto.", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return;
                }

                OracleConnection conDatabase2 = Classe.ConexaoBanco();
                // Only the table number of the one order changes; its items and balances stay as
                // they are. criatilebar() runs only after the update succeeds.
                OracleCommand cmdDatabase2 = Classe.ConexaoComando(" update coml_pedido " +
                                                                   " set mesa = :mesa" +
                                                                   " where empresa = " + _empresa +
                                                                   " and filial = " + _filial + 
                                                                   " and pedido = :pedido");
                cmdDatabase2.Parameters.AddWithValue("mesa", mesa);
                cmdDatabase2.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);

                try
                {
                    cmdDatabase2.Connection = conDatabase2;
                    cmdDatabase2.CommandType = CommandType.Text;
                    conDatabase2.Open();
                    cmdDatabase2.ExecuteNonQuery();
                    conDatabase2.Close();
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Erro: " + ex);
                    cmdDatabase2.Dispose();
                    conDatabase2.Dispose();
                    conDatabase2.Close();
                    return;
                }
                cmdDatabase2.Dispose();
                conDatabase2.Dispose();
                conDatabase2.Close();

                criatilebar();

                MessageBox.Show("Troca de Mesa realizada com sucesso.", "Troca de Mesa", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
        }

        /// <summary>
        /// Shows InputBoxDialog1 modally with the given prompt, caption and default, and reads
        /// InputResponse once ShowDialog returns. Being static, it works without a FormFood
        /// instance.
        /// </summary>
        public static string InputBox(string prompt, string title, string defaultValue)
        {
            InputBoxDialog1 form = new InputBoxDialog1();
            form.FormPrompt = prompt;
            form.FormCaption = title;
            form.DefaultValue = defaultValue;
            form.ShowDialog();
            string dialogResult = form.InputResponse;
            form.Close();
            return dialogResult;
        }

        /// <summary>
        /// Only asks for a destination table and shows the typed text back; no order or table data
        /// is changed.
        /// </summary>
        private void mnuJuntarMesas_Click(object sender, EventArgs e)
        {
            string mesa = InputBox("Informe a mesa de destino: ", "Junção de Mesas", "");
            MessageBox.Show(mesa);
        }

        #endregion

        /// <summary>
        /// The button and the mnuTrocarMesa menu item both run the same TrocarMesa checks and
        /// update.
        /// </summary>
        private void btTrocarMesa_Click(object sender, EventArgs e)
        {
            TrocarMesa();
        }
    }
}
