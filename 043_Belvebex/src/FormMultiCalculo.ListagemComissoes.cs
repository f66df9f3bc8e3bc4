/*
 * Lists commission records from COML_MULTI_PLANO_COMISSAO in the fg grid for the current _empresa
 * and _filial and the month chosen in pdRelComissao, narrowed by the representative, title and
 * order filters (plus the manager filter in the first view). btConsultaComissoes_Click builds a
 * 20-column view with one row per record, a status image and a grand-total row. impressao builds a
 * 7-column view grouped by representative, with a heading before each group and a subtotal after
 * it. Both build a WHERE fragment with named placeholders and then call AdicionaParametrosFiltro,
 * which binds a value to each placeholder. Each query gets its own connection and command from
 * Classe, and any exception is shown in a message box.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using System.Data.OracleClient;

namespace Belvebex
{
    public partial class FormMultiCalculo : Form
    {
        /// <summary>
        /// Rebuilds the grid layout on every call because impressao leaves the grid with 7 columns
        /// and other headers. It then runs a detail query followed by a totals query that uses the
        /// same joins and filters.
        /// </summary>
        private void btConsultaComissoes_Click(object sender, EventArgs e)
        {
            #region Limpar grid

            // Removes rows from the bottom up, stopping before row 0, so the header row is kept
            // and removing a row does not shift the indexes still to be visited.
            for (int i = fg.Rows.Count - 1; i > 0; i--)
            {
                fg.RemoveItem(i);
            }
            // pode_gerar_titulo is reset to "S" each time the grid is rebuilt, here and in
            // impressao.
            pode_gerar_titulo = "S";

            // Columns 0 to 19. Column 0 stays empty because every row string below starts with a
            // tab. Column 16 receives the hidden "ok" flag from the query.
            fg.Cols.Count = 20;
            fg.Cols[0].Visible = false;
            fg.Cols[16].Visible = false;

            // Row 0 holds the headers. Column 16 gets no header because it is hidden.
            fg[0, 1] = "Título";
            fg[0, 2] = "Pedido";
            fg[0, 3] = "Emissão";
            fg[0, 4] = "Data Baixa";
            fg[0, 5] = "Representante";
            fg[0, 6] = "Nome Representante";
            fg[0, 7] = "Competência";
            fg[0, 8] = "Plano";
            fg[0, 9] = "Nivel";
            fg[0, 10] = "Nome Plano";
            fg[0, 11] = "Valor Recebido";
            fg[0, 12] = "Valor Base";
            fg[0, 13] = "% Comissão";
            fg[0, 14] = "Valor Comissão";
            fg[0, 15] = "Gerar Titulo";
            fg[0, 17] = "Titulo Comissão";
            fg[0, 18] = "Cliente";
            fg[0, 19] = "Nome Cliente";

            fg.Cols[1].Width = 80;
            fg.Cols[2].Width = 80;
            fg.Cols[3].Width = 80;
            fg.Cols[4].Width = 80;
            fg.Cols[5].Width = 80;
            fg.Cols[6].Width = 260;
            fg.Cols[7].Width = 80;
            fg.Cols[8].Width = 80;
            fg.Cols[9].Width = 80;
            fg.Cols[10].Width = 160;
            fg.Cols[11].Width = 100;
            fg.Cols[12].Width = 100;
            fg.Cols[13].Width = 80;
            fg.Cols[14].Width = 100;
            fg.Cols[15].Width = 80;
            fg.Cols[17].Width = 100;
            fg.Cols[18].Width = 80;
            fg.Cols[19].Width = 260;

            // Column 15 holds no text, only the status image set for each row in the read loop, so
            // the image is centred.
            fg.Cols[15].ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter;

            // Every column is read-only, so the grid serves only for display and for showing the
            // status images.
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
            fg.Cols[14].AllowEditing = false;
            fg.Cols[15].AllowEditing = false;
            fg.Cols[16].AllowEditing = false;
            fg.Cols[17].AllowEditing = false;
            fg.Cols[18].AllowEditing = false;
            fg.Cols[19].AllowEditing = false;
            #endregion

            string sSelect = "";

            string where = "";

            // Each optional filter adds a named placeholder only when its control has a value.
            // AdicionaParametrosFiltro repeats these exact tests so that every placeholder in the
            // statement gets exactly one parameter.
            if (cbRepres.SelectedValue != null && cbRepres.SelectedValue.ToString().Length > 0)
                where = where + " and a.repres = :repres";

            System.Data.OracleClient.OracleConnection conexao;
            System.Data.OracleClient.OracleCommand cmd;
            System.Data.OracleClient.OracleDataReader dr;
            double valor;
            string str_valor_recebido, str_valor_base, str_valor_comissao, valores;

            // The manager filter keeps orders whose client has the chosen vendedor_externo. Only
            // this method adds it, which is why it calls AdicionaParametrosFiltro with usaGerente
            // true.
            if (cbGerente.SelectedValue != null && cbGerente.SelectedValue.ToString().Length > 0)
                where = where + " and D.CLIENTE in (select codigo from coml_cliente where vendedor_externo = :gerente) ";
            
            if (tbTitulo.Text.Length != 0)
                where = where + " and a.titulo = :titulo";

            if (tbPedido.Text.Length != 0)
                where = where + " and a.pedido = :pedido";
            // The competence month is matched against the text '01/' followed by the picker's
            // month and year, so a picker set to March gives '01/03/' plus the year. The "ok"
            // column is 'O' when titulo_comissao is null and 'G' otherwise.
            sSelect = "SELECT A.EMPRESA, A.FILIAL, A.REPRES, d.cliente, f_sist_nome_correntista(d.empresa, d.cliente) nome_cliente, A.TITULO, A.VALOR_RECEBIDO, A.VALOR_BASE, A.PERC_COMISSAO, to_char(A.DATA_BAIXA,'dd/MM/yyyy') data_baixa, To_char(A.COMPETENCIA,'MM/yyyy') COMPETENCIA, A.PLANO, To_char(A.EMISSAO_TITULO,'dd/MM/yyyy') emissao_titulo, B.NOME, C.DESCRICAO, a.nivel, a.valor_comissao, a.pedido, a.titulo_comissao, decode(a.titulo_comissao, null, 'O', 'G') ok " +
            "FROM COML_MULTI_PLANO_COMISSAO A, SIST_CORRENTISTA B, COML_MULTI_PLANO C, coml_pedido D " +
            "WHERE A.EMPRESA = " + _empresa + " AND A.FILIAL = " + _filial + " AND A.REPRES = B.CODIGO  AND C.CODIGO = A.PLANO  and A.competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "' and d.pedido = a.pedido " +
            " and d.empresa = a.empresa  and d.filial = a.filial_pedido " + where;
            // Parameters are added after the command is built from sSelect and before it runs,
            // since the statement already contains the placeholders they must fill.
            conexao = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(sSelect);
            cmd.Connection = conexao;
            cmd.CommandType = CommandType.Text;
            AdicionaParametrosFiltro(cmd, true);

            try
            {
                conexao.Open();
                dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                // Each reader row becomes one grid row. An exception in the loop leaves the rows
                // added so far in the grid and still lets the totals query run.
                while (dr.Read())
                {
                    valor = Convert.ToDouble(dr["valor_recebido"].ToString());
                    str_valor_recebido = valor.ToString("###,###,##0.00");
                    valor = Convert.ToDouble(dr["valor_base"].ToString());
                    str_valor_base = valor.ToString("###,###,##0.00");
                    valor = Convert.ToDouble(dr["valor_comissao"].ToString());
                    str_valor_comissao = valor.ToString("###,###,##0.00");

                    valores = "";

                    #region Serviço

                    // AddItem splits this string on tabs starting at column 0. The leading tab
                    // leaves column 0 empty, titulo lands in column 1 and so on up to nome_cliente
                    // in column 19. The empty field lands in column 15 (the image) and "ok" in
                    // hidden column 16.
                    valores = "\t" +
                              dr["titulo"] + "\t" +
                              dr["pedido"] + "\t" +
                              dr["emissao_titulo"] + "\t" +
                              dr["data_baixa"] + "\t" +
                              dr["repres"] + "\t" +
                              dr["nome"] + "\t" +
                              dr["competencia"] + "\t" +
                              dr["plano"] + "\t" +
                              dr["nivel"] + "\t" +
                              dr["descricao"] + "\t" +
                              str_valor_recebido + "\t" +
                              str_valor_base + "\t" +
                              dr["perc_comissao"] + "\t" +
                              str_valor_comissao + "\t" + "" + "\t" +
                              dr["ok"] + "\t" + //coluna escondida
                              dr["titulo_comissao"] + "\t" +
                              dr["cliente"] + "\t" +
                              dr["nome_cliente"];

                    // AddItem appends at the bottom, so fg.Rows.Count - 1 below is the row just
                    // added.
                    fg.AddItem(valores);

                    // Rows still without a commission title ('O') get one image and rows that
                    // already have one ('G') get the other. The flag itself stays hidden in column
                    // 16.
                    if (dr["ok"].ToString() == "O")
                    {
                        //adiciona imagem
                        fg.SetCellImage(fg.Rows.Count - 1, 15, global::My.Resources.Resources.exclui);

                    }
                    else
                    {
                        //adiciona imagem
                        fg.SetCellImage(fg.Rows.Count - 1, 15, global::My.Resources.Resources.gem_okay);
                    }
                    fg.Cols[15].Selected = false;
                    #endregion
                }
            }

            catch (System.Exception ex)
            {
                // The full exception text, including its stack, is shown. Execution then continues
                // past the try block.
                System.Windows.Forms.MessageBox.Show("Erro: " + ex);
                cmd.Dispose();
                conexao.Dispose();
                conexao.Close();
            }

            cmd.Dispose();
            conexao.Dispose();
            conexao.Close();

            #region Totaliza

            // The sums come from the same tables, month and WHERE fragment as the listing. Because
            // this is an aggregate without GROUP BY, it returns exactly one row, and nvl turns an
            // empty result into 0. A TOTAIS row is therefore appended even when no records
            // matched.
            sSelect = "SELECT nvl(sum(A.VALOR_RECEBIDO),0) VALOR_RECEBIDO, nvl(sum(A.VALOR_BASE),0) VALOR_BASE, nvl(sum(a.valor_comissao),0) valor_comissao FROM COML_MULTI_PLANO_COMISSAO A, SIST_CORRENTISTA B, COML_MULTI_PLANO C, coml_pedido D " +
          "WHERE A.EMPRESA = " + _empresa + " AND A.FILIAL = " + _filial + " AND A.REPRES = B.CODIGO  AND C.CODIGO = A.PLANO  and A.competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "' and d.pedido = a.pedido " +
          " and d.empresa = a.empresa  and d.filial = a.filial_pedido " + where;
            conexao = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(sSelect);
            cmd.Connection = conexao;
            cmd.CommandType = CommandType.Text;
            // A new command needs its own parameters. The WHERE fragment still holds the same
            // placeholders, so the same call is repeated.
            AdicionaParametrosFiltro(cmd, true);

            try
            {
                conexao.Open();
                dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    valor = 0;

                    valor = Convert.ToDouble(dr["valor_recebido"].ToString());
                    str_valor_recebido = valor.ToString("###,###,##0.00");
                    valor = Convert.ToDouble(dr["valor_base"].ToString());
                    str_valor_base = valor.ToString("###,###,##0.00");
                    valor = Convert.ToDouble(dr["valor_comissao"].ToString());
                    str_valor_comissao = valor.ToString("###,###,##0.00");

                    valores = "";
                    #region Serviço

                    // TOTAIS goes to column 1. Ten tabs move the text to column 11, so the
                    // received, base and commission sums line up under columns 11, 12 and 14. The
                    // trailing tabs pad columns 15 to 19.
                    valores = "\tTOTAIS\t\t\t\t\t\t\t\t\t\t" + str_valor_recebido + "\t" + str_valor_base + "\t\t"
                            + str_valor_comissao + "\t\t\t\t\t";
                    #endregion

                    fg.AddItem(valores);

                }
            }

            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show("Erro: " + ex);
                cmd.Dispose();
                conexao.Dispose();
                conexao.Close();
            }

            cmd.Dispose();
            conexao.Dispose();
            conexao.Close();
            #endregion
        }

        /// <summary>
        /// Binds values by name to the placeholders added to a WHERE fragment. It must test the
        /// same control conditions as the code that wrote that fragment; otherwise a placeholder is
        /// left without a value or a parameter is left without a placeholder. usaGerente is false
        /// for impressao because its fragments never contain :gerente.
        /// </summary>
        private void AdicionaParametrosFiltro(OracleCommand cmd, bool usaGerente)
        {
            // The name has no colon, while the SQL uses :repres; OracleClient matches the two by
            // name.
            if (cbRepres.SelectedValue != null && cbRepres.SelectedValue.ToString().Length > 0)
                cmd.Parameters.AddWithValue("repres", cbRepres.SelectedValue);

            if (usaGerente && cbGerente.SelectedValue != null && cbGerente.SelectedValue.ToString().Length > 0)
                cmd.Parameters.AddWithValue("gerente", cbGerente.SelectedValue);

            if (tbTitulo.Text.Length != 0)
                cmd.Parameters.AddWithValue("titulo", tbTitulo.Text);

            if (tbPedido.Text.Length != 0)
                cmd.Parameters.AddWithValue("pedido", tbPedido.Text);
        }

        /// <summary>
        /// Rebuilds the grid as a 7-column report grouped by representative. The listing is sorted
        /// by representative first, and each change of representative code between consecutive rows
        /// triggers a subtotal for the previous one and a heading for the next.
        /// </summary>
        private void impressao()
        {
            #region Limpar grid

            for (int i = fg.Rows.Count - 1; i > 0; i--)
            {
                fg.RemoveItem(i);
            }
            pode_gerar_titulo = "S";

            // Only columns 0 to 6 are used here. Column 0 stays hidden and empty, as every row
            // string starts with a tab.
            fg.Cols.Count = 7;
            fg.Cols[0].Visible = false;

            fg[0, 1] = "Pedido";
            fg[0, 2] = "Cliente";
            fg[0, 3] = "Emissão";
            fg[0, 4] = "Valor Base";
            fg[0, 5] = "% Comissao";
            fg[0, 6] = "Valor Comissão";

            fg.Cols[1].Width = 80;
            fg.Cols[2].Width = 500;
            fg.Cols[3].Width = 80;
            fg.Cols[4].Width = 80;
            fg.Cols[5].Width = 80;
            fg.Cols[6].Width = 80;


            fg.Cols[1].AllowEditing = false;
            fg.Cols[2].AllowEditing = false;
            fg.Cols[3].AllowEditing = false;
            fg.Cols[4].AllowEditing = false;
            fg.Cols[5].AllowEditing = false;
            fg.Cols[6].AllowEditing = false;

            #endregion
            string sSelect = "";

            string where = "";


            // Unlike the first view, there is no manager condition here, which matches the false
            // passed to AdicionaParametrosFiltro below.
            if (cbRepres.SelectedValue != null && cbRepres.SelectedValue.ToString().Length > 0)
                where = where + " and a.repres = :repres";

            if (tbTitulo.Text.Length != 0)
                where = where + " and a.titulo = :titulo";

            if (tbPedido.Text.Length != 0)
                where = where + " and a.pedido = :pedido";

            // Holds the representative code of the last detail row written. Empty means no row has
            // been read yet, and it drives both the first heading and the final subtotal after the
            // loop.
            string repres_ant = "";

            // ORDER BY 1, 4, 3 sorts by repres, then EMISSAO, then PEDIDO. Sorting by repres first
            // keeps each representative's rows together, which the group-break logic depends on.
            // The Emissão column is filled from DATA_BAIXA through the EMISSAO alias.
            sSelect = "Select a.repres," +
                            "b.codigo||' - ' ||upper(b.nome) nome_repres," +
                            "a.PEDIDO, to_char(A.DATA_BAIXA, 'dd/mm/yyyy') EMISSAO," +
                              "a.valor_BASE, " +
                            "a.perc_comissao," +
                            "A.VALOR_COMISSAO," +
                            "d.codigo||' - ' ||upper(d.nome) nome_cliente" +

                            " from coml_multi_plano_comissao a, v_coml_repres b, coml_pedido c, v_coml_cliente d" +

                            " where a.repres = b.codigo" +
                            " and a.pedido = c.pedido" +
                            " and a.empresa = c.empresa" +
                            " and d.codigo = c.cliente" +
                            " AND A.FILIAL_PEDIDO = C.FILIAL" +
                            " and a.empresa = " + _empresa +
                            " AND A.FILIAL = " + _filial +
                            " and A.competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "'" +
                            where +
                            " order by 1, 4, 3";
            OracleConnection conexao;
            OracleCommand cmd;
            OracleDataReader dr;
            // The subtotal query runs while the outer reader is still open on conexao, so it uses
            // its own connection, command and reader variables.
            OracleConnection conexaoTotal;
            OracleCommand cmdTotal;
            OracleDataReader drTotal;
            string textString;
            string cod_nome_anterior;
            conexao = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(sSelect);
            cmd.Connection = conexao;
            cmd.CommandType = CommandType.Text;
            AdicionaParametrosFiltro(cmd, false);

            try
            {
                conexao.Open();
                dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    textString = "";
                    cod_nome_anterior = "";

                    #region Serviço

                    // Six tabs produce an empty row, used as a spacer above and below each heading
                    // and subtotal.
                    cod_nome_anterior = "\t\t\t\t\t\t";

                    // The first row read writes the heading block with no subtotal before it,
                    // since there is no previous representative yet.
                    if (repres_ant.Length.Equals(0))
                    {
                        textString = "\tRepresentante\t" + dr["nome_repres"] + "\t\t\t\t";
                        fg.AddItem(cod_nome_anterior);
                        fg.AddItem(textString);
                        fg.AddItem(cod_nome_anterior);
                    }
                    else
                    {
                        // For example, with representative codes 10, 10, 20 in order, this is true
                        // only on the third row, which closes group 10 before group 20 begins.
                        if (!repres_ant.Equals(dr["repres"].ToString()))
                        {
                            #region Totaliza
                            // This subtotal covers the representative whose rows were just listed
                            // (repres_ant), so it must run before the new representative's heading
                            // is added. It applies the month, repres_ant and the same filters as
                            // the listing, and joins coml_pedido on a.filial_pedido as the listing
                            // does.
                            sSelect = "SELECT nvl(sum(A.VALOR_BASE),0) VALOR_BASE, nvl(sum(a.valor_comissao),0) valor_comissao FROM COML_MULTI_PLANO_COMISSAO A, SIST_CORRENTISTA B, COML_MULTI_PLANO C, coml_pedido D " +
                              "WHERE A.EMPRESA = " + _empresa + " AND A.FILIAL = " + _filial + " AND A.REPRES = B.CODIGO  AND C.CODIGO = A.PLANO  and A.competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "' and d.pedido = a.pedido " +
                              " and d.empresa = a.empresa  and d.filial = a.filial_pedido  and a.repres = " + repres_ant + where;
                            // The subtotal's results are read while the outer reader keeps its
                            // position. If this query fails, the message is shown and the outer
                            // loop goes on to write the new heading.
                            conexaoTotal = Classe.ConexaoBanco();
                            cmdTotal = Classe.ConexaoComando(sSelect);
                            cmdTotal.Connection = conexaoTotal;
                            cmdTotal.CommandType = CommandType.Text;
                            // The fragment still carries the user's title, order and
                            // representative placeholders, so they are bound here as well. A
                            // chosen representative therefore applies in addition to the a.repres
                            // condition built from repres_ant.
                            AdicionaParametrosFiltro(cmdTotal, false);

                            try
                            {
                                conexaoTotal.Open();
                                drTotal = Classe.DBReader();
                                drTotal = cmdTotal.ExecuteReader();
                                while (drTotal.Read())
                                {
                                    double valor_total;
                                    string total_str_valor_base;
                                    string total_str_valor_comissao;
                                    string total_textString = "";

                                    valor_total = Convert.ToDouble(drTotal["valor_base"].ToString());
                                    total_str_valor_base = valor_total.ToString("###,###,##0.00");
                                    valor_total = Convert.ToDouble(drTotal["valor_comissao"].ToString());
                                    total_str_valor_comissao = valor_total.ToString("###,###,##0.00");

                                    total_textString = "";

                                    #region Serviço

                                    // TOTAIS lands in column 3, the base sum in column 4 and the
                                    // commission sum in column 6, lining up with the Valor Base
                                    // and Valor Comissão headers.
                                    total_textString = "\t\t\tTOTAIS\t" + total_str_valor_base + "\t\t" + total_str_valor_comissao;
                                    #endregion

                                    fg.AddItem(cod_nome_anterior);
                                    fg.AddItem(total_textString);
                                    fg.AddItem(cod_nome_anterior);

                                }
                            }

                            catch (System.Exception ex)
                            {
                                System.Windows.Forms.MessageBox.Show("Erro: " + ex);

                                cmdTotal.Dispose();
                                conexaoTotal.Dispose();
                                conexaoTotal.Close();
                            }

                            cmdTotal.Dispose();
                            conexaoTotal.Dispose();
                            conexaoTotal.Close();
                            #endregion

                            // The heading for the representative of the current row, which is
                            // written right after the previous group's subtotal.
                            textString = "\tRepresentante\t" + dr["nome_repres"] + "\t\t\t\t";
                            fg.AddItem(cod_nome_anterior);
                            fg.AddItem(textString);
                            fg.AddItem(cod_nome_anterior);
                        }
                    }


                    double valor;

                    string str_valor_base;
                    // Same reformatting as in the first view. A null value_base or valor_comissao
                    // throws here and ends the loop through the outer catch.
                    valor = Convert.ToDouble(dr["valor_base"].ToString());
                    str_valor_base = valor.ToString("###,###,##0.00");

                    string str_valor_comissao;
                    valor = Convert.ToDouble(dr["valor_comissao"].ToString());
                    str_valor_comissao = valor.ToString("###,###,##0.00");

                    string valores;
                    valores = "";
                    // Detail columns 1 to 6: order, client code and name, date, base, percentage
                    // as returned by the reader, and commission.
                    valores = "\t" + dr["pedido"] + "\t" + dr["nome_cliente"] + "\t" +
                        dr["emissao"] + "\t" + str_valor_base + "\t" +
                        dr["perc_comissao"] + "\t" + str_valor_comissao;
                    #endregion


                    fg.AddItem(valores);

                    // Updated only after the row is written, so on the next row the comparison is
                    // against the representative just printed.
                    repres_ant = dr["repres"].ToString();
                }
            }

            catch (System.Exception ex)
            {
                // Rows and headings written before the failure stay in the grid, and the final
                // subtotal below still runs if any row was read.
                System.Windows.Forms.MessageBox.Show("Erro: " + ex);

                cmd.Dispose();
                conexao.Dispose();
                conexao.Close();
            }

            cmd.Dispose();
            conexao.Dispose();
            conexao.Close();

            // The loop only closes a group when the next representative appears, so the last
            // group's subtotal is written here. When no rows were read, repres_ant is still empty
            // and no subtotal is added.
            if (repres_ant.Length > 0)
            {
                textString = "";
                textString = "\t\t\t\t\t\t";
                #region Totaliza
                // The same subtotal query as inside the loop, for the last representative. It
                // reuses conexao and cmd after they were disposed above, getting new instances
                // from Classe.
                sSelect = "SELECT nvl(sum(A.VALOR_BASE),0) VALOR_BASE, nvl(sum(a.valor_comissao),0) valor_comissao FROM COML_MULTI_PLANO_COMISSAO A, SIST_CORRENTISTA B, COML_MULTI_PLANO C, coml_pedido D " +
                              "WHERE A.EMPRESA = " + _empresa + " AND A.FILIAL = " + _filial + " AND A.REPRES = B.CODIGO  AND C.CODIGO = A.PLANO  and A.competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "' and d.pedido = a.pedido " +
                              " and d.empresa = a.empresa  and d.filial = a.filial_pedido  and a.repres = " + repres_ant + where;
                conexao = Classe.ConexaoBanco();
                cmd = Classe.ConexaoComando(sSelect);
                cmd.Connection = conexao;
                cmd.CommandType = CommandType.Text;
                AdicionaParametrosFiltro(cmd, false);

                try
                {
                    conexao.Open();
                    dr = Classe.DBReader();
                    dr = cmd.ExecuteReader();
                    while (dr.Read())
                    {
                        double valor_total;
                        string total_str_valor_base;
                        string total_str_valor_comissao;
                        string total_textString = "";

                        valor_total = Convert.ToDouble(dr["valor_base"].ToString());
                        total_str_valor_base = valor_total.ToString("###,###,##0.00");
                        valor_total = Convert.ToDouble(dr["valor_comissao"].ToString());
                        total_str_valor_comissao = valor_total.ToString("###,###,##0.00");

                        total_textString = "";

                        #region Serviço

                        total_textString = "\t\t\tTOTAIS\t" + total_str_valor_base + "\t\t" + total_str_valor_comissao;
                        #endregion

                        // textString holds six tabs here, so the subtotal is framed by empty
                        // spacer rows just like the subtotals written inside the loop.
                        fg.AddItem(textString);
                        fg.AddItem(total_textString);
                        fg.AddItem(textString);

                    }
                }

                catch (System.Exception ex)
                {
                    System.Windows.Forms.MessageBox.Show("Erro: " + ex);

                    cmd.Dispose();
                    conexao.Dispose();
                    conexao.Close();
                }

                cmd.Dispose();
                conexao.Dispose();
                conexao.Close();
                #endregion
            }
        }
    }
}
