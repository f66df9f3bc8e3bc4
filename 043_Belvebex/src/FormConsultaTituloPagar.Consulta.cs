/*
 * Builds and runs the payable-titles search and loads the detail tables of the selected title.
 * BtConsultar_Click clears the Titulos table and calls PreencheTitulo, which turns the filter
 * controls into an SQL where-clause, fills Titulos and totals it. MostrarPagtos then loads the
 * current row's payments, movements, checks, accounting split and cost-account split through
 * PreenchePagtosTitulo. Filter text reaches the SQL by concatenation: SqlTexto handles quoted
 * strings and SqlNumero handles numbers. Other handlers read grid cells by position, following the
 * select list in PreencheTitulo.
 */
namespace Belvebex
{
    using System.ComponentModel;
    using System;
    using System.Windows.Forms;
    using System.Runtime.CompilerServices;
    using Microsoft.VisualBasic.CompilerServices;
    using Microsoft.VisualBasic;
    using System.Drawing;
    using C1.Win;
    using C1.Win.C1TrueDBGrid;
    using System.Data.OracleClient;
    using System.Globalization;


    public partial class FormConsultaTituloPagar : Form
    {
        /// <summary>
        /// Doubles single quotes so the value can sit inside a quoted SQL literal; D'AVILA becomes
        /// D''AVILA. A null input is returned as null.
        /// </summary>
        private static string SqlTexto(string valor)
        {
            return valor == null ? valor : valor.Replace("'", "''");
        }

        /// <summary>
        /// Returns the number in invariant form, or the word null if it doesn't parse. Callers
        /// replace commas with dots first: "1234,50" becomes "1234.50" and is kept, while
        /// "1.234,50" becomes "1.234.50", fails to parse and yields null. A comparison with null
        /// matches no row.
        /// </summary>
        private static string SqlNumero(string valor)
        {
            decimal numero;
            if (decimal.TryParse(valor, NumberStyles.Float, CultureInfo.InvariantCulture, out numero))
            {
                return numero.ToString(CultureInfo.InvariantCulture);
            }
            return "null";
        }

        /// <summary>
        /// Rows whose credit at position 91 is above zero are drawn bold in chocolate; an
        /// unreadable value counts as zero and keeps the default style.
        /// </summary>
        private void c1TDBGridTitulos_FetchCellStyle(object sender, C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs e)
        {


            C1.Win.C1TrueDBGrid.Style myStyle = new C1.Win.C1TrueDBGrid.Style();

            Font myFont = new Font(myStyle.Font, FontStyle.Bold);

            double v = 0;
            try
            {
                v = Convert.ToDouble(this.c1TDBGridTitulos[e.Row, 91].ToString());
            }
            catch
            {
            }
            if (v > 0)
            {
                e.CellStyle.ForeColor = Color.Chocolate;
                e.CellStyle.Font = myFont;
            }
        }

