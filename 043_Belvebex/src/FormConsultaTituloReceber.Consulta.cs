/*
 * Builds and runs the Oracle receivables query from the screen's filters, totals what it returns,
 * and loads the details of a selected title. PreencheTitulo gathers SQL fragments and named
 * parameters in a command that is never executed itself. It copies them onto the adapter kept in
 * adapterTitulos, fills the Titulos table, then calls Totaliza for the value and balance sums.
 * PreenchePagtosTitulo reads company and branch from the current grid row into _empresa and
 * _filial, which Preenche binds with the title into each of five detail queries. Grid events
 * restyle titles whose customer has credit and, on row change, call VerificaAlteracaoCustos and
 * then MostrarPagtos.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;

namespace Belvebex
{
    /// <summary>
    /// The query of the receivables: the titles by the filters of the screen, the payments,
    /// movements, cheques, accounting split and cost accounts of the current title, and the totals.
    /// The grid's columns keep the positions the other pieces read (0 filial, 1 titulo, 2 situacao,
    /// 7 cliente, 8 valor, 12 total_nota: the slip button, "---" or "Gerar", 17 titulo_padrao,
    /// 52 lote_cancto, 86 empresa, 91 credito).
    /// </summary>
    public partial class FormConsultaTituloReceber
    {
        private void PreencheTitulo(string filtroInicial)
        {
            // Only holds the built filter text and its parameters; they are copied onto the real
            // adapter at the fill step.
            OracleCommand comando = new OracleCommand();
            string sqlFiltro = "";
            // True once a document or value filter is set; while true, the situation, condition,
            // representative, economic group, customer and date filters are all skipped.
            bool consultaPadrao = false;

            // A non-empty filtroInicial takes precedence over the title textbox and does not set
            // consultaPadrao, so the confirmation question below is never asked for it.
            if (filtroInicial.Length > 0)
            {
                sqlFiltro = " and upper(a.titulo) = upper(:p_titulo)";
                comando.Parameters.AddWithValue(":p_titulo", filtroInicial);
            }
            else if (TxtFiltroTitulo.Text.Length > 0)
            {
                sqlFiltro = " and upper(a.titulo) = upper(:p_titulo)";
                comando.Parameters.AddWithValue(":p_titulo", TxtFiltroTitulo.Text);
                consultaPadrao = true;
            }

            if (TxtFiltroNota.Text.Length > 0)
            {
                sqlFiltro += " and a.nota_fiscal = :p_nota";
                comando.Parameters.AddWithValue(":p_nota", TxtFiltroNota.Text);
                consultaPadrao = true;
            }

            // Text that fails decimal.TryParse under the current culture drops the filter without
            // a message.
            if (txtValor.Text.Length > 0 && decimal.TryParse(txtValor.Text, out decimal valor))
            {
                sqlFiltro += " and a.valor = :p_valor";
                comando.Parameters.AddWithValue(":p_valor", valor);
                consultaPadrao = true;
            }

            if (txtvalorpago.Text.Length > 0 && decimal.TryParse(txtvalorpago.Text, out decimal valorPago))
            {
                // Compares the amount with the sum over all payments of paid + interest + expenses
                // + fine − discounts. Example: 100 + 5 + 0 + 2 − 7 = 100, so txtvalorpago "100"
                // matches that title.
                sqlFiltro += " and :p_valor_pago = (select nvl(sum((nvl(b.valor_pago,0) + nvl(b.juros,0) + nvl(b.despesas,0) + nvl(b.multa,0)) - b.descontos),0) from crec_titulo_pagto b where b.titulo = a.titulo and b.empresa = a.empresa and b.filial = a.filial)";
                comando.Parameters.AddWithValue(":p_valor_pago", valorPago);
                consultaPadrao = true;
            }

            // A null selection becomes -1, so only a positive group code adds this filter.
            // :p_empresa is bound further down, which works because parameters are matched by
            // name.
            if (Convert.ToInt32(cbGrupoEmpresas.SelectedValue ?? -1) > 0)
            {
                sqlFiltro += " and a.filial in (select filial from sist_grupo_empresa_item where empresa1 = :p_empresa and filial1 = :p_filial_usuario and grupo_empresa = :p_grupo_empresa)";
                comando.Parameters.AddWithValue(":p_filial_usuario", BelvebexConecta.Default.CodigoFilial);
                comando.Parameters.AddWithValue(":p_grupo_empresa", Convert.ToInt32(cbGrupoEmpresas.SelectedValue));
            }

            // FILIAL: "000000" is every branch of the user in the company.
            string filial = Convert.ToString(cbFilial.SelectedValue);
            // Any other value, including an empty selection or a length other than 6, falls to the
            // every-branch-of-the-user clause. For "001005", Substring(3, 3) gives "005", which
            // parses to branch 5.
            if (filial.Length == 6 && filial != "000000")
            {
                sqlFiltro += " and a.filial = :p_filial";
                comando.Parameters.AddWithValue(":p_filial", int.Parse(filial.Substring(3, 3)));
            }
            else
            {
                sqlFiltro += " and a.filial in (select b.filial from sist_empresa_usuario u, sist_empresa b where u.empresa = b.empresa and u.filial = b.filial and u.usuario = :p_usuario and b.empresa = :p_empresa)";
                comando.Parameters.AddWithValue(":p_usuario", BelvebexConecta.Default.CodigoUsuario);
            }

            if (TxtFiltroSerie.Text.Length > 0)
            {
                sqlFiltro += " and a.serie = :p_serie";
                comando.Parameters.AddWithValue(":p_serie", TxtFiltroSerie.Text);
            }

            // Answering Yes keeps only the document and value filters. Answering No also applies
            // the screen's situation, customer and date filters.
            if (consultaPadrao && filtroInicial.Length == 0)
            {
                if (MessageBox.Show("Usar somente filtro por documento ou valor? ", "Filtros", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) == DialogResult.No)
                {
                    consultaPadrao = false;
                }
            }

            // A typed title always forces the narrow query, even after the user answered No above.
            if (TxtFiltroTitulo.Text.Length > 0)
            {
                consultaPadrao = true;
            }

            if (consultaPadrao == false)
            {
                // Codes 0 and up filter exactly. -2 keeps situations 0 and 11, -3 excludes 20, and
                // -1 or any other negative code applies no situation filter.
                int situacao = Convert.ToInt32(cbSituacao.SelectedValue ?? -1);
                if (situacao >= 0)
                {
                    sqlFiltro += " and a.situacao = :p_situacao";
                    comando.Parameters.AddWithValue(":p_situacao", situacao);
                }
                else if (situacao == -2)
                {
                    sqlFiltro += " and a.situacao in (0, 11)";
                }
                else if (situacao == -3)
                {
                    sqlFiltro += " and a.situacao not in (20)";
                }

                if (Convert.ToInt32(cbCondicao.SelectedValue ?? -1) >= 0)
                {
                    sqlFiltro += " and a.condicao_pagto = :p_condicao";
                    comando.Parameters.AddWithValue(":p_condicao", Convert.ToInt32(cbCondicao.SelectedValue));
                }

                if (Convert.ToInt32(cbRepresentante.SelectedValue ?? -1) >= 0)
                {
                    sqlFiltro += " and a.repres = :p_repres";
                    comando.Parameters.AddWithValue(":p_repres", Convert.ToInt32(cbRepresentante.SelectedValue));
                }

                if (Convert.ToInt32(cbGrupoEconomico.SelectedValue ?? -1) >= 0)
                {
                    sqlFiltro += " and f.grupo_economico = :p_grupo_economico";
                    comando.Parameters.AddWithValue(":p_grupo_economico", Convert.ToInt32(cbGrupoEconomico.SelectedValue));
                }

                // A name fragment takes precedence over the customer combo, and :p_nome is bound
                // once but used for both the name and the trade-name comparison. Example: "sil"
                // becomes "%SIL%".
                if (TxtParteNome.Text.Length > 0)
                {
                    sqlFiltro += " and (upper(f.nome) like :p_nome or upper(f.nome_fantasia) like :p_nome)";
                    comando.Parameters.AddWithValue(":p_nome", "%" + TxtParteNome.Text.ToUpper() + "%");
                }
                else if (Convert.ToInt32(cbcliente.SelectedValue ?? -1) >= 0)
                {
                    sqlFiltro += " and a.cliente = :p_cliente";
                    comando.Parameters.AddWithValue(":p_cliente", Convert.ToInt32(cbcliente.SelectedValue));
                }

                // The checks run in this order and only the first checked option applies. trunc
                // drops the time of day, and between includes both end dates.
                if (EscolhaVencto.Checked)
                {
                    sqlFiltro += " and trunc(a.vencto) between :p_inicio and :p_fim";
                    comando.Parameters.AddWithValue(":p_inicio", VenctoInicial.Value.Date);
                    comando.Parameters.AddWithValue(":p_fim", VenctoFinal.Value.Date);
                }
                else if (EscolhaEmissao.Checked)
                {
                    sqlFiltro += " and trunc(a.emissao) between :p_inicio and :p_fim";
                    comando.Parameters.AddWithValue(":p_inicio", EmissaoInicial.Value.Date);
                    comando.Parameters.AddWithValue(":p_fim", EmissaoFinal.Value.Date);
                }
                else if (EscolhaBaixa.Checked)
                {
                    // Matches a title if any one of its payments has a write-off date inside the
                    // range.
                    sqlFiltro += " and exists (select 1 from crec_titulo_pagto p where p.empresa = a.empresa and p.filial = a.filial and p.titulo = a.titulo and trunc(p.data_baixa) between :p_inicio and :p_fim)";
                    comando.Parameters.AddWithValue(":p_inicio", BaixaInicial.Value.Date);
                    comando.Parameters.AddWithValue(":p_fim", BaixaFinal.Value.Date);
                }
            }

            // Applied whatever consultaPadrao is. The entered text, passed through
            // f_sist_tira_char, is used as a prefix of the cost account.
            if (txtContaCusto.Text.Length > 0)
            {
                sqlFiltro += " and exists (select 1 from crec_titulo_conta_custo c where c.empresa = a.empresa and c.filial = a.filial and c.titulo = a.titulo and c.conta_custo like f_sist_tira_char(:p_conta_custo)||'%')";
                comando.Parameters.AddWithValue(":p_conta_custo", txtContaCusto.Text);
            }

            comando.Parameters.AddWithValue(":p_empresa", BelvebexConecta.Default.CodigoEmpresa);
            // Column order fixes the grid indexes the other methods read. valor and saldo are
            // multiplied by F_SIST_MOEDA_VALOR for the currency at the emission date, while
            // valor_moeda and saldo_moeda keep the raw amounts. The (+) outer joins keep titles
            // that lack a situation, account, functional area, type or customer row. credito sums
            // the customer's crec_credito balances in the same company and branch.
            comando.CommandText = "select a.filial, a.titulo, a.situacao, a.emissao, a.vencto, a.data_custo, a.data_contabil, a.cliente, " +
                " a.valor * F_SIST_MOEDA_VALOR(a.moeda, a.emissao) valor, a.saldo * F_SIST_MOEDA_VALOR(a.moeda, a.emissao) saldo, " +
                " b.nome||' ('||a.situacao||')' situacao_titulo, a.cobranca, '---' total_nota, a.nota_fiscal, " +
                " a.ordem_compra, a.moeda, a.aviso, a.titulo_padrao, e.nome||' ('||a.tipo_titulo||')' desc_tipo_titulo, " +
                " a.condicao_pagto, a.conta_banco, a.obs, a.imagem, a.bordero, a.emissao_bordero, " +
                " a.banco, a.num_titulo_banco, a.motivo_cancto, to_char(a.data_cancto, 'dd/mm/yyyy') data_cancto, a.nr_documento, " +
                " f_sist_nome_usuario(a.login) desc_usuario, a.favorecido, " +
                " a.calcula_ir, a.retem_iss, a.calcula_pis, a.calcula_cofins, a.calcula_csll, " +
                " a.valor_irrf, a.valor_pis, a.valor_cofins, a.valor_csll, a.valor_iss, a.credito_pis, " +
                " a.credito_cofins, a.credito_csll, a.credito_irrf, a.credito_iss, a.credito_ipi, a.credito_icms, " +
                " a.escrita_fiscal, a.retencao_inss, a.lote_contabil, a.lote_cancto, a.filial_lote, a.data_sistema, " +
                " f_sist_nome_usuario(a.login_alteracao) desc_usuario_alteracao, a.pis_cofins_csll, " +
                " a.valor_multa, a.valor_juros, a.valor_despesas, a.valor_cartorio, a.valor_desconto, a.codigo_barras, " +
                " a.filial_conta, a.filial_bordero, a.conta_contabil, a.valor_icms, a.ccontabil_inss, a.ccontabil_irrf, " +
                " a.ccontabil_iss, a.ccusto_inss, a.ccusto_irrf, a.ccusto_iss, a.af_inss, a.af_irrf, a.af_iss, a.ccontabil_pis, " +
                " a.ccontabil_cofins, a.ccontabil_csll, a.ccusto_pis, a.ccusto_cofins, a.ccusto_csll, a.af_pis, a.af_cofins, " +
                " a.af_csll, a.autorizacao, a.empresa, c.titulo desc_conta_contabil, a.area_funcional, d.descricao desc_area_funcional, " +
                " a.base_impostos, " +
                " (select nvl(sum(nvl(z.saldo,0)),0) from crec_credito z where z.empresa = a.empresa and z.filial = a.filial and z.cliente = a.cliente) credito, " +
                " a.valor valor_moeda, a.saldo saldo_moeda, a.data_acerto_comissao " +
                " from crec_titulo a, crec_titulo_situacao b, cont_plano_contas c, cont_area_funcional d, crec_titulo_tipo e, sist_correntista f " +
                " where a.situacao = b.codigo(+) " +
                " and a.empresa = c.empresa(+) " +
                " and a.conta_contabil = c.codigo(+) " +
                " and a.empresa = d.empresa(+) " +
                " and a.area_funcional = d.area_funcional(+) " +
                " and a.tipo_titulo = e.codigo(+) " +
                " and a.cliente = f.codigo(+) " +
                " and a.empresa = :p_empresa" + sqlFiltro + " order by a.vencto";

            try
            {
                // The adapter is built from the text alone, so every collected parameter is
                // re-added by name. The adapter stays in adapterTitulos.
                adapterTitulos = SControle.SQL_CONSULTA(Sessao, comando.CommandText);
                foreach (OracleParameter parametro in comando.Parameters)
                {
                    adapterTitulos.SelectCommand.Parameters.AddWithValue(parametro.ParameterName, parametro.Value);
                }
                // Fill adds rows to the Titulos table; this method does not clear it first.
                adapterTitulos.Fill(ds, "Titulos");
            }
            catch
            {
                // Any query error, such as a bad filter value reaching Oracle, ends here with this
                // message and no rows added.
                MessageBox.Show("Favor verificar os filtros informados!");
            }

            // Runs even after a failed fill, so the totals reflect whatever rows the table holds.
            Totaliza();
        }

        private void Totaliza()
        {
            // Compute returns DBNull when there are no rows or all values are null, which is shown
            // as 0. Example: 100.50 and 49.50 give 150, formatted as currency in the current
            // culture.
            object soma = ds.Tables["Titulos"].Compute("Sum(valor)", "");
            TxtTotValor.Text = (soma == DBNull.Value ? 0 : Convert.ToDouble(soma)).ToString("c");
            soma = ds.Tables["Titulos"].Compute("Sum(saldo)", "");
            TxtTotSaldo.Text = (soma == DBNull.Value ? 0 : Convert.ToDouble(soma)).ToString("c");
        }

        private void PreenchePagtosTitulo(string filial, string titulo)
        {
            // The ?. skips a table that has not been created yet, which happens before the first
            // fill of that table.
            foreach (string tabela in new[] { "TitulosPagto", "TitulosMovto", "TitulosCheque", "RateioContabil", "crec_titulo_conta_custo" })
            {
                ds.Tables[tabela]?.Clear();
            }
            try
            {
                // The company comes from grid column 86 and the branch from column 0. If reading
                // them throws, the previous _empresa and _filial stay and are used for the queries
                // below.
                _empresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
                _filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
            }
            catch
            {
            }

            // valor_total is paid + interest + expenses + fine + notary − discounts. Example: 100
            // + 5 + 3 + 2 + 1 − 6 = 105, while the despesas column shows 3 + 1 = 4. The join to
            // cont_conta_banco has no (+), so a payment whose account row is missing is not
            // listed.
            Preenche("TitulosPagto", "select 'Estornar' estornar_pagto, a.data_baixa, a.data_sistema, " +
                " a.valor_pago, a.juros, a.descontos, (a.despesas + a.valor_cartorio) despesas, a.multa, " +
                " a.valor_pago + a.juros + a.despesas + a.multa + a.valor_cartorio - a.descontos valor_total, " +
                " b.descricao||' ('||a.tipo_baixa||')' desc_tipo_baixa, " +
                " a.historico, a.filial_conta, c.nome||' ('||a.conta||')' conta, a.credito, " +
                " f_sist_nome_usuario(a.login) desc_usuario, " +
                " a.titulo_permuta, a.filial_lote, a.lote_contabil, a.lote_baixa, a.tipo_baixa " +
                " from crec_titulo_pagto a, crec_tipo_baixa b, cont_conta_banco c " +
                " where a.titulo = :p_titulo and a.tipo_baixa = b.codigo(+) " +
                " and a.empresa = :p_empresa and a.filial = :p_filial and a.empresa = c.empresa " +
                " and a.filial_conta = c.filial and a.conta = c.codigo order by a.data_baixa", titulo);

            // Newest movement first.
            Preenche("TitulosMovto", "select to_char(a.data, 'dd/mm/yyyy HH24:MI:SS') data, f_sist_nome_usuario(a.login) desc_usuario, a.movto " +
                " from crec_titulo_movto a where a.empresa = :p_empresa and a.filial = :p_filial and a.titulo = :p_titulo order by a.data desc", titulo);

            // Cheques are matched on the title's branch (filial_titulo), which can differ from the
            // cheque's own branch.
            Preenche("TitulosCheque", "select a.codigo_cheque, b.cheque, b.banco, b.agencia, b.conta, b.vencto, b.valor, b.correntista " +
                " from crec_cheque_titulo_pago a, crec_cheque b where a.empresa = b.empresa and a.filial = b.filial " +
                " and a.codigo_cheque = b.codigo and a.empresa = :p_empresa and a.filial_titulo = :p_filial and a.titulo = :p_titulo order by a.titulo", titulo);

            Preenche("RateioContabil", "select a.conta_contabil, a.conta_custo, a.valor_custo from crec_titulo_custo_contabil a " +
                " where a.empresa = :p_empresa and a.filial = :p_filial and a.titulo = :p_titulo order by a.conta_contabil", titulo);

            // Only this table's adapter is kept, in adapterContaCusto. valor is the title value
            // times the percentage, rounded to cents; example: 1000 × 12.5 / 100 = 125.00.
            // desc_login falls back to the login when the user has no name.
            adapterContaCusto = Preenche("crec_titulo_conta_custo", "select round(b.valor * (a.percentual / 100),2) valor, a.percentual, a.conta_custo, " +
                " a.conta_custo old_conta_custo, a.empresa, a.filial, a.titulo_padrao, a.titulo, " +
                " a.login, decode(c.nome_usuario,null,c.login,c.nome_usuario) desc_login " +
                " from crec_titulo_conta_custo a, crec_titulo b, sist_usuario c " +
                " where a.empresa = :p_empresa and a.filial = :p_filial and a.titulo = :p_titulo " +
                " and a.empresa = b.empresa and a.filial = b.filial and a.titulo = b.titulo and a.login = c.codigo(+) " +
                " order by a.conta_custo", titulo);

            // Runs only after all five detail tables are filled.
            ValoresTotais();
        }

        /// <summary>Fills one table of the current title's details; the adapter stays for its updates.</summary>
        private OracleDataAdapter Preenche(string tabela, string sql, string titulo)
        {
            // _empresa and _filial must already be set, because all three placeholders are bound
            // from them and the title here.
            OracleDataAdapter adapter = SControle.SQL_CONSULTA(Sessao, sql);
            adapter.SelectCommand.Parameters.AddWithValue(":p_empresa", _empresa);
            adapter.SelectCommand.Parameters.AddWithValue(":p_filial", _filial);
            adapter.SelectCommand.Parameters.AddWithValue(":p_titulo", titulo);
            try
            {
                adapter.Fill(ds, tabela);
            }
            catch (Exception erro)
            {
                // Shows the full exception text and still returns the adapter, leaving the table
                // with whatever it held before.
                MessageBox.Show(erro.ToString());
            }
            return adapter;
        }

        private void BtConsultar_Click(object sender, EventArgs e)
        {
            atualizaGrid();
        }

        /// <summary>A title whose customer holds credit (column 91) shows its value bold in chocolate.</summary>
        private void c1TDBGridTitulos_FetchCellStyle(object sender, C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs e)
        {
            // A missing or unparsable column 91 leaves credito at 0, so that title keeps the
            // default style.
            double credito = 0;
            double.TryParse(Convert.ToString(c1TDBGridTitulos[e.Row, 91]), out credito);
            if (credito > 0)
            {
                e.CellStyle.ForeColor = System.Drawing.Color.Chocolate;
                e.CellStyle.Font = new System.Drawing.Font(e.CellStyle.Font, System.Drawing.FontStyle.Bold);
            }
        }

        private void c1TDBGridTitulos_RowColChange(object sender, C1.Win.C1TrueDBGrid.RowColChangeEventArgs e)
        {
            // Both run on every row or column change, and the cost-change check always comes
            // before MostrarPagtos.
            VerificaAlteracaoCustos();
            MostrarPagtos();
        }
    }
}
