/*
 * Saves edits to a payable bill and its cost-account split to Oracle, keeps that split in step
 * with the bill value, reverses a selected payment through a stored procedure and loads the
 * supplier lists when they are first needed. Editing the bill value column sets valorTitulo and
 * rescales every cost row, while editing a cost row's amount or percentage derives the other; both
 * paths end in ValoresTotais, which refreshes the shared totals valorCusto and percentual. Gravar
 * reads those totals through VerificaValores before it writes anything. FormClosing lets the form
 * close only when cancelaFechamento is still false after VerificaGravacao. The supplier lists are
 * fetched only while totalFornecedores is still 0.
 */
using System;
using System.Data.OleDb;
using System.ComponentModel;
using System.Drawing; 
using System.Data;
using System.Windows.Forms;
using C1.Win.C1TrueDBGrid;
using System.Data.OracleClient;
using C1.Win.C1List; 

namespace Belvebex
{
    public partial class FormConsultaTituloPagar : Form
    {
        /// <summary>
        /// Validation runs first and nothing reaches the database unless the cost split agrees with
        /// the bill value. The return value is false when this validation or an update below fails.
        /// </summary>
        private bool Gravar()
        {
            bool retorno = true;
            // valorCusto and percentual are only as current as the last ValoresTotais run, so any
            // cost edit must have passed through it before this check.
            retorno = VerificaValores();

            if (retorno == false)
            {
                System.Windows.Forms.MessageBox.Show("Não é possível gravar. Você precisa corrigir os valores");
                return retorno;
            }

            // seq records the stage reached and appears in the error text; only the two catch
            // blocks print it, so a message reads "Erro: 6" for the bill row or "Erro: 7" for the
            // cost rows.
            int seq = 1;

            // One connection serves all four commands and is not opened here; DbDataAdapter.Update
            // opens a closed connection for the call and closes it again.
            OracleConnection conn = Classe.ConexaoBanco();

            // The bill row is matched by empresa, filial and titulo, which this statement never
            // changes; every other listed column is rewritten from the row.
            string sql = "update cpag_titulo set "+
                 "  emissao = :emissao,"+
                 "  vencto = :vencto,"+
                 "  valor = :valor,"+
                 "  saldo = :saldo,"+
                 "  obs = :obs,"+
                 "  fornecedor = :fornecedor,"+
                 "  banco = :banco,"+
                 "  data_cancto = :data_cancto,"+
                 "  data_contabil = :data_contabil,"+
                 "  motivo_cancto = :motivo_cancto,"+
                 "  nr_documento = :nr_documento,"+
                 "  favorecido = :favorecido,"+
                 "  data_custo = :data_custo,"+
                 "  valor_multa = :valor_multa,"+
                 "  valor_juros = :valor_juros,"+
                 "  valor_despesas = :valor_despesas,"+
                 "  valor_cartorio = :valor_cartorio,"+
                 "  valor_desconto = :valor_desconto,"+
                 "  autorizacao = :autorizacao,"+
                 "  total_nota = :total_nota,"+
                 "  cobranca = :cobranca,"+
                 "  moeda = :moeda,"+
                 "  condicao_pagto = :condicao_pagto,"+
                 "  conta_banco = :conta_banco,"+
                 "  calcula_cofins = :calcula_cofins,"+
                 "  calcula_csll = :calcula_csll,"+
                 "  calcula_ir = :calcula_ir,"+
                 "  calcula_pis = :calcula_pis,"+
                 "  base_impostos = :base_impostos,"+
                 "  nota_fiscal = :nota_fiscal,"+
                 "  codigo_barras = :codigo_barras,"+
                 "  login_alteracao = :login_alteracao " +
                 "where empresa = :empresa and filial = :filial and titulo = :titulo";

            
            
            OracleCommand cmd = null;
            cmd = new OracleCommand(sql, conn);

            

            seq = 2;


            cmd.CommandType = CommandType.Text;
            // Each parameter names a source column, so during adapterTitulos.Update its value is
            // taken from that column of the changed row; parameters are bound by name, so their
            // order here need not follow the SQL.
            cmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            cmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            cmd.Parameters.Add(new OracleParameter(":titulo", OracleType.VarChar, 15, "titulo"));
            cmd.Parameters.Add(new OracleParameter(":emissao", OracleType.DateTime, 20, "emissao"));
            cmd.Parameters.Add(new OracleParameter(":vencto", OracleType.DateTime, 20, "vencto"));
            cmd.Parameters.Add(new OracleParameter(":valor", OracleType.Number, 13, "valor"));
            cmd.Parameters.Add(new OracleParameter(":saldo", OracleType.Number, 13, "saldo"));
            cmd.Parameters.Add(new OracleParameter(":obs", OracleType.VarChar, 4000, "obs"));
            cmd.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 13, "fornecedor"));
            cmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 13, "banco"));
            cmd.Parameters.Add(new OracleParameter(":data_cancto", OracleType.DateTime, 20, "data_cancto"));
            cmd.Parameters.Add(new OracleParameter(":motivo_cancto", OracleType.VarChar, 255, "motivo_cancto"));
            cmd.Parameters.Add(new OracleParameter(":nr_documento", OracleType.VarChar, 25, "nr_documento"));
            cmd.Parameters.Add(new OracleParameter(":favorecido", OracleType.VarChar, 30, "favorecido"));
            cmd.Parameters.Add(new OracleParameter(":data_custo", OracleType.DateTime, 20, "data_custo"));
            cmd.Parameters.Add(new OracleParameter(":data_contabil", OracleType.DateTime, 20, "data_contabil"));
            cmd.Parameters.Add(new OracleParameter(":valor_multa", OracleType.Number, 13, "valor_multa"));
            cmd.Parameters.Add(new OracleParameter(":valor_juros", OracleType.Number, 13, "valor_juros"));
            cmd.Parameters.Add(new OracleParameter(":valor_despesas", OracleType.Number, 13, "valor_despesas"));
            cmd.Parameters.Add(new OracleParameter(":valor_cartorio", OracleType.Number, 13, "valor_cartorio"));
            cmd.Parameters.Add(new OracleParameter(":valor_desconto", OracleType.Number, 13, "valor_desconto"));
            cmd.Parameters.Add(new OracleParameter(":autorizacao", OracleType.VarChar, 20, "autorizacao"));
            cmd.Parameters.Add(new OracleParameter(":total_nota", OracleType.Number, 17, "total_nota"));
            cmd.Parameters.Add(new OracleParameter(":cobranca", OracleType.Number, 17, "cobranca"));
            cmd.Parameters.Add(new OracleParameter(":moeda", OracleType.Number, 17, "moeda"));
            cmd.Parameters.Add(new OracleParameter(":condicao_pagto", OracleType.Number, 17, "condicao_pagto"));
            cmd.Parameters.Add(new OracleParameter(":conta_banco", OracleType.Number, 17, "conta_banco"));
            cmd.Parameters.Add(new OracleParameter(":calcula_cofins", OracleType.VarChar, 1, "calcula_cofins"));
            cmd.Parameters.Add(new OracleParameter(":calcula_csll", OracleType.VarChar, 1, "calcula_csll"));
            cmd.Parameters.Add(new OracleParameter(":calcula_ir", OracleType.VarChar, 1, "calcula_ir"));
            cmd.Parameters.Add(new OracleParameter(":calcula_pis", OracleType.VarChar, 1, "calcula_pis"));
            cmd.Parameters.Add(new OracleParameter(":base_impostos", OracleType.Number, 17, "base_impostos"));
            cmd.Parameters.Add(new OracleParameter(":nota_fiscal", OracleType.VarChar, 10, "nota_fiscal"));
            cmd.Parameters.Add(new OracleParameter(":codigo_barras", OracleType.VarChar, 47, "codigo_barras"));
            // This parameter has a fixed value instead of a source column, so every row saved in
            // this call gets the user code read at this moment.
            cmd.Parameters.Add(new OracleParameter(":login_alteracao", BelvebexConecta.Default.CodigoUsuario));
            

            // The command is assigned again on each save, so every call to Gravar uses the
            // commands built just above.
            adapterTitulos.UpdateCommand = cmd;



            seq = 3;

            // The row is found by old_conta_custo and then given the new conta_custo, so an
            // account changed in the grid moves the stored row to the new account; each row must
            // carry its previous account in old_conta_custo.
            sql = "update cpag_titulo_conta_custo set " +
                 "  conta_custo = :conta_custo," +
                 "  percentual = :percentual," +
                 "  login = :login " +
                 "where empresa = :empresa and filial = :filial and titulo = :titulo and conta_custo = :old_conta_custo";


            OracleCommand cmd1 = null;
            cmd1 = new OracleCommand(sql, conn);


            cmd1.CommandType = CommandType.Text;
            cmd1.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            cmd1.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            cmd1.Parameters.Add(new OracleParameter(":titulo", OracleType.VarChar, 10, "titulo"));
            cmd1.Parameters.Add(new OracleParameter(":old_conta_custo", OracleType.Number, 13, "old_conta_custo"));
            cmd1.Parameters.Add(new OracleParameter(":conta_custo", OracleType.Number, 13, "conta_custo"));
            cmd1.Parameters.Add(new OracleParameter(":percentual", OracleType.Number, 13, "percentual"));
            cmd1.Parameters.Add(new OracleParameter(":login", BelvebexConecta.Default.CodigoUsuario));
            

            seq = 4;

            // New split rows take titulo_padrao and the key columns from the row itself; OnAddNew,
            // the navigator Add button and BtInserirContas write those values into the row.
            sql = "INSERT INTO cpag_titulo_conta_custo" +
                            "(empresa, filial, titulo, conta_custo, percentual, titulo_padrao, login)" +
                            " VALUES (:empresa, :filial, :titulo, :conta_custo, :percentual, :titulo_padrao, :login)";
                                                                

            OracleCommand cmdInsert = null;
            cmdInsert = new OracleCommand(sql, conn);
            
            cmdInsert.CommandType = CommandType.Text;
            cmdInsert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            cmdInsert.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            cmdInsert.Parameters.Add(new OracleParameter(":titulo", OracleType.VarChar, 10, "titulo"));
            cmdInsert.Parameters.Add(new OracleParameter(":conta_custo", OracleType.Number, 13, "conta_custo"));
            cmdInsert.Parameters.Add(new OracleParameter(":percentual", OracleType.Number, 13, "percentual"));
            cmdInsert.Parameters.Add(new OracleParameter(":titulo_padrao", OracleType.Number, 13, "titulo_padrao"));
            cmdInsert.Parameters.Add(new OracleParameter(":login", BelvebexConecta.Default.CodigoUsuario));
            

            seq = 5;

            // A deleted row is located the same way as an updated one, through old_conta_custo.
            sql = "DELETE from cpag_titulo_conta_custo " +
                 "where empresa = :empresa and filial = :filial and titulo = :titulo and conta_custo = :old_conta_custo";

            OracleCommand cmdDelete = null;
            cmdDelete = new OracleCommand(sql, conn);

            cmdDelete.CommandType = CommandType.Text;
            cmdDelete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            cmdDelete.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            cmdDelete.Parameters.Add(new OracleParameter(":titulo", OracleType.VarChar, 10, "titulo"));
            cmdDelete.Parameters.Add(new OracleParameter(":old_conta_custo", OracleType.Number, 13, "old_conta_custo"));

            // With all three commands set, adapterContaCusto.Update sends each cost row by its
            // state: modified rows through cmd1, deleted rows through cmdDelete and added rows
            // through cmdInsert.
            adapterContaCusto.UpdateCommand = cmd1;
            adapterContaCusto.DeleteCommand = cmdDelete;
            adapterContaCusto.InsertCommand = cmdInsert;

            seq = 6;
            try
            {
                cm.EndCurrentEdit();
                // Update writes the changed Titulos rows, then AcceptChanges marks them unchanged
                // so the next save does not send them again.
                adapterTitulos.Update(ds.Tables["Titulos"]);
                ds.Tables["Titulos"].AcceptChanges();
            }
            catch (Exception e)
            {
                retorno = false;
                MessageBox.Show("Erro: " + seq + " - " + e);
            }

            seq = 7;

            // This block runs even when the bill update failed, so cost rows may be stored while
            // the bill row is not; either failure leaves retorno false.
            try
            {            
                adapterContaCusto.Update(ds.Tables["cpag_titulo_conta_custo"]);
                ds.Tables["cpag_titulo_conta_custo"].AcceptChanges();
            }
            catch (Exception e)
            {
                retorno = false;
                MessageBox.Show("Erro: " + seq + " - " + e);
            }
           
            
            // True only when validation and both updates succeeded.
            return retorno;

        }
        

        /// <summary>
        /// When a new cost row is started, the current bill row's keys are copied into it: empresa
        /// from bill column 86, filial from 0, titulo from 1 and titulo_padrao from 17, into cost
        /// columns 4, 5, 7 and 6, so the row is inserted under the right bill.
        /// </summary>
        private void c1TDBGridTitulosCusto_OnAddNew(object sender, EventArgs e)
        {

            int empresa = 0;
            int filial = 0;


            // Convert.ToInt32 on the cell text throws FormatException when the cell is empty or
            // not a whole number; nothing in this handler catches it.
            empresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
            filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());

            string titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row,1].ToString() ;
            string titulo_padrao = c1TDBGridTitulos[c1TDBGridTitulos.Row, 17].ToString() ;
            
            c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 4] = empresa;
            c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 5] = filial;
            c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 6] = titulo_padrao;
            c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 7] = titulo;

            // UpdateData commits the four values to the data source at once, so the row reaches
            // the table with its keys already set.
            c1TDBGridTitulosCusto.UpdateData();
            
            

        }

        
        private void c1TDBGridTitulos_AfterColUpdate(object sender, C1.Win.C1TrueDBGrid.ColEventArgs e)
        {
            
            // Only an edit of column 8 changes valorTitulo; the new value is also copied into
            // column 9, and every cost row is rescaled to it.
            if (e.ColIndex == 8)
            {
                c1TDBGridTitulos[c1TDBGridTitulos.Row, 9] = c1TDBGridTitulos[c1TDBGridTitulos.Row, 8];
                valorTitulo = Convert.ToDouble(c1TDBGridTitulos[c1TDBGridTitulos.Row, 8]);
                CorrigirValoresCustos();
            }

            // Totaliza runs after any column edit, whether or not column 8 changed.
            Totaliza();
        }


        private void CorrigirValoresCustos()
        {
            // Each cost row keeps its percentage and gets a new valor: with percentual 25 and
            // valorTitulo 800 the row becomes (25 / 100) * 800 = 200. The result is not rounded
            // here, unlike edits made in the cost grid.
            for (int j = 0; j < ds.Tables["cpag_titulo_conta_custo"].Rows.Count; j++)
            {
                ds.Tables["cpag_titulo_conta_custo"].Rows[j]["valor"] = (Convert.ToDouble(ds.Tables["cpag_titulo_conta_custo"].Rows[j]["percentual"]) / 100) * valorTitulo;
            }
            // Totals are refreshed so that VerificaValores sees the rescaled sum.
            ValoresTotais();
        }

        private void c1TDBGridTitulosCusto_AfterColUpdate(object sender, C1.Win.C1TrueDBGrid.ColEventArgs e)
        {

            double valor = 0;
            // Column 0 holds the amount and column 1 the percentage of valorTitulo, and editing
            // one recomputes the other. Example: 250 typed on a bill of 1000 gives 250 / 1000 *
            // 100 = 25 in column 1, kept to six decimals.
            if (e.ColIndex == 0)
            {
                valor = Convert.ToDouble(c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 0]) / valorTitulo * 100;
                c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 1] = Math.Round(valor, 6);
            }
            else if (e.ColIndex == 1)
            {
                // A percentage of 12.5 on a bill of 1000 gives 1000 * 0.125 = 125, rounded to
                // cents. When valorTitulo is 0, the double division in the other branch yields
                // infinity or NaN instead of throwing.
                valor = valorTitulo * (Convert.ToDouble(c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 1]) / 100);
                c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 0] = Math.Round(valor, 2);
            }

            // The edited row goes into its data source first, where the totals are summed.
            c1TDBGridTitulosCusto.UpdateData();

            // Edits to any other column, such as the account, leave the totals as they are.
            if (e.ColIndex == 0 || e.ColIndex == 1)
            {
                ValoresTotais();
            }
        }


        /// <summary>
        /// Recomputes valorCusto and percentual from the cost rows and shows them in the two total
        /// boxes. Both start at 0, so an empty table, or an error inside the try, shows zero for
        /// whatever was not yet computed.
        /// </summary>
        private void ValoresTotais()
        {
            Object obj;

            double totalcustos = 0;

            valorCusto = 0;
            percentual = 0;

            try
            {
                // A Sum over a table with no rows returns DBNull, which is why each result is
                // tested before it is converted.
                obj = ds.Tables["cpag_titulo_conta_custo"].Compute("Sum(valor)", "");

                if (obj != DBNull.Value)
                {
                    valorCusto = Convert.ToDouble(obj);
                }


                obj = ds.Tables["cpag_titulo_conta_custo"].Compute("Sum(percentual)", "");

                if (obj != DBNull.Value)
                {
                    percentual = Convert.ToDouble(obj);
                }

                // The percentage sum becomes a fraction for the "p" format, which multiplies by
                // 100 when it displays.
                percentual = percentual / 100;

            }
            catch { }

            // The rounding to cents is for display only; valorCusto itself keeps full precision
            // for VerificaValores, and the text uses the current culture's currency.
            totalcustos = Math.Round(valorCusto, 2);

            TxtSomaValorCusto.Text = ((double)totalcustos).ToString("c");
            
            // Rounding the fraction to two places rounds the percentage to a whole number: a sum
            // of 99.999 becomes 0.99999, then 1.00, shown as 100 %.
            totalcustos = Math.Round(percentual, 2);
            TxtSomaPercentualCusto.Text = ((double)totalcustos).ToString("p");

            // percentual is left as that whole-number percentage, not the raw sum: 100.4 gives
            // 1.004, then 1.00 and so 100, which passes VerificaValores, while 100.6 gives 1.01
            // and so 101, which fails.
            percentual = (totalcustos * 100);

        }

         

        /// <summary>
        /// Only the navigator's Add button is handled; it writes the current bill's keys into the
        /// same four cost-grid columns that OnAddNew fills, but no UpdateData call follows.
        /// </summary>
        private void NavContaCustos_ButtonClick(object sender, C1.Win.C1InputPanel.InputNavigatorClickEventArgs e)
        {
            if (e.Button == C1.Win.C1InputPanel.InputNavigatorButton.Add)
            {
                int empresa = 0;
                int filial = 0;


                empresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
                filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());

                string titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();
                string titulo_padrao = c1TDBGridTitulos[c1TDBGridTitulos.Row, 17].ToString();

                c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 4] = empresa;
                c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 5] = filial;
                c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 6] = titulo_padrao;
                c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 7] = titulo;
            }
        }



        /// <summary>
        /// An empty split, where valorCusto is 0 or less, always passes. Otherwise the cost total
        /// must equal valorTitulo when both are rounded to cents, and only then is the percentage checked
        /// against 100.
        /// </summary>
        private bool VerificaValores()
        {
            bool retorno = true;
            if (valorCusto > 0)
            {
                // Example: costs of 1000.004 against a bill of 1000 both round to 1000.00 and
                // pass, while 999.98 fails and both amounts are shown in the current culture's
                // currency. The percentage test then sees the whole-number value left by
                // ValoresTotais.
                if (Math.Round(valorCusto, 2) != Math.Round(valorTitulo, 2))
                {
                    MessageBox.Show("O valor do título está diferente do valor total de custos. Título: " + valorTitulo.ToString("c") + " Custos: " + valorCusto.ToString("c"));
                    retorno = false;
                }
                else if (percentual > 100)
                {
                    MessageBox.Show("O percentual de custos não pode ser maior do que 100%. ");
                    retorno = false;
                }
            }

            return retorno;


        }


        private void FormConsultaTituloPagar_FormClosing(object sender, FormClosingEventArgs e)
        {
            // The flag is reset before each check, so a refusal from an earlier close attempt does
            // not keep the form open this time.
            cancelaFechamento = false;
            VerificaGravacao();
            // A refused or failed save keeps the form open, so the edits are not lost.
            if (cancelaFechamento)
            {
                e.Cancel = true;
                return;
            }

            // Disposal happens only on the path where closing goes ahead.
            this.ds.Dispose();
            this.Dispose();
        }

        /// <summary>
        /// Commits any pending cell edits in both grids to their data sources.
        /// </summary>
        private void AtualizarGrade()
        {
            this.c1TDBGridTitulos.UpdateData();
            this.c1TDBGridTitulosCusto.UpdateData();
        }

     

        private void BtInserirContas_Click(object sender, EventArgs e)
        {
            // This local DataSet hides the form's member of the same name and only holds the
            // fetched split; the form's cost table is reached through this.ds below.
            DataSet ds = new DataSet();
            int empresa = 0;
            int filial = 0;
         

            empresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
            filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
            string titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();
            string titulo_padrao = c1TDBGridTitulos[c1TDBGridTitulos.Row, 17].ToString();
           
            // A selection whose value is empty stops here, before any query runs.
            if (cbRateioCusto.SelectedValue.ToString().Length == 0)
            {
                MessageBox.Show("Favor selecionar a conta de rateio");
                return;
            }

            
            OracleConnection conn = Classe.ConexaoBanco();
            // Reads the accounts and percentages of the chosen split for the current company, in
            // account order; each row fetched becomes one new cost row.
            string sql = "select conta, percentual " +
                            " from cust_rateio_contas " +
                            " where empresa = :empresa and rateio = :rateio order by conta ";

            try
            {
                conn.Open();
                OracleDataAdapter myDataAdapter = new OracleDataAdapter(sql, conn);
                myDataAdapter.SelectCommand.Parameters.Add(new OracleParameter(":empresa", empresa));
                myDataAdapter.SelectCommand.Parameters.Add(new OracleParameter(":rateio", cbRateioCusto.SelectedValue));
                myDataAdapter.Fill(ds, "RateioContas");
                conn.Close();
                // The existing cost rows are dropped from the form's table first. Clear removes
                // them without marking them Deleted, so the next Gravar sends no DELETE for rows
                // that were already stored.
                this.ds.Tables["cpag_titulo_conta_custo"].Clear();
                for (int i = 0; i <= ds.Tables["RateioContas"].Rows.Count - 1; i++)
                {
                    // MoveLast followed by one more row puts the grid on its add-new row, so the
                    // column values set next start a new record.
                    c1TDBGridTitulosCusto.MoveLast();
                    c1TDBGridTitulosCusto.Row = c1TDBGridTitulosCusto.Row + 1;
                    c1TDBGridTitulosCusto.Columns["percentual"].Text = ds.Tables["RateioContas"].Rows[i]["percentual"].ToString();
                    c1TDBGridTitulosCusto.Columns["conta_custo"].Text = ds.Tables["RateioContas"].Rows[i]["conta"].ToString();
                    c1TDBGridTitulosCusto.Columns["empresa"].Text = empresa.ToString();
                    c1TDBGridTitulosCusto.Columns["filial"].Text = filial.ToString();
                    c1TDBGridTitulosCusto.Columns["titulo_padrao"].Text = titulo_padrao;
                    c1TDBGridTitulosCusto.Columns["titulo"].Text = titulo;
                    // valor is derived from the percentage just written: 40 on a bill of 1500
                    // gives 1500 * 0.40 = 600. Both the text and its parse use the current
                    // culture.
                    c1TDBGridTitulosCusto.Columns["valor"].Text = (valorTitulo * (Convert.ToDouble(c1TDBGridTitulosCusto.Columns["percentual"].Text) / 100)).ToString();
                }
            }
            catch (Exception ex)
            {
                // Any query or grid error only shows a message; rows already added before the
                // error stay in the grid.
                MessageBox.Show("Erro: " + ex);
            }
        }

        private void c1TDBGridTitulosPagto_ButtonClick(object sender, EventArgs e)
        {
            FormTelaConfirmaEstornoPagto f = new FormTelaConfirmaEstornoPagto();

            string permissao = "S";
            string comando;
            try
            {
                // Asks the database for the user's setting 130, with 'S' as the last argument; the
                // user code is concatenated into the SQL text.
                comando = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 130, 'S') from dual";
                permissao = Classe.DBRetornaValor(comando);
            }
            catch
            {
                // A failed query denies access; any returned value other than "N" allows it.
                permissao = "N";
            }

            if (permissao == "N")
            {
                MessageBox.Show("Você não possui permissão para estornar pagamentos.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            // The payment date from column 1 is stored in datapadraoestorno before the dialog
            // opens and is cleared when the dialog returns without confirmation.
            datapadraoestorno = c1TDBGridTitulosPagto[c1TDBGridTitulosPagto.Row, 1].ToString();

            f.ShowDialog();

            if (!f.retornoDialogo)
            {
                datapadraoestorno = string.Empty;
                return;
            }


            int empresa = 0;
            int filial = 0;
            // If either key cell cannot be converted, that value stays 0 and the reversal goes on
            // with it.
            try
            {
                empresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString()); 
                filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
            }
            catch { }

            dataEstornar = f.retornodataEstorno;

                      
            int lote_baixa;
            
            // The lote_baixa value comes from column 18; an empty or non-numeric cell falls into
            // the catch, which uses 0 and runs the update below.
            try
            {
                lote_baixa = Convert.ToInt32(c1TDBGridTitulosPagto[c1TDBGridTitulosPagto.Row, 18].ToString());
            }           
            catch
            {
                lote_baixa = 0;

                #region Update titulo
                Classe.Sessao = BelvebexConecta.Default.Sessao;
                // Payment rows of this bill with a null lote_baixa are set to 0, matched by
                // payment date without time and by the paid value rounded to cents. Quotes in the
                // title are doubled to keep the literal valid, and a decimal comma becomes a dot,
                // so 1234,56 is written as 1234.56; to_date has no format mask, so the dd/MM/yyyy
                // text must match the session's date format.
                comando = "update cpag_titulo_pagto set lote_baixa = 0 " +
                            " where empresa = " + empresa +
                            " and filial = " + filial +
                            " and titulo = '" + c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString().Replace("'", "''") + "'" +
                            " and trunc(data_baixa) = trunc(to_date('" + Convert.ToDateTime(c1TDBGridTitulosPagto[c1TDBGridTitulosPagto.Row, 1].ToString()).ToString("dd/MM/yyyy") + "')) " +
                            " and round(valor_pago,2) = round(" + Convert.ToDouble(c1TDBGridTitulosPagto[c1TDBGridTitulosPagto.Row, 3].ToString()).ToString().Replace(",", ".") + ",2) " +
                            " and lote_baixa is null";

                // The stored procedure below runs whether or not this update succeeded, with
                // p_lote_baixa set to the same 0.
                bool retorno = Classe.DBdml(comando);

                if (retorno)
                {
                    MessageBox.Show("Inserido lote controle no titulo");
                }
                else
                {
                    MessageBox.Show("Não foi possível alterar o titulo.");
                }
                #endregion
            } 


            // The reversal runs in the stored procedure, which receives the bill keys, the
            // payment's date and value from columns 1 and 3, its type from column 19, the date
            // chosen in the dialog and lote_baixa; p_mensagem_cheque, p_mensagem and p_codigo_erro
            // come back as outputs.
            OracleCommand objProc = Classe.ConexaoComando("pkgBelvebex.p_cpag_estorna_pagto");
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            OracleConnection conn = Classe.ConexaoBanco();
            objProc.Connection = conn;
            objProc.CommandType = CommandType.StoredProcedure;
            try
            {
                objProc.Parameters.Add("p_empresa", OracleType.Number, 3).Value = empresa;
                objProc.Parameters.Add("p_filial", OracleType.Number, 3).Value = filial;
                objProc.Parameters.Add("p_titulo", OracleType.VarChar, 20).Value = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString(); 
                objProc.Parameters.Add("p_tipo_baixa", OracleType.Number, 20).Value = c1TDBGridTitulosPagto[c1TDBGridTitulosPagto.Row, 19].ToString(); 
                objProc.Parameters.Add("p_login", OracleType.VarChar, 20).Value = BelvebexConecta.Default.CodigoUsuario;
                objProc.Parameters.Add("p_motivo_estorno", OracleType.VarChar, 20).Value = "";
                objProc.Parameters.Add("p_data_baixa", OracleType.DateTime, 20).Value = Convert.ToDateTime(c1TDBGridTitulosPagto[c1TDBGridTitulosPagto.Row, 1].ToString());
                objProc.Parameters.Add("p_valor_pago", OracleType.Number, 20).Value = Convert.ToDouble(c1TDBGridTitulosPagto[c1TDBGridTitulosPagto.Row, 3].ToString());
                objProc.Parameters.Add("p_mensagem_cheque", OracleType.VarChar, 1000).Direction = ParameterDirection.Output;
                objProc.Parameters.Add("p_mensagem", OracleType.VarChar, 1000).Direction = ParameterDirection.Output;
                objProc.Parameters.Add("p_codigo_erro", OracleType.Number, 2).Direction = ParameterDirection.Output;



                objProc.Parameters.Add("p_data_estorno", OracleType.DateTime, 20).Value = dataEstornar;



                objProc.Parameters.Add("p_lote_baixa", OracleType.Number, 10).Value = lote_baixa;



                conn.Open();
                objProc.ExecuteNonQuery();
                // A null output arrives as DBNull, whose text is empty; only text longer than one
                // character is shown.
                if (objProc.Parameters["p_mensagem_cheque"].Value.ToString().Length > 1)
                {
                    MessageBox.Show(objProc.Parameters["p_mensagem_cheque"].Value.ToString());
                }
                // A message in p_mensagem is taken as the outcome and skips the refresh; without
                // one, the query is reloaded through BtConsultar_Click and success is reported.
                if (objProc.Parameters["p_mensagem"].Value.ToString().Length > 1)
                {
                    MessageBox.Show(objProc.Parameters["p_mensagem"].Value.ToString());

                }
                else
                {
                    BtConsultar_Click(null, null);
                    MessageBox.Show("Pagamento estornado com sucesso");
                }
            }
            catch (Exception ex)
            {
                // Any error, including a failed conversion of the grid cells above, is only shown
                // in a message.
                MessageBox.Show("Erro: " + ex);
            }
        }

        /// <summary>
        /// Every cell this event is raised for is drawn bold in red, with a new Font built from a
        /// default Style's font on each call.
        /// </summary>
        private void c1TDBGridTitulosPagto_FetchCellStyle(object sender, C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs e)
        {
            C1.Win.C1TrueDBGrid.Style styStyle = new C1.Win.C1TrueDBGrid.Style();
            Font fStyle = new Font(styStyle.Font, FontStyle.Bold);
            e.CellStyle.ForeColor = Color.Red;
            e.CellStyle.Font = fStyle;
        }

        /// <summary>
        /// Loads the supplier list if needed, then looks the typed code up by selecting it in
        /// cbFornecedor; empty combo text afterwards means no match, and the combo is set to "-1"
        /// and the box emptied. e.Cancel is never set, so focus may leave the box in every case,
        /// and any exception is ignored.
        /// </summary>
        private void TxtCodigoFornecedor_Validating(object sender, CancelEventArgs e)
        {
            AlimentaFornecedores();
            try
            {
                if (TxtCodigoFornecedor.Text.Length > 0)
                {
                    cbFornecedor.SelectedValue = TxtCodigoFornecedor.Text;
                    if (cbFornecedor.Text.Length == 0)
                    {
                        MessageBox.Show("Código de fornecedor não existe.");
                        cbFornecedor.SelectedValue = "-1";
                        TxtCodigoFornecedor.Text = "";
                    }
                }
            }
            catch { }
        }

        private void FormConsultaTituloPagar_KeyDown(object sender, KeyEventArgs e)
        {
            Form myForm = (Form)sender;
            // Enter moves focus to the next control in tab order, including controls with TabStop
            // off, searching nested controls and wrapping from the last back to the first.
            if (e.KeyCode == Keys.Enter)
            {
                this.SelectNextControl(myForm.ActiveControl, true, false, true, true);
            }
        }

        /// <summary>
        /// Fills the supplier list before the drop-down opens, so the list is loaded only when
        /// first used.
        /// </summary>
        private void cbFornecedor_BeforeOpen(object sender, CancelEventArgs e)
        {
            AlimentaFornecedores();
        }

        private void AlimentaFornecedores()
        {
            // A totalFornecedores of 0 means the lists are not loaded yet; afterwards it holds the
            // row count of v_cpag_fornecedor, so later calls return at once. If that count is 0,
            // the load repeats on every call.
            if (totalFornecedores == 0)
            {
                string sql = "select count(*) from v_cpag_fornecedor ";

                totalFornecedores = Classe.RetornaNumero(sql);

                // The shared progress window is used as a plain message: the bar and percent label
                // are hidden and the text is moved to y = 48 while the lists load.
                FormBarraProgresso.Default.MaximoBarra = Convert.ToInt32(totalFornecedores);
                FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " + totalFornecedores + " fornecedores...";
                FormBarraProgresso.Default.LblPercentual.Visible = false;
                FormBarraProgresso.Default.BarraProgresso.Visible = false;
                FormBarraProgresso.Default.LblBarraProgresso.Location = new Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48);
                FormBarraProgresso.Default.Show();
                FormBarraProgresso.Default.Update();

                // Fills cbFornecedor and builds the drop-down that the fornecedor column of the
                // bill grid uses.
                ComboBelvebex.ComboFornecedor(Sessao, BelvebexConecta.Default.MeuEstilo,
                             BelvebexConecta.Default.CodigoEmpresa, cbFornecedor, true);

                ComboFornecedor = ComboBelvebex.DropDownFornecedor(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);

                c1TDBGridTitulos.Columns["fornecedor"].DropDown = ComboFornecedor;
                c1TDBGridTitulos.Columns["fornecedor"].ValueItems.Translate = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["fornecedor"].ButtonAlways = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["fornecedor"].AutoComplete = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["fornecedor"].AutoDropDown = true;

                // The selection held in fornecedorCombo is restored after the combo is refilled.
                cbFornecedor.SelectedValue = fornecedorCombo;

                FormBarraProgresso.Default.Visible = false;
                // The bar and percent label are made visible again, so the next user of the shared
                // window finds them as before.
                FormBarraProgresso.Default.LblPercentual.Visible = true;
                FormBarraProgresso.Default.BarraProgresso.Visible = true;
                FormBarraProgresso.Default.Hide();
            }
        }
    }
}
