/*
 * Loads a stored retail order into the form, rebuilds the product lookup list, prints the order
 * and finalizes it. The order lookup handler clears the form with LimpaDados. It then either shows
 * the order search grid or runs ConsultaPedido and ConsultaPedidoItens, which fill the header
 * controls and re-add each stored item through the shared item fields and AdicionaItemPedido.
 * ConsultaPedido ends by rebuilding the product list, whose prices depend on the price table it
 * has just selected. Printing and finalizing both save the header and then the items first,
 * stopping when erro_gravar_itens is "S". Finalizing then works out a CFOP code before calling
 * FinalizaPedido.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Windows.Forms;
using SControle;
using System.Web;
using System.Net.Mail;
using System.Security.Cryptography;
using Telerik.WinControls.UI;
using Telerik.WinControls;
using Newtonsoft.Json;
using System.IO.Compression;
using System.Net.Http;
using C1.Win.C1FlexGrid;
using System.Text.RegularExpressions;

namespace Belvebex
{
    public partial class FormPedidoVarejo : Form
    {
        /// <summary>
        /// Rebuilds the "sist_combo_produto" table in ds with the company's active products that
        /// are sellable (type V or S, or a positive f_esto_venda result) and have a sale price
        /// above zero in the chosen price table. Each row carries local stock quantity, the
        /// formatted sale price and the cost truncated to two decimals. When _mostraLote is "S" the
        /// lot table is outer-joined, so a product can appear once per lot, with the lot quantity,
        /// number and dates.
        /// </summary>
        private void AlimentaComboConsultaProduto()
        {
            string scondLote = "";
            string sFromLote = "";
            string sCampoLote = "";

            // The three _mostraLote checks must stay in step: the lot filter and lot columns use
            // alias c, which exists only in the FROM clause that includes esto_lote.
            if (_mostraLote == "S")
            {
                // (+) is Oracle's outer-join marker, so products with no lot row are kept; the
                // qtde test then drops lots with zero or negative quantity while keeping rows
                // where no lot matched.
                scondLote = " and b.empresa = c.empresa(+)" +
                 " and b.filial = c.filial(+)" +
                 " and b.produto = c.produto(+)" +
                 " and (c.qtde is null or c.qtde > 0)";
            }
            //join esto_lote a
            if (_mostraLote == "S")
            {
                sFromLote = " from v_enge_produto_cadastro a, esto_estoque b, esto_lote c ";
            }
            else
            {
                sFromLote = " from v_enge_produto_cadastro a, esto_estoque b ";
            }

            if (_mostraLote == "S")
            {
                sCampoLote = ", c.qtde qtde_lote, c.lote, to_char(c.fabricacao, 'dd/mm/yyyy') fabricacao, to_char(c.validade, 'dd/mm/yyyy') validade ";
            }

            // -1 is sent as the price table code when nothing usable is selected; the empty catch
            // absorbs a null SelectedValue or a value Convert.ToInt32 cannot parse.
            int codTabelaPreco = -1;
            try
            {
                if (cbTabelaPreco.SelectedValue.ToString().Length != 0)
                {
                    codTabelaPreco = Convert.ToInt32(cbTabelaPreco.SelectedValue);
                }
            }
            catch
            {
            }

            try
            {
                // Clearing first stops Fill from adding rows on top of an earlier load; the catch
                // absorbs the exception raised on the first call, before the table exists in ds.
                ds.Tables["sist_combo_produto"].Clear();
            }
            catch
            {
            }
            string comboProduto;
            // The sale price function appears both as a column and in the WHERE clause, so only
            // products priced above zero are listed. The esto_estoque join is outer and fixed to
            // stock 1, so products with no stock row still appear. The mask '999g999g990d00000'
            // uses the session's group and decimal separators and five decimals. "order by 1,2"
            // sorts by description, then by code.
            comboProduto = "select a.desc_produto nome, a.produto codigo, a.unidade, " +
                                " f_esto_qtde_estoque_local(a.empresa, " + _filialEstoque + ", a.produto, null) qtde, " +
                                " to_char(f_cust_preco_venda(a.empresa, " + _filialTabelaPreco + ", a.produto, " + codTabelaPreco + "),'999g999g990d00000') preco_venda, " +
                                " to_char(trunc(f_cust_preco_custo(a.empresa, " + _filialTabelaPreco + ", a.produto),2),'999g999g990d00000') preco_custo " +
                                sCampoLote +
                                sFromLote +
                            " where a.empresa = " + _empresa +
                                " and (a.tipo_produto in ('V','S') or ( f_esto_venda(a.empresa, a.tipo_produto, a.produto) > 0)) " +
                                " and f_cust_preco_venda(a.empresa, " + _filialTabelaPreco + ", a.produto, " + codTabelaPreco + ") > 0" +
                                " and a.empresa = b.empresa(+)" +
                                " and a.produto = b.produto(+)" +
                                " and 1 = b.estoque(+)" +
                                scondLote +
                                " and a.data_inativo is null " +
                            " order by 1,2 ";
            // Fill creates the table in ds on first use and reuses it afterwards; the adapter is
            // kept in the adapterComboProduto field.
            adapterComboProduto = SControle.SQL_CONSULTA(Sessao, comboProduto);
            adapterComboProduto.Fill(ds, "sist_combo_produto");
        }

        /// <summary>
        /// Order lookup handler. If an insert is pending (inserirClicado), it offers to save
        /// through btGravar_Click before the form is wiped; answering No discards the unsaved data.
        /// An empty order number opens the search grid; otherwise the typed number is loaded, first
        /// assuming the current filial.
        /// </summary>
        private void button3_Click(object sender, EventArgs e)
        {
            ConsultouCliente = true;
            DialogResult result = DialogResult.No;
            if (inserirClicado)
            {
                result = MessageBox.Show("O pedido não foi gravado. Deseja gravar ? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (result == DialogResult.Yes)
                {
                    btGravar_Click(null, null);
                }
            }

            if (pdNumero.Text.Length == 0)
            {
                AtualizaConsultaPedido();
                LimpaDados();
                c1TDBGridConsultaPedido.BringToFront();
                c1TDBGridConsultaPedido.Show();
            }
            else
            {
                LimpaDados();
                // Only the starting filial; ConsultaPedido overwrites _filialPedido with the
                // filial stored on the order row.
                _filialPedido = _filial;
                // ConsultaPedido must run before ConsultaPedidoItens: it sets pdSituacao and
                // PercDescontoPedido, which the item load reads once its loop ends.
                ConsultaPedido();
                ConsultaPedidoItens();
                btConsultaPedido.Focus();
            }
        }

        //LIMPAR OS DADOS DIGITADOS ANTES DE REALIZAR A CONSULTA DE UM NOVO PEDIDO
        private void LimpaDados()
        {
            HabilitaCampos();
            InicializaCampos();

            TxtPedidoGravar.Text = "";
            pdBairro.Text = "";
            pdCEP.Text = "";
            pdCodigoCliente.Text = "";
            pdCPFCNPJ.Text = "";
            pdDDDFone.Text = "";
            pdDesconto.Text = "";
            pdDescontoItem.Text = "";
            pdDescSituacao.Text = "";
            pdCupom.Text = "";
            pdEmail.Text = "";
            pdEmissao.Text = "";
            pdEndereco.Text = "";
            FiguraProduto.DataField = string.Empty;
            pdFone.Text = "";
            pdInscEstadual.Text = "";
            pdNomeCliente.Text = "";
            pdNumeroEndereco.Text = "";
            pdOBS.Text = "";
            pdParcelas.Text = "";
            pdPercDesconto.Text = "";
            pdPrecoUnitario.Text = "";
            pdProduto.Text = "";
            pdDescProduto.Text = "";
            pdQtde.Text = "";
            // Situation 0 is the only one btFinalizar_Click accepts, and ConsultaPedidoItens locks
            // the form for 1, 2 and 3.
            pdSituacao = 0;
            pdTotal.Text = "";
            pdUnidade.Text = "";
            pdValorComDesconto.Text = "";
            pdValorItem.Text = "";
            pdVencto.Text = "";
            PercDescontoPedido = "";
            TxtQtdeItens.Text = "";
            qtdePedido = 0;
            pdComplemento.Text = "";
            pdEstoqueAtual.Text = "";
            tbPontos.Text = "";
            FiguraProduto.Image = null;
            cbRepres.SelectedValue = _representantePrincipal;
            string sqlFaturar;
            string parametroPadraoCFOP;
            // Reads a company/filial parameter with 'S' as its default and maps it to cbFaturar
            // values: "S" becomes "1", "C" stays "C", and anything else, including an empty
            // result, becomes "3". ConsultaPedido applies the same mapping to the stored faturar
            // column.
            sqlFaturar = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 930,'S')) from dual ";
            parametroPadraoCFOP = Classe.DBRetornaValor(sqlFaturar);
            if (parametroPadraoCFOP == "S")
            {
                parametroPadraoCFOP = "1";
            }
            else if (parametroPadraoCFOP == "C")
            {
                parametroPadraoCFOP = "C";
            }
            else
            {
                parametroPadraoCFOP = "3";
            }
            cbFaturar.SelectedValue = parametroPadraoCFOP;
            CbCidade.SelectedValue = cidadeEmpresa;
            cbFormaPagto.SelectedValue = 1;
            HabilitaCampos();
            // PARA LIMPAR O FLEXGRID (NOVO PEDIDO)
            int i;
            // Removal runs from the last row down to row 1, so earlier indexes stay valid and row
            // 0 is never removed; with 4 rows it removes 3, 2 and then 1.
            i = fg.Rows.Count - 1;
            for (; i > 0; --i)
            {
                fg.RemoveItem(i);
            }
        }

        /// <summary>
        /// Reads the order's items from belvebex_consulta_pedido_itens through a ref cursor. For
        /// each row it fills the form's shared item fields (product, quantity, prices, discount,
        /// taxes, cost, lot, points, purchase order link) and calls AdicionaItemPedido, which adds
        /// the item from those fields. At the end it copies the order discount into the screen and
        /// locks the form for non-open orders.
        /// </summary>
        private void ConsultaPedidoItens()
        {
            double TotalItem;
            TotalItem = 0;
            OracleConnection cnOrcl = Classe.ConexaoBanco();
            cnOrcl.Open();
            OracleCommand cmdOrcl = Classe.ConexaoComando("pkgBelvebex.belvebex_consulta_pedido_itens");
            cmdOrcl.Connection = cnOrcl;
            cmdOrcl.CommandType = CommandType.StoredProcedure;
            cmdOrcl.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa;
            cmdOrcl.Parameters.Add("p_filial", OracleType.Number, 20).Value = _filialPedido;
            cmdOrcl.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = pdNumero.Text;
            // The procedure returns its rows through this output cursor, and ExecuteReader reads
            // them.
            cmdOrcl.Parameters.Add("cursor_pedido", OracleType.Cursor).Direction = ParameterDirection.Output;

            try
            {
                // The reader obtained from Classe.DBReader is replaced at once by the one
                // ExecuteReader returns.
                OracleDataReader dr = Classe.DBReader();
                dr = cmdOrcl.ExecuteReader();
                while (dr.Read())
                {
                    codigoProduto = dr["produto"].ToString();
                    descProduto = dr["descricao"].ToString();
                    UnidadeProduto = dr["unidade_uso"].ToString();
                    QtdeProduto = dr["qtde"].ToString();
                    PrecoUnitarioProduto = dr["preco_unitario"].ToString();
                    ValorItemProduto = dr["valor_item"].ToString();
                    PercDescontoProduto = dr["perc_desconto"].ToString();
                    PercICMSProduto = dr["perc_icms"].ToString();
                    PercIPIProduto = dr["perc_ipi"].ToString();
                    valorCusto = Convert.ToDouble(dr["valor_custo"].ToString());
                    valorOrigem = Convert.ToDouble(dr["valor_origem"].ToString());
                    _loteProduto = dr["lote_estoque"].ToString();
                    _loteFabricacao = dr["lote_fabricacao"].ToString();
                    _loteValidade = dr["lote_validade"].ToString();
                    pontos_item = dr["pontos"].ToString();
                    pontos_item_kit = dr["pontos_kit"].ToString();
                    GravarItem = "N";
                    sequenciaItem = Convert.ToInt32(dr["sequencia"].ToString());
                    OrdemCompra = "";
                    ItemOrdemCompra = 0;
                    // The purchase order item number is read only when a purchase order is
                    // present; otherwise OrdemCompra stays "" and ItemOrdemCompra stays 0.
                    if (dr["ordem_compra"].ToString().Length > 0)
                    {
                        OrdemCompra = dr["ordem_compra"].ToString();
                        if (dr["item_compra"].ToString().Length > 0)
                        {
                            ItemOrdemCompra = Convert.ToInt32(dr["item_compra"].ToString());
                        }
                    }
                    // valor_origem arrives as a total and is turned into a per-unit value: 30 with
                    // qtde 3 gives 10. A quantity that cannot be parsed uses 1 and leaves the
                    // value unchanged. A quantity of 0 parses, and double division then yields
                    // infinity, or NaN for 0/0, with no exception.
                    try
                    {
                        TotalItem = Convert.ToDouble(QtdeProduto);
                    }
                    catch
                    {
                        TotalItem = 1;
                    }
                    valorOrigem = valorOrigem / TotalItem;
                    AdicionaItemPedido();
                    // Points are emptied after each item, so they are blank once the last item has
                    // been added.
                    pontos_item = string.Empty;
                    pontos_item_kit = string.Empty;
                }
            }
            catch (Exception erro)
            {
                MessageBox.Show("Erro: " + erro);
            }
            // Cleanup runs after both success and a shown error, because the catch does not
            // rethrow.
            cmdOrcl.Dispose();
            cnOrcl.Close();
            cnOrcl.Dispose();
            //*************ATUALIZA OS PERCENTUAIS DESCONTO E DESCONTO ***********************************************

            pdPercDesconto.Text = PercDescontoPedido;
            //Desabilito os objetos caso o pedido não esteja em aberto
            if (pdSituacao == 2 || pdSituacao == 1 || pdSituacao == 3)
            {
                // Situations 1, 2 and 3 lock the form; 0 and any other value leave it editable.
                Desabilita();
            }
        }

        /// <summary>
        /// Loads the order header from belvebex_consulta_pedido into the screen controls, starting
        /// from cleared and initialized fields; if the cursor returns no row, those initial values
        /// remain. It then makes sure a price table value is set, keeps the CPF/CNPJ in _cpfCnpj,
        /// resets the observation combo, sets the boleto button and refreshes the product list.
        /// </summary>
        private void ConsultaPedido()
        {
            int tipoPedido = 0;
            HabilitaCampos();
            InicializaCampos();
            OracleConnection cnOrcl = Classe.ConexaoBanco();
            cnOrcl.Open();
            OracleCommand cmdOrcl = Classe.ConexaoComando("pkgBelvebex.belvebex_consulta_pedido");
            cmdOrcl.Connection = cnOrcl;
            cmdOrcl.CommandType = CommandType.StoredProcedure;
            cmdOrcl.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa;
            cmdOrcl.Parameters.Add("p_filial", OracleType.Number, 20).Value = _filialPedido;
            cmdOrcl.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = pdNumero.Text;
            cmdOrcl.Parameters.Add("cursor_pedido", OracleType.Cursor).Direction = ParameterDirection.Output;
            try
            {
                OracleDataReader dr = Classe.DBReader();
                dr = cmdOrcl.ExecuteReader();
                while (dr.Read())
                {
                    TxtPedidoGravar.Text = pdNumero.Text;
                    pdBairro.Text = dr["bairro"].ToString();
                    pdCEP.Text = dr["cep"].ToString();
                    pdCodigoCliente.Text = dr["cliente"].ToString();
                    pdCPFCNPJ.Text = dr["cpf_cnpj"].ToString();
                    pdDDDFone.Text = dr["ddd_fone"].ToString();
                    pdEmail.Text = dr["e_mail"].ToString();
                    // Dates go through Convert.ToDateTime; a null column gives "" and throws, so
                    // the catch shows the error and the fields after it in the row stay unset.
                    pdEmissao.Value = Convert.ToDateTime(dr["emissao"].ToString());
                    pdEndereco.Text = dr["endereco"].ToString();
                    pdFone.Text = dr["fone"].ToString();
                    pdInscEstadual.Text = dr["insc_estadual"].ToString();
                    pdNomeCliente.Text = dr["nome"].ToString();
                    pdNumeroEndereco.Text = dr["numero"].ToString();
                    pdOBS.Text = dr["obs"].ToString();
                    pdParcelas.Text = dr["parcelas_titulo"].ToString();
                    // From here on, the item load, the boleto check, printing and finalizing use
                    // the filial stored on the order rather than the one the lookup started with.
                    _filialPedido = Convert.ToDecimal(dr["filial"].ToString());
                    pdSituacao = Convert.ToInt32(dr["situacao"].ToString());
                    pdDescSituacao.Text = ControleSituacaoPedido((decimal)pdSituacao);
                    pdCupom.Text = dr["cupom_fiscal"].ToString();
                    PercDescontoPedido = dr["perc_desconto"].ToString();
                    pdVencto.Value = Convert.ToDateTime(dr["data_faturar"].ToString());
                    CbCidade.SelectedValue = dr["cidade"].ToString();
                    string faturar_selecionado;
                    faturar_selecionado = dr["faturar"].ToString();
                    // Same mapping as in LimpaDados; a code other than S, C or N is passed to the
                    // combo unchanged.
                    if (faturar_selecionado == "S")
                    {
                        cbFaturar.SelectedValue = "1";
                    }
                    else if (faturar_selecionado == "C")
                    {
                        cbFaturar.SelectedValue = "C";
                    }
                    else if (faturar_selecionado == "N")
                    {
                        cbFaturar.SelectedValue = "3";
                    }
                    else
                    {
                        cbFaturar.SelectedValue = dr["faturar"].ToString();
                    }
                    cbFormaPagto.SelectedValue = dr["forma_pagamento"].ToString();
                    cbRepres.SelectedValue = dr["repres"].ToString();
                    tipoPedido = Convert.ToInt32(dr["tipo_pedido"].ToString());
                    // Types 5, 6 and 3 select the matching radio button and any other number
                    // selects RBVenda. btFinalizar_Click maps back only 5 and 6, so an RBVenda
                    // order finalizes as type 0.
                    if (tipoPedido == 5)
                    {
                        RBBonificado.Checked = true;
                    }
                    else if (tipoPedido == 6)
                    {
                        RBFidelidade.Checked = true;
                    }
                    else if (tipoPedido == 3)
                    {
                        RBOrcamento.Checked = true;
                    }
                    else
                    {
                        RBVenda.Checked = true;
                    }
                    cbTabelaPreco.SelectedValue = Convert.ToInt32(dr["tabela_preco"].ToString());
                    pdComplemento.Text = dr["complemento"].ToString();
                    pdPrazos.Text = dr["prazo"].ToString();
                    lbMesa.Text = dr["mesa"].ToString();
                }
            }
            catch (Exception erro)
            {
                MessageBox.Show("Erro: " + erro);
            }
            cmdOrcl.Dispose();
            cnOrcl.Close();
            cnOrcl.Dispose();

            try
            {
                // A null SelectedValue makes ToString throw, and the catch applies the same "0"
                // default as an empty value.
                if (cbTabelaPreco.SelectedValue.ToString().Length == 0)
                {
                    cbTabelaPreco.SelectedValue = "0";
                }
            }
            catch
            {
                cbTabelaPreco.SelectedValue = "0";
            }

            _cpfCnpj = pdCPFCNPJ.Text;
            cbObs.SelectedValue = -1;
            ControleBotaoBoleto();
            // Must come after cbTabelaPreco is set, because the product query uses its value as
            // the price table code.
            AlimentaComboConsultaProduto();
        }

        /// <summary>
        /// Enables the boleto button only when crec_titulo returns a titulo_padrao for this order;
        /// an empty result disables it. Single quotes in the order number are doubled so the number
        /// stays inside the SQL string literal.
        /// </summary>
        private void ControleBotaoBoleto()
        {
            _tituloPadrao = Classe.DBRetornaValor("Select to_char(titulo_padrao) from crec_titulo where empresa = " + _empresa + " and filial = " + _filialPedido + " and pedido = '" + pdNumero.Text.Replace("'", "''") + "'");
            if (_tituloPadrao.Length > 0)
            {
                btBoleto.Enabled = true;
            }
            else
            {
                btBoleto.Enabled = false;
            }
        }

        private void FormPedidoVarejo_SizeChanged(object sender, EventArgs e)
        {
            // Recomputes the grid layout whenever the form is resized; the Shown handler does the
            // same on first display.
            CalculaFG();
        }

        private void FormPedidoVarejo_MaximumSizeChanged(object sender, EventArgs e)
        {
        }

        private void FormPedidoVarejo_Shown(object sender, System.EventArgs e)
        {
            CalculaFG();
        }

        private void btConsultarCliente_Click(object sender, EventArgs e)
        {
            ConsultouCliente = true;
            c1TDBGridConsultaCliente.BringToFront();
            c1TDBGridConsultaCliente.Show();
        }

        private void btConsultaProduto_Click(object sender, System.EventArgs e)
        {
            // DA BUG NA TELA DE CONSULTA QUANDO CHAMA A MESMA PELO BOTÃO 
            _loteQtde = 0;
            // Lot fields are reset together with _loteQtde so that a lot picked earlier is not
            // carried into the next product chosen from the grid.
            _loteProduto = "";
            _loteFabricacao = "";
            _loteValidade = "";
            AlimentaComboConsultaProduto();
            c1TDBGridConsultaProduto.BringToFront();
            c1TDBGridConsultaProduto.Show();
            c1TDBGridConsultaProduto.Select();
        }

        /// <summary>
        /// Saves the order and then prints it. One parameter (default 'N') turns on compact mode
        /// and another gives the report module (default 'rel1993.rep'). In compact mode the user
        /// chooses: Yes starts ifrun60.exe with fmb1993.fmx, and No runs the report module. Outside
        /// compact mode the report is always used.
        /// </summary>
        private void btImprimir_Click(object sender, System.EventArgs e)
        {
            // GRAVAR O PEDIDO - CABEÇARIO e ITENS
            GravarCabecalhoPedido();
            // A header save error stops the method before the items are saved and before anything
            // is printed.
            if (erro_gravar_itens == "S") return;
            GravarPedidoItens();
            inserirClicado = false;

            string sql = string.Empty;
            // The cleaned number sits inside single-quoted command-line arguments; for example "
            // 12'3 " becomes "123".
            string numeroPedido = ArgumentoPedido(pdNumero.Text);

            sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 771,'N')) from dual ";
            string ImpressoComp = Classe.DBRetornaValor(sql);

            sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 960,'rel1993.rep')) from dual ";
            string Relatorio = Classe.DBRetornaValor(sql);

            // COMPACTO - CHAMAR O FORMS - fmb1993.fmx
            if (ImpressoComp == "S")
            {
                if (MessageBox.Show("Impressão do pedido: " + pdNumero.Text + "\nConfirma impressão modelo Matricial?", "Impressão",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) == System.Windows.Forms.DialogResult.Yes)
                {
                    string sistema;
                    string sistema2;
                    string sistema3;
                    sistema = "fmb1993.fmx";
                    sistema2 = "ifrun60.exe";
                    // Builds the runtime arguments: module path under Classe.PathBelvebex(), the
                    // connection string as USERID, then company, the order's filial and the
                    // cleaned order number; Process.Start returns without waiting for the program.
                    sistema3 = " module='" +
                        Classe.PathBelvebex() + sistema + "' USERID='" + Belvebex.Default.StringConexao +
                        "'" + "  p_empresa=" + _empresa + "  p_filial=" + _filialPedido + "  p_pedido='" + numeroPedido + "'";
                    System.Diagnostics.Process.Start(sistema2, sistema3);
                }
                else
                {
                    string sistema3;
                    // The same number is passed as the initial, final and single-order parameter
                    // so that the report covers just this order; Convert.ToChar(34) wraps the
                    // program title in double quotes so its spaces stay in one argument.
                    sistema3 = " module='" + Classe.PathBelvebex() + Relatorio + "' USERID='" + Belvebex.Default.StringConexao +
                        "'" + "  p_empresa=" + _empresa + "  p_filial=" + _filialPedido + "  p_pedido_inicial='" + numeroPedido + "' p_pedido_final='" + numeroPedido + "' p_pedido='" + numeroPedido +
                        "' p_login=" + BelvebexConecta.Default.CodigoUsuario + "  p_titulo_programa=" + Convert.ToChar(34) +
                        descricaoPrograma + Convert.ToChar(34) + " ";

                    Classe.GeraRelatorioReports(sistema3);
                }
            }
            else
            {
                // NORMAL - CHAMAR O REPORTS - rel1993.rep (relatorios integrados)
                string sistema3;
                sistema3 = " module='" + Classe.PathBelvebex() + Relatorio + "' USERID='" + Belvebex.Default.StringConexao +
                    "'" + "  p_empresa=" + _empresa + "  p_filial=" + _filialPedido + "  p_pedido_inicial='" + numeroPedido + "' p_pedido_final='" + numeroPedido + "' p_pedido='" + numeroPedido +
                    "' p_login=" + BelvebexConecta.Default.CodigoUsuario + "  p_titulo_programa=" + Convert.ToChar(34) +
                    descricaoPrograma + Convert.ToChar(34) + " ";

                Classe.GeraRelatorioReports(sistema3);
            }
        }

        private static string ArgumentoPedido(string pedido)
        {
            // Null becomes an empty string; the pattern removes every single quote, double quote
            // and whitespace character.
            return Regex.Replace(pedido ?? string.Empty, "['\"\\s]", "");
        }

        /// <summary>
        /// Finalizes the open order. It reads three parameters and runs every validation (not a
        /// budget, the payment method has a settlement type, situation 0), showing one message per
        /// failed check. After confirmation it saves the header and items. When the order's filial
        /// is below 500 and the invoicing parameter is "S", it picks the CFOP. FinalizaPedido runs
        /// only if the CFOP step did not stop it.
        /// </summary>
        private void btFinalizar_Click(object sender, System.EventArgs e)
        {
            string sql = "";
            try
            {
                // Each parameter read has a fallback for when the query throws: "S" for the
                // invoicing parameter, "N" for freight and "S" for parametroChama3000.
                sql = "select F_SIST_VALOR_PARAMETRO(" + _empresa + ", " + _filial + ", 814) from dual ";
                parametroFatura = Classe.DBRetornaValor(sql);
            }
            catch
            {
                parametroFatura = "S";
            }
            string CobraFrete = "N";
            try
            {
                sql = "select F_SIST_VALOR_PARAMETRO(" + _empresa + ", " + _filial + ", 1149) from dual ";
                CobraFrete = Classe.DBRetornaValor(sql);
            }
            catch
            {
                CobraFrete = "N";
            }
            CobraFrete = "N";
            if (CobraFrete == "S")
            {
                DialogResult result = DialogResult.No;
                result = MessageBox.Show("Já foi alterado a forma de cobrança do Frete? ", "Finalizar pedido - Frete", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (result == DialogResult.No)
                {
                    return;
                }
            }

            try
            {
                sql = "select F_SIST_VALOR_PARAMETRO(" + _empresa + ", " + _filial + ", 813) from dual ";
                parametroChama3000 = Classe.DBRetornaValor(sql);
            }
            catch
            {
                parametroChama3000 = "S";
            }

            // VARIAVEIS DE VALIDAÇÃO DOS CAMPOS ANTES DE FINALIZAR O PEDIDO
            bool bExec = true;
            // -1 stays when the query throws or returns something Convert.ToDecimal cannot parse,
            // which triggers the message below.
            Decimal nTipoBaixa = -1;
            int nCount = 0;

            //1º TESTE TIPO DE PEDIDO
            if (RBOrcamento.Checked)
            {
                MessageBox.Show("Orçamentos não podem ser finalizados. Verifique o tipo de pedido acima nesta tela");
                bExec = false;
            }

            // 2º TESTE TIPO DE BAIXA
            sql = "select to_char(f_cont_tipo_baixa(" + _empresa + ", " + cbFormaPagto.SelectedValue + ")) from dual";
            try
            {
                string retorno = "";
                retorno = Classe.DBRetornaValor(sql);
                nTipoBaixa = Convert.ToDecimal(retorno);
            }
            catch { }
            if (nTipoBaixa == -1)
            {
                MessageBox.Show("Tipo de baixa não informado no programa 309");
                bExec = false;
            }
            // 4º STATUS - SOMENTE PEDIDOS EM ABERTO             
            if (pdSituacao != 0)
            {
                // Situation 0 is the open state loaded by ConsultaPedido or set by LimpaDados.
                MessageBox.Show("Somente pedidos em aberto podem ser finalizados");
                bExec = false;
            }

            // The checks above all run before this test, so the user sees every problem at once
            // rather than only the first.
            if (bExec)
            {
                // RBOrcamento never gets here because of the first check; any choice other than
                // bonus or loyalty gives type 0, which the CFOP queries match against
                // pedido_compra.
                if (RBBonificado.Checked == true)
                {
                    _tipoPedido = 5;
                }
                else
                    if (RBFidelidade.Checked == true)
                {
                    _tipoPedido = 6;
                }
                    else
                        _tipoPedido = 0;

                DialogResult result = DialogResult.No;
                result = MessageBox.Show("Confirma a finalização do pedido? ", "Finalizar pedido", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (result == DialogResult.Yes)
                {
                    finalizar = "S";
                    // Clearing the CFOP first means a filial of 500 or more, or an invoicing
                    // parameter other than "S", finalizes with code 0 and sequence 0.
                    codigoCFOP = 0;
                    codigoCFOPSeq = 0;
                    GravarCabecalhoPedido();
                    // finalizar is set back to "N" on each early return so a failed save does not
                    // leave the finalizing flag set.
                    if (erro_gravar_itens == "S") { finalizar = "N"; return; }
                    GravarPedidoItens();
                    if (erro_gravar_itens == "S") { finalizar = "N"; return; }
                    inserirClicado = false;
                    //Foi acrecentado o parametro F (_filial < 500)
                    if (_filialPedido < 500 && parametroFatura == "S")
                    {
                        // Invoicing modes "C" and "3" get the fixed code 5101 with sequence 1 and
                        // skip the lookup; other modes use the nature-of-operation tables.
                        if (_filialPedido < 500 && cbFaturar.SelectedValue.ToString() == "C")
                        {
                            codigoCFOP = 5101;
                            codigoCFOPSeq = 1;
                        }
                        else if (_filialPedido < 500 && cbFaturar.SelectedValue.ToString() == "3")
                        {
                            codigoCFOP = 5101;
                            codigoCFOPSeq = 1;
                        }
                        else
                        {
                            // Only digits are kept because the client code is written unquoted
                            // into the SQL text.
                            string codigoCliente = Regex.Replace(pdCodigoCliente.Text, "[^0-9]", "");
                            // Counts natures of operation for this order type whose CFOP starts
                            // with 5 when the client's city is in the same state as the company's
                            // city, and with 6 otherwise (the decode). Exactly one match is used
                            // directly, none blocks finalization, and several open a selection
                            // grid.
                            sql = "select to_char(nvl(count(*),0)) " +
                                  " from fisc_nat_operacao a, " +
                                  "     v_coml_cliente b, " +
                                  "     sist_empresa c, " +
                                  "     sist_cidade d, " +
                                  "     sist_cidade e " +
                                  "where c.empresa = " + _empresa + " and c.filial = " + _filial + " " +
                                  " and b.cidade = d.codigo " +
                                  " and c.cidade = e.codigo " +
                                  " and a.pedido_compra = " + _tipoPedido + " " +
                                  " and b.codigo = " + codigoCliente + " " +
                                  " and substr(a.codigo,1,1) = (decode(d.estado,e.estado, '5','6')) " +
                                  " order by a.codigo ";
                            nCount = Convert.ToInt32(Classe.DBRetornaValor(sql));
                            //Localização das notas de cfop de acordo com tipo do pedido e sua localizacao.

                            if (nCount == 1)
                            {
                                // With a single match, two separate queries with the same filters
                                // read its code and its sequential number.
                                sql = "select to_char(a.codigo) " +
                                      " from fisc_nat_operacao a, " +
                                      "     v_coml_cliente b, " +
                                      "     sist_empresa c, " +
                                      "     sist_cidade d, " +
                                      "     sist_cidade e " +
                                      "where c.empresa = " + _empresa + " and c.filial = " + _filial + " " +
                                      " and b.cidade = d.codigo " +
                                      " and c.cidade = e.codigo " +
                                      " and a.pedido_compra = " + _tipoPedido + " " +
                                      " and b.codigo = " + codigoCliente + " " +
                                      " and substr(a.codigo,1,1) = (decode(d.estado,e.estado, '5','6')) " +
                                      " order by a.codigo ";
                                codigoCFOP = Convert.ToInt32(Classe.DBRetornaValor(sql));

                                sql = "select to_char(a.sequencial) " +
                                      " from fisc_nat_operacao a, " +
                                      "     v_coml_cliente b, " +
                                      "     sist_empresa c, " +
                                      "     sist_cidade d, " +
                                      "     sist_cidade e " +
                                      "where c.empresa = " + _empresa + " and c.filial = " + _filial + " " +
                                      " and b.cidade = d.codigo " +
                                      " and c.cidade = e.codigo " +
                                      " and a.pedido_compra = " + _tipoPedido + " " +
                                      " and b.codigo = " + codigoCliente + " " +
                                      " and substr(a.codigo,1,1) = (decode(d.estado,e.estado, '5','6')) " +
                                      " order by a.codigo ";
                                codigoCFOPSeq = Convert.ToInt32(Classe.DBRetornaValor(sql));
                            }
                            else if (nCount == 0) // o tipo do pedido não tem naturezas!!! 
                            {
                                MessageBox.Show("Nenhuma CFOP vinculada para este tipo de pedido. Favor vincular CFOP ao tipo de pedido no cadastro de CFOP");
                                bExec = false;
                            }
                            else
                            {

                                // With several matches, only natures that have ICMS settings for
                                // this company and filial are listed; MostraGradeCFOP shows them
                                // and bExec is cleared, so FinalizaPedido is not called from this
                                // handler.
                                sql = "select a.codigo, a.sequencial, a.descricao, a.tipo_nota " +
                                      " from fisc_nat_operacao a, " +
                                      "     v_coml_cliente b, " +
                                      "     sist_empresa c, " +
                                      "     sist_cidade d, " +
                                      "     sist_cidade e " +
                                      "where c.empresa = " + _empresa + " and c.filial = " + _filial + " " +
                                      " and b.cidade = d.codigo " +
                                      " and c.cidade = e.codigo " +
                                      " and a.pedido_compra = " + _tipoPedido + " " +
                                      " and b.codigo = " + codigoCliente + " " +
                                      " and substr(a.codigo,1,1) = (decode(d.estado,e.estado, '5','6')) " +
                                      " and a.codigo in(select cfop" +
                                        " from fisc_nat_operacao_icms " +
                                        " where cfop = a.codigo " +
                                        " and empresa = c.empresa " +
                                        " and filial = c.filial)" +
                                        " order by a.codigo ";
                                MostraGradeCFOP(sql);
                                bExec = false;
                            }
                        }
                    }

                    if (bExec)
                    {
                        FinalizaPedido();
                    }

                    // Reached after a finalization and also when the CFOP step stopped it; the
                    // flag goes back to "N" and focus moves to the new order button.
                    finalizar = "N";
                    btNovoPedido.Focus();
                }
            }
        }
    }
}
