/*
 * Builds ready-to-use OracleDataAdapter objects for four engineering tables: production processes,
 * services per product, machining steps per product, and kit items. Each method stores the session
 * on Classe before asking Classe.ConexaoBanco for a connection. It then attaches one parameterized
 * SELECT, UPDATE, INSERT and DELETE command to that connection. SELECT parameters carry no source
 * column, so the caller must set their values before Fill. The write parameters name source
 * columns, so Update copies values from each added, changed or deleted DataRow. Every method
 * assigns its adapter to the shared adapter field before returning it, so a later call to any of
 * them replaces that field.
 */
using System;
using System.Data;
using System.Data.OracleClient;

namespace SEngenharia
{
    public partial class SEngenharia
    {
        /// <summary>
        /// Returns an adapter over enge_processo_producao keyed by empresa and codigo. The SELECT
        /// can list a whole company's processes or fetch one process, depending on whether :codigo
        /// is null.
        /// </summary>
        public OracleDataAdapter ENGE_PROCESSO_PRODUCAO(string Sessao)
        {
            string cmdText = "";
            // The session is stored first so that it is in place before the connection below is
            // requested; later calls overwrite it for every user of Classe.
            Classe.Sessao = Sessao;

            OracleCommand Select, Update, Delete, Insert;
            OracleConnection conn = Classe.ConexaoBanco();

            #region Select

            Select = null;

            // Chave joins the two keys into one text value, with empresa padded to 3 digits and
            // codigo to 4. For example, empresa 1 and codigo 25 give "001" and "0025", so Chave is
            // "0010025". Oracle lpad also cuts values longer than the width, so empresa 1234 would
            // become "123". Chave is only read; no write command below uses it.
            cmdText = " " +
                        "select lpad(to_char(empresa), 3,'0')||lpad(to_char(CODIGO),4,'0') Chave,  " +
                        "empresa, " +
                        "codigo, " +
                        "descricao, " +
                        "custo, " +
                        "qtde_dias, " +
                        "processo_tecnico, " +
                        "origem_processo, " +
                        "maquina, " +
                        "sequencia,  " +
                        "tempo, " +
                        "setup, " +
                        "situacao, " +
                        "data_inativo, " +
                        "login_que_inativou  from enge_processo_producao  " +
                        "where ((:codigo is null and empresa = :empresa) or (empresa = :empresa and codigo = :codigo))  " +
                        "order by sequencia, descricao";

            Select = new OracleCommand(cmdText, conn);
            Select.CommandType = CommandType.Text;

            // Each placeholder appears twice in the WHERE clause, and a single parameter supplies
            // both uses. Leave :codigo as DBNull to get every row of the company ordered by
            // sequencia and descricao. Give it a value to get that single process.
            Select.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            Select.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
            #endregion

            #region Update

            // Only the non-key columns are set. The WHERE clause compares only empresa and codigo,
            // so the stored row is overwritten with whatever the DataRow holds, regardless of what
            // it held when fetched.
            cmdText = " " +
                        "UPDATE enge_processo_producao  " +
                        "set descricao = :descricao,  " +
                        "custo = :custo,  " +
                        "qtde_dias = :qtde_dias,  " +
                        "processo_tecnico = :processo_tecnico,  " +
                        "origem_processo = :origem_processo,  " +
                        "maquina = :maquina,  " +
                        "sequencia = :sequencia,  " +
                        "tempo = :tempo,  " +
                        "setup = :setup,  " +
                        "situacao = :situacao,  " +
                        "data_inativo = :data_inativo,  " +
                        "login_que_inativou = :login_que_inativou  " +
                        "where empresa = :empresa  " +
                        "and codigo = :codigo ";

            Update = null;
            Update = new OracleCommand(cmdText, conn);
            Update.CommandType = CommandType.Text;

            // Parameters read the row's current values, so editing empresa or codigo in a fetched
            // row makes this WHERE clause look for the new key rather than the stored one.
            Update.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Update.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            Update.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 40, "descricao"));
            Update.Parameters.Add(new OracleParameter(":custo", OracleType.Number, 20, "custo"));
            Update.Parameters.Add(new OracleParameter(":qtde_dias", OracleType.Number, 3, "qtde_dias"));
            Update.Parameters.Add(new OracleParameter(":processo_tecnico", OracleType.VarChar, 40, "processo_tecnico"));
            Update.Parameters.Add(new OracleParameter(":origem_processo", OracleType.VarChar, 1, "origem_processo"));
            Update.Parameters.Add(new OracleParameter(":maquina", OracleType.Number, 5, "maquina"));
            Update.Parameters.Add(new OracleParameter(":sequencia", OracleType.Number, 4, "sequencia"));
            Update.Parameters.Add(new OracleParameter(":tempo", OracleType.Number, 8, "tempo"));
            Update.Parameters.Add(new OracleParameter(":setup", OracleType.VarChar, 1, "setup"));
            Update.Parameters.Add(new OracleParameter(":situacao", OracleType.Number, 1, "situacao"));
            // data_inativo and login_que_inativou are written like any other column, so an
            // inactivation only reaches the database if the caller fills them in the row.
            Update.Parameters.Add(new OracleParameter(":data_inativo", OracleType.DateTime, 20, "data_inativo"));
            Update.Parameters.Add(new OracleParameter(":login_que_inativou", OracleType.Number, 5, "login_que_inativou"));
            #endregion

