/*
 * Prints counter order tickets and cash-movement summaries through ImprimeTexto, and loads an
 * order into the receiving grid, where the amount due, discount and change are worked out. The
 * printing and receiving paths first call BuscaPedido for the selected table and then read the
 * order number from BelvebexConecta.Default.pedido. RetornaValorPedido and every item query bind
 * that number as :pedido, so BuscaPedido has to run first. receber rebuilds grid fg and its
 * handler, then calls calculagrid. fg_AfterEdit checks each edit, reloads through receber when an
 * edit is rejected, and recalculates.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;
using ClasseBelvebex;
using C1.Win.C1FlexGrid;


namespace Belvebex.View
{
	public partial class FormFood : Form
	{
		/// <summary>
		/// Prints the pending family-1 items of the selected table's order as a counter ticket,
		/// then marks those items as printed so the next call skips them.
		/// </summary>
		private void imprimebalcao() {
			if (pdMesa.Text.Length == 0) {
				MessageBox.Show("Selecione uma Comanda / Mesa para impressão!");
				return;
			}
			// Copies the connection session into Classe before any of its helpers run in this
			// method.
			Classe.Sessao = BelvebexConecta.Default.Sessao;
			// After this call an empty pedido means the table has no open order, so nothing is
			// printed.
			BuscaPedido(pdMesa.Text);
			if (BelvebexConecta.Default.pedido.Length == 0) {
				MessageBox.Show("Comanda / Mesa não possui pedido para impressão!");
				return;
			}
					
			string Impressora = string.Empty;
			string SQL;

			// Reads the printer name from system parameter 1128 for this company and branch, with
			// 'LPT3' as the last argument to the database function.
			SQL = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1128,'LPT3')) from dual ";
			Impressora = Classe.DBRetornaValor(SQL);
			ImprimeTexto rl = new ImprimeTexto();
			string QTDE = "";
			string Produto = "";
			string PDESC = "";
			string Fantasia = "";
			// Stays "N" until the first row prints the header, so the header appears once and the
			// footer and cut happen only when at least one item was printed.
			string Impri = "N";
			string Local;
			
			SQL = "select to_char(mesa_local) from coml_pedido "; 
			SQL	 = SQL + " where empresa = " + _empresa + " and filial = " + _filial;	   
			SQL	 = SQL + " and pedido = :pedido";	   
			// RetornaValorPedido binds the current order number to :pedido and returns "" when the
			// order has no local.
			Local = RetornaValorPedido(SQL);
					

			// Selects only items whose impresso flag is null or 'N' and whose product family is 1,
			// in entry order. Oracle treats substr position 0 as 1, so this keeps the first six
			// characters of the product code.
			SQL = "select cast(substr(a.produto,0,6) as char(6)), a.descricao, " 
			+" to_char(a.qtde, '990d00'), "
			+" to_char(a.preco_unitario, '999G999G990d00'), "
			+" to_char(a.valor_item, '999G990d00'), b.fantasia," 
			+" a.valor_item, c.familia_produto, a.obs " 
			+" from "
			+" coml_pedido_itens a, sist_empresa b, v_enge_produto_cadastro c" 
			+" where a.empresa = " + _empresa + " and a.filial = " + _filial 
			+" and a.pedido = :pedido and a.empresa = b.empresa " 
			+" and a.filial  = b.filial and c.empresa = a.empresa "
			+" and c.produto = a.produto "
			+" and c.familia_produto = 1 "
			+" and nvl(a.impresso, 'N') = 'N' "
			+" order by a.sequencia";		
			OracleConnection Conexao = Classe.ConexaoBanco();
			OracleCommand oraCommand = Classe.ConexaoComando(SQL);
			oraCommand.Connection = Conexao;
			oraCommand.CommandType = CommandType.Text;
			oraCommand.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
			try
			{
				Conexao.Open();
				OracleDataReader SQL_Reader = Classe.DBReader();
				SQL_Reader = oraCommand.ExecuteReader();
					
				while (SQL_Reader.Read())
				{
					
					
					Produto = SQL_Reader.GetString(0);
					PDESC = SQL_Reader.GetString(1);
					QTDE = SQL_Reader.GetString(2);
					Fantasia = SQL_Reader.GetString(5);
					string obspro;
					obspro = "";
					// The obs column is often null, and GetString throws on a null value, so the
					// catch leaves obspro empty.
					try {
						obspro = SQL_Reader.GetString(8);
					} catch {
						
					}
					// The printer job starts lazily on the first row, so an order with nothing
					// pending never calls Inicio.
					if (Impri == "N") {
						rl.Inicio(Impressora);
						rl.ImpLF(rl.Normal);
						rl.ImpLF(Fantasia);
						rl.ImpLF("-----------------------------------------------");
						rl.Pula(1);
						rl.ImpLF("Comanda / Mesa:   " + pdMesa.Text);
						rl.ImpLF("Local:   " + Local);
						rl.ImpLF("Pedido:  " + BelvebexConecta.Default.pedido);
						rl.ImpLF("Setor:   BALCAO");
						rl.Pula(1);
						rl.ImpLF("_____________Retaguarda  Pedido_______________");
						rl.Pula(1);
						rl.ImpLF("Prod.  Descricao                       Qtde   ");
						rl.ImpLF("----------------------------------------------");
						Impri = "S";
					}
					
					
					// Each item is printed in expanded type, followed by its observation line,
					// which is blank when there is none.
					rl.ImpLF(rl.Expandido);
					rl.ImpLF(Produto + " " + PDESC + "    " + QTDE);
					
					rl.ImpLF(obspro);
				}
				
			}
			catch (Exception e) {
				oraCommand.Dispose();
				Conexao.Close();
				Conexao.Dispose();
				MessageBox.Show(e.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
				return;
						
			}
			oraCommand.Dispose();
			Conexao.Close();
			Conexao.Dispose();
			
			// Footer, paper cut and Fim only run when Inicio was called above.
			if (Impri == "S") {
				rl.ImpLF(rl.Normal);
				rl.ImpLF("----------------------------------------------");
				rl.Pula(2);
				rl.ImpLF(DateTime.Now.ToString());
				rl.Pula(3);
				rl.Corta();
				rl.Fim();
			}
			
			// Repeats the print query's filter, so the rows marked below are the same pending
			// family-1 items that were just printed. Column 8 now carries the item sequence.
			SQL = "select cast(substr(a.produto,0,6) as char(6)), cast(substr(a.descricao,0,21)as char(21)), " 
				+" to_char(a.qtde, '990d00'), "
				+" to_char(a.preco_unitario, '999G999G990d00'), "
				+" to_char(a.valor_item, '999G990d00'), b.fantasia," 
				+" a.valor_item, c.familia_produto, to_char(a.sequencia) "
				+" from "
				+" coml_pedido_itens a, sist_empresa b, v_enge_produto_cadastro c" 
				+" where a.empresa = " + _empresa + " and a.filial = " + _filial 
				+" and a.pedido = :pedido and a.empresa = b.empresa " 
				+" and a.filial  = b.filial and c.empresa = a.empresa "
				+" and c.produto = a.produto "
				+" and c.familia_produto = 1 "
				+" and nvl(a.impresso, 'N') = 'N' "
				+" order by a.sequencia";		
			Conexao = Classe.ConexaoBanco();
			oraCommand = Classe.ConexaoComando(SQL);
			oraCommand.Connection = Conexao;
			oraCommand.CommandType = CommandType.Text;
			oraCommand.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
			try
			{
				Conexao.Open();
				OracleDataReader SQL_Reader2 = Classe.DBReader();
				SQL_Reader2 = oraCommand.ExecuteReader();
					
				while (SQL_Reader2.Read())
				{
					// Each item is flagged with its own connection and an update keyed by sequence
					// and order number.
					string sequencia;
					sequencia = SQL_Reader2.GetString(8).ToString();
					OracleConnection Conexao2;
					OracleCommand oraCommand2;
					Conexao2 = Classe.ConexaoBanco();
					oraCommand2 = Classe.ConexaoComando(" update coml_pedido_itens " +
                                                         " set impresso = 'S' " +
					                                     " where empresa = " + _empresa +
					                                     " and filial = " + _filial +
					                                     " and sequencia = :sequencia" +
					                                     " and pedido = :pedido" );
					try{
						oraCommand2.Connection = Conexao2;
						oraCommand2.CommandType = CommandType.Text;
						oraCommand2.Parameters.AddWithValue("sequencia", sequencia);
						oraCommand2.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
						Conexao2.Open();
						oraCommand2.ExecuteNonQuery();
						Conexao2.Close();

					}
					catch (Exception e) {
						// On a failed update the loop stops, and the remaining items keep impresso
						// unset, so the next counter print picks them up again.
						MessageBox.Show("Erro: " + e);
						oraCommand2.Dispose();
						Conexao2.Dispose();
						Conexao2.Close();
						return;
					}
					oraCommand2.Dispose();
					Conexao2.Dispose();
					Conexao2.Close();
				}
				
			}
			catch (Exception e) {
				oraCommand.Dispose();
				Conexao.Close();
				Conexao.Dispose();
				MessageBox.Show(e.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
				return;
						
			}
			oraCommand.Dispose();
			Conexao.Close();
			Conexao.Dispose();
		}		
		/// <summary>
		/// Prints the most recent cash batch of account 1: first each movement with its balance,
		/// then totals of entries and exits per payment type.
		/// </summary>
		private void imprimeparcialcaixa() {
			string Impressora = string.Empty;
			string SQL;

			SQL = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1128,'LPT3')) from dual ";
			Impressora = Classe.DBRetornaValor(SQL);
			ImprimeTexto rl = new ImprimeTexto();

			string QTDE = "";
			string VALOR = "";
			string PDESC = "";
			string SALDO = "";
			string Fantasia = "";
			string CODIGO = "";
			int cont_gera;
			cont_gera = 0;
			string Impri = "N";
			// The batch is the highest pdv_sequencial for this company and branch, or "0" when
			// there are no movements.
			SQL = " select to_char(nvl(max(pdv_sequencial),0)) codigo " 
					+" from cpag_movto_conta "  
					+" where empresa = " + _empresa + " and filial = " + _filial; 
			CODIGO = Classe.DBRetornaValor(SQL);

					
			// The new balance is computed in SQL. For example, saldo_anterior 100 plus valor 25.50
			// gives 'SALDO:' followed by 125.50, with the separators of the session's NLS
			// settings.
			SQL = "select a.historico, 'VL:'||to_char(a.valor, '999G990d00') valor, "
			+" 'SALDO ANTERIOR:'||to_char(a.saldo_anterior, '999G990d00') saldo_anterior,"
			+" 'SALDO:'||to_char(a.saldo_anterior + a.valor, '999G990d00') saldo_atual,"
			+" b.fantasia" 
			+" from cpag_movto_conta a, sist_empresa b"
			+" where a.pdv_sequencial = :codigo and a.empresa = " + _empresa + " and a.filial = " + _filial 
			+" and a.conta = 1"
			+" and a.empresa = b.empresa"
			+" and a.filial = b.filial"
			+" order by codigo";
			
			
			
			
			OracleConnection Conexao = Classe.ConexaoBanco();
			OracleCommand oraCommand = Classe.ConexaoComando(SQL);
			oraCommand.Connection = Conexao;
			oraCommand.CommandType = CommandType.Text;
			oraCommand.Parameters.AddWithValue("codigo", CODIGO);
				
			try
			{
				Conexao.Open();
				OracleDataReader SQL_Reader2 = Classe.DBReader();
				SQL_Reader2 = oraCommand.ExecuteReader();
					
				while (SQL_Reader2.Read())
				{
					// The variable names do not match the columns: QTDE receives the 'VL:' text,
					// VALOR receives the 'SALDO ANTERIOR:' text and SALDO the resulting balance.
					PDESC = SQL_Reader2.GetString(0);
					QTDE = SQL_Reader2.GetString(1);
					SALDO = SQL_Reader2.GetString(3);
					VALOR = SQL_Reader2.GetString(2);
					Fantasia = SQL_Reader2.GetString(4);
					if (Impri == "N") {					
						rl.Inicio(Impressora);
						rl.ImpLF(rl.Normal);
						rl.ImpLF(Fantasia);
						rl.ImpLF("-----------------------------------------------");
						rl.Pula(1);
						rl.ImpLF(DateTime.Now.ToString());
						rl.Pula(1);
						rl.ImpLF("_______________Movimento Caixa_________________");
						rl.Pula(1);
						rl.ImpLF("Descritivo");
						rl.ImpLF("----------------------------------------------");
						Impri = "S";
					}
					
					rl.ImpLF(rl.Expandido);
					// cont_gera is 0 only on the first movement, so the previous balance is
					// printed once, above the list.
					if (cont_gera == 0) {
						rl.ImpLF(VALOR);
					}
					rl.ImpLF(PDESC + " " + QTDE + " " + SALDO);
					cont_gera = cont_gera + 1;
				}
				
			}
			catch (Exception e) {
				oraCommand.Dispose();
				Conexao.Close();
				Conexao.Dispose();
				MessageBox.Show(e.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
				return;
						
			}
			oraCommand.Dispose();
			Conexao.Close();
			Conexao.Dispose();

			// Reset so the "Resumo" heading is printed once before the summary rows, inside the
			// printer job opened by the first section.
			Impri = "N";
			// Positive values are summed as entries and negative values as exits, grouped by
			// payment-type description. The union is sorted by that description, so an entry and
			// an exit of the same type sit together.
			SQL = "select c.descricao, 'VALOR ENTRADA:'||to_char(sum(a.valor), '999G990d00') valor" 
			+" from cpag_movto_conta a, sist_empresa b, crec_tipo_baixa c"
			+" where pdv_sequencial = :codigo and a.empresa = " + _empresa +" and a.filial = " + _filial
			+"and a.conta = 1"
			+" and a.empresa = b.empresa"
			+" and a.filial = b.filial"
			+" and c.codigo = a.tipo_baixa"
			+" and a.valor > 0"
			+" group by c.descricao"
			+" union all"
			+" select c.descricao, 'VALOR SAÍDA:'||to_char(sum(a.valor), '999G990d00') valor" 
			+" from cpag_movto_conta a, sist_empresa b, crec_tipo_baixa c"
			+" where pdv_sequencial = :codigo and a.empresa = " + _empresa +" and a.filial = " + _filial
			+"and a.conta = 1"
			+" and a.empresa = b.empresa"
			+" and a.filial = b.filial"
			+" and c.codigo = a.tipo_baixa"
			+" and a.valor < 0"
			+" group by c.descricao"
			+" order by 1";
			Conexao = Classe.ConexaoBanco();
			oraCommand = Classe.ConexaoComando(SQL);
			oraCommand.Connection = Conexao;
			oraCommand.CommandType = CommandType.Text;
			oraCommand.Parameters.AddWithValue("codigo", CODIGO);
				
			try
			{
				Conexao.Open();
				OracleDataReader SQL_Readerr = Classe.DBReader();
				SQL_Readerr = oraCommand.ExecuteReader();
					
				while (SQL_Readerr.Read())
				{
					PDESC = SQL_Readerr.GetString(0);
					QTDE = SQL_Readerr.GetString(1);
					if (Impri == "N") {					
						rl.ImpLF(rl.Normal);
						rl.Pula(1);
						rl.ImpLF("Resumo");
						rl.ImpLF("----------------------------------------------");
						Impri = "S";
					}
					
					rl.ImpLF(rl.Expandido);
					rl.ImpLF(PDESC + " " + QTDE);
					cont_gera = cont_gera + 1;
				}
				
			}
			catch (Exception e) {
				oraCommand.Dispose();
				Conexao.Close();
				Conexao.Dispose();
				MessageBox.Show(e.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
				return;
						
			}
			oraCommand.Dispose();
			Conexao.Close();
			Conexao.Dispose();

			
			// Footer and cut run only when the summary produced rows.
			if (Impri == "S") {
				rl.ImpLF(rl.Normal);
				rl.ImpLF("----------------------------------------------");
				rl.Pula(2);
				rl.ImpLF(DateTime.Now.ToString());
				rl.Pula(3);
				rl.Corta();
				rl.Fim();
			}
		}
		/// <summary>
		/// Loads the selected table's order into the receiving tab, fills the client combo and grid
		/// fg, shows the item observations and times, and computes the totals.
		/// </summary>
		private void receber() {
			if (pdMesa.Text.Length == 0) {
				MessageBox.Show("Selecione uma Comanda / Mesa para recebimento!");
				return;
			}
					
			// Values from a previous order are cleared first, so calculagrid starts from an empty
			// received amount and discount.
			pdValorItem.Text = string.Empty;
			pdValorSaldo.Text = string.Empty;
			pdRecebido.Text = string.Empty;
			pdTroco.Text = string.Empty;
			lblHoraCozinha.Text = string.Empty;
			lblHoraPedido.Text = string.Empty;
			tbObsConferencia.Text = string.Empty;
			pdDesconto.Text = string.Empty;
			pdFormaPagto1.Text = string.Empty;
			pdFormaPagto2.Text = string.Empty;
							
			Classe.Sessao = BelvebexConecta.Default.Sessao;
							
							
			BuscaPedido(pdMesa.Text);
			// Without an open order the receiving tab is disabled and the first tab is shown
			// again.
			if (BelvebexConecta.Default.pedido.Length == 0) {
				tabPage3.Enabled = false;
				tabControl1.SelectTab(tabPage1);
				return;
			}
			else {
				tabPage3.Enabled = true;
				tabControl1.SelectTab(tabPage3);
				// Rows are removed from the bottom up to row 1, keeping header row 0, so the
				// remaining indexes do not shift during removal.
				int contt =  fgplano.Rows.Count - 1;
				for (int i = contt; i > 0; i--){
					fgplano.RemoveItem(i);
				}
				// Lists active clients that hold unused, unexpired product credits for this
				// company, plus a blank entry coded -1, sorted by display name.
				string sql = "select b.codigo,  decode(b.nome_fantasia,null,b.nome, b.nome_fantasia)||' ('||b.codigo||')' nome "
				+" from v_coml_cliente b "
				+" where b.baixa is null "
				+" and b.codigo in (select a.cliente from crec_credito a where a.empresa = " + _empresa + " and a.produto is not null "
				+" and nvl(a.qtde_utilizada, 0) < a.qtde "
				+" and (a.data + a.DIAS_VALIDADE) >= sysdate) "
				+" union all "
				+" select -1 codigo, '' nome from dual " 
				+" order by 2";

				Belvebex.Default.PreencherCbo(cbCliente, "codigo","nome", sql);
				// Selects the blank -1 entry, so no client is chosen by default.
				cbCliente.SelectedValue = -1M;
				// contt is reused here. A count of 1 means only the blank entry exists, and the
				// Plano column is then hidden.
				contt = cbCliente.Items.Count;
				
				int count2 =  fg.Rows.Count - 1;
				for (int i = count2; i > 0; i--){
					fg.RemoveItem(i);
				}

				// Column 0 is hidden and only Plano (9) and Receber (10) are editable. Sequencia
				// (7) and Desconto (8) stay loaded but hidden, for use by other code.
				fg.Cols.Count = 11;
				fg.Cols[0].Visible = false;
				
				fg[0, 1] = "Produto";
				fg[0, 2] = "Descricao";
				fg[0, 3] = "Qtde";
				fg[0, 4] = "Preço Unitário";
				fg[0, 5] = "Valor";
				fg[0, 6] = "Saldo";
				fg[0, 7] = "Sequencia";
				fg[0, 8] = "Desconto";
				fg[0, 9] = "Plano";
				fg[0, 10] = "Receber";
				
				fg.Cols[1].Width=70;
				fg.Cols[2].Width=310;
				fg.Cols[3].Width=50;
				fg.Cols[4].Width=90;
				fg.Cols[5].Width=90;
				fg.Cols[6].Width=60;
				fg.Cols[9].Width=60;
				fg.Cols[10].Width=60;
				
				fg.Cols[1].AllowEditing=false;
				fg.Cols[2].AllowEditing=false;
				fg.Cols[3].AllowEditing=false;
				fg.Cols[4].AllowEditing=false;
				fg.Cols[5].AllowEditing=false;
				fg.Cols[6].AllowEditing=false;
				
				fg.Cols[9].AllowEditing=true;
				fg.Cols[10].AllowEditing=true;
				
				fg.Cols[7].Visible=false;
				fg.Cols[8].Visible=false;
				fg.Cols[9].Visible=true;
				
				if (contt == 1) {
					fg.Cols[9].Visible=false;
				}
				
				// Removing before adding keeps a single handler even though receber runs again
				// after every rejected edit.
				fg.AfterEdit -= new RowColEventHandler(fg_AfterEdit);
				fg.AfterEdit += new RowColEventHandler(fg_AfterEdit);
				string SQL = "";
				SQL = "select a.produto, a.descricao, a.qtde, " 
				+" a.preco_unitario, a.valor_item, a.saldo, a.sequencia , a.obs, a.valor_desconto, '' plano"
				+" from coml_pedido_itens a, sist_empresa b " 
				+" where a.empresa = " + _empresa + " and a.filial = " + _filial 
				+" and a.pedido  = :pedido and a.empresa = b.empresa " 
				+" and a.filial  = b.filial" ;

				OracleConnection Conexao = Classe.ConexaoBanco();
				OracleCommand oraCommand = Classe.ConexaoComando(SQL);
				oraCommand.Connection = Conexao;
				oraCommand.CommandType = CommandType.Text;
				oraCommand.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
				try
				{
					Conexao.Open();
					OracleDataReader SQL_Reader = Classe.DBReader();
					SQL_Reader = oraCommand.ExecuteReader();
					
					while (SQL_Reader.Read())
					{
						string grid;
						grid = "";
					    // The leading tab puts the product in column 1, leaving hidden column 0
					    // empty. saldo fills both Saldo (6) and Receber (10), so each item starts
					    // with its whole remaining balance selected.
					    grid = "\t" + SQL_Reader["produto"] + "\t" + SQL_Reader["descricao"]+ "\t" +
							SQL_Reader["qtde"] + "\t" + SQL_Reader["preco_unitario"] + "\t" +
							SQL_Reader["valor_item"] + "\t" + SQL_Reader["saldo"] + "\t" +
							SQL_Reader["sequencia"]+ "\t" + SQL_Reader["valor_desconto"]+ "\t" + SQL_Reader["plano"]+ "\t" + SQL_Reader["saldo"] ;
						fg.AddItem(grid);
						// Observations are joined into tbObsConferencia, each tagged with its item
						// sequence and separated by blank lines.
						if (SQL_Reader["obs"].ToString().Length > 0) {
							if (tbObsConferencia.Text.Length > 0) {
								tbObsConferencia.AppendText("\r\n \r\n[ ITEM: " + SQL_Reader["sequencia"] + " ] \r\n" + SQL_Reader["obs"]);
							}
							else {
								tbObsConferencia.AppendText("[ ITEM: " + SQL_Reader["sequencia"] + " ] \r\n" + SQL_Reader["obs"]);
							}
						}
					}
				}
				catch (Exception e) {
					MessageBox.Show("Erro: " + e);
					oraCommand.Dispose();
					Conexao.Dispose();
					Conexao.Close();	
				}
				oraCommand.Dispose();
				Conexao.Dispose();
				Conexao.Close();
				calculagrid();
				try {
					string horaenc;
					horaenc =".";
					// Oracle's 'hh' is a 12-hour format, so these labels show times without AM/PM.
					horaenc = (RetornaValorPedido("Select to_char(data_inicio, 'dd/mm/yyyy hh:mi') "+
					                      				" from coml_pedido a "+
					                      				" where a.empresa = " + _empresa + " and a.filial = " + _filial+
					                      				" and a.pedido  = :pedido"));
					
					lblHoraCozinha.Text = horaenc;
				}
				catch {
					// Returning here skips the second time lookup.
					MessageBox.Show("Horario não encontrado.");
					return;
				}
				try {
					string horalanc;
					horalanc =".";
					horalanc = (RetornaValorPedido("Select to_char(data_sistema, 'dd/mm/yyyy hh:mi') "+
					                      				" from coml_pedido a "+
					                      				" where a.empresa = " + _empresa + " and a.filial = " + _filial+
					                      				" and a.pedido  = :pedido"));
					
					lblHoraPedido.Text = horalanc;
				}
				catch {
					MessageBox.Show("Horario não encontrado.");
				}

			}

		}
		void btReceber_Click(object sender, EventArgs e)
		{
			receber();
		}

		/// <summary>
		/// Runs a query with a :pedido placeholder bound to the current order and returns the first
		/// column of the first row as text, or "" for no row or a null value. The finally block
		/// releases the command and connection even when the query throws, and the exception still
		/// reaches the caller.
		/// </summary>
		private string RetornaValorPedido(string sql) {
			OracleConnection conexao = Classe.ConexaoBanco();
			OracleCommand comando = Classe.ConexaoComando(sql);
			comando.Connection = conexao;
			comando.CommandType = CommandType.Text;
			comando.Parameters.AddWithValue("pedido", BelvebexConecta.Default.pedido);
			try {
				conexao.Open();
				object valor = comando.ExecuteScalar();
				return (valor == null || valor == DBNull.Value) ? string.Empty : valor.ToString();
			}
			finally {
				comando.Dispose();
				conexao.Close();
				conexao.Dispose();
			}
		}

		/// <summary>
		/// Recomputes the order total, the amount due and the change from grid fg and the discount
		/// and received text boxes, and leaves the accepted amount in valor_recebido.
		/// </summary>
		void calculagrid() {
			valor_recebido = 0;
			double valor;
			valor = 0;
			double valor_item;
			valor_item = 0;
			double recebido;
			recebido = 0;
			double desconto;
			desconto = 0;
			for (int i = 1; i< fg.Rows.Count; i++) {
				try {
					double vlliquido;
					double valor_item_formula;
					double valida_recebe;
					double sldatu;
					// The amount due per row is the unit price (column 4) times the quantity to
					// receive (column 10). For example, 12.50 × 2 adds 25.00, while the full item
					// value (column 5) goes into the displayed total. Rows whose cells do not
					// convert are skipped by the empty catch.
					vlliquido = Convert.ToDouble(fg[i,4].ToString());
					valida_recebe = Convert.ToDouble(fg[i,10].ToString());
					Convert.ToDouble(fg[i,3].ToString());
					sldatu = Convert.ToDouble(fg[i,5].ToString());
					double sdofut;
					sdofut = 0;
					valor_item_formula = vlliquido * valida_recebe;
					valor_item = valor_item + sldatu;
				  	valor = valor + valor_item_formula;
				  	desconto = desconto + sdofut;
				}
				catch{}
				
				
			}
			// The format uses the current culture's group and decimal separators.
			pdValorItem.Text = (Math.Round(valor_item, 2)).ToString("###,###,##0.00");
			
			double pddesconto;
			pddesconto = 0;
			try {
				pddesconto = Convert.ToDouble(pdDesconto.Text);
			} catch {
				pddesconto = 0;
			}
			// The discount from pdDesconto counts as 0 when that box is not a number. The amount
			// due shown never drops below 0.00.
			desconto = desconto + pddesconto;
				if (valor - desconto <= 0) {
					pdValorSaldo.Text = "0.00";
				}
				else {
					pdValorSaldo.Text = (Math.Round(valor - desconto, 2)).ToString("###,###,##0.00");
				}
			// An empty or non-numeric received amount, as right after receber clears it, sets
			// erro_recebido and stops before the change is computed, leaving valor_recebido at 0.
			try {
				recebido = Convert.ToDouble(pdRecebido.Text);
			}
			catch {
				recebido = 0;
				erro_recebido = "S";
				return;
			}
			
			// Items are selected but the discount covers them all, so there is nothing left to
			// collect.
			if (valor > 0 && valor-desconto <= 0)  {
				MessageBox.Show("Não existe item selecionado para receber");
				pdTroco.Text = "";
				return;
			}
			pdTroco.Text = "0.00";
			// Nothing received while an amount is due is flagged through erro_recebido rather than
			// a message.
			if (recebido == 0 && Math.Round((valor-desconto),2)>0) {
				erro_recebido = "S";
				return;
			}
			
			// For example, 37.40 due and 50 received gives change 12.60. Receiving less than the
			// rounded amount due shows a message and leaves the change empty.
			if (recebido > 0) {
				if (recebido < Math.Round((valor - desconto),2)) {
					MessageBox.Show("Valor recebido não pode ser menor que o valor a receber. Receber: " + (valor - desconto) + " Recebido: " + recebido);
					pdTroco.Text = "";
					return;
				}
				pdTroco.Text = (recebido - (Math.Round((valor - desconto),2))).ToString("###,###,##0.00");
			}
			// Reached only when the received amount covers what is due, or when nothing is due.
			valor_recebido = recebido;
		}
		
		/// <summary>
		/// Checks an edited row only when its Saldo cell has text. Saldo may not exceed the sold
		/// quantity, and Receber may not exceed either the quantity or the saldo. Each failed check
		/// calls receber, which reloads the order and discards the edit. For example, quantity 3,
		/// saldo 2 and Receber typed as 3 fails the last check and puts Receber back to 2.
		/// </summary>
		void fg_AfterEdit(object sender, RowColEventArgs e)
		{
			double vrtotal;
			double qtde_receber;
			double qtde;
			vrtotal = 0;
			qtde_receber = 0;
			qtde = 0;
			
			if (fg[e.Row, 6].ToString().Length > 0) {
				try {
					qtde = Convert.ToDouble(fg[e.Row, 3].ToString());
					
				}
				catch {
					qtde = 0;
				}
				try {
					vrtotal = Convert.ToDouble(fg[e.Row, 6].ToString());
				}
				catch {
					MessageBox.Show("Informe uma quantidade válida.");
					receber();
				}
				try {
					qtde_receber = Convert.ToDouble(fg[e.Row, 10].ToString());
				}
				catch {
					MessageBox.Show("Informe uma quantidade válida.");
					receber();
				}
				
				if (vrtotal > qtde) {
					MessageBox.Show("Quantidade a ser recebida não pode ser maior que a quantidade vendida");
					receber();
				}
				if (qtde_receber > qtde) {
					MessageBox.Show("Quantidade a ser recebida não pode ser maior que a quantidade vendida");
					receber();
				}
				if (qtde_receber > vrtotal) {
					MessageBox.Show("Quantidade a ser recebida não pode ser maior que a quantidade de saldo a receber");
					receber();
				}
				
				// Runs after any reload as well, so the totals match the grid as it now stands.
				calculagrid();
			}
		}
	}
}
