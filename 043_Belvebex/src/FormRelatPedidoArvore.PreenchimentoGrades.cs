/*
 * Fills three Telerik grids on the order report form with rows read from Oracle, shaped by the
 * form's filter combo boxes and its two date text boxes. FillGridCP and FillGridLiberacoes add one
 * " and ..." clause for each combo whose value is not -1, append those clauses to a fixed query,
 * and run it through DataReaderPeriodo, which binds the dates. FillGridAnalisedeVendas first runs
 * a stored procedure that fills a temporary table and then selects from that table. Each method
 * clears its grid first and adds every result row as a raw value array in select-list order.
 * Errors while reading rows are swallowed, so a failing query can leave a grid empty or partly
 * filled.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;
using Telerik.WinControls.UI;

namespace Belvebex
{
    public partial class FormRelatPedidoArvore : Form
    {
        /// <summary>
        /// Shows one row for each distinct combination of customer, payment condition, term, rep
        /// and branch among orders issued in the date range, with a percent column added. The base
        /// query always fixes company to _empresa and branch to _filial, so a branch chosen in
        /// cbFilial that differs from _filial returns no rows. The form's filters are turned into
        /// SQL first. The same query then runs twice: once to count rows and once to read them.
        /// </summary>
        public void FillGridCP(RadGridView gridView)
        {
            // Limpa o grid
            gridView.Rows.Clear();
            
            // Every clause added below starts with " and ", so the finished string can be pasted
            // straight after the query's fixed conditions with no extra joining logic.
            string sql_condicao = "";

            // Across the form, -1 is the combo value for "no filter". In the subquery used when no
            // branch is chosen, a and b are the subquery's own aliases for sist_empresa_usuario
            // and sist_empresa. They hide the outer customer alias a, so only f.filial refers to
            // the order.
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
            {
                //e fizer restrição somente para filial, exibe somente da filial selecionada
                sql_condicao += " and f.filial = " + cbFilial.SelectedValue;
            }
            else
            {
                //Se nao for filtrado nada por filial, exibir somente as filiais que estao na configuração de usuários
                sql_condicao += " and f.filial in (select b.filial from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + _empresa + ")";
            }

            // Parameter 94 holds a list of rep codes the user is limited to. When it is non-empty
            // it is pasted into an IN list, and a selected rep narrows the result further inside
            // that list.
            string restrepres = Classe.DBRetornaValor("Select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 94, null) from dual");
            // An empty result means the user has no rep restriction. Example: a value of 3,7 gives
            // " and f.repres in(3,7) ". If rep 9 is then picked, " and f.repres = 9" is added as
            // well, and no row can match both conditions.
            if (restrepres.Length > 0)
            {
                sql_condicao = sql_condicao + " and f.repres in(" + restrepres + ") ";
                // With a restriction in place, a selected rep only narrows the result within the
                // allowed list. It cannot widen it.
                if (Convert.ToInt32(cbRepres.SelectedValue) != -1)
                {
                    sql_condicao += " and f.repres = " + cbRepres.SelectedValue;
                }
            }
            else if (Convert.ToInt32(cbRepres.SelectedValue) != -1)
            {
                // With no restriction, the selected rep is the only rep condition.
                sql_condicao += " and f.repres = " + cbRepres.SelectedValue;
            }

            // The external seller combo filters a separate column, vendedor_externo, independently
            // of the rep filters above.
            if (Convert.ToInt32(cbRepresExt.SelectedValue) != -1)
            {
                sql_condicao += " and f.vendedor_externo = " + cbRepresExt.SelectedValue;
            }

            // Payment form value "2" keeps payment conditions marked considera_faturamento = 'N'.
            // Any other value except -1 keeps those marked 'S'. A null flag counts as 'S' because
            // of nvl.
            if (Convert.ToInt32(cbFormaPagto.SelectedValue) != -1)
            {
                if (Convert.ToString(cbFormaPagto.SelectedValue) == "2")
                {
                    sql_condicao += " and f.forma_pagamento in (select codigo from coml_condicoes_pagto " +
                    " where empresa = " + _empresa + " and nvl(considera_faturamento,'S') = 'N') ";
                }
                else
                {
                    sql_condicao += " and f.forma_pagamento in (select codigo from coml_condicoes_pagto " +
                    " where empresa = " + _empresa + " and nvl(considera_faturamento,'S') = 'S') ";
                }
            }

            // Value "1" keeps orders that carry a pedido_internet reference. Any other value
            // except -1 keeps orders without one.
            if (Convert.ToInt32(cbPedidoInternet.SelectedValue) != -1)
            {
                if (Convert.ToString(cbPedidoInternet.SelectedValue) == "1")
                {
                    sql_condicao += " and f.pedido_internet is not null ";
                }
                else
                {
                    sql_condicao += " and f.pedido_internet is null ";
                }
            }

            // The order type is compared as text because its codes include letters such as "O".
            // Convert.ToInt32 would throw on those.
            if (Convert.ToString(cbTipoPedido.SelectedValue) != "-1")
            {
                if (Convert.ToString(cbTipoPedido.SelectedValue) == "1")
                {
                    // Program 1993 takes its type from tipo_venda. Other programs use tipo and
                    // fall back to tipo_venda when tipo is null.
                    sql_condicao += " and decode(f.programa, 1993, f.tipo_venda, nvl(f.tipo,f.tipo_venda)) = '" + cbTipoPedido.SelectedValue + "'";
                }                
                else
                {
                    // For order types other than "1", orders with tipo_pedido 1 are left out.
                    sql_condicao += " and decode(f.programa, 1993, f.tipo_venda, nvl(f.tipo,f.tipo_venda)) = '" + cbTipoPedido.SelectedValue + "' and f.tipo_pedido not in(1) ";
                }
            }

            if (Convert.ToString(cbCliente.SelectedValue) != "-1")
            {
                // The customer code is applied to both the order and the customer alias, so both
                // joins narrow to it.
                sql_condicao += " and f.cliente = " + cbCliente.SelectedValue + " and a.codigo = " + cbCliente.SelectedValue;
            }

            // Only "0" and "1" add a person-type clause. Any other value of cbInscCliente,
            // including -1, leaves both kinds of customer in.
            if (Convert.ToString(cbInscCliente.SelectedValue) == "0")
            {
                //PESSOA FISICA
                sql_condicao += " and 'F' = F_SIST_PESSOA_FJ(a.codigo) ";
            }

            if (Convert.ToString(cbInscCliente.SelectedValue) == "1")
            {
                //PESSOA JURIDICA
                sql_condicao += " and 'J' = F_SIST_PESSOA_FJ(a.codigo) ";
            }

            // The currency code is pasted unquoted, so it is compared as a number against f.moeda.
            if (Convert.ToString(cbMoeda.SelectedValue) != "-1")
            {
                sql_condicao += " and f.moeda = " + cbMoeda.SelectedValue;
            }

            // The status combo mixes the group keywords NC, CAR, PLA and FAT with plain numeric
            // status codes. That is why it is read as text, and why the last branch below pastes
            // the value in as a number.
            if (Convert.ToString(cbSituacao.SelectedValue) != "-1")
            {
                if (Convert.ToString(cbSituacao.SelectedValue) == "NC")
                {
                    // "NC" keeps orders whose status is not in a 'C' group and is not code 1.
                    sql_condicao += " and (f.situacao not in (select codigo from coml_pedido_situacao where situacao = 'C') and f.situacao not in (1)) ";
                }
                else if (Convert.ToString(cbSituacao.SelectedValue) == "CAR")
                {
                    // "CAR" keeps statuses in the 'A' group plus code 0. When the type filter is
                    // "O", orders that already have a pedido_fechamento are excluded too.
                    sql_condicao += " and (f.situacao in (select codigo from coml_pedido_situacao where situacao = 'A') or f.situacao = 0) ";

                    if (Convert.ToString(cbTipoPedido.SelectedValue) == "O")
                    {
                        // está sendo filtrado por orçamento, envia 
                        sql_condicao += " and f.pedido_fechamento is null ";
                    }
                }
                else if (Convert.ToString(cbSituacao.SelectedValue) == "PLA")
                {
                   // "PLA" keeps orders that are not in status 1 or 2 and are not yet on any
                   // coml_romaneio_pedido for the same company and branch.
                   sql_condicao += " and f.situacao not in (1, 2) and f.pedido not in (select i.pedido from coml_romaneio_pedido i where i.empresa = f.empresa and i.filial_pedido = f.filial) ";
                }
                else if (Convert.ToString(cbSituacao.SelectedValue) == "FAT")
                {
                    // "FAT" keeps statuses in the 'F' group plus code 2.
                    sql_condicao += " and (f.situacao in (select codigo from coml_pedido_situacao where situacao = 'F') or f.situacao = 2)";
                }
                else
                {
                    // Any other status value is used directly as a status code.
                    sql_condicao += " and f.situacao = " + cbSituacao.SelectedValue;
                }
            }

            // The customer city, segment and economic group filters act on the customer alias a,
            // not on the order.
            if (Convert.ToString(cbCidade.SelectedValue) != "-1")
            {
                sql_condicao += " and a.cidade = " + cbCidade.SelectedValue;
            }

            if (Convert.ToString(cbSegmento.SelectedValue) != "-1")
            {
                sql_condicao += " and a.tipo_cliente = " + cbSegmento.SelectedValue;
            }

            if (Convert.ToString(cbGrupoEconomico.SelectedValue) != "-1")
            {
                sql_condicao += " and a.grupo_economico = " + cbGrupoEconomico.SelectedValue;
            }

            // The state filter matches j, the sist_estado row reached through the customer's city
            // (a.cidade = i.codigo, i.estado = j.codigo). It is not a column stored on the order.
            if (Convert.ToString(cbUFCliente.SelectedValue) != "-1")
            {
                sql_condicao += " and j.codigo = " + cbUFCliente.SelectedValue;
            }

            if (Convert.ToString(cbGrupoEmpresas.SelectedValue) != "-1")
            {
                // The company group filter limits company and branch to members of the group tied
                // to the current company and branch, both from the same group row.
                sql_condicao += " and f.empresa in ( select x.empresa " + 
                                     " from sist_grupo_empresa_item x " + 
                                     " where x.grupo_empresa = " + cbGrupoEmpresas.SelectedValue +
                                     " and x.empresa1 = " + _empresa +
                                     " and x.filial1 = " + _filial +
                                     " and x.filial = f.filial)";

                // This second clause narrows the branch to the group's branches for the current
                // company and branch. It comes on top of the company clause above, which already
                // ties each company to the order's branch.
                sql_condicao += " and f.filial in ( select y.filial " +
                                     " from sist_grupo_empresa_item y " +
                                     " where y.grupo_empresa = " + cbGrupoEmpresas.SelectedValue +
                                     " and y.empresa1 = " + _empresa +
                                     " and y.filial1 = " + _filial + ")";
            }

            //----CONTANDO QTD. REGISTROS NA CONSULTA -----//
            int QtdRegistrosConsulta = 0;
            // The only use of this query is counting rows for the percent column in sql2. Its
            // FROM, WHERE and GROUP BY must stay identical to sql2, or the percentages will not
            // add up to the grid's rows.
            string sql = "select a.nome||' ('||a.codigo||')' nome_cliente, a.cpf_cnpj, a.insc_estadual, i.descricao cidade,j.descricao estado, a.tabela_preco||'-'||h.nome tabela_preco,g.descricao segmento, \r\n" +
                         "                          a.limite_credito, decode(a.credito_lib,'S','SIM','N','NÃO') credito_lib, d.descricao condicao_pagto, f.prazo, decode(a.permite_alterar_prazo,'S','SIM','N','NÃO') altera_prazo, \r\n" +
                         "                          c.nome||' ('||c.codigo ||')' nome_repres,f.filial  \r\n" +
                         "                          from v_coml_cliente a, v_coml_repres c, coml_condicoes_pagto d, coml_pedido f, coml_tipo_cliente g,  \r\n" +
                         "                          CUST_PRODUTO_VENDA_MESTRE h, sist_cidade i, sist_estado j,\r\n" +
                         "                          coml_pedido_titulo k\r\n" +
                         "                          where a.repres = c.codigo\r\n" +
                         "                          and k.condicao_pagto = d.codigo\r\n" +
                         "                          and d.EMPRESA = f.empresa\r\n" +
                         "                          and k.empresa = f.empresa\r\n" +
                         "                          and k.filial = f.filial\r\n" +
                         "                          and k.pedido = f.pedido\r\n" +
                         "                          and f.cliente = a.codigo \r\n" +
                         "                          and A.TIPO_CLIENTE = g.codigo(+)\r\n" +
                         "                          and a.tabela_preco = h.tabela(+) \r\n" +
                         "                          and h.empresa(+) = f.empresa\r\n" +
                         "                          and h.filial(+) = f_sist_valor_parametrodef(d.empresa, f.filial, 322, 0)\r\n" +
                         "                          and a.cidade = i.codigo\r\n" +
                         "                          and i.estado = j.codigo and trunc(f.emissao) between :data_inicial and :data_final  and d.empresa    =  " + _empresa + " and f.filial     =  " + _filial + sql_condicao +
                         " group by a.nome, a.cpf_cnpj, a.insc_estadual, a.codigo, g.descricao , i.descricao,j.descricao,a.limite_credito, decode(a.credito_lib,'S','SIM','N','NÃO') , \r\n" +
                         "                          d.descricao, f.prazo, \r\n" +
                         "                          decode(a.permite_alterar_prazo,'S','SIM','N','NÃO'),\r\n" +
                         "                          c.nome||' ('||c.codigo ||')' , a.tabela_preco, h.nome, f.filial \r\n" +
                         "                          order by a.nome ";

            // This reader's connection closes when the reader closes, because DataReaderPeriodo
            // opens it with CommandBehavior.CloseConnection.
            OracleDataReader readercount = DataReaderPeriodo(sql);

            // If reading throws, the empty catch skips the division by 14. The method then goes on
            // to build sql2 with the count as it stood when the error happened.
            try
            {
                // The count comes from reading every row of the result. The SQL does not compute
                // it.
                while (readercount.Read())
                {
                    for (int i = 0; i < readercount.FieldCount; i++)
                    {
                        QtdRegistrosConsulta++;
                    }
                }

                // The count loop adds one per column of every row, so dividing by 14, the number
                // of columns in the count query, gives the row count. Example: 3 rows × 14 columns
                // = 42, and 42 / 14 = 3. Adding or removing a selected column in sql changes this
                // divisor.
                QtdRegistrosConsulta = QtdRegistrosConsulta / 14;

                // Disposing the reader closes it, and because it was opened with CloseConnection,
                // that also closes its connection.
                readercount.Dispose();
                readercount.Close();
            }
            catch
            {
            }

            // This query repeats sql but adds a percent column, which is each row's share of the
            // total as 1 / count × 100 rounded to 2 places. Example: with 8 rows each row shows
            // 12.5. A count of 0 puts a division by zero into the SQL text.
            string sql2 = "select a.nome||' ('||a.codigo||')' nome_cliente, a.cpf_cnpj, a.insc_estadual, i.descricao cidade,j.descricao estado, a.tabela_preco||'-'||h.nome tabela_preco,g.descricao segmento, \r\n" +
                         "                          a.limite_credito, decode(a.credito_lib,'S','SIM','N','NÃO') credito_lib, d.descricao condicao_pagto, f.prazo, decode(a.permite_alterar_prazo,'S','SIM','N','NÃO') altera_prazo, \r\n" +
                         "                          c.nome||' ('||c.codigo ||')' nome_repres, f.filial, round((1 / " + QtdRegistrosConsulta + " * 100),2) percent from v_coml_cliente a, v_coml_repres c, coml_condicoes_pagto d, coml_pedido f, coml_tipo_cliente g,  \r\n" +
                         "                          CUST_PRODUTO_VENDA_MESTRE h, sist_cidade i, sist_estado j,\r\n" +
                         "                          coml_pedido_titulo k\r\n" +
                         "                          where a.repres = c.codigo\r\n" +
                         "                          and k.condicao_pagto = d.codigo\r\n" +
                         "                          and d.EMPRESA = f.empresa\r\n" +
                         "                          and k.empresa = f.empresa\r\n" +
                         "                          and k.filial = f.filial\r\n" +
                         "                          and k.pedido = f.pedido\r\n" +
                         "                          and f.cliente = a.codigo \r\n" +
                         "                          and A.TIPO_CLIENTE = g.codigo(+)                          \r\n" +
                         "                          and a.tabela_preco = h.tabela(+)\r\n" +
                         "                          and h.empresa(+) = f.empresa\r\n" +
                         "                          and h.filial(+) = f_sist_valor_parametrodef(d.empresa, f.filial, 322, 0)\r\n" +
                         "                          and a.cidade = i.codigo\r\n" +
                         "                          and i.estado = j.codigo and trunc(f.emissao) between :data_inicial and :data_final  and d.empresa    =  " + _empresa + " and f.filial     =  " + _filial + sql_condicao +
                         " group by a.nome, a.cpf_cnpj, a.insc_estadual, a.codigo, g.descricao , i.descricao,j.descricao,a.limite_credito, decode(a.credito_lib,'S','SIM','N','NÃO') , \r\n" +
                         "                          d.descricao, f.prazo, \r\n" +
                         "                          decode(a.permite_alterar_prazo,'S','SIM','N','NÃO'),\r\n" +
                         "                          c.nome||' ('||c.codigo ||')' , a.tabela_preco, h.nome, f.filial \r\n" +
                         "                          order by a.nome ";

            // Like the count query, this call sits outside the try block. A failure to open or run
            // it therefore reaches FillGridCP's caller and is not swallowed.
            OracleDataReader reader = DataReaderPeriodo(sql2);

            try
            {
                // Each result row becomes one grid row. Rows are appended in the query's order by
                // a.nome.
                while (reader.Read())
                {
                    // The array is sized from the reader's field count. Adding a column to sql2
                    // therefore needs a matching grid column, or the cells shift out of line.
                    object[] objectArray = new object[reader.FieldCount];
                    for (int i = 0; i < reader.FieldCount; i++)
                    {
                        // Database nulls arrive here as DBNull.Value and go into the cell as that
                        // value.
                        objectArray[i] = reader.GetValue(i);
                    }

                    // Cells are added in column order, so the grid's columns must follow the
                    // select list.
                    gridView.Rows.Add(objectArray);
                }

                // Closing the reader also closes the connection opened by DataReaderPeriodo.
                reader.Dispose();
                reader.Close();
            }
            catch
            {                
            }
        }

        /// <summary>
        /// Builds a customer analysis grid in two steps. A stored procedure first fills
        /// TEMP_REL_ANALITICO_CLIENTE for the company, branch and date range, and a select then
        /// joins that table to the customer view. Of the form's filters, only the branch (passed to
        /// the procedure) and the primary rep (added to the select) are used.
        /// </summary>
        public void FillGridAnalisedeVendas(RadGridView gridView)
        {
            // Limpa o grid
            gridView.Rows.Clear();

            // Unlike the other methods, sql_condicao here holds a bare branch value, not an SQL
            // clause.
            string sql_condicao = "";

            // The selected branch is appended as its text form. It is sent as a parameter, not
            // pasted into SQL.
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
            {
                //if fizer restrição somente para filial, exibe somente da filial selecionada
                sql_condicao += cbFilial.SelectedValue;
            }
            else
            {
                // Sends "0" to the procedure when no branch filter is set, in place of a branch
                // code.
                sql_condicao += "0";                
            }

            //-----------EXECUTA PROCEDURE PARA GERAR INFORMAÇÕES DA CONSULTA

            OracleConnection conn = Classe.ConexaoBanco();
            // The procedure fills TEMP_REL_ANALITICO_CLIENTE. The select below reads that table,
            // so the procedure has to run first.
            OracleCommand comm = Classe.ConexaoComando("P_CONSULTA_ANALITICA_CLIENTES");

            try
            {
                // The command comes from Classe.ConexaoComando and gets its connection here,
                // before the parameters are added.
                comm.Connection = conn;
                comm.CommandType = CommandType.StoredProcedure;
                // Parameters are added in the order company, branch, start date, end date.
                comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                // The branch value is passed as text: the selected branch, or "0" when no branch
                // is chosen.
                comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = sql_condicao;
                // Both dates go to the procedure as the raw text of the date fields. Their format
                // is whatever the user typed.
                comm.Parameters.Add("P_DATA_INI", OracleType.VarChar, 20).Value = data_inicial.Text;
                comm.Parameters.Add("P_DATA_FIN", OracleType.VarChar, 20).Value = data_final.Text;

                // The connection is opened only for the procedure call and closed right after. The
                // select below opens its own connection through DataReaderPeriodo.
                conn.Open();
                // ExecuteNonQuery runs the procedure. Its effect is the rows it leaves in the
                // temporary table, and nothing is read back from the call itself.
                comm.ExecuteNonQuery();
                conn.Close();
            }
            catch(Exception e)
            {
                // When the procedure fails, the error is shown and the select below still runs
                // against whatever the temp table holds.
                MessageBox.Show("Erro: " + e);
                // On error, the command and connection are released here before the message is
                // closed.
                comm.Dispose();
                conn.Dispose();
                conn.Close();
            }

            // This cleanup runs on both paths, so after an error the command and connection are
            // disposed a second time.
            comm.Dispose();
            conn.Dispose();
            conn.Close();

            // sql_condicao2 holds the only extra clause for the select, so it is either empty or a
            // single rep condition.
            string sql_condicao2 = "";
            // The rep filter matches t.repres, the rep stored in the temporary table.
            if (Convert.ToInt32(cbRepres.SelectedValue) != -1)
            {
                // Only the primary rep filter applies to this grid. The other form filters are
                // ignored here.
                sql_condicao2 += " and t.repres = " + cbRepres.SelectedValue;
            }

            // Dates are returned as 'yyyy-mm-dd' followed by 'T00:00:00.000', or as an empty
            // string when null. Money values are returned as text formatted with group and decimal
            // separators.
            string sql = "SELECT \r\n" +
                               "T.CLIENTE, \r\n" +
                               "T.NOME, T.SITUACAO, T.CIDADE, \r\n" +
                               "T.SIGLA_ESTADO, T.REPRES, T.NOME_REPRES, \r\n" +
                               "decode(T.DATA_ULTIMA_COMPRA, null, '', to_char(T.DATA_ULTIMA_COMPRA, 'yyyy-mm-dd')||'T00:00:00.000'), to_char(T.VALOR_ULTIMA_COMPRA, '999G999G990d00'),  \r\n" +
                               "decode(T.DATA_MAIOR_COMPRA,null, '',to_char(T.DATA_MAIOR_COMPRA, 'yyyy-mm-dd')||'T00:00:00.000'), to_char(T.VALOR_MAIOR_COMPRA, '999G999G990d00'),\r\n" +
                               "decode(T.DATA_ULTIMA_ORC,null, '',to_char(T.DATA_ULTIMA_ORC, 'yyyy-mm-dd')||'T00:00:00.000'), to_char(T.VALOR_ULTIMA_ORC, '999G999G990d00'), \r\n" +
                               "decode(T.DATA_MAIOR_ORC,null, '',to_char(T.DATA_MAIOR_ORC, 'yyyy-mm-dd')||'T00:00:00.000'), to_char(T.VALOR_MAIOR_ORC, '999G999G990d00'),\r\n" +
                               "nvl(a.e_mail, a.email_nfe) email, decode(a.data_cadastro,null, '',to_char(a.data_cadastro, 'yyyy-mm-dd')||'T00:00:00.000'),\r\n" +
                               "T.REPRES_ULTIMA_COMPRA, T.REPRES_ULTIMA_ORC, decode(a.fone, null, null, a.ddd_fone||' '||a.fone), decode(a.celular, null, null, a.ddd_fone||' '||a.celular), a.whatsapp\r\n" +
                            "FROM TEMP_REL_ANALITICO_CLIENTE T, v_coml_cliente a\r\n" +
                            "where t.cliente = a.codigo  and a.data_cadastro >= :data_inicial  and a.data_cadastro <= :data_final " + sql_condicao2 +
                            " order by ltrim(nome)";

            // Here the date parameters also filter a.data_cadastro, the customer's registration
            // date. Only customers registered within the range appear, whatever dates the
            // procedure used.
            OracleDataReader reader = DataReaderPeriodo(sql);
            try
            {
                // Rows are added in the select-list order. The text-formatted dates and money
                // values reach the grid as strings, not as dates or numbers.
                while (reader.Read())
                {
                    object[] objectArray = new object[reader.FieldCount];
                    for (int i = 0; i < reader.FieldCount; i++)
                    {
                        objectArray[i] = reader.GetValue(i);
                    }

                    gridView.Rows.Add(objectArray);
                }

                // Closing the reader also closes the connection from DataReaderPeriodo.
                reader.Dispose();
                reader.Close();
            }
            catch
            {
            }
        }

        /// <summary>
        /// Lists one row per order issued in the date range. Each row shows the order value after
        /// discount and trade-ins, the rep's liquidation commission, the supervisor's billing
        /// commission, and the approval, block and cancellation fields. The filters mirror
        /// FillGridCP, with the order as alias a, the customer as c and the state as h. Unlike
        /// FillGridCP, the base query fixes only the company, so the branch comes solely from the
        /// branch filter or from the user's allowed branches.
        /// </summary>
        public void FillGridLiberacoes(RadGridView gridView)
        {
            // Limpa o grid
            gridView.Rows.Clear();

            string sql_condicao = "";

            // In the subquery used when no branch is chosen, a is the subquery's own alias for
            // sist_empresa_usuario. It hides the outer order alias a there, while the a.filial on
            // the left of "in" is the order's branch.
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
            {
                //e fizer restrição somente para filial, exibe somente da filial selecionada
                sql_condicao += " and a.filial = " + cbFilial.SelectedValue;
            }
            else
            {
                //Se nao for filtrado nada por filial, exibir somente as filiais que estao na configuração de usuários
                sql_condicao += " and a.filial in (select b.filial from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + _empresa + ")";
            }

            // This is the same rep restriction as in FillGridCP, applied to a.repres.
            string restrepres = Classe.DBRetornaValor("Select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 94, null) from dual");
            if (restrepres.Length > 0)
            {
                sql_condicao = sql_condicao + " and a.repres in(" + restrepres + ") ";
                if (Convert.ToInt32(cbRepres.SelectedValue) != -1)
                {
                    sql_condicao += " and a.repres = " + cbRepres.SelectedValue;
                }
            }
            else if (Convert.ToInt32(cbRepres.SelectedValue) != -1)
            {
                sql_condicao += " and a.repres = " + cbRepres.SelectedValue;
            }

            // This is the same external seller filter as in FillGridCP, on the order alias a.
            if (Convert.ToInt32(cbRepresExt.SelectedValue) != -1)
            {
                sql_condicao += " and a.vendedor_externo = " + cbRepresExt.SelectedValue;
            }

            // Payment form "2" keeps conditions with considera_faturamento 'N'. Any other value
            // except -1 keeps those with 'S' or a null flag.
            if (Convert.ToInt32(cbFormaPagto.SelectedValue) != -1)
            {
                if (Convert.ToString(cbFormaPagto.SelectedValue) == "2")
                {
                    sql_condicao += " and a.forma_pagamento in (select codigo from coml_condicoes_pagto " +
                    " where empresa = " + _empresa + " and nvl(considera_faturamento,'S') = 'N') ";
                }
                else
                {
                    sql_condicao += " and a.forma_pagamento in (select codigo from coml_condicoes_pagto " +
                    " where empresa = " + _empresa + " and nvl(considera_faturamento,'S') = 'S') ";
                }
            }

            // Value "1" keeps orders that have a pedido_internet reference. Other values except -1
            // keep those without one.
            if (Convert.ToInt32(cbPedidoInternet.SelectedValue) != -1)
            {
                if (Convert.ToString(cbPedidoInternet.SelectedValue) == "1")
                {
                    sql_condicao += " and a.pedido_internet is not null ";
                }
                else
                {
                    sql_condicao += " and a.pedido_internet is null ";
                }
            }

            // Compared as text because the type codes include letters.
            if (Convert.ToString(cbTipoPedido.SelectedValue) != "-1")
            {
                if (Convert.ToString(cbTipoPedido.SelectedValue) == "1")
                {
                    // Unlike the customer grid, type "1" here compares against tipo and falls back
                    // to tipo_pedido.
                    sql_condicao += " and nvl(a.tipo, a.tipo_pedido) = '" + cbTipoPedido.SelectedValue + "'";
                }
                else
                {
                    // For types other than "1", the type uses the same program-1993 rule as
                    // FillGridCP, and orders with tipo_pedido 1 are excluded.
                    sql_condicao += " and decode(a.programa, 1993, a.tipo_venda, nvl(a.tipo,a.tipo_venda)) = '" + cbTipoPedido.SelectedValue + "' and a.tipo_pedido not in(1) ";
                }
            }

            // The customer code is applied to both the order and the customer view alias c.
            if (Convert.ToString(cbCliente.SelectedValue) != "-1")
            {
                sql_condicao += " and a.cliente = " + cbCliente.SelectedValue + " and c.codigo = " + cbCliente.SelectedValue;
            }

            // Only "0" and "1" add a person-type clause. F_SIST_PESSOA_FJ is checked against 'F'
            // or 'J' for the customer.
            if (Convert.ToString(cbInscCliente.SelectedValue) == "0")
            {
                //PESSOA FISICA
                sql_condicao += " and 'F' = F_SIST_PESSOA_FJ(c.codigo) ";
            }

            if (Convert.ToString(cbInscCliente.SelectedValue) == "1")
            {
                //PESSOA JURIDICA
                sql_condicao += " and 'J' = F_SIST_PESSOA_FJ(c.codigo) ";
            }

            // The currency code is compared unquoted against the order's moeda.
            if (Convert.ToString(cbMoeda.SelectedValue) != "-1")
            {
                sql_condicao += " and a.moeda = " + cbMoeda.SelectedValue;
            }

            // The status keywords work as in FillGridCP, but act on the order alias a.
            if (Convert.ToString(cbSituacao.SelectedValue) != "-1")
            {
                if (Convert.ToString(cbSituacao.SelectedValue) == "NC")
                {
                    sql_condicao += " and (a.situacao not in (select codigo from coml_pedido_situacao where situacao = 'C') and a.situacao not in (1)) ";
                }
                else if (Convert.ToString(cbSituacao.SelectedValue) == "CAR")
                {
                    sql_condicao += " and (a.situacao in (select codigo from coml_pedido_situacao where situacao = 'A') or a.situacao = 0) ";

                    // The extra pedido_fechamento check applies only when CAR is combined with
                    // order type "O".
                    if (Convert.ToString(cbTipoPedido.SelectedValue) == "O")
                    {
                        // está sendo filtrado por orçamento, envia
                        sql_condicao += " and a.pedido_fechamento is null ";
                    }
                }
                else if (Convert.ToString(cbSituacao.SelectedValue) == "PLA")
                {
                    sql_condicao += " and a.situacao not in (1, 2) and a.pedido not in (select i.pedido from coml_romaneio_pedido i where i.empresa = a.empresa and i.filial_pedido = a.filial) ";
                }
                else if (Convert.ToString(cbSituacao.SelectedValue) == "FAT")
                {
                    sql_condicao += " and (a.situacao in (select codigo from coml_pedido_situacao where situacao = 'F') or a.situacao = 2)";
                }
                else
                {
                    sql_condicao += " and a.situacao = " + cbSituacao.SelectedValue;
                }
            }

            // City, segment and economic group act on the customer alias c.
            if (Convert.ToString(cbCidade.SelectedValue) != "-1")
            {
                sql_condicao += " and c.cidade = " + cbCidade.SelectedValue;
            }

            if (Convert.ToString(cbSegmento.SelectedValue) != "-1")
            {
                sql_condicao += " and c.tipo_cliente = " + cbSegmento.SelectedValue;
            }

            if (Convert.ToString(cbGrupoEconomico.SelectedValue) != "-1")
            {
                sql_condicao += " and c.grupo_economico = " + cbGrupoEconomico.SelectedValue;
            }

            // The state filter matches h, the sist_estado row reached through the customer's city
            // g.
            if (Convert.ToString(cbUFCliente.SelectedValue) != "-1")
            {
                sql_condicao += " and h.codigo = " + cbUFCliente.SelectedValue;
            }

            // The company group filter is the same as in FillGridCP, on the order alias a.
            if (Convert.ToString(cbGrupoEmpresas.SelectedValue) != "-1")
            {
                sql_condicao += " and a.empresa in ( select x.empresa " +
                                     " from sist_grupo_empresa_item x " +
                                     " where x.grupo_empresa = " + cbGrupoEmpresas.SelectedValue +
                                     " and x.empresa1 = " + _empresa +
                                     " and x.filial1 = " + _filial +
                                     " and x.filial = a.filial)";

                sql_condicao += " and a.filial in ( select y.filial " +
                                     " from sist_grupo_empresa_item y " +
                                     " where y.grupo_empresa = " + cbGrupoEmpresas.SelectedValue +
                                     " and y.empresa1 = " + _empresa +
                                     " and y.filial1 = " + _filial + ")";
            }

            // valor_venda is (100 - discount)/100 × sum of item values − sum of trade-in values.
            // Example: a 10 discount on 200 of items with 20 of trade-ins gives 0.9 × 200 − 20 =
            // 160, and a 5 liquidation commission then gives round(5 × 160 / 100, 2) = 8. Row i is
            // the rep's supervisor, or the rep itself when F_COML_SUPERVISOR returns 0. The joins
            // to items and to v_enge_produto_Cadastro are inner joins, so items whose product is
            // not registered for the company drop out of the sums. Orders without items do not
            // appear. Type letters outside the decode list show as null, and an order with
            // pedido_fechamento shows 'Aprovado (Orc)' as its status.
            string sql = "select a.pedido,decode(decode(a.programa, 1993, a.tipo_venda, nvl(a.tipo,a.tipo_venda)),'O','ORÇAMENTO','D','DELIVERY','P','VENDA','B','BONIFICADO', 'T', 'TROCA EM GARANTIA', 'C','CONSIGNADO') tipo_pedido,\r\n" +
                            "decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')' nome_cliente, \r\n" +
                            "trunc(a.emissao) data_emissao, a.impresso, \r\n" +
                            "decode(a.pedido_fechamento, null, f.nome||' ('||f.codigo||')', 'Aprovado (Orc)') situacao,               \r\n" +
                            "(((100 - a.perc_desconto) / 100) * sum(b.valor_item)- sum(nvl(b.valor_troca,0))) valor_venda,\r\n" +
                            "a.data_aprovacao, a.pedido_fechamento, a.filial_pedido_fechamento, \r\n" +
                            "f_sist_retorna_forma_pagto(a.forma_pagamento, a.empresa) forma_pagto, a.prazo,\r\n" +
                            "d.nome||' ('||a.repres||')' nome_repres,\r\n" +
                            "round((d.comissao_liquidacao * (((100 - a.perc_desconto) / 100) * sum(b.valor_item)- sum(nvl(b.valor_troca,0))))/100,2) comissao_liq_repres,\r\n" +
                            "a.bloqueado, a.login_lib_bloqueio, a.lib_credito ,\r\n" +
                            "a.data_fechamento, a.lib_comercial,\r\n" +
                            "f_coml_nome_supervisor(a.empresa, nvl(a.supervisor, F_COML_SUPERVISOR(a.empresa, a.repres)))||' ('||nvl(a.supervisor, F_COML_SUPERVISOR(a.empresa, a.repres))||')' nome_supervisor,\r\n" +
                            "round((i.comissao_faturamento * (((100 - a.perc_desconto) / 100) * sum(b.valor_item)- sum(nvl(b.valor_troca,0))))/100,2) comissao_fat_supervisor,\r\n" +
                            "c.nome||' ('||a.cliente||')' razao_social, a.data_canc, a.motivo_canc                                  \r\n" +
                                "from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_coml_repres d, \r\n" +
                                "sist_cidade g, sist_estado h, v_enge_produto_Cadastro e,\r\n" +
                                "coml_pedido_situacao f, coml_repres i  where a.empresa = " + _empresa + " " +
                                "and a.empresa = b.empresa \r\n" +
                                "and a.filial = b.filial \r\n" +
                                "and a.pedido = b.pedido \r\n" +
                                "and a.cliente = c.codigo \r\n" +
                                "and a.repres = d.codigo \r\n" +
                                "and c.cidade = g.codigo \r\n" +
                                "and g.estado = h.codigo \r\n" +
                                "and e.empresa = a.empresa \r\n" +
                                "and e.produto = b.produto \r\n" +
                                "and f.codigo = a.situacao\r\n" +
                                "and i.codigo = decode(F_COML_SUPERVISOR(a.empresa, a.repres),0,a.repres,F_COML_SUPERVISOR(a.empresa, a.repres))\r\n" +
                                "and trunc(a.emissao) between :data_inicial and :data_final " + sql_condicao +
                                "group by a.pedido, \r\n" +
                                "decode(decode(a.programa, 1993, a.tipo_venda, nvl(a.tipo,a.tipo_venda)),'O','ORÇAMENTO','D','DELIVERY','P','VENDA','B','BONIFICADO', 'T', 'TROCA EM GARANTIA', 'C','CONSIGNADO'), \r\n" +
                                "decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', c.nome_fantasia, c.nome, \r\n" +
                                "d.nome||' ('||a.repres||')', f.nome||' ('||f.codigo||')',\r\n" +
                                "a.data_aprovacao, a.impresso, a.pedido_fechamento, a.filial_pedido_fechamento,\r\n" +
                                "a.emissao, a.perc_desconto, f_sist_retorna_forma_pagto(a.forma_pagamento, a.empresa), a.prazo,\r\n" +
                                "a.bloqueado, a.login_lib_bloqueio, a.lib_credito, d.comissao_liquidacao,\r\n" +
                                "a.data_fechamento, a.data_canc, a.lib_comercial, i.comissao_faturamento,\r\n" +
                                "f_coml_nome_supervisor(a.empresa, nvl(a.supervisor, F_COML_SUPERVISOR(a.empresa, a.repres)))||' ('||nvl(a.supervisor, F_COML_SUPERVISOR(a.empresa, a.repres))||')',\r\n" +
                                "c.nome||' ('||a.cliente||')', a.motivo_canc \r\n" +
                                "order by decode(c.nome_fantasia, null, c.nome, c.nome_fantasia), a.emissao";

            // This call is outside the try block, so an error while opening the connection or
            // running the query reaches the caller.
            OracleDataReader reader = DataReaderPeriodo(sql);
            try
            {
                // Rows are added in the query's order: by fantasy name (or legal name when it is
                // null), then by issue date.
                while (reader.Read())
                {
                    object[] objectArray = new object[reader.FieldCount];
                    for (int i = 0; i < reader.FieldCount; i++)
                    {
                        objectArray[i] = reader.GetValue(i);
                    }

                    gridView.Rows.Add(objectArray);
                }

                // Closing the reader also closes its connection.
                reader.Dispose();
                reader.Close();
            }
            catch
            {
            }
        }

        /// <summary>
        /// Binds the date text to :data_inicial and :data_final in every query that goes through
        /// here. The caller owns the returned reader, and closing it closes the connection.
        /// </summary>
        private OracleDataReader DataReaderPeriodo(string sql)
        {
            // Each call gets its own connection from Classe.ConexaoBanco, and ownership passes to
            // the returned reader.
            OracleConnection conn = Classe.ConexaoBanco();
            OracleCommand comm = new OracleCommand(sql, conn);
            // Both dates are bound as VarChar text, and the queries compare them with date
            // expressions. Oracle converts the text to a date using the session's date format, so
            // text that does not fit that format makes the query fail.
            comm.Parameters.Add("data_inicial", OracleType.VarChar).Value = data_inicial.Text;
            comm.Parameters.Add("data_final", OracleType.VarChar).Value = data_final.Text;
            // If Open or ExecuteReader throws, the exception leaves this method. Every caller
            // makes this call outside its try block, so the exception reaches the caller of the
            // FillGrid method.
            conn.Open();
            return comm.ExecuteReader(CommandBehavior.CloseConnection);
        }
    }
}
