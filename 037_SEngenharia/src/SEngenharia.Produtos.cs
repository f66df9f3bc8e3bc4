/*
 * Builds ADO.NET data adapters over the engineering product table, its unit-conversion table and
 * four small code tables. Each method stores the caller's session on Classe, takes a connection
 * from Classe.ConexaoBanco, and builds four commands on it. The select's filter parameters are
 * filled by the caller before Fill. The insert, update and delete parameters name DataTable
 * columns, so during Update the adapter copies each changed row's values into them. The finished
 * adapter is written to the shared adapter field and also returned, so Classe.Sessao and adapter
 * both hold whatever the most recent call left there.
 */
#region Usings

using System;
using System.Data;
using System.Data.OracleClient;

using ClasseBelvebex;

#endregion

namespace SEngenharia {
    public partial class SEngenharia {
        /// <summary>
        /// Produtos de Engenharia
        /// </summary>
        public OracleDataAdapter ENGE_PRODUTO(String Sessao) {
            // Builds the adapter for the product table, whose rows are keyed by empresa, produto
            // and produto_mestre. strSql holds each statement in turn. Each OracleCommand takes
            // the text as it stands when the command is built, so a later statement assigned to
            // strSql leaves earlier commands unchanged. A command must therefore be created before
            // strSql is overwritten.
            String strSql = "";

            #region Busca

            // The session is stored on Classe before ConexaoBanco is called, so the connection is
            // requested with this call's session already in place.
            Classe.Sessao = Sessao;

            // There is one command for each role the adapter can play. All four receive their text
            // and parameters first and are attached to the adapter only at the end.
            OracleCommand SelectCommand;
            OracleCommand InsertCommand;
            OracleCommand UpdateCommand;
            OracleCommand DeleteCommand;

            // All four commands share this connection object, and the method neither opens nor
            // closes it. If it is closed, DbDataAdapter.Fill and Update open it for the call and
            // close it again. If it is already open, they leave it open.
            OracleConnection con = Classe.ConexaoBanco();
            // decode turns data_inativo into a flag. With a null date, ativo is 'S'. With any
            // date, such as an inactivation recorded on some day, ativo is 'N'. ativo is read
            // only; the update and insert write data_inativo, not ativo.
            strSql = "select a.empresa, a.produto, a.produto_mestre, a.codigo_barra, numero_serie, a.validade, a.descricao, a.desc_similar, "
                   + " a.nome_fantasia, a.desc_complementar,  a.comissao, a.cor, a.tamanho,  a.tonalidade, a.bitola, a.classificacao, a.peso_bruto, a.peso_liquido, "
                   + " a.peso_compl_bruto, a.peso_compl_bruto2,  a.peso_compl_liquido, a.peso_compl_liquido2, a.comprimento, a.largura, a.altura,  "
                   + " decode(a.data_inativo,null,'S','N') ativo,  a.data_inativo, a.data_cadastro, a.login,  "
                   + " decode(b.nome_usuario, null,b.login, b.nome_usuario) cadastrado_por, a.codigo_barra_14, a.codigo_fabricante, a.complemento, a.pontos, "
                   + " a.comissao_fat, a.comissao_liq, a.bonus, a.login_alteracao "
                   + " from enge_produto a, sist_usuario b "
                   + " where a.empresa = :empresa and a.produto_mestre = :produto_mestre and (a.produto = :produto or :produto is null) "
                   + " and a.login = b.codigo(+) "
                   + " order by a.descricao ";

            // The select joins sist_usuario with the Oracle (+) outer-join mark on b.codigo, so a
            // product whose login has no matching user is still returned, with cadastrado_por
            // null. For a matched user, cadastrado_por is nome_usuario, or the user's login when
            // nome_usuario is null.
            SelectCommand = null;
            SelectCommand = new OracleCommand(strSql, con);
            SelectCommand.CommandType = CommandType.Text;
            // Select parameters have no source column. The caller sets their values, using DBNull
            // for an empty filter, before Fill.
            SelectCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            // empresa and produto_mestre have no null branch in the WHERE clause, so a DBNull
            // value in either matches no row. For example, empresa 1 and produto_mestre 'M10' with
            // produto set to DBNull return every product under that master for company 1, sorted
            // by descricao.
            SelectCommand.Parameters.Add(new OracleParameter(":produto_mestre", OracleType.VarChar, 20));
            // :produto appears twice in the SQL, once in the equality test and once in the null
            // test, and this single parameter fills both. A value narrows the result to rows with
            // exactly that produto.
            SelectCommand.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20));

