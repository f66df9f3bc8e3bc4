/*
 * Prints a balance check of an order on a receipt printer and handles a few keyboard and
 * payment-field events of the food form. The check looks up the order for the typed table, reads
 * the printer target and table location from the database, then groups the order items that still
 * have a balance and prints them with a running total. BelvebexConecta.Default carries the session
 * and the order number between this code and BuscaPedido. The payment handlers keep pdRecebido
 * equal to the sum of the two payment fields.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using ClasseBelvebex;

namespace Belvebex.View
{
    public partial class FormFood : Form
    {
        private void btConferenciaSaldo_Click(object sender, EventArgs e)
        {
            if (pdMesa.Text.Length == 0)
            {
                MessageBox.Show("Selecione uma Comanda / Mesa para impressão!");
                return;
            }
            
            // The user must confirm with Yes before anything is queried or printed.
            DialogResult e1 = DialogResult.No;
            e1 = MessageBox.Show("Deseja imprimir a Conferência da mesa: " + pdMesa.Text + " ?", "Impressão",
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                    MessageBoxDefaultButton.Button1);
            if (e1 == DialogResult.No)
            {
                return;
            }
    
            // The session is copied before BuscaPedido, and the order number is read from
            // BelvebexConecta.Default right after that call, so this order is kept.
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            BuscaPedido(pdMesa.Text);
             

            if (BelvebexConecta.Default.pedido.Length == 0)
            {
                MessageBox.Show("Comanda / Mesa não possui pedido para impressão!");
                return;
            }

            string prn = String.Empty;
            // The returned text is passed unchanged to impressao.Inicio as the printer target.
            string sql2 = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1128,'LPT3')) from dual ";
            prn = Classe.DBRetornaValor(sql2);
           
            ImprimeTexto impressao = new ImprimeTexto();

            // Single quotes are doubled so the order number can sit inside the quoted SQL literals
            // below.
            string pedidoSql = BelvebexConecta.Default.pedido.Replace("'", "''");
            
            string mesa = "select to_char(mesa_local) from coml_pedido " +
                          " where empresa = " + _empresa +
                          " and filial = " + _filial +
                          " and pedido = '" + pedidoSql + "'";
            string mesaLocal = Classe.DBRetornaValor(mesa);

            string descricao = "";
            string preco =     "";
            string valorItem = "";
            string des =       "";
            string cab =        "N";
            double Tot =     0;
            string obs = "";
            // Product and description are cut and padded to fixed widths of 6 and 21, so
            // concatenating the columns lines them up under the header printed later. Column 4 is
            // the balance value: an item with valor_item 30, qtde 3 and saldo 2 gives 30 / 3 * 2 =
            // 20. Only rows with saldo above zero are read.
            string sql3 = "select cast(substr(a.produto,0,6) as char(6)), cast(substr(a.descricao,0,21)as char(21)), " +
                              "to_char(sum(a.saldo), '990d00'), " +
                              "to_char(a.preco_unitario, '999G999G990d00'),"+
                              "to_char(sum((a.valor_item / a.qtde) * a.saldo), '999G990d00'), b.fantasia,"+
                              "sum(a.valor_item), a.obs " +
                              " from " +
                              " coml_pedido_itens a, sist_empresa b" +
                              " where a.empresa = " + _empresa +
                              " and a.filial = " + _filial +
                              " and a.pedido = '" + pedidoSql + "'" +
                              " and a.empresa = b.empresa " +
                              " and a.filial  = b.filial " +
                              " and a.saldo > 0 " +
                              " group by cast(substr(a.produto,0,6) as char(6)), " +
                              " cast(substr(a.descricao,0,21)as char(21)), to_char(a.preco_unitario, '999G999G990d00'), b.fantasia, a.obs";
   
            OracleConnection conn = Classe.ConexaoBanco();
            OracleCommand cmd = Classe.ConexaoComando(sql3);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            try
            {               
                conn.Open();               
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                
                while (dr.Read())
                {
                    des = dr.GetString(0);
                    descricao = dr.GetString(1);
                    preco = dr.GetString(2);
                    dr.GetString(3);
                    valorItem = dr.GetString(4);

                    string fan = dr.GetString(5);

                    // Reset per row so an empty observation does not repeat the previous row's
                    // text; a null obs makes GetString throw, and the catch leaves it empty.
                    obs = "";
                    try
                    { 
                        obs = dr.GetString(7);
                    }
                    catch
                    {
                    }

                    // cab works as a flag: the printer job is started and the header printed only
                    // on the first row, so an order without balance rows never opens a print.
                    if (cab == "N")
                    {
                        impressao.Inicio(prn);

                        impressao.ImpLF(impressao.Normal);
                        impressao.ImpLF(fan);
                        impressao.ImpLF("-----------------------------------------------");
                        impressao.ImpLF("Comanda / Mesa:   " + pdMesa.Text);
                        impressao.ImpLF("Local:   " + mesaLocal);
                        impressao.ImpLF("Pedido: " + BelvebexConecta.Default.pedido);
                        impressao.Pula(1);
                       
                        impressao.ImpLF("__________Conferencia Saldo Pedido____________");
                        impressao.Pula(1);
                        impressao.ImpLF("Prod.  Descricao             Saldo      Valor ");
                        impressao.ImpLF("----------------------------------------------");
                        cab = "S";
                    }

                    impressao.ImpLF(impressao.Expandido);
                    impressao.ImpLF(des + descricao + preco + valorItem);
                    impressao.ImpLF(obs);

                    // The total adds the formatted balance value of column 4 parsed back into a
                    // number.
                    Tot = Tot + Convert.ToDouble(dr.GetString(4));
                }

            }
            catch (Exception err)
            {
                // On any error the command and connection are released and the method returns
                // before the footer, cut and Fim are printed.
                cmd.Dispose();
                conn.Close(); conn.Dispose();
                MessageBox.Show(err.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            cmd.Dispose(); conn.Close(); conn.Dispose();

            // Still "N" here means the query returned no rows.
            if (cab == "N")
            {
                MessageBox.Show("Comanda / Mesa não possui itens com saldo para impressão!");
                return;
            }

            impressao.ImpLF(impressao.Normal);
            impressao.ImpLF("----------------------------------------------");
            
            // The footer, date, paper cut and Fim follow only after at least one item was printed.
            impressao.ImpLF("Total do Pedido:                  R$ "+  Tot.ToString("###,###,##0.00"));
            impressao.Pula(2);
            impressao.ImpLF(DateTime.Now.ToString());
           
            impressao.Pula(3);
            
            impressao.Corta();
            impressao.Fim();

        }

        /// <summary>
        /// Enter is swallowed and replaced by a Tab keystroke so focus moves to the next control;
        /// F9 clears the table field and puts focus back on it.
        /// </summary>
        private void FormFood_KeyUp(object sender, KeyEventArgs e)
        {
            Form f = (Form)sender;

            if (e.KeyCode == Keys.Enter)
            {
                e.Handled = true;
                e.SuppressKeyPress = true;
                SendKeys.Send("{TAB}");
            }

            switch (e.KeyCode)
            {
                case Keys.F9:
                    {
                        pdMesa.Text = "";
                        pdMesa.Focus();
                        return;
                    }
            }

           
        }

        

        /// <summary>
        /// Text that does not convert to a number counts as zero, so "10" and "abc" give pdRecebido
        /// "10".
        /// </summary>
        private void pdFormaPagto1_TextChanged(object sender, EventArgs e)
        {
            double forma1 = 0;
            double forma2 = 0;

            try
            {
                forma1 = Convert.ToDouble(pdFormaPagto1.Text);
            }
            catch
            {
            }

            try
            {
                forma2 = Convert.ToDouble(pdFormaPagto2.Text);
            }
            catch
            {                
            }

            pdRecebido.Text = (forma1 + forma2).ToString();

            
        }

        /// <summary>
        /// Same sum as the first payment field handler, so editing either field updates pdRecebido.
        /// </summary>
        private void pdFormaPagto2_TextChanged(object sender, EventArgs e)
        {
            double forma1 = 0;
            double forma2 = 0;

            try
            {
                forma1 = Convert.ToDouble(pdFormaPagto1.Text);
            }
            catch
            {
            }

            try
            {
                forma2 = Convert.ToDouble(pdFormaPagto2.Text);
            }
            catch
            {
            }

            pdRecebido.Text = (forma1 + forma2).ToString();
        }

        private void btParcialCaixa_Click(object sender, EventArgs e)
        {
            // All the partial cash report work is done by imprimeparcialcaixa.
            imprimeparcialcaixa();
           
        }

        /// <summary>
        /// Releases the designer components container when disposing, then lets the base Form
        /// dispose its own resources.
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
