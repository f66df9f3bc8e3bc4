/*
 * Prepares the form when it loads: all three date-filter pairs are set to the current calendar
 * month, the filter combos are filled from SQL queries and shared helpers, and then the title grid
 * and five detail grids are created inside their panels. Title rows are loaded for a title number
 * handed over through the shared default settings, which are cleared after use, or with a fixed
 * default argument when none is pending. Each detail grid is bound to its own named table of ds,
 * and the control-tab text boxes are bound to the Titulos table so they follow the row selected
 * there. Grid event handlers are attached after binding and column setup, and payments and totals
 * are filled last. If filling the cost-apportionment combo fails, the method returns before any
 * grid is created.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1InputPanel;
using System.Net.Mail;
using ComboBelvebex;
using Telerik.WinControls.UI;

namespace Belvebex
{
    public partial class FormConsultaTituloReceber : Form
    {
        /// <summary>
        /// Runs as the form's Load handler. The order of its steps matters: grid columns are looked
        /// up by name only after the grid is bound, and most grid handlers are attached only after
        /// the grids have been formatted.
        /// </summary>
        private void FormConsultaTituloReceber_Load(object sender, EventArgs e)
        {
            // DECLARAÇÃO DE VARIÁVEIS
            // UTILIZADAS PARA CRIAR
            // AS CAIXAS DE COMBINAÇÃO 

            Sessao = BelvebexConecta.Default.Sessao;
            // Both session references are set before anything else, because every combo helper and
            // query below receives or uses this session.
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            DateTime vencto_i, vencto_f;
            string    sql;
            // The first day of the current month, and one month on minus one day gives the month's
            // last day. For example, in February of a leap year the range is the 1st to the 29th,
            // because March 1 minus one day is February 29.
            vencto_i = new DateTime(DateTime.Now.Year, DateTime.Now.Month, 1);
            vencto_f = vencto_i.AddMonths(1).AddDays(-1);
            // The same one-month range is given to the due-date, issue-date and settlement-date
            // filters, so all three start with identical bounds.
            VenctoInicial.Value = vencto_i;
            VenctoFinal.Value =  vencto_f;
            EmissaoInicial.Value = vencto_i;
            EmissaoFinal.Value =  vencto_f;
            BaixaInicial.Value = vencto_i;
            BaixaFinal.Value = vencto_f;

            //
            // POPULA COMBO 
            //

            this.ComboBelvebex.ComboSituacaoTitulo(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbSituacao, true);
            // Selects the entry with value 0 straight after the helper fills the combo; before the
            // fill there would be no item to match.
            cbSituacao.SelectedValue = 0;
            //
            // POPULA COMBO REPRESENTANTE
            //
            this.ComboBelvebex.ComboRepresentante(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbRepresentante, true);
            //
            // POPULA COMBO GRUP ECONÔMICO
            //
            this.ComboBelvebex.ComboGrupoEconomico(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbGrupoEconomico);
            // Preselects the entry with value -1 right after this combo is filled.
            cbGrupoEconomico.SelectedValue = -1;
            //
            // POPULA COMBO CONDIÇÃO PAGAMENTO
            //
            this.ComboBelvebex.ComboComlCondicoesPagto(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCondicao, true);
            //
            // POPULA COMBO FILIAL
            //
            sql = "select to_char(lpad(b.empresa,3,'0')||lpad(b.filial,3,'0')) codigo_empresa, " +
                  " b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from " +
                  " sist_empresa_usuario a, " +
                  " sist_empresa b " +
                  " where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + BelvebexConecta.Default.CodigoEmpresa;
            // Appends a fixed row with code '000000' and name 'Todas' to the user's branches. The
            // code has the same six-character shape as the real ones: company 1 and branch 2
            // become '001002' through the two lpad calls.
            sql = sql +  " union all select '000000' codigo_empresa, 'Todas' nome_empresa from dual ";

            // Sorting by the second column orders the list by display name, so the 'Todas' row
            // falls among the branch names alphabetically and is not forced to the top.
            sql = sql + " order by 2 ";

            Belvebex.Default.PreencherC1Combo(cbFilial, "codigo_empresa", "nome_empresa", sql);
            // Starts with the 'Todas' row selected. The value must match the literal '000000'
            // produced by the union above.
            cbFilial.SelectedValue = "000000";
            //
            // POPULA COMBO CONTA CUSTO
            //
            sql = "select codigo, titulo||' - '||codigo nome from cust_plano_contas where empresa = " +
                              BelvebexConecta.Default.CodigoEmpresa + " and receita_despesa = 'D' ";

            // Adds a -1 'TODAS' row to the cost accounts whose receita_despesa is 'D'.
            sql = sql + " union all select -1 codigo, 'TODAS' nome from dual ";
            
            // Sorts by name first and then by code, so two accounts with the same display name
            // keep a stable order.
            sql = sql + " order by 2, 1 ";
            Belvebex.Default.PreencherC1Combo(cbContaCusto, "codigo", "nome", sql);
            cbContaCusto.SelectedValue = "-1";
            //
            // POPULA COMBO GRUPO EMPRESAS
            //
            sql = "select codigo, descricao  from sist_grupo_empresa " +
                  " where empresa = " + BelvebexConecta.Default.CodigoEmpresa +
                  " and filial = " + BelvebexConecta.Default.CodigoFilial +
                  " union all " +
                  " select -1, 'Todos' descricao from dual " +
                  " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbGrupoEmpresas, "codigo", "descricao", sql);
            cbGrupoEmpresas.SelectedValue = "-1";
            //
            // POPULA COMBO RATEIO CUSTO
            //
            try
            {
                // The try covers both the query text and the fill, so an exception from either one
                // reaches the catch below.
                sql = " select codigo, descricao  from cust_rateio " +
                      " where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and receita_despesa = 'D'";
                Belvebex.Default.PreencherC1Combo(cbRateioCusto, "codigo", "descricao", sql);
            }
            catch
            {
                // The bare catch reacts to any exception from the fill, not only a missing table,
                // and shows this message.
                MessageBox.Show("Tabela cust_rateio não existe em sua base de dados. Por favor contacte o suporte Belvebex");
                // Returning here skips the rest of Load: no grid is created, no binding is added
                // and no event handler is attached.
                return;
            }

            //
            // CRIA OBJETO C1TDBGRID NO CONTAINER GRUPO TITULOS
            //
            c1TDBGridTitulos = Classe.CriaGrade(MeuEstilo);
            // The grid is placed in its panel before any data is bound to it.
            painelTitulos.Controls.Add(c1TDBGridTitulos);

            //
            // CARREGA GRID TITULOS
            //
            if (BelvebexConecta.Default.tituloPagarConsulta.Length > 0)
            {
                // A non-empty shared title value means a title number was handed over for this
                // opening. It is copied into the filter box and used as the query argument below.
                TxtFiltroTitulo.Text = BelvebexConecta.Default.tituloPagarConsulta;
                try
                {
                    // Builds the six-character branch code the same way as the filial query:
                    // company 1 and branch 5 give '001005'. The empty catch means a failed
                    // selection leaves the earlier '000000' choice and still loads the title.
                    cbFilial.SelectedValue = BelvebexConecta.Default.empresaConsulta.ToString().PadLeft(3, '0') + BelvebexConecta.Default.filialConsulta.ToString().PadLeft(3, '0');
                }
                catch
                {
                }
                PreencheTitulo(BelvebexConecta.Default.tituloPagarConsulta);
                // The three shared values are cleared once they have been used, so the next
                // opening takes the else path unless a new title is handed over.
                BelvebexConecta.Default.tituloPagarConsulta = "";
                BelvebexConecta.Default.empresaConsulta = 0;
                BelvebexConecta.Default.filialConsulta = 0;
                // The grid and the navigator are bound after PreencheTitulo runs, so both see the
                // Titulos table in the state that call leaves it.
                c1TDBGridTitulos.DataSource = ds.Tables["Titulos"];
               
                NavTitulos.DataSource = ds.Tables["Titulos"];
                // AlimentaDropDown is called only on this path. The default path below binds the
                // grid without it.
                AlimentaDropDown();
            }
            else
            {
              // With no handed-over title, PreencheTitulo is called with the fixed argument
              // '-1nao' and the grid is bound the same way as above.
              PreencheTitulo("-1nao");
              c1TDBGridTitulos.DataSource = ds.Tables["Titulos"];
              NavTitulos.DataSource = ds.Tables["Titulos"];

            }
            //
            // PROPRIEDADES E FORMATAÇÃO COLUNAS DA GRID TITULOS
            //
            c1TDBGridTitulos.AllowAddNew = false;
            // New and deleted rows are blocked, but AllowUpdate is left unchanged, so cells that
            // are not locked below can still be edited through the grid.
            c1TDBGridTitulos.AllowDelete = false;

            c1TDBGridTitulos.FetchCellStyle += new C1.Win.C1TrueDBGrid.FetchCellStyleEventHandler(c1TDBGridTitulos_FetchCellStyle);
            // FetchCellStyle fires only for display columns whose FetchStyle is true, and only
            // column position 8 is enabled here. If the query's column order changes, a different
            // column gets the custom style.
            c1TDBGridTitulos.Splits[0].DisplayColumns[8].FetchStyle = true;
            
            // These name lookups depend on the binding above having created the grid's columns
            // from the Titulos table.
            c1TDBGridTitulos.Columns["filial"].Caption = "Filial";
            c1TDBGridTitulos.Columns["titulo"].Caption = "Título";
            c1TDBGridTitulos.Columns["emissao"].Caption = "Emissão";
            c1TDBGridTitulos.Columns["vencto"].Caption = "Vencto";
            c1TDBGridTitulos.Columns["banco"].Caption = "Banco";
            c1TDBGridTitulos.Columns["data_custo"].Caption = "Data custo";
             c1TDBGridTitulos.Columns["data_contabil"].Caption = "Data contábil";
            c1TDBGridTitulos.Columns["situacao_titulo"].Caption = "Situação";
            c1TDBGridTitulos.Columns["cobranca"].Caption = "Cobrança";
            c1TDBGridTitulos.Columns["total_nota"].Caption = "Boleto";
            c1TDBGridTitulos.Columns["nota_fiscal"].Caption = "Nota fiscal";
            c1TDBGridTitulos.Columns["ordem_compra"].Caption = "Pedido";
            c1TDBGridTitulos.Columns["moeda"].Caption = "Moeda";
            c1TDBGridTitulos.Columns["valor"].Caption = "Valor R$";
            c1TDBGridTitulos.Columns["saldo"].Caption = "Saldo R$";
            c1TDBGridTitulos.Columns["titulo_padrao"].Caption = "Título padrão";
            c1TDBGridTitulos.Columns["desc_tipo_titulo"].Caption = "Tipo título";
            c1TDBGridTitulos.Columns["condicao_pagto"].Caption = "Condição pagto";
            c1TDBGridTitulos.Columns["conta_banco"].Caption = "Conta bancária";
            c1TDBGridTitulos.Columns["desc_usuario"].Caption = "Usuário";
            c1TDBGridTitulos.Columns["favorecido"].Caption = "Favorecido";
            c1TDBGridTitulos.Columns["cliente"].Caption = "cliente";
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
            c1TDBGridTitulos.Columns["data_acerto_comissao"].Caption = "Data Comissão";
            // Cols is reused for every grid in this method, so each block reassigns it before
            // changing widths, visibility or locks.
            Cols = c1TDBGridTitulos.Splits[0].DisplayColumns;

            // Hiding a column only removes it from the display. The value stays in the table and
            // can still be bound, as the control-tab text boxes do further down.
            Cols["nr_documento"].Visible = false;
            Cols["aviso"].Visible = false;
            Cols["total_nota"].Visible = true;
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
          

            // Makes the total_nota cell, captioned Boleto, show as a button that carries the
            // cell's text and is always drawn. A click raises ButtonClick, which is attached near
            // the end of this method.
            c1TDBGridTitulos.Splits[0].DisplayColumns["total_nota"].Button = true;
            c1TDBGridTitulos.Splits[0].DisplayColumns["total_nota"].ButtonText = true;
            c1TDBGridTitulos.Splits[0].DisplayColumns["total_nota"].ButtonAlways = true;
            c1TDBGridTitulos.Splits[0].DisplayColumns["total_nota"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
            Cols["total_nota"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;

            Cols["titulo"].Width = 90;
            Cols["emissao"].Width = 70;
            Cols["vencto"].Width = 70;
            Cols["data_custo"].Width = 70;
            Cols["data_contabil"].Width = 70;
            Cols["conta_contabil"].Width = 70;
            Cols["total_nota"].Width = 70;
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
            Cols["cliente"].Width = 200;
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
            

            // Formats money with two decimals and group separators from the current culture; for
            // example, 1234.5 is shown as 1,234.50 under an English culture.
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

            //
            // PROPRIEDADES DE READONLY DE COLUNAS  DA GRID TITULOS
            //
            Cols["filial"].Locked = true;
            // Locked columns cannot be edited, while the other visible columns stay editable
            // because updates are still allowed on this grid.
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
            
            //
            // FORMATA COLUNAS DA GRID TITULOS
            // 
            Cols["cliente"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            // Text columns are aligned to the near edge in both the cells and the headers, unlike
            // the centred Boleto button.
            Cols["banco"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            Cols["cliente"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            Cols["banco"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            //
            // CRIA CURRENCY MANAGER
            //
            cm = (CurrencyManager)this.BindingContext[ds.Tables["Titulos"]];
            //
            // DATA-BINDING PARA CAMPOS ABA CONTROLE
            // 
            TxtObs.DataBindings.Add("Text", ds.Tables["Titulos"], "obs");
            TxtMotivoCancto.DataBindings.Add("Text", ds.Tables["Titulos"], "motivo_cancto");
            TxtDataCancto.DataBindings.Add("Text", ds.Tables["Titulos"], "data_cancto");
            // The empty catch means that if one of these bindings throws, for example because its
            // column is missing, the bindings after it are silently skipped while the ones before
            // it stay in place.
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

                // These four combos are bound here but filled by ComboSimNao only near the end of
                // this method.
                cbCalculaCOFINS.DataBindings.Add("SelectedValue", ds.Tables["Titulos"], "calcula_cofins");
                cbCalculaCSLL.DataBindings.Add("SelectedValue", ds.Tables["Titulos"], "calcula_csll");
                cbCalculaIR.DataBindings.Add("SelectedValue", ds.Tables["Titulos"], "calcula_ir");
                cbCalculaPIS.DataBindings.Add("SelectedValue", ds.Tables["Titulos"], "calcula_pis");
            }
            catch
            {
            }


            //
            //CRIA GRID PAGTOS
            //
            c1TDBGridTitulosPagto = Classe.CriaGrade(MeuEstilo);
            painelPagtos.Controls.Add(c1TDBGridTitulosPagto);
            // Payments are queried before the grid is bound, using the current branch as text and
            // the fixed argument '1nao'.
            PreenchePagtosTitulo(BelvebexConecta.Default.CodigoFilial.ToString(), "1nao");
            c1TDBGridTitulosPagto.AllowAddNew = false;
            c1TDBGridTitulosPagto.AllowDelete = false;
            // The payments grid is fully read-only, yet its estornar_pagto button column still
            // raises ButtonClick.
            c1TDBGridTitulosPagto.AllowUpdate = false;
           

            // Binding by table name on ds lets the grid pick up the TitulosPagto table filled by
            // the call above.
            c1TDBGridTitulosPagto.SetDataBinding(ds, "TitulosPagto");
            //
            // DEFINIÇÕES GRID PAGTOS
            //

            //
            // CAPTION COLUNAS
            //
            c1TDBGridTitulosPagto.Columns["data_baixa"].Caption = "Dt.recebimento";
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
            c1TDBGridTitulosPagto.Columns["estornar_pagto"].Caption = "Estornar";

            // From here on, Cols points at the payments grid's display columns.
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
            Cols["conta"].Width = 60;
            Cols["credito"].Width = 90;
            Cols["valor_total"].Width = 90;
            Cols["desc_usuario"].Width = 90;
            Cols["titulo_permuta"].Width = 80;
            Cols["filial_lote"].Width = 70;
            Cols["lote_contabil"].Width = 90;
            Cols["lote_baixa"].Width = 80;
            Cols["estornar_pagto"].Width = 70;

            // Only the tipo_baixa code column is hidden, and its description column,
            // desc_tipo_baixa, stays visible.
            Cols["tipo_baixa"].Visible = false;
            c1TDBGridTitulosPagto.Columns["valor_pago"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosPagto.Columns["juros"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosPagto.Columns["descontos"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosPagto.Columns["despesas"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosPagto.Columns["multa"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosPagto.Columns["credito"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosPagto.Columns["valor_total"].NumberFormat = "##,###,###,##0.00";

            // Shows the estornar_pagto cell as an always-visible button with the cell's text. The
            // click is handled by c1TDBGridTitulosPagto_ButtonClick, attached below.
            c1TDBGridTitulosPagto.Splits[0].DisplayColumns["estornar_pagto"].Button = true;
            c1TDBGridTitulosPagto.Splits[0].DisplayColumns["estornar_pagto"].ButtonText = true;
            c1TDBGridTitulosPagto.Splits[0].DisplayColumns["estornar_pagto"].ButtonAlways = true;
            c1TDBGridTitulosPagto.Splits[0].DisplayColumns["estornar_pagto"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
            Cols["estornar_pagto"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;




            //
            //CRIA GRID MOVIMENTACAO
            //
            c1TDBGridTitulosMovto = Classe.CriaGrade(MeuEstilo);
            PainelMovimentacao.Controls.Add(c1TDBGridTitulosMovto);
            c1TDBGridTitulosMovto.AllowAddNew = false;
            c1TDBGridTitulosMovto.AllowDelete = false;
            c1TDBGridTitulosMovto.AllowUpdate = false;
            // This grid is bound to the TitulosMovto table, and nothing in this method fills that
            // table before the binding.
            c1TDBGridTitulosMovto.SetDataBinding(ds, "TitulosMovto");
            //
            // DEFINIÇÕES GRID Movimentação
            //

            //
            // CAPTION COLUNAS
            //
            c1TDBGridTitulosMovto.Columns["data"].Caption = "Data";
            c1TDBGridTitulosMovto.Columns["movto"].Caption = "Informação alterada";
            c1TDBGridTitulosMovto.Columns["desc_usuario"].Caption = "Quem alterou";


            Cols = c1TDBGridTitulosMovto.Splits[0].DisplayColumns;
            Cols["data"].Width = 120;
            Cols["movto"].Width = 250;
            Cols["desc_usuario"].Width = 120;
            // ExtendRightColumn stretches the last visible column across any spare width in the
            // panel.
            c1TDBGridTitulosMovto.ExtendRightColumn = true;

            //
            //CRIA GRID TITULOS CHEQUES
            //
            c1TDBGridTitulosCheque = Classe.CriaGrade(MeuEstilo);
            painelCheque.Controls.Add(c1TDBGridTitulosCheque);
            c1TDBGridTitulosCheque.AllowAddNew = false;
            c1TDBGridTitulosCheque.AllowDelete = false;
            c1TDBGridTitulosCheque.AllowUpdate = false;
            // The cheque grid is read-only and is bound to the TitulosCheque table.
            c1TDBGridTitulosCheque.SetDataBinding(ds, "TitulosCheque");
            //
            // DEFINIÇÕES GRID CHEQUES
            //

            //
            // CAPTION COLUNAS
            //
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
            c1TDBGridTitulosCheque.Columns["valor"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosCheque.ExtendRightColumn = true;



            //
            //CRIA GRID RATEIO CONTABIL
            //
            c1TDBGridTitulosRateioContabil = Classe.CriaGrade(MeuEstilo);
            painelRateioContabil.Controls.Add(c1TDBGridTitulosRateioContabil);

            c1TDBGridTitulosRateioContabil.AllowAddNew = false;
            c1TDBGridTitulosRateioContabil.AllowDelete = false;
            c1TDBGridTitulosRateioContabil.AllowUpdate = false;
            // The accounting-apportionment grid is read-only and is bound to the RateioContabil
            // table.
            c1TDBGridTitulosRateioContabil.SetDataBinding(ds, "RateioContabil");
            //
            // DEFINIÇÕES GRID RATEIO CONTABIL
            //

            //
            // CAPTION COLUNAS
            //
            c1TDBGridTitulosRateioContabil.Columns["conta_contabil"].Caption = "Conta contábil";
            c1TDBGridTitulosRateioContabil.Columns["conta_custo"].Caption = "Conta custo";
            c1TDBGridTitulosRateioContabil.Columns["valor_custo"].Caption = "Valor custo";

            Cols = c1TDBGridTitulosRateioContabil.Splits[0].DisplayColumns;
            Cols["conta_contabil"].Width = 95;
            Cols["conta_custo"].Width = 95;
            Cols["valor_custo"].Width = 95;
            
            c1TDBGridTitulosRateioContabil.Columns["valor_custo"].NumberFormat = "##,###,###,##0.00";
            c1TDBGridTitulosRateioContabil.ExtendRightColumn = true;

            //
            // DATA-BINDING E DEMAIS PROPRIEDADES RATEIO CONTABIL
            //



            c1TDBGridTitulosRateioContabil.AllowFilter = false;
           
            // Column filtering and the filter bar row are both turned off for this grid.
            c1TDBGridTitulosRateioContabil.FilterBar = false;
            //
            //CRIA GRID CONTAS CUSTOS 
            //
            c1TDBGridTitulosCusto = Classe.CriaGrade(MeuEstilo);
            painelCustos.Controls.Add(c1TDBGridTitulosCusto);

           

            // Unlike the other detail grids, this one keeps the creation defaults for adding,
            // deleting and updating rows, and its new-row and column-update handlers are attached
            // below.
            c1TDBGridTitulosCusto.SetDataBinding(ds, "crec_titulo_conta_custo");
            // The navigator is bound to the same ds table as the cost grid.
            NavContaCustos.SetDataBinding(ds, "crec_titulo_conta_custo");
            //
            // DEFINIÇÕES GRID CUSTOS 
            //

            //
            // CAPTION COLUNAS
            //
            c1TDBGridTitulosCusto.Columns["conta_custo"].Caption = "Conta custo";
            c1TDBGridTitulosCusto.Columns["valor"].Caption = "Valor";
            c1TDBGridTitulosCusto.Columns["percentual"].Caption = "%";
            c1TDBGridTitulosCusto.Columns["desc_login"].Caption = "Usuário";

            Cols = c1TDBGridTitulosCusto.Splits[0].DisplayColumns;
            Cols["conta_custo"].Width = 400; 
            Cols["valor"].Width = 95;
            Cols["percentual"].Width = 95;
            Cols["desc_login"].Width = 100;

            // The key columns and old_conta_custo remain in the table but are hidden, so the grid
            // shows only the account, value, percentage and user.
            Cols["old_conta_custo"].Visible = false;
            Cols["empresa"].Visible = false;
            Cols["filial"].Visible = false;
            Cols["titulo_padrao"].Visible = false;
            Cols["titulo"].Visible = false;
            Cols["login"].Visible = false;

            c1TDBGridTitulosCusto.Columns["valor"].NumberFormat = "##,###,###,##0.00";
            // The percentage is shown with six decimals; for example, 12.5 is shown as 12.500000.
            c1TDBGridTitulosCusto.Columns["percentual"].NumberFormat = "###,##0.000000";
            c1TDBGridTitulosCusto.ExtendRightColumn = true;
            
            //
            // DATA-BINDING E DEMAIS PROPRIEDADES CUSTOS 
            //
            c1TDBGridTitulosCusto.AllowFilter = false;
            c1TDBGridTitulosCusto.FilterBar = false;
            //
            // FORMATA COLUNAS DA GRID CONTAS CUSTOS
            //
            Cols["conta_custo"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            Cols["conta_custo"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
           
            //
            // CRIA COMBOBOX
            //
            sql = " select codigo, lpad(' ', length(codigo), ' ') || titulo ||' ('||codigo||')' desc_titulo " +
                  " from cust_plano_contas " +
                  " where empresa = " + BelvebexConecta.Default.CodigoEmpresa +
                  " order by to_char(codigo)";

            // This query is run through SControle.SQL_CONSULTA and its result is filled into ds as
            // a cust_plano_contas table. lpad indents each title by the length of its code (a
            // four-digit code gets four spaces), and ordering by to_char(codigo) sorts codes as
            // text, so 1, 11, 2 come in that order.
            adapterCombo = SControle.SQL_CONSULTA(Sessao, sql);
            adapterCombo.Fill(ds, "cust_plano_contas");

            Combo = Classe.CriaCombo(MeuEstilo);
            // The drop-down is added to the form's controls so that it has a parent before the
            // grid column uses it.
            this.Controls.Add(Combo);
            Combo.Width = 400;
            Combo.DataSource = ds.Tables["cust_plano_contas"];
            //
            // PROPRIEDADES COLUNAS COMBOBOX
            //
            Cols = Combo.DisplayColumns;
            // Widths are set by position: 0 is codigo and 1 is desc_titulo, following the order of
            // the columns in the select.
            Cols[0].Width = 90;
            Cols[1].Width = 250;
            //
            // CAPTION COLUNAS
            //
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["desc_titulo"].Caption = "Descrição";

            // The grid cell stores codigo, and desc_titulo is the text shown for it.
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "desc_titulo";
           
            // With ValueTranslate on, the conta_custo cells keep the stored code but show the
            // matching description from this drop-down.
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            //
            // DATA-BINDING COMBOBOX
            //

            c1TDBGridTitulosCusto.Columns["conta_custo"].DropDown = Combo;
            
            // The drop-down button is always visible, typing auto-completes against the list, and
            // the list opens as soon as the cell is edited.
            c1TDBGridTitulosCusto.Splits[0].DisplayColumns["conta_custo"].ButtonAlways = true;
            c1TDBGridTitulosCusto.Splits[0].DisplayColumns["conta_custo"].AutoComplete = true;
            c1TDBGridTitulosCusto.Splits[0].DisplayColumns["conta_custo"].AutoDropDown = true;

            //
            // CRIA COMBOS 
            //
            this.ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCalculaCOFINS);
            this.ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCalculaCSLL);
            this.ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCalculaIR);
            this.ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCalculaPIS);


            //
            // ADICIONA EVENTOS DA GRID TITULOS
            //
            c1TDBGridTitulos.RowColChange += new C1.Win.C1TrueDBGrid.RowColChangeEventHandler(c1TDBGridTitulos_RowColChange);
            // BeforeColEdit is routed to the handler named c1TDBGridTitulos_RowColClick. These
            // handlers are attached only after binding and formatting, so the setup above does not
            // trigger them.
            c1TDBGridTitulos.BeforeColEdit += new C1.Win.C1TrueDBGrid.BeforeColEditEventHandler(c1TDBGridTitulos_RowColClick);
            c1TDBGridTitulos.AfterColUpdate += new C1.Win.C1TrueDBGrid.ColEventHandler(c1TDBGridTitulos_AfterColUpdate);
            c1TDBGridTitulos.ButtonClick += new C1.Win.C1TrueDBGrid.ColEventHandler(c1TDBGridTitulos_ButtonClick);
            //
            // ADICIONA EVENTOS GRID CONTAS CUSTOS 
            //
            c1TDBGridTitulosCusto.OnAddNew += new EventHandler(c1TDBGridTitulosCusto_OnAddNew);
            // New rows and finished cell edits on the cost grid are routed to these two handlers.
            c1TDBGridTitulosCusto.AfterColUpdate += new C1.Win.C1TrueDBGrid.ColEventHandler(c1TDBGridTitulosCusto_AfterColUpdate);
           
            //
            // ADICIONAR EVENTOS GRID PAGTOS
            //
            c1TDBGridTitulosPagto.ButtonClick += new C1.Win.C1TrueDBGrid.ColEventHandler(c1TDBGridTitulosPagto_ButtonClick);
            c1TDBGridTitulosPagto.FetchCellStyle += new C1.Win.C1TrueDBGrid.FetchCellStyleEventHandler(c1TDBGridTitulosPagto_FetchCellStyle);
            // FetchStyle is enabled only for column 0 of the payments grid, so
            // c1TDBGridTitulosPagto_FetchCellStyle is raised only for that column.
            c1TDBGridTitulosPagto.Splits[0].DisplayColumns[0].FetchStyle = true;
            //
            // POPULA GRIDS
            //
            MostrarPagtos();
            // MostrarPagtos and ValoresTotais run last, once every grid, binding and handler
            // exists.
            ValoresTotais();

            
             

        }//fim load



    }
}
