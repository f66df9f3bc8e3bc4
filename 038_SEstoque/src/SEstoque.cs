/*
 * Builds ready-to-use OracleDataAdapter objects for four stock tables: esto_pilha, esto_operacao,
 * esto_tipo and esto_prateleira. Each method sets the session on the shared helper and takes one
 * connection from it. It then creates select, update, insert and delete commands on that one
 * connection and returns them wired into a new adapter. The caller fills a DataTable through the
 * adapter and later calls Update to send added, changed and deleted rows back, and the bound
 * source columns carry each row's values into the SQL. For esto_pilha and esto_prateleira, the
 * caller must first give values to the select's :empresa and :filial parameters.
 */
using System.Data;
using ClasseBelvebex;
using System.Data.OracleClient;

namespace SEstoque
{
    public class SEstoque
    {
        /// <summary>
        /// Shared helper for all four methods. Every method assigns Sessao before calling
        /// ConexaoBanco, so a new method should keep that order.
        /// </summary>
        private ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Each method puts a fresh adapter here before returning it. The field therefore holds
        /// only the last adapter built, and two calls never share one.
        /// </summary>
        private OracleDataAdapter adapter = new OracleDataAdapter();
        /// <summary>
        /// Returns an adapter over the esto_pilha rows of one empresa and filial, sorted by pilha.
        /// Update and delete locate a row by the triple empresa, filial, pilha.
        /// </summary>
        public OracleDataAdapter ESTO_PILHA(string	Sessao)
        {
            string xSQL = "";
            Classe.Sessao = Sessao;
            OracleCommand selectCMD;
            OracleCommand updateCMD;
            OracleCommand insertCMD;
            OracleCommand deleteCMD;
            // All four commands share this one connection. A DataAdapter opens a closed connection
            // for Fill or Update and closes it again afterwards, so no Open call is made here.
            OracleConnection conn = Classe.ConexaoBanco();
            xSQL = "select a.empresa, a.filial, a.pilha, a.limite_qtde, a.formato, a.grupo, a.liberada, a.descricao, a.prateleira, a.rua " +
     " from esto_pilha a " +
     " where (a.empresa = :empresa and a.filial = :filial) " +
     " order by a.pilha"
    ;

            selectCMD = new OracleCommand(xSQL, conn);
            selectCMD.CommandType = CommandType.Text;
            // These parameters get a type and size but no value and no source column, so Fill
            // cannot bind them by itself. The caller sets them first, for example
            // SelectCommand.Parameters[":empresa"].Value = 1 and [":filial"].Value = 2, which
            // loads only the rows for that pair.
            selectCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number,10));
            selectCMD.Parameters.Add(new OracleParameter(":filial", OracleType.Number,10));

            // The WHERE clause compares only the key columns and not the old values of the others.
            // A changed row is therefore written over whatever is stored, as long as a row with
            // that key still exists.
            xSQL = "UPDATE esto_pilha " +
     " set limite_qtde = :limite_qtde, " +
     " formato = :formato, " +
     " grupo = :grupo, " +
     " liberada = :liberada, " +
     " descricao = :descricao, " +
     " prateleira = :prateleira, " +
     " rua = :rua " +
     " where empresa = :empresa " +
     " and filial = :filial " +
     " and pilha = :pilha"
    ;

