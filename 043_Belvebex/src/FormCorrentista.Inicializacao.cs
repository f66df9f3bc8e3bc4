/*
 * Sets up the partner maintenance form when it loads. It first hides the fields, panels and tabs
 * that no role needs. It then reads the program code from the settings, which picks the tabs to
 * show and the value of _tipoCorrentista. Next it builds the search grid and four child grids,
 * fills the lookup combos and loads every table with the key "-1". With those tables in place, it
 * binds the controls, records one CurrencyManager per main table, and loads the partner under the
 * search grid's current row. Tables, adapters and combos must exist before the bindings that use
 * them, so the order of steps matters.
 */
using System;
using System.Data;
using System.Windows.Forms;

using C1.Win.C1TrueDBGrid;
using C1.Win.C1Command;
using C1.Win.C1Input;

using ClasseBelvebex;
using ComboBelvebex;
using DevExpress.XtraEditors;
using System.Drawing.Drawing2D;

namespace Belvebex
{
    public partial class FormCorrentista : Form
    {
        /// <summary>
        /// Runs once per Load event and does all its work on the UI thread, so slow queries in the
        /// adapters or combo helpers delay the form's first display. Most work after the session is
        /// set depends on Sessao. If any step before the final try block throws, the rest of the
        /// setup is skipped.
        /// </summary>
        private void FormCorrentista_Load(object sender, EventArgs e)
        {
            // The tab set is hidden while it is built and shown again near the end of this method,
            // together with PainelGuias.
            TabelaGuias.Visible = false;

            // Prepara a gravação do rodapé do forumlário
            this.Update();

            // Desabilita campos desnecessários.
            CorrLogin.Visible = false;
            // These hidden controls are still data-bound further down (login, usuario_cadastro,
            // bloqueado and the codigo keys of the supplier, accountant and representative
            // tables). They carry those values for the current row even though the user never sees
            // them.
            CorrLogin.ReadOnly = false;
            CorrUsuarioCadastro.Visible = false;
            CorrUsuarioCadastro.ReadOnly = false;
            CorrBloqueado.Visible = false;
            CorrBloqueado.ReadOnly = false;
            FornCodigo.Visible = false;
            FornCodigo.ReadOnly = false;
            ContCodigo.Visible = false;
            ContCodigo.ReadOnly = false;
            ReprCodigo.Visible = false;
            ReprCodigo.ReadOnly = false;
            ReprLogin.Visible = false;
            ReprLogin.ReadOnly = false;

            // Desabilita a edição de conteudo das guais de Informações Basicas

            painelDadosBasicos.Enabled = false;
            // Nothing in this method enables these panels again, so after Load the basic data and
            // other information panels cannot be edited.
            painelOutrasInformacoes.Enabled = false;

            // Desabilita panel Classificação do Fornecedor
            painelClassificacaoFornecedor.Enabled = false;

            // Desabilita panel Insere Grade Fornecedor
            PainelInsereFornecedor.Enabled = false;

            // Desabilita Panel da grade de Veiculos.
            PainelVeiculosTransportador.Enabled = false;

            //Desabilitar panel de Fornecedores com Credito
            PainelFornecedoresCredito.Enabled = false;

            // Desabilita Todas as Tabs.
            GuiaClienteComerciais.TabVisible = false;
            // Every role tab starts hidden. The branch on codigoPrograma below shows only the tabs
            // for the running program. For a code not listed there, all of these stay hidden and
            // _tipoCorrentista keeps whatever value it had.
            GuiaFaturamento.TabVisible = false;
            GuiaClienteCobrancaEntrega.TabVisible = false;
            GuiaClienteFinanceiro.TabVisible = false;
            GuiaClienteContatos.TabVisible = false;
            GuiaClienteFantasiaSociedade.TabVisible = false;
            GuiaContador.TabVisible = false;
            GuiaRepresentante.TabVisible = false;
            GuiaGradeAtividade.TabVisible = false;
            GuiaGradeFornecedor.TabVisible = false;
            GuiaVeiculosTransportador.TabVisible = false;
            GuiaFornecedorBaixaCredito.TabVisible = false;

            // Inicializa Variaveis
            codigoPrograma = Convert.ToInt32(Belvebex.Default.CodigoPrograma);

            // The window caption comes from the program settings. Later it also serves as the
            // title of the error box shown when loading the first partner fails.
            this.Text = Belvebex.Default.DescricaoPrograma;

            // Fills the day-of-month list with the texts "1" to "31", 31 items in all. Each run of
            // this method appends them again.
            for (int i = 1; i <= 31; i++)
            {
                // Items are added as strings, so the values read back from this list are text, not
                // numbers.
                ch_dias_do_mes.Items.Add(i.ToString());
            }

            // Seleciona o tipo dos dados de acordo com o formulário que está sendo executado.
            if (codigoPrograma == 247)
            {
                // Program 247 shows the activity grid, the supplier grid, the vehicle grid and the
                // supplier credit tab, and sets the partner type to "F".
                GuiaGradeAtividade.TabVisible = true;
                GuiaGradeFornecedor.TabVisible = true;

                GuiaVeiculosTransportador.TabVisible = true;
                GuiaFornecedorBaixaCredito.TabVisible = true;
                _tipoCorrentista = "F";
            }
            else
                if (codigoPrograma == 4)
                {
                    // Program 4 shows only the accountant tab, and the type becomes "A".
                    GuiaContador.TabVisible = true;
                    _tipoCorrentista = "A";
                }
                else
                    if (codigoPrograma == 233)
                    {
                        // Program 233 shows only the representative tab, and the type becomes "R".
                        // The same code later decides whether the representative combos are
                        // filled.
                        GuiaRepresentante.TabVisible = true;
                        _tipoCorrentista = "R";
                    }
                    else
                        if (codigoPrograma == 1152)
                        {
                            // Program 1152 shows the six client tabs plus the activity grid, and
                            // the type becomes "C". This is the only branch that reveals client
                            // data.
                            GuiaClienteComerciais.TabVisible = true;
                            GuiaFaturamento.TabVisible = true;
                            GuiaClienteCobrancaEntrega.TabVisible = true;
                            GuiaClienteFinanceiro.TabVisible = true;
                            GuiaClienteContatos.TabVisible = true;
                            GuiaClienteFantasiaSociedade.TabVisible = true;
                            GuiaGradeAtividade.TabVisible = true;
                            _tipoCorrentista = "C";

                        }

            // Runs after the role is chosen and before the session is read.
            declaraErros();

            // The session is copied onto Classe as well. CriaGrade and any other Classe helper
            // then work on the same connection as the adapters and combos created below. This must
            // happen before the first grid is created.
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;

            // "-1" is the key used throughout this method to start every query before a real
            // partner is picked.
            codigoConsultar = "-1";
            // The lines after Preenche bind the search grid to ds.Tables["consulta_Correntista"],
            // so these two calls must leave that table in ds. Otherwise the column setup below
            // fails.
            MontaGradeConsulta();
            Preenche();

            // Define a grade da tela de Pesquisa
            c1TDBGridPesquisa = Classe.CriaGrade(MeuEstilo);
            // The grid is created by Classe.CriaGrade with MeuEstilo and then placed in the search
            // panel. The other four grids follow the same pattern.
            this.painelConsulta.Controls.Add(c1TDBGridPesquisa);

            // The search grid and its navigator are bound to the same DataTable object.
            c1TDBGridPesquisa.SetDataBinding(ds.Tables["consulta_Correntista"], null);
            NavConsultaCorrentista.DataSource = ds.Tables["consulta_Correntista"];

            // The search grid is read-only. It is used only to pick a partner, never to edit one.
            c1TDBGridPesquisa.AllowAddNew = false;
            c1TDBGridPesquisa.AllowDelete = false;
            c1TDBGridPesquisa.AllowUpdate = false;

            // Columns are looked up by the names returned by the search query. A name missing from
            // the table makes the indexer fail, and the rest of Load stops.
            c1TDBGridPesquisa.Columns["codigo"].Caption = "Código";
            c1TDBGridPesquisa.Columns["nome"].Caption = "Nome";
            c1TDBGridPesquisa.Columns["endereco"].Caption = "Endereço";
            c1TDBGridPesquisa.Columns["desc_cidade"].Caption = "Cidade";
            c1TDBGridPesquisa.Columns["cpf_cnpj"].Caption = "CPF/CNPJ";
            c1TDBGridPesquisa.Columns["telefone"].Caption = "Telefone";
            c1TDBGridPesquisa.Columns["cliente"].Caption = "Cliente";
            c1TDBGridPesquisa.Columns["fornecedor"].Caption = "Fornecedor";
            c1TDBGridPesquisa.Columns["representante"].Caption = "Representante";
            c1TDBGridPesquisa.Columns["contabilista"].Caption = "Contabilista";
            c1TDBGridPesquisa.Columns["funcionario"].Caption = "Funcionário";

            // Cols is a shared field. It is reassigned to the display columns of split 0 before
            // each grid's layout, so the widths and visibility below always apply to the grid just
            // assigned.
            Cols = c1TDBGridPesquisa.Splits[0].DisplayColumns;
            c1TDBGridPesquisa.ExtendRightColumn = true;

            // Widths are in pixels and add up to 1210 (50+250+180+180+90+90+55+80+85+75+75). With
            // ExtendRightColumn set, the last visible column stretches to fill any extra width in
            // a wider grid.
            Cols["codigo"].Width = 50;
            Cols["nome"].Width = 250;
            Cols["endereco"].Width = 180;
            Cols["cidade"].Width = 180;
            Cols["cpf_cnpj"].Width = 90;
            Cols["telefone"].Width = 90;
            Cols["cliente"].Width = 55;
            Cols["fornecedor"].Width = 80;
            Cols["representante"].Width = 85;
            Cols["contabilista"].Width = 75;
            Cols["funcionario"].Width = 75;

            // The handlers are attached only after binding and layout, so the binding done above
            // does not reach them. From here on they run when the user moves through the search
            // grid or filters it.
            c1TDBGridPesquisa.RowColChange += new RowColChangeEventHandler(c1TDBGridPesquisa_RowColChange);
            c1TDBGridPesquisa.AfterFilter += new FilterEventHandler(c1TDBGridPesquisa_Filter);

            // Define a grade da tela de Atividades Municipais
            c1TDBGridAtividadesMunicipais = Classe.CriaGrade(MeuEstilo);
            // The activity grid is created here, but its panel stays disabled after Load.
            this.PainelAtividadesMunicipais.Controls.Add(c1TDBGridAtividadesMunicipais);

            // Carrega os dados da tabela CORRENTISTA_ATIVIDADE.
            adapterAtividadesMunicipais = this.SControle.SIST_CORRENTISTA_ATIVIDADE(Sessao);
            // Filling with "-1" as the partner key makes Fill create sist_correntista_atividade in
            // ds with the query's columns. The grid binding and column lookups that follow need
            // that table even when no row matches.
            adapterAtividadesMunicipais.SelectCommand.Parameters[":correntista"].Value = "-1";
            adapterAtividadesMunicipais.Fill(ds, "sist_correntista_atividade");

            // Child grids are bound by data member name, not by table object as the search grid
            // is.
            c1TDBGridAtividadesMunicipais.SetDataBinding(ds, "sist_correntista_atividade");
            // Filtering is turned off on the child grids. In the search grid it stays available
            // and raises AfterFilter.
            c1TDBGridAtividadesMunicipais.AllowFilter = false;
            c1TDBGridAtividadesMunicipais.FilterBar = false;

            Cols = c1TDBGridAtividadesMunicipais.Splits[0].DisplayColumns;

            c1TDBGridAtividadesMunicipais.Columns["atividade"].Caption = "Atividade";

            // The same alignment is set on cell and heading so that the single visible column is
            // centred throughout.
            Cols["atividade"].Style.HorizontalAlignment = AlignHorzEnum.Center;
            Cols["atividade"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;

            c1TDBGridAtividadesMunicipais.ExtendRightColumn = true;

            // The key and bookkeeping columns stay in the table for saving but are hidden, so only
            // the chosen activity is visible.
            Cols["correntista"].Visible = false;
            Cols["atividade_orig"].Visible = false;
            Cols["municipio"].Visible = false;

            Cols["atividade"].Width = 300;

            // Carrega a coluna "atividade" da grade como um DropDownFormat
            ComboAtividadeCorrentista = ComboBelvebex.DropDownFiscAtividadeMunicipal(Sessao, MeuEstilo, Convert.ToInt32(CbCidade.SelectedValue), this);

            // The activity dropdown is built from CbCidade's SelectedValue at this moment, and
            // CbCidade is filled only further down. Translate makes the cell show the dropdown's
            // text for the stored value, not the raw code.
            c1TDBGridAtividadesMunicipais.Columns["atividade"].DropDown = ComboAtividadeCorrentista;
            c1TDBGridAtividadesMunicipais.Columns["atividade"].ValueItems.Translate = true;

            // ButtonAlways shows the dropdown button on every row, not only in the cell that has
            // focus.
            c1TDBGridAtividadesMunicipais.Splits[0].DisplayColumns["atividade"].ButtonAlways = true;

            // Define a grade da tela de Veiculo do Transportadoes/Ajudantes
            c1TDBGridVeiculosFornecedor = Classe.CriaGrade(MeuEstilo);
            // The vehicle grid sits in PainelVeiculosTransportador, which was disabled at the
            // start of Load.
            this.PainelVeiculosTransportador.Controls.Add(c1TDBGridVeiculosFornecedor);

            adapterVeiculosFornecedor = this.SControle.CPAG_FORNECEDOR_VEICULO(Sessao);
            // The supplier key "-1" gives an empty but fully shaped cpag_fornecedor_veiculo table
            // for the binding below.
            adapterVeiculosFornecedor.SelectCommand.Parameters[":fornecedor"].Value = "-1";
            adapterVeiculosFornecedor.Fill(ds, "cpag_fornecedor_veiculo");

            c1TDBGridVeiculosFornecedor.SetDataBinding(ds, "cpag_fornecedor_veiculo");
            // The vehicle navigator and the vehicle grid are bound to the same data member of ds.
            NavVeiculosFornecedor.SetDataBinding(ds, "cpag_fornecedor_veiculo");
            c1TDBGridVeiculosFornecedor.AllowFilter = false;
            c1TDBGridVeiculosFornecedor.FilterBar = false;

            Cols = c1TDBGridVeiculosFornecedor.Splits[0].DisplayColumns;

            // The caption names both driver and plate, since the veiculo column holds the value
            // picked from ComboVeiculoFornecedor.
            c1TDBGridVeiculosFornecedor.Columns["veiculo"].Caption = "Motorista/Placa";

            Cols["veiculo"].Style.HorizontalAlignment = AlignHorzEnum.Center;
            Cols["veiculo"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;

            c1TDBGridVeiculosFornecedor.ExtendRightColumn = true;

            // Hides the supplier key and the veiculo_orig column, which leaves veiculo as the only
            // visible column.
            Cols["fornecedor"].Visible = false;
            Cols["veiculo_orig"].Visible = false;

            Cols["veiculo"].Width = 300;

            // Unlike the activity dropdown, which depends on the city, this list is built from the
            // company code in BelvebexConecta.
            ComboVeiculoFornecedor = ComboBelvebex.DropDownCpagVeiculo(Sessao, MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);

            c1TDBGridVeiculosFornecedor.Columns["veiculo"].DropDown = ComboVeiculoFornecedor;
            // Same value-item setup as the region and credit grids: DefaultItem -1, and Translate
            // on so the dropdown text is shown in place of the code.
            c1TDBGridVeiculosFornecedor.Columns["veiculo"].ValueItems.DefaultItem = -1;
            c1TDBGridVeiculosFornecedor.Columns["veiculo"].ValueItems.Translate = true;

            c1TDBGridVeiculosFornecedor.Splits[0].DisplayColumns["veiculo"].ButtonAlways = true;

            // Define a grade da tela de Região Comercial/Atendida pelo Representante
            c1TDBGridRegioesRepresentante = Classe.CriaGrade(MeuEstilo);
            // The representative region grid is built for every program, even though its tab can
            // only be seen under program 233.
            this.painelRepresRegiao.Controls.Add(c1TDBGridRegioesRepresentante);

            adapterRegiaoRepresentante = this.SControle.COML_REPRES_REGIAO(Sessao);
            // Here the key parameter is ":repres". Each adapter names its key differently, so the
            // parameter name must match the query that SControle returns.
            adapterRegiaoRepresentante.SelectCommand.Parameters[":repres"].Value = "-1";
            adapterRegiaoRepresentante.Fill(ds, "coml_repres_regiao");

            c1TDBGridRegioesRepresentante.SetDataBinding(ds, "coml_repres_regiao");
            c1TDBGridRegioesRepresentante.AllowFilter = false;
            c1TDBGridRegioesRepresentante.FilterBar = false;

            Cols = c1TDBGridRegioesRepresentante.Splits[0].DisplayColumns;

            c1TDBGridRegioesRepresentante.Columns["regiao"].Caption = "Região";

            Cols["regiao"].Style.HorizontalAlignment = AlignHorzEnum.Center;
            Cols["regiao"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;

            c1TDBGridRegioesRepresentante.ExtendRightColumn = true;

            // Only the repres key is hidden. The region table has no "_orig" column to hide,
            // unlike the activity and vehicle tables.
            Cols["repres"].Visible = false;

            Cols["regiao"].Width = 300;

            // The region dropdown is filtered by company code, like the vehicle and credit
            // dropdowns.
            ComboRegiaoRepres = ComboBelvebex.DropDownRegiao(Sessao, MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);

            c1TDBGridRegioesRepresentante.Columns["regiao"].DropDown = ComboRegiaoRepres;
            c1TDBGridRegioesRepresentante.Columns["regiao"].ValueItems.DefaultItem = -1;
            c1TDBGridRegioesRepresentante.Columns["regiao"].ValueItems.Translate = true;

            c1TDBGridRegioesRepresentante.Splits[0].DisplayColumns["regiao"].ButtonAlways = true;

            // Define a grade da tela de Fornecedor Referência para Crédito
            c1TDBGridFornecedoresCredito = Classe.CriaGrade(MeuEstilo);
            // The credit grid is placed in PainelFornecedoresCredito, which was disabled at the
            // start of Load.
            this.PainelFornecedoresCredito.Controls.Add(c1TDBGridFornecedoresCredito);

            adapterFornecedoresCredito = this.SControle.cpag_fornecedor_baixa_credito(Sessao);
            // Uses the supplier key "-1", so the table starts with its columns but no data for a
            // real supplier.
            adapterFornecedoresCredito.SelectCommand.Parameters[":fornecedor"].Value = "-1";
            adapterFornecedoresCredito.Fill(ds, "cpag_fornecedor_baixa_credito");

            c1TDBGridFornecedoresCredito.SetDataBinding(ds, "cpag_fornecedor_baixa_credito");
            c1TDBGridFornecedoresCredito.AllowFilter = false;
            c1TDBGridFornecedoresCredito.FilterBar = false;

            // The credit navigator uses the same ds and data member as the grid, so both show the
            // same cpag_fornecedor_baixa_credito rows.
            navFornecedoresCredito.SetDataBinding(ds, "cpag_fornecedor_baixa_credito");

            Cols = c1TDBGridFornecedoresCredito.Splits[0].DisplayColumns;

            // fornecedor_lib holds the supplier picked from ComboFornecedoresCredito. The
            // fornecedor key of the owning supplier is hidden two lines below.
            c1TDBGridFornecedoresCredito.Columns["fornecedor_lib"].Caption = "Fornecedor Liberado";

            Cols["fornecedor_lib"].Style.HorizontalAlignment = AlignHorzEnum.Center;
            Cols["fornecedor_lib"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;

            c1TDBGridFornecedoresCredito.ExtendRightColumn = true;

            Cols["fornecedor"].Visible = false;
            // A single 300-pixel column; ExtendRightColumn lets it grow with the grid.
            Cols["fornecedor_lib"].Width = 300;

            ComboFornecedoresCredito = ComboBelvebex.DropDownFornecedor(Sessao, MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);

            c1TDBGridFornecedoresCredito.Columns["fornecedor_lib"].DropDown = ComboFornecedoresCredito;
            c1TDBGridFornecedoresCredito.Columns["fornecedor_lib"].ValueItems.DefaultItem = -1;
            c1TDBGridFornecedoresCredito.Columns["fornecedor_lib"].ValueItems.Translate = true;

            c1TDBGridFornecedoresCredito.Splits[0].DisplayColumns["fornecedor_lib"].ButtonAlways = true;

            // Comboboxes



            this.ComboBelvebex.ComboGrupoEconomico(
                Sessao,
                BelvebexConecta.Default.MeuEstilo,
                BelvebexConecta.Default.CodigoEmpresa,
                cbGrupoEconomico);

            // These combos must be filled before their SelectedValue bindings are added below. A
            // bound value can only select an item that already exists in the list.
            this.ComboBelvebex.ComboCidade(
                Sessao,
                BelvebexConecta.Default.MeuEstilo,
                BelvebexConecta.Default.CodigoEmpresa,
                CbCidade);

            // The main bank combo and the alternative bank combo are filled by the same ComboBanco
            // helper, each bound later to its own column (banco and banco_2).
            this.ComboBelvebex.ComboBanco(
                Sessao,
                BelvebexConecta.Default.MeuEstilo,
                BelvebexConecta.Default.CodigoEmpresa,
                CbBanco);

            // Puts a new ComboBelvebex instance in the field. The alternative bank combo and every
            // combo filled after it go through this new instance.
            this.ComboBelvebex = new ComboBelvebex.ComboBelvebex();
            this.ComboBelvebex.ComboBanco(
                Sessao,
                BelvebexConecta.Default.MeuEstilo,
                BelvebexConecta.Default.CodigoEmpresa,
                CbBancoAlternativo);

            // The supplier combos are filled for every program, not only for 247, so their
            // bindings to cpag_fornecedor always have items to match.
            this.ComboBelvebex.ComboTipoFornecedor(
                Sessao,
                BelvebexConecta.Default.MeuEstilo,
                BelvebexConecta.Default.CodigoEmpresa,
                CbFornTipo);

            this.ComboBelvebex.ComboCpagModalidadeFornecedor(
                Sessao,
                BelvebexConecta.Default.MeuEstilo,
                BelvebexConecta.Default.CodigoEmpresa,
                CbFornModalidade);

            // ComboComlCondicoesPagto is the only helper here with an extra boolean argument,
            // passed as false.
            this.ComboBelvebex.ComboComlCondicoesPagto(
                Sessao,
                BelvebexConecta.Default.MeuEstilo,
                BelvebexConecta.Default.CodigoEmpresa,
                CbFornCondicaoPagto, false);

            // ComboSimNao is reused for several yes/no style fields: own vehicle, supplier active,
            // accountant active, simple tax option and representative holidays.
            this.ComboBelvebex.ComboSimNao(
                Sessao,
                BelvebexConecta.Default.MeuEstilo,
                BelvebexConecta.Default.CodigoEmpresa,
                CbFornVeiculoProprio);

            this.ComboBelvebex.ComboSimNao(
                Sessao,
                BelvebexConecta.Default.MeuEstilo,
                BelvebexConecta.Default.CodigoEmpresa,
                cbFornAtivo);

            // Supplier account and representative account use the same ComboContaContabil helper,
            // bound to the conta_contabil column of different tables.
            this.ComboBelvebex.ComboContaContabil(
                Sessao,
                BelvebexConecta.Default.MeuEstilo,
                BelvebexConecta.Default.CodigoEmpresa,
                CbFornContaContabil);


            // The accountant's active flag uses the same yes/no list as the supplier's.
            this.ComboBelvebex.ComboSimNao(
                Sessao,
                BelvebexConecta.Default.MeuEstilo,
                BelvebexConecta.Default.CodigoEmpresa,
                CbContAtivo);

            // CorrCbOptanteSimples is bound later to optante_simples of sist_correntista.
            this.ComboBelvebex.ComboSimNao(
                Sessao,
                BelvebexConecta.Default.MeuEstilo,
                BelvebexConecta.Default.CodigoEmpresa,
                CorrCbOptanteSimples);


            // A fixed query of 27 two-letter codes from dual, each used as both codigo and nome.
            // "order by 2" sorts by the nome column, which here gives the same order as the codes.
            String sql = @"select 'AC' codigo, 'AC' nome from dual   union all select 'AL' codigo, 'AL' nome from dual   union all select 'AM' codigo, 'AM' nome from dual   union all select 'AP' codigo, 'AP' nome from dual   union all select 'BA' codigo, 'BA' nome from dual   union all select 'CE' codigo, 'CE' nome from dual   union all select 'DF' codigo, 'DF' nome from dual   union all select 'ES' codigo, 'ES' nome from dual   union all select 'GO' codigo, 'GO' nome from dual   union all select 'MA' codigo, 'MA' nome from dual   union all select 'MG' codigo, 'MG' nome from dual   union all select 'MS' codigo, 'MS' nome from dual   union all select 'MT' codigo, 'MT' nome from dual   union all select 'PA' codigo, 'PA' nome from dual   union all select 'PB' codigo, 'PB' nome from dual   union all select 'PE' codigo, 'PE' nome from dual   union all select 'PI' codigo, 'PI' nome from dual   union all select 'PR' codigo, 'PR' nome from dual   union all select 'RJ' codigo, 'RJ' nome from dual   union all select 'RN' codigo, 'RN' nome from dual   union all select 'RO' codigo, 'RO' nome from dual   union all select 'RR' codigo, 'RR' nome from dual   union all select 'RS' codigo, 'RS' nome from dual   union all select 'SC' codigo, 'SC' nome from dual   union all select 'SE' codigo, 'SE' nome from dual   union all select 'SP' codigo, 'SP' nome from dual   union all select 'TO' codigo, 'TO' nome from dual   order by 2";
            // PreencherCbo fills cbEstado from this query, using codigo as the value field and
            // nome as the text field.
            Belvebex.Default.PreencherCbo(
                cbEstado,
                "codigo",
                "nome",
                sql);

            // The state combo gets no data binding in this method. "SC" is only the selection it
            // starts with.
            cbEstado.SelectedValue = "SC";

            // The representative combos are filled only under program 233. Their SelectedValue
            // bindings further down are still added for every program, bound to combos that may be
            // empty.
            if (codigoPrograma == 233)
            {
                this.ComboBelvebex.ComboSimNao(
                    Sessao,
                    BelvebexConecta.Default.MeuEstilo,
                    BelvebexConecta.Default.CodigoEmpresa,
                    CbReprAtivo);

                this.ComboBelvebex.ComboContaContabil(
                    Sessao,
                    BelvebexConecta.Default.MeuEstilo,
                    BelvebexConecta.Default.CodigoEmpresa,
                    CbReprContaContabil);

                this.ComboBelvebex.ComboTipoRepresentante(
                    Sessao,
                    BelvebexConecta.Default.MeuEstilo,
                    BelvebexConecta.Default.CodigoEmpresa,
                    CbReprTipo);

                this.ComboBelvebex.ComboTipoComissao(
                    Sessao,
                    BelvebexConecta.Default.MeuEstilo,
                    BelvebexConecta.Default.CodigoEmpresa,
                    CbReprTipoComissao);

                this.ComboBelvebex.ComboSupervisorVendas(
                    Sessao,
                    BelvebexConecta.Default.MeuEstilo,
                    BelvebexConecta.Default.CodigoEmpresa,
                    CbReprSupervisor);

                this.ComboBelvebex.ComboGerenteVendas(
                    Sessao,
                    BelvebexConecta.Default.MeuEstilo,
                    BelvebexConecta.Default.CodigoEmpresa,
                    CbReprGerente);

                this.ComboBelvebex.ComboUsuario(
                    Sessao,
                    BelvebexConecta.Default.MeuEstilo,
                    BelvebexConecta.Default.CodigoEmpresa,
                    CbReprUsuario);

                // ComboTabelaPreco is the only helper here that also takes the branch code, so the
                // price tables offered depend on both company and branch.
                this.ComboBelvebex.ComboTabelaPreco(
                    Sessao,
                    BelvebexConecta.Default.MeuEstilo,
                    BelvebexConecta.Default.CodigoEmpresa,
                    BelvebexConecta.Default.CodigoFilial,
                    CbReprTabelaPreco);

                // cbFerias is bound to representante_ferias, whose default value for new rows is
                // set to "N" below.
                this.ComboBelvebex.ComboSimNao(
                    Sessao,
                    BelvebexConecta.Default.MeuEstilo,
                    BelvebexConecta.Default.CodigoEmpresa,
                    cbFerias);
            }

            // Carrega os dados da tabela CORRENTISTA
            
                adapterCorrentista = this.SControle.SIST_CORRENTISTA(Sessao);
                // The main partner table starts filtered by code "-1", so the controls bound below
                // have a table to attach to before any partner is loaded.
                adapterCorrentista.SelectCommand.Parameters[":codigo"].Value = "-1";
                adapterCorrentista.Fill(ds, "sist_correntista");

            // Carrega os dados da tabela CPAG_FORNECEDOR

                adapterFornecedor = this.SControle.CPAG_FORNECEDOR(Sessao);
                // The supplier table is also loaded with "-1" for every program, so its bindings
                // exist whatever the partner type.
                adapterFornecedor.SelectCommand.Parameters[":codigo"].Value = "-1";
                adapterFornecedor.Fill(ds, "cpag_fornecedor");

            // Carrega os dados da tabela CORRENTISTA
                CorrLogin.DataBindings.Add("Text", ds.Tables["sist_correntista"], "login");
                // Text bindings added with this overload update the row when the control is
                // validated, the default DataSourceUpdateMode. Edits reach the DataTable only when
                // focus leaves the control.
                CorrCodigo.DataBindings.Add("Text", ds.Tables["sist_correntista"], "Codigo");
                CorrNome.DataBindings.Add("Text", ds.Tables["sist_correntista"], "nome");
                CorrCpfCnpj.DataBindings.Add("Text", ds.Tables["sist_correntista"], "cpf_cnpj");
                CorrCadastradoPor.DataBindings.Add("Text", ds.Tables["sist_correntista"], "desc_usuario");
                // Dates are bound to Text without formatting enabled, so they appear as the
                // column's default text form.
                CorrDataCadastro.DataBindings.Add("Text", ds.Tables["sist_correntista"], "data_cadastro");
                CorrNomeFantasia.DataBindings.Add("Text", ds.Tables["sist_correntista"], "nome_fantasia");
                CorrUltimaAlteracao.DataBindings.Add("Text", ds.Tables["sist_correntista"], "data_alteracao");
                CorrUsuarioCadastro.DataBindings.Add("Text", ds.Tables["sist_correntista"], "usuario_cadastro");
                CorrUsuarioAlteracao.DataBindings.Add("Text", ds.Tables["sist_correntista"], "desc_usuario_alteracao");
                CorrInscMunicipal.DataBindings.Add("Text", ds.Tables["sist_correntista"], "insc_municipal");
                CorrRG.DataBindings.Add("Text", ds.Tables["sist_correntista"], "rg");
                CorrInscEstadual.DataBindings.Add("Text", ds.Tables["sist_correntista"], "insc_estadual");
                CorrEndereco.DataBindings.Add("Text", ds.Tables["sist_correntista"], "endereco");
                CorrNumero.DataBindings.Add("Text", ds.Tables["sist_correntista"], "numero");
                CorrComplemento.DataBindings.Add("Text", ds.Tables["sist_correntista"], "complemento");
                CorrBairro.DataBindings.Add("Text", ds.Tables["sist_correntista"], "bairro");
                CorrCaixaPostal.DataBindings.Add("Text", ds.Tables["sist_correntista"], "caixa_postal");
                CorrPessoaContato.DataBindings.Add("Text", ds.Tables["sist_correntista"], "pessoa_contato");
                CorrCep.DataBindings.Add("Text", ds.Tables["sist_correntista"], "cep");
                CorrEmail.DataBindings.Add("Text", ds.Tables["sist_correntista"], "e_mail");
                // CorrBloqueado is hidden but bound, so the bloqueado value of the current row
                // stays in a control that can be read in code.
                CorrBloqueado.DataBindings.Add("Text", ds.Tables["sist_correntista"], "bloqueado");
                CorrSite.DataBindings.Add("Text", ds.Tables["sist_correntista"], "home_page");
                // Grava os dados bancários do correntista
                CorrAgencia.DataBindings.Add("Text", ds.Tables["sist_correntista"], "agencia");
                // The bank account fields (agency, account, check digits and holder) all map to
                // columns of sist_correntista, next to banco, which is bound to CbBanco.
                CorrDigitoAgencia.DataBindings.Add("Text", ds.Tables["sist_correntista"], "digito_agencia");
                CorrConta.DataBindings.Add("Text", ds.Tables["sist_correntista"], "conta");
                CorrDigitoConta.DataBindings.Add("Text", ds.Tables["sist_correntista"], "digito_conta");
                CorrTitular.DataBindings.Add("Text", ds.Tables["sist_correntista"], "nome_titulo_conta");

                // Grava os dados bancários alternativos do correntista
                CorrAgenciaAlternativa.DataBindings.Add("Text", ds.Tables["sist_correntista"], "agencia_2");
                // The alternative account uses the "_2" columns and pairs with CbBancoAlternativo,
                // bound to banco_2.
                CorrDigitoAgenciaAlternativa.DataBindings.Add("Text", ds.Tables["sist_correntista"], "digito_agencia_2");
                CorrContaAlternativa.DataBindings.Add("Text", ds.Tables["sist_correntista"], "conta_2");
                CorrDigitoContaAlternativa.DataBindings.Add("Text", ds.Tables["sist_correntista"], "digito_conta_2");
                CorrTitularContaAlternativa.DataBindings.Add("Text", ds.Tables["sist_correntista"], "nome_titular_conta_2");

                CorrOBS.DataBindings.Add("Text", ds.Tables["sist_correntista"], "obs");
                // Each phone number is split into an area-code column and a number column.
                CorrDDDFone.DataBindings.Add("Text", ds.Tables["sist_correntista"], "ddd_fone");
                CorrTelefone.DataBindings.Add("Text", ds.Tables["sist_correntista"], "fone");
                CorrDDDCelular.DataBindings.Add("Text", ds.Tables["sist_correntista"], "ddd_celular");
                CorrCelular.DataBindings.Add("Text", ds.Tables["sist_correntista"], "celular");
                CorrDDDAlternativo.DataBindings.Add("Text", ds.Tables["sist_correntista"], "ddd_fone_2");
                CorrFoneAlternativo.DataBindings.Add("Text", ds.Tables["sist_correntista"], "fone_2");
                CorrDDDFax.DataBindings.Add("Text", ds.Tables["sist_correntista"], "ddd_fax");
                CorrFax.DataBindings.Add("Text", ds.Tables["sist_correntista"], "fax");

                // Grava os dados lógicos e cliente.

                CorrCbOptanteSimples.DataBindings.Add("SelectedValue", ds.Tables["sist_correntista"], "optante_simples");

                // SelectedValue bindings go through the combo's value field, so the column must
                // hold the same kind of value as the combo's items. Otherwise no item is selected.
                cbGrupoEconomico.DataBindings.Add("SelectedValue", ds.Tables["sist_correntista"], "grupo_economico");
                CbBanco.DataBindings.Add("SelectedValue", ds.Tables["sist_correntista"], "banco");
                CbBancoAlternativo.DataBindings.Add("SelectedValue", ds.Tables["sist_correntista"], "banco_2");
                // CbCidade is bound to cidade. The activity dropdown used CbCidade's value before
                // this binding and before the combo was filled.
                CbCidade.DataBindings.Add("SelectedValue", ds.Tables["sist_correntista"], "cidade");

            // Carrega os DropDownFormats da tabela CPAG_FORNECEDOR

                CbFornContaContabil.DataBindings.Add("SelectedValue", ds.Tables["cpag_fornecedor"], "conta_contabil");
                // The supplier combos are bound to cpag_fornecedor, which has its own position,
                // separate from sist_correntista.
                cbFornAtivo.DataBindings.Add("SelectedValue", ds.Tables["cpag_fornecedor"], "ativo");
                CbFornTipo.DataBindings.Add("SelectedValue", ds.Tables["cpag_fornecedor"], "tipo");
                CbFornModalidade.DataBindings.Add("SelectedValue", ds.Tables["cpag_fornecedor"], "modalidade");
                CbFornCondicaoPagto.DataBindings.Add("SelectedValue", ds.Tables["cpag_fornecedor"], "condicao_pagto");
                CbFornVeiculoProprio.DataBindings.Add("SelectedValue", ds.Tables["cpag_fornecedor"], "veiculo_proprio");

            // Carrega os campos da tabela CPAG_FORNECEDOR
                FornInativadoEm.DataBindings.Add("Text", ds.Tables["cpag_fornecedor"], "baixa");
                // Plain Text bindings on supplier fields; numeric and time columns get no explicit
                // format here.
                FornPrazoFrete.DataBindings.Add("Text", ds.Tables["cpag_fornecedor"], "prazo_frete");
                FornLoteMinimo.DataBindings.Add("Text", ds.Tables["cpag_fornecedor"], "lote_minimo");
                FornDiasEntrega.DataBindings.Add("Text", ds.Tables["cpag_fornecedor"], "dias_entrega");
                FornPrazoPagto.DataBindings.Add("Text", ds.Tables["cpag_fornecedor"], "prazo_pagto");
                FornDespesasAdministrativas.DataBindings.Add("Text", ds.Tables["cpag_fornecedor"], "despesas_Administrativa");
                FornHoraEmbarque.DataBindings.Add("Text", ds.Tables["cpag_fornecedor"], "hora_embarque");
                FornInformacoes.DataBindings.Add("Text", ds.Tables["cpag_fornecedor"], "informacoes_adicionais");
                // FornCodigo is hidden but bound. It carries the supplier key of the current
                // cpag_fornecedor row.
                FornCodigo.DataBindings.Add("Text", ds.Tables["cpag_fornecedor"], "codigo");
                // With formatting on and NullValue set to string.Empty, a DBNull column shows as
                // empty text, and clearing the text writes DBNull back. OnPropertyChanged pushes
                // every keystroke to the row at once, not only on validation.
                FornNITINSSPIS.DataBindings.Add("Text", ds.Tables["cpag_fornecedor"], "NIT_INSS_PIS", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
                FornEntidadeSindical.DataBindings.Add("Text", ds.Tables["cpag_fornecedor"], "ENTIDADE_SINDICAL", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            // Carrega os dados da tabela CONT_CONTABILISTA

                adapterContador = this.SControle.CONT_CONTABILISTA(Sessao);
                // The accountant table starts with "-1" like the others, giving CbContAtivo and
                // the accountant fields something to bind to.
                adapterContador.SelectCommand.Parameters[":codigo"].Value = "-1";
                adapterContador.Fill(ds, "cont_contabilista");

            // Define o DataBind e Atualiza o DropDownFormat da tabela CONT_CONTABILISTA

                CbContAtivo.DataBindings.Add("SelectedValue", ds.Tables["cont_contabilista"], "ativo");

            // Carrega os campos da tabela CONT_CONTABILISTA
                ContInativadoEm.DataBindings.Add("Text", ds.Tables["cont_contabilista"], "baixa");
                // ContCodigo is hidden but bound, and carries the accountant key of the current
                // row.
                ContCRC.DataBindings.Add("Text", ds.Tables["cont_contabilista"], "crc");
                ContCodigo.DataBindings.Add("Text", ds.Tables["cont_contabilista"], "codigo");

            // Carrega os dados da tabela COML_REPRES

                adapterRepresentante = this.SControle.COML_REPRES(Sessao);
                // Loads coml_repres with "-1". Its column defaults are set only after the
                // bindings, further down.
                adapterRepresentante.SelectCommand.Parameters[":codigo"].Value = "-1";
                adapterRepresentante.Fill(ds, "coml_repres");

            // Define o DataBind e Atualiza os DropDownFormats da tabela COML_REPRES

                CbReprAtivo.DataBindings.Add("SelectedValue", ds.Tables["coml_repres"], "ativo");
                // These bindings are added for every program, even when the representative combos
                // were not filled because the program is not 233.
                ReprCodigo.DataBindings.Add("Text", ds.Tables["coml_repres"], "codigo");
                ReprInativadoEm.DataBindings.Add("Text", ds.Tables["coml_repres"], "baixa");
                ReprComissao.DataBindings.Add("Text", ds.Tables["coml_repres"], "comissao");
                ReprComissaoFaturamento.DataBindings.Add("Text", ds.Tables["coml_repres"], "comissao_faturamento");
                ReprComissaoFixa.DataBindings.Add("Text", ds.Tables["coml_repres"], "comissao_fixa");
                ReprComissaoReduzida.DataBindings.Add("Text", ds.Tables["coml_repres"], "comissao_reduzida");
                ReprCotaVenda.DataBindings.Add("Text", ds.Tables["coml_repres"], "cota");
                ReprComissaoLiquidacao.DataBindings.Add("Text", ds.Tables["coml_repres"], "comissao_liquidacao");
                // ReprLogin is hidden but bound to the login column of coml_repres, separate from
                // CorrLogin, which is bound to sist_correntista.
                ReprLogin.DataBindings.Add("Text", ds.Tables["coml_repres"], "login");
                CbReprContaContabil.DataBindings.Add("SelectedValue", ds.Tables["coml_repres"], "conta_contabil");
                CbReprGerente.DataBindings.Add("SelectedValue", ds.Tables["coml_repres"], "gerente_vendas");
                CbReprSupervisor.DataBindings.Add("SelectedValue", ds.Tables["coml_repres"], "supervisor");
                CbReprTabelaPreco.DataBindings.Add("SelectedValue", ds.Tables["coml_repres"], "tabela_preco");
                CbReprTipo.DataBindings.Add("SelectedValue", ds.Tables["coml_repres"], "tipo");
                CbReprTipoComissao.DataBindings.Add("SelectedValue", ds.Tables["coml_repres"], "tipo_comissao");
                CbReprUsuario.DataBindings.Add("SelectedValue", ds.Tables["coml_repres"], "usuario");

                // cbFerias is bound to representante_ferias, whose new-row default is set to "N"
                // below.
                cbFerias.DataBindings.Add("SelectedValue", ds.Tables["coml_repres"], "representante_ferias");

            // The form's BindingContext gives each table its own CurrencyManager. Moving one of
            // these four moves only the controls bound to that table, so each table must be
            // positioned on its own.
            cm = (CurrencyManager)this.BindingContext[ds.Tables["sist_correntista"]];
            cmFornecedor = (CurrencyManager)this.BindingContext[ds.Tables["cpag_fornecedor"]];
            cmContador = (CurrencyManager)this.BindingContext[ds.Tables["cont_contabilista"]];
            cmRepresentante = (CurrencyManager)this.BindingContext[ds.Tables["coml_repres"]];

            // Rows added to coml_repres from now on start with 0 in the commission and quota
            // columns, tipo "R", ativo "S" and representante_ferias "N". For example, a new row
            // has comissao = 0 and tipo = "R" until the user changes them.
            ds.Tables["coml_repres"].Columns["comissao_faturamento"].DefaultValue = 0;
            ds.Tables["coml_repres"].Columns["comissao"].DefaultValue = 0;
            ds.Tables["coml_repres"].Columns["cota"].DefaultValue = 0;
            ds.Tables["coml_repres"].Columns["comissao_liquidacao"].DefaultValue = 0;
            ds.Tables["coml_repres"].Columns["comissao_reduzida"].DefaultValue = 0;
            ds.Tables["coml_repres"].Columns["comissao_fixa"].DefaultValue = 0;
            ds.Tables["coml_repres"].Columns["representante_ferias"].DefaultValue = "N";
            ds.Tables["coml_repres"].Columns["tipo"].DefaultValue = "R";
            ds.Tables["coml_repres"].Columns["ativo"].DefaultValue = "S";

            // Only the loading of the first partner is guarded. Errors in the setup above still
            // escape Load.
            try
            {
                // This reads the code from the row the search grid currently points at and loads
                // that partner. If consulta_correntista has no rows, the form opens with no
                // partner loaded. Any error while loading is shown to the user. The lowercase name
                // resolves to the table bound at 135 because DataSet table lookup ignores case
                // when only one table matches.
                if (ds.Tables["consulta_correntista"].Rows.Count > 0)
                {
                    // The row index comes from the Position of the ds/consulta_correntista binding
                    // manager and is used directly on Rows. Its codigo is stored as text in
                    // codigoSelecionado.
                    codigoSelecionado = ds.Tables["consulta_correntista"].Rows[this.BindingContext[ds, "consulta_correntista"].Position]["codigo"].ToString();
                    ConsultaCorrentista();
                }
            }
            catch (Exception ex)
            {
                // The error is only shown, and Load goes on to make the tabs visible. The form
                // still opens, without the failed partner.
                MessageBox.Show(ex.Message, this.Text, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            // The tab set and its panel are shown only now, after all bindings and the first load
            // are done.
            TabelaGuias.Visible = true;
            PainelGuias.Visible = true;

            // Update repaints invalidated areas at once, so the now-visible tabs appear before the
            // method returns.
            this.Update();

            // The basic data tab is selected and brought to the front, so the form always opens on
            // it, whatever role tabs are visible.
            GuiaDadosBasicos.Select();
            GuiaDadosBasicos.Show();
        }


    }

}
