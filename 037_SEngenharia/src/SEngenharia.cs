/*
 * Builds OracleDataAdapter objects for four linked tables: cliche OPs, the products of each OP,
 * the materials of each product and the production stages of each product. Each method stores the
 * session on Classe, takes a connection from Classe.ConexaoBanco, writes select, update, insert
 * and delete statements on that one connection, stores the adapter in the shared adapter field and
 * returns it. The caller sets the select parameters, calls Fill, edits the DataTable and calls
 * Update, which sends each changed row through the matching command. Products and materials link
 * to an OP through chave_op, materials also link through chave_produto, and stages link through
 * empresa, filial, op and produto.
 */
using System;
using System.Data;
using System.Data.OracleClient;

namespace SEngenharia
{
    public partial class SEngenharia
    {

        // Cliche Op
        public OracleDataAdapter ENGE_CLICHE_OP(string Sessao)
        {
            // SQL is reused for all four statements. Each OracleCommand takes the text when it is
            // constructed, so giving SQL a new value later leaves the commands already built
            // unchanged.
            String SQL = "";
            // The session is stored on Classe before the connection is requested, and it stays on
            // Classe after this method returns.
            Classe.Sessao = Sessao;

            OracleCommand Selecionar, InserirComandos, AtualizarComandos,
                DeletarComandos;

            // One connection object is shared by all four commands, so select, update, insert and
            // delete all run on the same connection. Fill and Update open it when it is closed and
            // close it again when they finish.
            OracleConnection Banco = Classe.ConexaoBanco();

            // The key is optional. With :chave_op null, the first branch returns every OP of the
            // given empresa and filial, ordered by job. With :chave_op set, e.g. empresa 1, filial
            // 1, chave_op 55, only that OP within 1/1 is returned. Dates come back as 'DD/MM/YYYY
            // HH24:MI' text. nome_usuario falls back to login when the user has no nome_usuario.
            // The joins are inner, so an OP whose cliente or usuario has no match in
            // v_coml_cliente or sist_usuario is left out.
            SQL = " select a.empresa, a.filial, a.codigo, a.contato, a.aprovado_por, a.cliente, b.nome nome_cliente, a.faturar_para, a.vendedor, " +
                  " to_char(a.data_entrada, 'DD/MM/YYYY HH24:MI') data_entrada, to_char(a.data_entrega, 'DD/MM/YYYY HH24:MI') data_entrega, " +
                  " a.usuario, decode(c.nome_usuario, null, c.login, c.nome_usuario) nome_usuario, " +
                  " to_char(a.data_sistema, 'DD/MM/YYYY HH24:MI') data_sistema, a.situacao, a.obs, a.job, a.chave_op " +
                  ", numero_fornecedor " +
                  " from enge_cliche_op a, v_coml_cliente b, sist_usuario c " +
                  " where ((:chave_op is null and a.empresa = :empresa and a.filial = :filial) or (a.empresa = :empresa and a.filial = :filial and a.chave_op = :chave_op)) " +
                  " and a.cliente = b.codigo " +
                  " and a.usuario = c.codigo " +
                  " order by a.job";

            Selecionar = null;
            Selecionar = new OracleCommand(SQL, Banco);
            Selecionar.CommandType = CommandType.Text;
            // The select parameters have no source column, so the caller must set their Value
            // before Fill. Each parameter binds every occurrence of its name, so :empresa, :filial
            // and :chave_op, each used twice in the WHERE, need only one parameter apiece.
            Selecionar.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            Selecionar.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10));
            Selecionar.Parameters.Add(new OracleParameter(":chave_op", OracleType.Number, 10));

            // The update matches on chave_op alone. empresa, filial, codigo and data_sistema are
            // not in the SET list, so Update never changes them once inserted.
            SQL = " UPDATE enge_cliche_op " +
                  " set job = :job, " +
                  " contato = :contato, " +
                  " aprovado_por = :aprovado_por, " +
                  " cliente = :cliente, " +
                  " faturar_para = :faturar_para, " +
                  " vendedor = :vendedor, " +
                  " data_entrada = :data_entrada, " +
                  " data_entrega = :data_entrega, " +
                  " usuario = :usuario, " +
                  " situacao = :situacao, " +
                  " obs = :obs " +
                  ", numero_fornecedor = :numero_fornecedor " +
                  " where chave_op = :chave_op ";

