/*
 * Builds a data adapter for the fisc_nat_operacao table, so a caller can fill a DataTable and
 * later write inserted, changed or deleted rows back with Update. FISC_NAT_OPERACAO first stores
 * the session on the shared Classe helper and then asks it for a connection. It then builds four
 * parameterised commands on that one connection. The adapter it returns links each parameter to
 * the DataRow column of the same name.
 */
using System.Data ;
using System.Data.OracleClient ;

namespace SControladoria
{
	public class SControladoria
	{


		/// <summary>
		/// Helper that supplies the database connection; each call to FISC_NAT_OPERACAO overwrites
		/// its Sessao before asking it for a connection.
		/// </summary>
		ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex() ;
		OracleDataAdapter adapter = new OracleDataAdapter() ;

		/// <summary>
		/// Returns a new adapter each call, also stored in the adapter field; the select parameters
		/// have no values yet, so the caller must set them before Fill.
		/// </summary>
		public OracleDataAdapter FISC_NAT_OPERACAO (string Sessao)
		{
			string sql ;

				// Assigned before ConexaoBanco is called, so the helper already holds this session
				// when the connection is created.
				Classe.Sessao = Sessao ;

			OracleCommand command0;
			OracleCommand command1;
			OracleCommand command2;
			OracleCommand command3;
			// All four commands share this connection; DbDataAdapter opens a closed connection for
			// Fill or Update and closes it again afterwards.
			OracleConnection conn1 = Classe.ConexaoBanco();
			// With :codigo set to DBNull.Value the first branch is true and every row comes back
			// sorted by descricao; with codigo 10 and sequencial 1 only the row with that key pair
			// matches.
			sql =	"select codigo, descricao, tipo_nota, operacao_icms, operacao_ipi, cupom_fiscal, movimenta_estoque, "+
					" ativo, sequencial, gera_cobranca, entrada_saida, situacao_trib, controle_fiscal, credito_imobilizado, "+
					" especie_nf "+
					" from fisc_nat_operacao "+
					" where ((:codigo is null) or (codigo = :codigo and sequencial = :sequencial)) "+
					" order by descricao";
			command0 = new OracleCommand(sql, conn1);
			command0.CommandType = CommandType.Text;
			// One named parameter binds both places where :codigo appears, since OracleClient
			// binds by name rather than by position.
			command0.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5));
			command0.Parameters.Add(new OracleParameter(":sequencial", OracleType.Number, 2));
			// Rows are matched on codigo plus sequencial, the same pair used by the select and
			// delete commands; the update changes every other column.
			sql = "UPDATE fisc_nat_operacao " +
				"SET descricao = :descricao, " +
				"tipo_nota = :tipo_nota, " +
				"operacao_icms = :operacao_icms, " +
				"operacao_ipi = :operacao_ipi, " +
				"cupom_fiscal = :cupom_fiscal, " +
				"movimenta_estoque = :movimenta_estoque, " +
				"ativo = :ativo, " +
				"gera_cobranca = :gera_cobranca, " +
				"entrada_saida = :entrada_saida, " +
				"situacao_trib = :situacao_trib, " +
				"controle_fiscal = :controle_fiscal, " +
				"credito_imobilizado = :credito_imobilizado, " +
				"especie_nf = :especie_nf " +
				"WHERE codigo = :codigo and sequencial = :sequencial ";
			command1 = new OracleCommand(sql, conn1);
			command1.CommandType = CommandType.Text;
			// The fourth argument is the source column, so on Update the adapter copies each row's
			// value from that column into the parameter; because binding is by name, the order of
			// these calls need not match the SQL.
			command1.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5, "codigo"));
			command1.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 200, "DESCRICAO"));
			command1.Parameters.Add(new OracleParameter(":tipo_nota", OracleType.Number, 2, "tipo_nota"));
			command1.Parameters.Add(new OracleParameter(":operacao_icms", OracleType.Number, 1, "operacao_icms"));
			command1.Parameters.Add(new OracleParameter(":operacao_ipi", OracleType.Number, 1, "operacao_ipi"));
			command1.Parameters.Add(new OracleParameter(":cupom_fiscal", OracleType.VarChar, 1, "cupom_fiscal"));
			command1.Parameters.Add(new OracleParameter(":movimenta_estoque", OracleType.VarChar, 1, "movimenta_estoque"));
			command1.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));
			command1.Parameters.Add(new OracleParameter(":sequencial", OracleType.Number, 2, "sequencial"));
			command1.Parameters.Add(new OracleParameter(":gera_cobranca", OracleType.VarChar, 1, "gera_cobranca"));
			command1.Parameters.Add(new OracleParameter(":entrada_saida", OracleType.VarChar, 1, "entrada_saida"));
			command1.Parameters.Add(new OracleParameter(":situacao_trib", OracleType.VarChar, 10, "situacao_trib"));
			command1.Parameters.Add(new OracleParameter(":controle_fiscal", OracleType.Number, 2, "controle_fiscal"));
			command1.Parameters.Add(new OracleParameter(":credito_imobilizado", OracleType.VarChar, 1, "credito_imobilizado"));
			command1.Parameters.Add(new OracleParameter(":especie_nf", OracleType.Number, 1, "especie_nf"));
			// The insert writes all fifteen columns, so each one should be present in the filled
			// DataTable.
			sql = 	"INSERT INTO fisc_nat_operacao " +
					" (codigo, descricao, tipo_nota, operacao_icms, operacao_ipi, cupom_fiscal, " +
					" movimenta_estoque, ativo, sequencial, gera_cobranca, entrada_saida, situacao_trib, " +
					" controle_fiscal, credito_imobilizado, especie_nf) " +
					" VALUES " +
					" (:codigo, :descricao, :tipo_nota, :operacao_icms, :operacao_ipi, :cupom_fiscal, " +
					" :movimenta_estoque, :ativo, :sequencial, :gera_cobranca, :entrada_saida, :situacao_trib, " +
					" :controle_fiscal, :credito_imobilizado, :especie_nf) ";
			command2 = new OracleCommand(sql, conn1);
			command2.CommandType = CommandType.Text;
			command2.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5, "codigo"));
			command2.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 200, "DESCRICAO"));
			command2.Parameters.Add(new OracleParameter(":tipo_nota", OracleType.Number, 2, "tipo_nota"));
			command2.Parameters.Add(new OracleParameter(":operacao_icms", OracleType.Number, 1, "operacao_icms"));
			command2.Parameters.Add(new OracleParameter(":operacao_ipi", OracleType.Number, 1, "operacao_ipi"));
			command2.Parameters.Add(new OracleParameter(":cupom_fiscal", OracleType.VarChar, 1, "cupom_fiscal"));
			command2.Parameters.Add(new OracleParameter(":movimenta_estoque", OracleType.VarChar, 1, "movimenta_estoque"));
			command2.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));
			command2.Parameters.Add(new OracleParameter(":sequencial", OracleType.Number, 2, "sequencial"));
			command2.Parameters.Add(new OracleParameter(":gera_cobranca", OracleType.VarChar, 1, "gera_cobranca"));
			command2.Parameters.Add(new OracleParameter(":entrada_saida", OracleType.VarChar, 1, "entrada_saida"));
			command2.Parameters.Add(new OracleParameter(":situacao_trib", OracleType.VarChar, 10, "situacao_trib"));
			command2.Parameters.Add(new OracleParameter(":controle_fiscal", OracleType.Number, 2, "controle_fiscal"));
			command2.Parameters.Add(new OracleParameter(":credito_imobilizado", OracleType.VarChar, 1, "credito_imobilizado"));
			command2.Parameters.Add(new OracleParameter(":especie_nf", OracleType.Number, 1, "especie_nf"));
			// Only the key pair is bound, so a deleted row needs values in its codigo and
			// sequencial columns.
			sql = "DELETE from fisc_nat_operacao" +
				" WHERE codigo = :codigo " +
				" and sequencial = :sequencial ";
			command3 = new OracleCommand(sql, conn1);
			command3.CommandType = CommandType.Text;
			command3.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5, "codigo"));
			command3.Parameters.Add(new OracleParameter(":sequencial", OracleType.Number, 2, "sequencial"));
			adapter = new OracleDataAdapter();
			adapter.SelectCommand = command0;
			adapter.UpdateCommand = command1;
			adapter.DeleteCommand = command3;
			adapter.InsertCommand = command2;

			return adapter;
		}

	}
}