            #endregion

            #region Atualizar

            // Rows are located by empresa, produto and produto_mestre together. Those three
            // columns are not in the SET list, so changing them in the DataTable does not move a
            // row.
            strSql = "UPDATE enge_produto "
                   + " set codigo_barra = :codigo_barra, "
                   + " descricao = :descricao, "
                   + " cor = :cor, "
                   + " tamanho = :tamanho, "
                   + " tonalidade = :tonalidade, "
                   + " bitola = :bitola, "
                   + " classificacao = :classificacao, "
                   + " peso_bruto = :peso_bruto, "
                   + " peso_liquido = :peso_liquido, "
                   + " comprimento = :comprimento, "
                   + " largura = :largura, "
                   + " altura = :altura, "
                   + " data_inativo = :data_inativo, "
                   + " login = :login, "
                   + " numero_serie = :numero_serie, "
                   + " validade = :validade, "
                   + " desc_similar = :desc_similar, "
                   + " comissao = :comissao, "
                   + " peso_compl_bruto = :peso_compl_bruto, "
                   + " peso_compl_liquido = :peso_compl_liquido, "
                   + " peso_compl_bruto2 = :peso_compl_bruto2, "
                   + " peso_compl_liquido2 = :peso_compl_liquido2, "
                   + " nome_fantasia = :nome_fantasia, "
                   + " desc_complementar = :desc_complementar, "
                   + " codigo_barra_14 = :codigo_barra_14, "
                   + " codigo_fabricante = :codigo_fabricante, "
                   + " complemento = :complemento, "
                   + " pontos = :pontos, "
                   + " comissao_fat = :comissao_fat, "
                   + " comissao_liq = :comissao_liq, "
                   + " bonus = :bonus, "
                   + " login_alteracao = :login_alteracao "
                   + " where empresa = :empresa "
                   + " and produto = :produto "
                   + " and produto_mestre = :produto_mestre";

