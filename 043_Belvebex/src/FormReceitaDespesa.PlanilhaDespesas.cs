/*
 * Builds the expense report, with revenue optionally included, in the _flex grid for the chosen
 * period and filters, plus a helper that runs one single-value query per date range.
 * PlanilhaDespesas reads the rows of the p_despesa_custos stored procedure and carries each
 * account's level 1 to 5 ancestors along in local strings. It writes one grid row per dated,
 * non-zero entry and sums revenue and expense into the valorReceita and valorDespesa fields. Those
 * sums feed the percentage column after UpdateTotals has run. When the bank summary box is
 * checked, per-account balances computed through RetornaValorPeriodo are appended, and each of
 * those calls opens and closes its own connection.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using System.Drawing;
using C1.Win.C1Input;

namespace Belvebex
{
	public partial class FormReceitaDespesa : Form
    {
        /// <summary>
        /// Runs a query that may contain :p_data_inicial and/or :p_data_final. A null date leaves
        /// that parameter unbound, so the callers below pass null for the placeholder their SQL
        /// lacks. Returns the value as text, or "" when the query yields no row or SQL NULL, as a
        /// SUM over no movements does.
        /// </summary>
        private string RetornaValorPeriodo (string sql, string dataInicial, string dataFinal)
		{
			OracleConnection conexao = Classe.ConexaoBanco ();
			OracleCommand comando = Classe.ConexaoComando (sql);
			comando.Connection = conexao;
			comando.CommandType = CommandType.Text;
			
			if (dataInicial != null)
				comando.Parameters.Add ("p_data_inicial", OracleType.VarChar, 20).Value = dataInicial;
			if (dataFinal != null)
				comando.Parameters.Add ("p_data_final", OracleType.VarChar, 20).Value = dataFinal;
			
			try
			{
				conexao.Open ();
				object resultado = comando.ExecuteScalar ();
				return (resultado == null || resultado == DBNull.Value) ? "" : resultado.ToString ();
			}
			finally
			{
				comando.Dispose ();
				conexao.Close ();
				conexao.Dispose ();
			}
		}
		
        private void PlanilhaDespesas ()
		{
			Cursor.Current = Cursors.AppStarting;
			Cursor = Cursors.AppStarting;
			
			OracleConnection connection = Classe.ConexaoBanco ();
			
			string s = "";
			
			double valor = 0;
			
			// Reset before reading so a repeated run does not add onto the previous report's
			// totals, which later serve as percentage divisors.
			valorReceita = 0;
			valorDespesa = 0;
			
			string sqlMaxNiveis = "";
			
			// Column 0 holds the running row number, columns 1 to 5 the level 1 to 5 ancestor
			// accounts, and columns 6 to 16 the entry itself; keeping one row drops all previous
			// data rows.
			_flex.Cols.Count = 17;
			_flex.Rows.Count = 1;
			
			_flex [0, 1] = "Contas totalizadas";
			_flex [0, 2] = "Nível 2";
			_flex [0, 3] = "Nível 3";
			_flex [0, 4] = "Nível 4";
			_flex [0, 5] = "Nível 5";
			_flex [0, 6] = "Conta do lançamento";
			_flex [0, 7] = "Histórico/Fornecedor";
			_flex [0, 8] = "Docto";
			_flex [0, 9] = "Data";
			_flex [0, 10] = "NF";
			_flex [0, 11] = "Valor";
			_flex [0, 12] = "%";
			_flex [0, 13] = "Filial";
			_flex [0, 14] = "Tipo";
			_flex [0, 15] = "Saldo";
			_flex [0, 16] = "Setor";
			
			// Tipo holds the 0/1 flag that decides revenue versus expense; it is written to the
			// cells but kept hidden.
			_flex.Cols [14].Visible = false;
                        
            connection.Open ();
           
            OracleCommand myCommand = Classe.ConexaoComando ("pkgBelvebex.p_despesa_custos");
            myCommand.Connection = connection;
            myCommand.CommandType = CommandType.StoredProcedure;
           
            myCommand.Parameters.Add ("p_empresa", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa; 
            myCommand.Parameters.Add("p_filial", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial;
            myCommand.Parameters.Add ("p_filial_escolhida", OracleType.Number, 20).Value = cbFilial.SelectedValue;
            myCommand.Parameters.Add ("p_data_inicial", OracleType.VarChar, 20).Value = data_inicial.Text;
            myCommand.Parameters.Add ("p_data_final", OracleType.VarChar, 20).Value = data_final.Text;
            myCommand.Parameters.Add ("p_conta", OracleType.Number, 20).Value = DBNull.Value;
            myCommand.Parameters.Add ("p_tipo_data_filtrar", OracleType.Number, 20).Value = cbFiltrarData.SelectedValue;
            myCommand.Parameters.Add ("p_fornecedor", OracleType.VarChar, 100).Value = TxtParteNome.Text;
            myCommand.Parameters.Add ("P_FILTRA_CONTA", OracleType.VarChar, 100).Value = txtContaCusto.Text;
            myCommand.Parameters.Add ("p_tipo_despesa", OracleType.VarChar, 1).Value = cbTipoDespesa.SelectedValue;
            myCommand.Parameters.Add ("p_situacao", OracleType.Number, 20).Value = cbSituacao.SelectedValue;
            myCommand.Parameters.Add ("p_grupo_empresa", OracleType.Number, 2).Value = cbGrupoEmpresas.SelectedValue;
            // All report rows come back through this output cursor, read below with ExecuteReader.
            myCommand.Parameters.Add ("cur_despesas", OracleType.Cursor).Direction = ParameterDirection.Output;

			// Row 0 is the header and AddItem appends, so r is always the index of the row just
			// added and also its displayed sequence number.
			int r = 1;	
			// Stays -1 until the first row with a non-zero account code is read.
			int row_despesa = -1;
			
			int nivel = 0;
			string nivel1 = "";
			string nivel2 = "";
			string nivel3 = "";
			string nivel4 = "";
			string nivel5 = "";
			
			sqlMaxNiveis = "select max(a.nivel) from cust_plano_contas a  where a.empresa = " + BelvebexConecta.Default.CodigoEmpresa; 
			
			// The deepest level in the company's plan of accounts is kept in maxNiveis and used at
			// the end to set nivelContraido.
			decimal maxNivel = Classe.RetornaNumero (sqlMaxNiveis);
			
			maxNiveis = Convert.ToInt32 (maxNivel);
			
			try
			{
	
				OracleDataReader myReader = Classe.DBReader ();
				myReader = myCommand.ExecuteReader ();
				
				while(myReader.Read ()) {
					
					// Unlike saldo, valor has no fallback: an unparsable value jumps to the catch
					// block below, leaving the rows added so far in the grid.
					valor = Convert.ToDouble (myReader ["valor"].ToString ());
					double saldo = 0;

					try{
						saldo = Convert.ToDouble (myReader ["saldo"].ToString ());
					} catch {
       					saldo = 0;
					}

					// Records the grid row count plus two at the first non-zero account. In the
					// percentage loop, rows above this index divide by revenue and later rows
					// divide by expense. For example, with 4 rows present it becomes 6.
					if (!myReader ["codigo_conta"].ToString ().Equals ("0") && row_despesa.Equals (-1))
						row_despesa = _flex.Rows.Count + 2;
					
					nivel = Convert.ToInt32 (myReader ["nivel"].ToString ());
		
					// Each level overwrites its own slot and blanks the deeper ones, so every row
					// carries its current ancestor path. For example, after a level 4 row, a level
					// 3 row keeps nivel1 and nivel2, replaces nivel3 and clears nivel4 and nivel5.
					if(myReader ["codigo_conta"].ToString ().Equals("0") || nivel == 1)
					{
						nivel1 = myReader ["codigo_conta"] + " - " + myReader ["descricao_conta"];
						nivel2 = "";
						nivel3 = "";
						nivel4 = "";
						nivel5 = "";
					}
					else if(nivel == 2)
					{
						nivel2 = myReader ["codigo_conta"] + " - " + myReader ["descricao_conta"];
						nivel3 = "";
						nivel4 = "";
						nivel5 = "";
					}
					else if(nivel == 3)
					{
						nivel3 = myReader ["codigo_conta"] + " - " + myReader ["descricao_conta"];
						nivel4 = "";
						nivel5 = "";
					}
					else if(nivel == 4)
					{
						nivel4 = myReader ["codigo_conta"] + " - " + myReader ["descricao_conta"];
						nivel5 = "";
					}
					else if(nivel == 5)
						nivel5 = myReader ["codigo_conta"] + " - " + myReader ["descricao_conta"];
					
					// Only non-zero values are added, and only if they are expenses (tipo 1) or
					// revenues (tipo 0) with Check_receitas ticked. Rows without a date are also
					// skipped, so they never enter the totals.
					if (!valor.Equals (0))
					{
						if ((Convert.ToInt16 (myReader ["tipo"].ToString ()) == 0 && Check_receitas.Checked) || Convert.ToInt16(myReader ["tipo"].ToString ()) == 1)
						{
							if (myReader ["data"].ToString ().Length > 0)
							{
								
								// The leading tab leaves column 0 empty for r, and the double tab
								// after valor leaves column 12 empty for the percentage filled in
								// later.
								s = "\t" + nivel1 + "\t" + nivel2 + "\t" + nivel3 + "\t" + nivel4 + "\t" + nivel5 + "\t" + myReader ["codigo_conta"] + " - " + myReader ["descricao_conta"] + "\t" + myReader ["historico"] + "\t" + myReader ["docto"] + "\t" + myReader ["data"] + "\t" + myReader ["docto_entrada"] + "\t" + valor.ToString ("###,###,##0.00") + "\t\t" + myReader ["filial"] + "\t" + myReader ["tipo"] + "\t" + saldo.ToString ("###,###,##0.00") + "\t" + myReader ["setor"];
								
								_flex.AddItem (s);
								_flex [r, 0] = r;
								r++;
							
								if (Convert.ToInt16 (myReader ["tipo"].ToString ()) == 0)
									valorReceita += valor;
								else
									valorDespesa += valor;
							}
						}
					}
				}
	
			}
			catch (Exception erro)
			{
				// The error is shown after cleanup. Execution then continues with the layout code,
				// so a partial grid is still formatted and totalled.
				myCommand.Dispose ();
				connection.Close ();
				connection.Dispose ();
				MessageBox.Show ("Erro: " + erro);
			}
			finally
			{
				myCommand.Dispose ();
				connection.Close ();
				connection.Dispose ();
			}			
			
			_flex.AllowDragging = AllowDraggingEnum.None;
			
			// Narrows the row number column to a third of the default width.
			_flex.Cols[0].WidthDisplay = _flex.Cols.DefaultSize / 3;
				
			_flex.Tree.Column = 1;
			
			UpdateTotals ();
			
			// The level 2 to 5 columns are hidden, but their text stays in the cells.
			_flex.Cols [2].Visible = false;
			_flex.Cols [3].Visible = false;
			_flex.Cols [4].Visible = false;
			_flex.Cols [5].Visible = false;
			
			
			_flex.Cols [1].Width = 260;
			_flex.Cols [6].Width = 180;
			_flex.Cols [7].Width = 240;
			_flex.Cols [8].Width = 90;
			_flex.Cols [11].Width = 100;
			_flex.Cols [12].Width = 70;
			
			int i = Convert.ToInt32(_flex.Rows.Count);
			
			// Fills column 12 with each row's share of its group. Row 0's "Valor" and any row
			// whose column 11 is not numeric throw, and the empty catch skips them. A zero divisor
			// gives infinity or NaN rather than an exception.
			for (int r1 = 0; r1 < i; ++r1)
			{
				try{
					
					double lPercentual = 0;

					// For example, 250 in column 11 with valorDespesa 1000 stores 0.25, which the
					// format below shows as 25.00%.
					if (Check_receitas.Checked && r1 < row_despesa)
						lPercentual = Convert.ToDouble (_flex [r1, 11]) / valorReceita;
					else
						lPercentual = Convert.ToDouble (_flex [r1, 11]) / valorDespesa;
					
					_flex [r1, 12] = lPercentual;
					
					// Runs only after the percentage was stored. Rows numbered in column 0 lose
					// their column 1 text. A null in column 0 throws and is skipped silently.
					if (_flex [r1 , 0].ToString ().Length > 0)
						_flex[r1, 1]= "";
				}catch
				{}
			}
			
			_flex.Cols [12].Format = "###,##0.00%";
			
			Totais ();
			
			s = "\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t";

			if (ckResumoBancario.Checked)
			{
				_flex.AddItem (s);
				
				_flex.AddItem (s);
				
				// Six leading tabs place the title in column 6. The next header puts Conta in 6,
				// Saldo Inicial in 7, Débitos in 8, Créditos in 9 and Saldo Final in 11.
				s = "\t\t\t\t\t\tResumo Bancário\t\t\t\t\t\t\t\t\t\t";
				
				_flex.AddItem (s);
				
				s = "\t\t\t\t\tEmpresa\tConta\tSaldo Inicial\tDébitos\tCréditos\t\tSaldo Final\t\t\t\t\t";
				
				_flex.AddItem (s);
				
				
				CellStyle mystyle = _flex.Styles.Add ("EstiloTotal");
				mystyle.Font = new Font (_flex.Font, FontStyle.Bold);
				
				mystyle = _flex.Styles.Add ("EstiloNegativo");
				mystyle.Font = new Font (_flex.Font, FontStyle.Bold);
				mystyle.ForeColor = Color.Red;
				
				// Bolds the last three rows added: the header, the title and the blank row above
				// it.
				int lLinha = _flex.Rows.Count - 1;
				
				_flex.Rows[lLinha].Style = _flex.Styles ["EstiloTotal"];
				lLinha--;
				_flex.Rows[lLinha].Style = _flex.Styles ["EstiloTotal"];
				lLinha--;
				_flex.Rows[lLinha].Style = _flex.Styles ["EstiloTotal"];
				
				// TotaldebitosContaBancaria sums initial balances, TotalccreditosaldoInicialTotal
				// sums debits, debitoscreditosContaBancaria sums credits and SaldoContaBancaria
				// sums final balances, matching columns 7, 8, 9 and 11 of the totals row.
				double TotaldebitosContaBancaria = 0 , TotalccreditosaldoInicialTotal = 0 , debitoscreditosContaBancaria = 0 , SaldoContaBancaria = 0;
				
				// A branch value of -1 in the filter lists every active bank account of the
				// company.
				string EmpConBnc = "select to_char(empresa), to_char(filial), " +
					"to_char(codigo), to_char(nome) " +
					" from cont_conta_banco " +
					" where data_inativo is null " +
					" and empresa = :p_empresa" + 
					" and ((filial = :p_filial) or (:p_filial = -1 )) " +
					"order by 1,2,3";
				
				OracleConnection connectionConta = Classe.ConexaoBanco ();
				OracleCommand oraEmpBanco = Classe.ConexaoComando (EmpConBnc);
				
				oraEmpBanco.Connection = connectionConta;
				oraEmpBanco.CommandType = CommandType.Text;
				oraEmpBanco.Parameters.Add ("p_empresa", OracleType.Number).Value = BelvebexConecta.Default.CodigoEmpresa;
				oraEmpBanco.Parameters.Add ("p_filial", OracleType.Number).Value = cbFilial.SelectedValue;
				
				try
				{
					connectionConta.Open ();
					
					OracleDataReader myReaderConta = Classe.DBReader ();
					myReaderConta = oraEmpBanco.ExecuteReader ();
					
					while(myReaderConta.Read ())
					{
						string empresaConta = myReaderConta.GetString(0), filialConta = myReaderConta.GetString (1),
						contaConta = myReaderConta.GetString (2), contaNome = myReaderConta.GetString (3);
						
						// Sums all movements up to the end date, giving the account's final
						// balance.
						string mostraCreditoDebito = "select trim(to_CHAR(sum(valor),'999G999G999G999D99')) " +
							" from	cpag_movto_conta " +
							" where empresa = " + empresaConta +
							" and filial    = " + filialConta +
							" and conta     = " + contaConta +
							" and trunc(emissao) <= :p_data_final";
						
						string debitoscreditos = RetornaValorPeriodo (mostraCreditoDebito, null, data_final.Text);
						
						double debitoscreditosContaBancaria1 = 0;
						
						try{
							debitoscreditosContaBancaria1 = Convert.ToDouble (debitoscreditos);
						} catch {
						}
						
						// Accounts whose final balance is zero, negative, empty or unparsable are
						// left out of both the detail rows and the totals.
						if (debitoscreditosContaBancaria1 > 0)
						{							
							// Sums movements strictly before the start date, giving the opening
							// balance.
							string saldoInicialTotal = "select trim(to_CHAR(sum(valor),'999G999G999G999D99')) " +
								" from	cpag_movto_conta " +
								" where empresa = " + empresaConta +
								" and filial    = " + filialConta +
								" and conta     = " + contaConta +
								" and trunc(emissao) < :p_data_inicial";
							
							string SomaCCredito = RetornaValorPeriodo (saldoInicialTotal, data_inicial.Text, null);
							
							//Soma debito
							string debitoSqlContaBancaria = "select trim(to_CHAR(sum(valor),'999G999G999G999D99')) " +
								" from	cpag_movto_conta " +
								" where empresa = " + empresaConta +
								" and filial    = " + filialConta +
								" and valor < 0 " + 
								" and conta     = " + contaConta +
								" and trunc(emissao) >= :p_data_inicial and trunc(emissao) <= :p_data_final";
							
							string debito1 = RetornaValorPeriodo (debitoSqlContaBancaria, data_inicial.Text, data_final.Text);
							
							
							//Soma credito
							string creditoSqlContaBancaria = "select trim(to_CHAR(sum(valor),'999G999G999G999D99')) " +
								" from	cpag_movto_conta " +
								" where empresa = " + empresaConta +
								" and filial    = " + filialConta +
								" and valor > 0 " + 
								" and conta     = " + contaConta +
								" and trunc(emissao) >= :p_data_inicial and trunc(emissao) <= :p_data_final";
							
							string credito1 = RetornaValorPeriodo (creditoSqlContaBancaria, data_inicial.Text, data_final.Text);
							
							
							try{
								// Each value that fails to parse adds nothing, while the row below
								// still shows the raw text.
								TotaldebitosContaBancaria += Convert.ToDouble (SomaCCredito);
							} catch {
							}
							try{
								TotalccreditosaldoInicialTotal += Convert.ToDouble (debito1);
							} catch {
							}
							try{
								debitoscreditosContaBancaria += Convert.ToDouble (credito1);
							} catch {
							}
							try{
								// Adds the same final balance that passed the positive check
								// above.
								SaldoContaBancaria += Convert.ToDouble (debitoscreditosContaBancaria1);
							} catch {
							}
							
							// Fills columns 6, 7, 8, 9 and 11 to line up with the header row.
							s = "\t\t\t\t\t\t" + empresaConta + "/" + filialConta + " " + contaConta + " - " + contaNome + "\t"+ SomaCCredito + "\t" + debito1 + "\t" + credito1 + "\t\t" + debitoscreditos + "\t\t\t\t\t";
							
							_flex.AddItem (s);
							
							// Re-bolds the new account row and the two rows before it.
							lLinha = _flex.Rows.Count - 1;
							_flex.Rows[lLinha].Style = _flex.Styles ["EstiloTotal"];
							lLinha--;
							_flex.Rows[lLinha].Style = _flex.Styles ["EstiloTotal"];
							lLinha--;
							_flex.Rows[lLinha].Style = _flex.Styles ["EstiloTotal"];							
						}
					}
				}
				catch (Exception e)
				{
					oraEmpBanco.Dispose ();
					connectionConta.Close ();
					connectionConta.Dispose ();
					
					MessageBox.Show (e.ToString (), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Stop);
				}
				finally
				{
					oraEmpBanco.Dispose ();
					connectionConta.Close ();
					connectionConta.Dispose ();
				}
				oraEmpBanco.Dispose ();
				connectionConta.Close ();
				connectionConta.Dispose ();
				
				// The sum is positive only if at least one account row was added, so the totals
				// row appears only then.
				if (SaldoContaBancaria > 0)
				{
					s = "\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t\t";
					_flex.AddItem (s);
					
					s = "\t\t\t\t\t\tTotais\t" + TotaldebitosContaBancaria.ToString ("###,###,##0.00") + "\t" + TotalccreditosaldoInicialTotal.ToString ("###,###,##0.00") +
						"\t" + debitoscreditosContaBancaria.ToString ("###,###,##0.00") + "\t\t" + SaldoContaBancaria.ToString ("###,###,##0.00") + "\t\t\t\t\t";
					
					_flex.AddItem (s);
					
					lLinha = _flex.Rows.Count - 1;
					_flex.Rows[lLinha].Style = _flex.Styles ["EstiloTotal"];
					lLinha--;
					_flex.Rows[lLinha].Style = _flex.Styles ["EstiloTotal"];
					lLinha--;
					_flex.Rows[lLinha].Style = _flex.Styles ["EstiloTotal"];
				}				
			}

			_flex.AllowEditing = false;
			
			// Set from the deepest account level read before the main query.
			nivelContraido = maxNiveis + 1;
			
			// Cleared before MostrarCores runs, so that call sees mostraCores as false.
			mostraCores = false;
			
			MostrarCores ();
			
			Cursor.Current = Cursors.Default;
			Cursor = Cursors.Default;
			
		}
	}
}
