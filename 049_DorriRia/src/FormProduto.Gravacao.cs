/*
 * Handles the search, load and save cycle of the product form. Preenche turns the search fields
 * into extra SQL conditions and fills the consultation table. ConsultaProduto reloads the master
 * table and every detail table for the code in codigoSelecionado, or for the current consultation
 * row, and then resets that field. Gravar asks a stored procedure for a new code when none is
 * typed, commits form and grid edits, saves the master row, stamps the code into child rows that
 * lack it, saves each child adapter, and finally clears the tables and runs Preenche and
 * ConsultaProduto again. Navigation, insert, refresh and close handlers call VerificaGravacao
 * before the current record changes.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Data;
using System.Data.OracleClient;
using C1.Win.C1TrueDBGrid;
using C1.Win.C1List;

namespace DorriRia
{
	/// <summary>
	/// Summary description for FormProduto.
	/// </summary>
	public partial class FormProduto : System.Windows.Forms.Form
	{



		/// <summary>
		/// Fills the consulta_produto table from enge_produto_mestre joined to its type, using the
		/// shared field filtro as extra where conditions; filtro is emptied at the end so each call
		/// starts from no filter.
		/// </summary>
		private void Preenche()
		{

			// The code, barcode, date and description filters assign filtro rather than append to
			// it, so when several are filled only the last non-empty one in this order stays; the
			// conditions from complemento onward are appended.
			if(TxtCodigoProcurar.Text.Length > 0){
				filtro = " and a.codigo like('" + EscapaSql(TxtCodigoProcurar.Text) + "') ";
			}

			if(txtCodigoBarras.Text.Length > 0){
				filtro = " and a.codigo_barra = '" + EscapaSql(txtCodigoBarras.Text) + "'";
			}

			if(txtDatadecadastro.Text.Length > 0){
				filtro = " and trunc(a.data_cadastro) = '" + EscapaSql(txtDatadecadastro.Text) + "'";
			}


			if(TxtFiltrarDescricao.Text.Length > 0){
				// The description prefix search (text followed by %) takes precedence; the part
				// search, with % on both sides, is used only when the prefix field is empty.
				filtro = " and a.descricao like ('" + EscapaSql(TxtFiltrarDescricao.Text) + "%')";
			}else{
				if(TxtFiltroParteDescricao.Text.Length > 0){
					filtro = " and a.descricao like ('%" + EscapaSql(TxtFiltroParteDescricao.Text) + "%')";
				}
			}

			if(TxtFiltrarComplemento.Text.Length > 0){
				filtro = filtro + " and a.complemento like ('%" + EscapaSql(TxtFiltrarComplemento.Text) + "%')";
			}

			if(txtINCI.Text.Length > 0){
				// upper on both sides makes the INCI condition case-insensitive, unlike the other
				// like conditions here.
				filtro = filtro + " and upper(a.inci) like upper('%" + EscapaSql(txtINCI.Text) + "%')";
			}

			if(TxtFiltroNomePopular.Text.Length > 0){
				filtro = filtro + " and a.nom_abreviado like ('%" + EscapaSql(TxtFiltroNomePopular.Text) + "%')";
			}

			if(txtCodigoProdutoFornecedor.Text.Length > 0){
				// Matches master products that have a variant in enge_produto whose product has a
				// supplier row with this manufacturer code.
				filtro = filtro + " and a.codigo in(select x.produto_mestre from enge_produto x " + 
					" where x.empresa = a.empresa " + 
					" and   x.produto in(select y.produto from admm_produto_fornecedor y " + 
					" where y.empresa = a.empresa " + 
					" and y.codigo_fabricante = '" + EscapaSql(txtCodigoProdutoFornecedor.Text) + "'))";
			}

			// SelectedValue may be null when nothing is chosen; the empty catch then skips the
			// condition. A value of -1 adds no family condition.
			try{
				if(cbFamiliaConsulta.SelectedValue.ToString() != "-1"){
					filtro = filtro + " and a.familia_produto = " + cbFamiliaConsulta.SelectedValue.ToString();
				}
			}catch{
			

			}

			try{
				if(cbGrupoConsulta.SelectedValue.ToString() != "-1"){
					// The key holds the group in its first four characters and the sub-group in
					// the next four, each trimmed. For example, "01  02  " gives grupo '01' and
					// sub_grupo '02'. A shorter value throws, and at most the group condition is
					// kept.
					filtro = filtro + " and a.grupo = '" + cbGrupoConsulta.SelectedValue.ToString().Substring(0,4).Trim() + "'";
					filtro = filtro + " and a.sub_grupo = '" + cbGrupoConsulta.SelectedValue.ToString().Substring(4,4).Trim() + "'";
				}
			}catch{
			

			}


			try{
				// A value of 1 keeps only products without an inactivation date and 2 keeps only
				// those with one; any other value adds neither condition.
				if(cbAtivoInativo.SelectedValue.ToString() == "1"){
					filtro += " and a.data_inativo is null";
				}
			}catch{
			

			}

			try{
				if(cbAtivoInativo.SelectedValue.ToString() == "2"){
					filtro += " and a.data_inativo is not null";
				}
			}catch{
			

			}


			string sql1;
			// Stock, cost and sale price come from database functions evaluated per row for the
			// current company and branch; ativo shows Sim when data_inativo is null, and the (+)
			// outer join keeps products that have no type.
			sql1 = "select a.codigo, " +
				   "       a.data_cadastro, " +
				   "       decode(a.data_inativo, null,'Sim','Não') ativo, " +
				   "       b.descricao desc_tipo,  " +
				   "       a.descricao,  " +
				   "  F_ESTO_QTDE_ESTOQUE(" + _empresa + ", " + _filial + ", a.codigo, null) qtde_estoque, " + 
				   "  F_CUST_PRECO_CUSTO(" + _empresa + ", " + _filial + ", a.codigo) preco_custo, " +
				   "  F_CUST_PRECO_VENDA(" + _empresa + ", " + _filial + ", a.codigo, 0) preco_venda, " +
				   "  a.complemento, a.nom_abreviado " +
				   " from enge_produto_mestre a, enge_produto_tipo b" +
				   " where a.empresa = " + _empresa + " and a.tipo_produto = b.codigo(+) " + filtro +
				   " order by a.descricao";


			// Fill appends to consulta_produto, so callers clear that table first, as Gravar and
			// BtRefresh_Click do.
			adapterConsultaProduto = SControle.SQL_CONSULTA(Sessao, sql1);
			adapterConsultaProduto.Fill(ds, "consulta_produto");

			filtro = "";

		}

		/// <summary>
		/// Saves the product being edited. The master row is stored before the child loops, which
		/// copy prodCodigo into rows whose key is empty. A failure in the enge_produto update stops
		/// the method before the other grids are saved; exceptions from the later adapters
		/// propagate to BtGravar_Click.
		/// </summary>
		private void Gravar(){

			// An empty code means a new product: the stored procedure returns the next code in its
			// output parameter p_codigo, which is written into the bound text box. If the call
			// fails, the message is shown and saving continues with the box still empty.
			if(prodCodigo.Text.Length < 1){
				Classe.Sessao = Sessao;
				
				OracleConnection oracleConnection = Classe.ConexaoBanco();
				OracleCommand oracleCommand = Classe.ConexaoComando("pkgBelvebex.seq_enge_produto_mestre");
				
				oracleCommand.Connection = oracleConnection;
				oracleCommand.CommandType = CommandType.StoredProcedure;
				
				try{
					oracleCommand.Parameters.Add("p_empresa", OracleType.Number, 10).Value = _empresa;
					oracleCommand.Parameters.Add("p_situacao_veiculo", OracleType.VarChar, 5).Value = "N";
					oracleCommand.Parameters.Add("p_codigo", OracleType.VarChar, 20).Direction = ParameterDirection.Output;
				
					oracleConnection.Open();
					oracleCommand.ExecuteNonQuery();
					oracleConnection.Close();

					prodCodigo.Text = oracleCommand.Parameters["p_codigo"].Value.ToString();
				}catch(Exception erro){
					MessageBox.Show(erro.Message.ToString());
				}
			}
			

			prodEmpresa.Text = Convert.ToString(_empresa);
			prodLoginAlteracao.Text = usuarioAmbiente.ToString();

			// These calls run before EndCurrentEdit, so any changes they make to bound fields are
			// committed with the row.
			MarcaCampoEmbalagem();
			MarcaCampoCertificado();
			MarcaCampoProcesso();
			MarcaCampoTipoProcesso();


			///////////////////
			//Grava dados do mestre
			cm.EndCurrentEdit();
			// Pushes pending grid cell edits into ds before any adapter Update runs.
			AtualizarGrade();


			adapterProduto.Update(ds.Tables["enge_produto_mestre"]);
			// AcceptChanges marks the saved rows unchanged so a later Update does not send them
			// again.
			ds.Tables["enge_produto_mestre"].AcceptChanges();

			
			 
			///Atualiza codigo do produto nos filhos
			string codigoTipoProduto = "1";
			string sql;
			try{
				sql = "select valor from sist_parametro_item where campo = 753 " +
					"  and empresa = " + _empresa + 
					" and filial = " + _filial;
				// Parameter item 753 for this company and branch selects how new variant codes are
				// built; any failure falls back to "1".
				codigoTipoProduto  =  Classe.DBRetornaValor(sql);

			}catch{
				codigoTipoProduto = "1";
			}

			string separador = ".";
			String CampoSeparador;

			try{
				CampoSeparador = "select valor from sist_parametro_item where campo = 515 " +
					"  and empresa = " + _empresa + 
					" and filial = " + _filial;
				// Item 515 supplies the separator used by the colour-based variant code; on
				// failure a dot is used.
				separador =  Classe.DBRetornaValor(CampoSeparador);

			}catch{
				separador = ".";
			}


			int tamanhoCodigo;

			tamanhoCodigo = 0;
			tamanhoCodigo = prodCodigo.Text.Length;
			// Caps the prefix taken from the master code at ten characters; shorter codes are used
			// whole, so the Substring below stays within the string.
			if(tamanhoCodigo >= 10){
				tamanhoCodigo = 10;
			};


			int intloop;
			int cont;
			try{
				// Deleted rows are skipped because reading their columns throws. Any other
				// exception leaves the loop silently, and rows already handled keep their new
				// values.
				for(intloop = 0; intloop <= ds.Tables["enge_produto"].Rows.Count - 1; intloop++){
				
					if(ds.Tables["enge_produto"].Rows[intloop].RowState != DataRowState.Deleted){
						if(ds.Tables["enge_produto"].Rows[intloop]["produto_mestre"].ToString().Length < 1){
							ds.Tables["enge_produto"].Rows[intloop]["produto_mestre"] = prodCodigo.Text;
						}

						ds.Tables["enge_produto"].Rows[intloop]["login_alteracao"] = usuarioAmbiente;

						// Only rows without a variant code get one. In mode 2 the code is the
						// first ten characters of the master, the separator and the colour: master
						// ABC123, separator '.' and colour 05 give ABC123.05. Otherwise the row
						// index plus one is appended, so the first row of ABC123 becomes ABC123.1.
						if(ds.Tables["enge_produto"].Rows[intloop]["produto"].ToString().Length < 1){

							if(codigoTipoProduto == "2"){
								ds.Tables["enge_produto"].Rows[intloop]["produto"] = prodCodigo.Text.Substring(0,tamanhoCodigo) + separador + ds.Tables["enge_produto"].Rows[intloop]["cor"].ToString();
							}else{
								ds.Tables["enge_produto"].Rows[intloop]["produto"] = prodCodigo.Text + "." + (intloop + 1).ToString();
							}
						}
					}
				}
			}catch {

			}
		


			///////////////
			//Grava dados do fornecedor
			try{
				
				// Supplier, conversion and certificate rows receive the product code only where it
				// is empty, so rows already linked keep their code.
				for(intloop = 0; intloop <= ds.Tables["admm_produto_fornecedor"].Rows.Count - 1; intloop++){							
					if(ds.Tables["admm_produto_fornecedor"].Rows[intloop]["produto"].ToString().Length < 1){
						ds.Tables["admm_produto_fornecedor"].Rows[intloop]["produto"] = prodCodigo.Text;
					}
				}
			}catch {

			}


			

			//////////////
			//Grava dados da conversão
			try{
				
				for(intloop = 0; intloop <= ds.Tables["enge_produto_mestre_conversao"].Rows.Count - 1; intloop++){

					if(ds.Tables["enge_produto_mestre_conversao"].Rows[intloop]["produto"].ToString().Length < 1){
						ds.Tables["enge_produto_mestre_conversao"].Rows[intloop]["produto"] = prodCodigo.Text;
					}
				}
			}catch {
				
			}

			

			//////////////
			//Grava dados de certificado
			try{
				
				for(intloop = 0; intloop <= ds.Tables["enge_produto_certificado"].Rows.Count - 1; intloop++){

					if(ds.Tables["enge_produto_certificado"].Rows[intloop]["produto"].ToString().Length < 1){
						ds.Tables["enge_produto_certificado"].Rows[intloop]["produto"] = prodCodigo.Text;
					}
				}
			}catch {
				
			}




			/////////////
			// Trecho para incrementar sequencia nas grades non date bound

			try{
				// The next sequence is one above the highest stored for the company across all
				// products. If the query fails or returns nothing convertible, 1 is used. For
				// example, a stored maximum of 7 gives new rows 8, 9 and so on.
				sql = "select to_char(max(nvl(sequencia, 0)) + 1) from enge_produto_servicos where empresa = " + _empresa;
				cont  = Convert.ToInt32(Classe.DBRetornaValor(sql));

			}catch{
				cont = 1;
			}

			//////////////
			//Grava dados de serviços
			try{
				
				for(intloop = 0; intloop <= ds.Tables["enge_produto_servicos"].Rows.Count - 1; intloop++){

					if(ds.Tables["enge_produto_servicos"].Rows[intloop]["empresa"].ToString().Length < 1){
						ds.Tables["enge_produto_servicos"].Rows[intloop]["empresa"] = _empresa;
					}

					// cont advances only when a row receives a sequence, so existing rows keep
					// theirs and new rows get consecutive numbers.
					if(ds.Tables["enge_produto_servicos"].Rows[intloop]["sequencia"].ToString().Length < 1){
						ds.Tables["enge_produto_servicos"].Rows[intloop]["sequencia"] = cont;
						cont = cont + 1;
					}

					if(ds.Tables["enge_produto_servicos"].Rows[intloop]["produto"].ToString().Length < 1){
						ds.Tables["enge_produto_servicos"].Rows[intloop]["produto"] = prodCodigo.Text;
					}
				}
			}catch {
				
			}


			// usinagem
			cont = 0;
			try{
				// Machining rows use the same numbering as services, with a counter read from
				// enge_produto_usinagem.
				sql = "select to_char(max(nvl(sequencia, 0)) + 1) from enge_produto_usinagem where empresa = " + _empresa;
				cont  = Convert.ToInt32(Classe.DBRetornaValor(sql));

			}catch{
				cont = 1;
			}

			//////////////
			//Grava dados de usinagem
			try{
				
				for(intloop = 0; intloop <= ds.Tables["enge_produto_usinagem"].Rows.Count - 1; intloop++){

					if(ds.Tables["enge_produto_usinagem"].Rows[intloop]["empresa"].ToString().Length < 1){
						ds.Tables["enge_produto_usinagem"].Rows[intloop]["empresa"] = _empresa;
					}

					if(ds.Tables["enge_produto_usinagem"].Rows[intloop]["sequencia"].ToString().Length < 1){
						ds.Tables["enge_produto_usinagem"].Rows[intloop]["sequencia"] = cont;
						cont = cont + 1;
					}

					if(ds.Tables["enge_produto_usinagem"].Rows[intloop]["produto"].ToString().Length < 1){
						ds.Tables["enge_produto_usinagem"].Rows[intloop]["produto"] = prodCodigo.Text;
					}
				}
			}catch {
				
			}



			/////////
			//Gravando outras grades
			try{
				// This is the only adapter update with its own handler. The message reports a
				// failed deletion, and return leaves the remaining grids unsaved.
				adapterEngeProduto.Update(ds.Tables["enge_produto"]);
				ds.Tables["enge_produto"].AcceptChanges();
			}catch(Exception erro){
				MessageBox.Show("Não foi possível excluir o produto. É possível que o produto já foi utilizado e então deve ser inativado. " + erro.ToString());
				return;
			}


			// Each remaining child table is saved and then accepted in turn; an exception here
			// propagates out of Gravar to the click handler's message box.
			adapterFornecedor.Update(ds.Tables["admm_produto_fornecedor"]);
			ds.Tables["admm_produto_fornecedor"].AcceptChanges();

			adapterEngeProdutoMestreConversao.Update(ds.Tables["enge_produto_mestre_conversao"]);
			ds.Tables["enge_produto_mestre_conversao"].AcceptChanges();

			adapterEngeProdutoCertificado.Update(ds.Tables["enge_produto_certificado"]);
			ds.Tables["enge_produto_certificado"].AcceptChanges();

			adapterEngeProdutoSimilar.Update(ds.Tables["enge_produto_similar"]);
			ds.Tables["enge_produto_similar"].AcceptChanges();

			adapterEngeProdutoAgregado.Update(ds.Tables["enge_produto_agregado"]);
			ds.Tables["enge_produto_agregado"].AcceptChanges();                                                   

			adapterEngeProdutoServicos.Update(ds.Tables["enge_produto_servicos"]);
			ds.Tables["enge_produto_servicos"].AcceptChanges();     

			adapterEngeProdutoUsinagem.Update(ds.Tables["enge_produto_usinagem"]);
			ds.Tables["enge_produto_usinagem"].AcceptChanges();     

			adapterEngeProdutoKit.Update(ds.Tables["enge_produto_kit"]);
			ds.Tables["enge_produto_kit"].AcceptChanges();            

			///Pra gerar o preço tem q gravar outro registro na base do enge_produto
			sql = "insert into enge_produto(empresa, produto, produto_mestre, descricao, comissao, data_cadastro, login) values (" +
				_empresa + ", '" + EscapaSql(prodCodigo.Text) + "', '" + EscapaSql(prodCodigo.Text) + "', '" + EscapaSql(prodDescricao.Text) + "', 0, sysdate, " + usuarioAmbiente + ")";


			// The inserted row reuses prodCodigo as both produto and produto_mestre, with
			// commission 0 and the database date.
			OracleConnection dbConn = Classe.ConexaoBanco();
			dbConn = Classe.ConexaoBanco();

			Classe.ExecutaDML(dbConn, sql);


			MessageBox.Show("Cadastro salvo com sucesso");
			
			///Atualiza grid

			string codigoSelecionadolocal = prodCodigo.Text;

			// Limpa grids
			try{
				// The code was kept in a local because these tables are cleared and refilled
				// below; ConsultaProduto then reloads this product through codigoSelecionado.
				ds.Tables["enge_produto"].Clear();
				ds.Tables["admm_produto_fornecedor"].Clear();
				ds.Tables["enge_produto_mestre"].Clear();
				ds.Tables["consulta_produto"].Clear();
				ds.Tables["enge_produto_servicos"].Clear();
				ds.Tables["enge_produto_usinagem"].Clear();
			}catch {
			}
						
			TabGuias.SelectedTab = GuiaInformacoes;


			// Moving forward and back raises position changes on the consultation navigator. When
			// a next row exists, the navigator returns to the row it started on.
			Preenche();
			NavConsultaProduto.Position = NavConsultaProduto.Position + 1;
			NavConsultaProduto.Position = NavConsultaProduto.Position - 1;

			// Set after Preenche and the navigation so that ConsultaProduto loads the saved
			// product rather than the row the navigator points to.
			codigoSelecionado = codigoSelecionadolocal;
			
			ConsultaProduto();

		}

		/// <summary>
		/// Looks for another product of the company with the same EAN-13 text in codigo_barra,
		/// excluding the current code; rownum = 1 takes one match. A match only shows a message,
		/// retorno is not changed here, and any query error is swallowed.
		/// </summary>
		private int verifica_codigo_barras()
			{
			int retorno = 0;
			
			try{

		
				string sql;
				string codigoSelecionadoLocal;

				sql = "select codigo from enge_produto_mestre " + 
					" where empresa = " + _empresa + 
					" and codigo_barra = '" + EscapaSql(prodCodigoBarrasEAN13.Text) + "'" +
					" and codigo <> '" + EscapaSql(prodCodigo.Text) + "'" +
					" and rownum = 1";

				// An empty result means no other product uses the barcode.
				codigoSelecionadoLocal  =  Classe.DBRetornaValor(sql);

				if(codigoSelecionadoLocal.Length > 0){
					MessageBox.Show("Produto: " + prodCodigo.Text + " já possui o código de barras informado no produto: " + codigoSelecionadoLocal + ".", "Código de Barras");
				}


			}catch{
				
			}

			return retorno;
			}

		/// <summary>
		/// Runs the barcode check, then asks for confirmation with No as the default button. Gravar
		/// is called only when bloqueiagravar is not S, and exceptions from Gravar end here as an
		/// error box.
		/// </summary>
		private void BtGravar_Click(object sender, System.EventArgs e)
		{

			int retorno = 0;
			retorno = verifica_codigo_barras();
			if ( retorno != 0 )
				{
				return;
				}
		

			try{
				DialogResult rr=DialogResult.No;
				rr=MessageBox.Show("Deseja gravar?","Salvar Cadastro",MessageBoxButtons.YesNo,MessageBoxIcon.Question,MessageBoxDefaultButton.Button2);
				if (rr==DialogResult.Yes){

					if(bloqueiagravar == "S"){
						MessageBox.Show("Usuário sem permissão para gravar", "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
					}else{
						Gravar();
					}
				}
			}
			catch(Exception erro){
				MessageBox.Show(erro.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}

		/// <summary>
		/// Reruns the search and reloads the product under the consultation grid's current row,
		/// whose column 0 holds the product code returned by Preenche.
		/// </summary>
		private void BtRefresh_Click(object sender, System.EventArgs e)
		{
			VerificaGravacao();
			// Limpa grids
			try{
				ds.Tables["enge_produto"].Clear();
				ds.Tables["admm_produto_fornecedor"].Clear();
				ds.Tables["enge_produto_mestre"].Clear();
				ds.Tables["consulta_produto"].Clear();
				ds.Tables["enge_produto_servicos"].Clear();
				ds.Tables["enge_produto_usinagem"].Clear();
			}catch {
			}
			Preenche();
			NavConsultaProduto.Position = NavConsultaProduto.Position + 1;
			NavConsultaProduto.Position = NavConsultaProduto.Position - 1;
			codigoSelecionado = c1TDBGridConsultaProduto[c1TDBGridConsultaProduto.Row,0].ToString();
			ConsultaProduto();
		}

		/// <summary>
		/// Reloads every detail table for codigoSelecionado. When that field is empty, column 0 of
		/// the consultation grid's current row is used instead. All tables are cleared first
		/// because Fill appends. If any fill throws, the remaining fills are skipped silently.
		/// </summary>
		private void ConsultaProduto(){

			try{
				if(codigoSelecionado.Length < 1){
					codigoSelecionado = c1TDBGridConsultaProduto[c1TDBGridConsultaProduto.Row,0].ToString();
				}
			}catch{
			}
						
			// Limpa grids
			try{
				ds.Tables["enge_produto_mestre_conversao"].Clear();
				ds.Tables["enge_produto"].Clear();
				ds.Tables["admm_produto_fornecedor"].Clear();
				ds.Tables["enge_produto_mestre"].Clear();
				ds.Tables["v_admm_aviso"].Clear();
				ds.Tables["enge_produto_certificado"].Clear();
				ds.Tables["enge_produto_similar"].Clear();
				ds.Tables["enge_produto_agregado"].Clear();
				ds.Tables["esto_estoque"].Clear();
				ds.Tables["esto_estoque_local"].Clear();
				ds.Tables["enge_produto_servicos"].Clear();
				ds.Tables["enge_produto_usinagem"].Clear();
				ds.Tables["enge_produto_kit"].Clear();
			}catch {
			}

			// With no code, nothing is loaded and the panel is left as it is.
			if(codigoSelecionado.Length >= 1){	
				try{
					adapterProduto.SelectCommand.Parameters[":empresa"].Value = _empresa;
					adapterProduto.SelectCommand.Parameters[":codigo"].Value = codigoSelecionado;
					adapterProduto.Fill(ds, "enge_produto_mestre");

					adapterEngeProduto.SelectCommand.Parameters[":empresa"].Value = _empresa;
					adapterEngeProduto.SelectCommand.Parameters[":produto_mestre"].Value = codigoSelecionado;
					adapterEngeProduto.SelectCommand.Parameters[":produto"].Value = DBNull.Value;
					adapterEngeProduto.Fill(ds, "enge_produto");

					adapterFornecedor.SelectCommand.Parameters[":empresa"].Value = _empresa;
					adapterFornecedor.SelectCommand.Parameters[":produto"].Value = codigoSelecionado;
					adapterFornecedor.Fill(ds, "admm_produto_fornecedor");


					adapterEngeProdutoMestreConversao.SelectCommand.Parameters[":empresa"].Value = _empresa;
					adapterEngeProdutoMestreConversao.SelectCommand.Parameters[":produto"].Value = codigoSelecionado;
					adapterEngeProdutoMestreConversao.Fill(ds, "enge_produto_mestre_conversao");

					adapterEngeProdutoCertificado.SelectCommand.Parameters[":empresa"].Value = _empresa;
					adapterEngeProdutoCertificado.SelectCommand.Parameters[":produto"].Value = codigoSelecionado;
					adapterEngeProdutoCertificado.Fill(ds, "enge_produto_certificado");

					adapterEngeProdutoSimilar.SelectCommand.Parameters[":empresa"].Value = _empresa;
					adapterEngeProdutoSimilar.SelectCommand.Parameters[":produto"].Value = codigoSelecionado;
					adapterEngeProdutoSimilar.Fill(ds, "enge_produto_similar");

					adapterEngeProdutoAgregado.SelectCommand.Parameters[":empresa"].Value = _empresa;
					adapterEngeProdutoAgregado.SelectCommand.Parameters[":produto"].Value = codigoSelecionado;
					adapterEngeProdutoAgregado.Fill(ds, "enge_produto_agregado");   

					adapterEngeProdutoServicos.SelectCommand.Parameters[":empresa"].Value = _empresa;
					adapterEngeProdutoServicos.SelectCommand.Parameters[":produto"].Value = codigoSelecionado;
					adapterEngeProdutoServicos.Fill(ds, "enge_produto_servicos");   

					adapterEngeProdutoUsinagem.SelectCommand.Parameters[":empresa"].Value = _empresa;
					adapterEngeProdutoUsinagem.SelectCommand.Parameters[":produto"].Value = codigoSelecionado;
					adapterEngeProdutoUsinagem.Fill(ds, "enge_produto_usinagem");    

					adapterEngeProdutoKit.SelectCommand.Parameters[":empresa"].Value = _empresa;
					adapterEngeProdutoKit.SelectCommand.Parameters[":filial"].Value = _filial;
					adapterEngeProdutoKit.SelectCommand.Parameters[":codigo_kit"].Value = codigoSelecionado;
					adapterEngeProdutoKit.Fill(ds, "enge_produto_kit");  



				}catch{
				}  

				/////////
				///Converte Dados antigos entre o fornecedor padrão
				for(int intloop = 0; intloop <= ds.Tables["admm_produto_fornecedor"].Rows.Count - 1; intloop++){
					MostrarDadosFornecedor(intloop);
				}
				// MostrarDadosFornecedor has run on each supplier row. AcceptChanges then marks
				// those rows unchanged, so what it wrote is not sent by the next save unless the
				// row is edited again.
				ds.Tables["admm_produto_fornecedor"].AcceptChanges();


				try{
					ds.Tables["v_admm_aviso"].Clear();
					// Column 4 of the supplier grid's current row is read as an integer for
					// ComprasFornecedor; a missing or non-numeric value is ignored.
					ComprasFornecedor(Convert.ToInt32(c1TDBGridFornecedor[c1TDBGridFornecedor.Row,4].ToString()));
				}catch{
				
				}

				try{
					MostrarEstoque();
				}catch {
				}

				// Reset so that the next call falls back to the grid row unless a caller sets a
				// code first.
				codigoSelecionado = "";
				HabilitaPainel();

				try{
					prodConsCC.Text = "";
				}catch{
				}

				try{
					prodConsultaCCreceita.Text = "";
				}catch{
				}


			}


		}
	
		/// <summary>
		/// Loads an image file, scales it down by an integer factor derived from its height against
		/// 240 pixels, and re-encodes it as JPEG in memory before showing it. Convert.ToInt16
		/// rounds to the nearest integer, with halves going to even. Height 480 gives factor 2 and
		/// a 240-pixel image; height 600 gives 2.5, rounded to 2, and a 300-pixel image.
		/// </summary>
		private void prodFoto_DoubleClick(object sender, System.EventArgs e)
		{
			DialogoBox.FileName = "";
			DialogoBox.Filter = "Arquivos de Imagem |*.png;*.bmp;*.gif;*.jpg;*.jpeg;|Arquivos .png|*.png|Arquivos .bmp|*.bmp|Arquivos .gif|*.gif|Arquivos jpg|*.jpg";
			DialogoBox.ShowDialog();

			// A cancelled dialog leaves FileName empty, since it was reset above.
			if(DialogoBox.FileName.ToString().Length > 0){

				try{

					Image imagemBase = Image.FromFile(DialogoBox.FileName.ToString());
					
					
					double alturaInicial = imagemBase.Height;
					double alturaNova = 240;
					
					double divisao = alturaInicial / alturaNova;
					
					Bitmap Redimencionado = new Bitmap(imagemBase, new Size(imagemBase.Width / Convert.ToInt16(divisao), imagemBase.Height / Convert.ToInt16(divisao)));
					
					System.IO.MemoryStream ms = new System.IO.MemoryStream();
					
					Redimencionado.Save(ms,System.Drawing.Imaging.ImageFormat.Jpeg);
					
					// The bitmap is rebuilt from the JPEG stream, so the picture box holds the
					// compressed version.
					Bitmap Saida = new Bitmap(ms);
					
					prodFoto.Image = Saida;
					prodFoto.Update();
				}catch(Exception erro){
					MessageBox.Show("Não foi possível converter imagem. Mensagem estendida: " + erro.ToString());
				}
			}
		}

		/// <summary>
		/// Commits the cell being edited in each detail grid into its bound table; Gravar calls
		/// this before any adapter Update.
		/// </summary>
		private void AtualizarGrade(){
			
			c1TDBGridEngeProduto.UpdateData();
			c1TDBGridFornecedor.UpdateData();
			c1TDBGridFatorConversao.UpdateData();
			c1TDBGridEngeProdutoCertificado.UpdateData();
			c1TDBGridEngeProdutoSimilar.UpdateData();
			c1TDBGridEngeProdutoAgregado.UpdateData();
			c1TDBGridEngeProdutoServicos.UpdateData();
			c1TDBGridEngeProdutoUsinagem.UpdateData();
			c1TDBGridEngeProdutoKit.UpdateData();

		}

		/// <summary>
		/// Closing, navigating, inserting and refreshing all call VerificaGravacao before the
		/// current record changes.
		/// </summary>
		private void FormProduto_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
		{
			VerificaGravacao();
		}

		private void BtProximo_Click(object sender, System.EventArgs e)
		{
			VerificaGravacao(); 
			NavConsultaProduto.Position = NavConsultaProduto.Position + 1;
		}

		private void BtPrimeiro_Click(object sender, System.EventArgs e)
		{
			VerificaGravacao(); 
			NavConsultaProduto.Position = 0;
		}

		private void BtAnterior_Click(object sender, System.EventArgs e)
		{
			VerificaGravacao(); 
			NavConsultaProduto.Position = NavConsultaProduto.Position - 1;
		}

		private void BtUltimo_Click(object sender, System.EventArgs e)
		{
			VerificaGravacao(); 
			// The last index comes from the navigator's currency manager count.
			NavConsultaProduto.Position = NavConsultaProduto.CurrencyManager.Count - 1;
		}

		/// <summary>
		/// Adds a new master row through cm and fills defaults in the bound controls. The code box
		/// is left empty, so Gravar requests a code unless the user types one.
		/// </summary>
		private void BtInserir_Click(object sender, System.EventArgs e)
		{
			VerificaGravacao();

			cm.AddNew();
			prodEmpresa.Text = Convert.ToString(_empresa);

			cbAtivo.SelectedValue = "S";
			cbPortifolio.SelectedValue = "N";
			cbKit.SelectedValue = "N";
			cbControlaEstoque.SelectedValue = "S";
			cbVendeUnitario.SelectedValue = "S";
			prodCadastradoEm.Text = System.DateTime.Now.ToString();
			prodAlteradoEm.Text = System.DateTime.Now.ToString();
			prodLogin.Text = usuarioAmbiente.ToString();
			prodLoginAlteracao.Text = usuarioAmbiente.ToString();
			prodCadastradoPor.Text = Classe.DBNomeUsuario(Convert.ToDecimal(usuarioAmbiente));
			prodAlteradoPor.Text = Classe.DBNomeUsuario(Convert.ToDecimal(usuarioAmbiente));
			prodTolerancia.Text = "0";
			cbAtualizaCustoFicha.SelectedValue = "S";

			// Only the variant and machining tables are cleared here; the other detail tables keep
			// what they held.
			ds.Tables["enge_produto"].Clear();
			ds.Tables["enge_produto_usinagem"].Clear();
			HabilitaPainel();
			TabGuias.SelectedTab = GuiaInformacoes;
			prodCodigo.Focus();

		}

		/// <summary>
		/// When the drop-down closes, an empty selection clears grupo and sub_grupo in the current
		/// master row. Otherwise the eight-character key is split into the group and sub-group
		/// boxes. Any exception clears the combo.
		/// </summary>
		private void cbGrupoSubGrupo_Close(object sender, System.EventArgs e)
		{
			try{
				if(cbGrupoSubGrupo.SelectedValue.ToString().Length < 1){
					cbGrupoSubGrupo.SelectedValue = System.DBNull.Value;
					ds.Tables["enge_produto_mestre"].Rows[this.BindingContext[ds, "enge_produto_mestre"].Position]["grupo"] = System.DBNull.Value;
					ds.Tables["enge_produto_mestre"].Rows[this.BindingContext[ds, "enge_produto_mestre"].Position]["sub_grupo"] = System.DBNull.Value;
					cbGrupoSubGrupo.SelectedValue = System.DBNull.Value;
					cbGrupoSubGrupo.Text = "";

				}else{
					prodGrupo.Text = cbGrupoSubGrupo.SelectedValue.ToString().Substring(0,4).Trim();
					prodSubGrupo.Text = cbGrupoSubGrupo.SelectedValue.ToString().Substring(4,4).Trim();
				}
			}catch{
				cbGrupoSubGrupo.SelectedValue = System.DBNull.Value;
				cbGrupoSubGrupo.Text = "";
			}
		}

		/// <summary>
		/// Prefills a new variant row by column index with company, master code, description, 0, S,
		/// creation time, user and user name; UpdateData writes these values to the bound row.
		/// </summary>
		private void c1TDBGridEngeProduto_OnAddNew(object sender, System.EventArgs e)
		{
			c1TDBGridEngeProduto[c1TDBGridEngeProduto.Row,0] = _empresa;
			c1TDBGridEngeProduto[c1TDBGridEngeProduto.Row,2] = prodCodigo.Text;
			c1TDBGridEngeProduto[c1TDBGridEngeProduto.Row,6] = prodDescricao.Text;
			c1TDBGridEngeProduto[c1TDBGridEngeProduto.Row,10] = "0";
			c1TDBGridEngeProduto[c1TDBGridEngeProduto.Row,25] = "S";
			c1TDBGridEngeProduto[c1TDBGridEngeProduto.Row,27] = System.DateTime.Now.ToString();
			c1TDBGridEngeProduto[c1TDBGridEngeProduto.Row,28] = usuarioAmbiente;
			c1TDBGridEngeProduto[c1TDBGridEngeProduto.Row,29] = Classe.DBNomeUsuario(Convert.ToDecimal(usuarioAmbiente));
			c1TDBGridEngeProduto.UpdateData();
		}

		/// <summary>
		/// New supplier rows get the company, product code and user in columns 0, 1 and 3.
		/// </summary>
		private void c1TDBGridFornecedor_OnAddNew(object sender, System.EventArgs e)
		{
			c1TDBGridFornecedor[c1TDBGridFornecedor.Row,0] = _empresa;
			c1TDBGridFornecedor[c1TDBGridFornecedor.Row,1] = prodCodigo.Text;
			c1TDBGridFornecedor[c1TDBGridFornecedor.Row,3] = usuarioAmbiente;
			c1TDBGridFornecedor.UpdateData();
		}

		/// <summary>
		/// Doubles single quotes so typed text stays inside a SQL string literal; for example,
		/// O'Brien becomes O''Brien. A null value yields an empty string.
		/// </summary>
		private static string EscapaSql(string valor)
		{
			if(valor == null){
				return "";
			}
			return valor.Replace("'", "''");
		}

	}
}
