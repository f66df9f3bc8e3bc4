/*
 * Builds Oracle data adapters for marketing tables: companies, their contact log,
 * completion-reason codes and loyalty points. Each public method stores a session on the shared
 * Classe object, takes a connection from it, and wires select, update, insert and delete commands
 * on that connection into a new adapter. Select parameters have no source column, so the caller
 * sets their values before Fill. The other commands take their values from DataRow columns by
 * source-column name when the adapter's Update runs.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using ClasseBelvebex;


namespace SMarketing
{
  /// <summary>
  /// Every method follows the same pattern and returns the adapter it builds, which is also stored
  /// in the adapter field.
  /// </summary>
  public class SMarketing
    {
        /// <summary>
        /// Shared by all methods: each call overwrites its Sessao before asking it for a
        /// connection, so one call's session affects the next ConexaoBanco call.
        /// </summary>
        ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Reassigned by every method, so it holds only the adapter from the most recent call.
        /// </summary>
        OracleDataAdapter adapter = new OracleDataAdapter();

          /// <summary>
          /// Returns an adapter that reads company rows from the v_mark_empresas view and writes
          /// edits back to the mark_empresas table.
          /// </summary>
          public OracleDataAdapter V_MARK_EMPRESAS(string Sessao)
        {
            string _SQL = "";
            Classe.Sessao = Sessao;

            OracleConnection conn = Classe.ConexaoBanco();

            // Leaving :codigo null returns every company of :empresa, sorted by nome. Setting it
            // returns only the row with that codigo in that empresa. For example, empresa 1 with
            // codigo null returns all of company 1's rows, and empresa 1 with codigo 42 returns at
            // most that one.
            _SQL = "select nome, pessoa_contato, telefone, ramo_atividade, representante, codigo, data_agenda, " +
                " nome_regiao, desc_cidade, situacao_concluido_motivo, obs, data_contato " +
                " from v_mark_empresas " +
                " where ((:codigo is null and empresa = :empresa) or (empresa = :empresa and codigo = :codigo)) " +
                " order by nome";

            OracleCommand comm;

            comm = new OracleCommand(_SQL, conn);
            comm.CommandType = CommandType.Text;
            // Each named placeholder is added once, though :empresa and :codigo each appear more
            // than once in the SQL text.
            comm.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            comm.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
            
            // The view's column names differ from the table's: nome is written to nome_fantasia
            // and telefone to fone. Columns such as obs, data_contato or nome_regiao are read but
            // never written.
            _SQL = "UPDATE mark_empresas " +
                    " SET nome_fantasia = :nome, " +
                    " pessoa_contato = :pessoa_contato, " +
                    " fone = :telefone, " +
                    " data_agenda = :data_agenda, " +
                    " representante = :representante, " +
                    " ramo_atividade = :ramo_atividade, " +
                    " situacao_concluido_motivo = :situacao_concluido_motivo " +
                    " WHERE codigo = :codigo";

            OracleCommand UpdCommand;
            UpdCommand = new OracleCommand(_SQL, conn);
            UpdCommand.CommandType = CommandType.Text;
            // The WHERE uses the row's current codigo, so changing codigo in the DataTable makes
            // the update target the new key rather than the row originally read.
            UpdCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            UpdCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            UpdCommand.Parameters.Add(new OracleParameter(":pessoa_contato", OracleType.VarChar, 100, "pessoa_contato"));
            UpdCommand.Parameters.Add(new OracleParameter(":telefone", OracleType.VarChar, 20, "telefone"));            
            UpdCommand.Parameters.Add(new OracleParameter(":data_agenda", OracleType.DateTime, 20, "data_agenda"));
            UpdCommand.Parameters.Add(new OracleParameter(":representante", OracleType.Number, 10, "representante"));
            UpdCommand.Parameters.Add(new OracleParameter(":ramo_atividade", OracleType.Number, 10, "ramo_atividade"));
            UpdCommand.Parameters.Add(new OracleParameter(":situacao_concluido_motivo", OracleType.Number, 10, "situacao_concluido_motivo"));
                        
            _SQL = " ";

            OracleCommand InsCommand; 
            InsCommand = new OracleCommand(_SQL, conn);
            InsCommand.CommandType = CommandType.Text;

                      
            // Deletes by codigo alone, with no empresa condition.
            _SQL = "DELETE from mark_empresas " +
                    " WHERE codigo = :codigo ";

            OracleCommand DelCommand;
            DelCommand = new OracleCommand(_SQL, conn);
            DelCommand.CommandType = CommandType.Text;
            DelCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            // A fresh adapter replaces the shared field, so an adapter handed out by an earlier
            // call keeps its own commands.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = comm;
            adapter.UpdateCommand = UpdCommand;
            adapter.DeleteCommand = DelCommand;
            adapter.InsertCommand = InsCommand;

            return adapter;
        }

          /// <summary>
          /// Returns an adapter over the contact log of mark_empresas_atendimento. Each entry is
          /// keyed by empresa, codigo and data_contato, so updates and deletes key on those three
          /// columns.
          /// </summary>
          public OracleDataAdapter MARK_EMPRESAS_ATENDIMENTO(string Sessao)
        {
            string _SQL = "";
            Classe.Sessao = Sessao;

            OracleConnection conn = Classe.ConexaoBanco();

            // decode shows nome_usuario, or falls back to the login column of sist_usuario when
            // the name is null. The (+) outer join keeps entries whose login has no user row,
            // giving a null desc_usuario. The exists clause drops entries whose codigo is absent
            // from v_mark_empresas. The constant controle column is 1 on every fetched row. Newest
            // contacts come first.
            _SQL = "select a.data_contato, " +
                " a.login, " +
                " a.empresa, " +
                " a.codigo, " +
                " decode(b.nome_usuario, null, b.login, b.nome_usuario) desc_usuario, " +
                " a.informacao, " +
                " 1 controle " +
                " from mark_empresas_atendimento a, sist_usuario b " +
                " where ((:CODIGO is null and a.empresa = :empresa) or (a.empresa = :empresa and a.codigo = :codigo)) " +
                " and a.login = b.codigo(+) " +
                " and exists (select ma.codigo from v_mark_empresas ma where ma.codigo = a.codigo) " +
                " order by data_contato desc";

            OracleCommand comm;

            comm = new OracleCommand(_SQL, conn);
            comm.CommandType = CommandType.Text;
            // Bound with size 5 here, while the company adapter binds :empresa with size 10.
            comm.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 5));
            comm.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
            

            // SET writes the row's current data_contato, while the WHERE matches the original one.
            // This lets a user change the contact time of an entry and still hit the stored row.
            _SQL = "UPDATE mark_empresas_atendimento " +
                    " SET " +
                    " data_contato = :data_contato,  " +
                    " informacao = :informacao, " +
                    " login = :login " +
                    " WHERE codigo = :codigo " +
                    " and empresa = :empresa " +
                    " and data_contato = :old_data_contato "; 

            OracleCommand UpdCommand;
            UpdCommand = new OracleCommand(_SQL, conn);
            UpdCommand.CommandType = CommandType.Text;                   
            UpdCommand.Parameters.Add(new OracleParameter(":DATA_CONTATO", OracleType.DateTime, 20, "DATA_CONTATO"));
            UpdCommand.Parameters.Add(new OracleParameter(":INFORMACAO", OracleType.VarChar, 4000, "INFORMACAO"));    
            UpdCommand.Parameters.Add(new OracleParameter(":LOGIN", OracleType.Number, 5, "LOGIN"));
            // Update and delete match a row on empresa, codigo and the original data_contato, so
            // these columns must be filled in the DataTable.
            UpdCommand.Parameters.Add(new OracleParameter(":EMPRESA", OracleType.Number, 5, "EMPRESA"));
            UpdCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 15, "CODIGO"));
            // Same column as :DATA_CONTATO but the Original version. For example, if a row was
            // read with data_contato 10:00 and edited to 11:00, the statement sets 11:00 where
            // data_contato = 10:00.
            UpdCommand.Parameters.Add(new OracleParameter(":OLD_DATA_CONTATO", OracleType.DateTime, 20, "DATA_CONTATO")).SourceVersion = DataRowVersion.Original;
            

            // All five key and data columns come from the DataRow, so the caller must fill
            // empresa, codigo and data_contato before Update or the row cannot be matched later.
            _SQL = "INSERT INTO mark_empresas_atendimento " +
                    " (empresa, codigo, data_contato, informacao, login) VALUES " +
                    " (:empresa, :codigo, :data_contato, :informacao, :login)";

            OracleCommand InsCommand;
           
            InsCommand = new OracleCommand(_SQL, conn);
            InsCommand.CommandType = CommandType.Text;
            InsCommand.Parameters.Add(new OracleParameter(":DATA_CONTATO", OracleType.DateTime, 20, "DATA_CONTATO"));
            InsCommand.Parameters.Add(new OracleParameter(":INFORMACAO", OracleType.VarChar, 4000, "INFORMACAO"));
            InsCommand.Parameters.Add(new OracleParameter(":LOGIN", OracleType.Number, 5, "LOGIN"));
            InsCommand.Parameters.Add(new OracleParameter(":EMPRESA", OracleType.Number, 5, "EMPRESA"));
            InsCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 15, "CODIGO"));
           

            // Uses the original data_contato as well, so a row edited and then deleted before
            // Update is still found by the timestamp it was read with.
            _SQL = "DELETE from mark_empresas_atendimento " +
                    " WHERE empresa = :empresa and codigo = :codigo and data_contato = :old_data_contato ";

            OracleCommand DelCommand;
            DelCommand = new OracleCommand(_SQL, conn);
            DelCommand.CommandType = CommandType.Text;        
            DelCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 5, "empresa"));
            DelCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 15, "CODIGO"));
            DelCommand.Parameters.Add(new OracleParameter(":OLD_DATA_CONTATO", OracleType.DateTime, 20, "DATA_CONTATO")).SourceVersion = DataRowVersion.Original;

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = comm;
            adapter.UpdateCommand = UpdCommand;
            adapter.DeleteCommand = DelCommand;
            adapter.InsertCommand = InsCommand;

            return adapter;
        }

          /// <summary>
          /// Returns an adapter for the mark_situacao_concluido lookup table of codigo and
          /// descricao pairs. Its codes are what the company adapter writes into
          /// situacao_concluido_motivo.
          /// </summary>
          public OracleDataAdapter MARK_SITUACAO_CONCLUIDO(string Sessao)
        {
            string _SQL = "";
            Classe.Sessao = Sessao;

            OracleConnection conn = Classe.ConexaoBanco();

            // A null :codigo returns the whole table sorted by descricao. A value returns just
            // that code.
            _SQL = "select codigo, descricao from mark_situacao_concluido " +
                    " where ((:CODIGO is null) or (codigo = :codigo)) " +
                    " order by descricao";


            OracleCommand comm;

            comm = new OracleCommand(_SQL, conn);
            comm.CommandType = CommandType.Text;
            comm.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));


            _SQL = "UPDATE mark_situacao_concluido " +
                    " SET " +
                    " descricao = :descricao " +
                    " WHERE codigo = :codigo ";

            OracleCommand UpdCommand;
            UpdCommand = new OracleCommand(_SQL, conn);
            UpdCommand.CommandType = CommandType.Text;
            UpdCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            // The update is keyed on the current codigo column of the row.
            UpdCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 15, "CODIGO"));


            // codigo is taken from the DataRow, so new rows need a codigo assigned by the caller.
            _SQL = "INSERT INTO mark_situacao_concluido " +
                    " (codigo, descricao) VALUES " +
                    " (:codigo, :descricao)";

            OracleCommand InsCommand;

            InsCommand = new OracleCommand(_SQL, conn);
            InsCommand.CommandType = CommandType.Text;
            InsCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            InsCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 15, "CODIGO"));


            // Removes the lookup row by codigo only.
            _SQL = "DELETE from mark_situacao_concluido " +
                    " WHERE codigo = :codigo ";

            OracleCommand DelCommand;
            DelCommand = new OracleCommand(_SQL, conn);
            DelCommand.CommandType = CommandType.Text;
            DelCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 15, "CODIGO"));
           

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = comm;
            adapter.UpdateCommand = UpdCommand;
            adapter.DeleteCommand = DelCommand;
            adapter.InsertCommand = InsCommand;

            return adapter;
        }

          /// <summary>
          /// Returns an adapter for loyalty-point entries in mark_pontos_fidelidade, filtered by
          /// company and optionally by representative and client.
          /// </summary>
          public OracleDataAdapter MARK_PONTOS_FIDELIDADE(string Sessao)
          {
              string _SQL = "";
              Classe.Sessao = Sessao;

              OracleConnection conn = Classe.ConexaoBanco();

              // -1 acts as "any" for :representante and :cliente. For example, representante -1
              // with cliente 7 returns every entry of client 7 in that empresa. The joins are
              // inner joins, so entries whose representante is missing from v_coml_repres, or
              // whose cliente is missing from v_coml_cliente, are not returned.
              _SQL = "select a.empresa, a.codigo, a.representante, a.cliente, b.nome nome_repres, c.nome nome_cliente, a.data, " +
                  " a.historico, a.pontos, a.vencto, a.tipo " +
                  " from mark_pontos_fidelidade a, v_coml_repres b, v_coml_cliente c " +
                  " where a.empresa = :empresa " +
                  " and (:representante = -1 or a.representante = :representante) " +
                  " and (:cliente = -1 or a.cliente = :cliente) " +
                  " and a.representante = b.codigo " +
                  " and a.cliente = c.codigo " +
                  " order by a.data desc";


              OracleCommand comm;

              comm = new OracleCommand(_SQL, conn);
              comm.CommandType = CommandType.Text;
              // All three values must be set before Fill. :empresa has no "any" value, and a null
              // :representante or :cliente makes its comparison unknown, so no rows come back.
              comm.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
              comm.Parameters.Add(new OracleParameter(":representante", OracleType.Number, 10));
              comm.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 10));



              // Keyed on codigo plus empresa. Unlike the insert, the update writes data from the
              // row.
              _SQL = "UPDATE mark_pontos_fidelidade " +
                      " SET " +
                      " representante = :representante, " +
                      " cliente = :cliente, " +
                      " data = :data, " +
                      " historico = :historico, " +
                      " pontos = :pontos, " +
                      " vencto = :vencto, " +
                      " tipo = :tipo " +
                      " WHERE codigo = :codigo " +
                      " and empresa = :empresa";            

              OracleCommand UpdCommand;
              UpdCommand = new OracleCommand(_SQL, conn);
              UpdCommand.CommandType = CommandType.Text;
              UpdCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
              UpdCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 15, "CODIGO"));
              // Binding order differs from placeholder order in the SQL, so this relies on
              // matching by placeholder name.
              UpdCommand.Parameters.Add(new OracleParameter(":representante", OracleType.Number, 15, "representante"));
              UpdCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 15, "cliente"));
              UpdCommand.Parameters.Add(new OracleParameter(":data", OracleType.DateTime, 15, "data"));
              UpdCommand.Parameters.Add(new OracleParameter(":historico", OracleType.VarChar, 500, "historico"));
              UpdCommand.Parameters.Add(new OracleParameter(":pontos", OracleType.Number, 15, "pontos"));
              UpdCommand.Parameters.Add(new OracleParameter(":vencto", OracleType.DateTime, 15, "vencto"));
              UpdCommand.Parameters.Add(new OracleParameter(":tipo", OracleType.Number, 15, "tipo"));

              // data is set to the database's sysdate on insert. Whatever the DataRow holds in
              // data is ignored, which is why no :data parameter is added below.
              _SQL = "INSERT INTO mark_pontos_fidelidade " +
                      "(empresa, codigo, representante, cliente, data, historico, pontos, vencto, tipo) " +
              " values (:empresa, :codigo, :representante, :cliente, sysdate, :historico, :pontos, :vencto, :tipo) ";

              OracleCommand InsCommand;

              InsCommand = new OracleCommand(_SQL, conn);
              InsCommand.CommandType = CommandType.Text;
              InsCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
              // codigo comes from the row, so the caller must supply a codigo not already used for
              // that empresa.
              InsCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 15, "CODIGO"));
              InsCommand.Parameters.Add(new OracleParameter(":representante", OracleType.Number, 15, "representante"));
              InsCommand.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 15, "cliente"));
              InsCommand.Parameters.Add(new OracleParameter(":historico", OracleType.VarChar, 500, "historico"));
              InsCommand.Parameters.Add(new OracleParameter(":pontos", OracleType.Number, 15, "pontos"));
              InsCommand.Parameters.Add(new OracleParameter(":vencto", OracleType.DateTime, 15, "vencto"));
              InsCommand.Parameters.Add(new OracleParameter(":tipo", OracleType.Number, 15, "tipo"));


              // Deletes by the row's current empresa and codigo.
              _SQL = "DELETE from mark_pontos_fidelidade " +
                      " WHERE codigo = :codigo and empresa = :empresa";

              OracleCommand DelCommand;
              DelCommand = new OracleCommand(_SQL, conn);
              DelCommand.CommandType = CommandType.Text;
              DelCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
              DelCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 15, "codigo"));
             


              // As in the other methods, the adapter built here replaces the shared field before
              // it is returned.
              adapter = new OracleDataAdapter();
              adapter.SelectCommand = comm;
              adapter.UpdateCommand = UpdCommand;
              adapter.DeleteCommand = DelCommand;
              adapter.InsertCommand = InsCommand;

              return adapter;
          }
    }
}
