/*
 * Holds the store order form's actions that look up, finalize, change the status of and print an
 * order, working on fields and the DataSet ds that the form shares across its files. Lookup tables
 * in ds (sist_combo_pedido, sist_combo_cliente, sist_combo_produto, sist_combo_cfop) are refilled
 * by the Alimenta and Atualiza methods, and ConsultaPedido followed by ConsultaPedidoItens loads
 * one order through stored procedures into the fields and grid fg. State tying the steps together
 * includes pdSituacao, _filialPedido, TxtPedidoGravar and codigoCFOP with codigoCFOPSeq. Printing,
 * finalizing, copying and Danfe first call GravarCabecalhoPedido and stop unless _cabecalhoGravado
 * is set, then call GravarPedidoItens.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.IO;
using System.Net;
using System.Net.Mail;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using C1.Win.C1Input;
using C1.Win.C1List;
using ClasseBelvebex;

namespace Belvebex
{
    /// <summary>The store order's lost pieces, as its sibling forms hold them.</summary>
    public partial class FormPedidoLoja : Form
    {
        /// <summary>
        /// Filled by dadosRemetenteEmail with the formatted CNPJ or CPF of the company, or with
        /// FormataCPFeCNPJ's failure text when the stored number is too short.
        /// </summary>
        private string cnpjEmpresaRemetente = string.Empty;

        /// <summary>
        /// Turns null into "" and doubles single quotes so a value can sit inside a quoted SQL
        /// literal, e.g. d'água becomes d''água.
        /// </summary>
        private static string TrataAspas(string valor)
        {
            return valor == null ? "" : valor.Replace("'", "''");
        }

        void AlimentaComboConsultaPedido()
        {
            string SQLText = "";

			// Filling the client lookup always brings the order lookup up to date first.
			AtualizaConsultaPedido();


			// One row per active client linked to the company. pedidos counts its orders outside
			// situations 1 and 8 (a null situation counts), valor_faturado sums valor only over
			// those with tipo_pedido 0, and ultima_compra is the latest emission among them. nome
			// prefers nome_fantasia while razao prefers nome. Codes starting with CONS, as
			// btClientePadrao creates them, are left out, and the group by folds the duplicate
			// rows of the join with SIST_CORRENTISTA_EMPRESA.
			SQLText = "select decode(a.nome_fantasia, null, a.nome, a.nome_fantasia) nome, " +
                "a.cpf_cnpj, a.codigo, (select count(pedido) from coml_pedido where cliente = a.codigo and empresa = " + 
                _empresa + " and (situacao is null or situacao not in (1,8))) pedidos, " +
                "(select to_char(sum(decode(tipo_pedido,0,valor,0)), '999G999G990d00') from coml_pedido where cliente = a.codigo and empresa = " + _empresa + " and (situacao is null or situacao not in (1,8))) valor_faturado, " +
                "(select max(emissao) from coml_pedido where cliente = a.codigo and empresa = " + _empresa + " and (situacao is null or situacao not in (1,8))) ultima_compra, " +
                "decode(a.nome, null, a.nome_fantasia, a.nome) razao,a.fone " +
                "from v_coml_cliente a, " +
                "SIST_CORRENTISTA_EMPRESA D where a.baixa is null and A.CODIGO = d.CORRENTISTA " +
                "and cpf_cnpj not like('CONS%') AND D.EMPRESA = " + _empresa + " " + 
                " group by decode(a.nome_fantasia, null, a.nome, a.nome_fantasia), a.cpf_cnpj, a.codigo, decode(a.nome, null, a.nome_fantasia, a.nome), a.fone " + 
                " order by 1 ";

            adapterComboCliente = SControle.SQL_CONSULTA(Sessao, SQLText);
            adapterComboCliente.Fill(ds, "sist_combo_cliente");
        }

        /// <summary>
        /// Returns true when the order must not be saved, the reverse of a plain validity test. The
        /// first chain stops at the first empty field among CPF/CNPJ, name, address, number,
        /// district, city and CEP. The phone, DDD and representative chain runs only if nothing
        /// failed before, but the payment and total checks always run, so one call can show up to
        /// three messages, e.g. empty CPF, no payment method and a zero total.
        /// </summary>
        private bool VerificaCamposObrigatorios()
        {
            bool retorno = false;

            if (pdCPFCNPJ.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o CPF/CNPJ");
                retorno = true;
            }
            else if (pdNomeCliente.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o nome do cliente");
                retorno = true;
            }
            else if (pdEndereco.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o endereço do cliente");
                retorno = true;
            }
            else if (pdNumeroEndereco.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o número do endereço do cliente");
                retorno = true;
            }
            else if (pdBairro.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o bairro do cliente");
                retorno = true;
            }
            else if (Convert.ToString(CbCidade.SelectedValue).Length == 0)
            {
                MessageBox.Show("Favor informar a cidade do cliente");
                retorno = true;
            }
            else if (pdCEP.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o CEP do cliente");
                retorno = true;
            }
            else if (pdInscEstadual.Text.Length == 0)
            {
                // Reached only when every earlier field is filled, so ISENTO is written only for
                // an otherwise complete customer and does not count as an error.
                pdInscEstadual.Text = "ISENTO";
            }
            if (!retorno && pdFone.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o telefone do cliente");
                retorno = true;
            }
            else if (!retorno && pdDDDFone.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o DDD do cliente");
                retorno = true;
            }
            else if (!retorno && Convert.ToString(cbRepres.SelectedValue).Length == 0)
            {
                MessageBox.Show("Favor informar o vendedor/representante do pedido");
                retorno = true;
            }

			try
			{
				// A null SelectedValue throws on ToString and reaches the catch, which shows the
				// same message as an empty value.
				if (cbFormaPagto.SelectedValue.ToString().Length == 0)
				{
					MessageBox.Show("Favor informar a forma de pagamento do pedido");
					retorno = true;
				}
			}
			catch
			{
				MessageBox.Show("Favor informar a forma de pagamento do pedido");
				retorno = true;
			}

            Double i_valor_liquido = 0;

            try
            {
                if (pdValorComDesconto.Text.Length > 0)
                {
                    i_valor_liquido = Convert.ToDouble(pdValorComDesconto.Text);
                    if (i_valor_liquido == 0)
                    {
                        MessageBox.Show("O pedido não pode ser gravado zerado");
                        retorno = true;
                    }
                }
                else
                {
                    MessageBox.Show("O pedido não pode ser gravado zerado");
                    retorno = true;
                }
            }
            catch
            {
            }

            return retorno;
        }

        /// <summary>
        /// Rebuilds the order list; the Clear sits in a try because the table does not exist before
        /// the first fill. Situation and type codes become labels through decode, and a code with
        /// no label gives null. Rows come ordered by situation code, then client name, then newest
        /// emission first.
        /// </summary>
        private void AtualizaConsultaPedido()
        {
			try
			{
				ds.Tables["sist_combo_pedido"].Clear();
			}
			catch 
			{
			}
			
			
			string SQLText;

			SQLText =
					" select a.pedido, a.emissao, decode(b.nome_fantasia, null, b.nome, b.nome_fantasia) nome_Cliente, " +
                    " decode(a.tipo_pedido,3,'Orçamento',5,'Bonificado',4,'Consignado',6,'Pontos fidelidade',0,'Pedido') tipo_venda, " +
					" decode(a.situacao,0,'Aberto',1,'Cancelado',2,'Finalizado',8,'Bonificado') situacao_pedido, " +
					" to_char(a.valor, '999G999G990d00') VALOR, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) nome_repres, a.filial " +
					" from coml_pedido a, v_coml_cliente b, v_coml_repres c " +
					" where a.empresa =  " + _empresa + " and a.cliente = b.codigo " +
					" and a.repres = c.codigo " +
					" order by a.situacao, 3, a.emissao desc ";

            adapterComboPedido = SControle.SQL_CONSULTA(Sessao, SQLText);
            adapterComboPedido.Fill(ds, "sist_combo_pedido");
		}

        /// <summary>
        /// Rebuilds the product list for the chosen price table. Only active products of types V
        /// and S with a sale price above zero in that table appear; stock comes from _filialEstoque
        /// and prices from _filialTabelaPreco. With _mostraLote "S" the query also joins esto_lote,
        /// adds lot quantity, number and dates, and drops lots with zero or negative quantity while
        /// keeping products with no lot at all, whose c.qtde is null from the outer join.
        /// </summary>
        private void AlimentaComboConsultaProduto()
        {
            string scondLote = "";
            string sFromLote = "";
            string sCampoLote = "";

            if (_mostraLote == "S")
            {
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

            // -1 goes to the price functions when no table is chosen; a null selection keeps it,
            // since ToString on null throws into the empty catch.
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
                ds.Tables["sist_combo_produto"].Clear();
            }
            catch
            {
            }
            string comboProduto;
            // The sale price call appears as a column and in the filter with the same table code,
            // so every listed row has a positive preco_venda. Cost is truncated to two decimals
            // before being formatted with five.
            comboProduto = "select a.desc_produto nome, a.produto codigo, a.unidade, " +
                                " f_esto_qtde_estoque_local(a.empresa, " + _filialEstoque + ", a.produto, null) qtde, " +
                                " to_char(f_cust_preco_venda(a.empresa, " + _filialTabelaPreco + ", a.produto, " + codTabelaPreco + "),'999g999g990d00000') preco_venda, " +
                                " to_char(trunc(f_cust_preco_custo(a.empresa, " + _filialTabelaPreco + ", a.produto),2),'999g999g990d00000') preco_custo " +
                                sCampoLote +
                                sFromLote +
                            " where a.empresa = " + _empresa +
                                " and a.tipo_produto in ('V','S') " +
                                " and f_cust_preco_venda(a.empresa, " + _filialTabelaPreco + ", a.produto, " + codTabelaPreco + ") > 0" +
                                " and a.empresa = b.empresa(+)" +
                                " and a.produto = b.produto(+)" +
                                " and 1 = b.estoque(+)" +
                                scondLote +
                                " and a.data_inativo is null " +
                            " order by 1,2 ";
            adapterComboProduto = SControle.SQL_CONSULTA(Sessao, comboProduto);
            adapterComboProduto.Fill(ds, "sist_combo_produto");
        }

        private void button3_Click(object sender, EventArgs e)
        {
            // Marking the client as consulted keeps pdCPFCNPJ_Validating from starting a client
            // lookup while an order is being loaded into the fields.
            ConsultouCliente = true;
            DialogResult result = DialogResult.No;
            if (inserirClicado)
            {
                // Unsaved work, flagged by inserirClicado, can be saved through btGravar_Click
                // before the screen is cleared; answering No discards it.
                result = MessageBox.Show("O pedido não foi gravado. Deseja gravar ? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (result == DialogResult.Yes)
                {
                    btGravar_Click(null, null);
                }
            }

            // An empty number opens the order list. Otherwise LimpaDados clears every field except
            // pdNumero, so the typed number survives for ConsultaPedido.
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
                // The lookup starts in the user's own filial; ConsultaPedido then replaces
                // _filialPedido with the filial stored on the order.
                _filialPedido = _filial;
                ConsultaPedido();
                ConsultaPedidoItens();
                btConsultaPedido.Focus();
            }
        }

        /// <summary>
        /// Puts the screen in the state of a new order: fields enabled and initialised, texts
        /// blanked, representative, city and payment method set to their defaults, and every item
        /// row of fg removed.
        /// </summary>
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
            cbRepres.SelectedValue = _representantePrincipal;
            string sqlFaturar;
            string parametroPadraoCFOP;
            // Parameter 930 picks the default of cbFaturar: S becomes "1", C stays "C" and any
            // other value becomes "3", the same mapping ConsultaPedido applies to the stored
            // faturar flag.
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
            // Rows are removed from the last one down to 1, so the indexes still to be removed
            // never shift and the first row stays.
            i = fg.Rows.Count - 1;
            for (; i > 0; --i)
            {
                fg.RemoveItem(i);
            }
        }

        /// <summary>
        /// Loads the items of the order in pdNumero for filial _filialPedido from a stored
        /// procedure's output cursor. Each row is copied into form fields and AdicionaItemPedido
        /// builds the grid line from them, so every field must be set before that call. It depends
        /// on ConsultaPedido having run, since the order discount written back below comes from
        /// PercDescontoPedido set there.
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
            cmdOrcl.Parameters.Add("cursor_pedido", OracleType.Cursor).Direction = ParameterDirection.Output;

            try
            {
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
                    if (dr["ordem_compra"].ToString().Length > 0)
                    {
                        OrdemCompra = dr["ordem_compra"].ToString();
                        if (dr["item_compra"].ToString().Length > 0)
                        {
                            ItemOrdemCompra = Convert.ToInt32(dr["item_compra"].ToString());
                        }
                    }
                    try
                    {
                        // valorOrigem is divided by the item quantity: valor_origem 30 with qtde 3
                        // gives 10. A quantity that does not convert uses 1, and a quantity of 0
                        // divides a double by zero, giving infinity or NaN rather than an
                        // exception.
                        TotalItem = Convert.ToDouble(QtdeProduto);
                    }
                    catch
                    {
                        TotalItem = 1;
                    }
                    valorOrigem = valorOrigem / TotalItem;
                    AdicionaItemPedido();
                    // The point fields are blanked after each item, so they are empty once the
                    // loop ends.
                    pontos_item = string.Empty;
                    pontos_item_kit = string.Empty;
                }
            }
            catch (Exception erro)
            {
                // An error stops the reading, but items already added stay in the grid.
                MessageBox.Show("Erro: " + erro);
            }
            cmdOrcl.Dispose();
            cnOrcl.Close();
            cnOrcl.Dispose();
            //*************ATUALIZA OS PERCENTUAIS DESCONTO E DESCONTO ***********************************************

            pdPercDesconto.Text = PercDescontoPedido;
            //Desabilito os objetos caso o pedido não esteja em aberto
            if (pdSituacao == 2 || pdSituacao == 1 || pdSituacao == 3)
            {
                // Situations 1, 2 and 3 lock the screen; AtualizaConsultaPedido labels 1 and 2 as
                // Cancelado and Finalizado, and btEtiqueta_Click sets 3.
                Desabilita();
            }
        }

        /// <summary>
        /// Loads the header of the order in pdNumero into the fields. The procedure is called with
        /// the current _filialPedido and the row's filial then replaces it, so later saves, prints
        /// and status changes address the filial stored on the order. A date that does not convert
        /// throws inside the loop, leaving the later fields as InicializaCampos set them.
        /// Afterwards it sets a fallback price table, keeps the CPF/CNPJ in _cpfCnpj, updates the
        /// boleto button and rebuilds the product list.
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
                    pdEmissao.Value = Convert.ToDateTime(dr["emissao"].ToString());
                    pdEndereco.Text = dr["endereco"].ToString();
                    pdFone.Text = dr["fone"].ToString();
                    pdInscEstadual.Text = dr["insc_estadual"].ToString();
                    pdNomeCliente.Text = dr["nome"].ToString();
                    pdNumeroEndereco.Text = dr["numero"].ToString();
                    pdOBS.Text = dr["obs"].ToString();
                    pdParcelas.Text = dr["parcelas_titulo"].ToString();
                    _filialPedido = Convert.ToDecimal(dr["filial"].ToString());
                    pdSituacao = Convert.ToInt32(dr["situacao"].ToString());
                    pdDescSituacao.Text = ControleSituacaoPedido((decimal)pdSituacao);
                    pdCupom.Text = dr["cupom_fiscal"].ToString();
                    PercDescontoPedido = dr["perc_desconto"].ToString();
                    pdVencto.Value = Convert.ToDateTime(dr["data_faturar"].ToString());
                    CbCidade.SelectedValue = dr["cidade"].ToString();
                    string faturar_selecionado;
                    // The stored flag maps to the values of cbFaturar: S to "1", C to "C", N to
                    // "3", and any other value is used as it is.
                    faturar_selecionado = dr["faturar"].ToString();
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
                    // Types 5, 6 and 3 pick their radio button; anything else, 0 and 4 included,
                    // shows as a sale.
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
                // A null or empty price table falls back to "0", the null case through the catch.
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
            ControleBotaoBoleto();
            // The product list depends on the price table just loaded, so it is rebuilt last.
            AlimentaComboConsultaProduto();
        }

        /// <summary>
        /// Enables the boleto button only when crec_titulo holds a titulo_padrao for this order,
        /// and keeps the value in _tituloPadrao for btBoleto_Click.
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

        private void FormPedidoLoja_SizeChanged(object sender, EventArgs e)
        {
            // Resizing and the first showing both recompute the grid layout through CalculaFG.
            CalculaFG();
        }

        private void FormPedidoLoja_MaximumSizeChanged(object sender, EventArgs e)
        {
        }

        private void FormPedidoLoja_Shown(object sender, System.EventArgs e)
        {
            CalculaFG();
        }

        private void btConsultarCliente_Click(object sender, EventArgs e)
        {
            // Setting the flag keeps the CPF/CNPJ validation from querying again while the client
            // list is open.
            ConsultouCliente = true;
            c1TDBGridConsultaCliente.BringToFront();
            c1TDBGridConsultaCliente.Show();
        }

        private void btConsultaProduto_Click(object sender, System.EventArgs e)
        {
            // DA BUG NA TELA DE CONSULTA QUANDO CHAMA A MESMA PELO BOTÃO 
            _loteQtde = 0;
            // Lot state is cleared so that AlimentaTabelaLote, which sums one lot when
            // _loteProduto is set and all lots otherwise, starts from the whole-product total for
            // the next pick.
            _loteProduto = "";
            _loteFabricacao = "";
            _loteValidade = "";
            AlimentaComboConsultaProduto();
            c1TDBGridConsultaProduto.BringToFront();
            c1TDBGridConsultaProduto.Show();
            c1TDBGridConsultaProduto.Select();
        }

        private void btImprimir_Click(object sender, System.EventArgs e)
        {
            // GRAVAR O PEDIDO - CABEÇARIO e ITENS
            GravarCabecalhoPedido();
            // Printing needs the order saved: a header that fails to save stops here, before any
            // item is written.
            if (!_cabecalhoGravado) return;
            GravarPedidoItens();
            inserirClicado = false;

            string sql = string.Empty;
            // The number is stripped of quotes and spaces before it goes into the command lines
            // below.
            string numeroPedido = ArgumentoPedido(pdNumero.Text);

            // Parameter 771 chooses the print path; parameter 960 gives the report module file,
            // with rel1993.rep passed as the last argument of the lookup.
            sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 771,'N')) from dual ";
            string ImpressoComp = Classe.DBRetornaValor(sql);

            sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 960,'rel1993.rep')) from dual ";
            string Relatorio = Classe.DBRetornaValor(sql);

            // COMPACTO - CHAMAR O FORMS - fmb1993.fmx
            if (ImpressoComp == "S")
            {
                // With parameter 771 set to S the user chooses: Yes starts the executable in
                // sistema2 with the form module fmb1993.fmx, No falls back to the report module.
                if (MessageBox.Show("Impressão do pedido: " + pdNumero.Text + "\nConfirma impressão modelo Matricial?", "Impressão",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) == System.Windows.Forms.DialogResult.Yes)
                {
                    string sistema;
                    string sistema2;
                    string sistema3;
                    sistema = "fmb1993.fmx";
                    sistema2 = "ifrun60.exe";
                    sistema3 = " module='" +
                        Classe.PathBelvebex() + sistema + "' USERID='" + Belvebex.Default.StringConexao +
                        "'" + "  p_empresa=" + _empresa + "  p_filial=" + _filialPedido + "  p_pedido='" + numeroPedido + "'";
                    // The executable receives the module path, the connection string and the
                    // empresa, filial and pedido arguments in one command line.
                    System.Diagnostics.Process.Start(sistema2, sistema3);
                }
                else
                {
                    string sistema3;
                    // Convert.ToChar(34) is a double quote, so descricaoPrograma stays one
                    // argument even when it contains spaces.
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

        /// <summary>
        /// Removes single and double quotes and every whitespace character, e.g. " 12'3 4" becomes
        /// "1234"; null becomes "".
        /// </summary>
        private static string ArgumentoPedido(string pedido)
        {
            return Regex.Replace(pedido ?? string.Empty, "['\"\\s]", "");
        }

        private void btFinalizar_Click(object sender, System.EventArgs e)
        {
            string sql = "";
            try
            {
                // Parameter 814 goes to parametroFatura, with S when the lookup throws; it decides
                // whether a CFOP is chosen and written.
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
                // Parameter 813 goes to parametroChama3000, which FinalizaPedido uses to decide
                // whether the external executable is started.
                parametroChama3000 = Classe.DBRetornaValor(sql);
            }
            catch
            {
                parametroChama3000 = "S";
            }

            // VARIAVEIS DE VALIDAÇÃO DOS CAMPOS ANTES DE FINALIZAR O PEDIDO
            bool bExec = true;
            // -1 means no tipo de baixa was found.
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
            // nTipoBaixa stays -1 when the lookup throws or its text is not a number. The checks
            // on type, baixa and situation all run before bExec is tested, so one click can show
            // several messages.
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
                MessageBox.Show("Somente pedidos em aberto podem ser finalizados");
                bExec = false;
            }

            // Bonificado gives type 5, Fidelidade 6 and anything else 0; this value filters the
            // CFOPs below and goes to the finalizing procedure.
            if (bExec)
            {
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
                    // finalizar is S while header and items are saved and goes back to N on every
                    // way out, including the early returns after a failed save.
                    finalizar = "S";
                    // The CFOP stays 0 when none applies (filial of 500 or more, or
                    // parametroFatura other than S), and FinalizaPedido then skips writing it.
                    codigoCFOP = 0;
                    codigoCFOPSeq = 0;
                    GravarCabecalhoPedido();
                    if (!_cabecalhoGravado) { finalizar = "N"; return; }
                    GravarPedidoItens();
                    if (erro_gravar_itens == "S") { finalizar = "N"; return; }
                    inserirClicado = false;
                    //Foi acrecentado o parametro F (_filial < 500)
                    if (_filialPedido < 500 && parametroFatura == "S")
                    {
                        // Faturar values "C" and "3" both take the fixed CFOP 5101 with sequence 1
                        // without a lookup; other values look the CFOP up by order type and
                        // client.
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
                            // Only the digits of the client code go into the SQL, e.g. "12-3"
                            // becomes 123.
                            string codigoCliente = Regex.Replace(pdCodigoCliente.Text, "[^0-9]", "");
                            // The count uses the same filter as the two lookups below: CFOPs of
                            // this order type whose first digit is 5 when the client's city and
                            // the company's city share a state and 6 otherwise.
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
                                // With exactly one match its code and sequence are read in two
                                // separate queries over that same filter.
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
                                // With no matching CFOP the order is not finalized.
                                MessageBox.Show("Nenhuma CFOP vinculada para este tipo de pedido. Favor vincular CFOP ao tipo de pedido no cadastro de CFOP");
                                bExec = false;
                            }
                            else
                            {

                                // Several matches open a grid for the user. This query also
                                // requires an ICMS entry for the CFOP in this empresa and filial,
                                // so it may list fewer rows than were counted; bExec is cleared
                                // and the grid's double-click calls FinalizaPedido later.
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

                    // Finalizing runs now only when no check failed and no grid choice is pending.
                    if (bExec)
                    {
                        FinalizaPedido();
                    }

                    // finalizar returns to N here too, so when the CFOP grid is left open the
                    // later FinalizaPedido call runs with it at N.
                    finalizar = "N";
                    btNovoPedido.Focus();
                }
            }
        }

        /// <summary>
        /// Writes the chosen CFOP, runs pkgBelvebex.FinalizaPedido and reacts to its return code.
        /// The CFOP update runs under the same condition that chose it (parametroFatura S and
        /// filial below 500); if it fails, only the boleto button refresh follows. Return code 0
        /// marks the order finalized (situation 2), may start an external executable, refreshes the
        /// order list and locks the screen. Called from btFinalizar_Click or from a double-click on
        /// the CFOP grid.
        /// </summary>
        private void FinalizaPedido()
        {
            string gravcfop = "";
            bool FinalizaOperacao = true;
            string strSQLCFOP;
            if (this.parametroFatura == "S" && this._filialPedido < 500)
            {
                strSQLCFOP = "update coml_pedido set nat_operacao = " + this.codigoCFOP + ", nat_operacao_seq = " + this.codigoCFOPSeq
                  + " where empresa = " + this._empresa + " and filial = " + this._filialPedido + " and pedido = '" + this.TxtPedidoGravar.Text.Replace("'", "''") + "'";
                gravcfop = strSQLCFOP;
                bool retornoComandoSql = this.Classe.DBdml(strSQLCFOP);
                if (retornoComandoSql == false)
                {
                    System.Windows.Forms.MessageBox.Show("Não foi possível registrar a CFOP no pedido");
                    FinalizaOperacao = false;
                }
            }
            if (FinalizaOperacao == true)
            {
                try
                {
                    // The try covers the case where no CFOP grid was ever created and the field is
                    // null.
                    this.c1TDBGridConsultaCFOP.Visible = false;
                }
                catch
                {
                }

                OracleConnection conn = this.Classe.ConexaoBanco();
                OracleCommand comm = this.Classe.ConexaoComando("pkgBelvebex.FinalizaPedido");
                try
                {
                    comm.Connection = conn;
                    comm.CommandType = CommandType.StoredProcedure;
                    comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = this._empresa;
                    comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = this._filialPedido;
                    comm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = this.TxtPedidoGravar.Text;
                    comm.Parameters.Add("p_login", OracleType.Number, 15).Value = BelvebexConecta.Default.CodigoUsuario;
                    // p_titulo_padrao always goes in as null; the resulting title comes back in
                    // p_titulo_padrao_retorno.
                    comm.Parameters.Add("p_titulo_padrao", OracleType.Number, 15).Value = DBNull.Value;
                    comm.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = this._tipoPedido;
                    comm.Parameters.Add("p_titulo_padrao_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;
                    comm.Parameters.Add("p_mensagem", OracleType.VarChar, 500).Direction = ParameterDirection.Output;
                    comm.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;

                    conn.Open();
                    comm.ExecuteNonQuery();
                    conn.Close();

                    // Output values stay on the parameters after the connection closes, so they
                    // are read here.
                    String Titulopad = comm.Parameters["p_titulo_padrao_retorno"].Value.ToString();
                    String msgretorno = comm.Parameters["p_mensagem"].Value.ToString();
                    // The return code is shown with the message whatever its value; only 0 changes
                    // the local situation.
                    int codretorno = Convert.ToInt32(comm.Parameters["p_controle_retorno"].Value.ToString());

                    if (Titulopad.Length > 0)
                    {
                        MessageBox.Show(codretorno + "-" + msgretorno + ". Título padrão: " + Titulopad);
                    }
                    else
                    {
                        MessageBox.Show(codretorno + "-" + msgretorno + ".");
                    }
                    if (codretorno == 0)
                    {
                        this.pdSituacao = 2;
                        this.pdDescSituacao.Text = this.ControleSituacaoPedido(this.pdSituacao);

                        // The external executable starts only when both parameters are S, the
                        // filial is below 500 and cbFaturar holds "1" or "2".
                        if (this.parametroFatura == "S" && this.parametroChama3000 == "S" && this._filialPedido < 500)
                        {

                            if (this.cbFaturar.SelectedValue.ToString() == Convert.ToString(1)
                                || this.cbFaturar.SelectedValue.ToString() == Convert.ToString(2))
                            {
                                string arquivoNome;
                                // The arguments read like -s"<session>" -p<ProgramaExecutar>
                                // -e<empresa> -f<filial> -u<user>, with the session wrapped in
                                // double quotes.
                                arquivoNome = "-s" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao + Convert.ToChar(34) + " -p"
                                    + this.ProgramaExecutar + " -e" + this._empresa + " -f" + this._filialPedido + " -u" + BelvebexConecta.Default.CodigoUsuario;
                                try
                                {
                                    string relat = Application.StartupPath + System.IO.Path.DirectorySeparatorChar;
                                    // The executable is looked for in the application's startup
                                    // folder; a failed start is only reported, and the
                                    // finalization already done stands.
                                    System.Diagnostics.Process.Start(relat + "QuavoVex.exe", " " + arquivoNome);
                                }
                                catch
                                {
                                    MessageBox.Show("O programa 3000, QuavoVex.exe não foi encontrado no sistema operacional");
                                }
                            }
                        }
                        this.AtualizaConsultaPedido();
                        this.Desabilita();
                    }
                }
                catch (Exception er)
                {
                    MessageBox.Show("Erro: " + er);
                    comm.Dispose();
                    conn.Dispose();
                    conn.Close();
                }
                comm.Dispose();
                conn.Dispose();
                conn.Close();
            }
            // Runs on every path so the boleto button follows any title the finalization created.
            this.ControleBotaoBoleto();
        }

        /// <summary>
        /// Fills sist_combo_cfop with the query and shows it in a new grid placed in
        /// painelCabecalho, 900 pixels wide, with a filter bar and no editing. Widths are set by
        /// position, so the query must select codigo, sequencial, descricao and tipo_nota in that
        /// order, while captions are set by name. A double-click picks a row and losing focus hides
        /// the grid. Each call creates and adds a new grid, and the field keeps the newest.
        /// </summary>
        private void MostraGradeCFOP(string sql)
        {
            try
            {
                this.ds.Tables["sist_combo_cfop"].Clear();
            }
            catch
            {
            }
            this.adapterComboCFOP = this.SControle.SQL_CONSULTA(this.Sessao, sql);
            this.adapterComboCFOP.Fill(this.ds, "sist_combo_cfop");

            this.Cols = default(C1.Win.C1TrueDBGrid.C1DisplayColumnCollection);

            this.c1TDBGridConsultaCFOP = this.Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            this.painelCabecalho.Controls.Add(this.c1TDBGridConsultaCFOP);
            this.c1TDBGridConsultaCFOP.Width = 900;
            this.c1TDBGridConsultaCFOP.DataSource = this.ds.Tables["sist_combo_cfop"];
            this.Cols = this.c1TDBGridConsultaCFOP.Splits[0].DisplayColumns;
            this.Cols = this.c1TDBGridConsultaCFOP.Splits[0].DisplayColumns;
            this.Cols[0].Width = 90;
            this.Cols[1].Width = 90;
            this.Cols[2].Width = 400;
            this.Cols[3].Width = 90;
            this.c1TDBGridConsultaCFOP.Columns["codigo"].Caption = "Código";
            this.c1TDBGridConsultaCFOP.Columns["sequencial"].Caption = "Seq";
            this.c1TDBGridConsultaCFOP.Columns["descricao"].Caption = "Descrição";
            this.c1TDBGridConsultaCFOP.Columns["tipo_nota"].Caption = "Tipo nota";
            this.c1TDBGridConsultaCFOP.MouseDoubleClick += new MouseEventHandler(this.c1TDBGridConsultaCFOP_MouseDoubleClick);
            this.c1TDBGridConsultaCFOP.LostFocus += new EventHandler(this.c1TDBGridConsultaCFOP_LostFocus);
            this.c1TDBGridConsultaCFOP.AllowFilter = true;
            this.c1TDBGridConsultaCFOP.FilterBar = true;
            this.c1TDBGridConsultaCFOP.AllowDelete = false;
            this.c1TDBGridConsultaCFOP.AllowAddNew = false;
            this.c1TDBGridConsultaCFOP.AllowUpdate = false;
            this.c1TDBGridConsultaCFOP.Visible = true;
            this.c1TDBGridConsultaCFOP.BringToFront();
            this.c1TDBGridConsultaCFOP.Show();
        }

        private void c1TDBGridConsultaCFOP_LostFocus(object sender, EventArgs e)
        {
            // ContainsFocus is true while focus sits in any of the grid's child controls, so only
            // focus leaving the grid as a whole hides it.
            if (this.c1TDBGridConsultaCFOP.ContainsFocus == false)
            {
                this.c1TDBGridConsultaCFOP.Visible = false;
            }
        }

        private void c1TDBGridConsultaCFOP_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            // Columns 0 and 1 are the codigo and sequencial of the row. FinalizaPedido then writes
            // them, because parametroFatura and _filialPedido still hold the values
            // btFinalizar_Click used when it opened the grid.
            this.codigoCFOP = Convert.ToInt32(this.c1TDBGridConsultaCFOP.Columns[0].CellValue(this.c1TDBGridConsultaCFOP.Row).ToString());
            this.codigoCFOPSeq = Convert.ToInt32(this.c1TDBGridConsultaCFOP.Columns[1].CellValue(this.c1TDBGridConsultaCFOP.Row).ToString());
            this.c1TDBGridConsultaCFOP.Visible = false;
            this.FinalizaPedido();
        }

        private void btCancelar_Click(object sender, EventArgs e)
        {
            bool confirma = true;
            // Only an order already in situation 1 is refused here; any other refusal comes back
            // as the procedure's return code.
            if (this.pdSituacao == 1)
            {
                System.Windows.Forms.MessageBox.Show("Este pedido já está cancelado");
                confirma = false;
            }
            if (confirma == true)
            {
                DialogResult Resultado = DialogResult.No;
                Resultado = System.Windows.Forms.MessageBox.Show("Confirma o cancelamento do pedido? "
                    , "Cancelar pedido", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (Resultado == DialogResult.Yes)
                {
                    // Desabilita locks the fields once the cancel succeeds.
                    this.MudaSituacaoPedido("pkgBelvebex.CancelaPedido", 1, this.Desabilita);
                }
            }
        }

        private void bt_reabrir_Click(object sender, EventArgs e)
        {
            bool confirma = true;
            // Only an already open order (situation 0) is refused; cancelled, finalized or shipped
            // orders go to the procedure.
            if (this.pdSituacao == 0)
            {
                System.Windows.Forms.MessageBox.Show("Este pedido já está aberto");
                confirma = false;
            }
            if (confirma == true)
            {
                DialogResult Resultado = DialogResult.No;
                Resultado = System.Windows.Forms.MessageBox.Show("Confirma a reabertura do pedido? ", "Reabrir pedido", 
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (Resultado == DialogResult.Yes)
                {
                    // HabilitaCampos unlocks the fields once reopening succeeds.
                    this.MudaSituacaoPedido("pkgBelvebex.ReabrePedido", 0, this.HabilitaCampos);
                }
            }
        }

        /// <summary>Cancels (CancelaPedido, situation 1) or reopens (ReabrePedido, situation 0) the
        /// order; the local situation is updated only on return code 0, so the screen matches what
        /// the database accepted, and the fields follow it (Desabilita or HabilitaCampos).</summary>
        private void MudaSituacaoPedido(string procedimento, int situacao, Action campos)
        {
            OracleConnection conn = this.Classe.ConexaoBanco();
            OracleCommand comm = this.Classe.ConexaoComando(procedimento);
            try
            {
                comm.Connection = conn;
                comm.CommandType = CommandType.StoredProcedure;
                comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = this._empresa;
                comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = this._filialPedido;
                comm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = this.TxtPedidoGravar.Text;
                comm.Parameters.Add("p_login", OracleType.Number, 10).Value = BelvebexConecta.Default.CodigoUsuario;
                comm.Parameters.Add("p_mensagem", OracleType.VarChar, 500).Direction = ParameterDirection.Output;
                comm.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;

                conn.Open();
                comm.ExecuteNonQuery();
                conn.Close();

                String msgretorno = comm.Parameters["p_mensagem"].Value.ToString();
                int codretorno = Convert.ToInt32(comm.Parameters["p_controle_retorno"].Value.ToString());

                // The message appears for every return code, including failures.
                MessageBox.Show(codretorno + "-" + msgretorno);
                if (codretorno == 0)
                {
                    this.pdSituacao = situacao;
                    this.pdDescSituacao.Text = this.ControleSituacaoPedido(this.pdSituacao);
                    campos();
                    this.AtualizaConsultaPedido();
                }
            }
            catch (Exception er)
            {
                MessageBox.Show("Erro: " + er);
                comm.Dispose();
                conn.Dispose();
                conn.Close();
            }
            comm.Dispose();
            conn.Dispose();
            conn.Close();
        }

        private void cbTabelaPreco_Validated(object sender, EventArgs e)
        {
            // Prices and the price-above-zero filter depend on the chosen table, so the list is
            // rebuilt once the choice is validated.
            this.AlimentaComboConsultaProduto();
        }

        private void pdCPFCNPJ_Validating(object sender, CancelEventArgs e)
        {
            // Looks the client up when the user leaves the field after typing. pdCPFCNPJ_KeyPress
            // clears ConsultouCliente and this sets it back before ConsultaCliente runs, so each
            // edit triggers one lookup. The client code is blanked first so it can only come from
            // this lookup; errors are swallowed and e.Cancel is never set, so focus always moves
            // on.
            if (this.pdCPFCNPJ.Text.Length > 0)
            {
                try
                {
                    if (this.ConsultouCliente == false)
                    {
                        this.pdCodigoCliente.Text = "";
                        this.ConsultouCliente = true;
                        if (this.pdCPFCNPJ.Text.Length > 0)
                        {
                            this._cpfCnpj = this.pdCPFCNPJ.Text;
                            this.ConsultaCliente("", this.pdCPFCNPJ.Text);
                        }
                    }
                }
                catch
                {
                }
            }
        }

        private void pdCPFCNPJ_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Any typed character marks the client as not yet looked up.
            this.ConsultouCliente = false;
        }

        private void btBoleto_Click(object sender, EventArgs e)
        {
            // Opens FormGrade to pick a bank account; the query lists codigo, descricao and Filial
            // in that order because FormGrade reads the code from cell 0 and the filial from cell
            // 2.
            FormGrade telaGrade = new FormGrade();
            telaGrade.sql = "select codigo, nome descricao, Filial from cont_conta_banco where empresa = " + this._empresa + " and cnb <> 0 " +
                " and data_inativo is null";
            telaGrade.Sessao = this.Classe.Sessao;
            telaGrade._empresa = this._empresa;
            telaGrade._filial = this._filial;
            telaGrade.ShowDialog();
            // Erros means the grid could not be built; an empty code means the user cancelled or
            // closed without confirming.
            if (telaGrade.Erros == true)
            {
                telaGrade.Dispose();
                System.Windows.Forms.MessageBox.Show("Nenhuma conta selecionada");
                return;
            }
            if (telaGrade._codigoSelecionado.Length == 0)
            {
                System.Windows.Forms.MessageBox.Show("Nenhuma conta selecionada");
                return;
            }
            FormBoleto telaBoleto = new FormBoleto();
            // The picked code must be numeric for Convert.ToInt32.
            telaBoleto._contaCorrente = Convert.ToInt32(telaGrade._codigoSelecionado);
            telaBoleto._filialConta = telaGrade._filialSelecionada;
            telaBoleto._empresa = this._empresa;
            telaBoleto._filial = this._filial;
            // _tituloPadrao comes from ControleBotaoBoleto, which enables this button only when
            // the order has one.
            telaBoleto.tituloPadrao = _tituloPadrao;

            telaBoleto.Sessao = this.Classe.Sessao;
            telaBoleto._codigoUsuario = BelvebexConecta.Default.CodigoUsuario;
            telaBoleto.StringConexao = Belvebex.Default.StringConexao;
            telaBoleto.tituloPrograma = "Impressão de boletos";
            telaBoleto.gerarPDF = false;
            // gerarPDF is false, and a path under Relatorios named after the order, e.g.
            // BoletoPedido123.pdf, is still passed.
            telaBoleto.localPDF = this.Classe.PathBelvebex() + "Relatorios\\BoletoPedido" + this.pdNumero.Text + ".pdf";
            telaBoleto.ImprimeBackground();
            telaGrade.Dispose();
        }

        /// <summary>
        /// Fills LOTE_PRODUTOS in dsLote with the lots of one product in _filialEstoque, binding
        /// the product code as a parameter and sending DBNull for null. When _mostraLote is S it
        /// also sets _loteQtde: the stock of the lot in _loteProduto when one is chosen, otherwise
        /// the sum over all the product's lots, and 0 when the result does not convert.
        /// </summary>
        private void AlimentaTabelaLote(string produtoLote)
        {
            OracleConnection objConnection = this.Classe.ConexaoBanco();
            string strSQLLote = "";
            string loteNovo = "";
            try
            {
                // Clear sits in a try because dsLote or dtLote may not hold data yet.
                dsLote.Clear();
                dtLote.Clear();
            }
            catch
            {
            }
            strSQLLote = "select empresa, filial, produto, lote, qtde, to_char(fabricacao, 'DD/MM/YYYY') fabricacao"
                + ", to_char(validade, 'DD/MM/YYYY') validade, fornecedor  from esto_lote where empresa = " + this._empresa
                + " and filial = " + this._filialEstoque
                + " and produto = :produto order by esto_lote.validade";
            objConnection.Open();
            OracleCommand comm = null;
            comm = new OracleCommand(strSQLLote, objConnection);
            comm.CommandType = CommandType.Text;
            comm.Parameters.Add("produto", OracleType.VarChar).Value = (object)produtoLote ?? DBNull.Value;
            this.adapter = new OracleDataAdapter();
            this.adapter.SelectCommand = comm;
            this.adapter.Fill(this.dsLote, "LOTE_PRODUTOS");
            // dtLote is pointed at the table Fill created or refilled, so readers of dtLote see
            // the new rows.
            this.dtLote = this.dsLote.Tables["LOTE_PRODUTOS"];
            // validade is a DD/MM/YYYY string after to_char, so this sort is textual and orders by
            // day first, not by date. The rows themselves, which PegarLoteAutomatico takes in turn,
            // come from the query by expiry date.
            this.dtLote.DefaultView.Sort = "validade asc";
            objConnection.Close();
            if (this._mostraLote == "S")
            {
                // These two queries build the product code into the SQL text, so its single quotes
                // are doubled.
                string produtoSql = (produtoLote ?? "").Replace("'", "''");
                if (this._loteProduto.Length > 0)
                {
                    strSQLLote = " select to_char(nvl(sum(qtde),0)) from esto_lote "
                        + " where empresa = " + this._empresa
                        + " and filial = " + this._filialEstoque
                        + " and produto = '" + produtoSql + "'"
                        + " and lote = '" + this._loteProduto.Replace("'", "''") + "'";
                }
                else
                {
                    strSQLLote = " select to_char(nvl(sum(qtde),0)) from esto_lote "
                        + " where empresa = " + this._empresa
                        + " and filial = " + this._filialEstoque
                        + " and produto = '" + produtoSql + "'";
                }
                loteNovo = this.Classe.DBRetornaValor(strSQLLote);
                try
                {
                    this._loteQtde = Convert.ToDouble(loteNovo);
                }
                catch
                {
                    this._loteQtde = 0;
                }
            }
        }

        private void button1_Click(object sender, EventArgs e)
        {
            // Like lets partial text in the filter bar match codes and names; the companion button
            // sets the operator back to empty.
            this.c1TDBGridConsultaProduto.Columns["codigo"].FilterOperator = "Like";
            this.c1TDBGridConsultaProduto.Columns["nome"].FilterOperator = "Like";
        }

        private void button2_Click(object sender, EventArgs e)
        {
            this.c1TDBGridConsultaProduto.Columns["codigo"].FilterOperator = "";
            this.c1TDBGridConsultaProduto.Columns["nome"].FilterOperator = "";
        }

        private void btnLCli_Click(object sender, EventArgs e)
        {
            // The same switch for the client list, on the name column only.
            this.c1TDBGridConsultaCliente.Columns["nome"].FilterOperator = "Like";
        }

        private void btnICli_Click(object sender, EventArgs e)
        {
            this.c1TDBGridConsultaCliente.Columns["nome"].FilterOperator = "";
        }

        private void pdPercDesconto_Leave(object sender, EventArgs e)
        {
            // When permite_desconto_total is N, leaving either discount field resets both, the
            // percentage with four decimals and the amount with two.
            if (this.permite_desconto_total == "N")
            {
                MessageBox.Show("Você não pode conceder desconto no total para este pedido - Parametro 1033");
                this.pdPercDesconto.Text = "0.0000";
                this.pdDesconto.Text = "0.00";
            }
        }

        private void pdDesconto_Leave(object sender, EventArgs e)
        {
            if (this.permite_desconto_total == "N")
            {
                MessageBox.Show("Você não pode conceder desconto no total para este pedido - Parametro 1033");
                this.pdPercDesconto.Text = "0.0000";
                this.pdDesconto.Text = "0.00";
            }
        }

        private void btCupom_Click(object sender, EventArgs e)
        {
            // An order that already has a cupom number is refused before the procedure runs.
            if (this.pdCupom.Text.Length > 0)
            {
                MessageBox.Show("Este pedido já possui Cupom Fiscal impresso.", "Erro ao enviar Cupom - Belvebex");
                return;
            }
            OracleConnection conn = this.Classe.ConexaoBanco();
            OracleCommand comm = this.Classe.ConexaoComando("GerarCupomPedido");
            try
            {
                comm.Connection = conn;
                comm.CommandType = CommandType.StoredProcedure;
                comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = this._empresa;
                comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = this._filialPedido;
                comm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = this.TxtPedidoGravar.Text;
                comm.Parameters.Add("p_login", OracleType.Number, 15).Value = BelvebexConecta.Default.CodigoUsuario;
                comm.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;

                conn.Open();
                comm.ExecuteNonQuery();
                conn.Close();

                // Codes 0 to 5 each have a message and any other code shows nothing; pdCupom is
                // not reloaded here.
                int codretorno = Convert.ToInt32(comm.Parameters["p_controle_retorno"].Value.ToString());
                if (codretorno == 0)
                {
                    MessageBox.Show("Cupom enviado com sucesso.", "Pedidos - Belvebex");
                }
                if (codretorno == 1)
                {
                    MessageBox.Show("Erro ao gerar Cupom Fiscal, contactar suporte Belvebex.", "Erro ao enviar Cupom - Belvebex");
                }
                if (codretorno == 2)
                {
                    MessageBox.Show("O pedido selecionado não esta marcado para gerar Cupom Fiscal.", "Erro ao enviar Cupom - Belvebex");
                }
                if (codretorno == 3)
                {
                    MessageBox.Show("Somente pedido finalizado pode gerar Cupom Fiscal.", "Erro ao enviar Cupom - Belvebex");
                }
                if (codretorno == 4)
                {
                    MessageBox.Show("Esta filial não pode gerar Cupom Fiscal.", "Erro ao enviar Cupom - Belvebex");
                }
                if (codretorno == 5)
                {
                    MessageBox.Show("Somente pedido de venda pode gerar Cupom Fiscal.", "Erro ao enviar Cupom - Belvebex");
                }
            }
            catch (Exception er)
            {
                MessageBox.Show("Erro: " + er, "Erro ao enviar Cupom - Belvebex");
                comm.Dispose();
                conn.Dispose();
                conn.Close();
            }
            comm.Dispose();
            conn.Dispose();
            conn.Close();
        }

        private void pdNumeroEndereco_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Only digit characters reach the field, which keeps the address number numeric.
            if (!Char.IsDigit(e.KeyChar))
            {
                e.Handled = true;
            }
        }

        private void btClientePadrao_Click(object sender, EventArgs e)
        {
            // Defaults are only for a new order, so either an order number or a client code
            // refuses it.
            if (this.pdNumero.TextLength > 0)
            {
                MessageBox.Show("Pode gerar dados padrões somente para novos pedidos.", "Cliente Padrão");
                return;
            }
            if (this.pdCodigoCliente.Text.Length > 0)
            {
                MessageBox.Show("Pode gerar dados padrões somente para novos pedidos.", "Cliente Padrão");
                return;
            }
            DialogResult Resultado = DialogResult.No;
            Resultado = MessageBox.Show("Gerar dados padrões para cliente Consumidor Final? "
                , "Cliente Padrão", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (Resultado == DialogResult.Yes)
            {
                // Builds a consumer code from the highest correntista code, e.g. highest 1520
                // gives CONS_1521; codes of this form are left out of the client lookup in
                // AlimentaComboConsultaPedido.
                string StrCodigoCorrentista = this.Classe.DBRetornaValor("select 'CONS_'||(nvl(max(codigo), 0) + 1)" +
                    "  from sist_correntista ");
                // A typed CPF/CNPJ is kept; only an empty field or the text CONS FINAL is
                // replaced.
                if (this.pdCPFCNPJ.TextLength == 0 || this.pdCPFCNPJ.Text == "CONS FINAL")
                {
                    this.pdCPFCNPJ.Text = StrCodigoCorrentista;
                }
                // The fixed address and phone values fill every customer field
                // VerificaCamposObrigatorios checks.
                this.pdInscEstadual.Text = "ISENTO";
                this.pdEndereco.Text = "Rua Geral";
                this.pdNumeroEndereco.Text = "0";
                this.pdBairro.Text = "Bairro";
                this.pdComplemento.Text = "Complemento";
                this.pdCEP.Text = "88800000";
                this.pdDDDFone.Text = "48";
                this.pdFone.Text = "34000000";
            }
        }

        private void btRepres_Click(object sender, EventArgs e)
        {
            // Alternates two representative lists on each click: state 1 loads the general list
            // and moves to 2, any other state loads the list for the filial's orders and moves to
            // 1.
            if (this.consultaRepres == 1)
            {
                this.ComboBelvebex.ComboRepresentante(this.Sessao, BelvebexConecta.Default.MeuEstilo, this._empresa, this.cbRepres, false);
                this.consultaRepres = 2;
            }
            else
            {
                this.ComboBelvebex.ComboRepresentantePedidos(this.Sessao, BelvebexConecta.Default.MeuEstilo, this._empresa, this._filial, this.cbRepres, false);
                this.consultaRepres = 1;
            }
        }

        private void btCopiaPedido_Click(object sender, EventArgs e)
        {
            // A failed validation blocks the copy; the messages already shown name the fields.
            bool retorno = this.VerificaCamposObrigatorios();
            if (retorno == true)
            {
                MessageBox.Show("Favor corrigir os erros antes de copiar");
                return;
            }
            DialogResult Resultado = DialogResult.No;
            Resultado = System.Windows.Forms.MessageBox.Show("Confirma a cópia do pedido? "
                , "Copiar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (Resultado == DialogResult.Yes)
            {
                // copia_pedido is S only while the copy is saved and is back to N on every exit.
                this.copia_pedido = "S";
                this.GravarCabecalhoPedido();
                if (!this._cabecalhoGravado) { this.copia_pedido = "N"; return; }
                this.GravarPedidoItens();
                if (this.erro_gravar_itens == "N")
                {
                    this.inserirClicado = false;
                    this.AtualizaConsultaPedido();
                    // Item rows are removed before the reload so the grid holds only the saved
                    // order's items, then header and items are read back from the database.
                    int totitens = this.fg.Rows.Count - 1;
                    for (int x = totitens; x > 0; x--)
                    {
                        this.fg.RemoveItem(x);
                    }
                    this.ConsultaPedido();
                    this.ConsultaPedidoItens();
                    this.pdProduto.Focus();
                    this.copia_pedido = "N";

                    // The number announced is the one saved in TxtPedidoGravar, reported as an
                    // orçamento.
                    MessageBox.Show("Gerado Orçamento: " + this.TxtPedidoGravar.Text, "Copiar Pedido", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                this.copia_pedido = "N";
            }
        }

        private void RBVenda_CheckedChanged(object sender, EventArgs e)
        {
            this._mostraLote = "N";
            // An orçamento never shows lots; for the other types parameter 920 sets _mostraLote.
            if (this.RBOrcamento.Checked == true)
            {
                this._mostraLote = "N";
                return;
            }
            string sqlLote = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + this._empresa + ", " + this._filial+ ", 920,'N')) from dual ";
            this._mostraLote = this.Classe.DBRetornaValor(sqlLote);
        }

        private void btEtiqueta_Click(object sender, EventArgs e)
        {
            DialogResult resposta = DialogResult.No;

            // Prints an address label by writing printer commands to a text file, copying it to
            // the port named by parameter 559, with LPT1 as the last argument of that lookup, and
            // deleting the file.
            resposta = MessageBox.Show("Confirma a impressão da etiqueta? ",
                                            "Etiqueta de endereço",
                                            MessageBoxButtons.YesNo,
                                            MessageBoxIcon.Question,
                                            MessageBoxDefaultButton.Button1);

            if (resposta == DialogResult.Yes)
            {
                int valor = 2;
                // The character with code 2 starts each control line of the label.
                char myCharacter = Convert.ToChar(valor);

                System.IO.StreamWriter ProdutosArquivo;
                // The second argument opens the file in append mode.
                ProdutosArquivo = new System.IO.StreamWriter(@"c:\belvebex\etiqueta_correio.txt", true);

                ProdutosArquivo.WriteLine(myCharacter.ToString() + "L"); //Inicio do Formulario
                ProdutosArquivo.WriteLine(myCharacter.ToString() + "m"); // Intensidade 0 (-30) 5 maximo
                ProdutosArquivo.WriteLine(myCharacter.ToString() + "e");  // Velocidade 1 (35 milimetros por segundo) 8 maximo
                ProdutosArquivo.WriteLine(myCharacter.ToString() + "PC"); //Parametros iniciais de configuracao (espaco entre as etiquetas)
                ProdutosArquivo.WriteLine("D11"); // Densidade 11
                ProdutosArquivo.WriteLine("H14"); // Calor 14
                ProdutosArquivo.WriteLine("Z"); // Sentido reverso
                ProdutosArquivo.WriteLine("1X1100000300060B870540002002"); //Atribui uma ordem sequencial ao IDs das etiquetas

                // Texts pass through database functions and are cut to fixed lengths: 32
                // characters for the name, 43 for the street and 48 for complement, district, city
                // and CEP.
                ProdutosArquivo.WriteLine("1E3310000700250B" + Classe.RetornoSelect("select f_sist_tira_char('" + TrataAspas(pdCEP.Text) + "') from dual")); // CEP
                ProdutosArquivo.WriteLine("131100005100070DESTINATARIO:"); // Destinatario:
                ProdutosArquivo.WriteLine("121100005100600Pedido: " + pdNumero.Text); //Numero Pedido
                ProdutosArquivo.WriteLine("141100004400070" + Classe.RetornoSelect("select f_sist_translate(substr('" + TrataAspas(pdNomeCliente.Text) + "',1,32)) from dual")); // Nome Cliente
                ProdutosArquivo.WriteLine("131100003900070" + Classe.RetornoSelect("select f_sist_translate(substr('" + TrataAspas(pdEndereco.Text) + "',1,43)) from dual") + ", " + pdNumeroEndereco.Text.ToString()); // Endereço + numero
                string complemento;
                complemento = "";
                // The complement is read from the client record by code, not from pdComplemento.
                complemento = Classe.RetornoSelect("select nvl(f_sist_translate(substr(complemento, 1,48)),' ') from v_coml_cliente where codigo = '" + TrataAspas(pdCodigoCliente.Text) + "'").ToString();
                if (complemento.Length > 0)
                {
                    try
                    {
                        ProdutosArquivo.WriteLine("131000003400070" + complemento); // Complemento
                    }
                    catch
                    { }
                }
                ProdutosArquivo.WriteLine("131000002900070" + Classe.RetornoSelect("select f_sist_translate(substr('" + TrataAspas(pdBairro.Text) + "',1,48)) from dual")); // Bairro
                ProdutosArquivo.WriteLine("131100002400070" + Classe.RetornoSelect("select f_sist_translate(substr(f_sist_retorna_cidade(" + CbCidade.SelectedValue.ToString() + "), 1,48)) from v_coml_cliente where codigo = '" + TrataAspas(pdCodigoCliente.Text) + "'")); // Cidade
                ProdutosArquivo.WriteLine("131100001900070CEP:" + Classe.RetornoSelect("select f_sist_translate(substr('" + TrataAspas(pdCEP.Text) + "',1,48)) from dual")); // CEP

                ProdutosArquivo.WriteLine(myCharacter.ToString() + "Q0001");
                ProdutosArquivo.WriteLine("E");
                ProdutosArquivo.Close();

                System.IO.File.Copy(@"c:\\belvebex\\etiqueta_correio.txt", Convert.ToString(Classe.RetornoSelect("Select f_sist_valor_parametrodef(" + _empresa + "," + _filial + ", 559, 'LPT1') from dual")),true);
                System.IO.File.Delete(@"c:\belvebex\etiqueta_correio.txt");
            }

            // This offer runs whether or not the label was printed: a finalized order (situation
            // 2) can be set straight to 3 with an update, after which the screen locks and the
            // order list refreshes.
            if (pdSituacao == 2)
            {
                    resposta = MessageBox.Show("Deseja alterar para a situação: Embarcado ? ",
                                                    "Alterar Situação do Pedido",
                                                    MessageBoxButtons.YesNo,
                                                    MessageBoxIcon.Question,
                                                    MessageBoxDefaultButton.Button1);

                    if (resposta == DialogResult.Yes)
                    {
                        string updateSituacao = "";

                        updateSituacao = "update coml_pedido set situacao = 3 " +
                                         " where empresa = " + _empresa +
                                         " and filial = " + _filialPedido +
                                         " and pedido = '" + TrataAspas(TxtPedidoGravar.Text) + "'";

                        if (Classe.DBdml(updateSituacao) == false)
                        {
                            MessageBox.Show("Não foi possível alterar a situação");
                            return;
                        }

                        pdSituacao = 3;
                        pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao);
                        Desabilita();
                        AtualizaConsultaPedido();
                      
                    }
            }
        }

        private void btDanfe_Click(object sender, EventArgs e)
        {
            // Header and items are saved before looking for the invoice, as in btImprimir_Click.
            GravarCabecalhoPedido();
            if (!_cabecalhoGravado) return;
            GravarPedidoItens();

            inserirClicado = false;

            string nota = string.Empty;
            string serie = string.Empty;
            string NomeRel;
            string comando;

            // The note number and its series come from two queries with the same filter: a note of
            // this order in _filialPedido with situacao 0, the first row the database returns.
            nota = Classe.DBRetornaValor("select to_char(nota_fiscal) from coml_nota where pedido = '" + TrataAspas(pdNumero.Text) + "' and empresa = " + _empresa + " and filial = " + _filialPedido + " and situacao = 0 and rownum = 1 ");
            serie = Classe.DBRetornaValor("select to_char(serie) from coml_nota where pedido = '" + TrataAspas(pdNumero.Text) + "' and empresa = " + _empresa + " and filial = " + _filialPedido + " and situacao = 0 and rownum = 1 ");

            if (nota.Length > 0)
            {
                if (MessageBox.Show("Impressão do pedido: " + pdNumero.Text + "\nConfirma impressão do Danfe deste pedido?",
                                                 "Impressão Danfe",
                                                 MessageBoxButtons.YesNo,
                                                 MessageBoxIcon.Question) == DialogResult.Yes)
                {
                    NomeRel = "rel_danfe_lote.rep";
                       // p_nota_fiscal goes in unquoted as a number while p_serie is quoted.
                       comando = " module='" + Classe.PathBelvebex() + NomeRel + "' " +
                                    "USERID='" + Belvebex.Default.StringConexao + "' " +
                                    " p_empresa=" + _empresa + " " +
                                    " p_filial=" + _filialPedido + " " +
                                    " p_nota_fiscal=" + nota + "" +
                                    " p_serie='" + serie + "'" +
                                    " p_login=" + BelvebexConecta.Default.CodigoUsuario + " " +
                                    " p_titulo_programa=" + Convert.ToChar(34) + descricaoPrograma + Convert.ToChar(34) + " ";

                    Classe.GeraRelatorioReports(comando);
                }
            }
            else
                MessageBox.Show("Não foi gerado Nota Fiscal para este Pedido.",
                                                 "Impressão Danfe",
                                                 MessageBoxButtons.OK,
                                                 MessageBoxIcon.Information);
        }


        /// <summary>
        /// Formats digits by fixed positions: type 0 reads 14 characters as a CNPJ, e.g.
        /// 12345678000195 gives 12.345.678/0001-95, and any other type reads 11 as a CPF, e.g.
        /// 12345678901 gives 123.456.789-01. Characters past those positions are dropped, and
        /// shorter text makes Substring throw, so an error text is returned instead.
        /// </summary>
        private string FormataCPFeCNPJ(string Dado, int Tipo)
        {
            string retorno;
            try
            {
                if (Tipo == 0)
                {
                    retorno = string.Format("{0}.{1}.{2}/{3}-{4}",
                        Dado.Substring(0, 2),
                        Dado.Substring(2, 3),
                        Dado.Substring(5, 3),
                        Dado.Substring(8, 4),
                        Dado.Substring(12, 2));
                }
                else
                {
                    retorno = string.Format("{0}.{1}.{2}-{3}",
                        Dado.Substring(0, 3),
                        Dado.Substring(3, 3),
                        Dado.Substring(6, 3),
                        Dado.Substring(9, 2));
                }
            }
            catch
            {
                retorno = "Não foi possível formatar o CNPJ";
            }
            return retorno;
        }

        /// <summary>
        /// Loads the logged user's mail settings and the company's data, and configures smtp and
        /// email with them. It returns false with the reason in resumoEmail when the host, SSL
        /// flag, sender address, or login and password are empty, while an empty port falls back to
        /// 25. The user's row comes from sist_usuario joined to sist_chat_contatos by e-mail, and
        /// with no row Rows[0] throws into the catch. The connection, adapters and DataSet are
        /// disposed in finally on every path.
        /// </summary>
        private bool dadosRemetenteEmail()
        {
            Classe.Sessao = Sessao;
            OracleConnection conexao = Classe.ConexaoBanco();
            OracleDataAdapter daRemetente = new OracleDataAdapter();
            OracleDataAdapter daEmpresa = new OracleDataAdapter();
            DataSet dsEmail = new DataSet();
            daRemetente.SelectCommand = new OracleCommand("SELECT a.email email, b.usuario_email login, b.senha_email senha, b.smtp_email smtp, b.ssl_email ssl, b.porta_smtp porta FROM sist_usuario a, sist_chat_contatos b WHERE a.codigo = :p_usuario AND a.email = b.contato ", conexao);
            daEmpresa.SelectCommand = new OracleCommand("SELECT razao_social, fantasia, cnpj, ddd_fone ddd, fone FROM sist_empresa WHERE empresa = :p_empresa AND filial = :p_filial ", conexao);
            try
            {
                // User code, empresa and filial are bound as parameters, not built into the SQL
                // text.
                daRemetente.SelectCommand.Parameters.Add(":p_usuario", OracleType.Number, 7).Value = Convert.ToInt32(BelvebexConecta.Default.CodigoUsuario);
                daEmpresa.SelectCommand.Parameters.Add(":p_empresa", OracleType.Number, 3).Value = _empresa;
                daEmpresa.SelectCommand.Parameters.Add(":p_filial", OracleType.Number, 3).Value = _filial;
                daRemetente.Fill(dsEmail, "Remetente");
                daEmpresa.Fill(dsEmail, "Empresa");
                emailRemetente = dsEmail.Tables["Remetente"].Rows[0]["email"].ToString();
                loginEmail = dsEmail.Tables["Remetente"].Rows[0]["login"].ToString();
                senhaEmail = dsEmail.Tables["Remetente"].Rows[0]["senha"].ToString();
                hostEmail = dsEmail.Tables["Remetente"].Rows[0]["smtp"].ToString();
                segurancaEmail = dsEmail.Tables["Remetente"].Rows[0]["ssl"].ToString();
                portaEmail = dsEmail.Tables["Remetente"].Rows[0]["porta"].ToString();
                nomeRazaoRemetente = dsEmail.Tables["Empresa"].Rows[0]["razao_social"].ToString();
                nomeFantasiaRemetente = dsEmail.Tables["Empresa"].Rows[0]["fantasia"].ToString();
                cnpjEmpresaRemetente = dsEmail.Tables["Empresa"].Rows[0]["cnpj"].ToString();
                // Fewer than 12 characters is formatted as a CPF, 12 or more as a CNPJ.
                if (cnpjEmpresaRemetente.Length < 12)
                {
                    cnpjEmpresaRemetente = FormataCPFeCNPJ(cnpjEmpresaRemetente, 1);
                }
                else
                {
                    cnpjEmpresaRemetente = FormataCPFeCNPJ(cnpjEmpresaRemetente, 0);
                }
                // The phone reads like "(48) 34000000".
                foneEmpresaRemetente = "(" + dsEmail.Tables["Empresa"].Rows[0]["ddd"] + ") " + dsEmail.Tables["Empresa"].Rows[0]["fone"];

                // The host is checked before port and SSL, so an empty host returns before any
                // other smtp setting is made.
                if (hostEmail != "")
                {
                    smtp.Host = hostEmail;
                }
                else
                {
                    resumoEmail = "Endereço do Host SMTP não definido. Informe os dados de E-mail no cadastro de chat.";
                    return false;
                }
                if (portaEmail != "")
                {
                    // Port text that is not a number makes Convert throw into the catch.
                    smtp.Port = Convert.ToInt32(portaEmail);
                }
                else
                {
                    smtp.Port = 25;
                }
                if (segurancaEmail != "")
                {
                    // Only S enables SSL; any other non-empty value disables it, and an empty
                    // value returns false.
                    if (segurancaEmail == "S")
                    {
                        smtp.EnableSsl = true;
                    }
                    else
                    {
                        smtp.EnableSsl = false;
                    }
                }
                else
                {
                    resumoEmail = "Segurança do E-mail (SSL) não definida. Informe os dados de E-mail no cadastro de chat.";
                    return false;
                }
                if (emailRemetente != "")
                {
                    email.From = new MailAddress(emailRemetente);
                }
                else
                {
                    resumoEmail = "Endereço de E-mail do Remetente não definido. Informe os dados de E-mail no cadastro de chat.";
                    return false;
                }
                if (loginEmail != "" && senhaEmail != "")
                {
                    smtp.Credentials = new NetworkCredential(loginEmail, senhaEmail);
                }
                else
                {
                    resumoEmail = "Login e Senha do Remetente não definidos. Informe os dados de E-mail no cadastro de chat.";
                    return false;
                }
                return true;
            }
            catch (Exception ex)
            {
                resumoEmail = "Não foi possível obter os dados do remetente do E-mail.\n" + ex.Message;
                return false;
            }
            finally
            {
                dsEmail.Dispose();
                daRemetente.Dispose();
                daEmpresa.Dispose();
                conexao.Dispose();
            }
        }

        private void btFaturamento_Click(object sender, EventArgs e)
        {
            // As its neighbours btProducao, btOrdemCarga and btRelPedidos: the invoicing of the
            // period (program 217).
            Belvebex.Default.ExecutaPrograma("217");
        }

        private void btImpDuplicatas_Click(object sender, EventArgs e)
        {
            // Its code was lost and nothing in the program says which report it printed.
        }
    }
}