            // An update that matches no row is reported by the adapter as a DBConcurrencyException
            // for that row, unless the adapter is set to continue on errors.
            UpdateCommand = null;
            UpdateCommand = new OracleCommand(strSql, con);
            UpdateCommand.CommandType = CommandType.Text;
            // System.Data.OracleClient binds parameters by name, so the order of these Add calls
            // need not follow the order of the placeholders in the SQL. Each name must match its
            // placeholder exactly, and the source column must match a column name or alias from
            // the select.
            UpdateCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            // The three key parameters take their source columns from the select list, so a
            // DataTable filled by this adapter already holds them.
            UpdateCommand.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            UpdateCommand.Parameters.Add(new OracleParameter(":produto_mestre", OracleType.VarChar, 20, "produto_mestre"));
            UpdateCommand.Parameters.Add(new OracleParameter(":codigo_barra", OracleType.VarChar, 20, "codigo_barra"));
            UpdateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            UpdateCommand.Parameters.Add(new OracleParameter(":cor", OracleType.VarChar, 20, "cor"));
            UpdateCommand.Parameters.Add(new OracleParameter(":tamanho", OracleType.VarChar, 20, "tamanho"));
            UpdateCommand.Parameters.Add(new OracleParameter(":tonalidade", OracleType.VarChar, 20, "tonalidade"));
            UpdateCommand.Parameters.Add(new OracleParameter(":bitola", OracleType.VarChar, 30, "bitola"));
            UpdateCommand.Parameters.Add(new OracleParameter(":classificacao", OracleType.VarChar, 20, "classificacao"));
            // peso_bruto, peso_liquido, comprimento and largura are bound as VarChar, while altura
            // and the peso_compl columns are bound as Number. Values reach the table in the form
            // given by each parameter's type.
            UpdateCommand.Parameters.Add(new OracleParameter(":peso_bruto", OracleType.VarChar, 20, "peso_bruto"));
            UpdateCommand.Parameters.Add(new OracleParameter(":peso_liquido", OracleType.VarChar, 20, "peso_liquido"));
            UpdateCommand.Parameters.Add(new OracleParameter(":comprimento", OracleType.VarChar, 20, "comprimento"));
            UpdateCommand.Parameters.Add(new OracleParameter(":largura", OracleType.VarChar, 20, "largura"));
            UpdateCommand.Parameters.Add(new OracleParameter(":altura", OracleType.Number, 20, "altura"));
            // data_inativo written here decides the ativo flag on the next fill. DBNull makes the
            // product read back with ativo 'S', and any date makes it read back with 'N'.
            UpdateCommand.Parameters.Add(new OracleParameter(":data_inativo", OracleType.DateTime, 20, "data_inativo"));
            // login is written from the row as it stands, so whatever the DataTable holds replaces
            // the stored value. login is also the join key that produces cadastrado_por on the
            // next select.
            UpdateCommand.Parameters.Add(new OracleParameter(":login", OracleType.VarChar, 20, "login"));
            // login_alteracao is bound as Number, while login is bound as VarChar. The insert has
            // neither this parameter nor this column, so the value reaches the table only through
            // an update.
            UpdateCommand.Parameters.Add(new OracleParameter(":login_alteracao", OracleType.Number, 20, "login_alteracao"));
            UpdateCommand.Parameters.Add(new OracleParameter(":numero_serie", OracleType.VarChar, 30, "numero_serie"));
            // validade, like data_inativo, is a DateTime parameter. A DBNull in the row stores
            // null.
            UpdateCommand.Parameters.Add(new OracleParameter(":validade", OracleType.DateTime, 20, "validade"));
            UpdateCommand.Parameters.Add(new OracleParameter(":desc_similar", OracleType.VarChar, 50, "desc_similar"));
            UpdateCommand.Parameters.Add(new OracleParameter(":comissao", OracleType.Number, 15, "comissao"));
            UpdateCommand.Parameters.Add(new OracleParameter(":peso_compl_bruto", OracleType.Number, 15, "peso_compl_bruto"));
            UpdateCommand.Parameters.Add(new OracleParameter(":peso_compl_liquido", OracleType.Number, 15, "peso_compl_liquido"));
            UpdateCommand.Parameters.Add(new OracleParameter(":peso_compl_bruto2", OracleType.Number, 15, "peso_compl_bruto2"));
            UpdateCommand.Parameters.Add(new OracleParameter(":peso_compl_liquido2", OracleType.Number, 15, "peso_compl_liquido2"));
            UpdateCommand.Parameters.Add(new OracleParameter(":nome_fantasia", OracleType.VarChar, 30, "nome_fantasia"));
            UpdateCommand.Parameters.Add(new OracleParameter(":desc_complementar", OracleType.VarChar, 50, "desc_complementar"));
            UpdateCommand.Parameters.Add(new OracleParameter(":codigo_barra_14", OracleType.VarChar, 20, "codigo_barra_14"));
            UpdateCommand.Parameters.Add(new OracleParameter(":codigo_fabricante", OracleType.VarChar, 20, "codigo_fabricante"));
            UpdateCommand.Parameters.Add(new OracleParameter(":complemento", OracleType.VarChar, 150, "complemento"));
            UpdateCommand.Parameters.Add(new OracleParameter(":pontos", OracleType.Number, 10, "pontos"));
            UpdateCommand.Parameters.Add(new OracleParameter(":comissao_fat", OracleType.Number, 10, "comissao_fat"));
            UpdateCommand.Parameters.Add(new OracleParameter(":comissao_liq", OracleType.Number, 10, "comissao_liq"));
            // No parameter reads the ativo, data_cadastro or cadastrado_por columns, so changes
            // made to them in the DataTable are not saved through this command.
            UpdateCommand.Parameters.Add(new OracleParameter(":bonus", OracleType.Number, 10, "bonus"));
            #endregion

            #region Adiciona

            // data_cadastro is set by the database with sysdate and has no parameter. The update
            // never touches it, so the creation date stays as first written.
            strSql = "INSERT INTO enge_produto "
                   + " (empresa, produto, produto_mestre, codigo_barra, descricao, cor, tamanho, tonalidade, "
                   + " bitola, classificacao, peso_bruto, peso_liquido, comprimento, largura, data_inativo, login, data_cadastro, numero_serie, "
                   + " validade, desc_similar, comissao, peso_compl_bruto, peso_compl_liquido, peso_compl_bruto2, peso_compl_liquido2, "
                   + " nome_fantasia, desc_complementar, altura, codigo_barra_14, codigo_fabricante, complemento, pontos, comissao_fat, comissao_liq, bonus) "
                   + " values (:empresa, :produto, :produto_mestre, :codigo_barra, :descricao, :cor, :tamanho, :tonalidade, "
                   + " :bitola, :classificacao, :peso_bruto, :peso_liquido, :comprimento, :largura, :data_inativo, :login, sysdate, :numero_serie, "
                   + " :validade, :desc_similar, :comissao, :peso_compl_bruto, :peso_compl_liquido, :peso_compl_bruto2, :peso_compl_liquido2, "
                   + " :nome_fantasia, :desc_complementar, :altura, :codigo_barra_14, :codigo_fabricante, :complemento, :pontos, :comissao_fat, :comissao_liq, :bonus) ";

