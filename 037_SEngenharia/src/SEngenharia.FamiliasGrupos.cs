/*
 * Builds, per table, an Oracle data adapter whose select, update, insert and delete commands move
 * rows between a DataTable and that table. Each method first stores the given session on Classe,
 * then asks Classe.ConexaoBanco for a connection, and creates four parameterised commands that all
 * use that one connection. Select parameters carry no source column, so the caller sets their
 * values before Fill. The other commands take their values from DataRow columns of the same name
 * when the adapter's Update runs. Every method writes its new adapter into the shared adapter
 * field and returns it, so each call replaces what that field held before.
 */
using System.Data;
using System.Data.OracleClient;

namespace SEngenharia
{
	public partial class SEngenharia
	{
		/// <summary>
		/// Adapter for enge_grau_dificuldade, keyed by the numeric codigo alone and ordered by
		/// descricao. Update and delete locate the row only by codigo, so a concurrent edit of
		/// descricao by another session is simply overwritten.
		/// </summary>
		public System.Data.OracleClient.OracleDataAdapter ENGE_GRAU_DIFICULDADE ( string Sessao  )
		{
			string vSQL = "";

			// The session goes into shared state on Classe before the connection is requested, so
			// ConexaoBanco runs after it is set. A later call with another session replaces this
			// value on Classe.
			Classe.Sessao = Sessao;

			System.Data.OracleClient.OracleCommand selectCommand, updateCommand, insertCommand, deleteCommand;

			// All four commands below share this connection. The adapter's Fill and Update open it
			// when it is closed and close it again afterwards, so the caller does not need to open
			// it.
			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			// Optional filter. With :codigo set to DBNull.Value the first branch is true and every
			// row comes back. With :codigo = 5, only the row whose codigo is 5 comes back. The
			// parameter appears twice in the text but is added only once below.
			vSQL = "select codigo," +
				"                          descricao" +
				" from enge_grau_dificuldade" +
				" where ((:codigo is null) or (codigo = :codigo))" +
				" order by descricao";

			selectCommand = null;
			selectCommand = new OracleCommand(vSQL, Conexao);
			selectCommand.CommandType = CommandType.Text;

			// No source column is given, so Fill never reads a row value here. The caller sets
			// this parameter's Value before each Fill.
			selectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

			// Only descricao is written. codigo is the key that locates the row and is left
			// unchanged by this statement.
			vSQL = "UPDATE enge_grau_dificuldade set descricao = :descricao" +
				" where codigo = :codigo ";

			updateCommand = null;
			updateCommand = new OracleCommand(vSQL, Conexao);
			updateCommand.CommandType = CommandType.Text;

			// The fourth argument names the DataRow column whose value the adapter copies into the
			// parameter for each changed row. The column names of the filled table must therefore
			// match these names.
			updateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			updateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

			// codigo comes from the row, not from the database, so a new row must have codigo
			// filled before Update is called.
			vSQL = "INSERT INTO enge_grau_dificuldade (codigo, descricao) VALUES " +
				"(:codigo," +
				" :descricao)";

			insertCommand = null;
			insertCommand = new OracleCommand(vSQL, Conexao);
			insertCommand.CommandType = CommandType.Text;

			insertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			insertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

			// Deletes by key. When the row is already gone, the statement affects no rows, which
			// the adapter's Update reports as a DBConcurrencyException.
			vSQL = "DELETE from enge_grau_dificuldade where codigo = :codigo ";

			deleteCommand = null;
			deleteCommand = new OracleCommand(vSQL, Conexao);
			deleteCommand.CommandType = CommandType.Text;

			deleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

			// The adapter is stored in the class field before it is returned. Each call of any
			// method here overwrites that field, while a reference already returned to a caller
			// keeps working.
			adapter = new OracleDataAdapter();

			adapter.SelectCommand = selectCommand;
			adapter.UpdateCommand = updateCommand;
			adapter.DeleteCommand = deleteCommand;
			adapter.InsertCommand = insertCommand;

			return adapter;
		}

