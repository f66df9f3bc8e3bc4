/*
 * Builds OracleDataAdapter objects for three tables: begincliente, beginnivel and begingrupo. Each
 * adapter gets parameterized select, update, insert and delete SQL. Every public method first
 * stores the caller's session on a shared ClasseBelvebex instance and gets a connection from it.
 * It then creates four commands on that one connection and returns a new adapter. A caller sets
 * the select parameters and runs Fill to load a DataTable, then edits it and calls Update. During
 * Update the adapter copies each changed row's mapped columns into the parameters that name them
 * as source columns.
 */
using System;
using System.Linq;
using System.Data.OracleClient;
using System.Data;

namespace SBegin
{
   /// <summary>
   /// Both fields are shared by all three methods, so calls on one instance affect each other: each
   /// call overwrites the stored session and the stored adapter.
   /// </summary>
   public class SBegin
    {
        /// <summary>
        /// Holds the session and supplies connections. Every method overwrites Sessao before asking
        /// for a connection, so the instance carries the session of the most recent call.
        /// </summary>
        private ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Each method replaces this with a new adapter before returning. The initial instance
        /// lasts only until the first call; after that the field refers to the adapter built most
        /// recently.
        /// </summary>
        OracleDataAdapter adapter = new OracleDataAdapter();

       
            /// <summary>
            /// BEGIN
            /// </summary>

                public OracleDataAdapter BEGINCLIENTE(string Sessao)
                {
                    // Variáveis e Instâncias de Procedimentos
                    string strSQL = "";
                    // The session is stored on the shared instance before ConexaoBanco is called,
                    // so the connection request is made with this method's session already in
                    // place.
                    Classe.Sessao = Sessao;

                    OracleCommand cmSelectCommand, cmUpdateCommand, cmInsertCommand, cmDeleteCommand;
                    // All four commands share this one connection. Fill and Update open it if it
                    // is closed when they start and close it again afterwards; otherwise they
                    // leave it as they found it.
                    OracleConnection cn = Classe.ConexaoBanco();

                    // SELECT - Consulta em Tabelas

                strSQL = "select a.codigo, a.nome, a.nivel, a.grupo, " +
                    "rpad(a.nivel,5,' ')||rpad(a.grupo,5,' ') nivelgrupo, a.endereco, a.numero, " +
                    "a.bairro, a.cidade, a.estado, a.cep,  a.fone_celular, a.fone, a.email, " +
                    "a.data_nascimento, a.login_cadastro, a.data_cadastro  " +
                    "from begincliente a  " +
                    "where ((:grupo is null) or (grupo = :grupo))  " +
                    "and ((:nivel is null) or (nivel = :nivel))  " +
                    "order by nome";		

                // Each filter is optional. Binding DBNull to :grupo or :nivel makes the "is null"
                // branch true, so that column does not limit the rows; a number keeps only
                // matching rows. nivelgrupo converts nivel and grupo to text and right-pads or
                // cuts each to five characters. For example, nivel 3 and grupo 12 give '3    12
                // ', ten characters.
                cmSelectCommand = new OracleCommand(strSQL, cn);
                    // CommandType.Text makes the command run the SQL string as written rather than
                    // treat it as a stored procedure name.
                    cmSelectCommand.CommandType = CommandType.Text;

                // Select Parameters
                cmSelectCommand.Parameters.Add(new OracleParameter(":grupo", OracleType.Number, 10));
                // The select parameters have no source column, so no row fills them; the caller
                // assigns their Value before Fill. Each placeholder appears twice in the SQL but
                // is added only once.
                cmSelectCommand.Parameters.Add(new OracleParameter(":nivel", OracleType.Number, 10));

            // UPDATE - Atualização de Dados
            strSQL = "UPDATE begincliente " +
                " set nome = :nome, " +
                " nivel = :nivel, " +
                " grupo = :grupo, " +
                " endereco = :endereco, " +
                " numero = :numero, " +
                " bairro = :bairro, " +
                " cidade = :cidade, " +
                " estado = :estado, " +
                " cep = :cep, " +
                " fone_celular = :fone_celular, " +
                " fone = :fone, " +
                " email = :email, " +
                " data_nascimento = :data_nascimento, " +
                " login_cadastro = :login_cadastro, " +
                " data_cadastro = :data_cadastro " +
                " where codigo = :codigo ";		

                    // Update runs this statement once for each modified DataRow and rewrites every
                    // listed column from that row. The WHERE matches on codigo only.
                    cmUpdateCommand = new OracleCommand(strSQL, cn);
                    cmUpdateCommand.CommandType = CommandType.Text;

                // Update Parameters
                cmUpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
                // The fourth argument is the source column. For modified rows the adapter reads
                // the row's current version, so the codigo compared in the WHERE above is the
                // edited value, not the one Fill loaded.
                cmUpdateCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":nivel", OracleType.Number, 5, "nivel"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":grupo", OracleType.Number, 5, "grupo"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":endereco", OracleType.VarChar, 100, "endereco"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":numero", OracleType.VarChar, 7, "numero"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":bairro", OracleType.VarChar, 50, "bairro"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":cidade", OracleType.VarChar, 100, "cidade"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":estado", OracleType.VarChar, 2, "estado"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":cep", OracleType.VarChar, 9, "cep"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":fone_celular", OracleType.Number, 10, "fone_celular"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":fone", OracleType.Number, 10, "fone"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":email", OracleType.VarChar, 100, "email"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":data_nascimento", OracleType.DateTime, 10, "data_nascimento"));
                // On update, data_cadastro is written back from the row's value. The insert stamps
                // this column with sysdate instead.
                cmUpdateCommand.Parameters.Add(new OracleParameter(":data_cadastro", OracleType.DateTime, 10, "data_cadastro"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":login_cadastro", OracleType.Number, 5, "login_cadastro"));
                // INSERT - Inclusão de Dados
                strSQL = "INSERT INTO begincliente " +
                " (codigo, nome, nivel, grupo, endereco, numero, " +
                " bairro, cidade, estado, cep,  fone_celular, fone, " +
                " email, data_nascimento, login_cadastro, data_cadastro) " +
                " VALUES " +
                " (:codigo, :nome, :nivel, :grupo, :endereco, :numero, " +
                " :bairro, :cidade, :estado, :cep,  :fone_celular, :fone, " +
                " :email, :data_nascimento, :login_cadastro, sysdate) ";		