        /// <summary>
        /// Builds the where-clause from the filter controls, fills Titulos and totals it.
        /// filtroInicial takes precedence over TxtFiltroTitulo, and BtConsultar_Click passes
        /// TxtFiltroTitulo.Text itself, so on that path both hold the same text.
        /// </summary>
        private void PreencheTitulo(string filtroInicial)
        {
            string sqlFiltro = "";

            bool consultaPadrao = false;

            if (filtroInicial.Length > 0)
            {
                // The title match ignores case, because both the column and the typed value are
                // upper-cased.
                sqlFiltro = " and upper(a.titulo) =  '" + SqlTexto(filtroInicial.ToUpper()) + "'";
            }
            else if (TxtFiltroTitulo.Text.Length > 0)
            {
                sqlFiltro = " and upper(a.titulo) =  '" + SqlTexto(TxtFiltroTitulo.Text.ToUpper()) + "'";
                consultaPadrao = true;
            }

            if (TxtFiltroNota.Text.Length > 0)
            {
                sqlFiltro = sqlFiltro + " and a.nota_fiscal = '" + SqlTexto(TxtFiltroNota.Text) + "'";
                consultaPadrao = true;
            }

            if (txtValor.Text.Length > 0)
            {
                string ValorFinal = this.txtValor.Text.Replace(",", ".");
                sqlFiltro = sqlFiltro + " and a.valor = " + SqlNumero(ValorFinal);
                consultaPadrao = true;
            }

            if (txtvalorpago.Text.Length > 0)
            {
                string ValorPago = this.txtvalorpago.Text.Replace(",", ".");
                // Compares the typed amount with the sum, over the title's payments, of paid plus
                // interest, expenses and fine minus discounts, e.g. 100 + 5 + 0 + 0 - 2 = 103. A
                // title without payments sums to 0.
                sqlFiltro = sqlFiltro + " and " + SqlNumero(ValorPago) + " = (select nvl(sum((nvl(b.valor_pago,0) + nvl(b.juros,0) + nvl(b.despesas,0) + nvl(b.multa,0)) - b.descontos),0) from cpag_titulo_pagto b where b.titulo = a.titulo and b.empresa = a.empresa and b.filial = a.filial)";
                consultaPadrao = true;
            }

            try
            {
                // A group above 0 limits the branches to those of that group for the logged-in
                // company and branch. An unreadable selection adds no filter.
                if (Convert.ToInt32(this.cbGrupoEmpresas.SelectedValue.ToString()) > 0)
                {
                    sqlFiltro = sqlFiltro + " and (A.FILIAL in (select filial from sist_grupo_empresa_item where empresa1 = " + BelvebexConecta.Default.CodigoEmpresa + 
                                                              " and filial1 = " + BelvebexConecta.Default.CodigoFilial + 
                                                              " and grupo_empresa = " + this.cbGrupoEmpresas.SelectedValue.ToString() + "))";
                }
            }
            catch
            {
            }


            //**********  FILIAL
            int empresa;
            int filial;
            try
            {
                // "000000" selects every branch the user is linked to for the logged-in company.
                // Otherwise characters 3 to 5 give the branch, e.g. "001002" gives 2.
                if (this.cbFilial.SelectedValue.ToString() != "000000")
                {
                    empresa = BelvebexConecta.Default.CodigoEmpresa;
                    filial = int.Parse(this.cbFilial.SelectedValue.ToString().Substring(3, 3));
                    if (empresa != 0)
                    {
                        sqlFiltro = sqlFiltro + " and a.filial = " + filial;
                    }
                }
                else
                {
                    sqlFiltro = sqlFiltro + " and a.filial in ( select b.filial from sist_empresa_usuario a,  sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " +
                           BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + BelvebexConecta.Default.CodigoEmpresa + ")";
                }
            }
            catch
            {
            }


            //**********  TIPO DO TITULO
            try
            {
                // -1 means any title type.
                if (this.cbTipoTitulo.SelectedValue.ToString() != "-1")
                {
                    sqlFiltro = sqlFiltro + " and a.tipo_titulo = " + this.cbTipoTitulo.SelectedValue.ToString();
                }
            }
            catch
            {
            }

            //**********  SERIE
            if (this.TxtFiltroSerie.Text.Length > 0)
            {
                // The series goes through SqlNumero, so non-numeric text becomes null and matches
                // nothing.
                sqlFiltro = sqlFiltro + " and a.serie = " + SqlNumero(this.TxtFiltroSerie.Text);
            }

            // When document or amount filters are set, the user is asked whether to use them
            // alone. Answering No also applies the situation, condition, supplier and date
            // filters.
            if (consultaPadrao)
            {
                DialogResult result;
                result = DialogResult.No;
                result = MessageBox.Show("Usar somente filtro por documento ou valor? ", "Filtros", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (result == DialogResult.No)
                {
                    consultaPadrao = false;
                }
            }

            // A typed title always counts as a document search, overriding a No answer, so the
            // filters below are skipped.
            if (TxtFiltroTitulo.Text.Length > 0)
            {
                consultaPadrao = true;
            }

            if (consultaPadrao == false)
            {
                try
                {
                    // For situation codes, 0 or above filters on that code, -2 keeps 0 and 11, and
                    // -3 excludes 20; any other negative value adds nothing.
                    if (Convert.ToInt32(this.cbSituacao.SelectedValue.ToString()) >= 0)
                    {
                        sqlFiltro = sqlFiltro + " and a.situacao = " + this.cbSituacao.SelectedValue;
                    }
                    if (Convert.ToInt32(this.cbSituacao.SelectedValue.ToString()) == -2)
                    {
                        sqlFiltro = sqlFiltro + " and a.situacao in (0, 11)";
                    }
                    if (Convert.ToInt32(this.cbSituacao.SelectedValue.ToString()) == -3)
                    {
                        sqlFiltro = sqlFiltro + " and a.situacao not in (20)";
                    }

                }
                catch
                {
                }

                //**********  CONDICAO DE PAGTO
                try
                {
                    if (Convert.ToInt32(this.cbCondicao.SelectedValue.ToString()) >= 0)
                    {
                        sqlFiltro = sqlFiltro + " and a.condicao_pagto = " + this.cbCondicao.SelectedValue;
                    }
                }
                catch
                {
                }

                //**********  BUSCAR PARTE NOME
                try
                {
                    // A name fragment searches both nome and nome_fantasia, and it replaces the
                    // supplier combo filter.
                    if (TxtParteNome.Text.Length > 0)
                    {
                        sqlFiltro = sqlFiltro + " and ((upper(f.nome) like('%" + SqlTexto(TxtParteNome.Text.ToUpper()) + "%')) or (upper(f.nome_fantasia) like('%" + SqlTexto(TxtParteNome.Text.ToUpper()) + "%')))";
                    }
                    else
                    {                         //**********  FORNECEDOR
                        if (Convert.ToInt32(this.cbFornecedor.SelectedValue.ToString()) >= 0)
                        {
                            sqlFiltro = sqlFiltro + " and a.fornecedor = " + this.cbFornecedor.SelectedValue;
                        }
                    }
                }
                catch
                {
                }

                //**********  FILTRO DATA


                if (this.EscolhaVencto.Checked)
                {
                    // Only one date range applies, checked in the order due date, issue date,
                    // write-off date. The dates are sent as text in the machine's short date
                    // format, so the database session must read that same format.
                    sqlFiltro = sqlFiltro + " and trunc(a.vencto) between '" + VenctoInicial.Value.ToShortDateString() + "' and '" + VenctoFinal.Value.ToShortDateString() + "'";
                }
                else if (this.EscolhaEmissao.Checked)
                {
                    sqlFiltro = sqlFiltro + " and trunc(a.emissao) between '" + EmissaoInicial.Value.ToShortDateString() + "' and '" + EmissaoFinal.Value.ToShortDateString() + "'";
                }
                else if (this.EscolhaBaixa.Checked)
                {
                    try
                    {
                        // Keeps titles that have at least one payment whose write-off date falls
                        // in the range.
                        sqlFiltro = sqlFiltro + 
                            " and exists (select 1 from cpag_titulo_pagto " +
                            " where cpag_titulo_pagto.empresa = a.empresa " + 
                            " and cpag_titulo_pagto.filial = a.filial " +
                            " and cpag_titulo_pagto.titulo = a.titulo "+
                            "	and trunc(cpag_titulo_pagto.data_baixa) between '" + BaixaInicial.Value.ToShortDateString() + "' and '" + BaixaFinal.Value.ToShortDateString() + "')";                  
                    }
                    catch
                    {
                    }
                }
    
            }

            //**********  GERAL
            if (txtContaCusto.Text.Length > 0)
            {
                try
                {
                    // Prefix match on the cost account: the result of f_sist_tira_char on the
                    // typed text, followed by a wildcard. This filter applies even in a
                    // document-only search.
                    sqlFiltro = sqlFiltro + " and exists (select 1 from cpag_titulo_conta_custo" +
                        " where cpag_titulo_conta_custo.empresa = a.empresa " +
                        " and cpag_titulo_conta_custo.filial = a.filial " +
                        " and cpag_titulo_conta_custo.titulo = a.titulo " +
                        " and cpag_titulo_conta_custo.conta_custo like f_sist_tira_char('" + SqlTexto(this.txtContaCusto.Text) + "')||'%' )";
                }
                catch
                {
                }
            }

            // Other handlers read grid cells at these positions: 0 filial, 1 titulo, 2 situacao, 7
            // fornecedor, 8 valor, 13 nota_fiscal, 16 aviso, 17 titulo_padrao, 52 lote_cancto, 86
            // empresa, 91 credito. Inserting a column shifts every later position. valor and saldo
            // are multiplied by F_SIST_MOEDA_VALOR for the currency on the issue date, while
            // valor_moeda and saldo_moeda keep the raw amounts. The outer joins keep titles that
            // lack a situation, account, area, type or supplier match.
            this.sqlTitulo = "select a.filial, a.titulo, a.situacao, a.emissao, a.vencto, a.data_custo, a.data_contabil, a.fornecedor, " +
                                " a.valor * F_SIST_MOEDA_VALOR( a.moeda, a.emissao) valor, a.saldo * F_SIST_MOEDA_VALOR( a.moeda, a.emissao) saldo, " +

                                // 10
                                " b.nome||' ('||a.situacao||')' situacao_titulo, " +
                                " a.cobranca, a.total_nota, a.nota_fiscal, " +
                                " a.ordem_compra, a.moeda, a.aviso, a.titulo_padrao, " +
                                " e.nome||' ('||a.tipo_titulo||')' desc_tipo_titulo, " +

                                " a.condicao_pagto, " +
                                " a.conta_banco, a.obs, a.imagem, a.bordero, a.emissao_bordero, " +
                                " a.banco, a.num_titulo_banco, a.motivo_cancto, " +
                                " to_char(a.data_cancto, 'dd/mm/yyyy') data_cancto, a.nr_documento, f_sist_nome_usuario(a.login) desc_usuario, a.favorecido, " +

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
                                " (select nvl(sum(nvl(z.saldo,0)),0) from cpag_credito z " +
                                " where z.empresa = a.empresa " +
                                " and   z.filial  = a.filial " +
                                " and   z.fornecedor = a.fornecedor) credito, a.valor valor_moeda, a.saldo saldo_moeda " +

                                " from cpag_titulo a, crec_titulo_situacao b, cont_plano_contas c, cont_area_funcional d, cpag_titulo_tipo e, sist_correntista f " +
                                " where a.situacao = b.codigo(+) " +
                                " and a.empresa = c.empresa(+) " +
                                " and a.conta_contabil = c.codigo(+) " +
                                " and a.empresa = d.empresa(+) " +
                                " and a.area_funcional = d.area_funcional(+) " +
                                " and a.tipo_titulo = e.codigo(+) " +
                                " and a.fornecedor = f.codigo(+) " +
                                " and a.empresa = " + BelvebexConecta.Default.CodigoEmpresa + sqlFiltro + " order by a.vencto";

            try
            {
                // If the query fails, only a generic message about the filters is shown, and
                // Totaliza still runs on whatever Titulos holds.
                adapterTitulos = SControle.SQL_CONSULTA (Sessao, sqlTitulo);
                adapterTitulos.Fill(ds, "Titulos");
            }
            catch
            {
                MessageBox.Show("Favor verificar os filtros informados!");
            }

            Totaliza();
        }

        /// <summary>
        /// Sums valor and saldo of Titulos into the two total boxes, formatted as currency for the
        /// current culture. These are the converted amounts, not valor_moeda. With no rows, Compute
        /// returns DBNull and the total shows zero.
        /// </summary>
        private void Totaliza()
        {
            TxtTotValor.ReadOnly = false;
            TxtTotSaldo.ReadOnly = false;

            object sumObject;
            sumObject = ds.Tables["Titulos"].Compute("Sum(Valor)", "");
            double sum = 0;

            if (sumObject != System.DBNull.Value)
            {
                sum = System.Convert.ToDouble(sumObject);
            }

            TxtTotValor.Text = sum.ToString("c");

            sumObject = ds.Tables["Titulos"].Compute("Sum(saldo)", "");
            sum = 0;

            if (sumObject != System.DBNull.Value)
            {
                sum = System.Convert.ToDouble(sumObject);
            }

            TxtTotSaldo.Text = sum.ToString("c");

            sumObject = ds.Tables["Titulos"].Compute("Sum(total_nota)", "");
            sum = 0;

            if (sumObject != System.DBNull.Value)
            {
                sum = System.Convert.ToDouble(sumObject);
            }

            TxtTotValor.ReadOnly = true;
            TxtTotSaldo.ReadOnly = true;
        }

        /// <summary>
        /// Clears and reloads the five detail tables for the title. A Clear that throws skips the
        /// remaining clears. _empresa and _filial come from the current row (positions 86 and 0)
        /// and stay unchanged if unreadable. They feed every query here and the payment-form
        /// printout.
        /// </summary>
        private void PreenchePagtosTitulo(string filial, string titulo)
        {

            try
            {
                ds.Tables["TitulosPagto"].Clear();
                ds.Tables["TitulosMovto"].Clear();
                ds.Tables["TitulosCheque"].Clear();
                ds.Tables["RateioContabil"].Clear();
                ds.Tables["cpag_titulo_conta_custo"].Clear();
            }
            catch
            {
            }
            try
            {

                _empresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
                _filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
            }
            catch
            {
            }

            // The title is escaped once here and reused in every detail query.
            string tituloSql = SqlTexto(titulo);

            //**********  PAGTOS PARA TITULO
            string sqlPagtos = "select 'Estornar' Estornar_pagto, a.data_baixa, a.data_sistema, " +
                                 " a.valor_pago, a.juros, a.descontos, (a.despesas + a.valor_cartorio) despesas, a.multa, " +
                                 " a.valor_pago + a.juros + a.despesas + a.multa + a.valor_cartorio - a.descontos valor_total, " +
                                 " b.descricao||' ('||a.tipo_baixa||')' desc_tipo_baixa, " +
                                 " a.historico, a.filial_conta, c.nome||' ('||a.conta||')' conta, a.credito,  " +
                                 " f_sist_nome_usuario(a.login) desc_usuario, " +
                                 " a.titulo_permuta, a.filial_lote, a.lote_contabil, a.lote_baixa, a.tipo_baixa " +
                                 " from cpag_titulo_pagto a, crec_tipo_baixa b, cont_conta_banco c " +
                                 " where a.titulo = '" + tituloSql + "' " +
                                 " and a.tipo_baixa = b.codigo(+) " +
                                 " and a.empresa = " + this._empresa + " and a.filial = " + this._filial + " and a.empresa = c.empresa " +
                                 " and a.filial_conta = c.filial " +
                                 " and a.conta = c.codigo " +
                                 " order by a.data_baixa";

            // Payments join cont_conta_banco without an outer join, so only payments with a
            // matching bank account appear. valor_total is paid + interest + expenses + fine +
            // notary fee - discounts, e.g. 100 + 2 + 1 + 0 + 0 - 3 = 100. Each detail load fails
            // on its own: its error is shown, and the next load still runs.
            try
            {
                adapterPagto = SControle.SQL_CONSULTA(Sessao, sqlPagtos);
                adapterPagto.Fill(ds, "TitulosPagto");
            }
            catch (Exception Erro)
            {
                MessageBox.Show(Erro.ToString());
            }

            //**********  MOVTOS PARA TITULO
            string sqlMovtos = "select to_char(a.data, 'dd/mm/yyyy HH24:MI:SS') data, F_SIST_NOME_USUARIO(a.login) desc_usuario, a.movto " +
                                 " from cpag_Titulo_movto a " +
                                 " where a.empresa = " + this._empresa +
                                 " and a.filial = " + this._filial +
                                 " and a.titulo = '" + tituloSql + "' " + "order by a.data desc";

            try
            {
                // Movements are ordered newest first, and the date is shown with seconds.
                adapterPagto = SControle.SQL_CONSULTA(Sessao, sqlMovtos);
                adapterPagto.Fill(ds, "TitulosMovto");
            }
            catch (Exception Erro)
            {
                MessageBox.Show(Erro.ToString());
            }

            //**********  CHEQUE PARA TITULO
            string sqlCheck = "select a.codigo_cheque, b.cheque, b.banco, b.agencia, " +
                                " b.conta, b.vencto, b.valor, b.correntista " +
                                " from crec_cheque_titulo_pago a, crec_cheque b " +
                                " where a.empresa = b.empresa " +
                                " and a.filial = b.filial " +
                                " and a.codigo_cheque = b.codigo " +
                                " and a.empresa = " + this._empresa +
                                " and a.filial_titulo = " + this._filial +
                                " and a.titulo = '" + tituloSql + "' " +
                                " order by a.titulo";

            try
            {
                // Checks are matched through the title's branch (filial_titulo), not the check's
                // own branch.
                adapterPagto = SControle.SQL_CONSULTA(Sessao, sqlCheck);
                adapterPagto.Fill(ds, "TitulosCheque");
            }
            catch (Exception Erro)
            {
                MessageBox.Show(Erro.ToString());
            }

            //**********  RATEIO CONTABIL
            string sqlRateio = "select a.conta_contabil, a.conta_custo, a.valor_custo " +
                                 " from cpag_titulo_custo_contabil a " +
                                 " where a.empresa = " + this._empresa +
                                 " and a.filial = " + this._filial +
                                 " and a.titulo = '" + tituloSql + "' " +
                                 " order by a.conta_contabil";

            try
            {
                adapterPagto = SControle.SQL_CONSULTA(Sessao, sqlRateio);
                adapterPagto.Fill(ds, "RateioContabil");
            }
            catch (Exception Erro)
            {
                MessageBox.Show(Erro.ToString());
            }

            // Each cost-account share is the title's value times its percentage, rounded to cents;
            // a 1000 title at 25 percent gives 250.00.
            string sqlConta = "select round(b.valor * (a.percentual / 100),2) valor, a.percentual, a.conta_custo, " +
                 " a.conta_custo old_conta_custo, a.empresa, a.filial, a.titulo_padrao, a.titulo, " +
                 " a.login, decode(c.nome_usuario,null,c.login,c.nome_usuario) desc_login " +
                 " from cpag_titulo_conta_custo a, cpag_titulo b, sist_usuario c " +
                 " where a.empresa = " + this._empresa +
                 " and a.filial = " + this._filial +
                 " and a.titulo = '" + tituloSql + "' " +
                 " and a.empresa = b.empresa " +
                 " and a.filial = b.filial " +
                 " and a.titulo = b.titulo " +
                 " and a.login = c.codigo(+) " +
                 " order by a.conta_custo";

            try
            {
                adapterContaCusto = SControle.SQL_CONSULTA(Sessao, sqlConta);
                adapterContaCusto.Fill(ds, "cpag_titulo_conta_custo");
            }
            catch (Exception Erro)
            {
                MessageBox.Show(Erro.ToString());
            }

            // tituloConsultado is set to the title whose details were just loaded, before
            // ValoresTotais runs.
            tituloConsultado = titulo;

            ValoresTotais();

        }

        /// <summary>
        /// valorTitulo and VerificaGravacao run while the grid still holds the previous rows. The
        /// new search then fills Titulos, and MostrarPagtos loads the details of the row that is
        /// current afterwards. BtCancelar_Click and BtReativar_Click call this handler with null
        /// arguments, which it doesn't use.
        /// </summary>
        private void BtConsultar_Click(object sender, EventArgs e)
        {
            AlimentaDropDown();

            try
            {
                valorTitulo = Convert.ToDouble(c1TDBGridTitulos[c1TDBGridTitulos.Row, 8].ToString());
            }
            catch
            {
                valorTitulo = 0;
            }

            VerificaGravacao();

            try
            {
                ds.Tables["Titulos"].Clear();
            }
            catch
            {
            }
            PreencheTitulo(TxtFiltroTitulo.Text);

            MostrarPagtos();

        }

        private void c1TDBGridTitulos_RowColChange(object sender, C1.Win.C1TrueDBGrid.RowColChangeEventArgs e)
        {
            // VerificaAlteracaoCustos runs before MostrarPagtos reloads the detail tables for the
            // newly selected row.
            VerificaAlteracaoCustos();
            MostrarPagtos();
        }
    }
}
