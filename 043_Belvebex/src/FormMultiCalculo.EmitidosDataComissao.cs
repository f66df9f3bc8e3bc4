/*
 * Fills the shared grid fg with two Oracle reports: titles issued in a chosen month, and title
 * payments whose commission date falls in a date range, with computed commission columns. Each
 * button handler clears the data rows, reshapes the header row and columns, and builds a filter
 * from the representative, manager, title and order controls. It then runs a detail query and a
 * totals query over the same tables and filter, adding one tab-separated grid row per record.
 * AdicionaParametrosFiltro binds the placeholders the handlers append, so both must test the same
 * conditions.
 */
using System;
using System.Data;
using System.Globalization;
using System.Windows.Forms;
using ClasseBelvebex;
using C1.Win.C1FlexGrid;
using System.Data.OracleClient;
using System.Linq;


namespace Belvebex
{
    public partial class FormMultiCalculo : Form
    {
        /// <summary>
        /// Binds a value for each optional filter placeholder under the same test a handler uses to
        /// append the matching ":name" clause, so a parameter exists exactly when its placeholder
        /// is in the SQL. Parameters are cleared first, so any extra parameter, such as the
        /// commission percentages, must be added after this call.
        /// </summary>
        private void AdicionaParametrosFiltro(OracleCommand cm)
        {
            cm.Parameters.Clear();
            // A selected value whose text is empty counts as no filter, just as in the handlers.
            if (cbRepres.SelectedValue != null && cbRepres.SelectedValue.ToString().Length != 0)
            {
                cm.Parameters.AddWithValue("repres", cbRepres.SelectedValue);
            }
            if (cbGerente.SelectedValue != null && cbGerente.SelectedValue.ToString().Length != 0)
            {
                cm.Parameters.AddWithValue("gerente", cbGerente.SelectedValue);
            }
            if (tbTitulo.Text.Length != 0)
            {
                cm.Parameters.AddWithValue("titulo", tbTitulo.Text);
            }
            if (tbPedido.Text.Length != 0)
            {
                cm.Parameters.AddWithValue("pedido", tbPedido.Text);
            }
        }

        /// <summary>
        /// Returns a decimal when the text parses with the invariant culture, where the dot is the
        /// decimal separator: "7.5" gives 7.5m. Otherwise the raw text is returned and bound as a
        /// string; "7,5" fails here because NumberStyles.Float does not allow group separators.
        /// </summary>
        private static object ValorPercentual(string texto)
        {
            decimal valor;
            if (decimal.TryParse(texto, NumberStyles.Float, CultureInfo.InvariantCulture, out valor))
            {
                return valor;
            }
            return texto;
        }

