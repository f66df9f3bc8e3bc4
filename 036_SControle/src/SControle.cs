/*
 * Builds, for several Oracle tables, an OracleDataAdapter that a caller can use to fill a
 * DataTable and later write its changed rows back. Every method takes the same path: it stores the
 * given session in Classe.Sessao and asks Classe.ConexaoBanco for a connection. It then creates
 * four text commands (select, update, insert, delete) on that one connection, wires them into a
 * new adapter kept in the adapter field, and returns it. Select parameters have no source column,
 * so the caller sets their values before Fill. The other commands read their values from DataRow
 * columns by name when the adapter's Update runs. Each call overwrites Classe.Sessao and the
 * adapter field left by the previous call.
 */
using System;
using ClasseBelvebex;
using System.Data;
using System.Data.OracleClient;

namespace SControle
{
    public partial class SControle
    {
        /// <summary>
        /// Método que instancia uma nova ligação com o banco de dados 
        /// e faz a busca das informações vindas da tabela <strong>USER_FINANCEIRO</strong> do banco.
        /// Este método também faz as tratativas de atualização, inserção e exclusão de registros.
        /// </summary>
        /// <param name="Sessao">Sessão usada para abrir a conexão com o banco.</param> 
        /// <returns>Retonar o OracleDataAdapter com todos os recursos para tratativa de dados.</returns>
        public OracleDataAdapter USER_FINANCEIRO(string Sessao)
        {
            //Código comportado pelo método USER_FINANCEIRO que busca informações na tabela USER_FINANCEIRO.

            string sqlPrincipal = "";

            // Classe.Sessao is written before ConexaoBanco is called, and every method here writes
            // it too, so the session of the latest call is the one left in place.
            Classe.Sessao = Sessao;
            OracleCommand CommandSelect, CommandInsert, CommandUpdate, CommandDelete;
            // One connection serves all four commands. The adapter opens it for Fill or Update
            // when it is closed and closes it again afterwards, so the caller does not have to
            // open it.
            OracleConnection ora = Classe.ConexaoBanco();



            // controle is 1 when credito is 0 and 0 otherwise, so within one date rows with a
            // credit sort before rows without one: credito 50 gives 0, credito 0 gives 1.
            // trunc(data, 'month') turns every date into the first day of its month at midnight,
            // so :DATA must be such a first day; any other day matches no row. A null :LOGIN
            // switches the login filter off and returns every login for that month.
            sqlPrincipal = "select data, descricao, credito, debito, " +
                            " decode(credito, 0, 1,0) controle, codigo, login " +
                            " from user_financeiro " +
                            " where (:LOGIN is null or login = :LOGIN) and trunc(data, 'month') = :DATA order by data, controle";

            CommandSelect = null;
            CommandSelect = new OracleCommand(sqlPrincipal, ora); CommandSelect.CommandType = CommandType.Text;

            // These select parameters have no source column. Set :DATA and :LOGIN on SelectCommand
            // before each Fill, and use DBNull for :LOGIN to list all logins.
            CommandSelect.Parameters.Add(new OracleParameter(":DATA", OracleType.DateTime, 10));
            
            // LOGIN is bound as Int16 here and in the other three commands, so login values must
            // fit between -32768 and 32767.
            CommandSelect.Parameters.Add(new OracleParameter(":LOGIN", OracleType.Int16, 5));
            // The WHERE uses the current login and codigo from the DataRow. Editing either in the
            // grid points the update at another row or at none, and an update that hits no row
            // makes the adapter raise a DBConcurrencyException.
            sqlPrincipal = "UPDATE user_financeiro " +
                            " SET data = :DATA, descricao = :DESCRICAO, credito = :CREDITO, debito = :DEBITO " +
                            " WHERE login = :LOGIN " +
                            " and codigo = :CODIGO ";

            CommandUpdate = null;
            CommandUpdate = new OracleCommand(sqlPrincipal, ora); CommandUpdate.CommandType = CommandType.Text;

            // The fourth argument names the DataTable column that the parameter reads during
            // Update, so it must match a column produced by the select above.
            CommandUpdate.Parameters.Add(new OracleParameter(":DATA", OracleType.DateTime, 10, "DATA"));
            CommandUpdate.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));
            CommandUpdate.Parameters.Add(new OracleParameter(":CREDITO", OracleType.Double, 15, "CREDITO"));
            CommandUpdate.Parameters.Add(new OracleParameter(":DEBITO", OracleType.Double, 15, "DEBITO"));
            CommandUpdate.Parameters.Add(new OracleParameter(":LOGIN", OracleType.Int16, 5, "LOGIN"));
            CommandUpdate.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 15, "CODIGO"));

            // The insert sends no codigo, and nothing here reads the stored codigo back into the
            // DataRow. A newly added row keeps whatever codigo it had in the DataTable until the
            // table is filled again.
            sqlPrincipal = "INSERT INTO user_financeiro " +
                            " (data, descricao, credito, debito, login)" +
                            " VALUES " +
                            " (:DATA, :DESCRICAO, :CREDITO, :DEBITO, :LOGIN)";

            CommandInsert = null;
            CommandInsert = new OracleCommand(sqlPrincipal, ora); CommandInsert.CommandType = CommandType.Text;

            CommandInsert.Parameters.Add(new OracleParameter(":DATA", OracleType.DateTime, 10, "DATA"));
            CommandInsert.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));
            CommandInsert.Parameters.Add(new OracleParameter(":CREDITO", OracleType.Double, 15, "CREDITO"));
            CommandInsert.Parameters.Add(new OracleParameter(":DEBITO", OracleType.Double, 15, "DEBITO"));
            CommandInsert.Parameters.Add(new OracleParameter(":LOGIN", OracleType.Int16, 5, "LOGIN"));

            // For deleted rows the adapter reads the original version of login and codigo, so the
            // key that was fetched is the one matched.
            sqlPrincipal = "DELETE from user_financeiro " +
                            " WHERE login = :LOGIN " +
                            " and codigo = :CODIGO ";

            CommandDelete = null;
            CommandDelete = new OracleCommand(sqlPrincipal, ora); CommandDelete.CommandType = CommandType.Text;

            CommandDelete.Parameters.Add(new OracleParameter(":LOGIN", OracleType.Int16, 5, "LOGIN"));
            CommandDelete.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            // The new adapter replaces the one held in the adapter field. An adapter returned by
            // an earlier call keeps its own commands and connection.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = CommandSelect;
            adapter.UpdateCommand = CommandUpdate;
            adapter.DeleteCommand = CommandDelete;
            adapter.InsertCommand = CommandInsert;

            return adapter;
        }


        /// <summary>
        /// Método que instancia uma nova ligação com o banco de dados 
        /// e faz a busca das informações vindas da tabela <strong>SIST_RUAS</strong> do banco.
        /// Este método também faz as tratativas de atualização, inserção e exclusão de registros.
        /// </summary>
        /// <param name="Sessao">Sessão usada para abrir a conexão com o banco.</param> 
        /// <returns>Retonar o OracleDataAdapter com todos os recursos para tratativa de dados.</returns>
        public OracleDataAdapter SIST_RUAS(string Sessao)
        {
            //Código comportado pelo método SIST_RUAS que busca informações na tabela SIST_RUAS.

            string sqlPrincipal = "";

            // As in USER_FINANCEIRO, the session is stored on Classe before the connection is
            // requested.
            Classe.Sessao = Sessao;
            OracleCommand CommandSelect, CommandInsert, CommandUpdate, CommandDelete;
            OracleConnection ora = Classe.ConexaoBanco();



            // A null :codigo lists every street ordered by descricao. A value such as 7 returns
            // only the row whose codigo is 7.
            sqlPrincipal = "select codigo, descricao " +
                            " from sist_ruas " +
                            " where (:CODIGO is null or codigo = :codigo) " +
                            " order by descricao";

            CommandSelect = null;
            CommandSelect = new OracleCommand(sqlPrincipal, ora); CommandSelect.CommandType = CommandType.Text;

            // codigo is bound as Int16 in all four commands, so codes above 32767 cannot be
            // passed.
            CommandSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Int16, 10));
            // Only descricao is changed. The row is found by the current codigo, so editing codigo
            // in the grid points the update at another row or at none.
            sqlPrincipal = "update sist_ruas set descricao = :descricao where codigo = :codigo";

            CommandUpdate = null;
            CommandUpdate = new OracleCommand(sqlPrincipal, ora); CommandUpdate.CommandType = CommandType.Text;

            CommandUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Int16, 10, "codigo"));
            CommandUpdate.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));

            // Unlike USER_FINANCEIRO, this insert writes codigo from the DataRow, so the caller
            // must fill it before Update.
            sqlPrincipal = "INSERT INTO sist_ruas " +
                            " (codigo, descricao)" +
                            " VALUES " +
                            " (:codigo, :DESCRICAO)";

            CommandInsert = null;
            CommandInsert = new OracleCommand(sqlPrincipal, ora); CommandInsert.CommandType = CommandType.Text;

            CommandInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Int16, 10, "codigo"));
            CommandInsert.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));

            // Deleted rows are matched by their original codigo, the value that was fetched.
            sqlPrincipal = "DELETE from sist_ruas  WHERE codigo = :CODIGO ";

            CommandDelete = null;
            CommandDelete = new OracleCommand(sqlPrincipal, ora); CommandDelete.CommandType = CommandType.Text;

            CommandDelete.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Int16, 10, "CODIGO"));

            // The returned adapter replaces the field's previous value; Fill needs :codigo set, or
            // set to DBNull, beforehand.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = CommandSelect;
            adapter.UpdateCommand = CommandUpdate;
            adapter.DeleteCommand = CommandDelete;
            adapter.InsertCommand = CommandInsert;

            return adapter;
        }


        /// <summary>
        /// Método que instancia uma nova ligação com o banco de dados 
        /// e faz a busca das informações vindas da tabela <strong>SIST_BAIRRO</strong> do banco.
        /// Este método também faz as tratativas de atualização, inserção e exclusão de registros.
        /// </summary>
        /// <param name="Sessao">Sessão usada para abrir a conexão com o banco.</param> 
        /// <returns>Retonar o OracleDataAdapter com todos os recursos para tratativa de dados.</returns>
        public OracleDataAdapter SIST_BAIRRO(string Sessao)
        {
            //Código comportado pelo método SIST_BAIRRO que busca informações na tabela SIST_BAIRRO.

            string sqlPrincipal = "";

            Classe.Sessao = Sessao;
            OracleCommand CommandSelect, CommandInsert, CommandUpdate, CommandDelete;
            OracleConnection ora = Classe.ConexaoBanco();



            // Same query shape as SIST_RUAS on sist_bairro: a null :codigo lists all
            // neighbourhoods ordered by descricao, and a given value returns only that code.
            sqlPrincipal = "select codigo, descricao " +
                            " from sist_bairro " +
                            " where (:CODIGO is null or codigo = :codigo) " +
                            " order by descricao";

            CommandSelect = null;
            CommandSelect = new OracleCommand(sqlPrincipal, ora); CommandSelect.CommandType = CommandType.Text;

            // Int16 binding limits codigo to -32768 through 32767 in every command of this
            // adapter.
            CommandSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Int16, 10));
            // Only descricao is written. codigo is the key in its current version, so it is not
            // meant to be edited through this adapter.
            sqlPrincipal = "update sist_bairro set descricao = :descricao where codigo = :codigo";

            CommandUpdate = null;
            CommandUpdate = new OracleCommand(sqlPrincipal, ora); CommandUpdate.CommandType = CommandType.Text;

            CommandUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Int16, 10, "codigo"));
            CommandUpdate.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));

            // codigo comes from the DataRow, so a new row needs its code filled in before Update.
            sqlPrincipal = "INSERT INTO sist_bairro " +
                            " (codigo, descricao)" +
                            " VALUES " +
                            " (:codigo, :DESCRICAO)";

            CommandInsert = null;
            CommandInsert = new OracleCommand(sqlPrincipal, ora); CommandInsert.CommandType = CommandType.Text;

            CommandInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Int16, 10, "codigo"));
            CommandInsert.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));

            // On delete the adapter reads the original codigo, so a row edited and then deleted is
            // still matched by its fetched code.
            sqlPrincipal = "DELETE from sist_bairro  WHERE codigo = :CODIGO ";

            CommandDelete = null;
            CommandDelete = new OracleCommand(sqlPrincipal, ora); CommandDelete.CommandType = CommandType.Text;

            CommandDelete.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Int16, 10, "CODIGO"));

            // Wiring the four commands into a fresh adapter; the caller fills and saves through
            // the returned object.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = CommandSelect;
            adapter.UpdateCommand = CommandUpdate;
            adapter.DeleteCommand = CommandDelete;
            adapter.InsertCommand = CommandInsert;

            return adapter;
        }


        /// <summary>
        /// Método que instancia uma nova ligação com o banco de dados 
        /// e faz a busca das informações vindas da tabela <strong>SIST_PAIS</strong> do banco.
        /// Este método também faz as tratativas de atualização, inserção e exclusão de registros.
        /// </summary>
        /// <param name="Sessao">Sessão usada para abrir a conexão com o banco.</param> 
        /// <returns>Retonar o OracleDataAdapter com todos os recursos para tratativa de dados.</returns>
        public OracleDataAdapter SIST_PAIS(string Sessao)
        {
            //Código comportado pelo método SIST_PAIS que busca informações na tabela SIST_PAIS.

            string sqlPrincipal = "";

            Classe.Sessao = Sessao;
            OracleCommand CommandSelect, CommandInsert, CommandUpdate, CommandDelete;
            OracleConnection ora = Classe.ConexaoBanco();



            // Besides codigo and descricao, sigla and codigo_siscomex are fetched. A null :codigo
            // returns every country ordered by descricao.
            sqlPrincipal = "select codigo, sigla, codigo_siscomex, descricao " +
                            " from sist_pais " +
                            " where (:CODIGO is null or codigo = :codigo) " +
                            " order by descricao";

            CommandSelect = null;
            CommandSelect = new OracleCommand(sqlPrincipal, ora); CommandSelect.CommandType = CommandType.Text;

            CommandSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Int16, 10));
            // sigla and codigo_siscomex are saved together with descricao. codigo stays the key,
            // read from the row's current version.
            sqlPrincipal = "update sist_pais set descricao = :descricao, " +
                            " sigla = :sigla, " +
                            " codigo_siscomex = :codigo_siscomex " +
                            " where codigo = :codigo";

            CommandUpdate = null;
            CommandUpdate = new OracleCommand(sqlPrincipal, ora); CommandUpdate.CommandType = CommandType.Text;

            // The update has four parameters, one for each name in its SQL, each reading the
            // DataRow column of the same name.
            CommandUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Int16, 10, "codigo"));
            CommandUpdate.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));
            CommandUpdate.Parameters.Add(new OracleParameter(":SIGLA", OracleType.VarChar, 2, "SIGLA"));
            CommandUpdate.Parameters.Add(new OracleParameter(":CODIGO_SISCOMEX", OracleType.Number, 5, "CODIGO_SISCOMEX"));

            // All four selected columns are inserted, including codigo, so the caller supplies the
            // code of a new country.
            sqlPrincipal = "INSERT INTO sist_pais " +
                            " (codigo, descricao, sigla, CODIGO_SISCOMEX)" +
                            " VALUES " +
                            " (:codigo, :DESCRICAO, :SIGLA, :CODIGO_SISCOMEX)";

            CommandInsert = null;
            CommandInsert = new OracleCommand(sqlPrincipal, ora); CommandInsert.CommandType = CommandType.Text;

            CommandInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Int16, 10, "codigo"));
            CommandInsert.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));
            CommandInsert.Parameters.Add(new OracleParameter(":SIGLA", OracleType.VarChar, 2, "SIGLA"));
            CommandInsert.Parameters.Add(new OracleParameter(":CODIGO_SISCOMEX", OracleType.Number, 5, "CODIGO_SISCOMEX"));

            // For deleted rows the original codigo is used as the key.
            sqlPrincipal = "DELETE from sist_pais  WHERE codigo = :CODIGO ";

            CommandDelete = null;
            CommandDelete = new OracleCommand(sqlPrincipal, ora); CommandDelete.CommandType = CommandType.Text;

            CommandDelete.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Int16, 10, "CODIGO"));

            // As in the other methods, the new adapter is stored in the field and returned.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = CommandSelect;
            adapter.UpdateCommand = CommandUpdate;
            adapter.DeleteCommand = CommandDelete;
            adapter.InsertCommand = CommandInsert;

            return adapter;
        }



        /// <summary>
        /// Método que instancia uma nova ligação com o banco de dados 
        /// e faz a busca das informações vindas da tabela <strong>SIST_ESTADO_CFOP</strong> do banco.
        /// Este método também faz as tratativas de atualização, inserção e exclusão de registros.
        /// </summary>
        /// <param name="Sessao">Sessão usada para abrir a conexão com o banco.</param> 
        /// <returns>Retonar o OracleDataAdapter com todos os recursos para tratativa de dados.</returns>
        public OracleDataAdapter SIST_ESTADO_CFOP(string Sessao)
        {
            //Código comportado pelo método SIST_ESTADO_CFOP que busca informações na tabela SIST_ESTADO_CFOP.

            string sqlPrincipal = "";

            // Session and connection are set up the same way as in the other methods.
            Classe.Sessao = Sessao;
            OracleCommand CommandSelect, CommandInsert, CommandUpdate, CommandDelete;
            OracleConnection ora = Classe.ConexaoBanco();



            // The three *_original columns repeat cfop, cfop_seq and tipo_saida as they were
            // fetched. The update below finds the row through the original version of the plain
            // columns instead. Edit the plain columns in the grid, not the
            // *_original ones.
            sqlPrincipal = "select empresa, " +
                            "estado, " +
                            "tipo_saida, " +
                            "cfop, " +
                            "cfop_seq, " +
                            "filial, " +
                            " cfop cfop_original, " +
                            "cfop_seq cfop_seq_original, " +
                            "tipo_saida tipo_saida_original " +
                            " from sist_estado_cfop " +
                            " where empresa = :empresa and filial = :filial " +
                            " order by cfop";

            CommandSelect = null;
            CommandSelect = new OracleCommand(sqlPrincipal, ora); CommandSelect.CommandType = CommandType.Text;

            // Both :empresa and :filial must be set before Fill. There is no null branch, so a
            // null value matches no row, because = null is never true in SQL.
            CommandSelect.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 5));
            CommandSelect.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 5));
            // Example: a row fetched with cfop 100 and edited to 200 runs SET cfop = 200 with
            // WHERE cfop = 100, which lets the key columns change. estado is matched with its
            // current value, so editing estado leaves the update with no matching row and raises a
            // DBConcurrencyException.
            sqlPrincipal = "update sist_estado_cfop set " +
                            "cfop = :cfop, " +
                            "cfop_seq = :cfop_seq, " +
                            "tipo_saida = :tipo_saida " +
                            " where empresa = :empresa " +
                            " and filial = :filial " +
                            " and estado = :estado " +
                            " and cfop = :Cfop_original " +
                            " and cfop_seq = :cfop_seq_original " +
                            " and tipo_saida = :tipo_saida_original";

            CommandUpdate = null;
            CommandUpdate = new OracleCommand(sqlPrincipal, ora); CommandUpdate.CommandType = CommandType.Text;

            // Each parameter reads the DataRow column named as its source column. The three
            // *_original parameters read the original version of cfop, cfop_seq and tipo_saida.
            CommandUpdate.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "Empresa"));
            CommandUpdate.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "Filial"));
            // estado keeps the default current version, unlike the three parameters below that
            // read the original version.
            CommandUpdate.Parameters.Add(new OracleParameter(":estado", OracleType.Number, 4, "Estado"));
            CommandUpdate.Parameters.Add(new OracleParameter(":cfop", OracleType.Number, 5, "Cfop"));
            CommandUpdate.Parameters.Add(new OracleParameter(":cfop_seq", OracleType.Number, 2, "Cfop_seq"));
            CommandUpdate.Parameters.Add(new OracleParameter(":Tipo_saida", OracleType.Number, 3, "Tipo_saida"));
            // SourceVersion is set on the parameter that Add returns. Without it these three would
            // read the edited values, and the WHERE would look for the new cfop instead of the
            // stored one.
            CommandUpdate.Parameters.Add(new OracleParameter(":cfop_original", OracleType.Number, 5, "Cfop")).SourceVersion = DataRowVersion.Original;
            CommandUpdate.Parameters.Add(new OracleParameter(":cfop_seq_original", OracleType.Number, 2, "Cfop_seq")).SourceVersion = DataRowVersion.Original;
            CommandUpdate.Parameters.Add(new OracleParameter(":Tipo_saida_original", OracleType.Number, 3, "Tipo_saida")).SourceVersion = DataRowVersion.Original;

            // The insert takes all six table columns from the DataRow. The *_original columns of
            // the select are not sent.
            sqlPrincipal = "INSERT INTO sist_estado_cfop " +
                            " (empresa, filial, estado, tipo_saida, cfop, cfop_seq)" +
                            " VALUES " +
                            " (:empresa, :filial, :estado, :tipo_saida, :cfop, :cfop_seq)";

            CommandInsert = null;
            CommandInsert = new OracleCommand(sqlPrincipal, ora); CommandInsert.CommandType = CommandType.Text;

            // The insert parameters read only current values, since an added row has no original
            // version.
            CommandInsert.Parameters.Add(new OracleParameter(":Empresa", OracleType.Number, 10, "Empresa"));
            CommandInsert.Parameters.Add(new OracleParameter(":Filial", OracleType.Number, 10, "Filial"));
            CommandInsert.Parameters.Add(new OracleParameter(":Estado", OracleType.Number, 4, "Estado"));
            CommandInsert.Parameters.Add(new OracleParameter(":Cfop", OracleType.Number, 5, "Cfop"));
            CommandInsert.Parameters.Add(new OracleParameter(":Cfop_seq", OracleType.Number, 2, "Cfop_seq"));
            CommandInsert.Parameters.Add(new OracleParameter(":Tipo_saida", OracleType.Number, 3, "Tipo_saida"));

            // The delete also filters on tipo_saida, so only the row with the same empresa,
            // filial, estado, cfop, cfop_seq and tipo_saida is removed.
            sqlPrincipal = "DELETE from sist_estado_cfop " +
                            " WHERE empresa = :empresa " +
                            " and filial = :filial " +
                            " and estado = :estado " +
                            " and cfop = :cfop " +
                            " and cfop_seq = :cfop_seq " +
                            " and tipo_saida = :tipo_saida ";

            CommandDelete = null;
            CommandDelete = new OracleCommand(sqlPrincipal, ora); CommandDelete.CommandType = CommandType.Text;

            // For deleted rows the adapter reads the original values, so a row that was edited and
            // then deleted is matched by what was fetched.
            CommandDelete.Parameters.Add(new OracleParameter(":Empresa", OracleType.Number, 10, "Empresa"));
            CommandDelete.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "Filial"));
            CommandDelete.Parameters.Add(new OracleParameter(":Estado", OracleType.Number, 4, "Estado"));
            CommandDelete.Parameters.Add(new OracleParameter(":Cfop", OracleType.Number, 5, "Cfop"));
            CommandDelete.Parameters.Add(new OracleParameter(":Cfop_seq", OracleType.Number, 2, "Cfop_seq"));
            CommandDelete.Parameters.Add(new OracleParameter(":Tipo_saida", OracleType.Number, 3, "Tipo_saida"));

            // The returned adapter needs :empresa and :filial set on its SelectCommand before
            // Fill.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = CommandSelect;
            adapter.UpdateCommand = CommandUpdate;
            adapter.DeleteCommand = CommandDelete;
            adapter.InsertCommand = CommandInsert;

            return adapter;
        }


        /// <summary>
        /// Método que instancia uma nova ligação com o banco de dados 
        /// e faz a busca das informações vindas da tabela <strong>SIST_CIDADE</strong> do banco.
        /// Este método também faz as tratativas de atualização, inserção e exclusão de registros.
        /// </summary>
        /// <param name="Sessao">Sessão usada para abrir a conexão com o banco.</param> 
        /// <returns>Retonar o OracleDataAdapter com todos os recursos para tratativa de dados.</returns>
        public OracleDataAdapter SIST_CIDADE(string Sessao)
        {
            //Código comportado pelo método SIST_CIDADE que busca informações na tabela SIST_CIDADE.

            string sqlPrincipal = "";

            // The same session-then-connection order as the other methods.
            Classe.Sessao = Sessao;
            OracleCommand CommandSelect, CommandInsert, CommandUpdate, CommandDelete;
            OracleConnection ora = Classe.ConexaoBanco();



            // Seventeen columns are fetched. The update sets every one of them except codigo, so
            // any of them edited in the grid is saved.
            sqlPrincipal = "select codigo, descricao, estado, ibge, codigo_dipj, regiao, " +
                            "num_lojas, previsao_venda, ddd, pib, pop_urbana, pop_rural, latitude, longitude, area, " +
                            "altitude, ano_criacao " +
                            " from sist_cidade " +
                            " where (:CODIGO is null or codigo = :codigo) " +
                            " order by descricao";

            CommandSelect = null;
            CommandSelect = new OracleCommand(sqlPrincipal, ora); CommandSelect.CommandType = CommandType.Text;

            // Unlike the other lookup tables, codigo is bound as Number here, so codes are not
            // limited to the Int16 range.
            CommandSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
            // The row is found by the current codigo. Changing codigo in the grid points the
            // update at another row or at none.
            sqlPrincipal = "update sist_cidade set " +
                            " descricao = :descricao, " +
                            " estado = :estado, " +
                            " ddd = :ddd, " +
                            " pib = :pib, " +
                            " pop_urbana = :pop_urbana, " +
                            " pop_rural = :pop_rural, " +
                            " num_lojas = :num_lojas, " +
                            " previsao_venda = :previsao_venda, " +
                            " latitude = :latitude, " +
                            " longitude = :longitude, " +
                            " altitude = :altitude, " +
                            " area = :area, " +
                            " ano_criacao = :ano_criacao, " +
                            " ibge = :ibge, " +
                            " regiao = :regiao, " +
                            " codigo_dipj = :codigo_dipj " +
                            " where codigo = :codigo";

            CommandUpdate = null;
            CommandUpdate = new OracleCommand(sqlPrincipal, ora); CommandUpdate.CommandType = CommandType.Text;

            // Sixteen SET columns plus the key gives seventeen parameters, one for each name in
            // the SQL.
            CommandUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            CommandUpdate.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));
            CommandUpdate.Parameters.Add(new OracleParameter(":ESTADO", OracleType.Number, 4, "ESTADO"));
            CommandUpdate.Parameters.Add(new OracleParameter(":DDD", OracleType.Number, 3, "DDD"));
            CommandUpdate.Parameters.Add(new OracleParameter(":PIB", OracleType.Double, 10, "PIB"));
            CommandUpdate.Parameters.Add(new OracleParameter(":POP_URBANA", OracleType.Number, 10, "POP_URBANA"));
            CommandUpdate.Parameters.Add(new OracleParameter(":POP_RURAL", OracleType.Number, 7, "POP_RURAL"));
            CommandUpdate.Parameters.Add(new OracleParameter(":NUM_LOJAS", OracleType.Number, 4, "NUM_LOJAS"));
            CommandUpdate.Parameters.Add(new OracleParameter(":PREVISAO_VENDA", OracleType.Double, 14, "PREVISAO_VENDA"));
            // latitude, longitude, altitude and area are bound as VarChar rather than as numbers,
            // and regiao is text too.
            CommandUpdate.Parameters.Add(new OracleParameter(":LATITUDE", OracleType.VarChar, 10, "LATITUDE"));
            CommandUpdate.Parameters.Add(new OracleParameter(":LONGITUDE", OracleType.VarChar, 10, "LONGITUDE"));
            CommandUpdate.Parameters.Add(new OracleParameter(":ALTITUDE", OracleType.VarChar, 10, "ALTITUDE"));
            CommandUpdate.Parameters.Add(new OracleParameter(":AREA", OracleType.VarChar, 12, "AREA"));
            CommandUpdate.Parameters.Add(new OracleParameter(":ANO_CRIACAO", OracleType.Number, 4, "ANO_CRIACAO"));
            CommandUpdate.Parameters.Add(new OracleParameter(":IBGE", OracleType.Number, 7, "IBGE"));
            CommandUpdate.Parameters.Add(new OracleParameter(":REGIAO", OracleType.VarChar, 10, "REGIAO"));
            CommandUpdate.Parameters.Add(new OracleParameter(":CODIGO_DIPJ", OracleType.Number, 4, "CODIGO_DIPJ"));

            // All seventeen selected columns are inserted, codigo included, so a new city needs
            // its code filled in the DataRow.
            sqlPrincipal = "INSERT INTO sist_cidade " +
                            " (codigo, descricao, estado, " +
                            "ddd, pib, pop_urbana, " +
                            " pop_rural, num_lojas, previsao_venda, latitude, longitude, altitude, " +
                            " area, ano_criacao, ibge, regiao, codigo_dipj)" +
                            " VALUES " +
                            " (:codigo, :DESCRICAO, :estado, :ddd, :pib, :pop_urbana, " +
                            " :pop_rural, :num_lojas, :previsao_venda, :latitude, :longitude, :altitude, " +
                            " :area, :ano_criacao, :ibge, :regiao, :codigo_dipj)";

            CommandInsert = null;
            CommandInsert = new OracleCommand(sqlPrincipal, ora); CommandInsert.CommandType = CommandType.Text;

            // The insert parameters mirror the update's, with the same types and source columns.
            CommandInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            CommandInsert.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));
            CommandInsert.Parameters.Add(new OracleParameter(":ESTADO", OracleType.Number, 4, "ESTADO"));
            CommandInsert.Parameters.Add(new OracleParameter(":DDD", OracleType.Number, 3, "DDD"));
            CommandInsert.Parameters.Add(new OracleParameter(":PIB", OracleType.Double, 10, "PIB"));
            CommandInsert.Parameters.Add(new OracleParameter(":POP_URBANA", OracleType.Number, 10, "POP_URBANA"));
            CommandInsert.Parameters.Add(new OracleParameter(":POP_RURAL", OracleType.Number, 7, "POP_RURAL"));
            CommandInsert.Parameters.Add(new OracleParameter(":NUM_LOJAS", OracleType.Number, 4, "NUM_LOJAS"));
            CommandInsert.Parameters.Add(new OracleParameter(":PREVISAO_VENDA", OracleType.Double, 14, "PREVISAO_VENDA"));
            CommandInsert.Parameters.Add(new OracleParameter(":LATITUDE", OracleType.VarChar, 10, "LATITUDE"));
            CommandInsert.Parameters.Add(new OracleParameter(":LONGITUDE", OracleType.VarChar, 10, "LONGITUDE"));
            CommandInsert.Parameters.Add(new OracleParameter(":ALTITUDE", OracleType.VarChar, 10, "ALTITUDE"));
            CommandInsert.Parameters.Add(new OracleParameter(":AREA", OracleType.VarChar, 12, "AREA"));
            CommandInsert.Parameters.Add(new OracleParameter(":ANO_CRIACAO", OracleType.Number, 4, "ANO_CRIACAO"));
            CommandInsert.Parameters.Add(new OracleParameter(":IBGE", OracleType.Number, 7, "IBGE"));
            CommandInsert.Parameters.Add(new OracleParameter(":REGIAO", OracleType.VarChar, 10, "REGIAO"));
            CommandInsert.Parameters.Add(new OracleParameter(":CODIGO_DIPJ", OracleType.Number, 4, "CODIGO_DIPJ"));

            // On delete the adapter reads the original codigo of the row.
            sqlPrincipal = "DELETE from sist_cidade  WHERE codigo = :CODIGO ";

            CommandDelete = null;
            CommandDelete = new OracleCommand(sqlPrincipal, ora); CommandDelete.CommandType = CommandType.Text;

            CommandDelete.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            // The new adapter replaces the field's previous value and is returned. Set :codigo, or
            // DBNull to list all cities, before Fill.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = CommandSelect;
            adapter.UpdateCommand = CommandUpdate;
            adapter.DeleteCommand = CommandDelete;
            adapter.InsertCommand = CommandInsert;

            return adapter;
        }

    }
}