            AtualizarComandos = null;
            AtualizarComandos = new OracleCommand(SQL, Banco);
            AtualizarComandos.CommandType = CommandType.Text;
            // The fourth argument maps each parameter to the DataRow column of the same name, so
            // Update reads the values from each modified row. Parameters are matched to
            // placeholders by name, which is why the order they are added can differ from the SQL.
            // :chave_op reads the row's current value, so if chave_op is edited in a row, the
            // WHERE no longer finds the stored record.
            AtualizarComandos.Parameters.Add(new OracleParameter(@":chave_op", OracleType.Number, 12, "chave_op"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":job", OracleType.VarChar, 200, "job"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":contato", OracleType.VarChar, 50, "contato"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":aprovado_por", OracleType.VarChar, 50, "aprovado_por"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":cliente", OracleType.Number, 7, "cliente"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":faturar_para", OracleType.Number, 7, "faturar_para"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":vendedor", OracleType.Number, 7, "vendedor"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":data_entrada", OracleType.DateTime, 20, "data_entrada"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":data_entrega", OracleType.DateTime, 20, "data_entrega"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":usuario", OracleType.Number, 15, "usuario"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":situacao", OracleType.Number, 2, "situacao"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":obs", OracleType.VarChar, 4000, "obs"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":numero_fornecedor", OracleType.Number, 10, "numero_fornecedor"));

            // data_sistema is set by sysdate in the database, not taken from the row. codigo and
            // chave_op are read from the row and nothing here generates them, so a new row must
            // already hold both before Update.
            SQL = " INSERT INTO enge_cliche_op " +
                  " (empresa, filial, codigo, job, contato, aprovado_por, cliente, faturar_para, " +
                  " vendedor, data_entrada, data_entrega, usuario, data_sistema, situacao, obs, chave_op " +
                  ", numero_fornecedor) " +
                  " VALUES (:empresa, :filial, :codigo, :job, :contato, :aprovado_por, :cliente, :faturar_para, " +
                  " :vendedor, :data_entrada, :data_entrega, :usuario, sysdate, :situacao, :obs, :chave_op " +
                  ", :numero_fornecedor)";

            InserirComandos = null;
            InserirComandos = new OracleCommand(SQL, Banco);
            InserirComandos.CommandType = CommandType.Text;
            // empresa and filial are read from the new row, not from the select parameters, so
            // each added row needs them set on its own.
            InserirComandos.Parameters.Add(new OracleParameter(@":empresa", OracleType.Number, 10, "empresa"));
            InserirComandos.Parameters.Add(new OracleParameter(@":filial", OracleType.Number, 10, "filial"));
            InserirComandos.Parameters.Add(new OracleParameter(@":codigo", OracleType.Number, 10, "codigo"));
            InserirComandos.Parameters.Add(new OracleParameter(@":job", OracleType.VarChar, 200, "job"));
            InserirComandos.Parameters.Add(new OracleParameter(@":contato", OracleType.VarChar, 50, "contato"));
            InserirComandos.Parameters.Add(new OracleParameter(@":aprovado_por", OracleType.VarChar, 50, "aprovado_por"));
            InserirComandos.Parameters.Add(new OracleParameter(@":cliente", OracleType.Number, 7, "cliente"));
            InserirComandos.Parameters.Add(new OracleParameter(@":faturar_para", OracleType.Number, 7, "faturar_para"));
            InserirComandos.Parameters.Add(new OracleParameter(@":vendedor", OracleType.Number, 7, "vendedor"));
            InserirComandos.Parameters.Add(new OracleParameter(@":data_entrada", OracleType.DateTime, 20, "data_entrada"));
            InserirComandos.Parameters.Add(new OracleParameter(@":data_entrega", OracleType.DateTime, 20, "data_entrega"));
            InserirComandos.Parameters.Add(new OracleParameter(@":usuario", OracleType.Number, 15, "usuario"));
            InserirComandos.Parameters.Add(new OracleParameter(@":situacao", OracleType.Number, 2, "situacao"));
            InserirComandos.Parameters.Add(new OracleParameter(@":obs", OracleType.VarChar, 4000, "obs"));
            InserirComandos.Parameters.Add(new OracleParameter(@":chave_op", OracleType.Number, 12, "chave_op"));
            InserirComandos.Parameters.Add(new OracleParameter(@":numero_fornecedor", OracleType.Number, 10, "numero_fornecedor"));