            updateCMD = new OracleCommand(xSQL, conn);
            updateCMD.CommandType = CommandType.Text;
            // The fourth argument names the DataTable column whose value feeds the parameter. By
            // default the row's current version is used, so if a user edits empresa, filial or
            // pilha in a loaded row, the UPDATE searches for the new key. It then matches zero
            // rows, and the adapter raises a concurrency error.
            updateCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number,10,"empresa"));
            updateCMD.Parameters.Add(new OracleParameter(":filial", OracleType.Number,10,"filial"));
            // pilha is sized 7 while empresa and filial use 10. The same sizes are repeated in the
            // insert and delete commands, so a change to one should be made in all three.
            updateCMD.Parameters.Add(new OracleParameter(":pilha", OracleType.Number,7,"pilha"));
            updateCMD.Parameters.Add(new OracleParameter(":limite_qtde", OracleType.Number,13,"limite_qtde"));
            updateCMD.Parameters.Add(new OracleParameter(":formato", OracleType.Number,3,"formato"));
            updateCMD.Parameters.Add(new OracleParameter(":grupo", OracleType.VarChar,4,"grupo"));
            updateCMD.Parameters.Add(new OracleParameter(":liberada", OracleType.VarChar,1,"liberada"));
            updateCMD.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar,30,"descricao"));
            updateCMD.Parameters.Add(new OracleParameter(":prateleira", OracleType.VarChar,15,"prateleira"));
            updateCMD.Parameters.Add(new OracleParameter(":rua", OracleType.VarChar,15,"rua"));

            // The insert takes pilha from the row itself and does not generate it. A new DataRow
            // therefore needs empresa, filial and pilha filled in before Update.
            xSQL = "INSERT INTO esto_pilha " +
     " (empresa, filial, pilha, limite_qtde, formato, grupo, liberada, descricao, prateleira, rua) " +
     " VALUES (:empresa, :filial, :pilha, :limite_qtde, :formato, :grupo, :liberada, :descricao, :prateleira, :rua) " 
    ;

            insertCMD = new OracleCommand(xSQL, conn);
            insertCMD.CommandType = CommandType.Text;
            insertCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number,10,"empresa"));
            insertCMD.Parameters.Add(new OracleParameter(":filial", OracleType.Number,10,"filial"));
            insertCMD.Parameters.Add(new OracleParameter(":pilha", OracleType.Number,7,"pilha"));
            insertCMD.Parameters.Add(new OracleParameter(":limite_qtde", OracleType.Number,13,"limite_qtde"));
            insertCMD.Parameters.Add(new OracleParameter(":formato", OracleType.Number,3,"formato"));
            insertCMD.Parameters.Add(new OracleParameter(":grupo", OracleType.VarChar,4,"grupo"));
            insertCMD.Parameters.Add(new OracleParameter(":liberada", OracleType.VarChar,1,"liberada"));
            insertCMD.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar,30,"descricao"));
            insertCMD.Parameters.Add(new OracleParameter(":prateleira", OracleType.VarChar,15,"prateleira"));
            insertCMD.Parameters.Add(new OracleParameter(":rua", OracleType.VarChar,15,"rua"));

            // Deletes by the same key triple as the update, so a removed DataRow must still hold
            // its key values.
            xSQL = "DELETE from esto_pilha " +
     " where empresa = :empresa " +
     " and filial = :filial " +
     " and pilha = :pilha"
    ;

            deleteCMD = new OracleCommand(xSQL, conn);
            deleteCMD.CommandType = CommandType.Text;
            deleteCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number,10,"empresa"));
            deleteCMD.Parameters.Add(new OracleParameter(":filial", OracleType.Number,10,"filial"));
            deleteCMD.Parameters.Add(new OracleParameter(":pilha", OracleType.Number,7,"pilha"));
            // A fresh adapter is built on every call, so commands from an earlier call are not
            // reused.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = selectCMD;
            adapter.UpdateCommand = updateCMD;
            adapter.DeleteCommand = deleteCMD;
            adapter.InsertCommand = insertCMD;
            return(adapter);
            
        }
        /// <summary>
        /// Returns an adapter over the whole esto_operacao table, sorted by codigo. The select
        /// takes no parameters, so Fill can run right away.
        /// </summary>
        public OracleDataAdapter ESTO_OPERACAO(string	Sessao)
        {
            string xSQL = "";
            Classe.Sessao = Sessao;
            OracleCommand selectCMD;
            OracleCommand updateCMD;
            OracleCommand insertCMD;
            OracleCommand deleteCMD;
            OracleConnection conn = Classe.ConexaoBanco();
            xSQL = "select a.codigo, a.nome, a.tipo_movto, a.permitir_movto_usuario " +
     " from esto_operacao a " +
     " order by a.codigo"
    ;

            selectCMD = new OracleCommand(xSQL, conn);
            selectCMD.CommandType = CommandType.Text;

            // Changes nome, tipo_movto and permitir_movto_usuario of the row found by codigo.
            // Editing codigo in a loaded row makes the update match nothing and raise a
            // concurrency error.
            xSQL = "UPDATE esto_operacao " +
     " set nome = :nome, " +
     " tipo_movto = :tipo_movto, " +
     " permitir_movto_usuario = :permitir_movto_usuario " +
     " where codigo = :codigo "
    ;

            updateCMD = new OracleCommand(xSQL, conn);
            updateCMD.CommandType = CommandType.Text;
            // Parameters are matched by name. Adding :codigo first, while it appears last in the
            // SQL, does not change the binding.
            updateCMD.Parameters.Add(new OracleParameter(":codigo", OracleType.Number,10,"codigo"));
            updateCMD.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar,50,"nome"));
            updateCMD.Parameters.Add(new OracleParameter(":tipo_movto", OracleType.VarChar,1,"tipo_movto"));
            updateCMD.Parameters.Add(new OracleParameter(":permitir_movto_usuario", OracleType.VarChar,1,"permitir_movto_usuario"));

            // codigo comes from the row, so a new row needs its own code before Update.
            xSQL = "INSERT INTO esto_operacao " +
     " (codigo, nome, tipo_movto, permitir_movto_usuario) " +
     " VALUES (:codigo, :nome, :tipo_movto, :permitir_movto_usuario) " 
    ;

            insertCMD = new OracleCommand(xSQL, conn);
            insertCMD.CommandType = CommandType.Text;
            insertCMD.Parameters.Add(new OracleParameter(":codigo", OracleType.Number,10,"codigo"));
            insertCMD.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar,50,"nome"));
            insertCMD.Parameters.Add(new OracleParameter(":tipo_movto", OracleType.VarChar,1,"tipo_movto"));
            insertCMD.Parameters.Add(new OracleParameter(":permitir_movto_usuario", OracleType.VarChar,1,"permitir_movto_usuario"));

            // A single-column key: deleting removes at most the one row with that codigo.
            xSQL = "DELETE from esto_operacao " +
     " where codigo = :codigo"
    ;

            deleteCMD = new OracleCommand(xSQL, conn);
            deleteCMD.CommandType = CommandType.Text;
            deleteCMD.Parameters.Add(new OracleParameter(":codigo", OracleType.Number,10,"codigo"));
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = selectCMD;
            adapter.UpdateCommand = updateCMD;
            adapter.DeleteCommand = deleteCMD;
            adapter.InsertCommand = insertCMD;
            return(adapter);
            
        }
        /// <summary>
        /// Same pattern as ESTO_OPERACAO, for esto_tipo, with estoque as key and sort order. The
        /// select has no filter, so every row is loaded.
        /// </summary>
        public OracleDataAdapter ESTO_TIPO(string	Sessao)
        {
            string xSQL = "";
            Classe.Sessao = Sessao;
            OracleCommand selectCMD;
            OracleCommand updateCMD;
            OracleCommand insertCMD;
            OracleCommand deleteCMD;
            OracleConnection conn = Classe.ConexaoBanco();
            xSQL = "select a.estoque, a.nome, a.permite_movto " +
     " from esto_tipo a " +
     " order by a.estoque"
    ;

            selectCMD = new OracleCommand(xSQL, conn);
            selectCMD.CommandType = CommandType.Text;

            // Only nome and permite_movto can change through this adapter. Editing estoque in a
            // row turns the update into a search for a key that may not exist.
            xSQL = "UPDATE esto_tipo " +
     " set nome = :nome, " +
     " permite_movto = :permite_movto " +
     " where estoque = :estoque "
    ;

            updateCMD = new OracleCommand(xSQL, conn);
            updateCMD.CommandType = CommandType.Text;
            updateCMD.Parameters.Add(new OracleParameter(":estoque", OracleType.Number,10,"estoque"));
            updateCMD.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar,50,"nome"));
            updateCMD.Parameters.Add(new OracleParameter(":permite_movto", OracleType.VarChar,1,"permite_movto"));

            // estoque must be set on the new row, because the insert supplies it directly.
            xSQL = "INSERT INTO esto_tipo " +
     " (estoque, nome, permite_movto) " +
     " VALUES (:estoque, :nome, :permite_movto) " 
    ;

            insertCMD = new OracleCommand(xSQL, conn);
            insertCMD.CommandType = CommandType.Text;
            insertCMD.Parameters.Add(new OracleParameter(":estoque", OracleType.Number,10,"estoque"));
            insertCMD.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar,50,"nome"));
            insertCMD.Parameters.Add(new OracleParameter(":permite_movto", OracleType.VarChar,1,"permite_movto"));

            // Deletes by estoque alone.
            xSQL = "DELETE from esto_tipo " +
     " where estoque = :estoque"
    ;

            deleteCMD = new OracleCommand(xSQL, conn);
            deleteCMD.CommandType = CommandType.Text;
            deleteCMD.Parameters.Add(new OracleParameter(":estoque", OracleType.Number,10,"estoque"));
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = selectCMD;
            adapter.UpdateCommand = updateCMD;
            adapter.DeleteCommand = deleteCMD;
            adapter.InsertCommand = insertCMD;
            return(adapter);
            
        }
        /// <summary>
        /// Returns an adapter over the esto_prateleira rows of one empresa and filial, sorted by
        /// descricao and not by key. Like ESTO_PILHA, it needs :empresa and :filial set on the
        /// select before Fill.
        /// </summary>
        public OracleDataAdapter ESTO_PRATELEIRA(string	Sessao)
        {
            string xSQL = "";
            Classe.Sessao = Sessao;
            OracleCommand selectCMD;
            OracleCommand updateCMD;
            OracleCommand insertCMD;
            OracleCommand deleteCMD;
            OracleConnection conn = Classe.ConexaoBanco();
            xSQL = "select a.empresa, a.filial, a.prateleira, a.rua, a.descricao " +
     " from esto_prateleira a " +
     " where (a.empresa = :empresa and a.filial = :filial) " +
     " order by a.descricao"
    ;

            selectCMD = new OracleCommand(xSQL, conn);
            selectCMD.CommandType = CommandType.Text;
            // No source column and no value here. Fill fails to bind these unless the caller sets
            // them, as in ESTO_PILHA.
            selectCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number,10));
            selectCMD.Parameters.Add(new OracleParameter(":filial", OracleType.Number,10));

            // The key is the four columns empresa, filial, prateleira and rua, and only descricao
            // is updated. Renaming a shelf or its rua in a loaded row therefore changes the key
            // the UPDATE looks for, and no row matches.
            xSQL = "UPDATE esto_prateleira " +
     " set descricao = :descricao " +
     " where empresa = :empresa " +
     " and filial = :filial " +
     " and prateleira = :prateleira " +
     " and rua = :rua "
    ;

            updateCMD = new OracleCommand(xSQL, conn);
            updateCMD.CommandType = CommandType.Text;
            updateCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number,10,"empresa"));
            updateCMD.Parameters.Add(new OracleParameter(":filial", OracleType.Number,10,"filial"));
            // prateleira and rua are VarChar keys sized 15, the same sizes esto_pilha uses for its
            // prateleira and rua columns.
            updateCMD.Parameters.Add(new OracleParameter(":prateleira", OracleType.VarChar,15,"prateleira"));
            updateCMD.Parameters.Add(new OracleParameter(":rua", OracleType.VarChar,15,"rua"));
            updateCMD.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar,30,"descricao"));

            // The column list puts descricao before prateleira and rua, while the parameters below
            // are added in another order. Name binding keeps each value in its right column.
            xSQL = "INSERT INTO esto_prateleira " +
     " (empresa, filial, descricao, prateleira, rua) " +
     " VALUES (:empresa, :filial, :descricao, :prateleira, :rua) " 
    ;

            insertCMD = new OracleCommand(xSQL, conn);
            insertCMD.CommandType = CommandType.Text;
            insertCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number,10,"empresa"));
            insertCMD.Parameters.Add(new OracleParameter(":filial", OracleType.Number,10,"filial"));
            insertCMD.Parameters.Add(new OracleParameter(":prateleira", OracleType.VarChar,15,"prateleira"));
            insertCMD.Parameters.Add(new OracleParameter(":rua", OracleType.VarChar,15,"rua"));
            insertCMD.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar,30,"descricao"));

            // Deletes by all four key columns, so the DataRow must keep prateleira and rua as
            // loaded.
            xSQL = "DELETE from esto_prateleira " +
     " where empresa = :empresa " +
     " and filial = :filial " +
     " and prateleira = :prateleira " +
     " and rua = :rua "
    ;

            deleteCMD = new OracleCommand(xSQL, conn);
            deleteCMD.CommandType = CommandType.Text;
            deleteCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number,10,"empresa"));
            deleteCMD.Parameters.Add(new OracleParameter(":filial", OracleType.Number,10,"filial"));
            deleteCMD.Parameters.Add(new OracleParameter(":prateleira", OracleType.VarChar,15,"prateleira"));
            deleteCMD.Parameters.Add(new OracleParameter(":rua", OracleType.VarChar,15,"rua"));
            // The adapter is built and returned in the same way as in the other three methods,
            // with this method's four commands.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = selectCMD;
            adapter.UpdateCommand = updateCMD;
            adapter.DeleteCommand = deleteCMD;
            adapter.InsertCommand = insertCMD;
            return(adapter);
            
        }
    }
}
