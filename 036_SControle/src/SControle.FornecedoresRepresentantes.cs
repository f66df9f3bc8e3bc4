/*
 * Builds one OracleDataAdapter per table, for six tables: cpag_fornecedor,
 * cpag_fornecedor_veiculo, cpag_fornecedor_baixa_credito, sist_correntista_atividade,
 * cont_contabilista and coml_repres. Every method follows the same sequence. It stores the
 * caller's session in Classe.Sessao and takes a connection from Classe.ConexaoBanco. It then
 * builds parameterised select, update, insert and delete commands on that one connection and
 * attaches them to the shared adapter member, which it also returns. A caller sets the select key
 * parameter, fills a DataTable, edits rows and calls Update, and the adapter routes each changed
 * row to the matching command. The two-column-key tables keep the loaded key value, either in a
 * copied column or as the row's original version, so a key can be edited and still be found.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using ClasseBelvebex;

namespace SControle
{
    public partial class SControle
    {
		/// <summary>
		/// Returns an adapter over cpag_fornecedor keyed by codigo. The select takes an optional
		/// codigo filter, and the update, insert and delete commands take their values from
		/// same-named DataRow columns.
		/// </summary>
		public OracleDataAdapter CPAG_FORNECEDOR(String Sessao)
		{
			String vSQL = "";
			// The session is assigned before ConexaoBanco is called, so the connection is
			// requested only after Classe holds this caller's session.
			Classe.Sessao = Sessao;
			System.Data.OracleClient.OracleCommand cmdSelect, cmdInsert, cmdUpdate, cmdDelete;
			// All four commands below share this single connection object. The adapter opens it
			// for Fill or Update if it is closed and leaves it as it found it.
			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			// A null :codigo makes the first OR branch true, so every row comes back ordered by
			// codigo, while codigo 15 returns only that row. The derived ativo column is 'S' when
			// baixa is null and 'N' when it holds a date. It is read-only, since no write command
			// below uses it.
			vSQL = "select a.codigo, a.prazo_frete, a.tipo, a.conta_contabil, a.veiculo, a.lote_minimo, " 
				   + " a.dias_entrega, a.prazo_pagto, a.despesas_administrativa, a.baixa, a.condicao_pagto, " 
				   + " a.veiculo_proprio, a.modalidade, a.informacoes_adicionais, decode(a.baixa,null,'S', 'N') ativo, " 
				   + " NIT_INSS_PIS, ENTIDADE_SINDICAL, hora_embarque " 
				   + " from cpag_fornecedor a " 
				   + " where ((:codigo is null) or a.codigo = :codigo) " 
				   + " order by a.codigo ";
			cmdSelect = null;
			cmdSelect = new OracleCommand(vSQL, Conexao);
			cmdSelect.CommandType = CommandType.Text;
			// This parameter has no source column, so it is never bound from a row. The caller
			// must set its Value, or DBNull for all rows, before calling Fill.
			cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
			
			// Every selected column except codigo and the computed ativo is rewritten. The row is
			// located by the codigo value currently in the DataRow.
			vSQL = "update cpag_fornecedor " 
				   + " set prazo_frete = :prazo_frete, " 
				   + " tipo = :tipo, " 
				   + " conta_contabil = :conta_contabil, " 
				   + " veiculo = :veiculo, " 
				   + " lote_minimo = :lote_minimo, " 
				   + " dias_entrega = :dias_entrega, " 
				   + " prazo_pagto = :prazo_pagto, " 
				   + " despesas_administrativa = :despesas_administrativa, " 
				   + " baixa = :baixa, " 
				   + " condicao_pagto = :condicao_pagto, " 
				   + " veiculo_proprio = :veiculo_proprio, " 
				   + " modalidade = :modalidade, " 
				   + " informacoes_adicionais = :informacoes_adicionais, " 
				   + " NIT_INSS_PIS = :NIT_INSS_PIS, " 
				   + " ENTIDADE_SINDICAL = :ENTIDADE_SINDICAL, " 
				   + " hora_embarque = :hora_embarque " 
				   + "where codigo = :codigo ";
			cmdUpdate = null;
			cmdUpdate = new OracleCommand(vSQL, Conexao);
			cmdUpdate.CommandType = System.Data.CommandType.Text;
			// Each parameter names its DataRow source column and uses the default Current version,
			// so the edited value is sent. System.Data.OracleClient binds by the :name, so the
			// order of these Add calls does not need to follow the SQL text.
			cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			cmdUpdate.Parameters.Add(new OracleParameter(":prazo_frete", OracleType.Number, 10, "prazo_frete"));
			cmdUpdate.Parameters.Add(new OracleParameter(":tipo", OracleType.Number, 10, "tipo"));
			cmdUpdate.Parameters.Add(new OracleParameter(":conta_contabil", OracleType.Number, 12, "conta_contabil"));
			cmdUpdate.Parameters.Add(new OracleParameter(":veiculo", OracleType.VarChar, 7, "veiculo"));
			cmdUpdate.Parameters.Add(new OracleParameter(":lote_minimo", OracleType.Number, 12, "lote_minimo"));
			cmdUpdate.Parameters.Add(new OracleParameter(":dias_entrega", OracleType.Number, 4, "dias_entrega"));
			cmdUpdate.Parameters.Add(new OracleParameter(":prazo_pagto", OracleType.VarChar, 50, "prazo_pagto"));
			cmdUpdate.Parameters.Add(new OracleParameter(":despesas_administrativa", OracleType.Number, 10, "despesas_administrativa"));
			cmdUpdate.Parameters.Add(new OracleParameter(":baixa", OracleType.DateTime, 10, "baixa"));
			cmdUpdate.Parameters.Add(new OracleParameter(":condicao_pagto", OracleType.Number, 2, "condicao_pagto"));
			cmdUpdate.Parameters.Add(new OracleParameter(":veiculo_proprio", OracleType.VarChar, 1, "veiculo_proprio"));
			cmdUpdate.Parameters.Add(new OracleParameter(":modalidade", OracleType.Number, 5, "modalidade"));
			cmdUpdate.Parameters.Add(new OracleParameter(":informacoes_adicionais", OracleType.VarChar, 2000, "informacoes_adicionais"));
			cmdUpdate.Parameters.Add(new OracleParameter(":NIT_INSS_PIS", OracleType.Number, 12, "NIT_INSS_PIS"));
			cmdUpdate.Parameters.Add(new OracleParameter(":ENTIDADE_SINDICAL", OracleType.VarChar, 15, "ENTIDADE_SINDICAL"));
			cmdUpdate.Parameters.Add(new OracleParameter(":hora_embarque", OracleType.DateTime, 20, "hora_embarque"));
			
			// codigo is inserted from the row itself, so the caller must fill in the key before
			// Update runs. This SQL generates no key.
			vSQL = "INSERT INTO cpag_fornecedor " 
				   + " (codigo, prazo_frete, tipo, conta_contabil, veiculo, lote_minimo, dias_entrega, prazo_pagto, " 
				   + " despesas_administrativa, baixa, condicao_pagto, veiculo_proprio, modalidade, informacoes_adicionais, NIT_INSS_PIS, " 
				   + " ENTIDADE_SINDICAL, hora_embarque) " 
				   + " VALUES (:codigo, :prazo_frete, :tipo, :conta_contabil, :veiculo, :lote_minimo, :dias_entrega, :prazo_pagto, " 
				   + " :despesas_administrativa, :baixa, :condicao_pagto, :veiculo_proprio, :modalidade, :informacoes_adicionais, :NIT_INSS_PIS, " 
				   + " :ENTIDADE_SINDICAL, :hora_embarque) ";
			cmdInsert = null;
			cmdInsert = new OracleCommand(vSQL, Conexao);
			cmdInsert.CommandType = CommandType.Text;
			cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			cmdInsert.Parameters.Add(new OracleParameter(":prazo_frete", OracleType.Number, 10, "prazo_frete"));
			cmdInsert.Parameters.Add(new OracleParameter(":tipo", OracleType.Number, 10, "tipo"));
			cmdInsert.Parameters.Add(new OracleParameter(":conta_contabil", OracleType.Number, 12, "conta_contabil"));
			cmdInsert.Parameters.Add(new OracleParameter(":veiculo", OracleType.VarChar, 7, "veiculo"));
			cmdInsert.Parameters.Add(new OracleParameter(":lote_minimo", OracleType.Number, 12, "lote_minimo"));
			cmdInsert.Parameters.Add(new OracleParameter(":dias_entrega", OracleType.Number, 4, "dias_entrega"));
			cmdInsert.Parameters.Add(new OracleParameter(":prazo_pagto", OracleType.VarChar, 50, "prazo_pagto"));
			cmdInsert.Parameters.Add(new OracleParameter(":despesas_administrativa", OracleType.Number, 10, "despesas_administrativa"));
			cmdInsert.Parameters.Add(new OracleParameter(":baixa", OracleType.DateTime, 10, "baixa"));
			cmdInsert.Parameters.Add(new OracleParameter(":condicao_pagto", OracleType.Number, 2, "condicao_pagto"));
			cmdInsert.Parameters.Add(new OracleParameter(":veiculo_proprio", OracleType.VarChar, 1, "veiculo_proprio"));
			cmdInsert.Parameters.Add(new OracleParameter(":modalidade", OracleType.Number, 5, "modalidade"));
			cmdInsert.Parameters.Add(new OracleParameter(":informacoes_adicionais", OracleType.VarChar, 2000, "informacoes_adicionais"));
			cmdInsert.Parameters.Add(new OracleParameter(":NIT_INSS_PIS", OracleType.Number, 12, "NIT_INSS_PIS"));
			cmdInsert.Parameters.Add(new OracleParameter(":ENTIDADE_SINDICAL", OracleType.VarChar, 15, "ENTIDADE_SINDICAL"));
			cmdInsert.Parameters.Add(new OracleParameter(":hora_embarque", OracleType.DateTime, 20, "hora_embarque"));
			
			// Deletes match on codigo alone, which removes the single supplier row the DataRow
			// represents.
			vSQL = "DELETE from cpag_fornecedor " 
				   + " WHERE codigo = :codigo ";
			cmdDelete = null;
			cmdDelete = new OracleCommand(vSQL, Conexao);
			cmdDelete.CommandType = CommandType.Text;
			cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			
			// This overwrites the class's adapter member, so a later call to any of these methods
			// replaces the adapter an earlier call stored there. Callers should keep the returned
			// reference.
			adapter = new OracleDataAdapter();
			adapter.SelectCommand = cmdSelect;
			adapter.UpdateCommand = cmdUpdate;
			adapter.DeleteCommand = cmdDelete;
			adapter.InsertCommand = cmdInsert;
			return adapter;
		}
		/// <summary>
		/// Returns an adapter over cpag_fornecedor_veiculo, whose rows are identified by the pair
		/// fornecedor and veiculo. The veiculo value can itself be edited.
		/// </summary>
		public OracleDataAdapter CPAG_FORNECEDOR_VEICULO(String Sessao)
		{
			String vSQL = "";
			Classe.Sessao = Sessao;
			System.Data.OracleClient.OracleCommand cmdSelect, cmdInsert, cmdUpdate, cmdDelete;
			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			// veiculo is selected twice. The veiculo_orig copy keeps the value as loaded, so the
			// update can still find the database row after the user changes veiculo.
			vSQL = "select fornecedor, veiculo, veiculo veiculo_orig " 
				   + " from cpag_fornecedor_veiculo " 
				   + " where ((:fornecedor is null) or fornecedor = :fornecedor) " 
				   + " order by veiculo ";
			cmdSelect = null;
			cmdSelect = new OracleCommand(vSQL, Conexao);
			cmdSelect.CommandType = CommandType.Text;
			cmdSelect.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 10));
			
			// Suppose a row was loaded with veiculo 'AAA0001' and edited to 'BBB0002'. The update
			// sets veiculo to 'BBB0002' where veiculo equals 'AAA0001'. Only veiculo changes, and
			// fornecedor stays as the match key.
			vSQL = "update cpag_fornecedor_veiculo " 
				   + " set veiculo = :veiculo " 
				   + "where fornecedor = :fornecedor " 
				   + " and veiculo = :veiculo_orig";
			cmdUpdate = null;
			cmdUpdate = new OracleCommand(vSQL, Conexao);
			cmdUpdate.CommandType = System.Data.CommandType.Text;
			cmdUpdate.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 10, "fornecedor"));
			cmdUpdate.Parameters.Add(new OracleParameter(":veiculo", OracleType.VarChar, 7, "veiculo"));
			// This is bound from the veiculo_orig column's current value, which the user does not
			// edit, so it still holds the value read from the database.
			cmdUpdate.Parameters.Add(new OracleParameter(":veiculo_orig", OracleType.VarChar, 7, "veiculo_orig"));
			
			// New rows need no veiculo_orig value because the insert writes only fornecedor and
			// veiculo.
			vSQL = "INSERT INTO cpag_fornecedor_veiculo " 
				   + " (fornecedor, veiculo) " 
				   + " VALUES (:fornecedor, :veiculo)";
			cmdInsert = null;
			cmdInsert = new OracleCommand(vSQL, Conexao);
			cmdInsert.CommandType = CommandType.Text;
			cmdInsert.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 10, "fornecedor"));
			cmdInsert.Parameters.Add(new OracleParameter(":veiculo", OracleType.VarChar, 7, "veiculo"));
			
			vSQL = "DELETE from cpag_fornecedor_veiculo " 
				   + " where fornecedor = :fornecedor " 
				   + " and veiculo = :veiculo_orig";
			cmdDelete = null;
			cmdDelete = new OracleCommand(vSQL, Conexao);
			cmdDelete.CommandType = CommandType.Text;
			cmdDelete.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 10, "fornecedor"));
			// :veiculo_orig is bound from the veiculo column, not from veiculo_orig, so a delete
			// matches on the row's veiculo value together with fornecedor.
			cmdDelete.Parameters.Add(new OracleParameter(":veiculo_orig", OracleType.VarChar, 7, "veiculo"));
			
			adapter = new OracleDataAdapter();
			adapter.SelectCommand = cmdSelect;
			adapter.UpdateCommand = cmdUpdate;
			adapter.DeleteCommand = cmdDelete;
			adapter.InsertCommand = cmdInsert;
			return adapter;
		}
		/// <summary>
		/// Returns an adapter over cpag_fornecedor_baixa_credito, pairs of fornecedor and
		/// fornecedor_lib. Unlike the vehicle table, it finds edited rows through the row's
		/// original version rather than a copied column.
		/// </summary>
		public OracleDataAdapter cpag_fornecedor_baixa_credito(String Sessao)
		{
			String vSQL = "";
			Classe.Sessao = Sessao;
			System.Data.OracleClient.OracleCommand cmdSelect, cmdInsert, cmdUpdate, cmdDelete;
			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			// 'order by 2' sorts by the second selected column, fornecedor_lib. A null :fornecedor
			// returns every pair.
			vSQL = "select fornecedor, fornecedor_lib " 
				   + " from cpag_fornecedor_baixa_credito " 
				   + " where ((:fornecedor is null) or fornecedor = :fornecedor) " 
				   + " order by 2 ";
			cmdSelect = null;
			cmdSelect = new OracleCommand(vSQL, Conexao);
			cmdSelect.CommandType = CommandType.Text;
			cmdSelect.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 10));
			
			// The set clause takes the edited fornecedor_lib, while the where clause needs the
			// value that exists in the database, which comes from a separate parameter.
			vSQL = "update cpag_fornecedor_baixa_credito " 
				   + " set fornecedor_lib = :fornecedor_lib " 
				   + "where fornecedor = :fornecedor " 
				   + " and fornecedor_lib = :fornecedor_lib_orig";
			cmdUpdate = null;
			cmdUpdate = new OracleCommand(vSQL, Conexao);
			cmdUpdate.CommandType = System.Data.CommandType.Text;
			cmdUpdate.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 10, "fornecedor"));
			cmdUpdate.Parameters.Add(new OracleParameter(":fornecedor_lib", OracleType.Number, 10, "fornecedor_lib"));
			// SourceVersion Original binds the value as it was loaded. For example, if a row
			// loaded with fornecedor_lib 200 is edited to 300, :fornecedor_lib is 300 and
			// :fornecedor_lib_orig is 200.
			cmdUpdate.Parameters.Add(new OracleParameter(":fornecedor_lib_orig", OracleType.Number, 10, "fornecedor_lib")).SourceVersion = DataRowVersion.Original;
			
			vSQL = "INSERT INTO cpag_fornecedor_baixa_credito " 
				   + " (fornecedor, fornecedor_lib) " 
				   + " VALUES (:fornecedor, :fornecedor_lib)";
			cmdInsert = null;
			cmdInsert = new OracleCommand(vSQL, Conexao);
			cmdInsert.CommandType = CommandType.Text;
			cmdInsert.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 10, "fornecedor"));
			cmdInsert.Parameters.Add(new OracleParameter(":fornecedor_lib", OracleType.Number, 10, "fornecedor_lib"));
			
			// The delete matches the full pair, so only the one link row is removed and other
			// fornecedor_lib entries for the same fornecedor remain.
			vSQL = "DELETE from cpag_fornecedor_baixa_credito " 
				   + " where fornecedor = :fornecedor " 
				   + " and fornecedor_lib = :fornecedor_lib";
			cmdDelete = null;
			cmdDelete = new OracleCommand(vSQL, Conexao);
			cmdDelete.CommandType = CommandType.Text;
			cmdDelete.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 10, "fornecedor"));
			cmdDelete.Parameters.Add(new OracleParameter(":fornecedor_lib", OracleType.Number, 10, "fornecedor_lib"));
			
			adapter = new OracleDataAdapter();
			adapter.SelectCommand = cmdSelect;
			adapter.UpdateCommand = cmdUpdate;
			adapter.DeleteCommand = cmdDelete;
			adapter.InsertCommand = cmdInsert;
			return adapter;
		}
		/// <summary>
		/// Returns an adapter over sist_correntista_atividade, keyed by correntista and atividade.
		/// municipio is a plain data column.
		/// </summary>
		public OracleDataAdapter SIST_CORRENTISTA_ATIVIDADE(String Sessao)
		{
			String vSQL = "";
			Classe.Sessao = Sessao;
			System.Data.OracleClient.OracleCommand cmdSelect, cmdInsert, cmdUpdate, cmdDelete;
			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			// atividade is duplicated as atividade_orig for the same reason veiculo is in the
			// vehicle adapter: the update locates rows by the activity value as it was read.
			vSQL = "select correntista, atividade, municipio, atividade atividade_orig " 
				   + " from sist_correntista_atividade " 
				   + " where ((:correntista is null) or correntista = :correntista) " 
				   + " order by atividade ";
			cmdSelect = null;
			cmdSelect = new OracleCommand(vSQL, Conexao);
			cmdSelect.CommandType = CommandType.Text;
			cmdSelect.Parameters.Add(new OracleParameter(":correntista", OracleType.Number, 10));
			
			// Both atividade and municipio can change in one statement. The row is found by
			// correntista plus the atividade_orig copy.
			vSQL = "update sist_correntista_atividade " 
				   + " set atividade = :atividade, " 
				   + " municipio = :municipio " 
				   + "where correntista = :correntista " 
				   + " and atividade = :atividade_orig";
			cmdUpdate = null;
			cmdUpdate = new OracleCommand(vSQL, Conexao);
			cmdUpdate.CommandType = System.Data.CommandType.Text;
			cmdUpdate.Parameters.Add(new OracleParameter(":correntista", OracleType.Number, 10, "correntista"));
			cmdUpdate.Parameters.Add(new OracleParameter(":atividade", OracleType.VarChar, 10, "atividade"));
			cmdUpdate.Parameters.Add(new OracleParameter(":atividade_orig", OracleType.VarChar, 10, "atividade_orig"));
			// Because parameters bind by name, adding :municipio after the where-clause parameters
			// does not affect the statement.
			cmdUpdate.Parameters.Add(new OracleParameter(":municipio", OracleType.Number, 7, "municipio"));
			
			vSQL = "INSERT INTO sist_correntista_atividade " 
				   + " (correntista, atividade, municipio) " 
				   + " VALUES (:correntista, :atividade, :municipio)";
			cmdInsert = null;
			cmdInsert = new OracleCommand(vSQL, Conexao);
			cmdInsert.CommandType = CommandType.Text;
			cmdInsert.Parameters.Add(new OracleParameter(":correntista", OracleType.Number, 10, "correntista"));
			cmdInsert.Parameters.Add(new OracleParameter(":atividade", OracleType.VarChar, 10, "atividade"));
			cmdInsert.Parameters.Add(new OracleParameter(":municipio", OracleType.Number, 7, "municipio"));
			
			// The delete matches on the atividade column of the row together with correntista, not
			// on atividade_orig.
			vSQL = "DELETE from sist_correntista_atividade " 
				   + "where correntista = :correntista " 
				   + " and atividade = :atividade";
			cmdDelete = null;
			cmdDelete = new OracleCommand(vSQL, Conexao);
			cmdDelete.CommandType = CommandType.Text;
			cmdDelete.Parameters.Add(new OracleParameter(":correntista", OracleType.Number, 10, "correntista"));
			cmdDelete.Parameters.Add(new OracleParameter(":atividade", OracleType.VarChar, 10, "atividade"));
			
			adapter = new OracleDataAdapter();
			adapter.SelectCommand = cmdSelect;
			adapter.UpdateCommand = cmdUpdate;
			adapter.DeleteCommand = cmdDelete;
			adapter.InsertCommand = cmdInsert;
			return adapter;
		}
		/// <summary>
		/// Returns an adapter over cont_contabilista keyed by codigo, with crc and the baixa date
		/// as its editable columns.
		/// </summary>
		public OracleDataAdapter CONT_CONTABILISTA(String Sessao)
		{
			String vSQL = "";
			Classe.Sessao = Sessao;
			System.Data.OracleClient.OracleCommand cmdSelect, cmdInsert, cmdUpdate, cmdDelete;
			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			// The same null-filter and decode pattern as cpag_fornecedor: ativo is 'S' while baixa
			// is null. A null :codigo lists every row ordered by codigo.
			vSQL = "select a.codigo, a.crc, a.baixa, decode(a.baixa,null,'S', 'N') ativo " 
				   + " from cont_contabilista a " 
				   + " where ((:codigo is null) or a.codigo = :codigo) " 
				   + " order by a.codigo ";
			cmdSelect = null;
			cmdSelect = new OracleCommand(vSQL, Conexao);
			cmdSelect.CommandType = CommandType.Text;
			cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
			
			// Writing a date into baixa makes ativo read 'N' on the next fill, and writing null
			// makes it 'S' again. ativo itself is never written.
			vSQL = "update cont_contabilista " 
				   + " set crc = :crc, " 
				   + " baixa = :baixa " 
				   + "where codigo = :codigo ";
			cmdUpdate = null;
			cmdUpdate = new OracleCommand(vSQL, Conexao);
			cmdUpdate.CommandType = System.Data.CommandType.Text;
			cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			cmdUpdate.Parameters.Add(new OracleParameter(":crc", OracleType.VarChar, 15, "crc"));
			cmdUpdate.Parameters.Add(new OracleParameter(":baixa", OracleType.DateTime, 10, "baixa"));
			
			// As with the other single-key tables, codigo comes from the row, so it must be set
			// before Update.
			vSQL = "INSERT INTO cont_contabilista " 
				   + " (codigo, crc, baixa) " 
				   + " VALUES (:codigo, :crc, :baixa) ";
			cmdInsert = null;
			cmdInsert = new OracleCommand(vSQL, Conexao);
			cmdInsert.CommandType = CommandType.Text;
			cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			cmdInsert.Parameters.Add(new OracleParameter(":crc", OracleType.VarChar, 15, "crc"));
			cmdInsert.Parameters.Add(new OracleParameter(":baixa", OracleType.DateTime, 10, "baixa"));
			
			vSQL = "DELETE from cont_contabilista " 
				   + " WHERE codigo = :codigo ";
			cmdDelete = null;
			cmdDelete = new OracleCommand(vSQL, Conexao);
			cmdDelete.CommandType = CommandType.Text;
			cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			
			adapter = new OracleDataAdapter();
			adapter.SelectCommand = cmdSelect;
			adapter.UpdateCommand = cmdUpdate;
			adapter.DeleteCommand = cmdDelete;
			adapter.InsertCommand = cmdInsert;
			return adapter;
		}
		/// <summary>
		/// Returns an adapter over coml_repres keyed by codigo, following the cpag_fornecedor
		/// pattern across seventeen editable columns.
		/// </summary>
		public OracleDataAdapter COML_REPRES(String Sessao)
		{
			String vSQL = "";
			Classe.Sessao = Sessao;
			System.Data.OracleClient.OracleCommand cmdSelect, cmdInsert, cmdUpdate, cmdDelete;
			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			// The select lists the seventeen stored columns plus the computed ativo flag, derived
			// from baixa. A null :codigo returns every row.
			vSQL = "select a.codigo, a.comissao, a.cota, a.supervisor, a.regiao, a.tipo, a.conta_contabil, a.tipo_comissao, " 
				   + " a.usuario, a.comissao_faturamento, a.comissao_liquidacao, a.comissao_reduzida, a.comissao_fixa, a.login, " 
				   + " a.gerente_vendas, a.tabela_preco, a.baixa, decode(a.baixa,null,'S', 'N') ativo, a.representante_ferias " 
				   + " from coml_repres a " 
				   + " where ((:codigo is null) or a.codigo = :codigo) " 
				   + " order by a.codigo ";
			cmdSelect = null;
			cmdSelect = new OracleCommand(vSQL, Conexao);
			cmdSelect.CommandType = CommandType.Text;
			cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
			
			// Every selected column except codigo and ativo is overwritten from the row, so
			// unchanged columns are written back with their current values.
			vSQL = "update coml_repres " 
				   + " set comissao = :comissao, " 
				   + " cota = :cota, " 
				   + " supervisor = :supervisor, " 
				   + " regiao = :regiao, " 
				   + " tipo = :tipo, " 
				   + " conta_contabil = :conta_contabil, " 
				   + " tipo_comissao = :tipo_comissao, " 
				   + " usuario = :usuario, " 
				   + " comissao_faturamento = :comissao_faturamento, " 
				   + " comissao_liquidacao = :comissao_liquidacao, " 
				   + " comissao_reduzida = :comissao_reduzida, " 
				   + " comissao_fixa = :comissao_fixa, " 
				   + " login = :login, " 
				   + " gerente_vendas = :gerente_vendas, " 
				   + " tabela_preco = :tabela_preco, " 
				   + " baixa = :baixa, " 
				   + " representante_ferias = :representante_ferias " 
				   + "where codigo = :codigo ";
			cmdUpdate = null;
			cmdUpdate = new OracleCommand(vSQL, Conexao);
			cmdUpdate.CommandType = System.Data.CommandType.Text;
			cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			cmdUpdate.Parameters.Add(new OracleParameter(":comissao", OracleType.Number, 12, "comissao"));
			cmdUpdate.Parameters.Add(new OracleParameter(":cota", OracleType.Number, 10, "cota"));
			cmdUpdate.Parameters.Add(new OracleParameter(":supervisor", OracleType.Number, 10, "supervisor"));
			cmdUpdate.Parameters.Add(new OracleParameter(":regiao", OracleType.VarChar, 10, "regiao"));
			cmdUpdate.Parameters.Add(new OracleParameter(":tipo", OracleType.VarChar, 1, "tipo"));
			cmdUpdate.Parameters.Add(new OracleParameter(":conta_contabil", OracleType.Number, 12, "conta_contabil"));
			cmdUpdate.Parameters.Add(new OracleParameter(":tipo_comissao", OracleType.Number, 1, "tipo_comissao"));
			cmdUpdate.Parameters.Add(new OracleParameter(":usuario", OracleType.Number, 5, "usuario"));
			cmdUpdate.Parameters.Add(new OracleParameter(":comissao_faturamento", OracleType.Number, 10, "comissao_faturamento"));
			cmdUpdate.Parameters.Add(new OracleParameter(":comissao_liquidacao", OracleType.Number, 10, "comissao_liquidacao"));
			cmdUpdate.Parameters.Add(new OracleParameter(":comissao_reduzida", OracleType.Number, 10, "comissao_reduzida"));
			cmdUpdate.Parameters.Add(new OracleParameter(":comissao_fixa", OracleType.Number, 10, "comissao_fixa"));
			cmdUpdate.Parameters.Add(new OracleParameter(":login", OracleType.Number, 10, "login"));
			cmdUpdate.Parameters.Add(new OracleParameter(":gerente_vendas", OracleType.Number, 10, "gerente_vendas"));
			cmdUpdate.Parameters.Add(new OracleParameter(":tabela_preco", OracleType.Number, 10, "tabela_preco"));
			cmdUpdate.Parameters.Add(new OracleParameter(":baixa", OracleType.DateTime, 10, "baixa"));
			cmdUpdate.Parameters.Add(new OracleParameter(":representante_ferias", OracleType.VarChar, 1, "representante_ferias"));
			
			// The column list and VALUES list name the same eighteen columns, codigo included.
			// Adding a column means extending both lists, the update and the two parameter sets
			// together.
			vSQL = "INSERT INTO coml_repres " 
				   + " (codigo, comissao, cota, supervisor, regiao, tipo, conta_contabil, tipo_comissao, usuario, " 
				   + " comissao_faturamento, comissao_liquidacao, comissao_reduzida, comissao_fixa, login, gerente_vendas, " 
				   + " tabela_preco, baixa, representante_ferias) " 
				   + " VALUES (:codigo, :comissao, :cota, :supervisor, :regiao, :tipo, :conta_contabil, :tipo_comissao, :usuario, " 
				   + " :comissao_faturamento, :comissao_liquidacao, :comissao_reduzida, :comissao_fixa, :login, :gerente_vendas, " 
				   + " :tabela_preco, :baixa, :representante_ferias) ";
			cmdInsert = null;
			cmdInsert = new OracleCommand(vSQL, Conexao);
			cmdInsert.CommandType = CommandType.Text;
			cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			cmdInsert.Parameters.Add(new OracleParameter(":comissao", OracleType.Number, 12, "comissao"));
			cmdInsert.Parameters.Add(new OracleParameter(":cota", OracleType.Number, 10, "cota"));
			cmdInsert.Parameters.Add(new OracleParameter(":supervisor", OracleType.Number, 10, "supervisor"));
			cmdInsert.Parameters.Add(new OracleParameter(":regiao", OracleType.VarChar, 10, "regiao"));
			cmdInsert.Parameters.Add(new OracleParameter(":tipo", OracleType.VarChar, 1, "tipo"));
			cmdInsert.Parameters.Add(new OracleParameter(":conta_contabil", OracleType.Number, 12, "conta_contabil"));
			cmdInsert.Parameters.Add(new OracleParameter(":tipo_comissao", OracleType.Number, 1, "tipo_comissao"));
			cmdInsert.Parameters.Add(new OracleParameter(":usuario", OracleType.Number, 5, "usuario"));
			cmdInsert.Parameters.Add(new OracleParameter(":comissao_faturamento", OracleType.Number, 10, "comissao_faturamento"));
			cmdInsert.Parameters.Add(new OracleParameter(":comissao_liquidacao", OracleType.Number, 10, "comissao_liquidacao"));
			cmdInsert.Parameters.Add(new OracleParameter(":comissao_reduzida", OracleType.Number, 10, "comissao_reduzida"));
			cmdInsert.Parameters.Add(new OracleParameter(":comissao_fixa", OracleType.Number, 10, "comissao_fixa"));
			cmdInsert.Parameters.Add(new OracleParameter(":login", OracleType.Number, 10, "login"));
			cmdInsert.Parameters.Add(new OracleParameter(":gerente_vendas", OracleType.Number, 10, "gerente_vendas"));
			cmdInsert.Parameters.Add(new OracleParameter(":tabela_preco", OracleType.Number, 10, "tabela_preco"));
			cmdInsert.Parameters.Add(new OracleParameter(":baixa", OracleType.DateTime, 10, "baixa"));
			cmdInsert.Parameters.Add(new OracleParameter(":representante_ferias", OracleType.VarChar, 1, "representante_ferias"));
			
			// Deletes match on codigo alone, so one DataRow deletion removes exactly that row.
			vSQL = "DELETE from coml_repres " 
				   + " WHERE codigo = :codigo ";
			cmdDelete = null;
			cmdDelete = new OracleCommand(vSQL, Conexao);
			cmdDelete.CommandType = CommandType.Text;
			cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			
			// This adapter replaces the member stored by any earlier call, as in the other
			// methods.
			adapter = new OracleDataAdapter();
			adapter.SelectCommand = cmdSelect;
			adapter.UpdateCommand = cmdUpdate;
			adapter.DeleteCommand = cmdDelete;
			adapter.InsertCommand = cmdInsert;
			return adapter;
		}
		
    }
}
