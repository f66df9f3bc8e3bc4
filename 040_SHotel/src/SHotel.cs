/*
 * Builds ADO.NET data adapters over an Oracle database for the hotel tables. Most of them pair a
 * SELECT with parameterised UPDATE, INSERT and DELETE statements whose parameters are tied to
 * DataTable columns by source-column name, so a caller can Fill a table and later push its added,
 * changed and deleted rows back with Update. Every adapter method gets its connection from
 * ConexaoBanco, which calls ConexaoDireta to read an XML session file, find the row keyed by
 * sessao and build an Oracle connection string; that lookup also fills the DBBanco, DBUsuario and
 * DBSenha fields. The last adapter built is also kept in the shared adapter field, replacing the
 * previous one. DBRetornaValor takes the same connection path to run one query and return a single
 * string.
 */
using System;
using System.Text;
using System.Data;
using System.Data.OracleClient;

namespace SHotel
{
    public class SHotel
    {
        /// <summary>
        /// Shared by every adapter method: each call replaces it with a new adapter and also
        /// returns that same instance, so the field refers only to the most recently built adapter,
        /// while references a caller took earlier stay independent.
        /// </summary>
        OracleDataAdapter adapter = new OracleDataAdapter();
        /// <summary>
        /// Key looked up in the Nome column of the session XML by ConexaoDireta; changing it
        /// selects a different connection row, and a value with no matching row leaves the
        /// connection string empty.
        /// </summary>
        public string sessao = "NORVOBEX";

        //Conexão de acesso banco
        public String DBBanco = "";
        /// <summary>
        /// These three fields start empty and are filled only as a side effect of ConexaoDireta
        /// finding the session row; after a failed lookup they keep whatever an earlier successful
        /// call stored.
        /// </summary>
        public String DBUsuario = "";
        public String DBSenha = "";

        /*=================================================================
           SIST_USUARIO 
          =================================================================*/
        public OracleDataAdapter SIST_USUARIO()
        {
            // strSql is a scratch buffer: each block below rebuilds it and hands it to a command
            // before the next block overwrites it, so each command must be created right after its
            // text is built.
            String strSql = "";
            OracleCommand oraSelectCommand;
            OracleCommand oraUpdateCommand;
            OracleCommand oraInsertCommand;
            OracleCommand oraDeleteCommand;
            // One connection object is shared by all four commands and is not opened here; a
            // DataAdapter opens a closed connection for Fill or Update and closes it again
            // afterwards.
            OracleConnection Cn = ConexaoBanco();

            /*Comando de SELECT*/
            strSql = "select codigo, login, nome, senha, data_cadastro, ";
            strSql = strSql + " acesso_usuarios, acesso_hospedes,  ";
            strSql = strSql + " acesso_apto_valores, acesso_produto_servicos, ";
            strSql = strSql + " acesso_lancto_diarias, acesso_reservas,  ";
            // ativo is derived, not stored: a null data_inativo yields 'S' and any date yields
            // 'N'. No write command sends ativo back, so deactivating a user means setting
            // data_inativo in the row.
            strSql = strSql + " acesso_fechamento_caixa, decode(data_inativo, null, 'S', 'N') ativo, ";
            strSql = strSql + " data_inativo  ";
            strSql = strSql + "from sist_usuario  ";
            // The same bind name appears twice so one value works as both switch and filter:
            // DBNull returns every user, while 7 returns only the user whose codigo is 7.
            strSql = strSql + "where (:CODIGO is null or codigo = :codigo)  ";
            strSql = strSql + "order by login";

            oraSelectCommand = new OracleCommand(strSql, Cn);
            oraSelectCommand.CommandType = CommandType.Text;

            // The select parameter has no source column, unlike the write parameters below, so the
            // caller must set its Value before Fill; no row supplies it.
            oraSelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            /*Comando de UPDATE*/
            strSql = "update sist_usuario  ";
            // The login is lowercased by the database on both update and insert, so a row typed as
            // 'ABC' is stored as 'abc' while the DataTable keeps 'ABC' until it is refilled.
            strSql = strSql + "set login = lower(:login),  ";
            strSql = strSql + "nome = :nome,  ";
            strSql = strSql + "data_inativo = :data_inativo,  ";
            strSql = strSql + "acesso_usuarios = :acesso_usuarios,  ";
            strSql = strSql + "acesso_hospedes = :acesso_hospedes,  ";
            strSql = strSql + "acesso_apto_valores = :acesso_apto_valores,  ";
            strSql = strSql + "acesso_produto_servicos = :acesso_produto_servicos,  ";
            strSql = strSql + "acesso_lancto_diarias = :acesso_lancto_diarias,  ";
            strSql = strSql + "acesso_reservas = :acesso_reservas,  ";
            strSql = strSql + "acesso_fechamento_caixa = :acesso_fechamento_caixa,  ";
            // senha is written on every update from the row's current value, so editing only other
            // columns still resends the password the row was read with.
            strSql = strSql + "senha = :senha  ";
            // codigo identifies the row and is not in the SET list, so this command never changes
            // a user's key.
            strSql = strSql + "where codigo = :codigo";

            oraUpdateCommand = new OracleCommand(strSql, Cn);
            oraUpdateCommand.CommandType = CommandType.Text;

            // Each write parameter reads its value during Update from the DataTable column named
            // in its last argument, so the filled table must keep these column names.
            oraUpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":login", OracleType.VarChar, 10, "login"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":data_inativo", OracleType.DateTime, 20, "data_inativo"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":acesso_usuarios", OracleType.VarChar, 1, "acesso_usuarios"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":acesso_hospedes", OracleType.VarChar, 1, "acesso_hospedes"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":acesso_apto_valores", OracleType.VarChar, 1, "acesso_apto_valores"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":acesso_produto_servicos", OracleType.VarChar, 1, "acesso_produto_servicos"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":acesso_lancto_diarias", OracleType.VarChar, 1, "acesso_lancto_diarias"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":acesso_reservas", OracleType.VarChar, 1, "acesso_reservas"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":acesso_fechamento_caixa", OracleType.VarChar, 1, "acesso_fechamento_caixa"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":senha", OracleType.VarChar, 10, "senha"));