            // Removes only the row in enge_cliche_op. This statement issues nothing against the
            // product, material or stage tables.
            SQL = " DELETE from enge_cliche_op " +
                  " where chave_op = :chave_op ";

            DeletarComandos = null;
            DeletarComandos = new OracleCommand(SQL, Banco);
            DeletarComandos.CommandType = CommandType.Text;
            // For rows marked Deleted, the adapter reads chave_op from the row's original version,
            // because a deleted row has no current one.
            DeletarComandos.Parameters.Add(new OracleParameter(@":chave_op", OracleType.Number, 12, "chave_op"));

            // adapter is a field, not a local. Each call replaces it, so after several of these
            // methods run, it holds only the adapter built last. Callers should keep the returned
            // reference.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Selecionar;
            adapter.UpdateCommand = AtualizarComandos;
            adapter.DeleteCommand = DeletarComandos;
            adapter.InsertCommand = InserirComandos;

            return adapter;
        }
        // Cliche Op Produto
        public OracleDataAdapter ENGE_CLICHE_OP_PRODUTO(string Sessao)
        {
            String SQL = "";
            Classe.Sessao = Sessao;

            OracleCommand Selecionar, InserirComandos, AtualizarComandos,
                DeletarComandos;

            OracleConnection Banco = Classe.ConexaoBanco();

            // With :chave_op null, every row of the table is returned, with no empresa or filial
            // filter. Otherwise only the products of that OP are returned, e.g. chave_op 55 yields
            // the products of OP 55 ordered by chave_produto.
            SQL = " select Chave_Op, chave_produto, " +
                  " empresa, produto, lineatura, unidade_largura, qtde, layout, acabamento, tamanho_margem, " +
                  " obs, situacao, impressao_recorte , outros_acabamento " +
                  " from enge_cliche_op_produto " +
                  " where ((:chave_op is null) or (chave_op = :chave_op )) "+
                  " order by chave_produto";

            Selecionar = null;
            Selecionar = new OracleCommand(SQL, Banco);
            Selecionar.CommandType = CommandType.Text;
            // One parameter binds both :chave_op placeholders. The caller sets it before Fill,
            // using DBNull to read every product.
            Selecionar.Parameters.Add(new OracleParameter(":chave_op", OracleType.Number, 12));

            // The row is found by chave_produto. empresa and chave_op are not in the SET list, so
            // a product keeps the OP and empresa it was inserted with.
            SQL = " UPDATE enge_cliche_op_produto " +
                  " set lineatura = :lineatura, " +
                  " produto = :produto, " +
                  " unidade_largura = :unidade_largura," +
                  " qtde = :qtde, " +
                  " layout = :layout, " +
                  " acabamento = :acabamento, " +
                  " tamanho_margem = :tamanho_margem, " +
                  " obs = :obs, " +
                  " situacao = :situacao, " +
                  " impressao_recorte = :impressao_recorte , " +
                  " outros_acabamento = :outros_acabamento " +
                  " where chave_produto = :chave_produto ";

            AtualizarComandos = null;
            AtualizarComandos = new OracleCommand(SQL, Banco);
            AtualizarComandos.CommandType = CommandType.Text;
            AtualizarComandos.Parameters.Add(new OracleParameter(@":chave_produto", OracleType.Number, 12, "chave_produto"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":produto", OracleType.VarChar, 10, "produto"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":lineatura", OracleType.Number, 14, "lineatura"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":unidade_largura", OracleType.Number, 2, "unidade_largura"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":qtde", OracleType.Number, 14, "qtde"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":layout", OracleType.Number, 2, "layout"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":acabamento", OracleType.Number, 2, "acabamento"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":tamanho_margem", OracleType.Number, 16, "tamanho_margem"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":obs", OracleType.VarChar, 500, "obs"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":situacao", OracleType.Number, 2, "situacao"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":impressao_recorte", OracleType.Number, 2, "impressao_recorte"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":outros_acabamento", OracleType.VarChar, 50, "outros_acabamento"));

            // chave_op and chave_produto are read from the DataRow and nothing here creates them.
            // Each new product row must carry its OP's key and its own key before Update.
            SQL = " INSERT INTO enge_cliche_op_produto " +
                  " (empresa, chave_op, chave_produto, produto, lineatura, unidade_largura, qtde, layout, acabamento, " +
                  " tamanho_margem, obs, situacao, impressao_recorte, outros_acabamento) " +
                  " VALUES (:empresa, :chave_op, :chave_produto, :produto, :lineatura, :unidade_largura, :qtde, :layout, :acabamento, " +
                  " :tamanho_margem, :obs, :situacao, :impressao_recorte, :outros_acabamento)";

            InserirComandos = null;
            InserirComandos = new OracleCommand(SQL, Banco);
            InserirComandos.CommandType = CommandType.Text;
            InserirComandos.Parameters.Add(new OracleParameter(@":empresa", OracleType.Number, 10, "empresa"));
            InserirComandos.Parameters.Add(new OracleParameter(@":chave_op", OracleType.Number, 12, "chave_op"));
            InserirComandos.Parameters.Add(new OracleParameter(@":chave_produto", OracleType.Number, 12, "chave_produto"));
            InserirComandos.Parameters.Add(new OracleParameter(@":produto", OracleType.VarChar, 10, "produto"));
            InserirComandos.Parameters.Add(new OracleParameter(@":lineatura", OracleType.Number, 14, "lineatura"));
            InserirComandos.Parameters.Add(new OracleParameter(@":unidade_largura", OracleType.Number, 2, "unidade_largura"));
            InserirComandos.Parameters.Add(new OracleParameter(@":qtde", OracleType.Number, 14, "qtde"));
            InserirComandos.Parameters.Add(new OracleParameter(@":layout", OracleType.Number, 2, "layout"));
            InserirComandos.Parameters.Add(new OracleParameter(@":acabamento", OracleType.Number, 2, "acabamento"));
            InserirComandos.Parameters.Add(new OracleParameter(@":tamanho_margem", OracleType.Number, 16, "tamanho_margem"));
            InserirComandos.Parameters.Add(new OracleParameter(@":obs", OracleType.VarChar, 500, "obs"));
            InserirComandos.Parameters.Add(new OracleParameter(@":situacao", OracleType.Number, 2, "situacao"));
            InserirComandos.Parameters.Add(new OracleParameter(@":impressao_recorte", OracleType.Number, 2, "impressao_recorte"));
            InserirComandos.Parameters.Add(new OracleParameter(@":outros_acabamento", OracleType.VarChar, 50, "outros_acabamento"));

            // Removes one product by chave_produto. Material rows in enge_cliche_op_produto_mp
            // with the same chave_produto are not removed by this statement.
            SQL = " DELETE from enge_cliche_op_produto " +
                  " where chave_produto = :chave_produto ";

            DeletarComandos = null;
            DeletarComandos = new OracleCommand(SQL, Banco);
            DeletarComandos.CommandType = CommandType.Text;
            DeletarComandos.Parameters.Add(new OracleParameter(@":chave_produto", OracleType.Number, 10, "chave_produto"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Selecionar;
            adapter.UpdateCommand = AtualizarComandos;
            adapter.DeleteCommand = DeletarComandos;
            adapter.InsertCommand = InserirComandos;

            return adapter;
        }
        // Cliche Op Produto MP
        public OracleDataAdapter ENGE_CLICHE_OP_PRODUTO_MP(string Sessao)
        {
            String SQL = "";
            Classe.Sessao = Sessao;

            OracleCommand Selecionar, InserirComandos, AtualizarComandos,
                DeletarComandos;

            OracleConnection Banco = Classe.ConexaoBanco();

            // Uses the same optional-key filter as the product select, so a null :chave_op returns
            // the materials of every OP. Ordering by chave_produto then chave_mp keeps each
            // product's materials together, e.g. product 10 with materials 3 and 7 comes before
            // product 11.
            SQL = " select chave_op, chave_mp, chave_produto, empresa, mp, qtde, unidade " +
                  " from enge_cliche_op_produto_mp " +
                  " where ((:chave_op is null) or (chave_op = :chave_op)) "+
                  " order by chave_produto, chave_mp";

            Selecionar = null;
            Selecionar = new OracleCommand(SQL, Banco);
            Selecionar.CommandType = CommandType.Text;
            Selecionar.Parameters.Add(new OracleParameter(":chave_op", OracleType.Number, 12));

            // The row is found by chave_mp. Unlike the product update, empresa is in the SET list,
            // so Update rewrites it from the row. chave_op and chave_produto stay as inserted.
            SQL = " UPDATE enge_cliche_op_produto_mp " +
                  " set mp = :mp, " +
                  " empresa = :empresa, " +
                  " qtde = :qtde, " +
                  " unidade = :unidade " +
                  " where chave_mp = :chave_mp ";

            AtualizarComandos = null;
            AtualizarComandos = new OracleCommand(SQL, Banco);
            AtualizarComandos.CommandType = CommandType.Text;
            AtualizarComandos.Parameters.Add(new OracleParameter(@":chave_mp", OracleType.Number, 15, "chave_mp"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":empresa", OracleType.Number, 3, "empresa"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":mp", OracleType.VarChar, 10, "mp"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":qtde", OracleType.Number, 14, "qtde"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":unidade", OracleType.VarChar, 2, "unidade"));

            // A material row links to its OP and its product through chave_op and chave_produto.
            // Both are read from the DataRow together with its own chave_mp.
            SQL = " INSERT INTO enge_cliche_op_produto_mp " +
                  " (chave_op, chave_mp, chave_produto, empresa, mp, qtde, unidade) " +
                  " VALUES (:chave_op, :chave_mp, :chave_produto, :empresa, :mp, :qtde, :unidade)";

            InserirComandos = null;
            InserirComandos = new OracleCommand(SQL, Banco);
            InserirComandos.CommandType = CommandType.Text;
            InserirComandos.Parameters.Add(new OracleParameter(@":chave_op", OracleType.Number, 15, "chave_op"));
            InserirComandos.Parameters.Add(new OracleParameter(@":chave_mp", OracleType.Number, 15, "chave_mp"));
            InserirComandos.Parameters.Add(new OracleParameter(@":chave_produto", OracleType.Number, 12, "chave_produto"));
            InserirComandos.Parameters.Add(new OracleParameter(@":empresa", OracleType.Number, 3, "empresa"));
            InserirComandos.Parameters.Add(new OracleParameter(@":mp", OracleType.VarChar, 10, "mp"));
            InserirComandos.Parameters.Add(new OracleParameter(@":qtde", OracleType.Number, 14, "qtde"));
            InserirComandos.Parameters.Add(new OracleParameter(@":unidade", OracleType.VarChar, 2, "unidade"));

            // Removes a single material row, identified by chave_mp alone.
            SQL = " DELETE from enge_cliche_op_produto_mp " +
                  " where chave_mp = :chave_mp ";

            DeletarComandos = null;
            DeletarComandos = new OracleCommand(SQL, Banco);
            DeletarComandos.CommandType = CommandType.Text;
            DeletarComandos.Parameters.Add(new OracleParameter(":chave_mp", OracleType.Number, 15, "chave_mp"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Selecionar;
            adapter.UpdateCommand = AtualizarComandos;
            adapter.DeleteCommand = DeletarComandos;
            adapter.InsertCommand = InserirComandos;

            return adapter;
        }
        // Cliche Op Etapa
        public OracleDataAdapter ENGE_CLICHE_OP_ETAPA(string Sessao)
        {
            String SQL = "";
            Classe.Sessao = Sessao;

            OracleCommand Selecionar, InserirComandos, AtualizarComandos,
                DeletarComandos;

            OracleConnection Banco = Classe.ConexaoBanco();

            // ChaveProducao joins the key columns, zero-padded to widths 3, 3, 10, 10 and 3, for
            // 29 characters in all. ChaveProduto is the same without sequencia (26 characters), so
            // every stage of one product shares it. Example: empresa 1, filial 2, op 345, produto
            // 77, sequencia 4 gives '001'+'002'+'0000000345'+'0000000077'+'004'. LPAD cuts values
            // longer than the width, so an 11-digit op would be truncated. Neither computed column
            // appears in the update or insert.
            SQL = " select lpad(to_char(empresa), 3,'0')||lpad(to_char(filial),3,'0')||lpad(to_char(op),10,'0')||lpad(to_char(produto),10,'0')||lpad(to_char(sequencia),3,'0') ChaveProducao, " +
                  " lpad(to_char(empresa), 3,'0')||lpad(to_char(filial),3,'0')||lpad(to_char(op),10,'0')||lpad(to_char(produto),10,'0') ChaveProduto, " +
                  " empresa, filial, op, sequencia, produto, etapa, data_hora_inicio, data_hora_fim, operador, tipo, " +
                  " obs, perda, mp_aproveitada " +
                  " from enge_cliche_op_etapa " +
                  " where ((:sequencia is null and empresa = :empresa and filial = :filial and op = :op and produto = :produto) or (empresa = :empresa and filial = :filial and op = :op and produto = :produto and sequencia = :sequencia)) "+
                  " order by op, produto, sequencia";

            Selecionar = null;
            Selecionar = new OracleCommand(SQL, Banco);
            Selecionar.CommandType = CommandType.Text;
            // empresa, filial, op and produto are always compared with =, so a null in any of them
            // returns no rows. A null :sequencia returns every stage of that product, ordered by
            // sequencia. A set :sequencia returns one stage.
            Selecionar.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            Selecionar.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10));
            Selecionar.Parameters.Add(new OracleParameter(":op", OracleType.Number, 10));
            Selecionar.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 10));
            Selecionar.Parameters.Add(new OracleParameter(":sequencia", OracleType.Number, 3));

            // Stages have no single-column key, so the update matches on five columns, none of
            // which is in the SET list. The parameters read the row's current values, so editing
            // any of those five columns in a DataRow makes the WHERE miss the stored record.
            SQL = " UPDATE enge_cliche_op_etapa " +
                  " set etapa = :etapa, " +
                  " data_hora_inicio = :data_hora_inicio, " +
                  " data_hora_fim = :data_hora_fim, " +
                  " operador = :operador, " +
                  " tipo = :tipo, " +
                  " obs = :obs, " +
                  " perda = :perda, " +
                  " mp_aproveitada = :mp_aproveitada " +
                  " where empresa = :empresa " +
                  " and filial = :filial " +
                  " and op = :op " +
                  " and produto = :produto " +
                  " and sequencia = :sequencia";

            AtualizarComandos = null;
            AtualizarComandos = new OracleCommand(SQL, Banco);
            AtualizarComandos.CommandType = CommandType.Text;
            AtualizarComandos.Parameters.Add(new OracleParameter(@":empresa", OracleType.Number, 10, "empresa"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":filial", OracleType.Number, 10, "filial"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":op", OracleType.Number, 10, "op"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":produto", OracleType.VarChar, 10, "produto"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":sequencia", OracleType.Number, 3, "sequencia"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":etapa", OracleType.Number, 3, "etapa"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":data_hora_inicio", OracleType.DateTime, 20, "data_hora_inicio"));
            AtualizarComandos.Parameters.Add(new OracleParameter(":data_hora_fim", OracleType.DateTime, 20, "data_hora_fim"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":operador", OracleType.Number, 5, "operador"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":tipo", OracleType.VarChar, 100, "tipo"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":obs", OracleType.VarChar, 500, "obs"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":perda", OracleType.VarChar, 1, "perda"));
            AtualizarComandos.Parameters.Add(new OracleParameter(@":mp_aproveitada", OracleType.VarChar, 1, "mp_aproveitada"));

            // Every column, sequencia included, is read from the row and nothing here numbers
            // stages. Because update and delete match on empresa, filial, op, produto and
            // sequencia, two rows sharing those five values would both be hit by one update or
            // delete.
            SQL = " INSERT INTO enge_cliche_op_etapa " +
                  " (empresa, filial, op, produto, sequencia, etapa, data_hora_inicio, data_hora_fim, operador, tipo, obs, perda, mp_aproveitada) " +
                  " VALUES (:empresa, :filial, :op, :produto, :sequencia, :etapa, :data_hora_inicio, :data_hora_fim, :operador, :tipo, :obs, :perda, :mp_aproveitada) ";

            InserirComandos = null;
            InserirComandos = new OracleCommand(SQL, Banco);
            InserirComandos.CommandType = CommandType.Text;
            InserirComandos.Parameters.Add(new OracleParameter(@":empresa", OracleType.Number, 10, "empresa"));
            InserirComandos.Parameters.Add(new OracleParameter(@":filial", OracleType.Number, 10, "filial"));
            InserirComandos.Parameters.Add(new OracleParameter(@":op", OracleType.Number, 10, "op"));
            InserirComandos.Parameters.Add(new OracleParameter(@":produto", OracleType.VarChar, 10, "produto"));
            InserirComandos.Parameters.Add(new OracleParameter(@":sequencia", OracleType.Number, 3, "sequencia"));
            InserirComandos.Parameters.Add(new OracleParameter(@":etapa", OracleType.Number, 3, "etapa"));
            InserirComandos.Parameters.Add(new OracleParameter(@":data_hora_inicio", OracleType.DateTime, 20, "data_hora_inicio"));
            InserirComandos.Parameters.Add(new OracleParameter(@":data_hora_fim", OracleType.DateTime, 20, "data_hora_fim"));
            InserirComandos.Parameters.Add(new OracleParameter(@":operador", OracleType.Number, 5, "operador"));
            InserirComandos.Parameters.Add(new OracleParameter(@":tipo", OracleType.VarChar, 100, "tipo"));
            InserirComandos.Parameters.Add(new OracleParameter(@":obs", OracleType.VarChar, 500, "obs"));
            InserirComandos.Parameters.Add(new OracleParameter(@":perda", OracleType.VarChar, 1, "perda"));
            InserirComandos.Parameters.Add(new OracleParameter(@":mp_aproveitada", OracleType.VarChar, 1, "mp_aproveitada"));

            // Matches the same five columns as the update, so it removes exactly the stage
            // identified by that combination.
            SQL = " DELETE from enge_cliche_op_etapa " +
                  " where empresa = :empresa " +
                  " and filial = :filial " +
                  " and op = :op " +
                  " and produto = :produto " +
                  " and sequencia = :sequencia ";

            DeletarComandos = null;
            DeletarComandos = new OracleCommand(SQL, Banco);
            DeletarComandos.CommandType = CommandType.Text;
            DeletarComandos.Parameters.Add(new OracleParameter(@":empresa", OracleType.Number, 10, "empresa"));
            DeletarComandos.Parameters.Add(new OracleParameter(@":filial", OracleType.Number, 10, "filial"));
            DeletarComandos.Parameters.Add(new OracleParameter(@":op", OracleType.Number, 10, "op"));
            DeletarComandos.Parameters.Add(new OracleParameter(@":produto", OracleType.VarChar, 10, "produto"));
            DeletarComandos.Parameters.Add(new OracleParameter(@":sequencia", OracleType.VarChar, 10, "sequencia"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Selecionar;
            adapter.UpdateCommand = AtualizarComandos;
            adapter.DeleteCommand = DeletarComandos;
            adapter.InsertCommand = InserirComandos;

            return adapter;
        }

    }
}