            #region Insert

            // The INSERT writes all fourteen stored columns, including both keys, so new rows must
            // already carry empresa and codigo; nothing here generates them.
            cmdText = " " +
                        "INSERT INTO enge_processo_producao  " +
                        "(empresa, " +
                        "codigo, descricao, custo, qtde_dias, processo_tecnico, origem_processo, maquina,  " +
                        "sequencia, tempo, setup, situacao, data_inativo, login_que_inativou)  " +
                        "VALUES (:empresa, :codigo, :descricao, :custo, :qtde_dias, :processo_tecnico, :origem_processo, :maquina,  " +
                        ":sequencia, :tempo, :setup, :situacao, :data_inativo, :login_que_inativou) ";

            Insert = null;
            Insert = new OracleCommand(cmdText, conn);
            Insert.CommandType = CommandType.Text;

            // This parameter list matches the one used by Update, so any column added to the table
            // must be added in both places and in the SQL text.
            Insert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Insert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            Insert.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 40, "descricao"));
            Insert.Parameters.Add(new OracleParameter(":custo", OracleType.Number, 20, "custo"));
            Insert.Parameters.Add(new OracleParameter(":qtde_dias", OracleType.Number, 3, "qtde_dias"));
            Insert.Parameters.Add(new OracleParameter(":processo_tecnico", OracleType.VarChar, 40, "processo_tecnico"));
            Insert.Parameters.Add(new OracleParameter(":origem_processo", OracleType.VarChar, 1, "origem_processo"));
            Insert.Parameters.Add(new OracleParameter(":maquina", OracleType.Number, 5, "maquina"));
            Insert.Parameters.Add(new OracleParameter(":sequencia", OracleType.Number, 4, "sequencia"));
            Insert.Parameters.Add(new OracleParameter(":tempo", OracleType.Number, 8, "tempo"));
            Insert.Parameters.Add(new OracleParameter(":setup", OracleType.VarChar, 1, "setup"));
            Insert.Parameters.Add(new OracleParameter(":situacao", OracleType.Number, 1, "situacao"));
            Insert.Parameters.Add(new OracleParameter(":data_inativo", OracleType.DateTime, 20, "data_inativo"));
            Insert.Parameters.Add(new OracleParameter(":login_que_inativou", OracleType.Number, 5, "login_que_inativou"));
            #endregion

            #region Delete

            // Deletes by the full key, so one deleted DataRow removes at most one database row.
            cmdText = " " +
                        "DELETE from enge_processo_producao  " +
                        "where empresa = :empresa  " +
                        "and codigo = :codigo ";

            Delete = null;
            Delete = new OracleCommand(cmdText, conn);
            Delete.CommandType = CommandType.Text;

            Delete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Delete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            #endregion

            // The adapter field is shared by all four methods. The object returned here stays in
            // that field only until the next call to any of them.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Select;
            adapter.UpdateCommand = Update;
            adapter.DeleteCommand = Delete;
            adapter.InsertCommand = Insert;

            return adapter;
        }

        /// <summary>
        /// Returns an adapter over enge_produto_servicos. Its rows are the service lines of one
        /// product, identified by empresa, produto and sequencia.
        /// </summary>
        public OracleDataAdapter ENGE_PRODUTO_SERVICOS(string Sessao)
        {
            string cmdText = "";
            Classe.Sessao = Sessao;

            OracleCommand Select, Update, Delete, Insert;
            OracleConnection conn = Classe.ConexaoBanco();

            #region Select

            Select = null;

            // Both filters are required. A null :empresa or :produto matches nothing under "=", so
            // Fill would return no rows.
            cmdText = " " +
                        "select empresa, " +
                        "produto, " +
                        "servico, " +
                        "fornecedor, " +
                        "qtde, " +
                        "valor_unitario, " +
                        "sequencia  from enge_produto_servicos  " +
                        "where empresa = :empresa " +
                        "and produto = :produto  " +
                        "order by sequencia";

            Select = new OracleCommand(cmdText, conn);
            Select.CommandType = CommandType.Text;

            Select.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            // produto is text (up to 20 characters), while empresa is numeric. This matches the
            // types used by the write commands.
            Select.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20));
            #endregion

            #region Update

            // sequencia is part of the key and is not in the SET list, so moving a line to another
            // position means deleting it and inserting it again.
            cmdText = " " +
                        "UPDATE enge_produto_servicos  " +
                        "set servico = :servico,  " +
                        "qtde = :qtde,  " +
                        "fornecedor = :fornecedor,  " +
                        "valor_unitario = :valor_unitario  " +
                        "where empresa = :empresa  " +
                        "and produto = :produto " +
                        "and sequencia = :sequencia";

            Update = null;
            Update = new OracleCommand(cmdText, conn);
            Update.CommandType = CommandType.Text;

            // These parameters are added in a different order than the placeholders appear in the
            // SQL text. System.Data.OracleClient matches them by name, so the order here does not
            // matter.
            Update.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Update.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Update.Parameters.Add(new OracleParameter(":sequencia", OracleType.Number, 20, "sequencia"));
            Update.Parameters.Add(new OracleParameter(":servico", OracleType.VarChar, 20, "servico"));
            Update.Parameters.Add(new OracleParameter(":qtde", OracleType.Number, 20, "qtde"));
            Update.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 20, "fornecedor"));
            Update.Parameters.Add(new OracleParameter(":valor_unitario", OracleType.Number, 20, "valor_unitario"));
            #endregion

            #region Insert

            // The caller must supply sequencia for each new line. The same empresa, produto and
            // sequencia also drive Update and Delete.
            cmdText = " " +
                        "INSERT INTO enge_produto_servicos  " +
                        "(empresa, produto, servico, qtde, fornecedor, valor_unitario, sequencia)  " +
                        "VALUES (:empresa, :produto, :servico, :qtde, :fornecedor, :valor_unitario, :sequencia) ";

            Insert = null;
            Insert = new OracleCommand(cmdText, conn);
            Insert.CommandType = CommandType.Text;

            Insert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Insert.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Insert.Parameters.Add(new OracleParameter(":sequencia", OracleType.Number, 20, "sequencia"));
            Insert.Parameters.Add(new OracleParameter(":servico", OracleType.VarChar, 20, "servico"));
            Insert.Parameters.Add(new OracleParameter(":qtde", OracleType.Number, 20, "qtde"));
            Insert.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 20, "fornecedor"));
            Insert.Parameters.Add(new OracleParameter(":valor_unitario", OracleType.Number, 20, "valor_unitario"));
            #endregion

            #region Delete

            // The key is the same three columns used by Update, so deleting one service line
            // leaves the product's other lines untouched.
            cmdText = " " +
                        "DELETE from enge_produto_servicos  " +
                        "where empresa = :empresa  " +
                        "and produto = :produto " +
                        "and sequencia = :sequencia";

            Delete = null;
            Delete = new OracleCommand(cmdText, conn);
            Delete.CommandType = CommandType.Text;

            Delete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Delete.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Delete.Parameters.Add(new OracleParameter(":sequencia", OracleType.Number, 20, "sequencia"));
            #endregion

            // As in every method here, the shared adapter field is replaced and returned.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Select;
            adapter.UpdateCommand = Update;
            adapter.DeleteCommand = Delete;
            adapter.InsertCommand = Insert;

            return adapter;
        }

        /// <summary>
        /// Returns an adapter over enge_produto_usinagem, the machining steps of one product. Its
        /// SELECT adds a machine hourly rate and a computed cost that the write commands ignore.
        /// </summary>
        public OracleDataAdapter ENGE_PRODUTO_USINAGEM(string Sessao)
        {
            string cmdText = "";
            Classe.Sessao = Sessao;

            OracleCommand Select, Update, Delete, Insert;
            OracleConnection conn = Classe.ConexaoBanco();

            #region Select

            Select = null;

            // valor_hora reads valor_hora_maquina from enge_maquina for the row's machine. The nvl
            // inside the subquery only turns a null rate into 0; if no machine row exists, the
            // subquery yields null. valor_total uses decode, which treats null as matching null.
            // When horas is null or 0, the rate is multiplied by horas_estimadas; otherwise it is
            // multiplied by horas. For example, with a rate of 50 and horas null, horas_estimadas
            // 3 gives 150. With the same rate and horas 2, the total is 100. A null rate makes
            // valor_total null.
            cmdText = " " +
                        "select empresa, " +
                        "produto, " +
                        "maquina, " +
                        "horas, " +
                        "sequencia, " +
                        "horas_estimadas," +
                        "(select nvl(valor_hora_maquina,0) from enge_maquina " +
                        " where empresa = a.empresa " +
                        " and codigo = a.maquina) valor_hora, " +
                        " decode(horas, null, (select valor_hora_maquina " +
                        "                from enge_maquina " +
                        "                where empresa = a.empresa " +
                        "                and codigo = a.maquina) * nvl(horas_estimadas,0),  " +
                        "         0,    (select valor_hora_maquina " +
                        "                from enge_maquina " +
                        "                where empresa = a.empresa " +
                        "                and codigo = a.maquina) * nvl(horas_estimadas,0), " +
                        "                (select valor_hora_maquina " +
                        "                from enge_maquina " +
                        "                where empresa = a.empresa " +
                        "                and codigo = a.maquina) * nvl(horas,0)) valor_total " +
                        " from enge_produto_usinagem a  " +
                        "where a.empresa = :empresa and a.produto = :produto  " +
                        "order by sequencia";

            Select = new OracleCommand(cmdText, conn);
            Select.CommandType = CommandType.Text;

            // Both parameters must be set before Fill. The query's alias qualifies empresa and
            // produto, so the subqueries' own empresa columns cannot be confused with them.
            Select.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            Select.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20));
            #endregion

            #region Update

            // Only maquina, horas and horas_estimadas can change. valor_hora and valor_total exist
            // only in the SELECT, so edits to them in the DataTable are never saved.
            cmdText = " " +
                        "UPDATE enge_produto_usinagem  " +
                        "set maquina = :maquina,  " +
                        "horas = :horas,  " +
                        "horas_estimadas = :horas_estimadas  " +
                        "where empresa = :empresa  " +
                        "and produto = :produto " +
                        "and sequencia = :sequencia";

            Update = null;
            Update = new OracleCommand(cmdText, conn);
            Update.CommandType = CommandType.Text;

            Update.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Update.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Update.Parameters.Add(new OracleParameter(":sequencia", OracleType.Number, 20, "sequencia"));
            // maquina is bound here as text even though the SELECT compares it with
            // enge_maquina.codigo. Values from the DataRow are passed as given.
            Update.Parameters.Add(new OracleParameter(":maquina", OracleType.VarChar, 20, "maquina"));
            Update.Parameters.Add(new OracleParameter(":horas", OracleType.Number, 20, "horas"));
            Update.Parameters.Add(new OracleParameter(":horas_estimadas", OracleType.Number, 20, "horas_estimadas"));
            #endregion

            #region Insert

            // New steps need empresa, produto and sequencia set by the caller, because sequencia
            // is the key that Update and Delete use.
            cmdText = " " +
                        "INSERT INTO enge_produto_usinagem  " +
                        "(empresa, produto, maquina, horas, sequencia, horas_estimadas)  " +
                        "VALUES (:empresa, :produto, :maquina, :horas, :sequencia, :horas_estimadas) ";

            Insert = null;
            Insert = new OracleCommand(cmdText, conn);
            Insert.CommandType = CommandType.Text;

            Insert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Insert.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Insert.Parameters.Add(new OracleParameter(":sequencia", OracleType.Number, 20, "sequencia"));
            Insert.Parameters.Add(new OracleParameter(":maquina", OracleType.VarChar, 20, "maquina"));
            Insert.Parameters.Add(new OracleParameter(":horas", OracleType.Number, 20, "horas"));
            Insert.Parameters.Add(new OracleParameter(":horas_estimadas", OracleType.Number, 20, "horas_estimadas"));
            #endregion

            #region Delete

            // Deletes one machining step by its full key.
            cmdText = " " +
                        "DELETE from enge_produto_usinagem  " +
                        "where empresa = :empresa  " +
                        "and produto = :produto " +
                        "and sequencia = :sequencia";

            Delete = null;
            Delete = new OracleCommand(cmdText, conn);
            Delete.CommandType = CommandType.Text;

            Delete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Delete.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Delete.Parameters.Add(new OracleParameter(":sequencia", OracleType.Number, 20, "sequencia"));
            #endregion

            // The shared adapter field now holds this machining adapter until the next method
            // call.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Select;
            adapter.UpdateCommand = Update;
            adapter.DeleteCommand = Delete;
            adapter.InsertCommand = Insert;

            return adapter;
        }

        /// <summary>
        /// Returns an adapter over enge_produto_kit. Its rows are the products of one kit,
        /// identified by empresa, filial, codigo_kit and produto.
        /// </summary>
        public OracleDataAdapter ENGE_PRODUTO_kit(string Sessao)
        {
            string cmdText = "";
            Classe.Sessao = Sessao;

            OracleCommand Select, Update, Delete, Insert;
            OracleConnection conn = Classe.ConexaoBanco();

            #region Select

            Select = null;

            // The SELECT filters by company, branch and kit code, so Fill loads every product line
            // of a single kit.
            cmdText = " " +
                        "select empresa, filial, codigo_kit, produto, qtde, valor_item from enge_produto_kit a " +
                        "where a.empresa    = :empresa " +
                        "and a.filial       = :filial " +
                        "and a.codigo_kit   = :codigo_kit " +
                        "order by codigo_kit";

            Select = new OracleCommand(cmdText, conn);
            Select.CommandType = CommandType.Text;

            Select.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            Select.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10));
            // All three filter values must be set before Fill. A null value in any of them makes
            // the filter match nothing.
            Select.Parameters.Add(new OracleParameter(":codigo_kit", OracleType.VarChar, 40));
            #endregion

            #region Update

            // The UPDATE only changes quantity and item value. Swapping the product on a line
            // means deleting the line and inserting it again, because produto is part of the WHERE
            // key.
            cmdText = " " +
                        "UPDATE enge_produto_kit  " +
                        "set qtde = :qtde,  " +
                        "valor_item = :valor_item  " +
                        "where empresa = :empresa  " +
                        "and filial = :filial" +
                        " and produto = :produto " +
                        "and codigo_kit = :codigo_kit";

            Update = null;
            Update = new OracleCommand(cmdText, conn);
            Update.CommandType = CommandType.Text;

            // Each key column maps to the DataRow column of the same name. codigo_kit and produto
            // are sent as text of up to 40 characters.
            Update.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Update.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            Update.Parameters.Add(new OracleParameter(":codigo_kit", OracleType.VarChar, 40, "codigo_kit"));
            Update.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 40, "produto"));
            Update.Parameters.Add(new OracleParameter(":qtde", OracleType.Number, 20, "qtde"));
            Update.Parameters.Add(new OracleParameter(":valor_item", OracleType.Number, 20, "valor_item"));

            // The INSERT takes all six columns straight from the new DataRow, so the kit code and
            // product must already be filled in.
            cmdText = " " +
                        "INSERT INTO enge_produto_kit  " +
                        "(empresa, filial, codigo_kit, produto, qtde, valor_item)  " +
                        "VALUES (:empresa, :filial, :codigo_kit, :produto, :qtde, :valor_item) ";


            Insert = null;
            Insert = new OracleCommand(cmdText, conn);
            Insert.CommandType = CommandType.Text;

            Insert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Insert.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            Insert.Parameters.Add(new OracleParameter(":codigo_kit", OracleType.VarChar, 40, "codigo_kit"));
            Insert.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 40, "produto"));
            Insert.Parameters.Add(new OracleParameter(":qtde", OracleType.Number, 20, "qtde"));
            Insert.Parameters.Add(new OracleParameter(":valor_item", OracleType.Number, 20, "valor_item"));
            #endregion

            #region Delete

            // Deletes one product from one kit. All four key columns must match, so other kits
            // that contain the same product are not affected.
            cmdText = " " +
                        "DELETE from enge_produto_kit  " +
                        "where empresa = :empresa  " +
                        "and filial = :filial" +
                        " and produto = :produto " +
                        "and codigo_kit = :codigo_kit";

            Delete = null;
            Delete = new OracleCommand(cmdText, conn);
            Delete.CommandType = CommandType.Text;

            Delete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Delete.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            Delete.Parameters.Add(new OracleParameter(":codigo_kit", OracleType.VarChar, 40, "codigo_kit"));
            Delete.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 40, "produto"));
            #endregion

            // The last adapter built replaces the shared field. A caller holding an earlier
            // adapter still has its own reference.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Select;
            adapter.UpdateCommand = Update;
            adapter.DeleteCommand = Delete;
            adapter.InsertCommand = Insert;

            // The connection is not opened or closed here. The adapter handles that per operation,
            // based on the state of the connection it was given.
            return adapter;
        }
    }
}
