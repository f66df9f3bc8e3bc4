/*
 * Sets up the payables title consultation form when it loads. It reads the connection string and
 * session, and sets the due, issue and settlement date ranges to the current month. It fills the
 * filter combos from Oracle queries, most of which add a sentinel "all" row, then builds six
 * TrueDBGrid grids with Classe.CriaGrade and binds them to named tables in ds. The main Titulos
 * table is loaded first, for a title passed in through BelvebexConecta.Default.tituloPagarConsulta
 * or for the placeholder "-1nao", because the column captions, widths, formats and text-box
 * bindings that follow look up columns of that table by name. Event handlers are attached only
 * after all of this, and MostrarPagtos and ValoresTotais run last.
 */
using System;
using System.Windows.Forms;
using C1.Win.C1TrueDBGrid;
using System.Data.OracleClient;

namespace Belvebex
{
    public partial class FormConsultaTituloPagar : Form
    {
        /// <summary>
        /// Load handler for the form. The order of steps matters: each grid is created and bound
        /// before any of its columns are referenced, and events are wired at the end.
        /// </summary>
        private void FormConsultaTituloPagar_Load(object sender, EventArgs e)
        {
            // Reload runs before StringConexao is read, so the value copied is the one Reload
            // leaves in place.
            Belvebex.Default.Reload();
            // If reading the connection string fails, StringConexao keeps its previous value and
            // loading carries on.
            try
            {
                StringConexao = Belvebex.Default.StringConexao;
            }
            catch
            {
            }
            // The form and Classe are given the same session object, so queries made through
            // either one run on that session.
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = BelvebexConecta.Default.Sessao;

            DateTime data_inicial;
            DateTime data_final;
            // First day of the current month, built from its year, month and day parts, so it is
            // the same whatever order the current culture uses for day and month.
            data_inicial = new DateTime(DateTime.Now.Year, DateTime.Now.Month, 1);

            // Adding one month to day 1 and stepping back one day gives the month's last day
            // whatever its length. For example, February in a leap year ends on the 29th and April
            // ends on the 30th.
            data_final = data_inicial.AddMonths(1).AddDays(-1);

            // All three date ranges get the same default span of the whole current month.
            VenctoInicial.Value = data_inicial;
            VenctoFinal.Value = data_final;

            EmissaoInicial.Value = data_inicial;
            EmissaoFinal.Value = data_final;

            BaixaInicial.Value = data_inicial;
            BaixaFinal.Value = data_final;

            // preenche a combo de situação do titulo
            ComboBelvebex.ComboSituacaoTitulo(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbSituacao,
                true);
            // Preselects the item whose value is 0 in the situation combo right after it is
            // filled.
            cbSituacao.SelectedValue = 0;

            // preenche a combo de condições de pagamento
            ComboBelvebex.ComboComlCondicoesPagto(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCondicao,
                true);

            // preenche a combo de empresas/filiais
            string comando;
            // The key is empresa and filial, each left-padded to three digits and joined. For
            // example, empresa 1 and filial 12 give "001012". Only pairs linked to the current
            // user in sist_empresa_usuario and belonging to the current company are listed. Both
            // codes are spliced into the SQL text as plain numbers.
            comando = "select to_char(lpad(b.empresa,3,'0')||lpad(b.filial,3,'0')) codigo_empresa, " +
                      " b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa " +
                      "from sist_empresa_usuario a, " +
                      " sist_empresa b " +
                      "where a.empresa = b.empresa " +
                      "and a.filial = b.filial " +
                      "and a.usuario = " + BelvebexConecta.Default.CodigoUsuario +
                      " and b.empresa = " + BelvebexConecta.Default.CodigoEmpresa;
            // Adds a "Todas" row with key "000000" as the all-branches choice. It uses the same
            // six-character text form as the real keys.
            comando = comando + " union all select '000000' codigo_empresa, 'Todas' nome_empresa from dual ";
            // Sorting by column 2 orders rows by display name, so "Todas" takes its alphabetical
            // place among the branches instead of being forced to the top.
            comando = comando + " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbFilial, "codigo_empresa", "nome_empresa", comando);
            // Set as a string because codigo_empresa comes back as text from to_char.
            cbFilial.SelectedValue = "000000";

            // preenche a combo tipos de titulos
            comando = "select codigo, nome||' - '||codigo nome from cpag_titulo_tipo ";
            comando = comando + " union all select -1 codigo, 'Todos' nome from dual ";
            comando = comando + " order by 2 ";
            // The combo's value is the numeric codigo and its text is the name followed by the
            // code.
            Belvebex.Default.PreencherC1Combo(cbTipoTitulo, "codigo", "nome", comando);
            cbTipoTitulo.SelectedValue = "-1";

            // preenche a combo de contas de custos
            comando = "select codigo, titulo||' - '||codigo nome from cust_plano_contas where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and receita_despesa = 'D' ";
            // Only expense accounts (receita_despesa = 'D') of the current company are listed,
            // plus a -1 "TODAS" row.
            comando = comando + " union all select -1 codigo, 'TODAS' nome from dual ";
            // Sorting by name and then by code gives a stable order when two accounts share a
            // title.
            comando = comando + " order by 2, 1 ";
            Belvebex.Default.PreencherC1Combo(cbContaCusto, "codigo", "nome", comando);
            cbContaCusto.SelectedValue = "-1";

            // preenche a combo de grupo de empresas
            comando = "select codigo, descricao " +
                      " from sist_grupo_empresa " +
                      " where empresa = " + BelvebexConecta.Default.CodigoEmpresa +
                      " and filial = " + BelvebexConecta.Default.CodigoFilial +
                      " union all " +
                      " select -1, 'Todos' descricao from dual " +
                      " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbGrupoEmpresas, "codigo", "descricao", comando);
            cbGrupoEmpresas.SelectedValue = "-1";

            // preenche a combo de rateios
            try
            {
                // Unlike the other filters, the rateio combo gets no "all" row, so it shows only
                // the expense rateios of the current company.
                comando = " select codigo, descricao " +
                          " from cust_rateio " +
                          " where empresa = " + BelvebexConecta.Default.CodigoEmpresa + 
                          " and receita_despesa = 'D'";
                Belvebex.Default.PreencherC1Combo(cbRateioCusto, "codigo", "descricao", comando);
            }
            catch
            {
                // Any failure in the rateio query shows this message.
                MessageBox.Show("Tabela cust_rateio não existe em sua base de dados. Por favor contacte o suporte Belvebex");
                // Returning here ends Load early. None of the grids, bindings or event handlers
                // below get set up.
                return;
            }

            // The main grid is created here and placed in its panel before any data source is
            // assigned to it.
            c1TDBGridTitulos = Classe.CriaGrade(MeuEstilo);
            painelTitulos.Controls.Add(c1TDBGridTitulos);

            // A non-empty tituloPagarConsulta makes the form open already showing that title. An
            // empty one opens it with the placeholder load instead.
            if (BelvebexConecta.Default.tituloPagarConsulta.Length > 0)
            {
                TxtFiltroTitulo.Text = BelvebexConecta.Default.tituloPagarConsulta;
                try
                {
                    // Rebuilds the six-digit branch key in the same form as codigo_empresa. For
                    // example, empresa 1 and filial 3 give "001003". If setting it fails, the
                    // filter stays on "000000".
                    cbFilial.SelectedValue = BelvebexConecta.Default.empresaConsulta.ToString().PadLeft(3, '0') +
                                             BelvebexConecta.Default.filialConsulta.ToString().PadLeft(3, '0');
                }
                catch
                {
                }
                // Loads the requested title into the Titulos table before the grid is bound to it.
                PreencheTitulo(BelvebexConecta.Default.tituloPagarConsulta);
                // The handed-over values are cleared once used, so the next load of this form
                // finds an empty title and takes the else branch.
                BelvebexConecta.Default.tituloPagarConsulta = "";
                BelvebexConecta.Default.empresaConsulta = 0;
                BelvebexConecta.Default.filialConsulta = 0;
                c1TDBGridTitulos.DataSource = ds.Tables["Titulos"];
                NavTitulos.DataSource = ds.Tables["Titulos"];
                // AlimentaDropDown is called only when a specific title was requested.
                AlimentaDropDown();
            }
            else
            {
                // With no requested title, the "-1nao" argument still creates the Titulos table.
                // The column setup below needs that table's columns to exist.
                PreencheTitulo("-1nao");
                c1TDBGridTitulos.DataSource = ds.Tables["Titulos"];
                NavTitulos.DataSource = ds.Tables["Titulos"];
            }
            // Applies to both branches: rows of the main grid cannot be added or deleted from the
            // grid, while cells outside the locked columns stay editable.
            c1TDBGridTitulos.AllowAddNew = false;
            c1TDBGridTitulos.AllowDelete = false;
            // TrueDBGrid raises FetchCellStyle only for display columns whose FetchStyle is true.
            // Here that is just the column at position 8, chosen by position rather than by name.
            c1TDBGridTitulos.FetchCellStyle += new FetchCellStyleEventHandler(c1TDBGridTitulos_FetchCellStyle);
            c1TDBGridTitulos.Splits[0].DisplayColumns[8].FetchStyle = true;
            // edita os dados da grade
            c1TDBGridTitulos.Columns["filial"].Caption = "Filial";
            c1TDBGridTitulos.Columns["titulo"].Caption = "Título";
            c1TDBGridTitulos.Columns["emissao"].Caption = "Emissão";
            c1TDBGridTitulos.Columns["vencto"].Caption = "Vencto";
            c1TDBGridTitulos.Columns["banco"].Caption = "Banco";
            c1TDBGridTitulos.Columns["data_custo"].Caption = "Data custo";
            c1TDBGridTitulos.Columns["data_contabil"].Caption = "Data contábil";
            c1TDBGridTitulos.Columns["situacao_titulo"].Caption = "Situação";
            c1TDBGridTitulos.Columns["cobranca"].Caption = "Cobrança";
            c1TDBGridTitulos.Columns["total_nota"].Caption = "Total nota";
            c1TDBGridTitulos.Columns["nota_fiscal"].Caption = "Nota fiscal";
            c1TDBGridTitulos.Columns["ordem_compra"].Caption = "Ordem compra";
            c1TDBGridTitulos.Columns["aviso"].Caption = "Aviso";
            c1TDBGridTitulos.Columns["moeda"].Caption = "Moeda";
            c1TDBGridTitulos.Columns["valor"].Caption = "Valor R$";
            c1TDBGridTitulos.Columns["saldo"].Caption = "Saldo R$";
            c1TDBGridTitulos.Columns["titulo_padrao"].Caption = "Título padrão";
            c1TDBGridTitulos.Columns["desc_tipo_titulo"].Caption = "Tipo título";
            c1TDBGridTitulos.Columns["condicao_pagto"].Caption = "Condição pagto";
            c1TDBGridTitulos.Columns["conta_banco"].Caption = "Conta bancária";
            c1TDBGridTitulos.Columns["nr_documento"].Caption = "Documento";
            c1TDBGridTitulos.Columns["desc_usuario"].Caption = "Usuário";
            c1TDBGridTitulos.Columns["favorecido"].Caption = "Favorecido";
            c1TDBGridTitulos.Columns["fornecedor"].Caption = "Fornecedor";
            c1TDBGridTitulos.Columns["data_sistema"].Caption = "Dt.Sistema";
            c1TDBGridTitulos.Columns["desc_usuario_alteracao"].Caption = "Usuário alteração";
            c1TDBGridTitulos.Columns["valor_multa"].Caption = "Valor multa";
            c1TDBGridTitulos.Columns["valor_juros"].Caption = "Valor juros";
            c1TDBGridTitulos.Columns["valor_despesas"].Caption = "Valor despesas";
            c1TDBGridTitulos.Columns["valor_cartorio"].Caption = "Valor cartório";
            c1TDBGridTitulos.Columns["valor_desconto"].Caption = "Valor desconto";
            c1TDBGridTitulos.Columns["autorizacao"].Caption = "Autorização";
            c1TDBGridTitulos.Columns["credito"].Caption = "Créditos";
            c1TDBGridTitulos.Columns["valor_moeda"].Caption = "Valor Moeda";
            c1TDBGridTitulos.Columns["saldo_moeda"].Caption = "Saldo Moeda";
            c1TDBGridTitulos.Columns["codigo_barras"].Caption = "Código de Barras";

            // Cols is reused for each grid in turn and is reassigned before every grid's
            // display-column setup.
            Cols = c1TDBGridTitulos.Splits[0].DisplayColumns;
            // Hidden columns such as obs, motivo_cancto, data_cancto and the tax account fields
            // stay in the table. Several of them are shown through the text boxes bound further
            // down.
            Cols["obs"].Visible = false;
            Cols["imagem"].Visible = false;
            Cols["bordero"].Visible = false;
            Cols["emissao_bordero"].Visible = false;
            Cols["num_titulo_banco"].Visible = false;
            Cols["motivo_cancto"].Visible = false;
            Cols["data_cancto"].Visible = false;
            Cols["calcula_ir"].Visible = false;
            Cols["retem_iss"].Visible = false;
            Cols["calcula_pis"].Visible = false;
            Cols["calcula_cofins"].Visible = false;
            Cols["calcula_csll"].Visible = false;
            Cols["valor_irrf"].Visible = false;
            Cols["valor_pis"].Visible = false;
            Cols["valor_cofins"].Visible = false;
            Cols["valor_csll"].Visible = false;
            Cols["valor_iss"].Visible = false;
            Cols["credito_pis"].Visible = false;
            Cols["credito_cofins"].Visible = false;
            Cols["credito_csll"].Visible = false;
            Cols["credito_irrf"].Visible = false;
            Cols["credito_iss"].Visible = false;
            Cols["credito_ipi"].Visible = false;
            Cols["credito_icms"].Visible = false;
            Cols["escrita_fiscal"].Visible = false;
            Cols["retencao_inss"].Visible = false;
            Cols["lote_contabil"].Visible = false;
            Cols["lote_cancto"].Visible = false;
            Cols["filial_lote"].Visible = false;
            Cols["filial_conta"].Visible = false;
            Cols["filial_bordero"].Visible = false;
            Cols["conta_contabil"].Visible = false;
            Cols["valor_icms"].Visible = false;
            Cols["ccontabil_inss"].Visible = false;
            Cols["ccontabil_irrf"].Visible = false;
            Cols["ccontabil_iss"].Visible = false;
            Cols["ccusto_inss"].Visible = false;
            Cols["ccusto_irrf"].Visible = false;
            Cols["ccusto_iss"].Visible = false;
            Cols["af_irrf"].Visible = false;
            Cols["af_iss"].Visible = false;
            Cols["ccontabil_pis"].Visible = false;
            Cols["ccontabil_cofins"].Visible = false;
            Cols["ccontabil_csll"].Visible = false;
            Cols["ccusto_pis"].Visible = false;
            Cols["ccusto_cofins"].Visible = false;
            Cols["ccusto_csll"].Visible = false;
            Cols["af_pis"].Visible = false;
            Cols["af_cofins"].Visible = false;
            Cols["af_csll"].Visible = false;
            Cols["af_inss"].Visible = false;
            Cols["pis_cofins_csll"].Visible = false;
            Cols["situacao"].Visible = false;
            Cols["empresa"].Visible = false;
            Cols["desc_conta_contabil"].Visible = false;
            Cols["area_funcional"].Visible = false;
            Cols["desc_area_funcional"].Visible = false;
            Cols["base_impostos"].Visible = false;

            // Widths are in pixels and apply to the first split only.
            Cols["titulo"].Width = 90;
            Cols["emissao"].Width = 70;
            Cols["vencto"].Width = 70;
            Cols["data_custo"].Width = 70;
            Cols["data_contabil"].Width = 70;
            Cols["conta_contabil"].Width = 70;
            Cols["total_nota"].Width = 100;
            Cols["nota_fiscal"].Width = 100;
            Cols["ordem_compra"].Width = 80;
            Cols["moeda"].Width = 50;
            Cols["aviso"].Width = 70;
            Cols["valor"].Width = 100;
            Cols["saldo"].Width = 100;
            Cols["titulo_padrao"].Width = 70;
            Cols["nr_documento"].Width = 100;
            Cols["desc_usuario"].Width = 80;
            Cols["favorecido"].Width = 120;
            Cols["fornecedor"].Width = 200;
            Cols["desc_tipo_titulo"].Width = 100;
            Cols["data_sistema"].Width = 80;
            Cols["valor_multa"].Width = 80;
            Cols["valor_juros"].Width = 80;
            Cols["valor_despesas"].Width = 90;
            Cols["valor_cartorio"].Width = 90;
            Cols["valor_desconto"].Width = 90;
            Cols["filial"].Width = 60;
            Cols["banco"].Width = 120;
            Cols["codigo_barras"].Width = 300;
            // The format groups thousands and always shows two decimals, so 1234.5 displays as
            // 1,234.50. The separators follow the current culture.
            c1TDBGridTitulos.Columns["total_nota"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulos.Columns["valor"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulos.Columns["saldo"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulos.Columns["valor_multa"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulos.Columns["valor_juros"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulos.Columns["valor_despesas"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulos.Columns["valor_cartorio"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulos.Columns["valor_desconto"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulos.Columns["credito"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulos.Columns["valor_moeda"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulos.Columns["saldo_moeda"].NumberFormat = "##,###,###,##0.00";
            // Locked columns are display-only. Edits to the other columns reach
            // c1TDBGridTitulos_AfterColUpdate, which is wired near the end.
            Cols["filial"].Locked = true;
            Cols["titulo"].Locked = true;
            Cols["situacao_titulo"].Locked = true;
            Cols["ordem_compra"].Locked = true;
            Cols["aviso"].Locked = true;
            Cols["saldo"].Locked = true;
            Cols["titulo_padrao"].Locked = true;
            Cols["desc_usuario"].Locked = true;
            Cols["data_sistema"].Locked = true;
            Cols["desc_usuario_alteracao"].Locked = true;
            Cols["credito"].Locked = true;
            Cols["valor_moeda"].Locked = true;
            Cols["saldo_moeda"].Locked = true;
            // Text columns are left-aligned in both the cells and the headers.
            Cols["fornecedor"].Style.HorizontalAlignment = AlignHorzEnum.Near;
            Cols["banco"].Style.HorizontalAlignment = AlignHorzEnum.Near;
            Cols["fornecedor"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;
            Cols["banco"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;
            // faz o bind dos campos do tipo memo que não aparecem na grade
            cm = (CurrencyManager)BindingContext[ds.Tables["Titulos"]];
            // Binds text fields that are hidden in the grid, so they appear beside it for the
            // current row.
            TxtObs.DataBindings.Add("Text", ds.Tables["Titulos"], "obs");
            TxtMotivoCancto.DataBindings.Add("Text", ds.Tables["Titulos"], "motivo_cancto");
            TxtDataCancto.DataBindings.Add("Text", ds.Tables["Titulos"], "data_cancto");
            // If one of these bindings fails, the rest of the block is skipped but loading
            // continues. Bindings added before the failure remain in place.
            try
            {
                TxtAreaFuncional.DataBindings.Add("Text", ds.Tables["Titulos"], "area_funcional");
                TxtBaseImpostos.DataBindings.Add("Text", ds.Tables["Titulos"], "base_impostos");
                TxtContaAreaFuncional.DataBindings.Add("Text", ds.Tables["Titulos"], "conta_contabil");
                TxtDescAreaFuncional.DataBindings.Add("Text", ds.Tables["Titulos"], "desc_area_funcional");
                TxtDescContaAreaFuncional.DataBindings.Add("Text", ds.Tables["Titulos"], "desc_conta_contabil");
                TxtLoteAreaFuncional.DataBindings.Add("Text", ds.Tables["Titulos"], "lote_contabil");
                TxtCContabilCOFINS.DataBindings.Add("Text", ds.Tables["Titulos"], "ccontabil_cofins");
                TxtCContabilCSLL.DataBindings.Add("Text", ds.Tables["Titulos"], "ccontabil_csll");
                TxtCContabilINSS.DataBindings.Add("Text", ds.Tables["Titulos"], "ccontabil_inss");
                TxtCContabilIRRF.DataBindings.Add("Text", ds.Tables["Titulos"], "ccontabil_irrf");
                TxtCContabilISS.DataBindings.Add("Text", ds.Tables["Titulos"], "ccontabil_iss");
                TxtCContabilPIS.DataBindings.Add("Text", ds.Tables["Titulos"], "ccontabil_pis");
                TxtCCustoCOFINS.DataBindings.Add("Text", ds.Tables["Titulos"], "ccusto_cofins");
                TxtCCustoCSLL.DataBindings.Add("Text", ds.Tables["Titulos"], "ccusto_csll");
                TxtCCustoINSS.DataBindings.Add("Text", ds.Tables["Titulos"], "ccusto_inss");
                TxtCCustoIRRF.DataBindings.Add("Text", ds.Tables["Titulos"], "ccusto_irrf");
                TxtCCustoISS.DataBindings.Add("Text", ds.Tables["Titulos"], "ccusto_iss");
                TxtCCustoPIS.DataBindings.Add("Text", ds.Tables["Titulos"], "ccusto_pis");
                // The four tax combos are bound by SelectedValue here, although their Sim/Não
                // items are only loaded by ComboSimNao further down.
                cbCalculaCOFINS.DataBindings.Add("SelectedValue", ds.Tables["Titulos"], "calcula_cofins");
                cbCalculaCSLL.DataBindings.Add("SelectedValue", ds.Tables["Titulos"], "calcula_csll");
                cbCalculaIR.DataBindings.Add("SelectedValue", ds.Tables["Titulos"], "calcula_ir");
                cbCalculaPIS.DataBindings.Add("SelectedValue", ds.Tables["Titulos"], "calcula_pis");
            }
            catch
            {
            }

            // cria a grade de baixas do titulos
            c1TDBGridTitulosPagto = Classe.CriaGrade(MeuEstilo);
            painelPagtos.Controls.Add(c1TDBGridTitulosPagto);
            // Called with the current branch and "1nao" so the TitulosPagto table exists before
            // SetDataBinding and before its columns are looked up by name.
            PreenchePagtosTitulo(BelvebexConecta.Default.CodigoFilial.ToString(), "1nao");
            c1TDBGridTitulosPagto.AllowAddNew = false;
            c1TDBGridTitulosPagto.AllowDelete = false;
            // The payments grid is read-only, but button cells still raise ButtonClick.
            c1TDBGridTitulosPagto.AllowUpdate = false;
            c1TDBGridTitulosPagto.SetDataBinding(ds, "TitulosPagto");
            //// edita as colunas
            c1TDBGridTitulosPagto.Columns["data_baixa"].Caption = "Dt.pagamento";
            c1TDBGridTitulosPagto.Columns["data_sistema"].Caption = "Dt.sistema";
            c1TDBGridTitulosPagto.Columns["desc_tipo_baixa"].Caption = "Tipo baixa";
            c1TDBGridTitulosPagto.Columns["valor_pago"].Caption = "Valor pago";
            c1TDBGridTitulosPagto.Columns["juros"].Caption = "Juros";
            c1TDBGridTitulosPagto.Columns["descontos"].Caption = "Desconto";
            c1TDBGridTitulosPagto.Columns["despesas"].Caption = "Despesas / Cartório";
            c1TDBGridTitulosPagto.Columns["multa"].Caption = "Multa";
            c1TDBGridTitulosPagto.Columns["historico"].Caption = "Histórico";
            c1TDBGridTitulosPagto.Columns["filial_conta"].Caption = "Filial conta";
            c1TDBGridTitulosPagto.Columns["conta"].Caption = "Conta";
            c1TDBGridTitulosPagto.Columns["credito"].Caption = "Crédito";
            c1TDBGridTitulosPagto.Columns["valor_total"].Caption = "Valor total";
            c1TDBGridTitulosPagto.Columns["desc_usuario"].Caption = "Usuário";
            c1TDBGridTitulosPagto.Columns["titulo_permuta"].Caption = "Título permuta";
            c1TDBGridTitulosPagto.Columns["filial_lote"].Caption = "Filial lote";
            c1TDBGridTitulosPagto.Columns["lote_contabil"].Caption = "Lote contábil";
            c1TDBGridTitulosPagto.Columns["lote_baixa"].Caption = "Lote baixa";
            // estornar_pagto is the column turned into a button further down.
            c1TDBGridTitulosPagto.Columns["estornar_pagto"].Caption = "Estornar";

            Cols = c1TDBGridTitulosPagto.Splits[0].DisplayColumns;
            Cols["data_baixa"].Width = 80;
            Cols["data_sistema"].Width = 80;
            Cols["desc_tipo_baixa"].Width = 180;
            Cols["valor_pago"].Width = 90;
            Cols["juros"].Width = 90;
            Cols["descontos"].Width = 90;
            Cols["despesas"].Width = 115;
            Cols["multa"].Width = 90;
            Cols["historico"].Width = 200;
            Cols["filial_conta"].Width = 70;
            Cols["conta"].Width = 180;
            Cols["credito"].Width = 90;
            Cols["valor_total"].Width = 90;
            Cols["desc_usuario"].Width = 90;
            Cols["titulo_permuta"].Width = 80;
            Cols["filial_lote"].Width = 70;
            Cols["lote_contabil"].Width = 90;
            Cols["lote_baixa"].Width = 80;
            Cols["estornar_pagto"].Width = 70;
            // Only the description of the settlement type is shown. The tipo_baixa code column
            // stays hidden in the table.
            Cols["tipo_baixa"].Visible = false;
            c1TDBGridTitulosPagto.Columns["valor_pago"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosPagto.Columns["juros"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosPagto.Columns["descontos"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosPagto.Columns["despesas"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosPagto.Columns["multa"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosPagto.Columns["credito"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosPagto.Columns["valor_total"].NumberFormat = "##,###,###,##0.00";
            // The estornar_pagto cells are drawn as buttons showing the cell text and are always
            // visible. Clicks go to c1TDBGridTitulosPagto_ButtonClick.
            c1TDBGridTitulosPagto.Splits[0].DisplayColumns["estornar_pagto"].Button = true;
            c1TDBGridTitulosPagto.Splits[0].DisplayColumns["estornar_pagto"].ButtonText = true;
            c1TDBGridTitulosPagto.Splits[0].DisplayColumns["estornar_pagto"].ButtonAlways = true;
            c1TDBGridTitulosPagto.Splits[0].DisplayColumns["estornar_pagto"].Style.HorizontalAlignment = AlignHorzEnum.Center;
            Cols["estornar_pagto"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;

            // cria a grade de movimentação
            c1TDBGridTitulosMovto = Classe.CriaGrade(MeuEstilo);
            PainelMovimentacao.Controls.Add(c1TDBGridTitulosMovto);
            c1TDBGridTitulosMovto.AllowAddNew = false;
            c1TDBGridTitulosMovto.AllowDelete = false;
            c1TDBGridTitulosMovto.AllowUpdate = false;
            // The TitulosMovto table must already be present in ds here, since this method does
            // not fill it itself.
            c1TDBGridTitulosMovto.SetDataBinding(ds, "TitulosMovto");
            //// edita as colunas
            c1TDBGridTitulosMovto.Columns["data"].Caption = "Data";
            c1TDBGridTitulosMovto.Columns["movto"].Caption = "Informação alterada";
            c1TDBGridTitulosMovto.Columns["desc_usuario"].Caption = "Quem alterou";
            Cols = c1TDBGridTitulosMovto.Splits[0].DisplayColumns;
            Cols["data"].Width = 120;
            Cols["movto"].Width = 250;
            Cols["desc_usuario"].Width = 120;
            // ExtendRightColumn stretches the last visible column to fill the rest of the grid
            // width.
            c1TDBGridTitulosMovto.ExtendRightColumn = true;

            // cria a grade de cheques
            c1TDBGridTitulosCheque = Classe.CriaGrade(MeuEstilo);
            painelCheque.Controls.Add(c1TDBGridTitulosCheque);
            c1TDBGridTitulosCheque.AllowAddNew = false;
            c1TDBGridTitulosCheque.AllowDelete = false;
            c1TDBGridTitulosCheque.AllowUpdate = false;
            // Binding to TitulosCheque has the same precondition: the table must already exist in
            // ds.
            c1TDBGridTitulosCheque.SetDataBinding(ds, "TitulosCheque");
            // nomeia as colunas
            c1TDBGridTitulosCheque.Columns["codigo_cheque"].Caption = "Código";
            c1TDBGridTitulosCheque.Columns["cheque"].Caption = "Cheque";
            c1TDBGridTitulosCheque.Columns["banco"].Caption = "Banco";
            c1TDBGridTitulosCheque.Columns["agencia"].Caption = "Agência";
            c1TDBGridTitulosCheque.Columns["conta"].Caption = "Conta";
            c1TDBGridTitulosCheque.Columns["vencto"].Caption = "Vencto";
            c1TDBGridTitulosCheque.Columns["valor"].Caption = "Valor";
            c1TDBGridTitulosCheque.Columns["correntista"].Caption = "Correntista";
            Cols = c1TDBGridTitulosCheque.Splits[0].DisplayColumns;
            Cols["codigo_cheque"].Width = 70;
            Cols["cheque"].Width = 70;
            Cols["banco"].Width = 70;
            Cols["agencia"].Width = 70;
            Cols["conta"].Width = 70;
            Cols["vencto"].Width = 70;
            Cols["valor"].Width = 90;
            Cols["correntista"].Width = 200;
            // Only the cheque value column gets the two-decimal thousands format.
            c1TDBGridTitulosCheque.Columns["valor"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosCheque.ExtendRightColumn = true;

            // cria a grade do rateio contabil
            c1TDBGridTitulosRateioContabil = Classe.CriaGrade(MeuEstilo);
            painelRateioContabil.Controls.Add(c1TDBGridTitulosRateioContabil);
            c1TDBGridTitulosRateioContabil.AllowAddNew = false;
            c1TDBGridTitulosRateioContabil.AllowDelete = false;
            c1TDBGridTitulosRateioContabil.AllowUpdate = false;
            // The contábil rateio grid is read-only and binds to the RateioContabil table.
            c1TDBGridTitulosRateioContabil.SetDataBinding(ds, "RateioContabil");
            // nomeia as colunas
            c1TDBGridTitulosRateioContabil.Columns["conta_contabil"].Caption = "Conta contábil";
            c1TDBGridTitulosRateioContabil.Columns["conta_custo"].Caption = "Conta custo";
            c1TDBGridTitulosRateioContabil.Columns["valor_custo"].Caption = "Valor custo";
            Cols = c1TDBGridTitulosRateioContabil.Splits[0].DisplayColumns;
            Cols["conta_contabil"].Width = 95;
            Cols["conta_custo"].Width = 95;
            Cols["valor_custo"].Width = 95;
            c1TDBGridTitulosRateioContabil.Columns["valor_custo"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosRateioContabil.ExtendRightColumn = true;
            // Filtering and the filter bar are switched off for this grid.
            c1TDBGridTitulosRateioContabil.AllowFilter = false;
            c1TDBGridTitulosRateioContabil.FilterBar = false;

            // cria a grade do contas de custos
            c1TDBGridTitulosCusto = Classe.CriaGrade(MeuEstilo);
            // Unlike the other detail grids, the cost account grid keeps add, delete and update
            // enabled, so rows can be edited and added. New rows raise OnAddNew, which is wired
            // further down.
            painelCustos.Controls.Add(c1TDBGridTitulosCusto);

            c1TDBGridTitulosCusto.SetDataBinding(ds, "cpag_titulo_conta_custo");
            // The navigator is bound to the same table as the grid, so both move through the same
            // rows.
            NavContaCustos.SetDataBinding(ds, "cpag_titulo_conta_custo");
            c1TDBGridTitulosCusto.Columns["conta_custo"].Caption = "Conta custo";
            c1TDBGridTitulosCusto.Columns["valor"].Caption = "Valor";
            c1TDBGridTitulosCusto.Columns["percentual"].Caption = "%";
            c1TDBGridTitulosCusto.Columns["desc_login"].Caption = "Usuário";
            Cols = c1TDBGridTitulosCusto.Splits[0].DisplayColumns;
            Cols["conta_custo"].Width = 400;
            Cols["valor"].Width = 95;
            Cols["percentual"].Width = 95;
            Cols["desc_login"].Width = 100;
            // Key and audit columns are hidden. old_conta_custo stays in the table but is not
            // shown.
            Cols["old_conta_custo"].Visible = false;
            Cols["empresa"].Visible = false;
            Cols["filial"].Visible = false;
            Cols["titulo_padrao"].Visible = false;
            Cols["titulo"].Visible = false;
            Cols["login"].Visible = false;
            c1TDBGridTitulosCusto.Columns["valor"].NumberFormat = "##,###,###,##0.00";
            // The percentage shows six decimal places, so 12.5 displays as 12.500000 with culture
            // separators.
            c1TDBGridTitulosCusto.Columns["percentual"].NumberFormat = "###,##0.000000";
            c1TDBGridTitulosCusto.ExtendRightColumn = true;
            c1TDBGridTitulosCusto.AllowFilter = false;
            c1TDBGridTitulosCusto.FilterBar = false;
            // cria a combo
            Cols["conta_custo"].Style.HorizontalAlignment = AlignHorzEnum.Near;
            Cols["conta_custo"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near;
            // Each description is indented by as many spaces as the code has characters, so "1101"
            // gets four spaces before its title. Sorting by to_char(codigo) compares codes as
            // text, so "10" comes before "2".
            comando = " select codigo, lpad(' ', length(codigo), ' ') || titulo ||' ('||codigo||')' desc_titulo " +
                      " from cust_plano_contas " +
                      " where empresa = " + BelvebexConecta.Default.CodigoEmpresa +
                      " order by to_char(codigo)";
            // The adapter is kept in the adapterCombo field and fills a separate cust_plano_contas
            // table in ds.
            adapterCombo = SControle.SQL_CONSULTA(Sessao, comando);
            adapterCombo.Fill(ds, "cust_plano_contas");

            // The drop-down combo is added to the form's controls and is then attached to the grid
            // column below.
            Combo = Classe.CriaCombo(MeuEstilo);
            this.Controls.Add(Combo);
            Combo.Width = 400;
            Combo.DataSource = ds.Tables["cust_plano_contas"];
            Cols = Combo.DisplayColumns;
            // Positions 0 and 1 follow the select order, which makes them codigo and desc_titulo.
            Cols[0].Width = 90;
            Cols[1].Width = 250;
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["desc_titulo"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "desc_titulo";
            // With ValueTranslate on, a cell holding a codigo shows the matching desc_titulo.
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;
            // fim da criação e preenchimento da combo de consulta

            // herda a combo para a coluna
            c1TDBGridTitulosCusto.Columns["conta_custo"].DropDown = Combo;
            // The drop-down button is always shown. Typing autocompletes and opens the list.
            c1TDBGridTitulosCusto.Splits[0].DisplayColumns["conta_custo"].ButtonAlways = true;
            c1TDBGridTitulosCusto.Splits[0].DisplayColumns["conta_custo"].AutoComplete = true;
            c1TDBGridTitulosCusto.Splits[0].DisplayColumns["conta_custo"].AutoDropDown = true;

            // alimenta os combos SIM/NÃO
            ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa,
                                    cbCalculaCOFINS);
            ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCalculaCSLL);
            ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCalculaIR);
            ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCalculaPIS);

            //herda os events
            c1TDBGridTitulos.RowColChange += new RowColChangeEventHandler(c1TDBGridTitulos_RowColChange);
            // BeforeColEdit on the main grid is routed to the handler named
            // c1TDBGridTitulos_RowColClick.
            c1TDBGridTitulos.BeforeColEdit += new BeforeColEditEventHandler(c1TDBGridTitulos_RowColClick);
            c1TDBGridTitulos.AfterColUpdate += new ColEventHandler(c1TDBGridTitulos_AfterColUpdate);
            c1TDBGridTitulosCusto.OnAddNew += new EventHandler(c1TDBGridTitulosCusto_OnAddNew);
            // Edits and new rows in the cost account grid are sent to their own handlers.
            c1TDBGridTitulosCusto.AfterColUpdate += new ColEventHandler(c1TDBGridTitulosCusto_AfterColUpdate);
            c1TDBGridTitulosPagto.ButtonClick += new ColEventHandler(c1TDBGridTitulosPagto_ButtonClick);
            c1TDBGridTitulosPagto.FetchCellStyle += new FetchCellStyleEventHandler(c1TDBGridTitulosPagto_FetchCellStyle);
            // Turns on FetchStyle for the payments grid's first display column only, so
            // c1TDBGridTitulosPagto_FetchCellStyle is raised for that column's cells.
            c1TDBGridTitulosPagto.Splits[0].DisplayColumns[0].FetchStyle = true;

            // These run last, after every grid is bound and every handler is attached.
            MostrarPagtos();
            ValoresTotais();
        }
    }
}