            // Every key column of a new DataRow must be set by the caller. empresa, produto and
            // produto_mestre are read from the row, and nothing here generates them.
            InsertCommand = null;
            InsertCommand = new OracleCommand(strSql, con);
            InsertCommand.CommandType = CommandType.Text;
            // These parameters match the update block one for one, apart from :login_alteracao. A
            // change to the type or size of a column therefore belongs in both lists.
            InsertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            InsertCommand.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            InsertCommand.Parameters.Add(new OracleParameter(":produto_mestre", OracleType.VarChar, 20, "produto_mestre"));
            InsertCommand.Parameters.Add(new OracleParameter(":codigo_barra", OracleType.VarChar, 20, "codigo_barra"));
            InsertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            InsertCommand.Parameters.Add(new OracleParameter(":cor", OracleType.VarChar, 20, "cor"));
            InsertCommand.Parameters.Add(new OracleParameter(":tamanho", OracleType.VarChar, 20, "tamanho"));
            InsertCommand.Parameters.Add(new OracleParameter(":tonalidade", OracleType.VarChar, 20, "tonalidade"));
            InsertCommand.Parameters.Add(new OracleParameter(":bitola", OracleType.VarChar, 30, "bitola"));
            InsertCommand.Parameters.Add(new OracleParameter(":classificacao", OracleType.VarChar, 20, "classificacao"));
            // The measures bound as VarChar here are the same ones the update binds as VarChar, so
            // a value takes the same path whether its row is new or edited.
            InsertCommand.Parameters.Add(new OracleParameter(":peso_bruto", OracleType.VarChar, 20, "peso_bruto"));
            InsertCommand.Parameters.Add(new OracleParameter(":peso_liquido", OracleType.VarChar, 20, "peso_liquido"));
            InsertCommand.Parameters.Add(new OracleParameter(":comprimento", OracleType.VarChar, 20, "comprimento"));
            InsertCommand.Parameters.Add(new OracleParameter(":largura", OracleType.VarChar, 20, "largura"));
            InsertCommand.Parameters.Add(new OracleParameter(":altura", OracleType.Number, 20, "altura"));
            InsertCommand.Parameters.Add(new OracleParameter(":data_inativo", OracleType.DateTime, 20, "data_inativo"));
            InsertCommand.Parameters.Add(new OracleParameter(":login", OracleType.VarChar, 20, "login"));
            InsertCommand.Parameters.Add(new OracleParameter(":numero_serie", OracleType.VarChar, 30, "numero_serie"));
            InsertCommand.Parameters.Add(new OracleParameter(":validade", OracleType.DateTime, 20, "validade"));
            InsertCommand.Parameters.Add(new OracleParameter(":desc_similar", OracleType.VarChar, 50, "desc_similar"));
            InsertCommand.Parameters.Add(new OracleParameter(":comissao", OracleType.Number, 15, "comissao"));
            InsertCommand.Parameters.Add(new OracleParameter(":peso_compl_bruto", OracleType.Number, 15, "peso_compl_bruto"));
            InsertCommand.Parameters.Add(new OracleParameter(":peso_compl_liquido", OracleType.Number, 15, "peso_compl_liquido"));
            InsertCommand.Parameters.Add(new OracleParameter(":peso_compl_bruto2", OracleType.Number, 15, "peso_compl_bruto2"));
            InsertCommand.Parameters.Add(new OracleParameter(":peso_compl_liquido2", OracleType.Number, 15, "peso_compl_liquido2"));
            InsertCommand.Parameters.Add(new OracleParameter(":nome_fantasia", OracleType.VarChar, 30, "nome_fantasia"));
            InsertCommand.Parameters.Add(new OracleParameter(":desc_complementar", OracleType.VarChar, 50, "desc_complementar"));
            InsertCommand.Parameters.Add(new OracleParameter(":codigo_barra_14", OracleType.VarChar, 20, "codigo_barra_14"));
            InsertCommand.Parameters.Add(new OracleParameter(":codigo_fabricante", OracleType.VarChar, 20, "codigo_fabricante"));
            InsertCommand.Parameters.Add(new OracleParameter(":complemento", OracleType.VarChar, 150, "complemento"));
            InsertCommand.Parameters.Add(new OracleParameter(":pontos", OracleType.Number, 10, "pontos"));
            InsertCommand.Parameters.Add(new OracleParameter(":comissao_fat", OracleType.Number, 10, "comissao_fat"));
            InsertCommand.Parameters.Add(new OracleParameter(":comissao_liq", OracleType.Number, 10, "comissao_liq"));
            InsertCommand.Parameters.Add(new OracleParameter(":bonus", OracleType.Number, 10, "bonus"));

