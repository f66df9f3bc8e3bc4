/*
 * Saves edits to receivable titles and their split across cost accounts to Oracle. It keeps each
 * cost row's amount and percentage in step with the title value, and it handles the form's button,
 * grid, combo and key events. Gravar first checks the totals with VerificaValores, which reads the
 * valorCusto and percentual fields last set by ValoresTotais. It then sends the "Titulos" table
 * through adapterTitulos and the "crec_titulo_conta_custo" table through adapterContaCusto, in
 * that order. New cost rows copy empresa, filial, titulo and titulo_padrao from the current title
 * row, by column position. Client and other drop-down lists are loaded once per form, guarded by
 * totalclientees and alimentouDropDown.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Data;
using System.Data.OleDb;
using C1.Win.C1TrueDBGrid;
using C1.Win.C1InputPanel;
using Telerik.WinControls.UI;
using Belvebex;
using ClasseBelvebex;
using System.Data.OracleClient;

namespace Belvebex
{
    public partial class FormConsultaTituloReceber : System.Windows.Forms.Form
   { 
        #region gravacao
        /// <summary>
        /// Returns false without touching the database when the cost totals don't match the title.
        /// Otherwise it builds fresh commands on each call, attaches them to the two adapters, and
        /// writes both tables.
        /// </summary>
        bool Gravar()
	    {
            bool retorno = true;

            // valorCusto and percentual are not recomputed here. They hold whatever ValoresTotais
            // produced after the last edit.
            retorno = VerificaValores();

            if (retorno == false)
            {
                System.Windows.Forms.MessageBox.Show("Não é possível gravar. Você precisa corrigir os valores");
                return retorno;
            }

            OracleConnection con = Classe.ConexaoBanco();

            // Create the UpdateCommand.
            string sqlInsert;
            sqlInsert = "update crec_titulo set " +
                "  emissao = :emissao," +
                "  vencto = :vencto," +
                "  valor = :valor," +
                "  saldo = :saldo," +
                "  obs = :obs," +
                "  cliente = :cliente," +
                "  banco = :banco," +
                "  data_cancto = :data_cancto," +
                "  motivo_cancto = :motivo_cancto," +
                "  data_custo = :data_custo," +
                "  cobranca = :cobranca," +
                "  moeda = :moeda," +
                "  condicao_pagto = :condicao_pagto," +
                "  conta_banco = :conta_banco " +
                " where empresa = :empresa and filial = :filial and titulo = :titulo";

            OracleCommand updateTitulos = null;
            updateTitulos = new OracleCommand(sqlInsert, con);
            updateTitulos.CommandType = CommandType.Text;
            // The last argument of each parameter is its source column. During Update the adapter
            // copies that column of every changed row into the parameter, so each name must match
            // a column of the "Titulos" table.
            updateTitulos.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            updateTitulos.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            updateTitulos.Parameters.Add(new OracleParameter(":titulo", OracleType.VarChar, 20, "titulo"));
            updateTitulos.Parameters.Add(new OracleParameter(":emissao", OracleType.DateTime, 20, "emissao"));
            updateTitulos.Parameters.Add(new OracleParameter(":vencto", OracleType.DateTime, 20, "vencto"));
            updateTitulos.Parameters.Add(new OracleParameter(":valor", OracleType.Number, 20, "valor"));
            updateTitulos.Parameters.Add(new OracleParameter(":saldo", OracleType.Number, 20, "saldo"));
            updateTitulos.Parameters.Add(new OracleParameter(":obs", OracleType.VarChar, 4000, "obs"));
            updateTitulos.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 13, "cliente"));
            updateTitulos.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 13, "banco"));
            updateTitulos.Parameters.Add(new OracleParameter(":data_cancto", OracleType.DateTime, 20, "data_cancto"));
            updateTitulos.Parameters.Add(new OracleParameter(":motivo_cancto", OracleType.VarChar, 255, "motivo_cancto"));
            updateTitulos.Parameters.Add(new OracleParameter(":data_custo", OracleType.DateTime, 20, "data_custo"));
            updateTitulos.Parameters.Add(new OracleParameter(":cobranca", OracleType.Number, 17, "cobranca"));
            updateTitulos.Parameters.Add(new OracleParameter(":moeda", OracleType.Number, 17, "moeda"));
            updateTitulos.Parameters.Add(new OracleParameter(":condicao_pagto", OracleType.Number, 17, "condicao_pagto"));
            updateTitulos.Parameters.Add(new OracleParameter(":conta_banco", OracleType.Number, 17, "conta_banco"));

            // Associa comandos de atualização
            this.adapterTitulos.UpdateCommand = updateTitulos;

            // The where clause finds the stored row by old_conta_custo while conta_custo takes the
            // new value. This lets a row's account be changed, as long as old_conta_custo still
            // holds the account the row was saved under.
            sqlInsert = "update crec_titulo_conta_custo set " +
                "  conta_custo = :conta_custo," +
                "  percentual = :percentual " +
                " where empresa = :empresa and filial = :filial and titulo = :titulo and conta_custo = :old_conta_custo";

            OracleCommand updateContaCusto = null;
            updateContaCusto = new OracleCommand(sqlInsert, con);
            updateContaCusto.CommandType = CommandType.Text;
            updateContaCusto.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            updateContaCusto.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            updateContaCusto.Parameters.Add(new OracleParameter(":titulo", OracleType.VarChar, 20, "titulo"));
            updateContaCusto.Parameters.Add(new OracleParameter(":old_conta_custo", OracleType.Number, 13, "old_conta_custo"));
            updateContaCusto.Parameters.Add(new OracleParameter(":conta_custo", OracleType.Number, 13, "conta_custo"));
            updateContaCusto.Parameters.Add(new OracleParameter(":percentual", OracleType.Number, 13, "percentual"));

            // Used by the adapter for rows added to the cost table, such as those created by the
            // grid's add-new row or by BtInserirContas_Click.
            sqlInsert = "INSERT INTO crec_titulo_conta_custo(" +
                    "empresa,filial,titulo,conta_custo,percentual) " +
                    "VALUES (" +
                    ":empresa,:filial,:titulo,:conta_custo,:percentual)";

            OracleCommand insertContaCusto = null;
            insertContaCusto = new OracleCommand(sqlInsert, con);
            insertContaCusto.CommandType = CommandType.Text;
            insertContaCusto.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            insertContaCusto.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            insertContaCusto.Parameters.Add(new OracleParameter(":titulo", OracleType.VarChar, 20, "titulo"));
            insertContaCusto.Parameters.Add(new OracleParameter(":conta_custo", OracleType.Number, 13, "conta_custo"));
            insertContaCusto.Parameters.Add(new OracleParameter(":percentual", OracleType.Number, 13, "percentual"));

            sqlInsert = "DELETE from crec_titulo_conta_custo " +
                " where empresa = :empresa and filial = :filial and titulo = :titulo and conta_custo = :old_conta_custo";

            OracleCommand deleteContaCusto = null;
            deleteContaCusto = new OracleCommand(sqlInsert, con);
            deleteContaCusto.CommandType = CommandType.Text;
            deleteContaCusto.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            deleteContaCusto.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            deleteContaCusto.Parameters.Add(new OracleParameter(":titulo", OracleType.VarChar, 20, "titulo"));
            deleteContaCusto.Parameters.Add(new OracleParameter(":old_conta_custo", OracleType.Number, 13, "old_conta_custo"));

            // Only adapterContaCusto gets insert and delete commands; adapterTitulos has just an
            // update. The "Titulos" table must therefore reach Update with modified rows only, and
            // the title grid has adding and deleting turned off.
            this.adapterContaCusto.UpdateCommand = updateContaCusto;
            this.adapterContaCusto.DeleteCommand = deleteContaCusto;
            this.adapterContaCusto.InsertCommand = insertContaCusto;




            // Commits the pending edit of the bound title row into the DataTable. Without this,
            // the value the user is still editing would not be marked as a change and would not be
            // sent.
            this.cm.EndCurrentEdit();
            // There is no try here. A database error leaves Gravar with an exception, and in that
            // case the cost table below is not sent.
            this.adapterTitulos.Update(ds.Tables["Titulos"]);
            // Marks every title row unchanged, so a later call doesn't send the same updates
            // again.
            ds.Tables["Titulos"].AcceptChanges();

            this.adapterContaCusto.Update(ds.Tables["crec_titulo_conta_custo"]);
            ds.Tables["crec_titulo_conta_custo"].AcceptChanges();

            return retorno;
              }

        
        #endregion

        #region Controle Contas de Custo

        /// <summary>
        /// Fills the key columns of a newly added cost row from the current title row. The title
        /// grid's column positions are 86 for empresa, 0 for filial, 1 for titulo and 17 for
        /// titulo_padrao; the cost grid's are 4 to 7. Moving a column in either query shifts these
        /// values.
        /// </summary>
        private void c1TDBGridTitulosCusto_OnAddNew(object sender, EventArgs e)
        {
            int empresa = 0;
            int filial = 0;
            empresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
            filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
            string titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();
            string tituloPadrao = c1TDBGridTitulos[c1TDBGridTitulos.Row, 17].ToString();

            c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 4] = empresa;
            c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 5] = filial;
            c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 6] = tituloPadrao;
            c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 7] = titulo;

            // Pushes the cells just set into the bound cost row so they are part of it before the
            // user continues.
            c1TDBGridTitulosCusto.UpdateData();
        }

        /// <summary>
        /// Column 8 of the title grid is treated as the title value. Editing it refreshes the
        /// shared valorTitulo and rescales every cost row; Totaliza runs after any column edit.
        /// </summary>
        private void c1TDBGridTitulos_AfterColUpdate(object sender, ColEventArgs e)
        {
            if (e.ColIndex == 8)
            {
                // valorTitulo is the base for every amount and percentage conversion in the cost
                // handlers, so it must hold the current title's value before those run.
                valorTitulo = Convert.ToDouble(c1TDBGridTitulos[c1TDBGridTitulos.Row, 8]);
                CorrigirValoresCustos();
            }
            Totaliza();
        }

        /// <summary>
        /// Recomputes each cost row's amount from its stored percentage. For example, percentual 25
        /// with valorTitulo 2000 gives valor 500. Percentages stay fixed and only amounts move,
        /// after which the totals are refreshed.
        /// </summary>
        private void CorrigirValoresCustos()
        {
            for (int i = 0; i <= ds.Tables["crec_titulo_conta_custo"].Rows.Count - 1; i++)
            {
                ds.Tables["crec_titulo_conta_custo"].Rows[i]["valor"] = Convert.ToDouble(ds.Tables["crec_titulo_conta_custo"].Rows[i]["percentual"])/100 * valorTitulo;
            }
            ValoresTotais();
        }

        /// <summary>
        /// Keeps a cost row's amount (column 0) and percentage (column 1) consistent. Whichever one
        /// the user edits is the source, and the other is derived from valorTitulo.
        /// </summary>
        private void c1TDBGridTitulosCusto_AfterColUpdate(object sender, ColEventArgs e)
        {
            double valor = 0;
            if (e.ColIndex == 0)
            {
                // Amount to percentage, rounded to 6 places. For example, 500 out of valorTitulo
                // 1500 gives 33.333333. With valorTitulo at 0, the double division yields
                // Infinity, or NaN for a zero amount, instead of raising an exception.
                valor = Convert.ToDouble(c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 0]) / valorTitulo * 100;

                c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 1] = Math.Round(valor,6);
            }
            else if (e.ColIndex == 1)
            {
                // Percentage to amount, rounded to 2 places. For example, 33.333333 of 1500 gives
                // 499.999995, shown as 500.00.
                valor = valorTitulo * (Convert.ToDouble(c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 1]) / 100);

                c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 0] = Math.Round(valor,2);
            }

            if (e.ColIndex == 0 || e.ColIndex == 1)
            {
                ValoresTotais();
            }

            // Writes the recalculated cell into the bound row, so the DataTable and the Compute
            // sums in ValoresTotais see it.
            c1TDBGridTitulosCusto.UpdateData();
        }

        /// <summary>
        /// Sums amount and percentage over every cost row in the DataTable, shows both totals, and
        /// leaves valorCusto and percentual for VerificaValores.
        /// </summary>
        private void ValoresTotais()
        {
            object sumObject;
            double valor = 0;

            valorCusto = 0;
            percentual = 0;
            try
            {
                // Compute returns DBNull when there are no rows to sum, so an empty cost table
                // leaves both totals at 0.
                sumObject = ds.Tables["crec_titulo_conta_custo"].Compute("Sum(valor)", "");
                if (sumObject != DBNull.Value)
                {
                    valorCusto = Convert.ToDouble(sumObject);
                }

                sumObject = ds.Tables["crec_titulo_conta_custo"].Compute("Sum(percentual)", "");
                if (sumObject != DBNull.Value)
                {
                    percentual = Convert.ToDouble(sumObject);
                }

                // Turns a percentage total into a fraction for the "p" format, which multiplies by
                // 100 again. A total of 100 becomes 1 and displays as 100%.
                percentual = percentual / 100;
            }
            catch
            {
            }


            valor = Math.Round(valorCusto, 2);
            TxtSomaValorCusto.Text = valor.ToString("c");

            // The fraction is rounded to 2 places and scaled back, so percentual ends as a whole
            // percentage. For example, 66.666666 becomes 0.66666666, then 0.67, so percentual is
            // 67.
            valor = Math.Round(percentual, 2);
            TxtSomaPercentualCusto.Text = valor.ToString("p");
            percentual = valor * 100;
        }

        /// <summary>
        /// Same key copying as c1TDBGridTitulosCusto_OnAddNew, triggered from the navigator's
        /// AddNew button. It does not call UpdateData.
        /// </summary>
        private void NavContaCustos_ButtonClick(object sender, InputNavigatorClickEventArgs e)
        {
            if (e.Button == C1.Win.C1InputPanel.InputNavigatorButton.AddNew)
            {
                int empresa = 0;
                int filial = 0;
                empresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
                filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
                string titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();
                string tituloPadrao = c1TDBGridTitulos[c1TDBGridTitulos.Row, 17].ToString();

                c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 4] = empresa;
                c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 5] = filial;
                c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 6] = tituloPadrao;
                c1TDBGridTitulosCusto[c1TDBGridTitulosCusto.Row, 7] = titulo;
            }
        }

        /// <summary>
        /// Blocks saving when costs exist but don't match the title. With no cost rows, valorCusto
        /// is 0 and the check passes.
        /// </summary>
        private bool VerificaValores()
        {
            bool retorno = true;

            if (valorCusto > 0)
            {
                // Both values are compared at 2 decimals. For example, a title of 1000.00 against
                // costs of 999.99 fails.
                if (Math.Round(valorCusto, 2) != Math.Round(valorTitulo, 2))
                {
                    System.Windows.Forms.MessageBox.Show("O valor do título está diferente do valor total de custos. " + "Título: " + valorTitulo.ToString("c") + " Custos: " + valorCusto.ToString("c"));
                    retorno = false;
                }
                else if (percentual > 100)
                {
                    // Reached only when the amounts match. percentual is the whole percentage from
                    // ValoresTotais, so a total of 100.4 rounds to 100 and passes, while 100.6
                    // rounds to 101 and fails.
                    System.Windows.Forms.MessageBox.Show("O percentual de custos não pode ser maior do que 100%. ");
                    retorno = false;
                }
            }
            return retorno;
        }


        #endregion
        #region Eventos Padrao
        /// <summary>
        /// VerificaGravacao runs while ds is still intact. The data set and the form are disposed
        /// only after it returns.
        /// </summary>
        private void FormConsultaTituloReceber_FormClosing(object sender, FormClosingEventArgs e)
        {
            VerificaGravacao();
            ds.Dispose();
            Dispose();
        }
        #endregion

        #region Funcoes

        /// <summary>
        /// Commits pending cell edits of the title and cost grids into their bound tables.
        /// </summary>
        private void AtualizarGrade()
        {
            this.c1TDBGridTitulos.UpdateData();
            this.c1TDBGridTitulosCusto.UpdateData();
        }

        /// <summary>
        /// Replaces the current title's cost split with the accounts and percentages of the chosen
        /// distribution in cust_rateio_contas. Each amount is worked out from valorTitulo.
        /// </summary>
        private void BtInserirContas_Click(object sender, System.EventArgs e)
        {

            System.Data.DataSet tabela = new DataSet();

            int empresa = 0;
            int filial = 0;
            empresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
            filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
            string titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();
            string tituloPadrao = c1TDBGridTitulos[c1TDBGridTitulos.Row, 17].ToString();

            // A distribution must be selected in cbRateioCusto before any rows are removed.
            if (cbRateioCusto.SelectedValue.ToString().Length == 0)
            {
                System.Windows.Forms.MessageBox.Show("Favor selecionar a conta de rateio");
                return;
            }

            // Clear removes the rows outright rather than marking them Deleted.
            // adapterContaCusto.Update therefore has no deletes to send for them.
            ds.Tables["crec_titulo_conta_custo"].Clear();

            OracleConnection consulta1 = Classe.ConexaoBanco();
            string strsql = "select conta, percentual " +
                            " from cust_rateio_contas " +
                            " where empresa = :empresa and rateio = :rateio" +
                            " order by conta ";
            // The table is already empty when this try starts. Any failure leaves the cost list
            // empty or partly filled, and no message is shown.
            try
            {
                consulta1.Open();
                OracleDataAdapter myCommand1 = new OracleDataAdapter(strsql, consulta1);
                myCommand1.SelectCommand.Parameters.AddWithValue(":empresa", empresa);
                myCommand1.SelectCommand.Parameters.AddWithValue(":rateio", cbRateioCusto.SelectedValue);
                myCommand1.Fill(tabela, "RateioContas");
                consulta1.Close();

                for (int aux = 0; aux <= tabela.Tables["RateioContas"].Rows.Count - 1; aux++)
                {
                    // MoveLast, then Row + 1, lands on the grid's add-new row. Setting column text
                    // there starts a new bound row for each distribution entry.
                    c1TDBGridTitulosCusto.MoveLast();
                    c1TDBGridTitulosCusto.Row = c1TDBGridTitulosCusto.Row + 1;
                    c1TDBGridTitulosCusto.Columns["percentual"].Text = tabela.Tables["RateioContas"].Rows[aux]["percentual"].ToString();
                    c1TDBGridTitulosCusto.Columns["conta_custo"].Text = tabela.Tables["RateioContas"].Rows[aux]["conta"].ToString();
                    c1TDBGridTitulosCusto.Columns["empresa"].Text = empresa.ToString();
                    c1TDBGridTitulosCusto.Columns["filial"].Text = filial.ToString();
                    c1TDBGridTitulosCusto.Columns["titulo_padrao"].Text = tituloPadrao;
                    c1TDBGridTitulosCusto.Columns["titulo"].Text = titulo;
                    // The amount is the title value times the entry's percentage. For example, 40
                    // of 2500 gives 1000.
                    c1TDBGridTitulosCusto.Columns["valor"].Text = (valorTitulo * (Convert.ToDouble(c1TDBGridTitulosCusto.Columns["percentual"].Text)/100)).ToString();
                }

            }
            catch (Exception)
            {
            }

        }

        /// <summary>
        /// Toggles the "Boleto" cell of the current title between "Gerar" and "---". Any other
        /// non-empty text becomes "Gerar".
        /// </summary>
        private void c1TDBGridTitulos_ButtonClick(object sender, EventArgs e)
        {
            string sTotal_nota = "";

            try
            {
               sTotal_nota = c1TDBGridTitulos.Columns["total_nota"].Text;
            }
            catch
            {
            }
            // Empty text, including a failed read above, means no titles have been listed yet, so
            // nothing is toggled.
            if (sTotal_nota.Length == 0){
                System.Windows.Forms.MessageBox.Show("Os titulos devem ser listados antes de gerar o boleto!");
                return;
            }

            if (sTotal_nota == "Gerar"){
                c1TDBGridTitulos.Columns["total_nota"].Text = "---";
            }else{
                c1TDBGridTitulos.Columns["total_nota"].Text = "Gerar";
            }
        }

        /// <summary>
        /// Reverses the selected payment of the current title through the p_crec_estorna_pagto
        /// procedure. It first checks the user's permission, asks for confirmation and an estorno
        /// date, and makes sure the payment has a batch number.
        /// </summary>
        private void c1TDBGridTitulosPagto_ButtonClick(object sender, EventArgs e)
        {
            FormTelaConfirmaEstornoPagto formconfirma = new FormTelaConfirmaEstornoPagto();

            string sPermissao;
            // Verifica se o usuario pode estornar pagamentos
            sPermissao = "S";

            try
            {
                // Reads user parameter 130 with 'S' as its default.
                string strsql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 130, 'S') from dual";
                sPermissao = Classe.DBRetornaValor(strsql);
            }
            catch
            {
                // If the lookup fails, the permission falls back to "S". Only an exact "N" blocks
                // the reversal.
                sPermissao = "S";
            }

            if (sPermissao == "N") {
                MessageBox.Show("Você não possui permissão para estornar pagamentos.", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
                return;
            }

            formconfirma.ShowDialog();
            // The confirmation form's retornoDialogo decides; false ends the handler without any
            // database change.
            if (formconfirma.retornoDialogo == false) {
                return;
            }

            int empresa = 0;
            int filial = 0;
            // Tenta receber os dados dos campos empresa e filial do grid de titulos
            try {
                // A parse failure here leaves empresa and filial at 0, and the procedure is still
                // called with those values.
                empresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
                filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
            } catch {
            }

            //// pega a data do estorno digitado pelo usuario no form 
            dataEstornar = formconfirma.retornodataEstorno;

            int lotebaixa = 0;

            // Tenta receber códigos de lote baixa
            try {
                // Column 18 of the payment grid is the batch number. When it isn't a number,
                // lotebaixa becomes 0 and the matching payment row gets lote_controle 0 below.
                lotebaixa = Convert.ToInt32(c1TDBGridTitulosPagto[c1TDBGridTitulosPagto.Row, 18].ToString());
            }
            catch {
                // Insere lote controle do título caso necessario
                lotebaixa = 0;
                Classe.Sessao = BelvebexConecta.Default.Sessao;
                // Matches the payment by empresa, filial, title, the day of data_baixa and
                // valor_pago rounded to 2 places, and only where lote_controle is null. The
                // amount's comma is replaced by a point, so 1234,5 is written as 1234.5 in the
                // SQL.
                string sqlupdate = "update crec_titulo_pagto set lote_controle = 0 "
                    + " where empresa = " + empresa + " and filial = " + filial
                    + " and titulo = '" + c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString()
                    + "' and trunc(data_baixa) = trunc(to_date('" + Convert.ToDateTime(c1TDBGridTitulosPagto[c1TDBGridTitulosPagto.Row, 1].ToString()).ToString("dd/MM/yyyy")
                    + "'))  and round(valor_pago,2) = round(" + Convert.ToDouble(c1TDBGridTitulosPagto[c1TDBGridTitulosPagto.Row, 3].ToString()).ToString().Replace(",", ".") + ",2)  and lote_controle is null";

                if (Classe.DBdml(sqlupdate)) {
                    MessageBox.Show("Inserido lote controle no titulo");
                }
                else {
                    MessageBox.Show("Não foi possível alterar o titulo.");
                }
            }


            // The command comes from ConexaoComando, but its connection is replaced by a new one
            // from ConexaoBanco, which is opened just before execution.
            OracleCommand comando = Classe.ConexaoComando("p_crec_estorna_pagto");
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            OracleConnection con = Classe.ConexaoBanco();
            comando.Connection = con;
            comando.CommandType = CommandType.StoredProcedure;
            try
            {
                comando.Parameters.Add("p_empresa",OracleType.Number,3).Value = empresa;
                comando.Parameters.Add("p_filial", OracleType.Number, 3).Value = filial;
                comando.Parameters.Add("p_titulo", OracleType.VarChar, 20).Value = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();
                // Column 19 of the payment grid supplies the baixa type, passed as text.
                comando.Parameters.Add("p_tipo_baixa", OracleType.Number, 20).Value = c1TDBGridTitulosPagto[c1TDBGridTitulosPagto.Row, 19].ToString();
                comando.Parameters.Add("p_login", OracleType.VarChar, 20).Value = BelvebexConecta.Default.CodigoUsuario;
                comando.Parameters.Add("p_motivo_estorno", OracleType.VarChar, 20).Value = "";
                comando.Parameters.Add("p_data_baixa", OracleType.DateTime, 20).Value = Convert.ToDateTime(c1TDBGridTitulosPagto[c1TDBGridTitulosPagto.Row, 1].ToString());
                comando.Parameters.Add("p_valor_pago", OracleType.Number, 20).Value = Convert.ToDouble(c1TDBGridTitulosPagto[c1TDBGridTitulosPagto.Row, 3].ToString());
                comando.Parameters.Add("p_mensagem_cheque", OracleType.VarChar, 1000).Direction = ParameterDirection.Output;
                comando.Parameters.Add("p_mensagem", OracleType.VarChar, 1000).Direction = ParameterDirection.Output;
                comando.Parameters.Add("p_codigo_erro", OracleType.Number, 2).Direction = ParameterDirection.Output;
                comando.Parameters.Add("p_data_estorno", OracleType.DateTime, 20).Value = dataEstornar;
                comando.Parameters.Add("p_lote_baixa", OracleType.Number, 10).Value = lotebaixa;
                con.Open();
                comando.ExecuteNonQuery();
                // Output text longer than one character counts as a message. A DBNull output turns
                // into an empty string and is ignored.
                if (comando.Parameters["p_mensagem_cheque"].Value.ToString().Length > 1) {
                    System.Windows.Forms.MessageBox.Show(comando.Parameters["p_mensagem_cheque"].Value.ToString());
                }
                if (comando.Parameters["p_mensagem"].Value.ToString().Length > 1)
                {
                    System.Windows.Forms.MessageBox.Show(comando.Parameters["p_mensagem"].Value.ToString());
                }

                else
                {
                    // A p_mensagem message is treated as a failure, so the list is reloaded and
                    // success reported only when it is empty.
                    BtConsultar_Click(null, null);
                    System.Windows.Forms.MessageBox.Show("Pagamento estornado com sucesso");
                }
            }
            catch (Exception erro)
            {
                System.Windows.Forms.MessageBox.Show("Erro: " + erro);
            }

        }

        /// <summary>
        /// Draws every styled cell in bold red; Load turns FetchStyle on only for column 0. A new
        /// Style's default font is the base of the bold font.
        /// </summary>
        private void c1TDBGridTitulosPagto_FetchCellStyle(object sender, FetchCellStyleEventArgs e)
        {
            C1.Win.C1TrueDBGrid.Style ctSparedStyle = new C1.Win.C1TrueDBGrid.Style();
            Font ctFontFormatFlags = new Font(ctSparedStyle.Font, FontStyle.Bold);
            e.CellStyle.ForeColor = Color.Red;
            e.CellStyle.Font = ctFontFormatFlags;
        }





        #endregion

        /// <summary>
        /// Ensures the client list is loaded, then selects the typed code in cbcliente. Exceptions
        /// are swallowed, and e.Cancel is never set, so focus always moves on.
        /// </summary>
        private void TxtCodigocliente_Validating(object sender, CancelEventArgs e)
        {
            Alimentaclientees();
            try
            {
                if (TxtCodigocliente.Text.Length > 0) {
                    cbcliente.SelectedValue = TxtCodigocliente.Text;
                    // An empty display text after selection means the code was not in the list.
                    // The combo is reset to -1 and the text is cleared.
                    if (cbcliente.Text.Length == 0) {
                        System.Windows.Forms.MessageBox.Show("Código de cliente não existe.");
                        cbcliente.SelectedValue = "-1";
                        TxtCodigocliente.Text = "";
                    }
                }
            }
            catch { }
        }

        /// <summary>
        /// Makes Enter act like Tab. The arguments are forward, any control rather than only tab
        /// stops, nested containers, and wrap to the first control.
        /// </summary>
        private void FormConsultaTituloReceber_KeyDown(object sender, KeyEventArgs e)
        {
            Form Tela;
            Tela = (Form)sender;
            if (e.KeyCode == Keys.Return)
            {
                this.SelectNextControl(Tela.ActiveControl, true, false, true, true);
            }
        }

        /// <summary>
        /// Loads the client list on demand just before the combo opens.
        /// </summary>
        private void cbcliente_BeforeOpen(object sender, CancelEventArgs e)
        {
            Alimentaclientees();
        }

        /// <summary>
        /// Loads the client combo and the title grid's client drop-down. It also restores the
        /// selection saved in clienteCombo by cbcliente_Close.
        /// </summary>
        private void Alimentaclientees()
        {
            // totalclientees doubles as the loaded flag. If the count query returns 0, the whole
            // load runs again on the next call.
            if (totalclientees == 0)
            {
                string sqlStr;
                sqlStr = "select count(*) from v_coml_cliente ";
                
                totalclientees = Classe.RetornaNumero(sqlStr);

                // Adiciona o Progress Bar
                FormBarraProgresso.Default.MaximoBarra = Convert.ToInt32(totalclientees);
                FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " + totalclientees + " clientes...";
                // Only the label of the shared progress form is shown. The bar and percentage are
                // hidden, and the label is moved down to y 48.
                FormBarraProgresso.Default.LblPercentual.Visible = false;
                FormBarraProgresso.Default.BarraProgresso.Visible = false;
                FormBarraProgresso.Default.LblBarraProgresso.Location = new Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48);
                FormBarraProgresso.Default.Show();
                // Update paints the progress form now, because the loading below runs on the UI
                // thread before any repaint message is handled.
                FormBarraProgresso.Default.Update();

                ComboBelvebex.ComboCliente(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this.cbcliente, true);

                Combocliente = ComboBelvebex.DropDownCliente(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);

                c1TDBGridTitulos.Columns["cliente"].DropDown = Combocliente;
                // With Translate, the cell stores the client code but shows the drop-down's
                // display text.
                c1TDBGridTitulos.Columns["cliente"].ValueItems.Translate = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["cliente"].ButtonAlways = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["cliente"].AutoComplete = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["cliente"].AutoDropDown = true;

                this.cbcliente.SelectedValue = clienteCombo;

                FormBarraProgresso.Default.Visible = false;

                // Restores the bar and percentage so the shared progress form is back to its usual
                // layout for other callers.
                FormBarraProgresso.Default.LblPercentual.Visible = true;
                FormBarraProgresso.Default.BarraProgresso.Visible = true;
                FormBarraProgresso.Default.Hide();
            }
        }

        /// <summary>
        /// Builds the title grid's drop-downs once per form; alimentouDropDown is set only after
        /// every one succeeds. It loads the client list first.
        /// </summary>
        private void AlimentaDropDown()
        {
            if (alimentouDropDown == false)
            {
                Alimentaclientees();

                ComboBanco = ComboBelvebex.DropDownBanco(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);
                c1TDBGridTitulos.Columns["banco"].DropDown = ComboBanco;
                c1TDBGridTitulos.Columns["banco"].ValueItems.Translate = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["banco"].ButtonAlways = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["banco"].AutoComplete = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["banco"].AutoDropDown = true;

                ComboCobranca = ComboBelvebex.DropDownCrecCobranca(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);
                c1TDBGridTitulos.Columns["cobranca"].DropDown = ComboCobranca;
                c1TDBGridTitulos.Columns["cobranca"].ValueItems.Translate = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["cobranca"].ButtonAlways = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["cobranca"].AutoComplete = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["cobranca"].AutoDropDown = true;

                ComboMoeda = ComboBelvebex.DropDownSistMoeda(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);
                c1TDBGridTitulos.Columns["moeda"].DropDown = ComboMoeda;
                c1TDBGridTitulos.Columns["moeda"].ValueItems.Translate = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["moeda"].ButtonAlways = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["moeda"].AutoComplete = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["moeda"].AutoDropDown = true;

                ComboCondicaoPagto = ComboBelvebex.DropDownComlCondicoesPagto(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);
                c1TDBGridTitulos.Columns["condicao_pagto"].DropDown = ComboCondicaoPagto;
                c1TDBGridTitulos.Columns["condicao_pagto"].ValueItems.Translate = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["condicao_pagto"].ButtonAlways = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["condicao_pagto"].AutoComplete = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["condicao_pagto"].AutoDropDown = true;

                ComboContaBanco = ComboBelvebex.DropDownContContaBanco(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, BelvebexConecta.Default.CodigoFilial, true, this);
                c1TDBGridTitulos.Columns["conta_banco"].DropDown = ComboContaBanco;
                c1TDBGridTitulos.Columns["conta_banco"].ValueItems.Translate = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["conta_banco"].ButtonAlways = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["conta_banco"].AutoComplete = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["conta_banco"].AutoDropDown = true;

                alimentouDropDown = true;
            }
        }

        private void cbcliente_Close(object sender, EventArgs e)
        {
            // Remembers the chosen client for Alimentaclientees to restore. Convert.ToInt32 gives
            // 0 when nothing is selected.
            clienteCombo = Convert.ToInt32(cbcliente.SelectedValue);
        }

        private void EscolhaBaixa_CheckedChanged(object sender, EventArgs e)
        {
            // Checking the box resets the status filter to -1. Unchecking leaves it as it is.
            if (EscolhaBaixa.Checked == true)
            {
                cbSituacao.SelectedValue = "-1";
            }
        }

        private void c1Button1_Click(object sender, EventArgs e)
        {
            string empresa;
            string titulo;

            empresa = c1TDBGridTitulos[c1TDBGridTitulos.Row, 22].ToString();
            titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();

            // Requires a selected title row; an empty titulo column shows a warning and stops.
            if (titulo == "")
            {
                MessageBox.Show("Selecione um titulo antes!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }
        }
    }
}