        private void btTitulosEmitidos_Click(object sender, EventArgs e)
        {
            // Removes rows from the last down to 1, keeping header row 0; going backwards keeps
            // the remaining indexes valid while items are removed.
            int i = fg.Rows.Count - 1;
            for (; i > 0; i--) { fg.RemoveItem(i); }
            // Column 0 is left unlabeled; data goes in columns 1 to 8, all read-only.
            fg.Cols.Count = 9;
            fg[0, 1] = "Título";
            fg[0, 2] = "Emissão";
            fg[0, 3] = "Valor Titulo";
            fg[0, 4] = "Saldo Titulo";
            fg[0, 5] = "Cliente";
            fg[0, 6] = "Representante";
            fg[0, 7] = "Pedido";
            fg[0, 8] = "Nota Fiscal";
            fg.Cols[1].Width = 80;
            fg.Cols[2].Width = 80;
            fg.Cols[3].Width = 90;
            fg.Cols[4].Width = 90;
            fg.Cols[5].Width = 220;
            fg.Cols[6].Width = 220;
            fg.Cols[7].Width = 90;
            fg.Cols[8].Width = 90;
            fg.Cols[1].AllowEditing = false;
            fg.Cols[2].AllowEditing = false;
            fg.Cols[3].AllowEditing = false;
            fg.Cols[4].AllowEditing = false;
            fg.Cols[5].AllowEditing = false;
            fg.Cols[6].AllowEditing = false;
            fg.Cols[7].AllowEditing = false;
            fg.Cols[8].AllowEditing = false;

            string s = "";
            string filtro = "";
            // These clauses use alias c (crec_titulo), so the detail and totals queries below
            // share the same filter text.
            if (cbRepres.SelectedValue != null && cbRepres.SelectedValue.ToString().Length != 0)
            {
                filtro = filtro + " and c.repres = :repres";
            }
            if (cbGerente.SelectedValue != null && cbGerente.SelectedValue.ToString().Length != 0)
            {
                // The manager filter keeps clients whose vendedor_externo equals the selected
                // manager.
                filtro = filtro + " and e.codigo in (select codigo from coml_cliente where vendedor_externo = :gerente) ";
            }
            if (tbTitulo.Text.Length != 0)
            {
                filtro = filtro + " and c.titulo = :titulo";
            }
            if (tbPedido.Text.Length != 0)
            {
                filtro = filtro + " and c.pedido = :pedido";
            }
            // Prefixing "01/" to the picker's month and year forms the first day of that month,
            // which to_date parses with the session's default date format; titles match when their
            // emission month and year equal that month's. Empresa and filial are concatenated as
            // text, and rows are ordered by the emission text, then by title.
            s = "select c.titulo, to_char(c.emissao,'dd/MM/yyyy') emissao, c.valor, c.saldo,  e.nome||' - '||c.cliente cliente,d.nome||' - '||c.repres representante, c.pedido, c.nota_fiscal from crec_titulo c, v_coml_repres d,     v_coml_cliente e where to_char(c.emissao,'MM/yyyy') = to_char(to_date('01/" + pdRelComissao.Value.ToString("MM/yyyy") + "'),'MM/yyyy')  and c.empresa = " + _empresa + " and c.filial  = " + _filial + " and d.codigo = c.repres  and e.codigo = c.cliente " + filtro + " order by 2,1 ";

            OracleConnection cn;
            OracleCommand cm;
            OracleDataReader dr;
            double valor;
            string valor_c;
            string saldo_c;
            string var;

            cn = Classe.ConexaoBanco();
            cm = Classe.ConexaoComando(s);
            // Binding happens after the command is created from the final SQL, so every
            // placeholder in filtro has a value.
            AdicionaParametrosFiltro(cm);
            cm.Connection = cn;
            cm.CommandType = CommandType.Text;
            try
            {
                cn.Open();
                dr = Classe.DBReader();
                dr = cm.ExecuteReader();
                while (dr.Read())
                {
                    // Values are read as text and converted with the current culture, then shown
                    // with group separators and two decimals; 1234567.5 becomes "1,234,567.50"
                    // under an English culture.
                    valor = Convert.ToDouble(dr["valor"].ToString());
                    valor_c = valor.ToString("###,###,##0.00");
                    valor = Convert.ToDouble(dr["saldo"].ToString());
                    saldo_c = valor.ToString("###,###,##0.00");
                    var = "";
                    // The leading tab leaves column 0 empty, so the title lands in column 1 and
                    // the rest follow in header order up to the invoice in column 8.
                    var = "\t" + dr["titulo"] + "\t" + dr["emissao"] + "\t" + valor_c + "\t" + saldo_c + "\t" + dr["cliente"] + "\t" + dr["representante"] + "\t" + dr["pedido"] + "\t" + dr["nota_fiscal"];
                    fg.AddItem(var);
                }
            }
            catch (Exception ex)
            {
                // Shows the full exception text, including its stack trace.
                MessageBox.Show("Erro: " + ex);
                cm.Dispose();
                cn.Dispose();
                cn.Close();
            }
            cm.Dispose();
            cn.Dispose();
            cn.Close();

            // Same tables, joins and filter as the detail query but aggregated into a single row,
            // so the same parameters are bound again on the new command.
            s = "select sum(c.valor) valor, sum(c.saldo) saldo  from crec_titulo c, v_coml_repres d,     v_coml_cliente e where to_char(c.emissao,'MM/yyyy') = to_char(to_date('01/" + pdRelComissao.Value.ToString("MM/yyyy") + "'),'MM/yyyy')  and c.empresa = " + _empresa + " and c.filial  = " + _filial + " and d.codigo = c.repres  and e.codigo = c.cliente " + filtro;

            cn = Classe.ConexaoBanco();
            cm = Classe.ConexaoComando(s);
            AdicionaParametrosFiltro(cm);
            cm.Connection = cn;
            cm.CommandType = CommandType.Text;
            try
            {
                cn.Open();
                dr = Classe.DBReader();
                dr = cm.ExecuteReader();
                while (dr.Read())
                {
                    valor = Convert.ToDouble(dr["valor"].ToString());
                    valor_c = valor.ToString("###,###,###,##0.00");
                    valor = Convert.ToDouble(dr["saldo"].ToString());
                    saldo_c = valor.ToString("###,###,###,##0.00");
                    var = "";
                    // "TOTAIS" goes in column 1, column 2 stays blank, and the two sums fall under
                    // the value and balance headers in columns 3 and 4.
                    var = "\tTOTAIS\t\t" + valor_c + "\t" + saldo_c + "\t\t\t\t";
                    fg.AddItem(var);
                }
            }
            catch (Exception)
            {
                cm.Dispose();
                cn.Dispose();
                cn.Close();
            }
            cm.Dispose();
            cn.Dispose();
            cn.Close();


        }