            #endregion

            #region Apaga

            // Only the key columns are bound. The other values of a deleted row play no part in
            // which row is removed.
            strSql = "DELETE from enge_produto "
                   + " where empresa = :empresa "
                   + " and produto = :produto "
                   + " and produto_mestre = :produto_mestre";

            // When Update meets a row in the Deleted state, it runs this command with that row's
            // key. A delete that removes no row is reported as a DBConcurrencyException, as with
            // the update.
            DeleteCommand = null;
            DeleteCommand = new OracleCommand(strSql, con);
            DeleteCommand.CommandType = CommandType.Text;
            DeleteCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            DeleteCommand.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            DeleteCommand.Parameters.Add(new OracleParameter(":produto_mestre", OracleType.VarChar, 20, "produto_mestre"));

            #endregion

            // adapter is not a local variable. Each call to any of these methods replaces the one
            // held by the object, so a caller that needs two adapters at once must keep its own
            // references.
            adapter = new OracleDataAdapter();
            // DbDataAdapter.Update picks InsertCommand for Added rows, UpdateCommand for Modified
            // rows and DeleteCommand for Deleted rows, and it skips Unchanged rows.
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;

            // The returned adapter still reaches con through its commands. The expected sequence
            // is to set values on adapter.SelectCommand parameters, call Fill, edit the rows, and
            // then call Update on the same adapter.
            return adapter;
        }

        /// <summary>
        /// Unidade de Conversão do Produto Mestre
        /// </summary>
        public OracleDataAdapter ENGE_PRODUTO_MESTRE_CONVERSAO(String Sessao) {
            // Each method below returns an adapter whose four commands share one connection. Rows
            // changed in a DataTable and passed to adapter.Update are sent row by row through the
            // matching Insert, Update or Delete command.
            String strSql = "";

            #region Busca

            // The session is set before the connection is requested, as in the other methods.
            Classe.Sessao = Sessao;

            // Builds the adapter for unit conversions, whose rows are keyed by empresa, produto
            // and unidade. The unit itself may be edited, which is why the key needs an old value
            // as well as a new one.
            OracleCommand SelectCommand;
            OracleCommand InsertCommand;
            OracleCommand UpdateCommand;
            OracleCommand DeleteCommand;

            OracleConnection con = Classe.ConexaoBanco();
            // unidade is selected twice. The alias unidade_old keeps the key as it was read, so a
            // row whose unit is renamed can still be found by its stored value. For example, a row
            // read with unidade 'KG' and edited to 'TON' runs the update with :unidade 'TON' and
            // :unidade_old 'KG'.
            strSql = "select a.empresa, a.produto, a.unidade, a.unidade unidade_old, a.fator "
                   + " from enge_produto_mestre_conversao a "
                   + " where ((:produto is null and a.empresa = :empresa) or (a.empresa = :empresa and a.produto = :produto)) "
                   + " order by a.unidade ";

            SelectCommand = null;
            SelectCommand = new OracleCommand(strSql, con);
            SelectCommand.CommandType = CommandType.Text;
            // :empresa appears in both halves of the OR, and :produto appears twice, with one
            // parameter filling every occurrence of each. With :produto set to DBNull, the first
            // half lists every conversion of the company; for example, empresa 3 gives all of
            // company 3's units ordered by unidade. A value limits the result to that product. A
            // DBNull :empresa returns nothing, since empresa = null is never true.
            SelectCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            SelectCommand.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20));

            #endregion

            #region Atualizar

            // The WHERE clause uses :unidade_old rather than :unidade because unidade itself is
            // one of the columns being changed.
            strSql = "UPDATE enge_produto_mestre_conversao "
                   + " set unidade = :unidade, "
                   + " fator = :fator "
                   + " where empresa = :empresa "
                   + " and produto = :produto "
                   + " and unidade = :unidade_old";

            // By default, after a successful save the adapter accepts the row's changes, and the
            // DataRowVersion.Original value of unidade becomes the unit just saved. A second
            // rename of the same row then matches on that newer unit, not on the first one read.
            UpdateCommand = null;
            UpdateCommand = new OracleCommand(strSql, con);
            UpdateCommand.CommandType = CommandType.Text;
            // empresa and produto have no SourceVersion set, so they are read from the row's
            // current values. Only unidade has both an old and a new value in this command.
            UpdateCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            UpdateCommand.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            UpdateCommand.Parameters.Add(new OracleParameter(":unidade", OracleType.VarChar, 6, "unidade"));
            // No parameter reads the unidade_old column of the DataTable. The old unit comes from
            // the DataRowVersion.Original value of unidade instead.
            UpdateCommand.Parameters.Add(new OracleParameter(":fator", OracleType.Number, 20, "fator"));
            // This is bound from the original value of the unidade column of the row, which
            // follows each accepted save.
            UpdateCommand.Parameters.Add(new OracleParameter(":unidade_old", OracleType.VarChar, 6, "unidade")).SourceVersion = DataRowVersion.Original;

            #endregion

            #region Adiciona

            // Insert takes no unidade_old. A new row has no earlier key, so the alias column is
            // not needed here.
            strSql = "INSERT INTO enge_produto_mestre_conversao "
                   + " (empresa, produto, unidade, fator)"
                   + " values (:empresa, :produto, :unidade, :fator)";

            // All values of an added row are read as current. The caller must set empresa and
            // produto on each new DataRow, because this statement provides no value for them.
            InsertCommand = null;
            InsertCommand = new OracleCommand(strSql, con);
            InsertCommand.CommandType = CommandType.Text;
            InsertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            InsertCommand.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            InsertCommand.Parameters.Add(new OracleParameter(":unidade", OracleType.VarChar, 6, "unidade"));
            InsertCommand.Parameters.Add(new OracleParameter(":fator", OracleType.Number, 20, "fator"));

            #endregion

            #region Apaga

            // Delete also matches on unidade_old, so a row that was edited and then deleted before
            // saving is still located by the unit it had in the database.
            strSql = "DELETE from enge_produto_mestre_conversao "
                   + " where empresa = :empresa "
                   + " and produto = :produto "
                   + " and unidade = :unidade_old";

            DeleteCommand = null;
            DeleteCommand = new OracleCommand(strSql, con);
            DeleteCommand.CommandType = CommandType.Text;
            // As in the update, empresa and produto are read without a version setting, and only
            // the unit is taken from DataRowVersion.Original.
            DeleteCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            DeleteCommand.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            DeleteCommand.Parameters.Add(new OracleParameter(":unidade_old", OracleType.VarChar, 6, "unidade")).SourceVersion = DataRowVersion.Original;

            #endregion

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;

            return adapter;
        }

        /// <summary>
        /// Cadastro de Aplicações
        /// </summary>
        public OracleDataAdapter ENGE_APLICACAO(String Sessao) {
            // Builds the adapter for the application code table. A numeric codigo keys each row,
            // and descricao and ativo are the only values written.
            String strSql = "";

            #region Busca

            Classe.Sessao = Sessao;

            OracleCommand SelectCommand;
            OracleCommand InsertCommand;
            OracleCommand UpdateCommand;
            OracleCommand DeleteCommand;

            OracleConnection con = Classe.ConexaoBanco();
            // A null :codigo lists all applications, and a value lists only that one. There is no
            // company filter, so this table is shared across companies.
            strSql = "select codigo, ativo, descricao "
                   + " from enge_aplicacao "
                   + " where ((:codigo is null) or (codigo = :codigo)) "
                   + " order by descricao";

            SelectCommand = null;
            SelectCommand = new OracleCommand(strSql, con);
            SelectCommand.CommandType = CommandType.Text;
            // A single :codigo parameter fills both occurrences in the WHERE clause, so one DBNull
            // value switches off the whole filter.
            SelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            #endregion

            #region Atualizar

            // Unlike the product table, here ativo is a stored column written directly, so the
            // caller keeps its value. codigo is only matched, never changed.
            strSql = "UPDATE enge_aplicacao "
                   + " set descricao = :descricao, "
                   + " ativo = :ativo "
                   + " where codigo = :codigo ";

            UpdateCommand = null;
            UpdateCommand = new OracleCommand(strSql, con);
            UpdateCommand.CommandType = CommandType.Text;
            UpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            UpdateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            // ativo is a single character. Longer values do not fit the parameter size.
            UpdateCommand.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));

            #endregion

            #region Adiciona

            // codigo comes from the row. The insert does not generate it, so the caller supplies a
            // new code.
            strSql = "INSERT INTO enge_aplicacao (codigo, descricao, ativo) "
                   + " VALUES (:codigo, :descricao, :ativo) ";

            InsertCommand = null;
            InsertCommand = new OracleCommand(strSql, con);
            InsertCommand.CommandType = CommandType.Text;
            InsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            InsertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            InsertCommand.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));

            #endregion

            #region Apaga

            // Only codigo identifies the row to delete. A delete that finds no such codigo is
            // reported by the adapter as a DBConcurrencyException.
            strSql = "DELETE from enge_aplicacao "
                   + " where codigo = :codigo ";

            DeleteCommand = null;
            DeleteCommand = new OracleCommand(strSql, con);
            DeleteCommand.CommandType = CommandType.Text;
            DeleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            #endregion

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;

            return adapter;
        }

        /// <summary>
        /// Cadastro de Tipos de Produto
        /// </summary>
        public OracleDataAdapter ENGE_PRODUTO_TIPO(String Sessao) {
            // Builds the adapter for product types, keyed by a text codigo with descricao as the
            // only value. It follows the same steps as the other methods: set the session, take
            // the connection, build four commands, fill the shared adapter field.
            String strSql = "";

            #region Busca

            Classe.Sessao = Sessao;

            OracleCommand SelectCommand;
            OracleCommand InsertCommand;
            OracleCommand UpdateCommand;
            OracleCommand DeleteCommand;

            OracleConnection con = Classe.ConexaoBanco();
            // Here codigo is bound as VarChar, while the other code tables bind it as Number.
            // Filter values must be strings to match.
            strSql = "select codigo, descricao "
                   + " from enge_produto_tipo "
                   + " where ((:codigo is null) or (codigo = :codigo)) "
                   + " order by descricao";

            SelectCommand = null;
            SelectCommand = new OracleCommand(strSql, con);
            SelectCommand.CommandType = CommandType.Text;
            // A null value lists all product types. There is no company filter.
            SelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10));

            #endregion

            #region Atualizar

            // codigo is the only key and is not in the SET list, so only descricao changes.
            strSql = "UPDATE enge_produto_tipo "
                   + " set descricao = :descricao "
                   + " where codigo = :codigo ";

            UpdateCommand = null;
            UpdateCommand = new OracleCommand(strSql, con);
            UpdateCommand.CommandType = CommandType.Text;
            UpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10, "codigo"));
            UpdateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

            #endregion

            #region Adiciona

            // The caller supplies codigo as text on each added row, because the insert does not
            // generate one.
            strSql = "INSERT INTO enge_produto_tipo (codigo, descricao) "
                    + " VALUES (:codigo, :descricao) ";

            InsertCommand = null;
            InsertCommand = new OracleCommand(strSql, con);
            InsertCommand.CommandType = CommandType.Text;
            InsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10, "codigo"));
            InsertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

            #endregion

            #region Apaga

            strSql = "DELETE from enge_produto_tipo "
                   + " where codigo = :codigo ";

            DeleteCommand = null;
            DeleteCommand = new OracleCommand(strSql, con);
            DeleteCommand.CommandType = CommandType.Text;
            DeleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10, "codigo"));

            #endregion

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;

            return adapter;
        }

        /// <summary>
        /// Cadastro de Tipos de Proteção
        /// </summary>
        public OracleDataAdapter ENGE_TIPO_PROTECAO(String Sessao) {
            // Builds the adapter for protection types, keyed by a numeric codigo with descricao as
            // the only value written.
            String strSql = "";

            #region Busca

            Classe.Sessao = Sessao;

            OracleCommand SelectCommand;
            OracleCommand InsertCommand;
            OracleCommand UpdateCommand;
            OracleCommand DeleteCommand;

            OracleConnection con = Classe.ConexaoBanco();
            // A null :codigo lists all protection types. There is no company filter.
            strSql = "select codigo, descricao "
                   + " from enge_tipo_protecao "
                   + " where ((:codigo is null) or (codigo = :codigo)) "
                   + " order by descricao";

            SelectCommand = null;
            SelectCommand = new OracleCommand(strSql, con);
            SelectCommand.CommandType = CommandType.Text;
            // The value set before Fill must be numeric, or DBNull to list every row.
            SelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            #endregion

            #region Atualizar

            // codigo locates the row and stays unchanged, and only descricao is written.
            strSql = "UPDATE enge_tipo_protecao "
                   + " set descricao = :descricao "
                   + " where codigo = :codigo ";

            UpdateCommand = null;
            UpdateCommand = new OracleCommand(strSql, con);
            UpdateCommand.CommandType = CommandType.Text;
            UpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            UpdateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

            #endregion

            #region Adiciona

            // The caller supplies codigo, because the insert does not generate one.
            strSql = "INSERT INTO enge_tipo_protecao (codigo, descricao) "
                   + " VALUES (:codigo, :descricao) ";

            InsertCommand = null;
            InsertCommand = new OracleCommand(strSql, con);
            InsertCommand.CommandType = CommandType.Text;
            InsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            InsertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

            #endregion

            #region Apaga

            strSql = "DELETE from enge_tipo_protecao "
                   + " where codigo = :codigo ";

            DeleteCommand = null;
            DeleteCommand = new OracleCommand(strSql, con);
            DeleteCommand.CommandType = CommandType.Text;
            DeleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            #endregion

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;

            return adapter;
        }

        /// <summary>
        /// Cadastro de Não Conformidade
        /// </summary>
        public OracleDataAdapter ENGE_NAO_CONFORMIDADE(String Sessao) {
            // Builds the adapter for nonconformities. Each row belongs to a company and is keyed
            // by empresa and codigo together, and only descricao can change after insert.
            String strSql = "";

            #region Busca

            Classe.Sessao = Sessao;

            OracleCommand SelectCommand;
            OracleCommand InsertCommand;
            OracleCommand UpdateCommand;
            OracleCommand DeleteCommand;

            OracleConnection con = Classe.ConexaoBanco();
            // The WHERE clause has the same shape as the conversion select. A DBNull :codigo lists
            // every nonconformity of the company, sorted by descricao. A code narrows the result
            // to that code within the company. A DBNull :empresa returns no rows.
            strSql = "select empresa, codigo, descricao "
                   + " from enge_nao_conformidade "
                   + " where ((:codigo is null and empresa = :empresa) or (empresa = :empresa and codigo = :codigo)) "
                   + " order by descricao";

            SelectCommand = null;
            SelectCommand = new OracleCommand(strSql, con);
            SelectCommand.CommandType = CommandType.Text;
            // :empresa appears in both halves of the OR, and this one parameter fills both.
            SelectCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            SelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            #endregion

            #region Atualizar

            // Records are keyed by empresa and codigo together, so the same codigo may exist under
            // different companies. Only descricao is changed.
            strSql = "UPDATE enge_nao_conformidade "
                   + " set descricao = :descricao "
                   + " where empresa = :empresa "
                   + " and codigo = :codigo ";

            UpdateCommand = null;
            UpdateCommand = new OracleCommand(strSql, con);
            UpdateCommand.CommandType = CommandType.Text;
            UpdateCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            UpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            UpdateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

            #endregion

            #region Adiciona

            // The caller supplies both empresa and codigo on insert, because no code is generated
            // here.
            strSql = "INSERT INTO enge_nao_conformidade "
                   + " (empresa, codigo, descricao) "
                   + " VALUES (:empresa, :codigo, :descricao) ";

            InsertCommand = null;
            InsertCommand = new OracleCommand(strSql, con);
            InsertCommand.CommandType = CommandType.Text;
            InsertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            InsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            InsertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));

            #endregion

            #region Apaga

            // Delete uses the same two-column key as the update. For example, removing codigo 5 of
            // empresa 1 leaves codigo 5 of any other company in place.
            strSql = "DELETE from enge_nao_conformidade "
                   + " where empresa = :empresa "
                   + " and codigo = :codigo ";

            DeleteCommand = null;
            DeleteCommand = new OracleCommand(strSql, con);
            DeleteCommand.CommandType = CommandType.Text;
            DeleteCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            DeleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            #endregion

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;

            // Nothing in this method disposes the adapter, its commands or the connection. The
            // returned adapter is also the one left in the shared adapter field until the next
            // call replaces it.
            return adapter;
        }

    }
}