		/// <summary>
		/// Adapter for coml_ambientes, keyed by empresa and ambiente together. Reads are always
		/// confined to one empresa, and ambiente narrows them to a single row.
		/// </summary>
		public System.Data.OracleClient.OracleDataAdapter COML_AMBIENTES ( string Sessao  )
		{
			string vSQL = "";

			Classe.Sessao = Sessao;

			System.Data.OracleClient.OracleCommand selectCommand, updateCommand, insertCommand, deleteCommand;

			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			// Filter trace: empresa = 1 with ambiente null gives all rows of empresa 1. empresa =
			// 1 with ambiente = 7 gives at most one row. A null empresa gives no rows, because
			// empresa = null is never true in SQL.
			vSQL = "select empresa," +
				"                          ambiente," +
				"                          descricao" +
				" from coml_ambientes" +
				" where ((:ambiente is null and empresa = :empresa) or (empresa = :empresa and ambiente = :ambiente))" +
				" order by descricao";

			selectCommand = null;
			selectCommand = new OracleCommand(vSQL, Conexao);
			selectCommand.CommandType = CommandType.Text;

			// Both values must be set before Fill. Unlike ENGE_GRAU_DIFICULDADE, this adapter has
			// no setting that lists the rows of every empresa at once.
			selectCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
			selectCommand.Parameters.Add(new OracleParameter(":ambiente", OracleType.Number, 10));

			// Only descricao changes, and both key columns appear in the WHERE with their current
			// values. If either key is edited in the DataTable, the update searches for the new
			// pair, finds no stored row, and Update raises a DBConcurrencyException.
			vSQL = "UPDATE coml_ambientes set descricao = :descricao" +
				" where empresa = :empresa" +
				" and ambiente = :ambiente ";

			updateCommand = null;
			updateCommand = new OracleCommand(vSQL, Conexao);
			updateCommand.CommandType = CommandType.Text;

			updateCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
			updateCommand.Parameters.Add(new OracleParameter(":ambiente", OracleType.Number, 10, "ambiente"));
			updateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

			// Both key columns come from the row, so the caller supplies empresa and the ambiente
			// number before Update.
			vSQL = "INSERT INTO coml_ambientes (empresa, ambiente, descricao) VALUES " +
				"(:empresa, :ambiente, :descricao)";

			insertCommand = null;
			insertCommand = new OracleCommand(vSQL, Conexao);
			insertCommand.CommandType = CommandType.Text;

			insertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
			insertCommand.Parameters.Add(new OracleParameter(":ambiente", OracleType.Number, 10, "ambiente"));
			insertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

			vSQL = "DELETE from coml_ambientes" +
				" where empresa = :empresa" +
				" and ambiente = :ambiente ";

			deleteCommand = null;
			deleteCommand = new OracleCommand(vSQL, Conexao);
			deleteCommand.CommandType = CommandType.Text;

			deleteCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
			deleteCommand.Parameters.Add(new OracleParameter(":ambiente", OracleType.Number, 10, "ambiente"));

			adapter = new OracleDataAdapter();

			adapter.SelectCommand = selectCommand;
			adapter.UpdateCommand = updateCommand;
			adapter.DeleteCommand = deleteCommand;
			adapter.InsertCommand = insertCommand;

			return adapter;
		}

