/*
 * Builds a configured OracleDataAdapter for one table per public method, so a caller can Fill a
 * DataTable and later write its edits back with Update. Every adapter method runs the same
 * sequence. It assigns the session string to the shared ClasseBelvebex instance, asks that
 * instance for an OracleConnection, then creates select, update, insert and delete commands that
 * all use that one connection. Select parameters carry no source column, so the caller sets their
 * values before Fill. The write commands bind most of their parameters to DataTable columns
 * through SourceColumn. Each call replaces the adapter field with a new adapter and returns it.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using ClasseBelvebex;

namespace SFinanceiro
{
    /// <summary>
    /// Keeps only the two fields below, so the adapter methods can be called in any order and any
    /// number of times. Each call returns a newly created adapter with newly created commands.
    /// </summary>
    public class SFinanceiro
    {
        /// <summary>
        /// Shared by every adapter method. Each call overwrites its Sessao before calling
        /// ConexaoBanco, so the value left here is the session of the most recent call.
        /// </summary>
        private ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Holds an empty adapter until the first call replaces it. Callers keep their own
        /// reference from the return value, so a later call does not alter an adapter already
        /// handed out. The field itself only points to the most recently built adapter.
        /// </summary>
        private OracleDataAdapter adapter = new OracleDataAdapter();
        /// <summary>
        /// Adapter for crec_cobranca, whose rows hold a numeric codigo, a nome and a one-character
        /// titulo_descontado. The select returns either one row or all rows ordered by nome. All
        /// three write commands locate a row by codigo alone.
        /// </summary>
        public OracleDataAdapter CREC_COBRANCA(string Sessao)
        {
            string sSql = "";
            // The session is stored before the connection is requested, so Sessao already holds
            // this call's value when ConexaoBanco runs. With the two lines swapped, ConexaoBanco
            // would run while Sessao still held the previous call's value.
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            // This one connection object is given to all four commands, so Fill and Update on the
            // returned adapter share it. When the adapter finds the connection closed, it opens it
            // for the operation and closes it again afterwards.
            OracleConnection oCon = Classe.ConexaoBanco();
            // :CODIGO and :codigo are the same bind variable, because unquoted Oracle bind names
            // ignore case, so one parameter feeds both places. With the value DBNull the first
            // test is true and every row is returned. With the value 7, only the row whose codigo
            // is 7 is returned.
            sSql = "select codigo, nome, titulo_descontado " +
                       " from crec_cobranca " +
                       " where (:CODIGO is null or codigo = :codigo) " +
                       " order by nome";

            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            // Added without a source column, so Update never reads or writes it. The caller
            // assigns its Value, a number or DBNull, before calling Fill, and that value drives
            // the filter above.
            oSelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
		
            // Update do adapter
            sSql = " update crec_cobranca set nome = :nome, " +
                         " titulo_descontado = :titulo_descontado " +
                         " where codigo = :codigo";

            //Update do Adapter
            oUpdCmd = null;
            // Matches on codigo and changes only nome and titulo_descontado, so the update never
            // rewrites the key. If no row has that codigo, the statement affects zero rows and
            // DataAdapter.Update raises a DBConcurrencyException for that DataRow.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            // For a modified row, the adapter copies the current value of the named DataTable
            // column into each parameter. The parameters need not follow the placeholder order of
            // the SQL text, because OracleClient binds them by name.
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10,"codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
		oUpdCmd.Parameters.Add(new OracleParameter(":titulo_descontado", OracleType.VarChar, 1, "titulo_descontado"));

            //Insert do Adapter
            sSql = "INSERT INTO crec_cobranca " +
                    " (codigo, nome, titulo_descontado) VALUES " +
                    " (:codigo, :nome, :titulo_descontado)";

            oInsCmd = null;
            // Inserts the codigo taken from the DataRow, so a new row must already carry its key.
            // Nothing in this command generates one.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
		oInsCmd.Parameters.Add(new OracleParameter(":titulo_descontado", OracleType.VarChar, 1, "titulo_descontado"));

            //Delete do Adapter
            sSql = "DELETE from crec_cobranca " +
                   " WHERE codigo = :CODIGO ";

            oDelCmd = null;
            // For a deleted row the adapter reads original values, since a deleted DataRow has no
            // current version. The source column is spelled CODIGO, and the DataTable lookup still
            // finds the codigo column because column names fall back to a case-insensitive match
            // when it is unique.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            // The four commands are attached to a new adapter, which also replaces the class
            // field. None of them runs here, so no database work happens until the caller calls
            // Fill or Update.
            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            // The select parameter is returned without a value, so the caller assigns :codigo
            // before the first Fill.
            return adapter;

        }

        /// <summary>
        /// Adapter that reads suppliers from the view v_cpag_fornecedor but writes to the table
        /// cpag_fornecedor. The view supplies many columns that no write command lists, such as
        /// nome, cpf_cnpj, endereco or banco. Edits made to those columns in the DataTable are
        /// therefore not saved by this adapter. Only the columns named in the update and insert
        /// below reach the table.
        /// </summary>
        public OracleDataAdapter CPAG_FORNECEDOR(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // nome_usuario is computed by F_SIST_NOME_USUARIO from the view's login column and
            // exists only in the result set. The codigo filter works as in the other single-key
            // adapters: DBNull lists every supplier ordered by nome, and a value limits the result
            // to that codigo.
            sSql = "select codigo, nome, nome_fantasia, pessoa_contato, cpf_cnpj, insc_estadual, " +
                   "  insc_municipal, rg, endereco, numero, bairro, complemento,cidade, cep, caixa_postal, " +
                   "  ddd_fone, fone, ddd_celular, celular, ddd_fone_2, fone_2, ddd_fax, fax, e_mail, home_page, " +
                   "  banco, agencia, digito_agencia, conta, digito_Conta, nome_titulo_conta, grupo_economico, " +
                   "  atividade, lote_minimo, dias_entrega, prazo_pagto, despesas_administrativa, condicao_pagto, modalidade, " +
                   "  obs, conta_contabil, bloqueado, baixa, prazo_frete, tipo, data_Cadastro, F_SIST_NOME_USUARIO(login) nome_usuario, veiculo " +
                   " from v_cpag_fornecedor " +
                   " where (:CODIGO is null or codigo = :codigo)" +
                   " order by nome";

            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            // Has no source column, so its Value must be assigned by the caller before Fill.
            oSelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            // Update do adapter
            sSql = "update cpag_fornecedor set prazo_frete = :prazo_frete, " +
                   "  tipo = :tipo, " +
                   "  conta_contabil = :conta_contabil, " +
                   "  veiculo = :veiculo, " +
                   "  lote_minimo = :lote_minimo, " +
                   "  dias_entrega = :dias_entrega, " +
                   "  prazo_pagto = :prazo_pagto, " +
                   "  despesas_administrativa = :despesas_administrativa, " +
                   "  baixa = :baixa, " +
                   "  condicao_pagto = :condicao_pagto, " +
                   "  replicar_registro = nvl(:replicar_registro, replicar_registro), " +
                   "  veiculo_proprio = nvl(:veiculo_proprio, veiculo_proprio), " +
                   "  replicar_atualizacao = nvl(:replicar_atualizacao, replicar_atualizacao), " +
                   "  modalidade = :modalidade " +
                   " where codigo = :codigo";

            //Update do Adapter
            oUpdCmd = null;
            // Updates the cpag_fornecedor row matched by codigo with the columns this table holds.
            // Each of the three nvl assignments keeps the stored value whenever its parameter is
            // null, so those columns change only when a non-null value is bound.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;

            // The parameters are listed in a different order from the placeholders in the text.
            // OracleClient binds by name, so their position in the collection does not matter.
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":prazo_frete", OracleType.Number, 2, "prazo_frete"));
            oUpdCmd.Parameters.Add(new OracleParameter(":tipo", OracleType.Number, 6, "tipo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":conta_contabil", OracleType.Number, 12, "conta_contabil"));
            oUpdCmd.Parameters.Add(new OracleParameter(":veiculo", OracleType.VarChar, 7, "veiculo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":lote_minimo", OracleType.Number, 12, "lote_minimo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":dias_entrega", OracleType.Number, 4, "dias_entrega"));
            oUpdCmd.Parameters.Add(new OracleParameter(":prazo_pagto", OracleType.VarChar, 50, "prazo_pagto"));
            oUpdCmd.Parameters.Add(new OracleParameter(":despesas_administrativa", OracleType.Number, 10, "despesas_administrativa"));
            // baixa is bound as a date, so its DataTable column supplies DateTime values or
            // DBNull, and DBNull stores null.
            oUpdCmd.Parameters.Add(new OracleParameter(":baixa", OracleType.DateTime, 20, "baixa"));
            oUpdCmd.Parameters.Add(new OracleParameter(":condicao_pagto", OracleType.Number, 2, "condicao_pagto"));
            // These three parameters have no source column and are fixed at DBNull, and the
            // adapter fills only parameters that have a source column. So nvl(:x, x) in the update
            // always resolves to the stored value. replicar_registro, veiculo_proprio and
            // replicar_atualizacao are never changed through this update, whatever the DataRow
            // holds.
            oUpdCmd.Parameters.Add(new OracleParameter(":replicar_registro", OracleType.VarChar, 1)).Value = DBNull.Value;
            oUpdCmd.Parameters.Add(new OracleParameter(":veiculo_proprio", OracleType.VarChar, 1)).Value = DBNull.Value;
            oUpdCmd.Parameters.Add(new OracleParameter(":replicar_atualizacao", OracleType.VarChar, 1)).Value = DBNull.Value;
		oUpdCmd.Parameters.Add(new OracleParameter(":modalidade", OracleType.Number, 5, "modalidade"));



            //Insert do Adapter
            sSql = "INSERT INTO cpag_fornecedor " +
                   " (codigo, prazo_frete, tipo, conta_contabil, veiculo, lote_minimo, dias_entrega,  " +
                   "  prazo_pagto, despesas_administrativa, baixa, condicao_pagto, replicar_registro, " +
                   "  veiculo_proprio, replicar_atualizacao, modalidade) VALUES " +
                   " (:codigo, :prazo_frete, :tipo, :conta_contabil, :veiculo, :lote_minimo, :dias_entrega,  " +
                   "  :prazo_pagto, :despesas_administrativa, :baixa, :condicao_pagto, :replicar_registro, " +
                   "  :veiculo_proprio, :replicar_atualizacao, :modalidade)";

            oInsCmd = null;
            // Inserts the fifteen listed columns, all taken from the DataRow, codigo included. No
            // sequence or default appears in the statement.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":prazo_frete", OracleType.Number, 2, "prazo_frete"));
            oInsCmd.Parameters.Add(new OracleParameter(":tipo", OracleType.Number, 6, "tipo"));
            oInsCmd.Parameters.Add(new OracleParameter(":conta_contabil", OracleType.Number, 12, "conta_contabil"));
            oInsCmd.Parameters.Add(new OracleParameter(":veiculo", OracleType.VarChar, 7, "veiculo"));
            oInsCmd.Parameters.Add(new OracleParameter(":lote_minimo", OracleType.Number, 12, "lote_minimo"));
            oInsCmd.Parameters.Add(new OracleParameter(":dias_entrega", OracleType.Number, 4, "dias_entrega"));
            oInsCmd.Parameters.Add(new OracleParameter(":prazo_pagto", OracleType.VarChar, 50, "prazo_pagto"));
            oInsCmd.Parameters.Add(new OracleParameter(":despesas_administrativa", OracleType.Number, 10, "despesas_administrativa"));
            oInsCmd.Parameters.Add(new OracleParameter(":baixa", OracleType.DateTime, 20, "baixa"));
            oInsCmd.Parameters.Add(new OracleParameter(":condicao_pagto", OracleType.Number, 2, "condicao_pagto"));
            // Unlike the update, the insert binds the three one-character columns to DataRow
            // values. A new row therefore stores whatever replicar_registro, veiculo_proprio and
            // replicar_atualizacao the DataTable holds for it, and DBNull inserts null.
            oInsCmd.Parameters.Add(new OracleParameter(":replicar_registro", OracleType.VarChar, 1, "replicar_registro"));
            oInsCmd.Parameters.Add(new OracleParameter(":veiculo_proprio", OracleType.VarChar, 1, "veiculo_proprio"));
            oInsCmd.Parameters.Add(new OracleParameter(":replicar_atualizacao", OracleType.VarChar, 1, "replicar_atualizacao"));
            oInsCmd.Parameters.Add(new OracleParameter(":modalidade", OracleType.Number, 5, "modalidade"));

            //Delete do Adapter
            sSql = "DELETE from cpag_fornecedor " +
                   " WHERE codigo = :CODIGO ";

            oDelCmd = null;
            // Deletes by the original codigo of the removed DataRow. A supplier whose codigo was
            // edited and then deleted is removed under the key it was read with.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            // The commands now belong to the new adapter. The select's :codigo is still unset and
            // is the caller's to fill in.
            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for cash-flow opening balances. A row is identified by empresa, filial and
        /// conta, and filial and conta can be edited. The update therefore matches on the original
        /// row values of filial and conta so it can still find the row.
        /// </summary>
        public OracleDataAdapter FINC_FLUXO_CAIXA_SALDO_INICIAL(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // chave joins empresa, filial and conta, each left-padded with zeros to 3, 3 and 5
            // characters. For example, empresa 1, filial 2 and conta 15 give 00100200015. lpad
            // also cuts values longer than its width, so conta 123456 contributes only 12345.
            // conta_origem and filial_origem repeat conta and filial as extra result columns, and
            // no write command binds them.
            sSql = "select a.empresa, a.filial, a.conta, lpad(a.empresa,3,'0')||lpad(a.filial,3,'0')||lpad(a.conta,5,'0') chave, " +
                   " a.descricao, a.saldo, a.conta conta_origem, a.filial filial_origem " +
                   " from FINC_FLUXO_CAIXA_SALDO_INICIAL a " +
                   " where ((a.empresa = :empresa and :filial is null) or (a.empresa = :empresa and a.filial = :filial)) " +
                   " order by a.filial, a.conta";

            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            // empresa is always compared, so with it DBNull no row matches and the result is
            // empty. filial is optional: DBNull lists every row of that empresa, and a value
            // restricts the result to that filial. The caller assigns both values before Fill.
            oSelCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            oSelCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10));

            // Update do adapter
            sSql = "UPDATE FINC_FLUXO_CAIXA_SALDO_INICIAL " +
                   " set descricao = :descricao, " +
                   " saldo = :saldo, " +
                   " conta = :conta, " +
                   " filial = :filial " +
                   " where empresa = :empresa " +
                   " and filial = :filial_origem " +
                   " and conta = :conta_origem ";

            //Update do Adapter
            oUpdCmd = null;
            // filial and conta are assigned their current values while the where clause reads
            // their original ones. empresa is matched on its current value and is not in the set
            // list, so the update treats it as fixed.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oUpdCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            oUpdCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            oUpdCmd.Parameters.Add(new OracleParameter(":saldo", OracleType.Number, 15, "saldo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":conta", OracleType.Number, 5, "conta"));
            // The original version holds the values from the last Fill or from the last successful
            // Update, because the adapter accepts each DataRow's changes after writing it. For
            // example, a row read as filial 2, conta 15 and edited to filial 3, conta 20 runs set
            // filial = 3, conta = 20 where filial = 2 and conta = 15. A second edit made after
            // that Update matches on 3 and 20.
            oUpdCmd.Parameters.Add(new OracleParameter(":filial_origem", OracleType.Number, 10, "filial")).SourceVersion = DataRowVersion.Original;
            oUpdCmd.Parameters.Add(new OracleParameter(":conta_origem", OracleType.Number, 10, "conta")).SourceVersion = DataRowVersion.Original;

            //Insert do Adapter
            sSql = "INSERT INTO FINC_FLUXO_CAIXA_SALDO_INICIAL " +
                   " (empresa, filial, descricao, saldo, conta) " +
                   " VALUES (:empresa, :filial, :descricao, :saldo, :conta) ";

            oInsCmd = null;
            // Inserts only the five table columns. chave and the two origem columns exist only in
            // the query result and are not sent. After the insert, the DataRow's original version
            // becomes the inserted values, so a later update finds the row by them.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oInsCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            oInsCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            oInsCmd.Parameters.Add(new OracleParameter(":saldo", OracleType.Number, 15, "saldo"));
            oInsCmd.Parameters.Add(new OracleParameter(":conta", OracleType.Number, 5, "conta"));

            //Delete do Adapter
            sSql = "DELETE from FINC_FLUXO_CAIXA_SALDO_INICIAL " +
                   " where empresa = :empresa " +
                   " and filial = :filial " +
                   " and conta = :conta ";

            oDelCmd = null;
            // Deletes by empresa, filial and conta taken from the removed DataRow's original
            // version. A row whose filial or conta was edited and then deleted is therefore
            // removed under its stored key.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oDelCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            oDelCmd.Parameters.Add(new OracleParameter(":conta", OracleType.Number, 10, "conta"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for FINC_FLUXO_CAIXA_PREVISAO, whose write commands identify a row by empresa
        /// and codigo. filial, conta, vencto, descricao and both amounts can be edited. The select
        /// uses the same rule as the opening-balance adapter: empresa is required and filial is
        /// optional.
        /// </summary>
        public OracleDataAdapter FINC_FLUXO_CAIXA_PREVISAO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // credito and debito are separate columns, so a row can carry either amount or both.
            // Ordering by vencto within each filial lists a filial's entries by date, and conta
            // breaks ties.
            sSql = "select empresa, filial, conta, descricao, vencto, credito, debito, codigo" +
                   " from FINC_FLUXO_CAIXA_PREVISAO " +
                   " where ((empresa = :empresa and :filial is null) or (empresa = :empresa and filial = :filial)) " +
                   " order by filial, vencto, conta";

            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            // With empresa DBNull nothing is returned. With filial DBNull, every filial of that
            // empresa is returned.
            oSelCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            oSelCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10));

            // Update do adapter
            sSql = "UPDATE FINC_FLUXO_CAIXA_PREVISAO " +
                   " set descricao = :descricao, " +
                   " credito = :credito, " +
                   " debito = :debito, " +
                   " conta = :conta, " +
                   " vencto = :vencto, " +
                   " filial = :filial " +
                   " where empresa = :empresa " +
                   " and codigo = :codigo";

            //Update do Adapter
            oUpdCmd = null;
            // Locates the row by empresa and codigo only, so filial, conta and vencto can change
            // without affecting which row is matched. codigo is matched on its current value and
            // is never rewritten by this update.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oUpdCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            oUpdCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            oUpdCmd.Parameters.Add(new OracleParameter(":vencto", OracleType.DateTime, 15, "vencto"));
            oUpdCmd.Parameters.Add(new OracleParameter(":conta", OracleType.Number, 5, "conta"));
            oUpdCmd.Parameters.Add(new OracleParameter(":credito", OracleType.Number, 15, "credito"));
            oUpdCmd.Parameters.Add(new OracleParameter(":debito", OracleType.Number, 15, "debito"));
            // codigo is read from the DataRow's current version. A row with no codigo of its own
            // matches nothing, and Update then raises a DBConcurrencyException.
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            //Insert do Adapter
            sSql = "INSERT INTO FINC_FLUXO_CAIXA_PREVISAO " +
                   " (empresa, filial, descricao, conta, vencto, credito, debito) " +
                   " VALUES (:empresa, :filial, :descricao, :conta, :vencto, :credito, :debito) ";

            oInsCmd = null;
            // codigo is not in the column list, so the DataRow's codigo is not sent. The insert
            // also does not refresh it, since the command returns no rows or output parameters. A
            // later update or delete of that same DataRow through this adapter uses whatever
            // codigo the DataRow still holds.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oInsCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            oInsCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            oInsCmd.Parameters.Add(new OracleParameter(":vencto", OracleType.DateTime, 15, "vencto"));
            oInsCmd.Parameters.Add(new OracleParameter(":conta", OracleType.Number, 5, "conta"));
            oInsCmd.Parameters.Add(new OracleParameter(":credito", OracleType.Number, 15, "credito"));
            oInsCmd.Parameters.Add(new OracleParameter(":debito", OracleType.Number, 15, "debito"));

            //Delete do Adapter
            sSql = "DELETE from FINC_FLUXO_CAIXA_PREVISAO " +
                   " where empresa = :empresa " +
                   " and codigo = :codigo";

            oDelCmd = null;
            // Deletes by empresa and codigo from the removed DataRow's original version.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oDelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for cont_conta_banco, whose write commands match rows on empresa, filial and
        /// codigo. The update rewrites nearly every column the select reads. The insert substitutes
        /// defaults for several numeric and flag columns left null. Empresa and filial must both be
        /// given for the select to return anything.
        /// </summary>
        public OracleDataAdapter CONT_CONTA_BANCO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // empresa and filial are compared without a null test, so either one DBNull gives an
            // empty result. codigo is optional, as in the other adapters. nao_me_tire_daqui is a
            // constant 0 computed by the query, and no write command uses it. data_cadastro is
            // read here but set only by the insert, and the update never changes it.
            sSql = "select a.codigo, a.nome, a.cnb, a.agencia, a.digito_agencia, a.conta_corrente, a.digito_conta, a.limite_especial, " +
                   " a.contato, a.fone, a.fax, a.endereco, a.bairro, a.cidade, a.cep,  " +
                   " a.contrato, a.data_abertura_conta, a.data_vencto_cadastro, a.data_cadastro, " +
                   " a.login_cadastro, a.ativo, a.data_inativo, a.usuario_inativacao, " +
                   " a.ultimo_bordero, a.conta_contabil, a.historico_cont_contabil, a.desc_hist_contabil, " +
                   " a.conta_contabil_desconto, a.historico_cont_desconto, a.desc_hist_desconto, " +
                   " a.conta_contabil_abat_dp_desc, a.historico_cont_abat,  a.desc_hist_abat,  " +
                   " a.conta_contab_desconto_pagto, a.hist_contabil_desconto_pagto, a.desc_hist_desconto_pagto, " +
                   " a.ultimo_arquivo, a.ultimo_bordero_cpag, a.ultimo_arquivo_cpag, a.sequencia_cheque, a.path_bordero_remessa, " +
                   " a.path_bordero_retorno, a.especie_bordero, a.dias_credito, a.protegida, a.sequencia_bloqueto, a.codigo_cedente, " +
                   " a.operacao_cedente, a.codigo_cedente_reduzido, a.convenio, 0 nao_me_tire_daqui, " +
                   " a.tipo_cobranca, a.taxa_boleto_bancario, a.protestar, a.modalidade_cobranca, " +
                   " a.carteira_impressa_boleto, a.seq_bordero_folha, a.path_bordero_folha, " +
                   " a.empresa, a.filial, a.carteira, a.carteira_sem_registro, a.tipo_layout, a.praca_cobranca, a.fornecedor " +
                   " from cont_conta_banco a " +
                   " where (a.empresa = :empresa and a.filial = :filial and (:CODIGO is null or a.codigo = :codigo)) " +
                   " order by a.nome";

            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            // The caller sets all three values before Fill. empresa and filial must be non-null
            // for any row to match.
            oSelCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            oSelCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10));
            oSelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            // Update do adapter
            sSql = "update cont_conta_banco set nome = :nome, " +
                   "  endereco = :endereco, " +
                   "  bairro = :bairro, " +
                   "  cidade = :cidade, " +
                   "  cep = :cep, " +
                   "  contato = :contato, " +
                   "  fone = :fone, " +
                   "  fax = :fax, " +
                   "  conta_contabil = :conta_contabil, " +
                   "  conta_corrente = :Conta_corrente, " +
                   "  cnb = :cnb, " +
                   "  agencia = :agencia, " +
                   "  limite_especial = :limite_especial, " +
                   "  ultimo_bordero = :ultimo_bordero, " +
                   "  ultimo_arquivo = :ultimo_arquivo, " +
                   "  ultimo_bordero_cpag = :ultimo_bordero_cpag, " +
                   "  ultimo_arquivo_cpag = :ultimo_arquivo_cpag, " +
                   "  sequencia_cheque = :sequencia_cheque, " +
                   "  path_bordero_remessa = :path_bordero_remessa, " +
                   "  path_bordero_retorno = :path_bordero_retorno, " +
                   "  especie_bordero = :especie_bordero, " +
                   "  dias_credito = :dias_credito, " +
                   "  protegida = :protegida, " +
                   "  sequencia_bloqueto = :sequencia_bloqueto, " +
                   "  codigo_cedente = :codigo_cedente, " +
                   "  digito_conta = :digito_conta, " +
                   "  operacao_cedente = :operacao_cedente, " +
                   "  codigo_cedente_reduzido = :codigo_cedente_reduzido, " +
                   "  convenio = :convenio, " +
                   "  carteira = :carteira, " +
                   "  carteira_sem_registro = :carteira_sem_registro, " +
                   "  digito_agencia = :digito_agencia, " +
                   "  tipo_cobranca = :tipo_cobranca,  " +
                   "  taxa_boleto_bancario = :taxa_boleto_bancario, " +
                   "  protestar = :protestar, " +
                   "  conta_contabil_desconto = :conta_contabil_desconto, " +
                   "  conta_contabil_abat_dp_desc = :conta_contabil_abat_dp_desc, " +
                   "  historico_cont_contabil = :historico_cont_contabil, " +
                   "  historico_cont_desconto = :historico_cont_desconto, " +
                   "  historico_cont_abat = :historico_cont_abat, " +
                   "  desc_hist_contabil = :desc_hist_contabil, " +
                   "  desc_hist_desconto = :desc_hist_desconto, " +
                   "  desc_hist_abat = :desc_hist_abat, " +
                   "  contrato = :contrato, " +
                   "  conta_contab_desconto_pagto = :conta_contab_desconto_pagto, " +
                   "  hist_contabil_desconto_pagto = :hist_contabil_desconto_pagto, " +
                   "  desc_hist_desconto_pagto = :desc_hist_desconto_pagto, " +
                   "  carteira_impressa_boleto = :carteira_impressa_boleto, " +
                   "  data_inativo = :data_inativo, " +
                   "  ativo = :ativo, " +
                   "  seq_bordero_folha = :seq_bordero_folha, " +
                   "  path_bordero_folha = :path_bordero_folha, " +
                   "  modalidade_cobranca = :modalidade_cobranca, " +
                   "  data_abertura_conta = :data_abertura_conta, " +
                   "  data_vencto_cadastro = :data_vencto_cadastro, " +
                   "  usuario_inativacao = :usuario_inativacao, " +
                   "  login_cadastro = :login_cadastro, " +
                   "  tipo_layout = :tipo_layout," +
                   "  praca_cobranca = :praca_cobranca," +
                   "  fornecedor = :fornecedor " +
                   " where codigo = :codigo " +
                   " and empresa = :empresa " +
                   " and filial = :filial";

            //Update do Adapter
            oUpdCmd = null;
            // Each parameter reads the current value of the column of the same name, so every
            // listed column is written on each update. A DBNull in any of them stores null. The
            // row is matched by its current codigo, empresa and filial, none of which appears in
            // the set list.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            // The key values come from the current row version. Editing codigo, empresa or filial
            // in the DataTable before Update makes the update look for a row under the new values.
            oUpdCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 3, "empresa"));
            oUpdCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 3, "filial"));
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 4, "codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 7, "fornecedor"));
            oUpdCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            oUpdCmd.Parameters.Add(new OracleParameter(":endereco", OracleType.VarChar, 100, "endereco"));
            oUpdCmd.Parameters.Add(new OracleParameter(":bairro", OracleType.VarChar, 100, "bairro"));
            oUpdCmd.Parameters.Add(new OracleParameter(":cidade", OracleType.Number, 4, "cidade"));
            oUpdCmd.Parameters.Add(new OracleParameter(":cep", OracleType.VarChar, 10, "cep"));
            oUpdCmd.Parameters.Add(new OracleParameter(":contato", OracleType.VarChar, 25, "contato"));
            oUpdCmd.Parameters.Add(new OracleParameter(":fone", OracleType.VarChar, 15, "fone"));
            oUpdCmd.Parameters.Add(new OracleParameter(":fax", OracleType.VarChar, 15, "fax"));
            oUpdCmd.Parameters.Add(new OracleParameter(":conta_contabil", OracleType.Number, 12, "conta_contabil"));
            // The SQL text spells the placeholder :Conta_corrente. This parameter, named
            // :conta_corrente, still binds to it because Oracle bind names are not case-sensitive.
            oUpdCmd.Parameters.Add(new OracleParameter(":conta_corrente", OracleType.VarChar, 15, "conta_corrente"));
            oUpdCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 3, "cnb"));
            oUpdCmd.Parameters.Add(new OracleParameter(":agencia", OracleType.VarChar, 6, "agencia"));
            oUpdCmd.Parameters.Add(new OracleParameter(":limite_especial", OracleType.Number, 17, "limite_especial"));
            oUpdCmd.Parameters.Add(new OracleParameter(":ultimo_bordero", OracleType.Number, 7, "ultimo_bordero"));
            oUpdCmd.Parameters.Add(new OracleParameter(":ultimo_arquivo", OracleType.Number, 7, "ultimo_arquivo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":ultimo_bordero_cpag", OracleType.Number, 7, "ultimo_bordero_cpag"));
            oUpdCmd.Parameters.Add(new OracleParameter(":ultimo_arquivo_cpag", OracleType.Number, 7, "ultimo_arquivo_cpag"));
            oUpdCmd.Parameters.Add(new OracleParameter(":sequencia_cheque", OracleType.Number, 10, "sequencia_cheque"));
            oUpdCmd.Parameters.Add(new OracleParameter(":path_bordero_remessa", OracleType.VarChar, 100, "path_bordero_remessa"));
            oUpdCmd.Parameters.Add(new OracleParameter(":path_bordero_retorno", OracleType.VarChar, 100, "path_bordero_retorno"));
            oUpdCmd.Parameters.Add(new OracleParameter(":especie_bordero", OracleType.Number, 2, "especie_bordero"));
            oUpdCmd.Parameters.Add(new OracleParameter(":dias_credito", OracleType.Number, 2, "dias_credito"));
            oUpdCmd.Parameters.Add(new OracleParameter(":protegida", OracleType.VarChar, 1, "protegida"));
            oUpdCmd.Parameters.Add(new OracleParameter(":sequencia_bloqueto", OracleType.Number, 12, "sequencia_bloqueto"));
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo_cedente", OracleType.VarChar, 20, "codigo_cedente"));
            oUpdCmd.Parameters.Add(new OracleParameter(":digito_conta", OracleType.VarChar, 2, "digito_conta"));
            oUpdCmd.Parameters.Add(new OracleParameter(":operacao_cedente", OracleType.VarChar, 3, "operacao_cedente"));
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo_cedente_reduzido", OracleType.VarChar, 8, "codigo_cedente_reduzido"));
            oUpdCmd.Parameters.Add(new OracleParameter(":convenio", OracleType.VarChar, 8, "convenio"));
            oUpdCmd.Parameters.Add(new OracleParameter(":carteira", OracleType.Number, 3, "carteira"));
            oUpdCmd.Parameters.Add(new OracleParameter(":carteira_sem_registro", OracleType.Number, 3, "carteira_sem_registro"));
            oUpdCmd.Parameters.Add(new OracleParameter(":digito_agencia", OracleType.VarChar, 1, "digito_agencia"));
            oUpdCmd.Parameters.Add(new OracleParameter(":tipo_cobranca", OracleType.Number, 2, "tipo_cobranca"));
            oUpdCmd.Parameters.Add(new OracleParameter(":taxa_boleto_bancario", OracleType.Number, 13, "taxa_boleto_bancario"));
            oUpdCmd.Parameters.Add(new OracleParameter(":protestar", OracleType.Number, 2, "protestar"));
            oUpdCmd.Parameters.Add(new OracleParameter(":conta_contabil_desconto", OracleType.Number, 12, "conta_contabil_desconto"));
            oUpdCmd.Parameters.Add(new OracleParameter(":conta_contabil_abat_dp_desc", OracleType.Number, 12, "conta_contabil_abat_dp_desc"));
            oUpdCmd.Parameters.Add(new OracleParameter(":historico_cont_contabil", OracleType.Number, 6, "historico_cont_contabil"));
            oUpdCmd.Parameters.Add(new OracleParameter(":historico_cont_desconto", OracleType.Number, 6, "historico_cont_desconto"));
            oUpdCmd.Parameters.Add(new OracleParameter(":historico_cont_abat", OracleType.Number, 6, "historico_cont_abat"));
            oUpdCmd.Parameters.Add(new OracleParameter(":desc_hist_contabil", OracleType.VarChar, 200, "desc_hist_contabil"));
            oUpdCmd.Parameters.Add(new OracleParameter(":desc_hist_desconto", OracleType.VarChar, 200, "desc_hist_desconto"));
            oUpdCmd.Parameters.Add(new OracleParameter(":desc_hist_abat", OracleType.VarChar, 200, "desc_hist_abat"));
            oUpdCmd.Parameters.Add(new OracleParameter(":contrato", OracleType.VarChar, 20, "contrato"));
            oUpdCmd.Parameters.Add(new OracleParameter(":conta_contab_desconto_pagto", OracleType.Number, 12, "conta_contab_desconto_pagto"));
            oUpdCmd.Parameters.Add(new OracleParameter(":hist_contabil_desconto_pagto", OracleType.Number, 6, "hist_contabil_desconto_pagto"));
            oUpdCmd.Parameters.Add(new OracleParameter(":desc_hist_desconto_pagto", OracleType.VarChar, 200, "desc_hist_desconto_pagto"));
            oUpdCmd.Parameters.Add(new OracleParameter(":carteira_impressa_boleto", OracleType.VarChar, 3, "carteira_impressa_boleto"));
            // data_inativo, data_abertura_conta and data_vencto_cadastro are bound as dates, so
            // their DataTable columns supply DateTime values or DBNull.
            oUpdCmd.Parameters.Add(new OracleParameter(":data_inativo", OracleType.DateTime, 20, "data_inativo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":seq_bordero_folha", OracleType.Number, 6, "seq_bordero_folha"));
            oUpdCmd.Parameters.Add(new OracleParameter(":path_bordero_folha", OracleType.VarChar, 200, "path_bordero_folha"));
            oUpdCmd.Parameters.Add(new OracleParameter(":modalidade_cobranca", OracleType.Number, 2, "modalidade_cobranca"));
            oUpdCmd.Parameters.Add(new OracleParameter(":data_abertura_conta", OracleType.DateTime, 20, "data_abertura_conta"));
            oUpdCmd.Parameters.Add(new OracleParameter(":data_vencto_cadastro", OracleType.DateTime, 20, "data_vencto_cadastro"));
            oUpdCmd.Parameters.Add(new OracleParameter(":usuario_inativacao", OracleType.Number, 5, "usuario_inativacao"));
            oUpdCmd.Parameters.Add(new OracleParameter(":login_cadastro", OracleType.Number, 5, "login_cadastro"));
            oUpdCmd.Parameters.Add(new OracleParameter(":tipo_layout", OracleType.Number, 5, "tipo_layout"));
            oUpdCmd.Parameters.Add(new OracleParameter(":praca_cobranca", OracleType.VarChar, 1, "praca_cobranca"));

            //Insert do Adapter
            sSql = "INSERT INTO cont_conta_banco " +
                   " (empresa, filial, data_inativo, ativo, codigo, nome, endereco, bairro, cidade, cep, contato, " +
                   " fone, fax, conta_contabil, conta_corrente, cnb, agencia, limite_especial, ultimo_bordero, " +
                   " ultimo_arquivo, ultimo_bordero_cpag, ultimo_arquivo_cpag, sequencia_cheque, path_bordero_remessa, " +
                   " path_bordero_retorno, especie_bordero, dias_Credito, protegida, sequencia_bloqueto, codigo_cedente, " +
                   " digito_conta, operacao_cedente, codigo_cedente_reduzido, convenio, carteira, digito_agencia, " +
                   " tipo_cobranca, taxa_boleto_bancario, protestar, conta_contabil_desconto, conta_contabil_abat_dp_desc, " +
                   " historico_cont_contabil, historico_cont_desconto, historico_cont_abat, desc_hist_contabil, " +
                   " desc_hist_desconto, desc_hist_abat, contrato, conta_contab_desconto_pagto, hist_contabil_desconto_pagto, " +
                   " desc_hist_desconto_pagto, carteira_impressa_boleto, seq_bordero_folha, path_bordero_folha, " +
                   " modalidade_cobranca,   data_abertura_conta,  data_vencto_cadastro, usuario_inativacao, data_cadastro, login_cadastro, carteira_sem_registro, tipo_layout, praca_cobranca, fornecedor) VALUES " +
                   " (:empresa, :filial, :data_inativo, :ativo, :codigo, :nome, :endereco, :bairro, :cidade, :cep, :contato, " +
                   " :fone, :fax, :conta_contabil, :conta_corrente, :cnb, :agencia, nvl(:limite_especial,0), nvl(:ultimo_bordero,0), " +
                   " nvl(:ultimo_arquivo,0), nvl(:ultimo_bordero_cpag,0), nvl(:ultimo_arquivo_cpag,0), nvl(:sequencia_cheque,0), :path_bordero_remessa, " +
                   " :path_bordero_retorno, nvl(:especie_bordero,2), nvl(:dias_Credito,2), nvl(:protegida,'N'), :sequencia_bloqueto, :codigo_cedente, " +
                   " :digito_conta, :operacao_cedente, :codigo_cedente_reduzido, :convenio, :carteira, :digito_agencia, " +
                   " nvl(:tipo_cobranca,1), :taxa_boleto_bancario, nvl(:protestar,1), :conta_contabil_desconto, :conta_contabil_abat_dp_desc, " +
                   " :historico_cont_contabil, :historico_cont_desconto, :historico_cont_abat, :desc_hist_contabil, " +
                   " :desc_hist_desconto, :desc_hist_abat, :contrato, :conta_contab_desconto_pagto, :hist_contabil_desconto_pagto, " +
                   " :desc_hist_desconto_pagto, :carteira_impressa_boleto, :seq_bordero_folha, :path_bordero_folha, " +
                   " nvl(:modalidade_cobranca,1), " +
                   " :data_abertura_conta,  :data_vencto_cadastro, :usuario_inativacao, sysdate, :login_cadastro, :carteira_sem_registro, :tipo_layout, :praca_cobranca, :fornecedor) ";


            oInsCmd = null;
            // Each nvl in the values list replaces a null DataRow value with a default.
            // limite_especial, ultimo_bordero, ultimo_arquivo, ultimo_bordero_cpag,
            // ultimo_arquivo_cpag and sequencia_cheque get 0. especie_bordero and dias_Credito get
            // 2, protegida gets 'N', and tipo_cobranca, protestar and modalidade_cobranca get 1.
            // So protegida DBNull stores 'N', and 'S' stores 'S'. data_cadastro is filled by
            // sysdate in the statement, so no parameter feeds it.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            // empresa, filial and codigo all come from the DataRow, so the caller supplies the
            // full key of each new account.
            oInsCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oInsCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            oInsCmd.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 7, "fornecedor"));
            oInsCmd.Parameters.Add(new OracleParameter(":endereco", OracleType.VarChar, 100, "endereco"));
            oInsCmd.Parameters.Add(new OracleParameter(":bairro", OracleType.VarChar, 100, "bairro"));
            oInsCmd.Parameters.Add(new OracleParameter(":cidade", OracleType.Number, 10, "cidade"));
            oInsCmd.Parameters.Add(new OracleParameter(":cep", OracleType.VarChar, 10, "cep"));
            oInsCmd.Parameters.Add(new OracleParameter(":contato", OracleType.VarChar, 25, "contato"));
            oInsCmd.Parameters.Add(new OracleParameter(":fone", OracleType.VarChar, 15, "fone"));
            oInsCmd.Parameters.Add(new OracleParameter(":fax", OracleType.VarChar, 15, "fax"));
            oInsCmd.Parameters.Add(new OracleParameter(":conta_contabil", OracleType.Number, 12, "conta_contabil"));
            oInsCmd.Parameters.Add(new OracleParameter(":conta_corrente", OracleType.VarChar, 15, "conta_corrente"));
            oInsCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 3, "cnb"));
            oInsCmd.Parameters.Add(new OracleParameter(":agencia", OracleType.VarChar, 6, "agencia"));
            oInsCmd.Parameters.Add(new OracleParameter(":limite_especial", OracleType.Number, 17, "limite_especial"));
            oInsCmd.Parameters.Add(new OracleParameter(":ultimo_bordero", OracleType.Number, 7, "ultimo_bordero"));
            oInsCmd.Parameters.Add(new OracleParameter(":ultimo_arquivo", OracleType.Number, 7, "ultimo_arquivo"));
            oInsCmd.Parameters.Add(new OracleParameter(":ultimo_bordero_cpag", OracleType.Number, 7, "ultimo_bordero_cpag"));
            oInsCmd.Parameters.Add(new OracleParameter(":ultimo_arquivo_cpag", OracleType.Number, 7, "ultimo_arquivo_cpag"));
            oInsCmd.Parameters.Add(new OracleParameter(":sequencia_cheque", OracleType.Number, 10, "sequencia_cheque"));
            oInsCmd.Parameters.Add(new OracleParameter(":path_bordero_remessa", OracleType.VarChar, 200, "path_bordero_remessa"));
            oInsCmd.Parameters.Add(new OracleParameter(":path_bordero_retorno", OracleType.VarChar, 200, "path_bordero_retorno"));
            oInsCmd.Parameters.Add(new OracleParameter(":especie_bordero", OracleType.Number, 2, "especie_bordero"));
            oInsCmd.Parameters.Add(new OracleParameter(":dias_credito", OracleType.Number, 2, "dias_credito"));
            oInsCmd.Parameters.Add(new OracleParameter(":protegida", OracleType.VarChar, 1, "protegida"));
            // sequencia_bloqueto is bound to the DataRow value with no nvl in the statement, so a
            // new row with DBNull there stores null.
            oInsCmd.Parameters.Add(new OracleParameter(":sequencia_bloqueto", OracleType.Number, 20, "sequencia_bloqueto"));
            oInsCmd.Parameters.Add(new OracleParameter(":codigo_cedente", OracleType.VarChar, 20, "codigo_cedente"));
            oInsCmd.Parameters.Add(new OracleParameter(":digito_conta", OracleType.VarChar, 2, "digito_conta"));
            oInsCmd.Parameters.Add(new OracleParameter(":operacao_cedente", OracleType.VarChar, 3, "operacao_cedente"));
            oInsCmd.Parameters.Add(new OracleParameter(":codigo_cedente_reduzido", OracleType.VarChar, 8, "codigo_cedente_reduzido"));
            oInsCmd.Parameters.Add(new OracleParameter(":convenio", OracleType.VarChar, 8, "convenio"));
            oInsCmd.Parameters.Add(new OracleParameter(":carteira", OracleType.Number, 3, "carteira"));
            oInsCmd.Parameters.Add(new OracleParameter(":carteira_sem_registro", OracleType.Number, 3, "carteira_sem_registro"));
            oInsCmd.Parameters.Add(new OracleParameter(":digito_agencia", OracleType.VarChar, 2, "digito_agencia"));
            oInsCmd.Parameters.Add(new OracleParameter(":tipo_cobranca", OracleType.Number, 2, "tipo_cobranca"));
            oInsCmd.Parameters.Add(new OracleParameter(":taxa_boleto_bancario", OracleType.Number, 13, "taxa_boleto_bancario"));
            oInsCmd.Parameters.Add(new OracleParameter(":protestar", OracleType.Number, 2, "protestar"));
            oInsCmd.Parameters.Add(new OracleParameter(":conta_contabil_desconto", OracleType.Number, 12, "conta_contabil_desconto"));
            oInsCmd.Parameters.Add(new OracleParameter(":conta_contabil_abat_dp_desc", OracleType.Number, 12, "conta_contabil_abat_dp_desc"));
            oInsCmd.Parameters.Add(new OracleParameter(":historico_cont_contabil", OracleType.Number, 6, "historico_cont_contabil"));
            oInsCmd.Parameters.Add(new OracleParameter(":historico_cont_desconto", OracleType.Number, 6, "historico_cont_desconto"));
            oInsCmd.Parameters.Add(new OracleParameter(":historico_cont_abat", OracleType.Number, 6, "historico_cont_abat"));
            oInsCmd.Parameters.Add(new OracleParameter(":desc_hist_contabil", OracleType.VarChar, 200, "desc_hist_contabil"));
            oInsCmd.Parameters.Add(new OracleParameter(":desc_hist_desconto", OracleType.VarChar, 200, "desc_hist_desconto"));
            oInsCmd.Parameters.Add(new OracleParameter(":desc_hist_abat", OracleType.VarChar, 200, "desc_hist_abat"));
            oInsCmd.Parameters.Add(new OracleParameter(":contrato", OracleType.VarChar, 20, "contrato"));
            oInsCmd.Parameters.Add(new OracleParameter(":conta_contab_desconto_pagto", OracleType.Number, 12, "conta_contab_desconto_pagto"));
            oInsCmd.Parameters.Add(new OracleParameter(":hist_contabil_desconto_pagto", OracleType.Number, 6, "hist_contabil_desconto_pagto"));
            oInsCmd.Parameters.Add(new OracleParameter(":desc_hist_desconto_pagto", OracleType.VarChar, 200, "desc_hist_desconto_pagto"));
            oInsCmd.Parameters.Add(new OracleParameter(":carteira_impressa_boleto", OracleType.VarChar, 3, "carteira_impressa_boleto"));
            oInsCmd.Parameters.Add(new OracleParameter(":data_inativo", OracleType.DateTime, 20, "data_inativo"));
            oInsCmd.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));
            oInsCmd.Parameters.Add(new OracleParameter(":seq_bordero_folha", OracleType.Number, 6, "seq_bordero_folha"));
            oInsCmd.Parameters.Add(new OracleParameter(":path_bordero_folha", OracleType.VarChar, 200, "path_bordero_folha"));
            oInsCmd.Parameters.Add(new OracleParameter(":modalidade_cobranca", OracleType.Number, 2, "modalidade_cobranca"));
            oInsCmd.Parameters.Add(new OracleParameter(":data_abertura_conta", OracleType.DateTime, 20, "data_abertura_conta"));
            oInsCmd.Parameters.Add(new OracleParameter(":data_vencto_cadastro", OracleType.DateTime, 20, "data_vencto_cadastro"));
            oInsCmd.Parameters.Add(new OracleParameter(":usuario_inativacao", OracleType.Number, 5, "usuario_inativacao"));
            oInsCmd.Parameters.Add(new OracleParameter(":login_cadastro", OracleType.Number, 5, "login_cadastro"));
            oInsCmd.Parameters.Add(new OracleParameter(":tipo_layout", OracleType.Number, 5, "tipo_layout"));
            oInsCmd.Parameters.Add(new OracleParameter(":praca_cobranca", OracleType.VarChar, 1, "praca_cobranca"));

            //Delete do Adapter
            sSql = "DELETE from cont_conta_banco " +
                    " where codigo = :codigo " +
                    " and empresa = :empresa " +
                    " and filial = :filial";

            oDelCmd = null;
            // Deletes by codigo, empresa and filial from the removed DataRow's original version.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oDelCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            oDelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for cont_conta_banco_contrato, whose write commands match rows on empresa,
        /// filial and codigo. conta is stored with each row but is not part of that match. The
        /// select narrows by conta when a value is given.
        /// </summary>
        public OracleDataAdapter CONT_CONTA_BANCO_CONTRATO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // empresa and filial must be set. conta DBNull lists every row of that empresa and
            // filial, and a value lists only rows with that conta. Rows come back in codigo order.
            sSql = " select empresa, filial, codigo, conta, produto, valor_contratado, valor_parcela, parcelas, data_inicio, " +
                    " data_final, taxa_contrato, taxa_real " +
                    " from cont_conta_banco_contrato " +
                    " where (empresa = :empresa and filial = :filial and (:conta is null or conta = :conta)) " +
                    " order by codigo";


            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            oSelCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10));
            oSelCmd.Parameters.Add(new OracleParameter(":conta", OracleType.Number, 10));

            // Update do adapter
            sSql = "update cont_conta_banco_contrato " +
                    " set produto = :produto, " +
                    " valor_contratado = :valor_contratado, " +
                    " valor_parcela = :valor_parcela, " +
                    " parcelas = :parcelas, " +
                    " data_inicio = :data_inicio, " +
                    " data_final = :data_final, " +
                    " taxa_contrato = :taxa_contrato, " +
                    " taxa_real = :taxa_real " +
                    " where empresa = :empresa " +
                    " and filial = :filial " +
                    " and codigo = :codigo ";


            //Update do Adapter
            oUpdCmd = null;
            // conta is not in the set list, so after a row is inserted its conta cannot be changed
            // through this adapter. Editing it in the DataTable leaves the stored row as it was.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;

            oUpdCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oUpdCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 100, "produto"));
            oUpdCmd.Parameters.Add(new OracleParameter(":valor_contratado", OracleType.Number, 15, "valor_contratado"));
            oUpdCmd.Parameters.Add(new OracleParameter(":valor_parcela", OracleType.Number, 15, "valor_parcela"));
            oUpdCmd.Parameters.Add(new OracleParameter(":parcelas", OracleType.Number, 5, "parcelas"));
            oUpdCmd.Parameters.Add(new OracleParameter(":data_inicio", OracleType.DateTime, 20, "data_inicio"));
            oUpdCmd.Parameters.Add(new OracleParameter(":data_final", OracleType.DateTime, 20, "data_final"));
            oUpdCmd.Parameters.Add(new OracleParameter(":taxa_contrato", OracleType.Number, 15, "taxa_contrato"));
            oUpdCmd.Parameters.Add(new OracleParameter(":taxa_real", OracleType.Number, 15, "taxa_real"));

            //Insert do Adapter
            sSql = "INSERT INTO cont_conta_banco_contrato " +
                   " (empresa, filial, codigo, conta, produto, valor_contratado, valor_parcela, parcelas, " +
                   " data_inicio, data_final, taxa_contrato, taxa_real) VALUES " +
                   " (:empresa, :filial, :codigo, :conta, :produto, :valor_contratado, :valor_parcela, :parcelas, " +
                   " :data_inicio, :data_final, :taxa_contrato, :taxa_real)";

            oInsCmd = null;
            // Inserts conta together with empresa, filial and codigo, all taken from the DataRow.
            // So each new row carries both its key and its conta.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oInsCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":conta", OracleType.Number, 10, "conta"));
            oInsCmd.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 100, "produto"));
            oInsCmd.Parameters.Add(new OracleParameter(":valor_contratado", OracleType.Number, 15, "valor_contratado"));
            oInsCmd.Parameters.Add(new OracleParameter(":valor_parcela", OracleType.Number, 15, "valor_parcela"));
            oInsCmd.Parameters.Add(new OracleParameter(":parcelas", OracleType.Number, 5, "parcelas"));
            oInsCmd.Parameters.Add(new OracleParameter(":data_inicio", OracleType.DateTime, 20, "data_inicio"));
            oInsCmd.Parameters.Add(new OracleParameter(":data_final", OracleType.DateTime, 20, "data_final"));
            oInsCmd.Parameters.Add(new OracleParameter(":taxa_contrato", OracleType.Number, 15, "taxa_contrato"));
            oInsCmd.Parameters.Add(new OracleParameter(":taxa_real", OracleType.Number, 15, "taxa_real"));

            //Delete do Adapter
            sSql = "DELETE from cont_conta_banco_contrato " +
                    " where empresa = :empresa " +
                    " and filial = :filial " +
                    " and codigo = :codigo ";

            oDelCmd = null;
            // Deletes by empresa, filial and codigo from the removed DataRow's original version.
            // conta is not needed because the key match does not include it.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oDelCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            oDelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Lists each selected bank account's layout fields, taken from cont_banco_layout_padrao
        /// for the account's cnb, together with any value stored for that account. The write
        /// commands then save only those values in cont_banco_layout, keyed by empresa, filial,
        /// conta and campo.
        /// </summary>
        public OracleDataAdapter CONT_BANCO_LAYOUT(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // The (+) marks are Oracle outer joins. cont_banco_layout c is optional, so a field
            // with no stored value still appears, with conta and valor null. The filters on a have
            // no (+), so only padrao fields whose banco equals the cnb of a selected account
            // remain. tipo_conteudo is shown as 'Numérico' for 'N' and as 'Caracter' for any other
            // value, null included, and is not written back.
            sSql = " select a.empresa, a.filial, c.conta, b.campo, b.descricao, b.tamanho, " +
                    " decode(b.tipo_conteudo,'N', 'Numérico', 'Caracter') tipo_conteudo, c.valor , b.obs " +
                    " from cont_banco_layout_padrao b, cont_conta_banco a, cont_banco_layout c " +
                    " where b.banco = a.cnb(+) " +
                    " and a.empresa = c.empresa(+) " +
                    " and a.filial = c.filial(+) " +
                    " and a.codigo = c.conta(+) " +
                    " and b.campo = c.campo(+) " +
                    " and (a.empresa = :empresa and a.filial = :filial and (:conta is null or a.codigo = :conta)) " +
                    " order by a.codigo, b.campo ";


            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            // empresa and filial are required. conta DBNull covers every account of that filial,
            // and a value is compared with a.codigo.
            oSelCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            oSelCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10));
            oSelCmd.Parameters.Add(new OracleParameter(":conta", OracleType.Number, 10));

            // Update do adapter
            sSql = "update cont_banco_layout " +
                    " set valor = :valor " +
                    " where empresa = :empresa " +
                    " and filial = :filial " +
                    " and conta = :conta " +
                    " and campo = :campo";

            //Update do Adapter
            oUpdCmd = null;
            // Only valor is written. empresa, filial, conta and campo identify the stored value
            // and are matched by their current DataRow values.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oUpdCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            oUpdCmd.Parameters.Add(new OracleParameter(":conta", OracleType.Number, 10, "conta"));
            oUpdCmd.Parameters.Add(new OracleParameter(":campo", OracleType.VarChar, 10, "campo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":valor", OracleType.VarChar, 40, "valor"));


            //Insert do Adapter
            sSql = "INSERT INTO cont_banco_layout " +
                   " (empresa, filial, conta, campo, valor) VALUES " +
                   " (:empresa, :filial, :conta, :campo, :valor)";

            oInsCmd = null;
            // Adds the value of one field for one account. The DataRow's empresa, filial, conta
            // and campo form the inserted key, and valor is text of up to 40 characters.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oInsCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            oInsCmd.Parameters.Add(new OracleParameter(":conta", OracleType.Number, 10, "conta"));
            oInsCmd.Parameters.Add(new OracleParameter(":campo", OracleType.VarChar, 10, "campo"));
            oInsCmd.Parameters.Add(new OracleParameter(":valor", OracleType.VarChar, 40, "valor"));

            //Delete do Adapter
            sSql = "DELETE from cont_banco_layout " +
                    " where empresa = :empresa " +
                    " and filial = :filial " +
                    " and conta = :conta " +
                    " and campo = :campo";

            oDelCmd = null;
            // Removes the stored value of one field, matched by the DataRow's original key. The
            // definition in cont_banco_layout_padrao is left untouched.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            oDelCmd.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            oDelCmd.Parameters.Add(new OracleParameter(":conta", OracleType.Number, 10, "conta"));
            oDelCmd.Parameters.Add(new OracleParameter(":campo", OracleType.VarChar, 10, "campo"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for cont_banco, which has one row per codigo. Its columns hold descriptive text,
        /// numeric counters and a binary logomarca. The select, update and insert cover the same
        /// fifteen columns.
        /// </summary>
        public OracleDataAdapter CONT_BANCO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // codigo DBNull lists every row ordered by descricao, and a value lists only that
            // codigo.
            sSql = "select a.codigo, a.descricao, a.path_bordero, a.ultimo_arquivo, a.logomarca, a.codigo_digito_boleto, " +
                    " a.carteiras_homologadas, a.cnab_homologado, " +
                    " a.texto_local_pagto_1, a.texto_local_pagto_2, a.instrucoes_1, a.instrucoes_2, a.boleto_uso_banco, " +
                    " a.nome_abreviado, a.ultimo_arquivo_folha " +
                    " from cont_banco a " +
                    " where (:CODIGO is null or a.codigo = :codigo) " +
                    " order by a.descricao";


            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            // Update do adapter
            sSql = "update cont_banco set " +
                    " descricao = :descricao, " +
                    " path_bordero = :path_bordero, " +
                    " ultimo_arquivo = :ultimo_arquivo, " +
                    " logomarca = :logomarca, " +
                    " codigo_digito_boleto = :codigo_digito_boleto, " +
                    " texto_local_pagto_1 = :texto_local_pagto_1, " +
                    " texto_local_pagto_2 = :texto_local_pagto_2, " +
                    " instrucoes_1 = :instrucoes_1, " +
                    " instrucoes_2 = :instrucoes_2, " +
                    " boleto_uso_banco = :boleto_uso_banco, " +
                    " nome_abreviado = :nome_abreviado, " +
                    " cnab_homologado = :cnab_homologado, " +
                    " carteiras_homologadas = :carteiras_homologadas, " +
                    " ultimo_arquivo_folha = :ultimo_arquivo_folha " +
                    " where codigo = :codigo ";

            //Update do Adapter
            oUpdCmd = null;
            // Writes every listed column from the DataRow's current values, logomarca included, so
            // each update resends the whole image column. The row is matched by its current
            // codigo.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 4, "codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            oUpdCmd.Parameters.Add(new OracleParameter(":path_bordero", OracleType.VarChar, 100, "path_bordero"));
            oUpdCmd.Parameters.Add(new OracleParameter(":ultimo_arquivo", OracleType.Number, 10, "ultimo_arquivo"));
            // Bound as a Blob, so the logomarca column of the DataTable supplies a byte array or
            // DBNull.
            oUpdCmd.Parameters.Add(new OracleParameter(":logomarca", OracleType.Blob, 0, "logomarca"));
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo_digito_boleto", OracleType.VarChar, 10, "codigo_digito_boleto"));
            oUpdCmd.Parameters.Add(new OracleParameter(":texto_local_pagto_1", OracleType.VarChar, 120, "texto_local_pagto_1"));
            oUpdCmd.Parameters.Add(new OracleParameter(":texto_local_pagto_2", OracleType.VarChar, 120, "texto_local_pagto_2"));
            oUpdCmd.Parameters.Add(new OracleParameter(":instrucoes_1", OracleType.VarChar, 150, "instrucoes_1"));
            oUpdCmd.Parameters.Add(new OracleParameter(":instrucoes_2", OracleType.VarChar, 150, "instrucoes_2"));
            oUpdCmd.Parameters.Add(new OracleParameter(":boleto_uso_banco", OracleType.VarChar, 20, "boleto_uso_banco"));
            oUpdCmd.Parameters.Add(new OracleParameter(":nome_abreviado", OracleType.VarChar, 10, "nome_abreviado"));
            oUpdCmd.Parameters.Add(new OracleParameter(":ultimo_arquivo_folha", OracleType.Number, 10, "ultimo_arquivo_folha"));
            oUpdCmd.Parameters.Add(new OracleParameter(":cnab_homologado", OracleType.VarChar, 30, "cnab_homologado"));
            oUpdCmd.Parameters.Add(new OracleParameter(":carteiras_homologadas", OracleType.VarChar, 200, "carteiras_homologadas"));


            //Insert do Adapter
            sSql = "INSERT INTO cont_banco " +
                    " (codigo, descricao, path_bordero, ultimo_arquivo, logomarca, codigo_digito_boleto, " +
                    " texto_local_pagto_1, texto_local_pagto_2, instrucoes_1, instrucoes_2, boleto_uso_banco, nome_abreviado, " +
                    " ultimo_arquivo_folha, cnab_homologado, carteiras_homologadas) VALUES " +
                    " (:codigo, :descricao, :path_bordero, :ultimo_arquivo, :logomarca, :codigo_digito_boleto, " +
                    " :texto_local_pagto_1, :texto_local_pagto_2, :instrucoes_1, :instrucoes_2, :boleto_uso_banco, :nome_abreviado, " +
                    " :ultimo_arquivo_folha, :cnab_homologado, :carteiras_homologadas)";

            oInsCmd = null;
            // Inserts codigo from the DataRow together with every other listed column.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.CommandType = CommandType.Text;
            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 4, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            oInsCmd.Parameters.Add(new OracleParameter(":path_bordero", OracleType.VarChar, 100, "path_bordero"));
            oInsCmd.Parameters.Add(new OracleParameter(":ultimo_arquivo", OracleType.Number, 10, "ultimo_arquivo"));
            oInsCmd.Parameters.Add(new OracleParameter(":logomarca", OracleType.Blob, 0, "logomarca"));
            oInsCmd.Parameters.Add(new OracleParameter(":codigo_digito_boleto", OracleType.VarChar, 10, "codigo_digito_boleto"));
            oInsCmd.Parameters.Add(new OracleParameter(":texto_local_pagto_1", OracleType.VarChar, 120, "texto_local_pagto_1"));
            oInsCmd.Parameters.Add(new OracleParameter(":texto_local_pagto_2", OracleType.VarChar, 120, "texto_local_pagto_2"));
            oInsCmd.Parameters.Add(new OracleParameter(":instrucoes_1", OracleType.VarChar, 150, "instrucoes_1"));
            oInsCmd.Parameters.Add(new OracleParameter(":instrucoes_2", OracleType.VarChar, 150, "instrucoes_2"));
            oInsCmd.Parameters.Add(new OracleParameter(":boleto_uso_banco", OracleType.VarChar, 20, "boleto_uso_banco"));
            oInsCmd.Parameters.Add(new OracleParameter(":nome_abreviado", OracleType.VarChar, 10, "nome_abreviado"));
            oInsCmd.Parameters.Add(new OracleParameter(":ultimo_arquivo_folha", OracleType.Number, 10, "ultimo_arquivo_folha"));
            oInsCmd.Parameters.Add(new OracleParameter(":cnab_homologado", OracleType.VarChar, 30, "cnab_homologado"));
            oInsCmd.Parameters.Add(new OracleParameter(":carteiras_homologadas", OracleType.VarChar, 200, "carteiras_homologadas"));

            //Delete do Adapter
            sSql = "DELETE from cont_banco " +
                    " where codigo = :codigo ";

            oDelCmd = null;
            // Deletes by the original codigo of the removed DataRow.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for cont_banco_layout_padrao, the field definitions that CONT_BANCO_LAYOUT joins
        /// on banco and campo. The write commands match rows on banco, tipo and campo.
        /// </summary>
        public OracleDataAdapter CONT_BANCO_LAYOUT_PADRAO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // banco DBNull lists every definition. Rows are ordered by banco and campo, and tipo
            // is not part of the ordering.
            sSql = " select a.banco, a.tipo, a.campo, a.descricao, a.tamanho, a.tipo_conteudo, a.obs from cont_banco_layout_padrao a " +
                    " where (:banco is null or a.banco = :banco) " +
                    " order by a.banco, a.campo ";


            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10));

            // Update do adapter
            sSql = "update cont_banco_layout_padrao " +
                    " set descricao = :descricao, " +
                    " tamanho = :tamanho, " +
                    " tipo_conteudo = :tipo_conteudo, " +
                    " obs = :obs, " +
                    " campo = :campo " +
                    " where banco = :banco " +
                    " and tipo = :tipo " +
                    " and campo = :campo";

            //Update do Adapter
            oUpdCmd = null;
            // A single :campo parameter feeds both the set list and the where clause, so campo is
            // assigned the same value it is matched on. The row is found by its current banco,
            // tipo and campo, and only descricao, tamanho, tipo_conteudo and obs take new values.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oUpdCmd.Parameters.Add(new OracleParameter(":tipo", OracleType.Number, 10, "tipo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":campo", OracleType.VarChar, 10, "campo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 50, "descricao"));
            oUpdCmd.Parameters.Add(new OracleParameter(":tamanho", OracleType.Number, 4, "tamanho"));
            // tipo_conteudo is a single character. CONT_BANCO_LAYOUT displays 'N' as 'Numérico'
            // and any other value as 'Caracter'.
            oUpdCmd.Parameters.Add(new OracleParameter(":tipo_conteudo", OracleType.VarChar, 1, "tipo_conteudo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":obs", OracleType.VarChar, 2000, "obs"));

            //Insert do Adapter
            sSql = "INSERT INTO cont_banco_layout_padrao " +
                   " (banco, tipo, campo, descricao, tamanho, tipo_conteudo, obs) VALUES " +
                   " (:banco, :tipo, :campo, :descricao, :tamanho, :tipo_conteudo, :obs)";

            oInsCmd = null;
            // Inserts a definition with all seven columns taken from the DataRow.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oInsCmd.Parameters.Add(new OracleParameter(":tipo", OracleType.Number, 10, "tipo"));
            oInsCmd.Parameters.Add(new OracleParameter(":campo", OracleType.VarChar, 10, "campo"));
            oInsCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 50, "descricao"));
            oInsCmd.Parameters.Add(new OracleParameter(":tamanho", OracleType.Number, 4, "tamanho"));
            oInsCmd.Parameters.Add(new OracleParameter(":tipo_conteudo", OracleType.VarChar, 1, "tipo_conteudo"));
            oInsCmd.Parameters.Add(new OracleParameter(":obs", OracleType.VarChar, 2000, "obs"));

            //Delete do Adapter
            sSql = "DELETE from cont_banco_layout_padrao " +
                    " where banco = :banco " +
                    " and tipo = :tipo " +
                    " and campo = :campo";

            oDelCmd = null;
            // Deletes by the original banco, tipo and campo. Values already stored in
            // cont_banco_layout for that campo are not removed by this command.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oDelCmd.Parameters.Add(new OracleParameter(":tipo", OracleType.Number, 10, "tipo"));
            oDelCmd.Parameters.Add(new OracleParameter(":campo", OracleType.VarChar, 10, "campo"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for cont_especie_titulo, a list of codigo and descricao pairs per banco. The
        /// write commands match rows on banco and codigo.
        /// </summary>
        public OracleDataAdapter CONT_ESPECIE_TITULO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // banco DBNull lists the codes of every banco, and a value lists one banco's codes in
            // codigo order.
            sSql = " select a.banco, a.codigo, a.descricao from cont_especie_titulo a " +
                    " where (:banco is null or a.banco = :banco) " +
                    " order by a.banco, a.codigo ";


            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10));

            // Update do adapter
            sSql = "update cont_especie_titulo " +
                    " set descricao = :descricao " +
                    " where banco = :banco " +
                    " and codigo = :codigo";

            //Update do Adapter
            oUpdCmd = null;
            // Only descricao can change. banco and codigo locate the row through their current
            // values.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

            //Insert do Adapter
            sSql = "INSERT INTO cont_especie_titulo " +
                   " (banco, codigo, descricao) VALUES " +
                   " (:banco, :codigo, :descricao)";

            oInsCmd = null;
            // Inserts a new banco and codigo pair with its descricao, all taken from the DataRow.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

            //Delete do Adapter
            sSql = "DELETE from cont_especie_titulo " +
                    " where banco = :banco " +
                    " and codigo = :codigo";

            oDelCmd = null;
            // Deletes by the original banco and codigo of the removed DataRow.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oDelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for cont_movto_remessa, laid out like CONT_ESPECIE_TITULO: a descricao per banco
        /// and codigo pair, with the same optional banco filter.
        /// </summary>
        public OracleDataAdapter CONT_MOVTO_REMESSA(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // The query reads exactly the three columns the write commands use, so a filled
            // DataTable goes back through Update with no extra columns.
            sSql = " select a.banco, a.codigo, a.descricao from cont_movto_remessa a " +
                    " where (:banco is null or a.banco = :banco) " +
                    " order by a.banco, a.codigo ";


            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10));

            // Update do adapter
            sSql = "update cont_movto_remessa " +
                    " set descricao = :descricao " +
                    " where banco = :banco " +
                    " and codigo = :codigo";

            //Update do Adapter
            oUpdCmd = null;
            // Changes descricao only. A DataRow whose banco or codigo was edited is looked up
            // under the new pair.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

            //Insert do Adapter
            sSql = "INSERT INTO cont_movto_remessa " +
                   " (banco, codigo, descricao) VALUES " +
                   " (:banco, :codigo, :descricao)";

            oInsCmd = null;
            // Inserts banco, codigo and descricao from the DataRow, so the caller supplies both
            // key columns.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

            //Delete do Adapter
            sSql = "DELETE from cont_movto_remessa " +
                    " where banco = :banco " +
                    " and codigo = :codigo";

            oDelCmd = null;
            // Matching on both columns removes one codigo of one banco, using the removed
            // DataRow's original values.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oDelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for crec_tipo_movto_retorno, which holds a nome and a numeric cobranca for each
        /// cnb and codigo pair.
        /// </summary>
        public OracleDataAdapter CREC_TIPO_MOVTO_RETORNO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // cnb is the optional filter here. DBNull lists every cnb, and a value lists only that
            // cnb, in codigo order.
            sSql = " select a.cnb, a.codigo, a.nome, a.cobranca from crec_tipo_movto_retorno a " +
                    " where (:cnb is null or a.cnb = :cnb) " +
                    " order by a.cnb, a.codigo ";


            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10));

            // Update do adapter
            sSql = "update crec_tipo_movto_retorno " +
                    " set nome = :nome, " +
                    " cobranca = :cobranca " +
                    " where cnb = :cnb " +
                    " and codigo = :codigo";

            //Update do Adapter
            oUpdCmd = null;
            // nome and cobranca are written together to the row matched by the current cnb and
            // codigo.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10, "cnb"));
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            oUpdCmd.Parameters.Add(new OracleParameter(":cobranca", OracleType.Number, 10, "cobranca"));

            //Insert do Adapter
            sSql = "INSERT INTO crec_tipo_movto_retorno " +
                   " (cnb, codigo, nome, cobranca) VALUES " +
                   " (:cnb, :codigo, :nome, :cobranca)";

            oInsCmd = null;
            // Inserts all four columns from the DataRow, including cnb and codigo as the key.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10, "cnb"));
            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            oInsCmd.Parameters.Add(new OracleParameter(":cobranca", OracleType.Number, 10, "cobranca"));

            //Delete do Adapter
            sSql = "DELETE from crec_tipo_movto_retorno " +
                    " where cnb = :cnb " +
                    " and codigo = :codigo";

            oDelCmd = null;
            // Deletes by the original cnb and codigo of the removed DataRow.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10, "cnb"));
            oDelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for crec_tipo_ocorrencia_retorno, a nome per cnb and codigo pair, with the same
        /// optional cnb filter as the retorno movement adapter.
        /// </summary>
        public OracleDataAdapter CREC_TIPO_OCORRENCIA_RETORNO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // DBNull for cnb lists every pair, ordered by cnb and then codigo.
            sSql = " select a.cnb, a.codigo, a.nome from crec_tipo_ocorrencia_retorno a " +
                    " where (:cnb is null or a.cnb = :cnb) " +
                    " order by a.cnb, a.codigo ";


            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10));

            // Update do adapter
            sSql = "update crec_tipo_ocorrencia_retorno " +
                    " set nome = :nome " +
                    " where cnb = :cnb " +
                    " and codigo = :codigo";

            //Update do Adapter
            oUpdCmd = null;
            // Only nome is updated, on the row matched by the current cnb and codigo.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10, "cnb"));
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));

            //Insert do Adapter
            sSql = "INSERT INTO crec_tipo_ocorrencia_retorno " +
                   " (cnb, codigo, nome) VALUES " +
                   " (:cnb, :codigo, :nome)";

            oInsCmd = null;
            // Inserts cnb, codigo and nome from the DataRow.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10, "cnb"));
            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));

            //Delete do Adapter
            sSql = "DELETE from crec_tipo_ocorrencia_retorno " +
                    " where cnb = :cnb " +
                    " and codigo = :codigo";

            oDelCmd = null;
            // Deletes by the original cnb and codigo.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10, "cnb"));
            oDelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for cpag_bordero_tipo_movto, which follows the same banco, codigo and descricao
        /// pattern as CONT_ESPECIE_TITULO and CONT_MOVTO_REMESSA.
        /// </summary>
        public OracleDataAdapter CPAG_BORDERO_TIPO_MOVTO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // banco DBNull lists all rows, and a value lists one banco's codes.
            sSql = " select a.banco, a.codigo, a.descricao from cpag_bordero_tipo_movto a " +
                    " where (:banco is null or a.banco = :banco) " +
                    " order by a.banco, a.codigo ";


            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10));

            // Update do adapter
            sSql = "update cpag_bordero_tipo_movto " +
                    " set descricao = :descricao " +
                    " where banco = :banco " +
                    " and codigo = :codigo";

            //Update do Adapter
            oUpdCmd = null;
            // Changes descricao on the row matched by the current banco and codigo.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

            //Insert do Adapter
            sSql = "INSERT INTO cpag_bordero_tipo_movto " +
                   " (banco, codigo, descricao) VALUES " +
                   " (:banco, :codigo, :descricao)";

            oInsCmd = null;
            // Inserts the three columns from the DataRow.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));


            //Delete do Adapter
            sSql = "DELETE from cpag_bordero_tipo_movto " +
                    " where banco = :banco " +
                    " and codigo = :codigo";

            oDelCmd = null;
            // Deletes by the original banco and codigo.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oDelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for cpag_tipo_ocorrencia_retorno, keyed by cnb and codigo. Besides nome, it
        /// carries a codigo_operacao held as text of up to 10 characters.
        /// </summary>
        public OracleDataAdapter CPAG_TIPO_OCORRENCIA_RETORNO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // cnb DBNull lists every row, ordered by cnb and then codigo.
            sSql = " select a.cnb, a.codigo, a.nome, a.codigo_operacao from cpag_tipo_ocorrencia_retorno a " +
                    " where (:cnb is null or a.cnb = :cnb) " +
                    " order by a.cnb, a.codigo ";


            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10));

            // Update do adapter
            sSql = "update cpag_tipo_ocorrencia_retorno " +
                    " set nome = :nome , codigo_operacao = :codigo_operacao " +
                    " where cnb = :cnb " +
                    " and codigo = :codigo";

            //Update do Adapter
            oUpdCmd = null;
            // nome and codigo_operacao are both rewritten on the row matched by the current cnb
            // and codigo.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10, "cnb"));
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo_operacao", OracleType.VarChar, 10, "codigo_operacao"));

            //Insert do Adapter
            sSql = "INSERT INTO cpag_tipo_ocorrencia_retorno " +
                   " (cnb, codigo, nome, codigo_operacao) VALUES " +
                   " (:cnb, :codigo, :nome, :codigo_operacao)";

            oInsCmd = null;
            // Inserts all four columns from the DataRow.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10, "cnb"));
            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            oInsCmd.Parameters.Add(new OracleParameter(":codigo_operacao", OracleType.VarChar, 10, "codigo_operacao"));

            //Delete do Adapter
            sSql = "DELETE from cpag_tipo_ocorrencia_retorno " +
                    " where cnb = :cnb " +
                    " and codigo = :codigo";

            oDelCmd = null;
            // Deletes by the original cnb and codigo.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10, "cnb"));
            oDelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for crec_motivo_rejeicao in which the update finds rows by ROWID rather than by
        /// column values. This lets cnb, ocorrencia and rejeicao, which the delete uses as its
        /// match, all be edited.
        /// </summary>
        public OracleDataAdapter CREC_MOTIVO_REJEICAO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // chave_ocorrencia pads cnb and ocorrencia to four characters each: cnb 1 and
            // ocorrencia 2 give 00010002, and longer values are cut to their first four
            // characters. chave is the row's ROWID, read so the update can reach the same physical
            // row again. Rows are ordered by cnb, ocorrencia and rejeicao.
            sSql = " select a.cnb, lpad(cnb,4,'0')||lpad(ocorrencia,4,'0') chave_ocorrencia, a.rejeicao, a.codigo_operacao, a.descricao, a.ocorrencia, a.rowid chave from crec_motivo_rejeicao a " +
                    " where (:cnb is null or a.cnb = :cnb) " +
                    " order by a.cnb, a.ocorrencia, a.rejeicao ";


            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10));

            // Update do adapter
            sSql = "update crec_motivo_rejeicao " +
                    " set codigo_operacao = :codigo_operacao, " +
                    " descricao = :descricao, " +
                    " ocorrencia = :ocorrencia, " +
                    " rejeicao = :rejeicao, " +
                    " cnb = :cnb " +
                    " where rowid = :chave";

            //Update do Adapter
            oUpdCmd = null;
            // Every data column, the key columns included, is set from the current DataRow values,
            // and the where clause uses only the ROWID. So an edit of cnb from 1 to 2 still
            // reaches the row that was read.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10, "cnb"));
            oUpdCmd.Parameters.Add(new OracleParameter(":ocorrencia", OracleType.Number, 10, "ocorrencia"));
            oUpdCmd.Parameters.Add(new OracleParameter(":rejeicao", OracleType.Number, 10, "rejeicao"));
            oUpdCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
	        oUpdCmd.Parameters.Add(new OracleParameter(":codigo_operacao", OracleType.VarChar, 10, "codigo_operacao"));
	        // chave is sent as text of up to 20 characters and compared with rowid by the
	        // database. A DataRow added after Fill has no chave from the query until the table is
	        // filled again.
	        oUpdCmd.Parameters.Add(new OracleParameter(":chave", OracleType.VarChar, 20, "chave"));
	
            //Insert do Adapter
            sSql = "INSERT INTO crec_motivo_rejeicao " +
                    " (cnb, ocorrencia, rejeicao, descricao, codigo_operacao) VALUES " +
                    " (:cnb, :ocorrencia, :rejeicao, :descricao, :codigo_operacao)";

            oInsCmd = null;
            // The insert sends neither chave nor chave_ocorrencia, since both exist only in the
            // query result.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10, "cnb"));
            oInsCmd.Parameters.Add(new OracleParameter(":ocorrencia", OracleType.Number, 10, "ocorrencia"));
            oInsCmd.Parameters.Add(new OracleParameter(":rejeicao", OracleType.Number, 10, "rejeicao"));
            oInsCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            oInsCmd.Parameters.Add(new OracleParameter(":codigo_operacao", OracleType.VarChar, 10, "codigo_operacao"));

            //Delete do Adapter
            sSql = "DELETE from crec_motivo_rejeicao " +
                    " where cnb = :cnb " +
                    " and ocorrencia = :ocorrencia and rejeicao = :rejeicao";

            oDelCmd = null;
            // Deletes by cnb, ocorrencia and rejeicao from the removed DataRow's original version,
            // not by rowid.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":cnb", OracleType.Number, 10, "cnb"));
            oDelCmd.Parameters.Add(new OracleParameter(":ocorrencia", OracleType.Number, 10, "ocorrencia"));
            oDelCmd.Parameters.Add(new OracleParameter(":rejeicao", OracleType.Number, 10, "rejeicao"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for crec_titulo_situacao: a nome and a one-character permite_movto for each
        /// codigo.
        /// </summary>
        public OracleDataAdapter CREC_TITULO_SITUACAO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();

		// codigo DBNull lists every row ordered by nome, and a value lists only that codigo.
		sSql = "select codigo, nome, permite_movto "+
                   " from crec_titulo_situacao " +
                   " where (:CODIGO is null or codigo = :codigo) " +
                   " order by nome";

            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            // Update do adapter
		sSql = "update crec_titulo_situacao "+
                   "  set nome = :nome, " +
                   "      permite_movto = :permite_movto " +
                   "  where codigo = :codigo";


            //Update do Adapter
            oUpdCmd = null;
            // Rewrites nome and permite_movto on the row matched by the current codigo. codigo
            // itself is not in the set list.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10,"codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
		oUpdCmd.Parameters.Add(new OracleParameter(":permite_movto", OracleType.VarChar, 1, "permite_movto"));

            //Insert do Adapter
		sSql = "INSERT INTO crec_titulo_situacao "+
                    " (codigo, nome, permite_movto) VALUES "+
                    " (:codigo, :nome, :permite_movto) ";


            oInsCmd = null;
            // Inserts codigo, nome and permite_movto from the DataRow.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
		oInsCmd.Parameters.Add(new OracleParameter(":permite_movto", OracleType.VarChar, 1, "permite_movto"));

            //Delete do Adapter
		sSql = "DELETE from crec_titulo_situacao "+
                    " WHERE codigo = :CODIGO ";
	

            oDelCmd = null;
            // Deletes by the original codigo. The source column CODIGO still reaches the codigo
            // column, because the DataTable matches column names case-insensitively when the name
            // is unique.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for crec_alinea: a nome and a one-character cheque_devolvido for each codigo,
        /// with the same optional codigo filter as the other single-key adapters.
        /// </summary>
        public OracleDataAdapter CREC_ALINEA(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();

		// Rows come back ordered by nome, not by codigo.
		sSql = "select codigo, nome, cheque_devolvido "+
                   " from crec_alinea " +
                   " where (:CODIGO is null or codigo = :codigo) " +
                   " order by nome";

            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            // Update do adapter
		sSql = "update crec_alinea "+
                   "  set nome = :nome, " +
                   "      cheque_devolvido = :cheque_devolvido " +
                   "  where codigo = :codigo";


            //Update do Adapter
            oUpdCmd = null;
            // Changes nome and cheque_devolvido on the row matched by the current codigo.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10,"codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
		oUpdCmd.Parameters.Add(new OracleParameter(":cheque_devolvido", OracleType.VarChar, 1, "cheque_devolvido"));

            //Insert do Adapter
		sSql = "INSERT INTO crec_alinea "+
                    " (codigo, nome, cheque_devolvido) VALUES "+
                    " (:codigo, :nome, :cheque_devolvido) ";


            oInsCmd = null;
            // Inserts the three columns from the DataRow. codigo must be supplied by the caller.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
		oInsCmd.Parameters.Add(new OracleParameter(":cheque_devolvido", OracleType.VarChar, 1, "cheque_devolvido"));

            //Delete do Adapter
		sSql = "DELETE from crec_alinea "+
                    " WHERE codigo = :CODIGO ";
	
            oDelCmd = null;
            // Deletes by the original codigo.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for cpag_titulo_tipo, a simple list of codigo and nome pairs.
        /// </summary>
        public OracleDataAdapter CPAG_TITULO_TIPO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();

            // codigo DBNull lists every row ordered by nome.
            sSql = "select codigo, nome " +
                   " from cpag_titulo_tipo " +
                   " where (:CODIGO is null or codigo = :codigo) " +
                   " order by nome";

            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            // Update do adapter
            sSql = "update cpag_titulo_tipo " +
                   "  set nome = :nome " +
                   "  where codigo = :codigo";


            //Update do Adapter
            oUpdCmd = null;
            // Only nome is updated, on the row matched by the current codigo.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));

            //Insert do Adapter
            sSql = "INSERT INTO cpag_titulo_tipo " +
                   " (codigo, nome) VALUES " +
                   " (:codigo, :nome) ";


            oInsCmd = null;
            // Inserts codigo and nome from the DataRow.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));

            //Delete do Adapter
            sSql = "DELETE from cpag_titulo_tipo " +
                   " WHERE codigo = :CODIGO ";

            oDelCmd = null;
            // Deletes by the original codigo.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for cpag_bordero_forma_lancto, a list of codigo and descricao pairs ordered by
        /// descricao.
        /// </summary>
        public OracleDataAdapter CPAG_BORDERO_FORMA_LANCTO(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();

            // codigo DBNull lists every row, and a value lists only that codigo.
            sSql = "select codigo, descricao " +
                   " from cpag_bordero_forma_lancto " +
                   " where (:CODIGO is null or codigo = :codigo) " +
                   " order by descricao";

            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            oSelCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            // Update do adapter
            sSql = "update cpag_bordero_forma_lancto " +
                   "  set descricao = :descricao " +
                   "  where codigo = :codigo";


            //Update do Adapter
            oUpdCmd = null;
            // Only descricao is updated, on the row matched by the current codigo.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oUpdCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

            //Insert do Adapter
            sSql = "INSERT INTO cpag_bordero_forma_lancto " +
                   " (codigo, descricao) VALUES " +
                   " (:codigo, :descricao) ";


            oInsCmd = null;
            // Inserts codigo and descricao from the DataRow.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            oInsCmd.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

            //Delete do Adapter
            sSql = "DELETE from cpag_bordero_forma_lancto " +
                   " WHERE codigo = :CODIGO ";

            oDelCmd = null;
            // Deletes by the original codigo.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Adapter for CONT_BANCO_PRACA_COBRANCA, whose rows hold only a banco and a cep. Both
        /// columns together identify a row.
        /// </summary>
        public OracleDataAdapter CONT_BANCO_PRACA_COBRANCA(string Sessao)
        {
            string sSql = "";
            Classe.Sessao = Sessao;
            OracleCommand oSelCmd, oInsCmd, oUpdCmd, oDelCmd;
            OracleConnection oCon = Classe.ConexaoBanco();
            // The update matches on the key as last read or saved (the row's original banco and
            // cep) and then writes the new banco and cep.
            sSql = " select banco, cep, banco banco_anterior, cep cep_anterior " +
                    " from CONT_BANCO_PRACA_COBRANCA " +
                    " where (:banco is null or banco = :banco) " +
                    " order by banco, cep ";


            //Select do adapter
            oSelCmd = null;
            oSelCmd = new OracleCommand(sSql, oCon);
            oSelCmd.CommandType = CommandType.Text;

            // banco DBNull lists every pair, and a value lists that banco's cep values, ordered by
            // cep.
            oSelCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10));

            // Update do adapter
            sSql = "update CONT_BANCO_PRACA_COBRANCA " +
                    " set cep = :cep, " +
                    " banco = :banco " +
                    " where banco = :banco_anterior " +
                    " and cep = :cep_anterior";

            //Update do Adapter
            oUpdCmd = null;
            // For example, a row read as banco 1, cep 500 and edited to cep 600 runs set cep =
            // 600, banco = 1 where banco = 1 and cep = 500. After Update accepts the change, the
            // original version becomes 1 and 600.
            oUpdCmd = new OracleCommand(sSql, oCon);
            oUpdCmd.CommandType = CommandType.Text;
            oUpdCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oUpdCmd.Parameters.Add(new OracleParameter(":cep", OracleType.Number, 10, "cep"));
            // These parameters read the original version of the banco and cep columns.
            // banco_anterior and cep_anterior from the query are not what feeds them.
            oUpdCmd.Parameters.Add(new OracleParameter(":banco_anterior", OracleType.Number, 10, "banco")).SourceVersion = DataRowVersion.Original;
            oUpdCmd.Parameters.Add(new OracleParameter(":cep_anterior", OracleType.Number, 10, "cep")).SourceVersion = DataRowVersion.Original;

            //Insert do Adapter
            sSql = "INSERT INTO CONT_BANCO_PRACA_COBRANCA " +
                   " (banco, cep) VALUES " +
                   " (:banco, :cep)";

            oInsCmd = null;
            // Inserts the banco and cep pair from the DataRow.
            oInsCmd = new OracleCommand(sSql, oCon);
            oInsCmd.CommandType = CommandType.Text;

            oInsCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oInsCmd.Parameters.Add(new OracleParameter(":cep", OracleType.Number, 10, "cep"));
            //Delete do Adapter
            sSql = "DELETE from CONT_BANCO_PRACA_COBRANCA " +
                    " WHERE banco = :banco and cep = :cep ";

            oDelCmd = null;
            // Deletes by banco and cep from the removed DataRow's original version, so an edited
            // and then deleted pair is removed under the values it was read with.
            oDelCmd = new OracleCommand(sSql, oCon);
            oDelCmd.CommandType = CommandType.Text;
            oDelCmd.Parameters.Add(new OracleParameter(":banco", OracleType.Number, 10, "banco"));
            oDelCmd.Parameters.Add(new OracleParameter(":cep", OracleType.Number, 10, "cep"));

            //Adapter setando os comandos

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = oSelCmd;
            adapter.UpdateCommand = oUpdCmd;
            adapter.DeleteCommand = oDelCmd;
            adapter.InsertCommand = oInsCmd;

            return adapter;

        }

        /// <summary>
        /// Does nothing beyond the field initializers, which create the shared ClasseBelvebex
        /// instance and the empty adapter.
        /// </summary>
        public SFinanceiro()
        {
        }
    }
}
