/*
 * Builds Oracle data adapters over client-related tables, one public method per table or query,
 * each returning an OracleDataAdapter that a caller uses to Fill a DataTable and, for the editable
 * ones, to write changes back with Update. Every method first stores the given session on the
 * shared Classe object and then asks it for a connection, which all of that adapter's commands
 * share. Each select takes a filter parameter that returns every row when bound to a null value.
 * The insert, update and delete commands read their values from DataRow columns through
 * source-column mappings. Two methods build read-only adapters with no write commands, and every
 * method overwrites the shared adapter field, so that field holds whichever adapter was built
 * last.
 */
using System;
using System.Linq;
using System.Data;
using System.Data.OracleClient;
using System.Data.SqlClient;
using Belvebex = ClasseBelvebex;

namespace SControle
{
    public partial class SControle
    {
        /// <summary>
        /// Builds the adapter for client contacts, keyed by cliente plus codigo. The :cliente
        /// select parameter has no source column, so the caller must set its Value before Fill:
        /// DBNull lists every contact of every client ordered by client and contact code, and a
        /// number lists only that client's contacts.
        /// </summary>
        public OracleDataAdapter COML_CLIENTE_CONTATO(string Sessao)
        {
            string SQL = "";
            // The session is placed on the shared Classe before the connection is requested, and
            // because Classe is a field, that value stays there until another call overwrites it.
            Classe.Sessao = Sessao;
            OracleCommand selectCommand, insertCommand, updateCommand, deleteCommand;
            // This one connection object serves the select, update, insert and delete commands
            // built below, so Fill and Update on this adapter both run over it.
            OracleConnection Conexao = Classe.ConexaoBanco();

            SQL =
            "select a.cliente," +
            "       a.codigo," +
            "       a.cpf," +
            "       a.contato," +
            "       a.cargo," +
            "       a.email," +
            "       a.celular," +
            "       a.aniversario, " +
            "       a.data_cadastro," +
            "       a.msn," +
            "       a.sexo," +
            "       a.fone_contato," +
            "       a.repres_empresa " +
            " from coml_cliente_contato a " +
            " where ((:cliente is null) or a.cliente = :cliente) " +
            " order by a.cliente, a.codigo ";

            selectCommand = null;
            selectCommand = new OracleCommand(SQL, Conexao);
            selectCommand.CommandType = CommandType.Text;
            // Registered once although the SQL names :cliente twice; parameters are bound by name,
            // so both occurrences receive the same value.
            selectCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 10));