        /// <summary>
        /// Lists payments with their title data and two commission splits, marking in column 15
        /// whether a commission title already exists for each payment.
        /// </summary>
        private void btTitulosRecebidosDataComissao_Click(object sender, EventArgs e)
        {

            int i = fg.Rows.Count - 1;
            for (; i > 0; i--) { fg.RemoveItem(i); }
            // Twenty columns: 14, 16 and 18 are hidden and carry the status flag (16) and
            // representative code (18) read back from each row.
            fg.Cols.Count = 20;
            pode_gerar_titulo = "T";
            fg[0, 1] = "Título";
            fg[0, 2] = "Emissão";
            fg[0, 3] = "Data Comissão";
            fg[0, 4] = "Valor Titulo";
            fg[0, 5] = "Valor Recebido";
            fg[0, 6] = "Saldo Titulo";
            fg[0, 7] = "Cliente";
            fg[0, 8] = "Representante";
            fg[0, 9] = "Pedido";
            fg[0, 10] = "Nota Fiscal";
            fg[0, 11] = "Comissão Antigos";
            fg[0, 12] = "Comissão Novos";
            fg[0, 13] = "Titulo Comissão";
            fg[0, 15] = "Gerar Titulo";
            fg[0, 17] = "Data Cad. Cliente";
            fg[0, 19] = "Comissão Cad. Repres.";
            fg.Cols[14].Visible = false;
            fg.Cols[16].Visible = false;
            fg.Cols[18].Visible = false;
            fg.Cols[1].Width = 80;
            fg.Cols[2].Width = 80;
            fg.Cols[3].Width = 90;
            fg.Cols[4].Width = 90;
            fg.Cols[5].Width = 90;
            fg.Cols[6].Width = 90;
            fg.Cols[7].Width = 220;
            fg.Cols[8].Width = 220;
            fg.Cols[9].Width = 80;
            fg.Cols[10].Width = 80;
            fg.Cols[11].Width = 100;
            fg.Cols[12].Width = 100;
            fg.Cols[13].Width = 90;
            fg.Cols[15].Width = 90;
            fg.Cols[17].Width = 100;
            fg.Cols[19].Width = 122;
            fg.Cols[1].AllowEditing = false;
            fg.Cols[2].AllowEditing = false;
            fg.Cols[3].AllowEditing = false;
            fg.Cols[4].AllowEditing = false;
            fg.Cols[5].AllowEditing = false;
            fg.Cols[6].AllowEditing = false;
            fg.Cols[7].AllowEditing = false;
            fg.Cols[8].AllowEditing = false;
            fg.Cols[9].AllowEditing = false;
            fg.Cols[10].AllowEditing = false;
            fg.Cols[11].AllowEditing = false;
            fg.Cols[12].AllowEditing = false;
            fg.Cols[13].AllowEditing = false;
            fg.Cols[15].AllowEditing = false;
            fg.Cols[17].AllowEditing = false;
            fg.Cols[19].AllowEditing = false;
            // Column 15 holds only an image, centered in the cell.
            fg.Cols[15].ImageAlign = ImageAlignEnum.CenterCenter;
            string s = "";
            string filtro = "";
            if (cbRepres.SelectedValue != null && cbRepres.SelectedValue.ToString().Length != 0)
            {
                // Here the filter targets alias a (crec_titulo_pagto) for representative, title
                // and order.
                filtro = filtro + " and a.repres = :repres";
            }
            if (cbGerente.SelectedValue != null && cbGerente.SelectedValue.ToString().Length != 0)
            {
                filtro = filtro + " and e.codigo in (select codigo from coml_cliente where vendedor_externo = :gerente) ";
            }
            if (tbTitulo.Text.Length != 0)
            {
                filtro = filtro + " and a.titulo = :titulo";
            }
            if (tbPedido.Text.Length != 0)
            {
                filtro = filtro + " and a.pedido = :pedido";
            }
            // Payments are chosen by trunc(data_comissao) between the two pickers, passed as
            // dd/MM/yyyy text. comissao_7 applies perc_antigo when the client was registered
            // before the first day of pdDataBase's month. comissao_14 applies only from that day
            // on, using perc_novos when the client's representative equals the payment's and
            // perc_antigo otherwise. Example: valor_pago 1000, perc_antigo 3, perc_novos 5, new
            // client of the same representative gives comissao_7 0 and comissao_14 50.00. A NULL
            // data_cadastro fails both tests and yields 0 in both.
            s = "select a.titulo, to_char(c.emissao,'dd/MM/yyyy') emissao, to_char(a.data_comissao,'dd/MM/yyyy') data_baixa,c.valor, a.valor_pago, c.saldo,  e.nome||' - '||a.cliente cliente,d.nome||' - '||a.repres representante, c.pedido, c.nota_fiscal, CASE WHEN (TRUNC (e.data_cadastro) < TRUNC (to_date('" + pdDataBase.Value.ToString("dd/MM/yyyy") + "'), 'MONTH')) " + " THEN    round(a.valor_pago * (:perc_antigo / 100), 2)  ELSE 0  END  AS comissao_7, CASE WHEN (TRUNC (e.data_cadastro) >= TRUNC (to_date('" + pdDataBase.Value.ToString("dd/MM/yyyy") + "'), 'MONTH')) " + "  THEN decode(e.repres, a.repres, round(a.valor_pago * (:perc_novos / 100), 2), round(a.valor_pago * (:perc_antigo / 100), 2))   ELSE 0   END  AS comissao_14,a.titulo_comissao, decode(a.titulo_comissao, null, 'O', 'G') ok,to_char(e.data_cadastro,'dd/MM/yyyy') data_cadastro, a.repres, round(a.valor_pago * (nvl(d.comissao_liquidacao, d.comissao) / 100), 2) comissao_repres from crec_titulo_pagto a, crec_titulo c, v_coml_repres d,     v_coml_cliente e where trunc(a.data_comissao) between '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "' and '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "'  and a.empresa = " + _empresa + " and a.filial  = " + _filial + " and c.empresa = a.empresa  and c.filial = a.filial  and c.titulo = a.titulo  and d.codigo = a.repres  and e.codigo = a.cliente " + filtro + " order by 3,1,2 ";

            OracleConnection cn;
            OracleCommand cm;
            OracleDataReader dr;
            double valor;
            string valor_c;
            string valor_rec_c;
            string saldo_c;
            string var;

            cn = Classe.ConexaoBanco();
            cm = Classe.ConexaoComando(s);
            AdicionaParametrosFiltro(cm);
            // Added after AdicionaParametrosFiltro because that call clears the collection; one
            // named perc_antigo parameter serves both of its occurrences in the SQL.
            cm.Parameters.AddWithValue("perc_antigo", ValorPercentual(tbPercAntigo.Text));
            cm.Parameters.AddWithValue("perc_novos", ValorPercentual(tbPercNovos.Text));
            cm.Connection = cn;
            cm.CommandType = CommandType.Text;
            try
            {
                cn.Open();
                dr = Classe.DBReader();
                dr = cm.ExecuteReader();
                while (dr.Read())
                {
                    valor = Convert.ToDouble(dr["valor"].ToString());
                    valor_c = valor.ToString("###,###,##0.00");
                    valor = Convert.ToDouble(dr["valor_pago"].ToString());
                    valor_rec_c = valor.ToString("###,###,##0.00");
                    valor = Convert.ToDouble(dr["saldo"].ToString());
                    saldo_c = valor.ToString("###,###,##0.00");
                    var = "";
                    // After titulo_comissao in column 13, three tabs leave columns 14 and 15 empty
                    // and place the O/G flag in hidden column 16. Registration date,
                    // representative code and the registered commission (comissao_liquidacao, else
                    // comissao) follow in columns 17 to 19.
                    var = "\t" + dr["titulo"] + "\t" + dr["emissao"] + "\t" + dr["data_baixa"] + "\t" + valor_c + "\t" + valor_rec_c + "\t" + saldo_c + "\t" + dr["cliente"] + "\t" + dr["representante"] + "\t" + dr["pedido"] + "\t" + dr["nota_fiscal"] + "\t" + dr["comissao_7"] + "\t" + dr["comissao_14"] + "\t" + dr["titulo_comissao"] + "\t\t\t" + dr["ok"] + "\t" + dr["data_cadastro"] + "\t" + dr["repres"]+ "\t" + dr["comissao_repres"];
                    fg.AddItem(var);
                    // The row just added is the last one; "O" means titulo_comissao is NULL and
                    // gets the exclui image, while "G" gets gem_okay.
                    if (dr["ok"].ToString() == "O")
                    {
                        fg.SetCellImage(fg.Rows.Count - 1, 15,global::My.Resources.Resources.exclui);
                    } else {
                        fg.SetCellImage(fg.Rows.Count - 1, 15, global::My.Resources.Resources.gem_okay);
                    }
                    fg.Cols[15].Selected = false;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex);
                cm.Dispose();
                cn.Dispose();
                cn.Close();
            }
            cm.Dispose();
            cn.Dispose();
            cn.Close();


            // The totals query omits the commission columns, so only the filter parameters are
            // bound, not the percentages.
            s = "select sum(c.valor) valor, sum(a.valor_pago) valor_pago, sum(c.saldo) saldo from crec_titulo_pagto a, crec_titulo c, v_coml_repres d,     v_coml_cliente e where trunc(a.data_comissao) between '" + pdBaixaIni.Value.ToString("dd/MM/yyyy") + "' and '" + pdBaixaFin.Value.ToString("dd/MM/yyyy") + "'  and a.empresa = " + _empresa + " and a.filial  = " + _filial + " and c.empresa = a.empresa  and c.filial = a.filial  and c.titulo = a.titulo  and d.codigo = a.repres  and e.codigo = a.cliente " + filtro;

            cn = Classe.ConexaoBanco();
            cm = Classe.ConexaoComando(s);
            AdicionaParametrosFiltro(cm);
            cm.Connection = cn;
            cm.CommandType = CommandType.Text;
            try
            {
                cn.Open();
                dr = Classe.DBReader();
                dr = cm.ExecuteReader();
                while (dr.Read())
                {
                    // With no matching payment the sums are NULL and conversion fails; this catch
                    // shows the error and no totals row is added.
                    valor = Convert.ToDouble(dr["valor"].ToString());
                    valor_c = valor.ToString("###,###,##0.00");
                    valor = Convert.ToDouble(dr["valor_pago"].ToString());
                    valor_rec_c = valor.ToString("###,###,##0.00");
                    valor = Convert.ToDouble(dr["saldo"].ToString());
                    saldo_c = valor.ToString("###,###,##0.00");
                    var = "";
                    // "TOTAIS" in column 1, columns 2 and 3 blank, and the title value, amount
                    // paid and balance sums in columns 4 to 6.
                    var = "\tTOTAIS\t\t\t" + valor_c + "\t" + valor_rec_c + "\t" + saldo_c + "\t\t\t\t";
                    fg.AddItem(var);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex);
                cm.Dispose();
                cn.Dispose();
                cn.Close();
            }
            cm.Dispose();
            cn.Dispose();
            cn.Close();

        }

        /// <summary>
        /// Releases the designer-created components only when disposing is true, then lets the base
        /// form release its own resources.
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