		/// <summary>
		/// Adapter for admm_familia_produto, keyed by empresa and codigo, with rows ordered by
		/// nome. It uses the same filter rule as COML_AMBIENTES: empresa is required, and a null
		/// codigo lists all of that empresa's rows.
		/// </summary>
		public System.Data.OracleClient.OracleDataAdapter ADMM_FAMILIA_PRODUTO ( string Sessao  )
		{
			string vSQL = "";

			Classe.Sessao = Sessao;

			System.Data.OracleClient.OracleCommand selectCommand, updateCommand, insertCommand, deleteCommand;

			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			// codigo_pai is read but appears in neither the UPDATE nor the INSERT below. Edits to
			// it in the DataTable are never saved, and new rows are inserted without it.
			vSQL = "select empresa," +
				"                          codigo," +
				"                          nome," +
				"                          codigo_pai," +
				"                          codigo_barras," +
				"                          conta_contabil," +
				"                          pontos_fidelidade" +
				" from admm_familia_produto" +
				" where ((:codigo is null and empresa = :empresa) or (empresa = :empresa and codigo = :codigo))" +
				" order by nome";

			selectCommand = null;
			selectCommand = new OracleCommand(vSQL, Conexao);
			selectCommand.CommandType = CommandType.Text;

			selectCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
			selectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

			// Every listed column is overwritten with the row's current value. A cell cleared to
			// DBNull in the DataTable is stored as null.
			vSQL = "UPDATE admm_familia_produto set nome = :nome," +
				" codigo_barras = :codigo_barras," +
				" conta_contabil = :conta_contabil," +
				" pontos_fidelidade = :pontos_fidelidade" +
				" where empresa = :empresa" +
				" and codigo = :codigo ";

			updateCommand = null;
			updateCommand = new OracleCommand(vSQL, Conexao);
			updateCommand.CommandType = CommandType.Text;

			updateCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
			updateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			updateCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
			updateCommand.Parameters.Add(new OracleParameter(":codigo_barras", OracleType.VarChar, 20, "codigo_barras"));
			updateCommand.Parameters.Add(new OracleParameter(":conta_contabil", OracleType.Number, 15, "conta_contabil"));
			updateCommand.Parameters.Add(new OracleParameter(":pontos_fidelidade", OracleType.Number, 15, "pontos_fidelidade"));

			// The column list and the VALUES list hold six entries each, in the same order. Adding
			// a column means adding it to both lists and adding a matching parameter below.
			vSQL = "INSERT INTO admm_familia_produto (empresa, codigo, nome, codigo_barras, conta_contabil, pontos_fidelidade) VALUES " +
				"(:empresa," +
				" :codigo," +
				" :nome," +
				" :codigo_barras," +
				" :conta_contabil," +
				" :pontos_fidelidade)";

			insertCommand = null;
			insertCommand = new OracleCommand(vSQL, Conexao);
			insertCommand.CommandType = CommandType.Text;

			insertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
			insertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			insertCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
			insertCommand.Parameters.Add(new OracleParameter(":codigo_barras", OracleType.VarChar, 20, "codigo_barras"));
			insertCommand.Parameters.Add(new OracleParameter(":conta_contabil", OracleType.Number, 15, "conta_contabil"));
			insertCommand.Parameters.Add(new OracleParameter(":pontos_fidelidade", OracleType.Number, 15, "pontos_fidelidade"));

			vSQL = "DELETE from admm_familia_produto" +
				" where empresa = :empresa" +
				" and codigo = :codigo ";

			deleteCommand = null;
			deleteCommand = new OracleCommand(vSQL, Conexao);
			deleteCommand.CommandType = CommandType.Text;

			deleteCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
			deleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

			adapter = new OracleDataAdapter();

			adapter.SelectCommand = selectCommand;
			adapter.UpdateCommand = updateCommand;
			adapter.DeleteCommand = deleteCommand;
			adapter.InsertCommand = insertCommand;

			return adapter;
		}

		/// <summary>
		/// Adapter for the table admm_grupo, keyed by empresa and codigo. Here codigo is bound as
		/// text, where the other adapters here bind it as a number.
		/// </summary>
		public System.Data.OracleClient.OracleDataAdapter ADMM_GRUPO_PRODUTO ( string Sessao  )
		{
			string vSQL = "";

			Classe.Sessao = Sessao;

			System.Data.OracleClient.OracleCommand selectCommand, updateCommand, insertCommand, deleteCommand;

			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			// gerar_codigo is a constant text column, the same on every row and not stored in the
			// table. No command below writes it. ativo is written back as a single character.
			vSQL = "select empresa," +
				"                          codigo," +
				"                          nome," +
				"                          descricao_tabela_preco," +
				"                          codigo_barra," +
				"                          'Gerar código de barras' gerar_codigo," +
				"                          ativo" +
				" from admm_grupo" +
				" where ((:codigo is null and empresa = :empresa) or (empresa = :empresa and codigo = :codigo))" +
				" order by nome";

			selectCommand = null;
			selectCommand = new OracleCommand(vSQL, Conexao);
			selectCommand.CommandType = CommandType.Text;

			selectCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
			// codigo is bound as VarChar of size 10 in every command of this adapter, so callers
			// set it as a string.
			selectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10));

