/*
 * Builds Oracle data adapters for the tables sist_estado, coml_regiao, agen_telefone,
 * coml_tipo_cliente and sist_perfil, a read-only one over the view v_coml_repres, and one that
 * runs SQL text supplied by the caller. Each method stores the session string on Classe, then gets
 * one OracleConnection from Classe.ConexaoBanco and builds its commands on it. Most adapters get a
 * filtered select plus insert, update and delete commands whose named parameters take their values
 * from DataRow columns. A caller sets the select's key parameter, fills a DataTable, edits it and
 * passes it back to Update. Every method also leaves the adapter it built in the class's adapter
 * field.
 */
using System;
using System.Data;
using System.Data.OracleClient;
namespace SControle {
    public partial class SControle {

        /// <summary>
        /// Returns an adapter whose four commands read and write sist_estado. All of them share the
        /// one connection obtained below, and the adapter opens and closes that connection itself
        /// during Fill and Update when it finds it closed.
        /// </summary>
        public OracleDataAdapter SIST_ESTADO(string Sessao) {
        
            string Select = "";
            // The session is set on Classe before ConexaoBanco is called below. Keep that order,
            // so the connection is requested only after Classe holds this caller's session.
            Classe.Sessao = Sessao;

            OracleCommand SelectCommand, UpdateCommand, DeleteCommand, InsertCommand;

            OracleConnection MyConnection = Classe.ConexaoBanco();
            // With the key parameter null, the first test holds for every row and the whole table
            // comes back sorted by descricao. With it set to 35, only the row whose codigo is 35
            // passes. Both placeholders resolve to the single parameter added below, because the
            // parameters are bound by name.
            Select = "select codigo, pais, descricao, sigla, perc_icms, desconto, perc_icms_entrada, codigo_ibge, retem_st, perc_fcp " +
                " from sist_estado " +
                " where (:CODIGO is null or codigo = :codigo) " +
                " order by descricao";
            SelectCommand = null;
            SelectCommand = new OracleCommand(Select, MyConnection);
            SelectCommand.CommandType = CommandType.Text;
            // This parameter has no source column, so the adapter never fills it from a row. The
            // caller sets its Value before Fill, and DBNull.Value makes the filter let every row
            // through.
            SelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Int32, 10));
            /* Update */
            Select = "update sist_estado set " +
                " descricao = :descricao, " +
                " pais = :pais, " +
                " sigla = :sigla, " +
                " perc_icms = :perc_icms, " +
                " desconto = :desconto, " +
                " perc_icms_entrada = :perc_icms_entrada, " +
                " codigo_ibge = :codigo_ibge, " +
                " retem_st = :retem_st, " +
                " perc_fcp = :perc_fcp " +
                " where codigo = :codigo";
            UpdateCommand = null;
            UpdateCommand = new OracleCommand(Select, MyConnection);
            UpdateCommand.CommandType = CommandType.Text;
            // The last argument of each parameter names the DataRow column that Update copies into
            // it. Because binding is by name, the order here need not match the SET list. The
            // WHERE compares codigo alone, so the original values of the other columns play no
            // part in finding the row.
            UpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Int32, 10, "codigo"));
            // The source column is written in capitals while the select returns descricao.
            // DataTable column lookup ignores case when no two columns differ only in case, so
            // this resolves to that column.
            UpdateCommand.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));
            UpdateCommand.Parameters.Add(new OracleParameter(":pais", OracleType.Int16, 10, "pais"));
            UpdateCommand.Parameters.Add(new OracleParameter(":sigla", OracleType.VarChar, 10, "sigla"));
            UpdateCommand.Parameters.Add(new OracleParameter(":perc_icms", OracleType.Double, 10, "perc_icms"));
            UpdateCommand.Parameters.Add(new OracleParameter(":desconto", OracleType.Double, 12, "desconto"));
            UpdateCommand.Parameters.Add(new OracleParameter(":perc_icms_entrada", OracleType.Double, 10, "perc_icms_entrada"));
            UpdateCommand.Parameters.Add(new OracleParameter(":codigo_ibge", OracleType.Number, 2, "codigo_ibge"));
            UpdateCommand.Parameters.Add(new OracleParameter(":retem_st", OracleType.VarChar, 1, "retem_st"));
            UpdateCommand.Parameters.Add(new OracleParameter(":perc_fcp", OracleType.Number, 2, "perc_fcp"));
            /* Insert */
            Select = "INSERT INTO sist_estado " +
                " (codigo, pais, descricao, sigla, perc_icms, desconto, perc_icms_entrada, codigo_ibge, retem_st, perc_fcp) VALUES " +
                " (:codigo, :pais, :DESCRICAO, :sigla, :perc_icms, :desconto, :perc_icms_entrada, :codigo_ibge, :retem_st, :perc_fcp)";
            // The insert takes codigo from the row like every other column, so a new DataRow must
            // already carry its key before Update. Nothing in this method produces one.
            InsertCommand = null;
            InsertCommand = new OracleCommand(Select, MyConnection);
            InsertCommand.CommandType = CommandType.Text;
            InsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Int32, 10, "codigo"));
            InsertCommand.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));
            InsertCommand.Parameters.Add(new OracleParameter(":pais", OracleType.Int16, 10, "pais"));
            InsertCommand.Parameters.Add(new OracleParameter(":sigla", OracleType.VarChar, 10, "sigla"));
            InsertCommand.Parameters.Add(new OracleParameter(":perc_icms", OracleType.Double, 10, "perc_icms"));
            InsertCommand.Parameters.Add(new OracleParameter(":desconto", OracleType.Double, 12, "desconto"));
            InsertCommand.Parameters.Add(new OracleParameter(":perc_icms_entrada", OracleType.Double, 10, "perc_icms_entrada"));
            InsertCommand.Parameters.Add(new OracleParameter(":codigo_ibge", OracleType.Number, 2, "codigo_ibge"));
            InsertCommand.Parameters.Add(new OracleParameter(":retem_st", OracleType.VarChar, 1, "retem_st"));
            InsertCommand.Parameters.Add(new OracleParameter(":perc_fcp", OracleType.Number, 2, "perc_fcp"));
            /* Delete */
            Select = "DELETE from sist_estado " +
                " WHERE codigo = :CODIGO ";
            DeleteCommand = null;
            DeleteCommand = new OracleCommand(Select, MyConnection);
            DeleteCommand.CommandType = CommandType.Text;
            // Rows removed from the filled DataTable are deleted by matching codigo only. The
            // parameter name and the placeholder use the same capitals.
            DeleteCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Int32, 10, "CODIGO"));

            // The adapter is stored in the class's adapter field as well as returned. After this
            // call the field refers to this adapter, replacing whatever an earlier call to any of
            // these methods left there.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;
            return adapter;
        }

        /// <summary>
        /// Same pattern for coml_regiao, with rows ordered by nome. Here the key regiao is text
        /// rather than a number, so the select parameter is a VarChar of up to 10 characters and
        /// the filter compares strings.
        /// </summary>
        public OracleDataAdapter COML_REGIAO(string Sessao) {
            
            string Select = "";
            Classe.Sessao = Sessao;

            OracleCommand SelectCommand, UpdateCommand, DeleteCommand, InsertCommand;

            OracleConnection MyConnection = Classe.ConexaoBanco();
            Select = "select regiao, nome " +
                " from coml_regiao " +
                " where (:REGIAO is null or regiao = :regiao)" +
                " order by nome";
            SelectCommand = null;
            SelectCommand = new OracleCommand(Select, MyConnection);
            SelectCommand.CommandType = CommandType.Text;
            // Left null, this parameter makes every region pass the filter. Set to a code, it
            // returns only that region.
            SelectCommand.Parameters.Add(new OracleParameter(":regiao", OracleType.VarChar, 10));
            /* Update */
            Select = "update coml_regiao set nome = :nome where regiao = :regiao";
            // Only nome is written by this update. regiao serves as the locator in the WHERE and
            // is read from the row's current value.
            UpdateCommand = null;
            UpdateCommand = new OracleCommand(Select, MyConnection);
            UpdateCommand.CommandType = CommandType.Text;
            UpdateCommand.Parameters.Add(new OracleParameter(":regiao", OracleType.VarChar, 10, "regiao"));
            UpdateCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            /* Insert */
            Select = "INSERT INTO coml_regiao " +
                " (regiao, nome) VALUES " +
                " (:regiao, :nome)";
            // Both columns come from the row, so the caller must fill regiao on every new row
            // before calling Update.
            InsertCommand = null;
            InsertCommand = new OracleCommand(Select, MyConnection);
            InsertCommand.CommandType = CommandType.Text;
            InsertCommand.Parameters.Add(new OracleParameter(":regiao", OracleType.VarChar, 10, "regiao"));
            InsertCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            /* Delete */
            Select = "DELETE from coml_regiao " +
                " WHERE regiao = :regiao ";
            DeleteCommand = null;
            DeleteCommand = new OracleCommand(Select, MyConnection);
            DeleteCommand.CommandType = CommandType.Text;
            // Deletion matches regiao only, using the same text key the select filters on.
            DeleteCommand.Parameters.Add(new OracleParameter(":regiao", OracleType.VarChar, 10, "regiao"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;
            return adapter;
        }

        /// <summary>
        /// Adapter for agen_telefone, keyed by a numeric codigo. Unlike SIST_ESTADO, this method
        /// binds the key as OracleType.Number rather than Int32.
        /// </summary>
        public OracleDataAdapter AGEN_TELEFONE(string Sessao) {
            
            string Select = "";
            Classe.Sessao = Sessao;

            OracleCommand SelectCommand, UpdateCommand, DeleteCommand, InsertCommand;

            OracleConnection MyConnection = Classe.ConexaoBanco();
            // The select reads all ten columns that the update and insert write. A DataTable
            // filled from it therefore holds every source column those commands name.
            Select = "select codigo, nome, pessoa_contato, fone, celular, fax, e_mail, correntista, " +
                " fone_alternativo, whatsapp " +
                " from agen_telefone " +
                " where (:CODIGO is null or codigo = :codigo) " +
                " order by nome";
            SelectCommand = null;
            SelectCommand = new OracleCommand(Select, MyConnection);
            SelectCommand.CommandType = CommandType.Text;
            SelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
            /* Update */
            Select = "update agen_telefone set nome = :nome, pessoa_contato = :pessoa_contato, fone = :fone, celular = :celular, fax = :fax, e_mail = :e_mail, correntista = :correntista, fone_alternativo = :fone_alternativo, whatsapp = :whatsapp where codigo = :codigo";
            // This update rewrites all nine non-key columns on each changed row, including columns
            // the user did not edit, taking their values from the row as it currently stands.
            UpdateCommand = null;
            UpdateCommand = new OracleCommand(Select, MyConnection);
            UpdateCommand.CommandType = CommandType.Text;
            // The key parameter is listed first while its placeholder appears last in the SQL.
            // This works because the parameters are bound by name, not by position.
            UpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            UpdateCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            UpdateCommand.Parameters.Add(new OracleParameter(":pessoa_contato", OracleType.VarChar, 100, "pessoa_contato"));
            UpdateCommand.Parameters.Add(new OracleParameter(":fone", OracleType.VarChar, 20, "fone"));
            UpdateCommand.Parameters.Add(new OracleParameter(":celular", OracleType.VarChar, 20, "celular"));
            UpdateCommand.Parameters.Add(new OracleParameter(":fax", OracleType.VarChar, 20, "fax"));
            UpdateCommand.Parameters.Add(new OracleParameter(":e_mail", OracleType.VarChar, 100, "e_mail"));
            UpdateCommand.Parameters.Add(new OracleParameter(":correntista", OracleType.Number, 7, "correntista"));
            UpdateCommand.Parameters.Add(new OracleParameter(":fone_alternativo", OracleType.VarChar, 20, "fone_alternativo"));
            UpdateCommand.Parameters.Add(new OracleParameter(":whatsapp", OracleType.VarChar, 30, "whatsapp"));
            /* Insert */
            Select = "INSERT INTO agen_telefone " +
                " (codigo, nome, pessoa_contato, fone, " +
                " celular, fax, e_mail, correntista, fone_alternativo, whatsapp) values " +
                " (:codigo, :nome, :pessoa_contato, :fone, " +
                " :celular, :fax, :e_mail, :correntista, :fone_alternativo, :whatsapp)";
            InsertCommand = null;
            // The insert names the ten columns in the same order as the select, and every value,
            // codigo included, comes from the new DataRow.
            InsertCommand = new OracleCommand(Select, MyConnection);
            InsertCommand.CommandType = CommandType.Text;
            InsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            InsertCommand.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
            InsertCommand.Parameters.Add(new OracleParameter(":pessoa_contato", OracleType.VarChar, 100, "pessoa_contato"));
            InsertCommand.Parameters.Add(new OracleParameter(":fone", OracleType.VarChar, 20, "fone"));
            InsertCommand.Parameters.Add(new OracleParameter(":celular", OracleType.VarChar, 20, "celular"));
            InsertCommand.Parameters.Add(new OracleParameter(":fax", OracleType.VarChar, 20, "fax"));
            InsertCommand.Parameters.Add(new OracleParameter(":e_mail", OracleType.VarChar, 100, "e_mail"));
            InsertCommand.Parameters.Add(new OracleParameter(":correntista", OracleType.Number, 7, "correntista"));
            InsertCommand.Parameters.Add(new OracleParameter(":fone_alternativo", OracleType.VarChar, 20, "fone_alternativo"));
            InsertCommand.Parameters.Add(new OracleParameter(":whatsapp", OracleType.VarChar, 30, "whatsapp"));
            /* Delete */
            Select = "DELETE from agen_telefone " +
                " WHERE codigo = :CODIGO ";
            DeleteCommand = null;
            DeleteCommand = new OracleCommand(Select, MyConnection);
            DeleteCommand.CommandType = CommandType.Text;
            // Deletion matches codigo only. The parameter uses the capitalised name written in the
            // DELETE text.
            DeleteCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;
            return adapter;
        }

        /// <summary>
        /// Read-only adapter over v_coml_repres returning codigo and nome. No insert, update or
        /// delete command is attached, so Update fails on a table holding changed rows, and the
        /// adapter serves Fill only.
        /// </summary>
        public OracleDataAdapter V_COML_REPRES_NOME(string Sessao) {
            
            string Select = "";
            Classe.Sessao = Sessao;

            OracleCommand SelectCommand;

            OracleConnection MyConnection = Classe.ConexaoBanco();
            Select = "select codigo, nome " +
                " from v_coml_repres " +
                " where (:CODIGO is null or codigo = :codigo) " +
                " order by nome";
            SelectCommand = null;
            SelectCommand = new OracleCommand(Select, MyConnection);
            SelectCommand.CommandType = CommandType.Text;
            // The caller sets this parameter before Fill. DBNull.Value lists every entry ordered
            // by nome, and a value returns the one matching codigo.
            SelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
            // Like the other methods, this one replaces the class's adapter field with the adapter
            // it returns.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            return adapter;
        }

        /// <summary>
        /// Two-column adapter for coml_tipo_cliente, keyed by codigo. Its filter and parameters
        /// follow the same pattern as SIST_ESTADO, and rows come back sorted by descricao.
        /// </summary>
        public OracleDataAdapter COML_TIPO_CLIENTE(string Sessao) {
            
            string Select = "";
            Classe.Sessao = Sessao;

            OracleCommand SelectCommand, UpdateCommand, DeleteCommand, InsertCommand;

            OracleConnection MyConnection = Classe.ConexaoBanco();
            Select = "select codigo, descricao " +
                " from coml_tipo_cliente " +
                " where (:CODIGO is null or codigo = :codigo) " +
                " order by descricao";
            SelectCommand = null;
            SelectCommand = new OracleCommand(Select, MyConnection);
            SelectCommand.CommandType = CommandType.Text;
            SelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
            /* Update */
            Select = "update coml_tipo_cliente set descricao = :descricao where codigo = :codigo";
            UpdateCommand = null;
            // Only descricao is written. codigo locates the row and is taken from the DataRow
            // through its source column.
            UpdateCommand = new OracleCommand(Select, MyConnection);
            UpdateCommand.CommandType = CommandType.Text;
            UpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            UpdateCommand.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));
            /* Insert */
            Select = "INSERT INTO coml_tipo_cliente " +
                " (codigo, descricao) VALUES " +
                " (:codigo, :DESCRICAO)";
            InsertCommand = null;
            // A new row must carry both codigo and descricao, since both are read from it when
            // Update runs the insert.
            InsertCommand = new OracleCommand(Select, MyConnection);
            InsertCommand.CommandType = CommandType.Text;
            InsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            InsertCommand.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));
            /* Delete */
            Select = "DELETE from coml_tipo_cliente " +
                " WHERE codigo = :CODIGO ";
            DeleteCommand = null;
            // Rows deleted from the DataTable are removed by codigo alone.
            DeleteCommand = new OracleCommand(Select, MyConnection);
            DeleteCommand.CommandType = CommandType.Text;
            DeleteCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;
            return adapter;
        }

        /// <summary>
        /// Wraps the caller's SQL text, exactly as given, into a select command with no parameters.
        /// The text must therefore be complete and hold no bind placeholders, and the filled table
        /// gets whatever columns the text returns. No write commands are attached, so this adapter
        /// only reads.
        /// </summary>
        public OracleDataAdapter SQL_CONSULTA(string Sessao, string SQL) {
            Classe.Sessao = Sessao;
            OracleCommand SelectCommand;

            // The session is stored before the connection is requested, in the same order as the
            // other methods.
            OracleConnection MyConnection = Classe.ConexaoBanco();
            SelectCommand = null;
            SelectCommand = new OracleCommand(SQL, MyConnection);
            SelectCommand.CommandType = CommandType.Text;

            // The new adapter also replaces the class's adapter field.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;

            return adapter;
        }

        /// <summary>
        /// Adapter for sist_perfil. Besides the stored columns, its select returns a computed
        /// Empresafilial column that no write command uses.
        /// </summary>
        public OracleDataAdapter SIST_PERFIL(string Sessao) {
            
            string Select = "";
            Classe.Sessao = Sessao;

            OracleCommand SelectCommand, UpdateCommand, DeleteCommand, InsertCommand;

            OracleConnection MyConnection = Classe.ConexaoBanco();
            // Empresafilial turns empresa and filial into text, left-pads each with zeros to three
            // characters and joins them, so empresa 1 and filial 12 give 001012. LPAD also cuts
            // longer text to three characters, so empresa 1234 contributes 123. Neither write
            // command names this column, so edits to it never reach the table.
            Select = "select codigo, descricao, data_criacao, tipo_liberacao, " +
                " lpad(to_char(empresa), 3,'0')||lpad(to_char(filial),3,'0') Empresafilial,  " +
                " empresa, filial, permite_chat, " +
                " inativa_correntista, possui_privilegios " +
                " from sist_perfil " +
                " where (:CODIGO is null or codigo = :codigo) " +
                " order by descricao";
            SelectCommand = null;
            SelectCommand = new OracleCommand(Select, MyConnection);
            SelectCommand.CommandType = CommandType.Text;
            SelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            Select = "update sist_perfil " +
                " set descricao = :descricao, " +
                " data_criacao = :data_criacao, " +
                " tipo_liberacao = :tipo_liberacao, " +
                " empresa = :empresa, " +
                " filial = :filial, " +
                " permite_chat = :permite_chat, " +
                " inativa_correntista = :inativa_correntista, " +
                " possui_privilegios = :possui_privilegios " +
                " where codigo = :codigo";
            UpdateCommand = null;
            // The update writes eight columns, data_criacao included, from the row's current
            // values. A row must therefore still hold its creation date when it is saved, or the
            // stored date is overwritten with what the row holds.
            UpdateCommand = new OracleCommand(Select, MyConnection);
            UpdateCommand.CommandType = CommandType.Text;
            UpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            UpdateCommand.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));
            // data_criacao is bound as a DateTime and is filled from the DataRow column of the
            // same name.
            UpdateCommand.Parameters.Add(new OracleParameter(":data_criacao", OracleType.DateTime, 20, "data_criacao"));
            UpdateCommand.Parameters.Add(new OracleParameter(":tipo_liberacao", OracleType.VarChar, 2, "tipo_liberacao"));
            UpdateCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 5, "empresa"));
            UpdateCommand.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 5, "filial"));
            UpdateCommand.Parameters.Add(new OracleParameter(":permite_chat", OracleType.VarChar, 1, "permite_chat"));
            UpdateCommand.Parameters.Add(new OracleParameter(":inativa_correntista", OracleType.VarChar, 1, "inativa_correntista"));
            UpdateCommand.Parameters.Add(new OracleParameter(":possui_privilegios", OracleType.VarChar, 1, "possui_privilegios"));

            Select = "INSERT INTO sist_perfil " +
                " (codigo, descricao, data_criacao, tipo_liberacao, " +
                " empresa, filial, permite_chat, inativa_correntista, possui_privilegios) " +
                " VALUES (:codigo, :descricao, :data_criacao, :tipo_liberacao, " +
                " :empresa, :filial, :permite_chat, :inativa_correntista, :possui_privilegios)";
            InsertCommand = null;
            // The insert names the nine stored columns and takes codigo from the row.
            // Empresafilial is left out because the select derives it.
            InsertCommand = new OracleCommand(Select, MyConnection);
            InsertCommand.CommandType = CommandType.Text;
            InsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            InsertCommand.Parameters.Add(new OracleParameter(":DESCRICAO", OracleType.VarChar, 100, "DESCRICAO"));
            InsertCommand.Parameters.Add(new OracleParameter(":data_criacao", OracleType.DateTime, 20, "data_criacao"));
            InsertCommand.Parameters.Add(new OracleParameter(":tipo_liberacao", OracleType.VarChar, 2, "tipo_liberacao"));
            InsertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 5, "empresa"));
            InsertCommand.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 5, "filial"));
            InsertCommand.Parameters.Add(new OracleParameter(":permite_chat", OracleType.VarChar, 1, "permite_chat"));
            InsertCommand.Parameters.Add(new OracleParameter(":inativa_correntista", OracleType.VarChar, 1, "inativa_correntista"));
            InsertCommand.Parameters.Add(new OracleParameter(":possui_privilegios", OracleType.VarChar, 1, "possui_privilegios"));

            Select = "DELETE from sist_perfil " +
                " WHERE codigo = :CODIGO ";
            DeleteCommand = null;
            // Deletion matches codigo only. Because the parameter is bound by name, the
            // capitalised placeholder in the text finds it.
            DeleteCommand = new OracleCommand(Select, MyConnection);
            DeleteCommand.CommandType = CommandType.Text;
            DeleteCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            // As in every method here, the class's adapter field is replaced with the adapter
            // returned.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;
            return adapter;
        }
    }
}