                    // data_cadastro comes from sysdate in the VALUES list. The insert therefore
                    // binds one parameter fewer than the update, and the stored date comes from
                    // the database clock, not the row.
                    cmInsertCommand = new OracleCommand(strSQL, cn);
                    cmInsertCommand.CommandType = CommandType.Text;

                    // Insert Parameters
                cmInsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
                // codigo is taken from the row, so a new DataRow needs its code set before Update.
                // The SQL does not generate one.
                cmInsertCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":nivel", OracleType.Number, 5, "nivel"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":grupo", OracleType.Number, 5, "grupo"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":endereco", OracleType.VarChar, 100, "endereco"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":numero", OracleType.VarChar, 7, "numero"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":bairro", OracleType.VarChar, 50, "bairro"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":cidade", OracleType.VarChar, 100, "cidade"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":estado", OracleType.VarChar, 2, "estado"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":cep", OracleType.VarChar, 9, "cep"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":fone_celular", OracleType.Number, 10, "fone_celular"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":fone", OracleType.Number, 10, "fone"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":email", OracleType.VarChar, 100, "email"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":data_nascimento", OracleType.DateTime, 10, "data_nascimento"));
                // This is the last bound value. There is no :data_cadastro parameter here, to
                // match the sysdate literal used for that column.
                cmInsertCommand.Parameters.Add(new OracleParameter(":login_cadastro", OracleType.Number, 5, "login_cadastro"));
                // DELETE - Exclusão de Dados
                strSQL = "DELETE from begincliente " +
                " where codigo = :codigo ";		

                    // Removes rows by codigo alone. For a deleted DataRow the adapter takes
                    // parameter values from the original version, because a deleted row has no
                    // current version.
                    cmDeleteCommand = new OracleCommand(strSQL, cn);
                    cmDeleteCommand.CommandType = CommandType.Text;

                    // Delete Parameters
                cmDeleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10, "codigo"));
                    // A fresh adapter replaces the field. Adapters returned by earlier calls keep
                    // their own commands and are not changed by this one.
                    adapter = new OracleDataAdapter();

                    // With all four commands assigned, one Update call can apply added, modified
                    // and deleted rows. Fill uses only the select command.
                    adapter.SelectCommand = cmSelectCommand;
                    adapter.UpdateCommand = cmUpdateCommand;
                    adapter.DeleteCommand = cmDeleteCommand;
                    adapter.InsertCommand = cmInsertCommand;

                    // The caller receives the adapter together with its commands and their shared
                    // connection. The field also references it until the next method call replaces
                    // it.
                    return adapter;
                }

            /// <summary>
            /// BEGINNÍVEL
            /// </summary>

                public OracleDataAdapter BEGINNIVEL(string Sessao)
                {
                    // Variáveis e Instâncias de Procedimentos
                    string strSQL = "";
                    // Overwrites any session left on the shared instance by an earlier call,
                    // before the connection is requested.
                    Classe.Sessao = Sessao;

                    OracleCommand cmSelectCommand, cmUpdateCommand, cmInsertCommand, cmDeleteCommand;
                    // Every command below shares this connection, as in BEGINCLIENTE.
                    OracleConnection cn = Classe.ConexaoBanco();

                    // SELECT - Consulta em Tabelas

                strSQL = "select codigo, descricao, celular, fone, data_nasc, endereco, " +
                    "numero, e_mail  " +
                    "from beginnivel  " +
                    "where ((:codigo is null) or (codigo = :codigo))  " +
                    "order by descricao";		

                // DBNull in :codigo returns the whole table ordered by descricao; a number returns
                // only the rows with that code. The select lists every column the update and
                // insert mappings name, so those columns exist in the DataTable after Fill.
                cmSelectCommand = new OracleCommand(strSQL, cn);
                    cmSelectCommand.CommandType = CommandType.Text;

                // Select Parameters
                cmSelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5));

            // UPDATE - Atualização de Dados
            strSQL = "UPDATE beginnivel " +
                " set descricao = :descricao, " +
                " celular = :celular, " +
                " fone = :fone, " +
                " data_nasc = :data_nasc, " +
                " endereco = :endereco, " +
                " numero = :numero, " +
                " e_mail = :e_mail " +
                " where codigo = :codigo ";		

                    // Matches beginnivel rows by codigo alone, using the row's current value, and
                    // rewrites all seven other selected columns.
                    cmUpdateCommand = new OracleCommand(strSQL, cn);
                    cmUpdateCommand.CommandType = CommandType.Text;

                // Update Parameters
                cmUpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5, "codigo"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":celular", OracleType.Number, 10, "celular"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":fone", OracleType.Number, 10, "fone"));
                // data_nasc is bound as a DateTime taken from the row's column of the same name.
                cmUpdateCommand.Parameters.Add(new OracleParameter(":data_nasc", OracleType.DateTime, 12, "data_nasc"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":endereco", OracleType.VarChar, 100, "endereco"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":numero", OracleType.VarChar, 7, "numero"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":e_mail", OracleType.VarChar, 100, "e_mail"));
                // INSERT - Inclusão de Dados
                strSQL = "INSERT INTO beginnivel " +
                " (codigo, descricao, celular, fone, data_nasc, endereco, " +
                " numero, e_mail) " +
                " VALUES " +
                " (:codigo, :descricao, :celular, :fone, :data_nasc, :endereco, " +
                " :numero, :e_mail) ";		

                    // Unlike the begincliente insert, every inserted column, including codigo,
                    // comes from the row, and no column is stamped by the database.
                    cmInsertCommand = new OracleCommand(strSQL, cn);
                    cmInsertCommand.CommandType = CommandType.Text;

                    // Insert Parameters
                cmInsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5, "codigo"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":celular", OracleType.Number, 10, "celular"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":fone", OracleType.Number, 10, "fone"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":data_nasc", OracleType.DateTime, 12, "data_nasc"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":endereco", OracleType.VarChar, 100, "endereco"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":numero", OracleType.VarChar, 7, "numero"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":e_mail", OracleType.VarChar, 100, "e_mail"));
                // DELETE - Exclusão de Dados
                strSQL = "DELETE from beginnivel " +
                " where codigo = :codigo ";		

                    // Deletes by codigo only. As with the other deletes, the value comes from the
                    // deleted row's original version.
                    cmDeleteCommand = new OracleCommand(strSQL, cn);
                    cmDeleteCommand.CommandType = CommandType.Text;

                    // Delete Parameters
                cmDeleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5, "codigo"));
                    // Replaces the shared field with a new adapter; adapters handed out earlier
                    // are left as they were.
                    adapter = new OracleDataAdapter();

                    adapter.SelectCommand = cmSelectCommand;
                    adapter.UpdateCommand = cmUpdateCommand;
                    adapter.DeleteCommand = cmDeleteCommand;
                    adapter.InsertCommand = cmInsertCommand;

                    // The returned adapter uses the connection that ConexaoBanco gave this call.
                    return adapter;
                }

            /// <summary>
            /// BEGINGRUPO
            /// </summary>

                public OracleDataAdapter BEGINGRUPO(string Sessao)
                {
                    // Variáveis e Instâncias de Procedimentos
                    string strSQL = "";
                    // Stores the session before the connection is requested, in the same order as
                    // the other two methods.
                    Classe.Sessao = Sessao;

                    OracleCommand cmSelectCommand, cmUpdateCommand, cmInsertCommand, cmDeleteCommand;
                    OracleConnection cn = Classe.ConexaoBanco();

                    // SELECT - Consulta em Tabelas

                strSQL = "select nivel, codigo, descricao, celular, fone, data_nasc, endereco, " +
                    "numero, e_mail  " +
                    "from begingrupo  " +
                    "where ((:codigo is null) or (codigo = :codigo))  " +
                    "order by descricao";		

                // Filters on codigo only. When several nivel values share a codigo, all of those
                // rows come back; DBNull returns the whole table.
                cmSelectCommand = new OracleCommand(strSQL, cn);
                    cmSelectCommand.CommandType = CommandType.Text;

                // Select Parameters
                cmSelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5));

            // UPDATE - Atualização de Dados
            strSQL = "UPDATE begingrupo " +
                " set descricao = :descricao, " +
                " celular = :celular, " +
                " fone = :fone, " +
                " data_nasc = :data_nasc, " +
                " endereco = :endereco, " +
                " numero = :numero, " +
                " e_mail = :e_mail " +
                " where codigo = :codigo " +
                " and nivel = :nivel";		

                    // Update and delete both match on codigo and nivel together, so a row is
                    // identified by the pair. nivel is in the WHERE but not in the SET list, so
                    // Update never changes a stored nivel.
                    cmUpdateCommand = new OracleCommand(strSQL, cn);
                    cmUpdateCommand.CommandType = CommandType.Text;

                // Update Parameters
                cmUpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5, "codigo"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
                // nivel is read from the row's current version. If nivel is edited in the
                // DataTable, the WHERE looks for the new pair; when no stored row has that pair,
                // nothing is updated and the adapter raises a DBConcurrencyException for that row.
                cmUpdateCommand.Parameters.Add(new OracleParameter(":nivel", OracleType.Number, 10, "nivel"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":celular", OracleType.Number, 10, "celular"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":fone", OracleType.Number, 10, "fone"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":data_nasc", OracleType.DateTime, 12, "data_nasc"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":endereco", OracleType.VarChar, 100, "endereco"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":numero", OracleType.VarChar, 7, "numero"));
                cmUpdateCommand.Parameters.Add(new OracleParameter(":e_mail", OracleType.VarChar, 100, "e_mail"));
                // INSERT - Inclusão de Dados
                strSQL = "INSERT INTO begingrupo " +
                " (nivel, codigo, descricao, celular, fone, data_nasc, endereco, " +
                " numero, e_mail) " +
                " VALUES " +
                " (:nivel, :codigo, :descricao, :celular, :fone, :data_nasc, :endereco, " +
                " :numero, :e_mail) ";		

                    // nivel comes first in both the column list and the VALUES list. Every value,
                    // including both parts of the key, is taken from the row.
                    cmInsertCommand = new OracleCommand(strSQL, cn);
                    cmInsertCommand.CommandType = CommandType.Text;

                    // Insert Parameters
                cmInsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5, "codigo"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":nivel", OracleType.Number, 10, "nivel"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":celular", OracleType.Number, 10, "celular"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":fone", OracleType.Number, 10, "fone"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":data_nasc", OracleType.DateTime, 12, "data_nasc"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":endereco", OracleType.VarChar, 100, "endereco"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":numero", OracleType.VarChar, 7, "numero"));
                cmInsertCommand.Parameters.Add(new OracleParameter(":e_mail", OracleType.VarChar, 100, "e_mail"));
                // DELETE - Exclusão de Dados
                strSQL = "DELETE from begingrupo " +
                " where codigo = :codigo " +
                " and nivel = :nivel";		

                    // A deleted row supplies codigo and nivel from its original version, so the
                    // pair removed is the pair that was loaded.
                    cmDeleteCommand = new OracleCommand(strSQL, cn);
                    cmDeleteCommand.CommandType = CommandType.Text;

                    // Delete Parameters
                cmDeleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5, "codigo"));
                // This second parameter gives the DELETE's :nivel placeholder a value to bind.
                // Together with codigo above, it limits the delete to one codigo and nivel pair.
                cmDeleteCommand.Parameters.Add(new OracleParameter(":nivel", OracleType.Number, 10, "nivel"));
                    // Replaces the shared field, so it now refers to this begingrupo adapter.
                    adapter = new OracleDataAdapter();

                    adapter.SelectCommand = cmSelectCommand;
                    adapter.UpdateCommand = cmUpdateCommand;
                    adapter.DeleteCommand = cmDeleteCommand;
                    adapter.InsertCommand = cmInsertCommand;

                    // The caller receives the adapter for begingrupo. It shares its connection
                    // only with the commands created in this call.
                    return adapter;
                }
    }
}