            // Both the SET list and the WHERE clause read cliente and codigo, and since no
            // parameter here sets SourceVersion, all of them take the row's current values, so a
            // row is found only if its current key pair already exists in the table.
            SQL =
            "update coml_cliente_contato " +
            "   set cpf = :cpf, " +
            "       contato = :contato, " +
            "       cargo = :cargo, " +
            "       email = :email, " +
            "       celular = :celular, " +
            "       cliente = :cliente, " +
            "       aniversario = :aniversario, " +
            "       data_cadastro = :data_cadastro, " +
            "       msn = :msn, " +
            "       sexo = :sexo, " +
            "       fone_contato = :fone_contato, " +
            "       repres_empresa = :repres_empresa " +
            " where cliente = :cliente " +
            " and codigo = :codigo ";
            updateCommand = null;
            updateCommand = new OracleCommand(SQL, Conexao);
            updateCommand.CommandType = CommandType.Text;
            // The last argument names the DataTable column each value is read from during Update,
            // so the filled table must keep the selected column names; the add order need not
            // follow the SQL because binding is by name.
            updateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            updateCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 12, "cliente"));
            updateCommand.Parameters.Add(new OracleParameter(":cpf", OracleType.VarChar, 11, "cpf"));
            updateCommand.Parameters.Add(new OracleParameter(":contato", OracleType.VarChar, 30, "contato"));
            updateCommand.Parameters.Add(new OracleParameter(":CARGO", OracleType.VarChar, 20, "CARGO"));
            updateCommand.Parameters.Add(new OracleParameter(":EMAIL", OracleType.VarChar, 50, "EMAIL"));
            updateCommand.Parameters.Add(new OracleParameter(":CELULAR", OracleType.VarChar, 12, "CELULAR"));
            updateCommand.Parameters.Add(new OracleParameter(":ANIVERSARIO", OracleType.DateTime, 10, "ANIVERSARIO"));
            updateCommand.Parameters.Add(new OracleParameter(":DATA_CADASTRO", OracleType.DateTime, 10, "DATA_CADASTRO"));
            updateCommand.Parameters.Add(new OracleParameter(":MSN", OracleType.VarChar, 50, "MSN"));
            updateCommand.Parameters.Add(new OracleParameter(":SEXO", OracleType.VarChar, 1, "SEXO"));
            updateCommand.Parameters.Add(new OracleParameter(":fone_contato", OracleType.VarChar, 12, "fone_contato"));
            updateCommand.Parameters.Add(new OracleParameter(":REPRES_EMPRESA", OracleType.VarChar, 1, "REPRES_EMPRESA"));

            // Nothing here generates codigo, so each new row must already carry its cliente and
            // codigo pair when Update runs.
            SQL =
            "INSERT INTO coml_cliente_contato " +
            " (cliente, codigo, cpf, contato, cargo, email, celular, aniversario, " +
            "  data_cadastro, msn, sexo, fone_contato, repres_empresa) " +
            "VALUES (:cliente, :codigo, :cpf, :contato, :cargo, :email, :celular, :aniversario, " +
            "  :data_cadastro, :msn, :sexo, :fone_contato, :repres_empresa) " +
            "";
            insertCommand = null;
            insertCommand = new OracleCommand(SQL, Conexao);
            insertCommand.CommandType = CommandType.Text;
            insertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            insertCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 12, "cliente"));
            insertCommand.Parameters.Add(new OracleParameter(":cpf", OracleType.VarChar, 11, "cpf"));
            insertCommand.Parameters.Add(new OracleParameter(":contato", OracleType.VarChar, 30, "contato"));
            insertCommand.Parameters.Add(new OracleParameter(":CARGO", OracleType.VarChar, 20, "CARGO"));
            insertCommand.Parameters.Add(new OracleParameter(":EMAIL", OracleType.VarChar, 50, "EMAIL"));
            insertCommand.Parameters.Add(new OracleParameter(":CELULAR", OracleType.VarChar, 12, "CELULAR"));
            insertCommand.Parameters.Add(new OracleParameter(":ANIVERSARIO", OracleType.DateTime, 10, "ANIVERSARIO"));
            insertCommand.Parameters.Add(new OracleParameter(":DATA_CADASTRO", OracleType.DateTime, 10, "DATA_CADASTRO"));
            insertCommand.Parameters.Add(new OracleParameter(":MSN", OracleType.VarChar, 50, "MSN"));
            insertCommand.Parameters.Add(new OracleParameter(":SEXO", OracleType.VarChar, 1, "SEXO"));
            insertCommand.Parameters.Add(new OracleParameter(":fone_contato", OracleType.VarChar, 12, "fone_contato"));
            insertCommand.Parameters.Add(new OracleParameter(":REPRES_EMPRESA", OracleType.VarChar, 1, "REPRES_EMPRESA"));

            // Deletes match the same cliente and codigo pair; when an update or delete affects no
            // row, the data adapter reports a concurrency error for that row instead of passing
            // silently.
            SQL =
            "DELETE from coml_cliente_contato " +
            " where cliente = :cliente " +
            " and codigo = :codigo ";
            deleteCommand = null;
            deleteCommand = new OracleCommand(SQL, Conexao);
            deleteCommand.CommandType = CommandType.Text;
            deleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            deleteCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 12, "cliente"));

            // A new adapter replaces the shared field on every call; an adapter returned earlier
            // stays usable by whoever holds it, while the field now points to this one.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = selectCommand;
            adapter.UpdateCommand = updateCommand;
            adapter.DeleteCommand = deleteCommand;
            adapter.InsertCommand = insertCommand;

            return adapter;
        }

        /// <summary>
        /// Builds the adapter for a client's weekday payment flags, one row per cliente and dia,
        /// with marcado as a one-character value and dia_extenso as text of up to 20 characters.
        /// The select filter works as in the contacts adapter, so a DBNull :cliente returns every
        /// client's days ordered by client and day.
        /// </summary>
        public OracleDataAdapter COML_CLIENTE_DIAS_SEMANA_PGTO(string Sessao)
        {
            string SQL = "";
            Classe.Sessao = Sessao;
            OracleCommand selectCommand, insertCommand, updateCommand, deleteCommand;
            OracleConnection Conexao = Classe.ConexaoBanco();

            SQL =
            "select a.cliente," +
            "       a.dia," +
            "       a.marcado," +
            "       a.dia_extenso " +
            " from coml_cliente_dias_semana_pgto a " +
            " where ((:cliente is null) or a.cliente = :cliente) " +
            " order by a.cliente, a.dia ";

            selectCommand = null;
            selectCommand = new OracleCommand(SQL, Conexao);
            selectCommand.CommandType = CommandType.Text;
            selectCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 10));

            // Only marcado and dia_extenso change; cliente and dia are the key used to find the
            // row, so editing either of them in the table makes the update look for a pair that is
            // not stored.
            SQL =
            "update coml_cliente_dias_Semana_pgto " +
            "   set marcado = :marcado, " +
            "       dia_extenso = :dia_extenso " +
            " where cliente = :cliente " +
            " and dia = :dia ";
            updateCommand = null;
            updateCommand = new OracleCommand(SQL, Conexao);
            updateCommand.CommandType = CommandType.Text;
            updateCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 12, "cliente"));
            updateCommand.Parameters.Add(new OracleParameter(":dia", OracleType.Number, 1, "dia"));
            updateCommand.Parameters.Add(new OracleParameter(":marcado", OracleType.VarChar, 1, "marcado"));
            updateCommand.Parameters.Add(new OracleParameter(":dia_extenso", OracleType.VarChar, 20, "dia_extenso"));

            SQL =
            "INSERT INTO coml_cliente_dias_Semana_pgto " +
            " (cliente, dia, marcado, dia_extenso) " +
            "VALUES (:cliente, :dia, :marcado, :dia_extenso) " +
            "";
            insertCommand = null;
            insertCommand = new OracleCommand(SQL, Conexao);
            insertCommand.CommandType = CommandType.Text;
            insertCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 12, "cliente"));
            insertCommand.Parameters.Add(new OracleParameter(":dia", OracleType.Number, 1, "dia"));
            insertCommand.Parameters.Add(new OracleParameter(":marcado", OracleType.VarChar, 1, "marcado"));
            insertCommand.Parameters.Add(new OracleParameter(":dia_extenso", OracleType.VarChar, 20, "dia_extenso"));

            // The delete removes exactly the row of that cliente and dia pair.
            SQL =
            "DELETE from coml_cliente_dias_Semana_pgto " +
            " where cliente = :cliente " +
            " and dia = :dia ";
            deleteCommand = null;
            deleteCommand = new OracleCommand(SQL, Conexao);
            deleteCommand.CommandType = CommandType.Text;
            deleteCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 12, "cliente"));
            deleteCommand.Parameters.Add(new OracleParameter(":dia", OracleType.Number, 1, "dia"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = selectCommand;
            adapter.UpdateCommand = updateCommand;
            adapter.DeleteCommand = deleteCommand;
            adapter.InsertCommand = insertCommand;

            return adapter;
        }

        /// <summary>
        /// Same shape as the weekday adapter but without dia_extenso, and with dia sized 2 instead
        /// of 1 in the write commands; rows are keyed by cliente and dia, and only marcado can be
        /// updated.
        /// </summary>
        public OracleDataAdapter COML_CLIENTE_DIAS_FATURAR(string Sessao)
        {
            string SQL = "";
            Classe.Sessao = Sessao;
            OracleCommand selectCommand, insertCommand, updateCommand, deleteCommand;
            OracleConnection Conexao = Classe.ConexaoBanco();

            SQL =
            "select a.cliente," +
            "       a.dia," +
            "       a.marcado " +
            " from coml_cliente_dias_faturar a " +
            " where ((:cliente is null) or a.cliente = :cliente) " +
            " order by a.cliente, a.dia ";

            selectCommand = null;
            selectCommand = new OracleCommand(SQL, Conexao);
            selectCommand.CommandType = CommandType.Text;
            selectCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 10));

            SQL =
            "update coml_cliente_dias_faturar " +
            "   set marcado = :marcado " +
            " where cliente = :cliente " +
            " and dia = :dia ";
            updateCommand = null;
            updateCommand = new OracleCommand(SQL, Conexao);
            updateCommand.CommandType = CommandType.Text;
            updateCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 12, "cliente"));
            updateCommand.Parameters.Add(new OracleParameter(":dia", OracleType.Number, 2, "dia"));
            updateCommand.Parameters.Add(new OracleParameter(":marcado", OracleType.VarChar, 1, "marcado"));

            SQL =
            "INSERT INTO coml_cliente_dias_faturar " +
            " (cliente, dia, marcado) " +
            "VALUES (:cliente, :dia, :marcado) " +
            "";
            insertCommand = null;
            insertCommand = new OracleCommand(SQL, Conexao);
            insertCommand.CommandType = CommandType.Text;
            insertCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 12, "cliente"));
            insertCommand.Parameters.Add(new OracleParameter(":dia", OracleType.Number, 2, "dia"));
            insertCommand.Parameters.Add(new OracleParameter(":marcado", OracleType.VarChar, 1, "marcado"));

            SQL =
            "DELETE from coml_cliente_dias_faturar " +
            " where cliente = :cliente " +
            " and dia = :dia ";
            deleteCommand = null;
            deleteCommand = new OracleCommand(SQL, Conexao);
            deleteCommand.CommandType = CommandType.Text;
            deleteCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 12, "cliente"));
            deleteCommand.Parameters.Add(new OracleParameter(":dia", OracleType.Number, 2, "dia"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = selectCommand;
            adapter.UpdateCommand = updateCommand;
            adapter.DeleteCommand = deleteCommand;
            adapter.InsertCommand = insertCommand;

            return adapter;
        }

        /// <summary>
        /// Builds the adapter for service notes. Unlike the other editable adapters, its select
        /// filters on codigo rather than cliente and also returns empresa and login; a DBNull
        /// :codigo returns every note ordered by codigo.
        /// </summary>
        public OracleDataAdapter COML_CLIENTE_ATENDIMENTO(string Sessao)
        {
            string SQL = "";
            Classe.Sessao = Sessao;
            OracleCommand selectCommand, insertCommand, updateCommand, deleteCommand;
            OracleConnection Conexao = Classe.ConexaoBanco();

            SQL =
            "select a.empresa," +
            "       a.codigo," +
            "       a.data_contato," +
            "       a.informacao," +
            "       a.login " +
            " from coml_cliente_atendimento a " +
            " where ((:codigo is null) or a.codigo = :codigo) " +
            " order by a.codigo ";

            selectCommand = null;
            selectCommand = new OracleCommand(SQL, Conexao);
            selectCommand.CommandType = CommandType.Text;
            selectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            // The update matches on codigo and the row's original data_contato, the same key the
            // delete uses, so only that note receives the new informacao, data_contato and login.
            SQL =
            "update coml_cliente_atendimento " +
            "   set informacao = :informacao, " +
            "   data_contato = :data_contato, " +
            "   login = :login " +
            " where codigo = :codigo " +
            " and data_contato = :data_contato_original ";
            updateCommand = null;
            updateCommand = new OracleCommand(SQL, Conexao);
            updateCommand.CommandType = CommandType.Text;
            updateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            updateCommand.Parameters.Add(new OracleParameter(":informacao", OracleType.VarChar, 4000, "informacao"));
            updateCommand.Parameters.Add(new OracleParameter(":data_contato", OracleType.DateTime, 10, "data_contato"));
            updateCommand.Parameters.Add(new OracleParameter(":login", OracleType.Number, 5, "login"));
            // Only this parameter reads the Original version. Example: a note saved at ten o'clock
            // and edited to eleven binds eleven to :data_contato and ten to
            // :data_contato_original, so the stored ten o'clock row is the one rewritten.
            updateCommand.Parameters.Add(new OracleParameter(":data_contato_original", OracleType.DateTime, 10, "data_contato")).SourceVersion = DataRowVersion.Original;

            SQL =
            "INSERT INTO coml_cliente_atendimento " +
            " (empresa, codigo, informacao, data_contato, login) " +
            "VALUES (:empresa, :codigo, :informacao, :data_contato, :login) " +
            "";
            insertCommand = null;
            insertCommand = new OracleCommand(SQL, Conexao);
            insertCommand.CommandType = CommandType.Text;
            // empresa is written only on insert; the update leaves the stored value as it is.
            insertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 3, "empresa"));
            insertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            insertCommand.Parameters.Add(new OracleParameter(":informacao", OracleType.VarChar, 4000, "informacao"));
            insertCommand.Parameters.Add(new OracleParameter(":data_contato", OracleType.DateTime, 10, "data_contato"));
            insertCommand.Parameters.Add(new OracleParameter(":login", OracleType.Number, 5, "login"));

            // If two notes of the same codigo share the same data_contato, this delete removes
            // both of them.
            SQL =
            "DELETE from coml_cliente_atendimento " +
            " where codigo = :codigo " +
            " and data_contato = :data_contato ";
            deleteCommand = null;
            deleteCommand = new OracleCommand(SQL, Conexao);
            deleteCommand.CommandType = CommandType.Text;
            deleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            deleteCommand.Parameters.Add(new OracleParameter(":data_contato", OracleType.DateTime, 10, "data_contato"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = selectCommand;
            adapter.UpdateCommand = updateCommand;
            adapter.DeleteCommand = deleteCommand;
            adapter.InsertCommand = insertCommand;

            return adapter;
        }

        /// <summary>
        /// Builds a read-only adapter that lists licences of clients whose contract is still open.
        /// The joins match a licence's cnpj_contrato to the client's cpf_cnpj and the client to
        /// coml_contrato rows without data_encerramento, so a licence with no matching client or no
        /// open contract is left out, and a client with two open contracts returns each of its
        /// licences twice.
        /// </summary>
        public OracleDataAdapter SIST_LICENCA_CLIENTES(string Sessao)
        {
            string SQL = "";
            Classe.Sessao = Sessao;
            OracleCommand selectCommand, insertCommand, updateCommand, deleteCommand;
            OracleConnection Conexao = Classe.ConexaoBanco();

            SQL =
            "select a.codigo, " +
            "       a.chave, " +
            "       a.descricao, " +
            "       b.nome nome_cliente, " +
            "       a.data_limite_uso, " +
            "       a.data_instalacao, " +
            "       a.tipo_negocio, " +
            "       a.numero_licenca, " +
            " a.atualizacao_apartir_de, " +
            " a.atualizacao_ate_dia, " +
            " a.versao_atual " +
            " from sist_licenca_clientes a, v_coml_cliente b, coml_contrato c " +
            " where ((:codigo is null) or a.codigo = :codigo) " +
            " and a.cnpj_contrato = b.cpf_cnpj " +
            " and b.codigo = c.cliente " +
            " and c.data_encerramento is null " +
            " order by a.descricao ";

            selectCommand = null;
            selectCommand = new OracleCommand(SQL, Conexao);
            selectCommand.CommandType = CommandType.Text;
            // A DBNull :codigo lists every licence that passes the joins, ordered by descricao.
            selectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            // With all three write commands null, Fill works, but calling Update on a table with
            // added, changed or deleted rows makes the adapter throw, because it has no command
            // for them.
            insertCommand = null;
            updateCommand = null;
            deleteCommand = null;

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = selectCommand;
            adapter.UpdateCommand = updateCommand;
            adapter.DeleteCommand = deleteCommand;
            adapter.InsertCommand = insertCommand;

            return adapter;
        }

        /// <summary>
        /// Builds a read-only adapter over update logs in the atualizacao schema. It joins each
        /// entry in atualizados to its file in robozenthi and, through an outer join, to the
        /// licence with the same chave; the caller sets both :chave and :dias before Fill.
        /// </summary>
        public OracleDataAdapter LOG_ATUALIZACOES_CLIENTES(string Sessao)
        {
            string SQL = "";
            Classe.Sessao = Sessao;
            OracleCommand selectCommand, insertCommand, updateCommand, deleteCommand;
            OracleConnection Conexao = Classe.ConexaoBanco();

            // decode shows the licence descricao, or the raw chave when no licence row joined, and
            // order by 2 sorts on that name. The data and data_atualizado columns come back as
            // formatted text, so sorting them in the DataTable is by string, while the SQL orders
            // by the real data_atualizado, newest first.
            SQL =
            " select b.cnpj, decode(c.descricao,null,b.chave,c.descricao) nome_cliente, a.sac, a.codigo, " +
            " a.arquivo, to_char(a.data, 'DD/MM/YYYY HH24:MI') data, a.tipo_atualizacao, " +
            " b.ip, b.maquina, to_char(b.data_atualizado, 'DD/MM/YYYY HH24:MI:SS') data_atualizado, b.local_arquivo, " +
            " b.codigo_erro, b.sessao_atualizada, " +
            " b.usuario_atualizado " +
            " from atualizacao.atualizados b, atualizacao.robozenthi a, sist_licenca_clientes c " +
            " where b.codigo_arquivo = a.codigo " +
            " AND ((:chave is null) or b.chave = :chave) " +
            " and b.chave = c.chave(+) " +
            " and trunc(sysdate) - trunc(b.data_atualizado) <= :dias " +
            " order by 2 asc, a.arquivo asc, b.data_atualizado desc, a.codigo desc";

            selectCommand = null;
            selectCommand = new OracleCommand(SQL, Conexao);
            selectCommand.CommandType = CommandType.Text;
            selectCommand.Parameters.Add(new OracleParameter(":chave", OracleType.VarChar, 50));
            // :dias counts whole calendar days because both sides are truncated: with 0 only
            // today's entries pass, and with 7 entries from today back to seven days ago pass,
            // whatever their hour. A null :dias makes the comparison unknown and returns no rows,
            // while a null :chave returns every key.
            selectCommand.Parameters.Add(new OracleParameter(":dias", OracleType.Number, 4));

            insertCommand = null;
            updateCommand = null;
            deleteCommand = null;

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = selectCommand;
            adapter.UpdateCommand = updateCommand;
            adapter.DeleteCommand = deleteCommand;
            adapter.InsertCommand = insertCommand;

            return adapter;
        }

        /// <summary>
        /// Shared by every method: each call stores its session here before asking it for a
        /// connection, so the last session set stays on this object.
        /// </summary>
        ClasseBelvebex.ClasseBelvebex Classe = new Belvebex.ClasseBelvebex();
        
        /// <summary>
        /// Starts as an empty adapter and is overwritten by each method with the adapter it builds
        /// and returns, so calls on the same instance replace one another's value in this field.
        /// </summary>
        System.Data.OracleClient.OracleDataAdapter adapter = new System.Data.OracleClient.OracleDataAdapter();
    }
}
