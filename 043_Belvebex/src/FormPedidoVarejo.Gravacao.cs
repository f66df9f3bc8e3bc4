/*
 * Saves a retail order to an Oracle database and reloads the order and customer lookups.
 * btGravar_Click checks the required fields with VerificaCamposObrigatorios and asks for
 * confirmation. It then calls GravarCabecalhoPedido, which runs the header procedure and reads
 * back the order number, branch and customer code, and only after that GravarPedidoItens, which
 * sends the rows of fg to the item procedure inside one transaction. The string field
 * erro_gravar_itens ("S" or "N") carries failure from step to step and decides whether fg is
 * emptied and the lookups refilled. AtualizaConsultaPedido and AlimentaComboConsultaPedido refill
 * the ds tables sist_combo_pedido and sist_combo_cliente.
 */
#region Imports

using System;
using System.Data;
using System.Windows.Forms;
using System.Data.OracleClient;
using ClasseBelvebex;
using SControle;
using SEngenharia;
using SFinanceiro;
using SMarketing;
using SCompras;
using SEstoque;
using SControladoria;
#endregion

namespace Belvebex
{
	/// <summary>
	/// Cadastro Pedido VAREJO
	/// </summary>

	public partial class FormPedidoVarejo : System.Windows.Forms.Form
	{
        #region Preenche Cabeçalho do Pedido
        /// <summary>
        /// Saves the order header through pkgBelvebex.Belvebex_pedido and copies back the order
        /// number, branch and customer code that the procedure returns. It must run before
        /// GravarPedidoItens, because the items are written with TxtPedidoGravar.Text and
        /// _filialPedido as they stand after this call. A failure leaves erro_gravar_itens "S".
        /// </summary>
        private void GravarCabecalhoPedido()
        {
            erro_gravar_itens = "N";
            // The order query in AtualizaConsultaPedido labels these codes: 0 Pedido, 3 Orçamento,
            // 5 Bonificado and 6 Pontos fidelidade, so the radio buttons below pick one of those
            // four.
            Int32 tipo_pedido = 0;
            int i_validade = 0;
            double i_desconto = 0;
            double i_perc_desc = 0;
            double i_valor = 0;
            double i_valor_liquido = 0;
            double i_valor_frete = 0;

            String s_emissao;
            String s_vencto;
            String s_cod_suframa;
            String s_transp;
            String s_tp_carteira;
            String cod_issqn_pedido = "0";


            // verifica se e bonificado
            if (RBBonificado.Checked == true)
            {
                tipo_pedido = 5;
            }
            else if (RBOrcamento.Checked == true)
            {
                tipo_pedido = 3;
            }
            else if (RBFidelidade.Checked == true)
            {
                tipo_pedido = 6;
            }
            else
            {
                tipo_pedido = 0;
            }

            // Copy mode overrides the radio choice and forces type 3. Blanking TxtPedidoGravar
            // sends an empty p_pedido, which the comment on that parameter marks as a new order.
            if (copia_pedido == "S")
            {
                tipo_pedido = 3;
                TxtPedidoGravar.Text = "";
            }


            // Empty boxes leave the value at 0. These conversions sit outside any try, so
            // non-numeric text throws here, before any database call. i_validade ends up as
            // p_parcelas.
            if (pdParcelas.Text.Length > 0)
            {
                i_validade = Convert.ToInt32(pdParcelas.Text);
            }
            if (pdPercDesconto.Text.Length > 0)
            {
                i_perc_desc = Convert.ToDouble(pdPercDesconto.Text);
            }
            if (pdDesconto.Text.Length > 0)
            {
                i_desconto = Convert.ToDouble(pdDesconto.Text);
            }
            if (pdTotal.Text.Length > 0)
            {
                i_valor = Convert.ToDouble(pdTotal.Text);
            }
            if (pdValorComDesconto.Text.Length > 0)
            {
                i_valor_liquido = Convert.ToDouble(pdValorComDesconto.Text);
            }

            try
            {
                // A null SelectedValue throws NullReferenceException. The catch turns that into
                // "0", which is then sent as p_tabela_preco.
                if (cbTabelaPreco.SelectedValue.ToString().Length > 0)
                {
                    cod_issqn_pedido = cbTabelaPreco.SelectedValue.ToString();
                }
            }
            catch
            {
                cod_issqn_pedido = "0";
            }

            // Dates are built as day/month/year with no zero padding, so day 5 and month 3 give
            // "5/3/" followed by the four-digit year. The procedure receives them as VarChar.
            s_emissao = pdEmissao.Value.Day + "/" + pdEmissao.Value.Month + "/" + pdEmissao.Value.Year;
            s_vencto = pdVencto.Value.Day + "/" + pdVencto.Value.Month + "/" + pdVencto.Value.Year;
            s_cod_suframa = "";
            if (s_cod_suframa == "0")
            {
                s_cod_suframa = string.Empty;
            }
            s_transp = "";
            s_tp_carteira = "";
            // The connection is opened only just before ExecuteNonQuery, so adding parameters
            // needs no open connection.
            OracleConnection conn = Classe.ConexaoBanco();

            OracleCommand cmm = Classe.ConexaoComando("pkgBelvebex.Belvebex_pedido");

            try
            {
                cmm.Connection = conn;
                cmm.CommandType = CommandType.StoredProcedure;
                cmm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                cmm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido;
                cmm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text; // se for novo esta em branco
                cmm.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = tipo_pedido;
                cmm.Parameters.Add("p_emissao", OracleType.VarChar, 20).Value = s_emissao;
                cmm.Parameters.Add("p_situacao", OracleType.Number, 5).Value = pdSituacao;
                cmm.Parameters.Add("p_cpf_cnpj", OracleType.VarChar, 20).Value = pdCPFCNPJ.Text;
                cmm.Parameters.Add("p_insc_estadual", OracleType.VarChar, 20).Value = pdInscEstadual.Text;
                cmm.Parameters.Add("p_nome_cliente", OracleType.VarChar, 200).Value = pdNomeCliente.Text;
                cmm.Parameters.Add("p_endereco", OracleType.VarChar, 100).Value = pdEndereco.Text;
                cmm.Parameters.Add("p_numero", OracleType.Number, 5).Value = pdNumeroEndereco.Text;
                cmm.Parameters.Add("p_bairro", OracleType.VarChar, 100).Value = pdBairro.Text;
                cmm.Parameters.Add("p_cidade", OracleType.Number, 5).Value = CbCidade.SelectedValue;
                cmm.Parameters.Add("p_cep", OracleType.VarChar, 10).Value = pdCEP.Text;
                cmm.Parameters.Add("p_email", OracleType.VarChar, 100).Value = pdEmail.Text;
                cmm.Parameters.Add("p_ddd", OracleType.VarChar, 10).Value = pdDDDFone.Text;
                cmm.Parameters.Add("p_fone", OracleType.VarChar, 15).Value = pdFone.Text;
                cmm.Parameters.Add("p_codigo_cliente", OracleType.VarChar, 10).Value = pdCodigoCliente.Text;
                cmm.Parameters.Add("p_repres", OracleType.Number, 10).Value = cbRepres.SelectedValue;
                cmm.Parameters.Add("p_transp", OracleType.VarChar, 10).Value = s_transp;
                cmm.Parameters.Add("p_forma_pagto", OracleType.Number, 10).Value = cbFormaPagto.SelectedValue;
                cmm.Parameters.Add("p_parcelas", OracleType.Number, 10).Value = i_validade;
                cmm.Parameters.Add("p_vencto_primeira", OracleType.VarChar, 20).Value = s_vencto;
                cmm.Parameters.Add("p_placa_transp", OracleType.VarChar, 10).Value = "";
                cmm.Parameters.Add("p_fatura_nfe", OracleType.VarChar, 15).Value = cbFaturar.SelectedValue;
                cmm.Parameters.Add("p_total_pedido", OracleType.Number, 15).Value = i_valor;
                cmm.Parameters.Add("p_perc_desconto", OracleType.Number, 15).Value = i_perc_desc;
                cmm.Parameters.Add("p_valor_desconto", OracleType.Number, 15).Value = i_desconto;
                cmm.Parameters.Add("p_valor_pedido", OracleType.Number, 15).Value = i_valor_liquido;
                cmm.Parameters.Add("p_obs", OracleType.VarChar, 1000).Value = pdOBS.Text;
                cmm.Parameters.Add("p_obs_nota", OracleType.VarChar, 1000).Value = "";
                cmm.Parameters.Add("p_usuario", OracleType.Number, 15).Value = BelvebexConecta.Default.CodigoUsuario;
                cmm.Parameters.Add("p_frete", OracleType.VarChar, 15).Value = "CIF";
                cmm.Parameters.Add("p_qtde", OracleType.Number, 15).Value = qtdePedido;
                cmm.Parameters.Add("p_vendedor_externo", OracleType.VarChar, 15).Value = s_tp_carteira;
                // These three output parameters are read after execution to learn the order
                // number, branch and customer code that the procedure settled on.
                cmm.Parameters.Add("p_pedido_retorno", OracleType.VarChar, 15).Direction = ParameterDirection.Output;
                cmm.Parameters.Add("p_filial_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output; ;
                cmm.Parameters.Add("p_cliente_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output; ;
                cmm.Parameters.Add("p_tabela_preco", OracleType.Number, 15).Value = cod_issqn_pedido;
                cmm.Parameters.Add("p_complemento", OracleType.VarChar, 100).Value = pdComplemento.Text;
                cmm.Parameters.Add("p_prazos", OracleType.VarChar, 200).Value = pdPrazos.Text;
                cmm.Parameters.Add("p_valor_frete", OracleType.Number, 15).Value = i_valor_frete;
                cmm.Parameters.Add("p_cod_issqn", OracleType.VarChar, 10).Value = s_cod_suframa;
                cmm.Parameters.Add("p_mesa", OracleType.VarChar, 10).Value = lbMesa.Text;
                cmm.Parameters.Add("p_valor_despesas", OracleType.Number, 15).Value = 0;
                cmm.Parameters.Add("p_valor_entrada", OracleType.Number, 15).Value = 0;
                cmm.Parameters.Add("p_nome_fantasia", OracleType.VarChar, 200).Value = pdNomeCliente.Text;

		
				// volumes
                cmm.Parameters.Add("p_sos", OracleType.Number, 15).Value = "0";
                cmm.Parameters.Add("p_qtde_especie", OracleType.Number, 15).Value = "0";
                cmm.Parameters.Add("p_peso_bruto", OracleType.Number, 15).Value = "0";
                cmm.Parameters.Add("p_peso_liquido", OracleType.Number, 15).Value = "0";
                cmm.Parameters.Add("p_especie", OracleType.VarChar, 30).Value = "0";
                // fim dos volumes
			
				//insere ou altera o pedido
				conn.Open();
                // The header runs on its own connection with no transaction. GravarPedidoItens
                // uses a different connection and transaction, so a header saved here stays stored
                // even when the items are later rolled back.
                cmm.ExecuteNonQuery();
				conn.Close();

                pdNumero.Text = cmm.Parameters["p_pedido_retorno"].Value.ToString();
                TxtPedidoGravar.Text = pdNumero.Text;
                // A null p_filial_retorno turns into "" through ToString. Convert.ToDecimal then
                // throws, and the catch handles it like any other header failure.
                _filialPedido = Convert.ToDecimal(cmm.Parameters["p_filial_retorno"].Value.ToString());
                pdCodigoCliente.Text = cmm.Parameters["p_cliente_retorno"].Value.ToString();
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex);
                erro_gravar_itens = "S";
                cmm.Dispose();
                conn.Dispose();
                conn.Close();
            }
            cmm.Dispose();
            conn.Dispose();
            conn.Close();
        }
        #endregion

        #region Preenche Itens do Pedido
        /// <summary>
        /// Opens a connection and a ReadCommitted transaction, then walks fg from row 1 up to
        /// Rows.Count - 1. Each row flagged "I" or "E" in column 13, or every row in copy mode,
        /// becomes one call of pkgBelvebex.Belvebex_pedido_itens on a single reused command. The
        /// sequence it returns is written into column 11. A missing lot or any exception in a row
        /// stops the loop, and the whole transaction is rolled back. Otherwise everything is
        /// committed together.
        /// </summary>
        private void GravarPedidoItens()
        {   
            // situacao "S" means failure. It switches to "N" only once the transaction exists, and
            // only "N" at the end leads to Commit.
            string situacao = "S";
            string controle = "";
			Double p_perc_desconto = 0;
			Double p_perc_icms = 0;
			Double p_perc_ipi = 0;
			Double p_valor_custo = 0;

			Double i_valor_origem = 0;

			int i_seq_id = 0;
			string p_lote_produto,p_lote_validade,p_lote_fabricacao;
			p_lote_produto = "";
			p_lote_validade = "";
			p_lote_fabricacao = "";

            OracleConnection conn = Classe.ConexaoBanco();
            conn.Open();
            try
            {
                OracleCommand cmm = Classe.ConexaoComando( "pkgBelvebex.Belvebex_pedido_itens" );

                cmm.Connection = conn;
				cmm.CommandType = CommandType.StoredProcedure;

				// inicia transacao
                OracleTransaction transaction = (OracleTransaction)conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);
                
                cmm.Connection = conn;
                cmm.CommandType = CommandType.StoredProcedure;
                cmm.Transaction = transaction;


                situacao = "N";
                // Row 0 is skipped. The fg columns map to parameters as follows: 1 p_produto, 2
                // p_descricao, 3 p_unidade, 4 p_qtde, 5 p_preco_unitario, 6 p_valor_item, 7
                // discount, 8 ICMS, 9 IPI, 11 p_seq_receb, 12 cost, 13 control flag, 14 origin
                // value, 17–19 lot, expiry and manufacture, 20–21 purchase order and item, 26 item
                // note.
                for( int row = 1; row < fg.Rows.Count; row++ )
                {
					// verifica se é copia para inserir i no controle sempre

					try
					{
						// grava mesmo zerado o lote para o controle de almoxarifado
						string cod_produto = fg[row,1].ToString();
						string usalote;
						
						// f_produto_usa_lote runs on the same connection and transaction. If the
						// query fails, the product is treated as using lots ("S"), which is the
						// stricter case for the finalize check.
						try
						{
							using (OracleCommand cmmLote = new OracleCommand("select f_produto_usa_lote(:p_empresa, :p_produto) from dual", conn, transaction))
							{
								cmmLote.Parameters.Add("p_empresa", OracleType.Number).Value = _empresa;
								cmmLote.Parameters.Add("p_produto", OracleType.VarChar).Value = cod_produto;
								usalote = Convert.ToString(cmmLote.ExecuteScalar());
							}
						}
						catch
						{
							usalote = "S";
						}
					
						// The finalize check applies only when lots are shown, the order is not an
						// Orçamento, finalizar is "S", the product uses lots and column 17 is
						// empty. The break leaves the remaining rows unsent, and situacao "S"
						// rolls back the rows already sent. finalizar is reset to "N".
						if( _mostraLote == "S" )
						{
							try
							{
								p_lote_produto = fg[row,17].ToString();
							}
							catch
							{
								p_lote_produto = "";
							}

							//se for finalizar nao pode estar sem lote
							if( RBOrcamento.Checked == false && this.finalizar == "S" && usalote == "S" && p_lote_produto.Length == 0 )
							{
								MessageBox.Show( "Não pode finalizar pedidos sem informar lote nos produtos!","Lote ao Finalizar",MessageBoxButtons.OK,MessageBoxIcon.Error );
								situacao = "S";
								erro_gravar_itens = "S";
								this.finalizar = "N";
								break;
							}
						}

	                    // Rows with any other flag in column 13 are left out and keep their stored
	                    // state. In copy mode every row is sent with control "I", so the new order
	                    // receives all items.
	                    if( fg[row,13].ToString() == "I" || fg[row,13].ToString() == "E" || this.copia_pedido == "S" )
	                    {
	           				controle = fg[row,13].ToString();

							if( this.copia_pedido == "S" )
							{
								controle = "I";
							}

							// An empty cell in columns 7, 8, 9, 11 or 12 becomes 0. Text that
							// cannot be converted throws and lands in the row catch, which rolls
							// back the whole save.
							if (((object)(fg[row, 7])).ToString().Length == 0)
							{
								p_perc_desconto = 0;
							}
							else
							{
								p_perc_desconto = Convert.ToDouble((object)(fg[row, 7]));
							}

							if (((object)(fg[row, 8])).ToString().Length == 0)
							{
								p_perc_icms = 0;
							}
							else
							{
								p_perc_icms = Convert.ToDouble((object)(fg[row, 8]));
							}

							if (((object)(fg[row, 9])).ToString().Length == 0)
							{
								p_perc_ipi = 0;
							}
							else
							{
								p_perc_ipi = Convert.ToDouble((object)(fg[row, 9]));
							}

							if (((object)(fg[row, 11])).ToString().Length == 0)
							{
								i_seq_id = 0;
							}
							else
							{
								i_seq_id = Convert.ToInt32((object)(fg[row, 11]));
							}

							if (((object)(fg[row, 12])).ToString().Length == 0)
							{
								p_valor_custo = 0;
							}
							else
							{
								p_valor_custo = Convert.ToDouble((object)(fg[row, 12]));
							}

							try
							{
								if( fg[row,14].ToString().Length == 0 )
								{
									i_valor_origem = 0;
								}
								else
								{
									i_valor_origem = Convert.ToDouble( fg[row,14] );
								}
							}
							catch
							{
								i_valor_origem = 0;
							}

							// se for um preco muito alto entao passar o preco original
							if( i_valor_origem > 999999999 )
							{
								i_valor_origem = 0;
							}


							// verifica se o valor original nao e menor que o valor de venda, caso for, o valor original é o mesmo da venda
							if( i_valor_origem < Convert.ToDouble( fg[row,5] ) )
							{
								i_valor_origem = Convert.ToDouble( fg[row,5] );
							}

							// The lot values are read again here for every sent row. They reach
							// the procedure only when _mostraLote is "S".
							try
							{
								p_lote_produto = fg[row,17].ToString();
							}
							catch
							{
								p_lote_produto = "";
							}

							try
							{
								p_lote_validade = fg[row,18].ToString();
							}
							catch
							{
								p_lote_validade = "";
							}

							try
							{
								p_lote_fabricacao = fg[row,19].ToString();
							}
							catch
							{
								p_lote_fabricacao = "";
							}

							// Parameters are added fresh for each row because the same command
							// object is reused. The Clear after each row stops names from piling
							// up.
							cmm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
							cmm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido;
							cmm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text;
							cmm.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = ((object)(fg[row,1])).ToString();
							cmm.Parameters.Add("p_seq_receb", OracleType.Number, 20).Value = i_seq_id;
							cmm.Parameters.Add("p_descricao", OracleType.VarChar, 200).Value = ((object)(fg[row,2])).ToString();
							cmm.Parameters.Add("p_unidade", OracleType.VarChar, 20).Value = ( (object)( fg[row,3] ) ).ToString();
							cmm.Parameters.Add("p_qtde", OracleType.Number, 20).Value = fg [row,4];
							cmm.Parameters.Add("p_preco_unitario", OracleType.Number, 20).Value = fg[row,5];
							cmm.Parameters.Add("p_valor_item", OracleType.Number, 20).Value = fg[row,6];
							cmm.Parameters.Add("p_perc_desconto", OracleType.Number, 7).Value = p_perc_desconto;
							cmm.Parameters.Add("p_perc_icms", OracleType.Number, 20).Value = p_perc_icms;
							cmm.Parameters.Add("p_perc_ipi", OracleType.Number, 20).Value = p_perc_ipi;
							cmm.Parameters.Add("p_login", OracleType.Number, 10).Value = BelvebexConecta.Default.CodigoUsuario;
							cmm.Parameters.Add("p_excluido", OracleType.VarChar, 1).Value = 'N';
							cmm.Parameters.Add("p_valor_custo", OracleType.Number, 10).Value = p_valor_custo;
							// The returned sequence is written back into fg column 11, so a later
							// save of the same row sends it as p_seq_receb.
							cmm.Parameters.Add("p_seq_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output;
							cmm.Parameters.Add("p_controle", OracleType.VarChar, 1).Value = controle;
							cmm.Parameters.Add("p_valor_origem", OracleType.Number, 15).Value = i_valor_origem;


							// mostra o codigo do fornecedor e o item de compra do fornecedor
							try
							{
								// The purchase-order pair and the note are added only when the
								// cell has text. If reading the cell throws, the catch swallows it
								// and the procedure is called without those parameters.
								if( fg[row,20].ToString().Length > 0 )
								{
									cmm.Parameters.Add("p_ordem_compra", OracleType.VarChar, 15 ).Value = fg[row,20];
									cmm.Parameters.Add("p_item_compra", OracleType.Number, 7 ).Value = fg[row,21];
								}
							}
							catch
							{
							}
							
							// obs individual para o produto
							try
							{
								if( fg[row,26].ToString().Length > 0 )
								{
									cmm.Parameters.Add( "p_obs", OracleType.VarChar, 4000 ).Value = fg[row,26];
								}
							}
							catch
							{
							}

							if( _mostraLote == "S" )
							{	
								cmm.Parameters.Add("p_lote_produto", OracleType.VarChar,12 ).Value = p_lote_produto;
								cmm.Parameters.Add("p_lote_validade", OracleType.VarChar,10 ).Value = p_lote_validade;
								cmm.Parameters.Add("p_lote_fabricacao", OracleType.VarChar,10 ).Value = p_lote_fabricacao;

								//se for finalizar nao pode estar sem lote
								if( RBOrcamento.Checked == false && this.finalizar == "S" && usalote == "S" && p_lote_produto.Length == 0 )
								{
									MessageBox.Show( "Não pode finalizar pedidos sem informar lote nos produtos!","Lote ao Finalizar",MessageBoxButtons.OK,MessageBoxIcon.Error );
									situacao = "S";
									erro_gravar_itens = "S";
									this.finalizar = "N";
									break;
								}
							}
							// fim do controle de lote

	                        cmm.ExecuteNonQuery();
	                        fg[row,11] = cmm.Parameters["p_seq_retorno"].Value.ToString();
	                    }
					}
					catch( Exception ex )
					{
						situacao = "S";
						erro_gravar_itens = "S";
						MessageBox.Show( "Erro: " + ex );
						break;
					}
	                // This runs for skipped rows too. A break jumps past it, which is harmless
	                // because the command is disposed after the loop.
	                cmm.Parameters.Clear();
                }

	            // Only a full pass with no break commits. erro_gravar_itens is reset to "N" so
	            // btGravar_Click clears the form.
	            if( situacao == "N" )// caso nao ocorrer erro atualiza a carteira
	            {
					transaction.Commit();
					erro_gravar_itens = "N";
	                cmm.Dispose();
	            }
	            else
	            {
					transaction.Rollback();
	                cmm.Dispose();
	            }
            }
            catch (Exception ex)
            {
                erro_gravar_itens = "S";
                MessageBox.Show("Erro: " + ex);
            }
            conn.Dispose();
            conn.Close();
        }
        #endregion

        #region Controles

        #region Determina se o campo é obrigatorio
        /// <summary>
        /// Returns true when something blocks the save, after showing a message for it. In the
        /// first chain only the first empty customer field is reported. Phone, DDD and
        /// representative are checked only if nothing has failed so far. The payment and zero-value
        /// checks always run, so a single call can show up to three messages.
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
                // Because this is the last else-if, an empty state registration is filled with
                // "ISENTO" only when every earlier customer field is present.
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
				// A null SelectedValue throws at ToString, and the catch reports it the same way
				// as an empty value.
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
                // A value that converts to 0, such as "0", blocks the save. Text that cannot be
                // converted is swallowed by the empty catch and adds no error.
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
        #endregion			
	
        #endregion

        #region preenche a AtualizaConsultaPedido
        /// <summary>
        /// Refreshes the order list first, then fills sist_combo_cliente with one row per active
        /// customer of _empresa. Each row holds the display name, document, code, and three figures
        /// drawn from that customer's orders.
        /// </summary>
        void AlimentaComboConsultaPedido()
        {
            string SQLText = "";

			AtualizaConsultaPedido();


			// Orders with situacao 1 or 8 (labelled Cancelado and Bonificado in the order query)
			// are left out of the count, the total and the last purchase. valor_faturado sums only
			// tipo_pedido 0. Customers whose cpf_cnpj starts with "CONS" or whose baixa is set are
			// excluded.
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
        #endregion
        #region preenche a AtualizaConsultaPedido
        /// <summary>
        /// Empties sist_combo_pedido and refills it with the orders of _empresa and _filial, newest
        /// emission first. The catch covers the first call, when ds has no such table and Tables
        /// returns null.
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

			// The decode calls turn the numeric codes into the labels shown in the list. A code
			// not listed, such as tipo_pedido 4 in the status decode, comes back null.
			SQLText =
					" select a.pedido, a.emissao, decode(b.nome_fantasia, null, b.nome, b.nome_fantasia) nome_Cliente, " +
                    " decode(a.tipo_pedido,3,'Orçamento',5,'Bonificado',4,'Consignado',6,'Pontos fidelidade',0,'Pedido') tipo_venda, " +
					" decode(a.situacao,0,'Aberto',1,'Cancelado',2,'Finalizado',8,'Bonificado',3,'Embarcado') situacao_pedido, " +
					" to_char(a.valor, '999G999G990d00') VALOR, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) nome_repres, a.filial " +
					" from coml_pedido a, v_coml_cliente b, v_coml_repres c " +
					" where a.empresa =  " + _empresa + " and a.filial = " + _filial + " and a.cliente = b.codigo " +
					" and a.repres = c.codigo  and (a.pneu is null  or a.programa is null or a.programa = 1993) " +
					" order by a.emissao desc, a.situacao asc, 3 asc ";

            adapterComboPedido = SControle.SQL_CONSULTA(Sessao, SQLText);
            adapterComboPedido.Fill(ds, "sist_combo_pedido");
		}
		#endregion

		#region Eventos
		#region Eventos na guia Pedido
		/// <summary>
		/// Evento de clique do botao gravar
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>		
		private void btGravar_Click(object sender, System.EventArgs e)
		{
			
            // VerificaCamposObrigatorios has already shown the specific message. This one only
            // adds a general prompt before nothing is saved.
            if (VerificaCamposObrigatorios())
            {
                MessageBox.Show("Favor corrigir os erros antes de gravar");
                return;
            }
            DialogResult dialogResult = System.Windows.Forms.DialogResult.No;
            dialogResult = MessageBox.Show("Confirma a gravação do pedido? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (dialogResult == System.Windows.Forms.DialogResult.Yes)
            {
                // The header is saved first so the items get the returned order number. A header
                // failure skips the item save.
                erro_gravar_itens = "N";
                GravarCabecalhoPedido();
                if (erro_gravar_itens == "S")
                {
                    return;
                }
                GravarPedidoItens();

                // caso nao houve erro no item limpa os campos e grid
				if( erro_gravar_itens == "N" )
				{
					// After a fully successful save, the order list is reloaded and fg rows are
					// removed from the last one down to row 1, keeping row 0. Going downward keeps
					// each index valid as rows are removed.
					inserirClicado = false;
					AtualizaConsultaPedido();

					// limpa grade de itens
					int i;
                    for (i = fg.Rows.Count - 1; i > 0; i--)
                    {
                        fg.RemoveItem(i);
                    }
                    ConsultaPedido();
                    ConsultaPedidoItens();
                    // fim limpa grade de itens
					pdProduto.Focus();
                    // When lbMesa holds text, the form closes right after a successful save
                    // instead of staying open for the next order.
                    if (lbMesa.Text != string.Empty)
                    {
                        this.Close();
                    }
				}
            }
		}
		#endregion
		#endregion
	}
}