			// Update changes nome, codigo_barra, ativo and descricao_tabela_preco. empresa and
			// codigo only locate the row.
			vSQL = "UPDATE admm_grupo set nome = :nome," +
				" codigo_barra = :codigo_barra," +
				" ativo = :ativo," +
				" descricao_tabela_preco = :descricao_tabela_preco" +
				" where empresa = :empresa" +
				" and codigo = :codigo ";

			updateCommand = null;
			updateCommand = new OracleCommand(vSQL, Conexao);
			updateCommand.CommandType = CommandType.Text;

			updateCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
			updateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10, "codigo"));
			updateCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
			updateCommand.Parameters.Add(new OracleParameter(":codigo_barra", OracleType.VarChar, 20, "codigo_barra"));
			updateCommand.Parameters.Add(new OracleParameter(":descricao_tabela_preco", OracleType.VarChar, 100, "descricao_tabela_preco"));
			updateCommand.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));

			vSQL = "INSERT INTO admm_grupo (empresa, codigo, nome, codigo_barra, descricao_tabela_preco, ativo) VALUES " +
				"(:empresa," +
				" :codigo," +
				" :nome," +
				" :codigo_barra," +
				" :descricao_tabela_preco," +
				" :ativo)";

			insertCommand = null;
			insertCommand = new OracleCommand(vSQL, Conexao);
			insertCommand.CommandType = CommandType.Text;

			insertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
			insertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10, "codigo"));
			insertCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
			insertCommand.Parameters.Add(new OracleParameter(":codigo_barra", OracleType.VarChar, 20, "codigo_barra"));
			insertCommand.Parameters.Add(new OracleParameter(":descricao_tabela_preco", OracleType.VarChar, 100, "descricao_tabela_preco"));
			insertCommand.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));

			vSQL = "DELETE from admm_grupo" +
				" where empresa = :empresa" +
				" and codigo = :codigo ";

			deleteCommand = null;
			deleteCommand = new OracleCommand(vSQL, Conexao);
			deleteCommand.CommandType = CommandType.Text;

			deleteCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
			deleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10, "codigo"));

			adapter = new OracleDataAdapter();

			adapter.SelectCommand = selectCommand;
			adapter.UpdateCommand = updateCommand;
			adapter.DeleteCommand = deleteCommand;
			adapter.InsertCommand = insertCommand;

			return adapter;
		}

		/// <summary>
		/// Adapter for admm_sub_grupo, keyed by the three columns empresa, grupo and sub_grupo,
		/// where the two group codes are bound as text.
		/// </summary>
		public System.Data.OracleClient.OracleDataAdapter ADMM_SUB_GRUPO_PRODUTO ( string Sessao  )
		{
			string vSQL = "";

			Classe.Sessao = Sessao;

			System.Data.OracleClient.OracleCommand selectCommand, updateCommand, insertCommand, deleteCommand;

			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			// Filter trace: with sub_grupo null, the result is every sub-group of the empresa
			// across all grupos, and :grupo is ignored. With empresa = 1, grupo = 'X' and
			// sub_grupo = 'Y', at most one row comes back. Giving grupo without sub_grupo does not
			// narrow the result to that grupo.
			vSQL = "select empresa," +
				"                          grupo," +
				"                          sub_grupo," +
				"                          nome," +
				"                          permite_desconto," +
				"                          conta_contabil," +
				"                          ativo" +
				" from admm_sub_grupo" +
				" where ((:sub_grupo is null and empresa = :empresa) or" +
				"  (empresa = :empresa and grupo = :grupo and sub_grupo = :sub_grupo))" +
				" order by nome";

			selectCommand = null;
			selectCommand = new OracleCommand(vSQL, Conexao);
			selectCommand.CommandType = CommandType.Text;

			selectCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
			// These two select parameters name source columns, but Fill does not read source
			// columns. Their values still have to be set by the caller.
			selectCommand.Parameters.Add(new OracleParameter(":grupo", OracleType.VarChar, 10, "grupo"));
			selectCommand.Parameters.Add(new OracleParameter(":sub_grupo", OracleType.VarChar, 10, "sub_grupo"));

			// All three key columns take part in the WHERE of both update and delete, so a grupo
			// or sub_grupo edited in the DataTable makes these statements look for a row that is
			// not yet stored.
			vSQL = "UPDATE admm_sub_grupo set nome = :nome," +
				" conta_contabil = :conta_contabil," +
				" ativo = :ativo," +
				" permite_desconto = :permite_desconto" +
				" where empresa = :empresa" +
				" and grupo = :grupo" +
				" and sub_grupo = :sub_grupo";

			updateCommand = null;
			updateCommand = new OracleCommand(vSQL, Conexao);
			updateCommand.CommandType = CommandType.Text;

			updateCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
			updateCommand.Parameters.Add(new OracleParameter(":grupo", OracleType.VarChar, 10, "grupo"));
			updateCommand.Parameters.Add(new OracleParameter(":sub_grupo", OracleType.VarChar, 10, "sub_grupo"));
			updateCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
			// conta_contabil is bound as Number of size 20 in both update and insert.
			// permite_desconto and ativo are single characters.
			updateCommand.Parameters.Add(new OracleParameter(":conta_contabil", OracleType.Number, 20, "conta_contabil"));
			updateCommand.Parameters.Add(new OracleParameter(":permite_desconto", OracleType.VarChar, 1, "permite_desconto"));
			updateCommand.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));

			// Seven columns and seven values, in matching order. grupo and sub_grupo come from the
			// row, so a new row must carry its grupo before Update.
			vSQL = "INSERT INTO admm_sub_grupo (empresa, grupo, sub_grupo, nome, conta_contabil, permite_desconto, ativo) VALUES " +
				"(:empresa," +
				" :grupo," +
				" :sub_grupo," +
				" :nome," +
				" :conta_contabil," +
				" :permite_desconto," +
				" :ativo)";

			insertCommand = null;
			insertCommand = new OracleCommand(vSQL, Conexao);
			insertCommand.CommandType = CommandType.Text;

			insertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
			insertCommand.Parameters.Add(new OracleParameter(":grupo", OracleType.VarChar, 10, "grupo"));
			insertCommand.Parameters.Add(new OracleParameter(":sub_grupo", OracleType.VarChar, 10, "sub_grupo"));
			insertCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
			insertCommand.Parameters.Add(new OracleParameter(":conta_contabil", OracleType.Number, 20, "conta_contabil"));
			insertCommand.Parameters.Add(new OracleParameter(":permite_desconto", OracleType.VarChar, 1, "permite_desconto"));
			insertCommand.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));

			vSQL = "DELETE from admm_sub_grupo" +
				" where empresa = :empresa" +
				" and grupo = :grupo" +
				" and sub_grupo = :sub_grupo ";

			deleteCommand = null;
			deleteCommand = new OracleCommand(vSQL, Conexao);
			deleteCommand.CommandType = CommandType.Text;

			deleteCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
			deleteCommand.Parameters.Add(new OracleParameter(":grupo", OracleType.VarChar, 10, "grupo"));
			deleteCommand.Parameters.Add(new OracleParameter(":sub_grupo", OracleType.VarChar, 10, "sub_grupo"));

			adapter = new OracleDataAdapter();

			adapter.SelectCommand = selectCommand;
			adapter.UpdateCommand = updateCommand;
			adapter.DeleteCommand = deleteCommand;
			adapter.InsertCommand = insertCommand;

			return adapter;
		}

		/// <summary>
		/// Adapter for enge_colecao, built like ENGE_GRAU_DIFICULDADE. It has one numeric key,
		/// codigo, and a null :codigo lists all rows. nome is the only column written besides the
		/// key, and rows are ordered by nome.
		/// </summary>
		public System.Data.OracleClient.OracleDataAdapter ENGE_COLECAO ( string Sessao  )
		{
			string vSQL = "";

			Classe.Sessao = Sessao;

			System.Data.OracleClient.OracleCommand selectCommand, updateCommand, insertCommand, deleteCommand;

			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			vSQL = "select codigo," +
				"                          nome" +
				" from enge_colecao" +
				" where ((:codigo is null) or (codigo = :codigo))" +
				" order by nome";

			selectCommand = null;
			selectCommand = new OracleCommand(vSQL, Conexao);
			selectCommand.CommandType = CommandType.Text;

			selectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

			vSQL = "UPDATE enge_colecao set nome = :nome" +
				" where codigo = :codigo ";

			updateCommand = null;
			updateCommand = new OracleCommand(vSQL, Conexao);
			updateCommand.CommandType = CommandType.Text;

			updateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			updateCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));

			vSQL = "INSERT INTO enge_colecao (codigo, nome) VALUES " +
				"(:codigo," +
				" :nome)";

			insertCommand = null;
			insertCommand = new OracleCommand(vSQL, Conexao);
			insertCommand.CommandType = CommandType.Text;

			insertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
			insertCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));

			vSQL = "DELETE from enge_colecao where codigo = :codigo ";

			deleteCommand = null;
			deleteCommand = new OracleCommand(vSQL, Conexao);
			deleteCommand.CommandType = CommandType.Text;

			deleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

			adapter = new OracleDataAdapter();

			adapter.SelectCommand = selectCommand;
			adapter.UpdateCommand = updateCommand;
			adapter.DeleteCommand = deleteCommand;
			adapter.InsertCommand = insertCommand;

			return adapter;
		}

		/// <summary>
		/// Adapter for enge_linha, keyed by colecao and linha together. Reads return either the
		/// whole table or a single row.
		/// </summary>
		public System.Data.OracleClient.OracleDataAdapter ENGE_LINHA ( string Sessao  )
		{
			string vSQL = "";

			Classe.Sessao = Sessao;

			System.Data.OracleClient.OracleCommand selectCommand, updateCommand, insertCommand, deleteCommand;

			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			// Both parameters must be null together to list everything. Trace: colecao = 3 and
			// linha = 2 gives one row. colecao = 3 and linha null gives nothing, since the first
			// branch needs both values null and the second compares linha with null. No setting
			// here lists only the lines of one colecao.
			vSQL = "select colecao," +
				"                          linha," +
				"                          descricao" +
				" from enge_linha" +
				" where ((:linha is null and :colecao is null) or" +
				"  (colecao = :colecao and linha = :linha))" +
				" order by descricao";

			selectCommand = null;
			selectCommand = new OracleCommand(vSQL, Conexao);
			selectCommand.CommandType = CommandType.Text;

			// Set both values, or set both to DBNull.Value, before Fill.
			selectCommand.Parameters.Add(new OracleParameter(":colecao", OracleType.Number, 10));
			selectCommand.Parameters.Add(new OracleParameter(":linha", OracleType.Number, 10));

			vSQL = "UPDATE enge_linha set descricao = :descricao" +
				" where colecao = :colecao" +
				" and linha = :linha ";

			updateCommand = null;
			updateCommand = new OracleCommand(vSQL, Conexao);
			updateCommand.CommandType = CommandType.Text;

			updateCommand.Parameters.Add(new OracleParameter(":colecao", OracleType.Number, 10, "colecao"));
			updateCommand.Parameters.Add(new OracleParameter(":linha", OracleType.Number, 10, "linha"));
			updateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

			// Inserts take both keys from the row; the table is not queried for a next linha
			// number.
			vSQL = "INSERT INTO enge_linha (colecao, linha, descricao) VALUES " +
				"(:colecao," +
				" :linha," +
				" :descricao)";

			insertCommand = null;
			insertCommand = new OracleCommand(vSQL, Conexao);
			insertCommand.CommandType = CommandType.Text;

			insertCommand.Parameters.Add(new OracleParameter(":colecao", OracleType.Number, 10, "colecao"));
			insertCommand.Parameters.Add(new OracleParameter(":linha", OracleType.Number, 10, "linha"));
			insertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

			vSQL = "DELETE from enge_linha" +
				" where colecao = :colecao" +
				" and linha = :linha ";

			deleteCommand = null;
			deleteCommand = new OracleCommand(vSQL, Conexao);
			deleteCommand.CommandType = CommandType.Text;

			deleteCommand.Parameters.Add(new OracleParameter(":colecao", OracleType.Number, 10, "colecao"));
			deleteCommand.Parameters.Add(new OracleParameter(":linha", OracleType.Number, 10, "linha"));

			adapter = new OracleDataAdapter();

			adapter.SelectCommand = selectCommand;
			adapter.UpdateCommand = updateCommand;
			adapter.DeleteCommand = deleteCommand;
			adapter.InsertCommand = insertCommand;

			return adapter;
		}

		/// <summary>
		/// Adapter for enge_produto_tipo_estoque, a pair table keyed by tipo and estoque, in which
		/// estoque itself can be edited.
		/// </summary>
		public System.Data.OracleClient.OracleDataAdapter ENGE_PRODUTO_TIPO_ESTOQUE ( string Sessao  )
		{
			string vSQL = "";

			Classe.Sessao = Sessao;

			System.Data.OracleClient.OracleCommand selectCommand, updateCommand, insertCommand, deleteCommand;

			System.Data.OracleClient.OracleConnection Conexao = Classe.ConexaoBanco();

			// estoque is read twice, and the alias estoque_old gives the DataTable a second column
			// holding the loaded value. The UPDATE below does not read that alias column; it takes
			// the old value from the original version of estoque instead.
			vSQL = "select tipo," +
				"                          estoque," +
				"                          estoque estoque_old" +
				" from enge_produto_tipo_estoque" +
				" where ((:tipo is null) or (tipo = :tipo))" +
				" order by estoque";

			selectCommand = null;
			selectCommand = new OracleCommand(vSQL, Conexao);
			selectCommand.CommandType = CommandType.Text;

			selectCommand.Parameters.Add(new OracleParameter(":tipo", OracleType.VarChar, 10));

			// Because estoque is part of the key, the WHERE must match its value as loaded, not as
			// edited. Trace: for tipo 'A' with estoque changed from 1 to 4, the adapter binds
			// :estoque = 4 and :estoque_old = 1, so the row stored with 1 becomes 4.
			vSQL = "UPDATE enge_produto_tipo_estoque set estoque = :estoque" +
				" where tipo = :tipo" +
				" and estoque = :estoque_old";

			updateCommand = null;
			updateCommand = new OracleCommand(vSQL, Conexao);
			updateCommand.CommandType = CommandType.Text;

			// tipo is bound with its current value. Editing tipo in the DataTable makes the update
			// look for the new tipo and match nothing.
			updateCommand.Parameters.Add(new OracleParameter(":tipo", OracleType.VarChar, 10, "tipo"));
			updateCommand.Parameters.Add(new OracleParameter(":estoque", OracleType.Number, 2, "estoque"));
			// SourceVersion Original makes the adapter fill :estoque_old from the value the row
			// had when it was filled or last accepted. :estoque keeps the default current version.
			updateCommand.Parameters.Add(new OracleParameter(":estoque_old", OracleType.Number, 2, "estoque")).SourceVersion = DataRowVersion.Original;

			vSQL = "INSERT INTO enge_produto_tipo_estoque (tipo, estoque) VALUES " +
				"(:tipo," +
				" :estoque)";

			insertCommand = null;
			insertCommand = new OracleCommand(vSQL, Conexao);
			insertCommand.CommandType = CommandType.Text;

			insertCommand.Parameters.Add(new OracleParameter(":tipo", OracleType.VarChar, 10, "tipo"));
			// estoque is bound as Number of size 2 in every command of this adapter.
			insertCommand.Parameters.Add(new OracleParameter(":estoque", OracleType.Number, 2, "estoque"));

			// Deletion matches on both tipo and estoque, so only that one pair is removed and
			// other estoque values of the same tipo stay.
			vSQL = "DELETE from enge_produto_tipo_estoque" +
				" where tipo = :tipo" +
				" and estoque = :estoque";

			deleteCommand = null;
			deleteCommand = new OracleCommand(vSQL, Conexao);
			deleteCommand.CommandType = CommandType.Text;

			deleteCommand.Parameters.Add(new OracleParameter(":tipo", OracleType.VarChar, 10, "tipo"));
			deleteCommand.Parameters.Add(new OracleParameter(":estoque", OracleType.Number, 2, "estoque"));

			adapter = new OracleDataAdapter();

			adapter.SelectCommand = selectCommand;
			adapter.UpdateCommand = updateCommand;
			adapter.DeleteCommand = deleteCommand;
			adapter.InsertCommand = insertCommand;

			return adapter;
		}
	}
}