            /*Comando de INSERT*/
            strSql = "INSERT INTO sist_usuario  ";
            strSql = strSql + " (codigo, login, nome, data_inativo, data_cadastro, acesso_usuarios,  ";
            strSql = strSql + "  acesso_hospedes, acesso_apto_valores, acesso_produto_servicos, acesso_lancto_diarias, acesso_reservas,  "; 
            strSql = strSql + "  acesso_fechamento_caixa, senha)  ";
            // data_cadastro comes from the database clock through sysdate and is never sent from
            // the row; the update command leaves it untouched, so a new row keeps whatever the
            // caller put there until it is refilled.
            strSql = strSql + "VALUES (:codigo, lower(:login), :nome, :data_inativo, sysdate, :acesso_usuarios,  ";
            strSql = strSql + " :acesso_hospedes, :acesso_apto_valores, :acesso_produto_servicos, :acesso_lancto_diarias, :acesso_reservas,  ";
            strSql = strSql + " :acesso_fechamento_caixa, :senha)";

            oraInsertCommand = new OracleCommand(strSql, Cn);
            oraInsertCommand.CommandType = CommandType.Text;

            // codigo must already be in the new row: the statement takes the row's value as the
            // key and does not generate one.
            oraInsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":login", OracleType.VarChar, 10, "login"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":data_inativo", OracleType.DateTime, 20, "data_inativo"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":acesso_usuarios", OracleType.VarChar, 1, "acesso_usuarios"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":acesso_hospedes", OracleType.VarChar, 1, "acesso_hospedes"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":acesso_apto_valores", OracleType.VarChar, 1, "acesso_apto_valores"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":acesso_produto_servicos", OracleType.VarChar, 1, "acesso_produto_servicos"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":acesso_lancto_diarias", OracleType.VarChar, 1, "acesso_lancto_diarias"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":acesso_reservas", OracleType.VarChar, 1, "acesso_reservas"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":acesso_fechamento_caixa", OracleType.VarChar, 1, "acesso_fechamento_caixa"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":senha", OracleType.VarChar, 10, "senha"));


            /*Comando de DELETE*/
            strSql = "DELETE from sist_usuario  ";
            // Deletion matches on codigo alone; no other column of the deleted row is compared.
            strSql = strSql + "WHERE codigo = :CODIGO ";

            oraDeleteCommand = new OracleCommand(strSql, Cn);
            oraDeleteCommand.CommandType = CommandType.Text;

            oraDeleteCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            // A fresh adapter replaces the shared field each time; two calls in turn leave the
            // field pointing at the second.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = oraSelectCommand;
            adapter.UpdateCommand = oraUpdateCommand;
            adapter.DeleteCommand = oraDeleteCommand;
            adapter.InsertCommand = oraInsertCommand;

            // The caller owns the returned adapter and its connection; nothing in this class
            // closes or disposes them.
            return adapter;
        }

        /*=================================================================
           HOTL_APTO 
          =================================================================*/
        public OracleDataAdapter HOTL_APTO()
        {
            String strSql = "";
            OracleCommand oraSelectCommand;
            OracleCommand oraUpdateCommand;
            OracleCommand oraInsertCommand;
            OracleCommand oraDeleteCommand;
            // As in every adapter method here, this rereads the session XML through ConexaoBanco,
            // so a change to the file takes effect on the next adapter built.
            OracleConnection Cn = ConexaoBanco();

            /*Comando de SELECT*/
            strSql = "select codigo, descricao, valor, capacidade  ";
            // Apartments come back ordered by descricao; with a null code every apartment is
            // listed.
            strSql = strSql + "from hotl_apto  ";
            strSql = strSql + "where (:CODIGO is null or codigo = :codigo)  ";
            strSql = strSql + "order by descricao";

            oraSelectCommand = new OracleCommand(strSql, Cn);
            oraSelectCommand.CommandType = CommandType.Text;

            oraSelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            /*Comando de UPDATE*/
            strSql = "update hotl_apto  ";
            strSql = strSql + "set descricao = :descricao,  ";
            strSql = strSql + "valor = :valor,  ";
            strSql = strSql + "capacidade = :capacidade  ";
            strSql = strSql + "where codigo = :codigo";

            oraUpdateCommand = new OracleCommand(strSql, Cn);
            oraUpdateCommand.CommandType = CommandType.Text;

            oraUpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            // valor and capacidade are both bound as numbers, so the row values must convert to a
            // numeric type when Update runs.
            oraUpdateCommand.Parameters.Add(new OracleParameter(":valor", OracleType.Number, 15, "valor"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":capacidade", OracleType.Number, 15, "capacidade"));


            /*Comando de INSERT*/
            strSql = "INSERT INTO hotl_apto  ";
            // The column list and the VALUES list line up by position; adding a column means
            // adding it in both lists and adding a matching parameter.
            strSql = strSql + "(codigo, descricao, valor, capacidade)  ";
            strSql = strSql + "VALUES (:codigo, :descricao, :valor, :capacidade)";

            oraInsertCommand = new OracleCommand(strSql, Cn);
            oraInsertCommand.CommandType = CommandType.Text;

            oraInsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":valor", OracleType.Number, 15, "valor"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":capacidade", OracleType.Number, 15, "capacidade"));

            /*Comando de DELETE*/
            strSql = "DELETE from hotl_apto  ";
            strSql = strSql + "WHERE codigo = :CODIGO ";

            oraDeleteCommand = new OracleCommand(strSql, Cn);
            oraDeleteCommand.CommandType = CommandType.Text;

            oraDeleteCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = oraSelectCommand;
            adapter.UpdateCommand = oraUpdateCommand;
            adapter.DeleteCommand = oraDeleteCommand;
            adapter.InsertCommand = oraInsertCommand;

            return adapter;
        }


        /*=================================================================
           HOTL_ITENS_CONSUMO 
          =================================================================*/
        public OracleDataAdapter HOTL_ITENS_CONSUMO()
        {
            String strSql = "";
            OracleCommand oraSelectCommand;
            OracleCommand oraUpdateCommand;
            OracleCommand oraInsertCommand;
            OracleCommand oraDeleteCommand;
            OracleConnection Cn = ConexaoBanco();

            /*Comando de SELECT*/
            strSql = "select codigo, descricao, data_cadastro, valor, foto, ativo  ";
            // Besides the optional code filter, only items with ativo = 'S' are returned, so a
            // lookup of an item whose ativo is 'N' comes back empty even with its exact code.
            strSql = strSql + "from hotl_itens_consumo  ";
            strSql = strSql + "where (:CODIGO is null or codigo = :codigo)  ";
            strSql = strSql + "and ativo = 'S'  ";
            strSql = strSql + "order by descricao";

            oraSelectCommand = new OracleCommand(strSql, Cn);
            oraSelectCommand.CommandType = CommandType.Text;

            oraSelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            /*Comando de UPDATE*/
            strSql = "update hotl_itens_consumo  ";
            strSql = strSql + "set descricao = :descricao,  ";
            strSql = strSql + "valor = :valor,  ";
            strSql = strSql + "foto = :foto,  ";
            // Setting ativo to 'N' and calling Update hides the item from later selects without
            // deleting it; it stays in the current DataTable until the next refill.
            strSql = strSql + "ativo = :ativo  ";
            strSql = strSql + "where codigo = :codigo";

            oraUpdateCommand = new OracleCommand(strSql, Cn);
            oraUpdateCommand.CommandType = CommandType.Text;

            oraUpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":valor", OracleType.Number, 15, "valor"));
            // foto travels as a Blob from the row's foto column; since the select returns the same
            // column, the stored image is written back on every update of the item.
            oraUpdateCommand.Parameters.Add(new OracleParameter(":foto", OracleType.Blob, 0, "foto"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));

            /*Comando de INSERT*/
            strSql = "INSERT INTO hotl_itens_consumo  ";
            strSql = strSql + "(codigo, descricao, data_cadastro, valor, foto, ativo)  ";
            // ativo must be supplied by the caller on insert; an item inserted with anything other
            // than 'S' is never returned by this adapter's select.
            strSql = strSql + "VALUES (:codigo, :descricao, sysdate, :valor, :foto, :ativo)";

            oraInsertCommand = new OracleCommand(strSql, Cn);
            oraInsertCommand.CommandType = CommandType.Text;

            oraInsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":valor", OracleType.Number, 15, "valor"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":foto", OracleType.Blob, 0, "foto"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));

            /*Comando de DELETE*/
            strSql = "DELETE from hotl_itens_consumo  ";
            strSql = strSql + "WHERE codigo = :CODIGO ";

            oraDeleteCommand = new OracleCommand(strSql, Cn);
            oraDeleteCommand.CommandType = CommandType.Text;

            oraDeleteCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = oraSelectCommand;
            adapter.UpdateCommand = oraUpdateCommand;
            adapter.DeleteCommand = oraDeleteCommand;
            adapter.InsertCommand = oraInsertCommand;

            return adapter;
        }


        /*=================================================================
           HOTL_HOSPEDE 
          =================================================================*/
        public OracleDataAdapter HOTL_HOSPEDE()
        {
            String strSql = "";
            OracleCommand oraSelectCommand;
            OracleCommand oraUpdateCommand;
            OracleCommand oraInsertCommand;
            OracleCommand oraDeleteCommand;
            OracleConnection Cn = ConexaoBanco();

            /*Comando de SELECT*/
            strSql = "select codigo, nome, endereco, numero, bairro, cidade, estado_pais, identidade, fone, e_mail, data_cadastro, acompanhante, ";
            strSql = strSql + "       empresa";
            strSql = strSql + " from hotl_hospede  ";
            strSql = strSql + "where (:CODIGO is null or codigo = :codigo)  ";
            strSql = strSql + "order by nome";

            oraSelectCommand = new OracleCommand(strSql, Cn);
            oraSelectCommand.CommandType = CommandType.Text;

            // Only codigo filters this select, so finding a guest by name has to happen on the
            // filled DataTable or through another query.
            oraSelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            /*Comando de UPDATE*/
            strSql = "update hotl_hospede  ";
            strSql = strSql + "set nome = :nome,  ";
            strSql = strSql + "endereco = :endereco,  ";
            strSql = strSql + "numero = :numero,  ";
            strSql = strSql + "bairro = :bairro,  ";
            strSql = strSql + "cidade = :cidade,  ";
            strSql = strSql + "estado_pais = :estado_pais,  ";
            strSql = strSql + "identidade = :identidade,  ";
            strSql = strSql + "fone = :fone,  ";
            strSql = strSql + "e_mail = :e_mail,  ";
            strSql = strSql + "acompanhante = :acompanhante,  ";
            strSql = strSql + "empresa = :empresa ";
            strSql = strSql + "where codigo = :codigo";

            oraUpdateCommand = new OracleCommand(strSql, Cn);
            oraUpdateCommand.CommandType = CommandType.Text;

            oraUpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":endereco", OracleType.VarChar, 100, "endereco"));
            // numero is bound as text of size 6 rather than a number, so it can hold non-numeric
            // house numbers; the other text fields share size 100.
            oraUpdateCommand.Parameters.Add(new OracleParameter(":numero", OracleType.VarChar, 6, "numero"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":bairro", OracleType.VarChar, 100, "bairro"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":cidade", OracleType.VarChar, 100, "cidade"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":estado_pais", OracleType.VarChar, 100, "estado_pais"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":identidade", OracleType.VarChar, 100, "identidade"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":fone", OracleType.VarChar, 100, "fone"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":e_mail", OracleType.VarChar, 100, "e_mail"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":acompanhante", OracleType.VarChar, 100, "acompanhante"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.VarChar, 100, "empresa"));

            /*Comando de INSERT*/
            strSql = "INSERT INTO hotl_hospede  ";
            strSql = strSql + "(codigo, nome, endereco, numero, bairro, cidade, estado_pais,  ";
            strSql = strSql + " identidade, fone, e_mail, acompanhante, data_cadastro, empresa)  ";
            strSql = strSql + "values (:codigo, :nome, :endereco, :numero, :bairro, :cidade, :estado_pais,  ";
            // sysdate sits between :acompanhante and :empresa because data_cadastro is the twelfth
            // name in the column list; both lists must stay aligned position by position.
            strSql = strSql + " :identidade, :fone, :e_mail, :acompanhante, sysdate, :empresa)";

            oraInsertCommand = new OracleCommand(strSql, Cn);
            oraInsertCommand.CommandType = CommandType.Text;

            // The parameter order need not follow the VALUES list, since each parameter is matched
            // to the statement by its bind name, as the update commands with codigo added first
            // also show.
            oraInsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":endereco", OracleType.VarChar, 100, "endereco"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":numero", OracleType.VarChar, 6, "numero"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":bairro", OracleType.VarChar, 100, "bairro"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":cidade", OracleType.VarChar, 100, "cidade"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":estado_pais", OracleType.VarChar, 100, "estado_pais"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":identidade", OracleType.VarChar, 100, "identidade"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":fone", OracleType.VarChar, 100, "fone"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":e_mail", OracleType.VarChar, 100, "e_mail"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":acompanhante", OracleType.VarChar, 100, "acompanhante"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.VarChar, 100, "empresa"));

            /*Comando de DELETE*/
            strSql = "DELETE from hotl_hospede  ";
            strSql = strSql + "WHERE codigo = :CODIGO ";

            oraDeleteCommand = new OracleCommand(strSql, Cn);
            oraDeleteCommand.CommandType = CommandType.Text;

            oraDeleteCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = oraSelectCommand;
            adapter.UpdateCommand = oraUpdateCommand;
            adapter.DeleteCommand = oraDeleteCommand;
            adapter.InsertCommand = oraInsertCommand;

            return adapter;
        }

        /*=================================================================
           HOTL_RESERVA 
          =================================================================*/
        public OracleDataAdapter HOTL_RESERVA()
        {
            String strSql = "";
            OracleCommand oraSelectCommand;
            OracleCommand oraUpdateCommand;
            OracleCommand oraInsertCommand;
            OracleCommand oraDeleteCommand;
            OracleConnection Cn = ConexaoBanco();

            /*Comando de SELECT*/
            strSql = "select a.codigo, a.data_cadastro, a.data_inicio, a.data_fim, a.hospede, a.apto, a.valor_diaria,  ";
            // diarias counts calendar nights: trunc drops the time of day before subtracting, so
            // arriving on day 10 at 14:00 and leaving on day 13 at 11:00 gives 13 - 10 = 3,
            // leaving on the arrival day gives 0, and a null date on either side gives null.
            strSql = strSql + "trunc(a.data_fim) - trunc(a.data_inicio) diarias,  ";
            // valor_total_diarias multiplies that count by valor_diaria, e.g. 3 nights at 150
            // gives 450; it exists only in the query result and no write command stores it.
            strSql = strSql + "a.valor_diaria * (trunc(a.data_fim) - trunc(a.data_inicio)) valor_total_diarias,  ";
            strSql = strSql + "a.valor_adiantamento, a.usuario_reserva, a.usuario_entrada, a.total_despesa, a.valor_dolar,  ";
            strSql = strSql + "a.pagto_dinheiro, a.pagto_cheque, a.pagto_cartao, a.pagto_faturado, a.pagto_cortesia, a.taxa,  ";
            strSql = strSql + "a.data_fechamento, a.usuario_fechamento, a.situacao,  ";
            // desc_situacao maps the status code to a label: 1 Ativa, 2 Efetivada, 3 Cliente
            // faltou, 4 Cancelado, 5 Fechada; any other code, or null, yields null because the
            // decode has no default.
            strSql = strSql + "decode(a.situacao, 1, 'Ativa', 2, 'Efetivada', 3, 'Cliente faltou', 4, 'Cancelado',5,'Fechada') desc_situacao, a.obs  ";
            strSql = strSql + "from hotl_reserva a ";
            // The two optional filters combine with and: both DBNull lists every reservation,
            // hospede alone lists that guest's reservations, and codigo picks one reservation,
            // which must also belong to the guest if both are given.
            strSql = strSql + "where (:CODIGO is null or a.codigo = :codigo)  ";
            strSql = strSql + "and (:hospede is null or a.hospede = :hospede)  ";
            // Latest arrival date first.
            strSql = strSql + "order by a.data_inicio desc";

            oraSelectCommand = new OracleCommand(strSql, Cn);
            oraSelectCommand.CommandType = CommandType.Text;

            oraSelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 12));
            // Both parameters must be given a Value before Fill, with DBNull for a filter not in
            // use.
            oraSelectCommand.Parameters.Add(new OracleParameter(":hospede", OracleType.Number, 10));

            /*Comando de UPDATE*/
            strSql = "update hotl_reserva  ";
            strSql = strSql + "set data_inicio = :data_inicio,  ";
            strSql = strSql + "data_fim = :data_fim,  ";
            strSql = strSql + "hospede = :hospede,  ";
            strSql = strSql + "apto = :apto,  ";
            strSql = strSql + "valor_diaria = :valor_diaria,  ";
            strSql = strSql + "valor_adiantamento = :valor_adiantamento,  ";
            strSql = strSql + "obs = :obs,  ";
            strSql = strSql + "usuario_reserva = :usuario_reserva,  ";
            strSql = strSql + "usuario_entrada = :usuario_entrada,  ";
            strSql = strSql + "total_despesa = :total_despesa,  ";
            strSql = strSql + "valor_dolar = :valor_dolar,  ";
            strSql = strSql + "pagto_dinheiro = :pagto_dinheiro,  ";
            strSql = strSql + "pagto_cheque = :pagto_cheque,  ";
            strSql = strSql + "pagto_cartao = :pagto_cartao,  ";
            strSql = strSql + "pagto_faturado = :pagto_faturado,  ";
            strSql = strSql + "pagto_cortesia = :pagto_cortesia,  ";
            strSql = strSql + "taxa = :taxa,  ";
            // Closing data and all payment amounts travel in the same statement, so one Update on
            // a changed row rewrites every one of these columns from the row's current values.
            strSql = strSql + "data_fechamento = :data_fechamento,  ";
            strSql = strSql + "usuario_fechamento = :usuario_fechamento,  ";
            // Only the numeric situacao is written; changing desc_situacao in the DataTable does
            // not change the status.
            strSql = strSql + "situacao = :situacao  ";
            strSql = strSql + "where codigo = :codigo";

            oraUpdateCommand = new OracleCommand(strSql, Cn);
            oraUpdateCommand.CommandType = CommandType.Text;

            oraUpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 12, "codigo"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":data_inicio", OracleType.DateTime, 20, "data_inicio"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":data_fim", OracleType.DateTime, 20, "data_fim"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":hospede", OracleType.Number, 7, "hospede"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":apto", OracleType.Number, 7, "apto"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":valor_diaria", OracleType.Number, 15, "valor_diaria"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":valor_adiantamento", OracleType.Number, 15, "valor_adiantamento"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":obs", OracleType.VarChar, 4000, "obs"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":usuario_reserva", OracleType.Number, 5, "usuario_reserva"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":usuario_entrada", OracleType.Number, 5, "usuario_entrada"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":total_despesa", OracleType.Number, 15, "total_despesa"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":valor_dolar", OracleType.Number, 15, "valor_dolar"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":pagto_dinheiro", OracleType.Number, 15, "pagto_dinheiro"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":pagto_cheque", OracleType.Number, 15, "pagto_cheque"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":pagto_cartao", OracleType.Number, 15, "pagto_cartao"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":pagto_faturado", OracleType.Number, 15, "pagto_faturado"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":pagto_cortesia", OracleType.Number, 15, "pagto_cortesia"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":taxa", OracleType.Number, 15, "taxa"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":data_fechamento", OracleType.DateTime, 20, "data_fechamento"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":usuario_fechamento", OracleType.Number, 5, "usuario_fechamento"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":situacao", OracleType.Number, 2, "situacao"));

            /*Comando de INSERT*/
            strSql = "INSERT INTO hotl_reserva  ";
            strSql = strSql + "(codigo, data_inicio, data_fim, hospede, apto, valor_diaria,  ";
            strSql = strSql + "valor_adiantamento, obs, usuario_reserva, usuario_entrada, total_despesa, valor_dolar, pagto_dinheiro,  ";
            // data_cadastro is the only column filled by the database; every other column,
            // including codigo and situacao, comes from the new row, so a new reservation needs
            // both set before Update.
            strSql = strSql + "pagto_cheque, pagto_cartao, pagto_faturado, pagto_cortesia, taxa, data_fechamento, usuario_fechamento, data_cadastro, situacao)  ";
            strSql = strSql + "values (:codigo, :data_inicio, :data_fim, :hospede, :apto, :valor_diaria,  ";
            strSql = strSql + ":valor_adiantamento, :obs, :usuario_reserva, :usuario_entrada, :total_despesa, :valor_dolar, :pagto_dinheiro,  ";
            strSql = strSql + ":pagto_cheque, :pagto_cartao, :pagto_faturado, :pagto_cortesia, :taxa, :data_fechamento, :usuario_fechamento, sysdate, :situacao)";

            oraInsertCommand = new OracleCommand(strSql, Cn);
            oraInsertCommand.CommandType = CommandType.Text;

            oraInsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 12, "codigo"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":data_inicio", OracleType.DateTime, 20, "data_inicio"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":data_fim", OracleType.DateTime, 20, "data_fim"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":hospede", OracleType.Number, 7, "hospede"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":apto", OracleType.Number, 7, "apto"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":valor_diaria", OracleType.Number, 15, "valor_diaria"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":valor_adiantamento", OracleType.Number, 15, "valor_adiantamento"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":obs", OracleType.VarChar, 4000, "obs"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":usuario_reserva", OracleType.Number, 5, "usuario_reserva"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":usuario_entrada", OracleType.Number, 5, "usuario_entrada"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":total_despesa", OracleType.Number, 15, "total_despesa"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":valor_dolar", OracleType.Number, 15, "valor_dolar"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":pagto_dinheiro", OracleType.Number, 15, "pagto_dinheiro"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":pagto_cheque", OracleType.Number, 15, "pagto_cheque"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":pagto_cartao", OracleType.Number, 15, "pagto_cartao"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":pagto_faturado", OracleType.Number, 15, "pagto_faturado"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":pagto_cortesia", OracleType.Number, 15, "pagto_cortesia"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":taxa", OracleType.Number, 15, "taxa"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":data_fechamento", OracleType.DateTime, 20, "data_fechamento"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":usuario_fechamento", OracleType.Number, 5, "usuario_fechamento"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":situacao", OracleType.Number, 2, "situacao"));

            /*Comando de DELETE*/
            strSql = "DELETE from hotl_reserva  ";
            strSql = strSql + "WHERE codigo = :CODIGO ";

            oraDeleteCommand = new OracleCommand(strSql, Cn);
            oraDeleteCommand.CommandType = CommandType.Text;

            oraDeleteCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 12, "CODIGO"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = oraSelectCommand;
            adapter.UpdateCommand = oraUpdateCommand;
            adapter.DeleteCommand = oraDeleteCommand;
            adapter.InsertCommand = oraInsertCommand;

            return adapter;
        }

         /*=================================================================
           HOTL_RESERVA_DESPESAS 
          =================================================================*/
        public OracleDataAdapter HOTL_RESERVA_DESPESAS()
        {
            String strSql = "";
            OracleCommand oraSelectCommand;
            OracleCommand oraUpdateCommand;
            OracleCommand oraInsertCommand;
            OracleCommand oraDeleteCommand;
            OracleConnection Cn = ConexaoBanco();

            /*Comando de SELECT*/
            strSql = "select a.codigo, a.data, a.reserva, a.despesa, a.qtde, a.valor_unitario,  ";
            // Valor_item treats a missing quantity or price as zero: qtde 3 at 4.50 gives 13.50,
            // and a null qtde gives 0 rather than null. Like the other computed columns it is
            // never written back.
            strSql = strSql + "nvl(a.qtde,0) * nvl(a.valor_unitario,0) Valor_item, a.usuario, a.usuario_estorno,    ";
            strSql = strSql + "a.fechamento, a.data_estorno, b.nome nome_usuario_estorno ";
            // sist_usuario is joined only to supply the name of the user in usuario_estorno; the
            // user in usuario is returned as a bare code.
            strSql = strSql + "from hotl_reserva_despesas a, sist_usuario b ";
            strSql = strSql + "where (:CODIGO is null or a.codigo = :codigo)  ";
            // With reserva set and codigo DBNull, the select lists every expense of one
            // reservation in date order.
            strSql = strSql + "and (:reserva is null or a.reserva = :reserva)  ";
            // The (+) makes sist_usuario the optional side of an outer join: expenses with a null
            // usuario_estorno still come back with nome_usuario_estorno null, while one reversed
            // by user 4 shows that user's nome.
            strSql = strSql + "and a.usuario_estorno = b.codigo(+) ";
            strSql = strSql + "order by a.data";

            oraSelectCommand = new OracleCommand(strSql, Cn);
            oraSelectCommand.CommandType = CommandType.Text;

            oraSelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 12));
            oraSelectCommand.Parameters.Add(new OracleParameter(":reserva", OracleType.Number, 12));

            /*Comando de UPDATE*/
            strSql = "update hotl_reserva_despesas  ";
            strSql = strSql + "set despesa = :despesa,  ";
            // reserva is in the SET list, so Update can move an expense to another reservation;
            // the posting date data is not, so it keeps the value stamped at insert.
            strSql = strSql + "reserva = :reserva,  ";
            strSql = strSql + "qtde = :qtde,  ";
            strSql = strSql + "valor_unitario = :valor_unitario,  ";
            strSql = strSql + "usuario = :usuario,  ";
            // usuario_estorno and data_estorno are written from the row like any other column;
            // recording a reversal means filling both in the row and calling Update, and the
            // expense itself stays in the table.
            strSql = strSql + "usuario_estorno = :usuario_estorno,  ";
            strSql = strSql + "data_estorno = :data_estorno,  ";
            strSql = strSql + "fechamento = :fechamento  ";
            strSql = strSql + "where codigo = :codigo";

            oraUpdateCommand = new OracleCommand(strSql, Cn);
            oraUpdateCommand.CommandType = CommandType.Text;

            oraUpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 12, "codigo"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":reserva", OracleType.Number, 12, "reserva"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":despesa", OracleType.Number, 7, "despesa"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":qtde", OracleType.Number, 9, "qtde"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":valor_unitario", OracleType.Number, 15, "valor_unitario"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":usuario", OracleType.Number, 5, "usuario"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":usuario_estorno", OracleType.Number, 5, "usuario_estorno"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":data_estorno", OracleType.DateTime, 20, "data_estorno"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":fechamento", OracleType.DateTime, 20, "fechamento"));

            /*Comando de INSERT*/
            strSql = "INSERT INTO hotl_reserva_despesas  ";
            strSql = strSql + "(codigo, data, reserva, despesa, qtde, valor_unitario,  ";
            strSql = strSql + "usuario, usuario_estorno, data_estorno, fechamento)  ";
            // data is stamped with sysdate on insert, so the select's date order follows the
            // moment each expense reached the database, not a date chosen by the caller.
            strSql = strSql + "values (:codigo, sysdate, :reserva, :despesa, :qtde, :valor_unitario,  ";
            strSql = strSql + ":usuario, :usuario_estorno, :data_estorno, :fechamento)";

            oraInsertCommand = new OracleCommand(strSql, Cn);
            oraInsertCommand.CommandType = CommandType.Text;

            oraInsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 12, "codigo"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":reserva", OracleType.Number, 12, "reserva"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":despesa", OracleType.Number, 7, "despesa"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":qtde", OracleType.Number, 9, "qtde"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":valor_unitario", OracleType.Number, 15, "valor_unitario"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":usuario", OracleType.Number, 5, "usuario"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":usuario_estorno", OracleType.Number, 5, "usuario_estorno"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":data_estorno", OracleType.DateTime, 20, "data_estorno"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":fechamento", OracleType.DateTime, 20, "fechamento"));

            /*Comando de DELETE*/
            strSql = "DELETE from hotl_reserva_despesas  ";
            strSql = strSql + "WHERE codigo = :CODIGO ";

            oraDeleteCommand = new OracleCommand(strSql, Cn);
            oraDeleteCommand.CommandType = CommandType.Text;

            oraDeleteCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 12, "CODIGO"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = oraSelectCommand;
            adapter.UpdateCommand = oraUpdateCommand;
            adapter.DeleteCommand = oraDeleteCommand;
            adapter.InsertCommand = oraInsertCommand;

            return adapter;
        }

        /*=================================================================
          HOTL_GRAFICO
         =================================================================*/
        public OracleDataAdapter HOTL_GRAFICO()
        {
            String strSql = "";
            OracleCommand oraSelectCommand;
            // Only a select is built here; the adapter gets no insert, update or delete command,
            // so it serves for reading.
            OracleConnection Cn = ConexaoBanco();

            /*Comando de SELECT*/
            strSql = "select data, nvl(valor_diaria,0) + nvl(despesas,0) valor_total, nvl(recebido,0) valor_recebido, apto  ";
            strSql = strSql + "from hotl_grafico  ";
            // usuario is a required filter with no null escape: passing DBNull makes the
            // comparison unknown for every row, so Fill returns nothing.
            strSql = strSql + "where usuario = :usuario  ";
            // Rows are sorted by date and then by apto within each date.
            strSql = strSql + "order by data, apto";

            oraSelectCommand = new OracleCommand(strSql, Cn);
            oraSelectCommand.CommandType = CommandType.Text;


            oraSelectCommand.Parameters.Add(new OracleParameter(":usuario", OracleType.Number, 12));

            // The shared adapter field is replaced here too, even though this adapter has only a
            // select.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = oraSelectCommand;

            return adapter;
        }

         /*=================================================================
           HOTL_TIPO_APTO 
          =================================================================*/
        public OracleDataAdapter HOTL_TIPO_APTO()
        {
            String strSql = "";
            OracleCommand oraSelectCommand;
            OracleCommand oraUpdateCommand;
            OracleCommand oraInsertCommand;
            OracleCommand oraDeleteCommand;
            OracleConnection Cn = ConexaoBanco();

            /*Comando de SELECT*/
            strSql = "select TIPO, descricao, valor  ";
            // The key is the text column tipo, not a numeric codigo, so every command binds it as
            // VarChar.
            strSql = strSql + "from hotl_tipo_apto  ";
            // DBNull for :tipo lists every type; a value such as 'LUX' returns only that type.
            strSql = strSql + "where (:TIPO is null or tipo = :tipo)  ";
            strSql = strSql + "order by tipo";

            oraSelectCommand = new OracleCommand(strSql, Cn);
            oraSelectCommand.CommandType = CommandType.Text;

            oraSelectCommand.Parameters.Add(new OracleParameter(":tipo", OracleType.VarChar, 10));

            /*Comando de UPDATE*/
            strSql = "update hotl_tipo_apto  ";
            strSql = strSql + "set descricao = :descricao,  ";
            strSql = strSql + "valor = :valor  ";
            strSql = strSql + "where tipo = :tipo";

            oraUpdateCommand = new OracleCommand(strSql, Cn);
            oraUpdateCommand.CommandType = CommandType.Text;

            oraUpdateCommand.Parameters.Add(new OracleParameter(":tipo", OracleType.VarChar, 10, "tipo"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            // valor is the price HOTL_PROFORMA_ITENS reads through its join on quarto = tipo, so
            // changing it here changes valor_diaria in later proforma item queries.
            oraUpdateCommand.Parameters.Add(new OracleParameter(":valor", OracleType.Number, 20, "valor"));

            /*Comando de INSERT*/
            strSql = "INSERT INTO hotl_tipo_apto  ";
            strSql = strSql + "(tipo, descricao, valor)  ";
            strSql = strSql + "VALUES (:tipo, :descricao, :valor)";

            oraInsertCommand = new OracleCommand(strSql, Cn);
            oraInsertCommand.CommandType = CommandType.Text;

            oraInsertCommand.Parameters.Add(new OracleParameter(":tipo", OracleType.VarChar, 10, "tipo"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":valor", OracleType.Number, 20, "valor"));

            /*Comando de DELETE*/
            strSql = "DELETE from hotl_tipo_apto  ";
            // Deleting a type removes it from that join, so proforma items whose quarto held this
            // tipo stop appearing in the HOTL_PROFORMA_ITENS select.
            strSql = strSql + "WHERE tipo = :tipo ";

            oraDeleteCommand = new OracleCommand(strSql, Cn);
            oraDeleteCommand.CommandType = CommandType.Text;

            oraDeleteCommand.Parameters.Add(new OracleParameter(":tipo", OracleType.VarChar, 10, "tipo"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = oraSelectCommand;
            adapter.UpdateCommand = oraUpdateCommand;
            adapter.DeleteCommand = oraDeleteCommand;
            adapter.InsertCommand = oraInsertCommand;

            return adapter;
        }

          /*=================================================================
           HOTL_PROFORMA 
          =================================================================*/
        public OracleDataAdapter HOTL_PROFORMA()
        {
            String strSql = "";
            OracleCommand oraSelectCommand;
            OracleCommand oraUpdateCommand;
            OracleCommand oraInsertCommand;
            OracleCommand oraDeleteCommand;
            OracleConnection Cn = ConexaoBanco();

            /*Comando de SELECT*/
            strSql = "select codigo, nome, telefone, data_cadastro, usuario_cadastro, empresa  ";
            // usuario_cadastro and data_cadastro are read back but never updated; the update sets
            // only nome, telefone and empresa.
            strSql = strSql + "from hotl_proforma  ";
            strSql = strSql + "where (:CODIGO is null or codigo = :codigo)  ";
            strSql = strSql + "order by nome";

            oraSelectCommand = new OracleCommand(strSql, Cn);
            oraSelectCommand.CommandType = CommandType.Text;

            oraSelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            /*Comando de UPDATE*/
            strSql = "update hotl_proforma  ";
            strSql = strSql + "set nome = :nome,  ";
            strSql = strSql + "telefone = :telefone,  ";
            strSql = strSql + "empresa = :empresa  ";
            strSql = strSql + "where codigo = :codigo";

            oraUpdateCommand = new OracleCommand(strSql, Cn);
            oraUpdateCommand.CommandType = CommandType.Text;

            oraUpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":telefone", OracleType.VarChar, 100, "telefone"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.VarChar, 100, "empresa"));

            /*Comando de INSERT*/
            strSql = "INSERT INTO hotl_proforma  ";
            strSql = strSql + "(codigo, nome, telefone, data_cadastro, empresa, usuario_cadastro)  ";
            // usuario_cadastro is taken from the row on insert only, so the creating user must be
            // placed in the new row before its first Update.
            strSql = strSql + "values (:codigo, :nome, :telefone, sysdate, :empresa, :usuario_cadastro)";

            oraInsertCommand = new OracleCommand(strSql, Cn);
            oraInsertCommand.CommandType = CommandType.Text;

            oraInsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":telefone", OracleType.VarChar, 100, "telefone"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.VarChar, 100, "empresa"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":usuario_cadastro", OracleType.Number, 10, "usuario_cadastro"));

            /*Comando de DELETE*/
            strSql = "DELETE from hotl_proforma  ";
            strSql = strSql + "WHERE codigo = :CODIGO ";

            oraDeleteCommand = new OracleCommand(strSql, Cn);
            oraDeleteCommand.CommandType = CommandType.Text;

            oraDeleteCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = oraSelectCommand;
            adapter.UpdateCommand = oraUpdateCommand;
            adapter.DeleteCommand = oraDeleteCommand;
            adapter.InsertCommand = oraInsertCommand;

            return adapter;
        }


        /*=================================================================
           HOTL_PROFORMA_ITENS 
          =================================================================*/
        public OracleDataAdapter HOTL_PROFORMA_ITENS()
        {
            String strSql = "";
            OracleCommand oraSelectCommand;
            OracleCommand oraUpdateCommand;
            OracleCommand oraInsertCommand;
            OracleCommand oraDeleteCommand;
            OracleConnection Cn = ConexaoBanco();

            /*Comando de SELECT*/
            strSql = "select a.proforma, a.periodo_inicial, a.periodo_final, a.quarto, a.qtde, ";
            // diarias and valor_total_diarias are returned as 0 for every row because the query
            // does not compute them; valor_diaria is the type's price from hotl_tipo_apto, not a
            // value kept on the item.
            strSql = strSql + " 0 diarias, b.valor valor_diaria, 0 valor_total_diarias";
            strSql = strSql + " from hotl_proforma_itens a, hotl_tipo_apto b";
            // This is an inner join: an item whose quarto matches no tipo is left out of the
            // result.
            strSql = strSql + " where a.quarto = b.tipo ";
            // DBNull for :proforma lists the items of every proforma.
            strSql = strSql + " and (:proforma is null or a.proforma = :proforma)";
            // Items are sorted by room type and then by start of period.
            strSql = strSql + " order by a.quarto, a.periodo_inicial ";

            oraSelectCommand = new OracleCommand(strSql, Cn);
            oraSelectCommand.CommandType = CommandType.Text;

            oraSelectCommand.Parameters.Add(new OracleParameter(":proforma", OracleType.Number, 10));

            /*Comando de UPDATE*/
            strSql = "update hotl_proforma_itens  ";
            strSql = strSql + "set qtde = :qtde,  ";
            strSql = strSql + "periodo_inicial = :periodo_inicial,  ";
            strSql = strSql + "periodo_final = :periodo_final  ";
            // Items are identified by the pair proforma and quarto, so update and delete act on
            // every item with that pair; quarto is therefore absent from the SET list.
            strSql = strSql + "where proforma = :proforma  and quarto = :quarto";

            oraUpdateCommand = new OracleCommand(strSql, Cn);
            oraUpdateCommand.CommandType = CommandType.Text;

            oraUpdateCommand.Parameters.Add(new OracleParameter(":proforma", OracleType.Number, 10, "proforma"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":quarto", OracleType.VarChar, 3, "quarto"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":qtde", OracleType.Number, 10, "qtde"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":periodo_inicial", OracleType.DateTime, 20, "periodo_inicial"));
            oraUpdateCommand.Parameters.Add(new OracleParameter(":periodo_final", OracleType.DateTime, 20, "periodo_final"));


            /*Comando de INSERT*/
            strSql = "INSERT INTO hotl_proforma_itens  ";
            strSql = strSql + "(proforma, quarto, qtde, periodo_inicial, periodo_final)  ";
            // proforma must already hold the parent's code from HOTL_PROFORMA; nothing here fills
            // it, and the select's valor_diaria is not stored on the item.
            strSql = strSql + "values (:proforma, :quarto, :qtde, :periodo_inicial, :periodo_final)";

            oraInsertCommand = new OracleCommand(strSql, Cn);
            oraInsertCommand.CommandType = CommandType.Text;

            oraInsertCommand.Parameters.Add(new OracleParameter(":proforma", OracleType.Number, 10, "proforma"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":quarto", OracleType.VarChar, 3, "quarto"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":qtde", OracleType.Number, 10, "qtde"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":periodo_inicial", OracleType.DateTime, 20, "periodo_inicial"));
            oraInsertCommand.Parameters.Add(new OracleParameter(":periodo_final", OracleType.DateTime, 20, "periodo_final"));


            /*Comando de DELETE*/
            strSql = "DELETE from hotl_proforma_itens  ";
            // Both key parts are needed; deleting a proforma through HOTL_PROFORMA does not remove
            // its items in any code here.
            strSql = strSql + "WHERE proforma = :proforma and quarto = :quarto ";

            oraDeleteCommand = new OracleCommand(strSql, Cn);
            oraDeleteCommand.CommandType = CommandType.Text;

            oraDeleteCommand.Parameters.Add(new OracleParameter(":proforma", OracleType.Number, 10, "proforma"));
            oraDeleteCommand.Parameters.Add(new OracleParameter(":quarto", OracleType.VarChar, 3, "quarto"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = oraSelectCommand;
            adapter.UpdateCommand = oraUpdateCommand;
            adapter.DeleteCommand = oraDeleteCommand;
            adapter.InsertCommand = oraInsertCommand;

            return adapter;
        }
        
        public String ConexaoDireta()
        {
            // Stays empty unless the session row is found, and that empty string is what a failed
            // lookup returns.
            string strConexao = "";
            DataSet DtsSessao = new DataSet();

            DataRow drwQuery = null;
            // The file is read on every call, so each adapter method and each DBRetornaValor call
            // rereads it; a missing or unreadable file makes ReadXml throw, and only the first
            // table loaded is used.
            DtsSessao.ReadXml("c:\\solrotec\\hotel\\sessaodba.xml");
            // Making Nome the primary key lets Rows.Find look the session up by name; setting the
            // key throws if Nome holds duplicate or null values.
            DtsSessao.Tables[0].PrimaryKey = new DataColumn[] {DtsSessao.Tables[0].Columns["Nome"]};
            // Find returns null when no row has Nome equal to sessao, which skips the block below.
            drwQuery = DtsSessao.Tables[0].Rows.Find(this.sessao);
            if (drwQuery != null)
            {
                // The three fields are updated as a side effect before the string is built, so
                // they reflect the last session row found.
                this.DBBanco = drwQuery["APELIDO_TNSNAMES"].ToString();
                this.DBUsuario = drwQuery["USUARIO_BANCO"].ToString();
                this.DBSenha = drwQuery["SENHA_BANCO"].ToString();

                // The data source is a full connect descriptor built from the IP, PORTA and SID
                // columns, so the server is reached without a tnsnames entry; user and password
                // come from USUARIO_BANCO and SENHA_BANCO.
                strConexao = "DATA SOURCE= (DESCRIPTION = (ADDRESS = (PROTOCOL = TCP)(HOST = " + drwQuery["IP"].ToString() + ")(PORT = " + drwQuery["PORTA"].ToString() + ")) (CONNECT_DATA =  (SERVER = DEDICATED) (SERVICE_NAME = " + drwQuery["SID"].ToString() + ")  ) ); " +
                "Persist Security Info=True;User ID=" + drwQuery["USUARIO_BANCO"].ToString() + ";Password=" + this.DBSenha;
            }

            return strConexao;
        }

        public OracleConnection ConexaoBanco()
        {
            // Creates but does not open the connection; when the session lookup fails it receives
            // an empty connection string, and the error appears only when something opens it.
            OracleConnection Cn = new OracleConnection(ConexaoDireta());

            return Cn;
        }
        public String DBRetornaValor(String Strsql)
        {
            // Stays empty for zero rows or an early failure, so the caller sees the same result in
            // both cases.
            string strRetorno = "";
            OracleConnection Cn = new OracleConnection(ConexaoDireta());
            // Strsql runs exactly as given, so it must be a complete query whose first column
            // holds text.
            OracleCommand cmdCommand = new OracleCommand(Strsql);
            cmdCommand.Connection = Cn;
            cmdCommand.CommandType = CommandType.Text;

            try
            {
                Cn.Open();
                OracleDataReader rdrDados = null;
                rdrDados = cmdCommand.ExecuteReader();
                // Every row is read and each overwrites the previous, so the method returns column
                // 0 of the last row: rows 'A' then 'B' give 'B'.
                while (rdrDados.Read())
                {
                    // GetString expects a text value; a number or a null in column 0 throws, and
                    // the catch below then leaves whatever earlier rows stored.
                    strRetorno = rdrDados.GetString(0);
                }
            }
            catch (Exception)
            {
                // The catch swallows every exception, so callers cannot tell a failed query from
                // one that returned no rows.
                cmdCommand.Dispose();
                Cn.Close();
                Cn.Dispose();
            }
            finally
            {
                // The finally block runs after the try and after the catch alike, so these calls
                // run on every path.
                cmdCommand.Dispose();
                Cn.Close();
                Cn.Dispose();
            }

            return strRetorno;
        }
    }
}
