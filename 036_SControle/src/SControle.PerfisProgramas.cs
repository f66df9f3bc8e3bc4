/*
 * Builds OracleDataAdapter objects for six tables: users, profile-to-company links, profile
 * parameters, profile-to-program grants, the program catalogue and each program's report
 * parameters. Every method follows the same path. It records the session on Classe, gets a
 * connection, and builds select, update, insert and delete commands on that one connection. It
 * then stores them in the shared adapter member and returns it. The caller sets the select
 * parameters, calls Fill, edits the DataTable and calls Update, which binds each row's values by
 * source-column name. Tables whose key columns can be edited also read the key a second time as an
 * _orig column, so the update's WHERE can still find the row by its old key.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using ClasseBelvebex;

namespace SControle
{
    public partial class SControle
    {
        /// <summary>
        /// Returns an adapter over sist_usuario keyed by codigo. Fill runs the select with the
        /// optional :codigo and :ativo filters. Update writes each changed row back through the
        /// insert, update or delete below, reading parameter values from the DataTable columns of
        /// the same names.
        /// </summary>
        public OracleDataAdapter SIST_USUARIO(string Sessao)
        {
            string vSQL = "";
            // Classe.Sessao is written before ConexaoBanco is called, and it still holds this
            // session after the method returns, so Classe is left with the last caller's session.
            Classe.Sessao = Sessao;

            OracleCommand SelectCommand, UpdateCommand, InsertCommand, DeleteCommand;
            // All four commands below share this one connection object. The adapter opens and
            // closes it around Fill and Update when it finds it closed, which is why nothing here
            // opens it.
            OracleConnection Conexao = Classe.ConexaoBanco();

            // Each filter uses the "(:x is null or col = :x)" form: setting a parameter to
            // DBNull.Value turns that filter off, so with both null every user is returned,
            // ordered by login. Empresafilial pads company and branch to three digits each, e.g.
            // empresa 1 and filial 12 give "001012"; Oracle lpad also cuts longer values down to
            // three characters. senha is selected, but only the insert sets it and the update
            // never writes it.
            vSQL = "select codigo, login, nome_usuario, email, perfil_acesso,  lpad(to_char(empresa), 3,'0')||lpad(to_char(filial),3,'0') Empresafilial,  permite_chat, inativa_correntista, acesso_completo, ativo, data_inativo, repres,  setor, empresa, filial, senha, exclui_chat, ddd_fone, fone, permite_cupom, tipo_usuario_cupom, replica_sales  from sist_usuario  where (:CODIGO is null or codigo = :codigo)  and (:ativo is null or ativo = :ativo)  order by login";
            SelectCommand = null;
            SelectCommand = new OracleCommand(vSQL, Conexao);
            SelectCommand.CommandType = CommandType.Text;
                // Select parameters have no source column, so the adapter never fills them and the
                // caller must set their Value before Fill. One parameter serves both places its
                // name appears in the query because binding is by name.
                SelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
                SelectCommand.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1));

            // login is forced to lower case in SQL, so the stored login can differ from what the
            // DataTable holds until it is refilled. The row is found only by codigo, which is not
            // in the SET list, so codigo itself cannot be changed through this command.
            vSQL = "update sist_usuario  set login = lower(:login),  acesso_completo = :acesso_completo,  empresa = :empresa,  filial = :filial,  ativo = :ativo,  email = :email,  repres = :repres,  nome_usuario = :nome_usuario,  inativa_correntista = :inativa_correntista,  setor = :setor,  perfil_acesso = :perfil_acesso,  permite_chat = :permite_chat,  exclui_chat = :exclui_chat,  data_inativo = :data_inativo,  ddd_fone = :ddd_fone,  fone = :fone,  permite_cupom = :permite_cupom,  tipo_usuario_cupom = :tipo_usuario_cupom,  replica_sales = :replica_sales  where codigo = :codigo";
            UpdateCommand = null;
            UpdateCommand = new OracleCommand(vSQL, Conexao);
            UpdateCommand.CommandType = CommandType.Text;
                // The fourth argument names the DataTable column the adapter copies into the
                // parameter for each row. Every name here must match a column returned by the
                // select, or Update cannot fill that parameter.
                UpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
                UpdateCommand.Parameters.Add(new OracleParameter(":login", OracleType.VarChar, 10, "login"));
                UpdateCommand.Parameters.Add(new OracleParameter(":acesso_completo", OracleType.VarChar, 1, "acesso_completo"));
                UpdateCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 3, "empresa"));
                UpdateCommand.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 3, "filial"));
                UpdateCommand.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));
                UpdateCommand.Parameters.Add(new OracleParameter(":email", OracleType.VarChar, 50, "email"));
                UpdateCommand.Parameters.Add(new OracleParameter(":repres", OracleType.Number, 7, "repres"));
                UpdateCommand.Parameters.Add(new OracleParameter(":nome_usuario", OracleType.VarChar, 50, "nome_usuario"));
                UpdateCommand.Parameters.Add(new OracleParameter(":inativa_correntista", OracleType.VarChar, 1, "inativa_correntista"));
                UpdateCommand.Parameters.Add(new OracleParameter(":setor", OracleType.Number, 6, "setor"));
                UpdateCommand.Parameters.Add(new OracleParameter(":perfil_acesso", OracleType.Number, 5, "perfil_acesso"));
                UpdateCommand.Parameters.Add(new OracleParameter(":permite_chat", OracleType.VarChar, 1, "permite_chat"));
                // data_inativo is written only by this update; the insert does not set it at all.
                UpdateCommand.Parameters.Add(new OracleParameter(":data_inativo", OracleType.DateTime, 20, "data_inativo"));
                UpdateCommand.Parameters.Add(new OracleParameter(":exclui_chat", OracleType.VarChar, 1, "exclui_chat"));
                UpdateCommand.Parameters.Add(new OracleParameter(":ddd_fone", OracleType.Number, 4, "ddd_fone"));
                UpdateCommand.Parameters.Add(new OracleParameter(":fone", OracleType.VarChar, 15, "fone"));
                UpdateCommand.Parameters.Add(new OracleParameter(":permite_cupom", OracleType.VarChar, 1, "permite_cupom"));
                UpdateCommand.Parameters.Add(new OracleParameter(":tipo_usuario_cupom", OracleType.VarChar, 1, "tipo_usuario_cupom"));
                UpdateCommand.Parameters.Add(new OracleParameter(":replica_sales", OracleType.VarChar, 1, "replica_sales"));

            // On insert the password is not taken from the row. It is computed in the database by
            // f_senha_user from the lower-cased login with the 'E' argument, and ativo is fixed to
            // 'S', so the row's senha and ativo values are ignored. codigo must already be in the
            // row, because the statement writes it directly.
            vSQL = "INSERT INTO sist_usuario  (codigo, login, acesso_completo, senha, empresa, filial,  ativo, email, repres, nome_usuario, inativa_correntista, setor, perfil_acesso,  permite_chat, exclui_chat, ddd_fone, fone, permite_cupom, tipo_usuario_cupom, replica_sales)  VALUES (:codigo, lower(:login), :acesso_completo, f_senha_user(lower(:login), 'E'), :empresa, :filial,  'S', :email, :repres, :nome_usuario, :inativa_correntista, :setor, :perfil_acesso,  :permite_chat, :exclui_chat, :ddd_fone, :fone, :permite_cupom, :tipo_usuario_cupom, :replica_sales)";
            InsertCommand = null;
            InsertCommand = new OracleCommand(vSQL, Conexao);
            InsertCommand.CommandType = CommandType.Text;
                InsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
                InsertCommand.Parameters.Add(new OracleParameter(":login", OracleType.VarChar, 10, "login"));
                InsertCommand.Parameters.Add(new OracleParameter(":acesso_completo", OracleType.VarChar, 1, "acesso_completo"));
                InsertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 3, "empresa"));
                InsertCommand.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 3, "filial"));
                InsertCommand.Parameters.Add(new OracleParameter(":email", OracleType.VarChar, 50, "email"));
                InsertCommand.Parameters.Add(new OracleParameter(":repres", OracleType.Number, 7, "repres"));
                InsertCommand.Parameters.Add(new OracleParameter(":nome_usuario", OracleType.VarChar, 50, "nome_usuario"));
                InsertCommand.Parameters.Add(new OracleParameter(":inativa_correntista", OracleType.VarChar, 1, "inativa_correntista"));
                InsertCommand.Parameters.Add(new OracleParameter(":setor", OracleType.Number, 6, "setor"));
                InsertCommand.Parameters.Add(new OracleParameter(":perfil_acesso", OracleType.Number, 5, "perfil_acesso"));
                InsertCommand.Parameters.Add(new OracleParameter(":permite_chat", OracleType.VarChar, 1, "permite_chat"));
                InsertCommand.Parameters.Add(new OracleParameter(":exclui_chat", OracleType.VarChar, 1, "exclui_chat"));
                InsertCommand.Parameters.Add(new OracleParameter(":ddd_fone", OracleType.Number, 4, "ddd_fone"));
                InsertCommand.Parameters.Add(new OracleParameter(":fone", OracleType.VarChar, 15, "fone"));
                InsertCommand.Parameters.Add(new OracleParameter(":permite_cupom", OracleType.VarChar, 1, "permite_cupom"));
                InsertCommand.Parameters.Add(new OracleParameter(":tipo_usuario_cupom", OracleType.VarChar, 1, "tipo_usuario_cupom"));
                InsertCommand.Parameters.Add(new OracleParameter(":replica_sales", OracleType.VarChar, 1, "replica_sales"));

            // Delete removes the single user whose codigo matches; the parameter reads the row's
            // CODIGO column.
            vSQL = "DELETE from sist_usuario  WHERE codigo = :CODIGO ";
            DeleteCommand = null;
            DeleteCommand = new OracleCommand(vSQL, Conexao);
            DeleteCommand.CommandType = CommandType.Text;
                DeleteCommand.Parameters.Add(new OracleParameter(":CODIGO", OracleType.Number, 10, "CODIGO"));

            // adapter is not declared in this method, so it is a member that every method here
            // assigns. Each call replaces the adapter it held, while a caller that kept an earlier
            // return value still holds its own reference.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;
            return adapter;
        }

        /// <summary>
        /// Adapter over the rows linking an access profile (perfil) to company/branch pairs, joined
        /// to sist_empresa so the rows can be sorted by the company's fantasia name.
        /// </summary>
        public OracleDataAdapter SIST_PERFIL_EMPRESAS(string Sessao)
        {
            string vSQL = "";
            Classe.Sessao = Sessao;

            OracleCommand SelectCommand, UpdateCommand, InsertCommand, DeleteCommand;
            OracleConnection Conexao = Classe.ConexaoBanco();

            // The inner join drops any profile link whose company/branch has no row in
            // sist_empresa. empresa_orig and filial_orig repeat the key as loaded, so the update
            // can find the row after empresa or filial is edited. ChavePK pads perfil, empresa and
            // filial to four digits each: perfil 7, empresa 1 and filial 2 give "000700010002". A
            // DBNull :perfil lists the links of every profile.
            vSQL = "select b.perfil, a.empresa, a.filial,  lpad(to_char(b.empresa),3,'0')||lpad(to_char(b.filial),3,'0') EmpresaFilial,  a.empresa empresa_orig, a.filial filial_orig,   lpad(to_char(b.perfil),4,'0')||lpad(to_char(b.empresa),4,'0')||lpad(to_char(b.filial),4,'0') ChavePK  from sist_empresa a, sist_perfil_empresas b  where a.empresa = b.empresa  and a.filial = b.filial  and (:perfil is null or perfil = :perfil)  order by a.fantasia";
            SelectCommand = null;
            SelectCommand = new OracleCommand(vSQL, Conexao);
            SelectCommand.CommandType = CommandType.Text;
                SelectCommand.Parameters.Add(new OracleParameter(":perfil", OracleType.Number, 10));

            // Because empresa and filial may be changed, the WHERE uses the _orig columns. For
            // example, moving profile 7 from 1/2 to 1/3 sets empresa 1 and filial 3 where
            // empresa_orig is 1 and filial_orig is 2. The _orig values in the DataTable must stay
            // at the loaded key for this to match.
            vSQL = "update sist_perfil_empresas  set empresa = :empresa,  filial = :filial  where perfil = :perfil and empresa = :empresa_orig  and filial = :filial_orig ";
            UpdateCommand = null;
            UpdateCommand = new OracleCommand(vSQL, Conexao);
            UpdateCommand.CommandType = CommandType.Text;
                UpdateCommand.Parameters.Add(new OracleParameter(":perfil", OracleType.Number, 10, "perfil"));
                UpdateCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
                UpdateCommand.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
                UpdateCommand.Parameters.Add(new OracleParameter(":empresa_orig", OracleType.Number, 10, "empresa_orig"));
                UpdateCommand.Parameters.Add(new OracleParameter(":filial_orig", OracleType.Number, 10, "filial_orig"));

            // Insert takes only the three key columns; EmpresaFilial, ChavePK and the _orig
            // columns exist only in the select and are ignored here.
            vSQL = "INSERT INTO sist_perfil_empresas  (perfil, empresa, filial)  VALUES (:perfil, :empresa, :filial)";
            InsertCommand = null;
            InsertCommand = new OracleCommand(vSQL, Conexao);
            InsertCommand.CommandType = CommandType.Text;
                InsertCommand.Parameters.Add(new OracleParameter(":perfil", OracleType.Number, 10, "perfil"));
                InsertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
                InsertCommand.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));

            // Delete matches on the row's empresa and filial columns, not on the _orig ones.
            vSQL = "DELETE from sist_perfil_empresas  WHERE perfil = :perfil  and empresa = :empresa  and filial = :filial";
            DeleteCommand = null;
            DeleteCommand = new OracleCommand(vSQL, Conexao);
            DeleteCommand.CommandType = CommandType.Text;
                DeleteCommand.Parameters.Add(new OracleParameter(":perfil", OracleType.Number, 10, "perfil"));
                DeleteCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
                DeleteCommand.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;
            return adapter;
        }

        /// <summary>
        /// Same adapter pattern for sist_perfil_parametros, except that the select text comes from
        /// the caller as SQL and is used unchanged.
        /// </summary>
        public OracleDataAdapter SIST_PERFIL_PARAMETROS(string Sessao, string SQL)
        {
            string vSQL = "";
            Classe.Sessao = Sessao;

            OracleCommand SelectCommand, UpdateCommand, InsertCommand, DeleteCommand;
            OracleConnection Conexao = Classe.ConexaoBanco();

            // Only :perfil is added, so the caller's SQL is expected to bind that name; any other
            // bind variable in it needs a parameter added to the returned adapter's SelectCommand.
            // For Update to work, the query must return perfil, parametro, valor and
            // parametro_orig, since those are the source columns below.
            vSQL = SQL;
            SelectCommand = null;
            SelectCommand = new OracleCommand(vSQL, Conexao);
            SelectCommand.CommandType = CommandType.Text;
                SelectCommand.Parameters.Add(new OracleParameter(":perfil", OracleType.Number, 10));

            // parametro can be edited, so the row is found by perfil and parametro_orig, the
            // parameter code as loaded. parametro is bound as a number here and in the insert and
            // delete.
            vSQL = "update sist_perfil_parametros  set valor = :valor,  parametro = :parametro  where perfil = :perfil  and parametro = :parametro_orig ";
            UpdateCommand = null;
            UpdateCommand = new OracleCommand(vSQL, Conexao);
            UpdateCommand.CommandType = CommandType.Text;
                UpdateCommand.Parameters.Add(new OracleParameter(":perfil", OracleType.Number, 10, "perfil"));
                UpdateCommand.Parameters.Add(new OracleParameter(":parametro", OracleType.Number, 10, "parametro"));
                UpdateCommand.Parameters.Add(new OracleParameter(":valor", OracleType.VarChar, 100, "valor"));
                UpdateCommand.Parameters.Add(new OracleParameter(":parametro_orig", OracleType.Number, 10, "parametro_orig"));

            // Insert writes the profile, the parameter code and its value; parametro_orig is not
            // used.
            vSQL = "INSERT INTO sist_perfil_parametros  (perfil, parametro, valor)  VALUES (:perfil, :parametro, :valor)";
            InsertCommand = null;
            InsertCommand = new OracleCommand(vSQL, Conexao);
            InsertCommand.CommandType = CommandType.Text;
                InsertCommand.Parameters.Add(new OracleParameter(":perfil", OracleType.Number, 10, "perfil"));
                InsertCommand.Parameters.Add(new OracleParameter(":parametro", OracleType.Number, 10, "parametro"));
                InsertCommand.Parameters.Add(new OracleParameter(":valor", OracleType.VarChar, 100, "valor"));

            // Delete removes one parameter of one profile, matched by the row's current perfil and
            // parametro.
            vSQL = "DELETE from sist_perfil_parametros  WHERE perfil = :perfil  and parametro = :parametro";
            DeleteCommand = null;
            DeleteCommand = new OracleCommand(vSQL, Conexao);
            DeleteCommand.CommandType = CommandType.Text;
                DeleteCommand.Parameters.Add(new OracleParameter(":perfil", OracleType.Number, 10, "perfil"));
                DeleteCommand.Parameters.Add(new OracleParameter(":parametro", OracleType.Number, 10, "parametro"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;
            return adapter;
        }

        /// <summary>
        /// Adapter over the programs granted to each profile, joined to sist_programas to bring in
        /// each program's titulo.
        /// </summary>
        public OracleDataAdapter SIST_PERFIL_PROGRAMAS(string Sessao)
        {
            string vSQL = "";
            Classe.Sessao = Sessao;

            OracleCommand SelectCommand, UpdateCommand, InsertCommand, DeleteCommand;
            OracleConnection Conexao = Classe.ConexaoBanco();

            // The join keeps only grants whose programa exists in sist_programas. programa_orig
            // keeps the loaded program code for the update's WHERE. ChavePK pads perfil to four
            // digits and programa to five, e.g. perfil 3 and programa 42 give "000300042". A
            // DBNull :perfil returns the grants of every profile, sorted by program code.
            vSQL = "select a.perfil, a.programa, a.data_permissao, b.titulo,  lpad(to_char(a.perfil),4,'0')||lpad(to_char(a.programa),5,'0') ChavePK, a.programa programa_orig, a.login login from sist_perfil_programas a, sist_programas b  where ((:perfil is null) or a.perfil = :perfil)  and a.programa = b.codigo  order by programa";
            SelectCommand = null;
            SelectCommand = new OracleCommand(vSQL, Conexao);
            SelectCommand.CommandType = CommandType.Text;
                SelectCommand.Parameters.Add(new OracleParameter(":perfil", OracleType.Number, 10));

            // The update can move a grant to another program: it sets programa, data_permissao and
            // login from the row and finds the grant through perfil and programa_orig.
            vSQL = "update sist_perfil_programas  set data_permissao = :data_permissao,  programa = :programa, login = :login  where perfil = :perfil  and programa = :programa_orig ";
            UpdateCommand = null;
            UpdateCommand = new OracleCommand(vSQL, Conexao);
            UpdateCommand.CommandType = CommandType.Text;
                UpdateCommand.Parameters.Add(new OracleParameter(":perfil", OracleType.Number, 10, "perfil"));
                UpdateCommand.Parameters.Add(new OracleParameter(":programa", OracleType.Number, 10, "programa"));
                UpdateCommand.Parameters.Add(new OracleParameter(":data_permissao", OracleType.DateTime, 20, "data_permissao"));
                UpdateCommand.Parameters.Add(new OracleParameter(":programa_orig", OracleType.Number, 10, "programa_orig"));
                // login is bound as a number of size 5 in both update and insert, so the row's
                // login column is expected to hold a numeric value.
                UpdateCommand.Parameters.Add(new OracleParameter(":login", OracleType.Number, 5, "login"));

            // Insert needs perfil and programa in the row; data_permissao and login are written as
            // they stand.
            vSQL = "INSERT INTO sist_perfil_programas  (perfil, programa, data_permissao, login)  VALUES (:perfil, :programa, :data_permissao, :login)";
            InsertCommand = null;
            InsertCommand = new OracleCommand(vSQL, Conexao);
            InsertCommand.CommandType = CommandType.Text;
                InsertCommand.Parameters.Add(new OracleParameter(":perfil", OracleType.Number, 10, "perfil"));
                InsertCommand.Parameters.Add(new OracleParameter(":programa", OracleType.Number, 10, "programa"));
                InsertCommand.Parameters.Add(new OracleParameter(":data_permissao", OracleType.DateTime, 20, "data_permissao"));
                InsertCommand.Parameters.Add(new OracleParameter(":login", OracleType.Number, 5, "login"));

            // Delete removes the one grant for this perfil and programa.
            vSQL = "DELETE from sist_perfil_programas  WHERE perfil = :perfil  and programa = :programa";
            DeleteCommand = null;
            DeleteCommand = new OracleCommand(vSQL, Conexao);
            DeleteCommand.CommandType = CommandType.Text;
                DeleteCommand.Parameters.Add(new OracleParameter(":perfil", OracleType.Number, 10, "perfil"));
                DeleteCommand.Parameters.Add(new OracleParameter(":programa", OracleType.Number, 10, "programa"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;
            return adapter;
        }

        /// <summary>
        /// Adapter over the program catalogue sist_programas, keyed by codigo.
        /// </summary>
        public OracleDataAdapter SIST_PROGRAMAS(string Sessao)
        {
            string vSQL = "";
            Classe.Sessao = Sessao;

            OracleCommand SelectCommand, UpdateCommand, InsertCommand, DeleteCommand;
            OracleConnection Conexao = Classe.ConexaoBanco();

            // A DBNull :codigo lists every program, ordered by titulo.
            vSQL = "select codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa,  path, obs  from sist_programas  where ((:codigo is null) or codigo = :codigo)  order by titulo ";
            SelectCommand = null;
            SelectCommand = new OracleCommand(vSQL, Conexao);
            SelectCommand.CommandType = CommandType.Text;
                SelectCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            // codigo appears only in the WHERE, so a program's code cannot be changed with this
            // adapter; every other selected column is written back.
            vSQL = "update sist_programas  set titulo = :titulo,  obs = :obs,  path = :path,  tipo = :tipo,  modulo_05 = :modulo_05,  tipo_negocio = :tipo_negocio,  tipo_programa = :tipo_programa  where codigo = :codigo";
            UpdateCommand = null;
            UpdateCommand = new OracleCommand(vSQL, Conexao);
            UpdateCommand.CommandType = CommandType.Text;
                UpdateCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
                UpdateCommand.Parameters.Add(new OracleParameter(":titulo", OracleType.VarChar, 100, "titulo"));
                UpdateCommand.Parameters.Add(new OracleParameter(":obs", OracleType.VarChar, 1000, "obs"));
                UpdateCommand.Parameters.Add(new OracleParameter(":path", OracleType.VarChar, 200, "path"));
                UpdateCommand.Parameters.Add(new OracleParameter(":tipo", OracleType.VarChar, 1, "tipo"));
                UpdateCommand.Parameters.Add(new OracleParameter(":modulo_05", OracleType.Number, 15, "modulo_05"));
                UpdateCommand.Parameters.Add(new OracleParameter(":tipo_negocio", OracleType.Number, 3, "tipo_negocio"));
                UpdateCommand.Parameters.Add(new OracleParameter(":tipo_programa", OracleType.Number, 3, "tipo_programa"));

            // The row must carry codigo, because the insert writes it directly.
            vSQL = "INSERT INTO sist_programas  (codigo, titulo, obs, path, tipo, modulo_05, tipo_negocio, tipo_programa)  VALUES (:codigo, :titulo, :obs, :path, :tipo, :modulo_05, :tipo_negocio, :tipo_programa)";
            InsertCommand = null;
            InsertCommand = new OracleCommand(vSQL, Conexao);
            InsertCommand.CommandType = CommandType.Text;
                InsertCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
                InsertCommand.Parameters.Add(new OracleParameter(":titulo", OracleType.VarChar, 100, "titulo"));
                InsertCommand.Parameters.Add(new OracleParameter(":obs", OracleType.VarChar, 1000, "obs"));
                InsertCommand.Parameters.Add(new OracleParameter(":path", OracleType.VarChar, 200, "path"));
                InsertCommand.Parameters.Add(new OracleParameter(":tipo", OracleType.VarChar, 1, "tipo"));
                InsertCommand.Parameters.Add(new OracleParameter(":modulo_05", OracleType.Number, 15, "modulo_05"));
                InsertCommand.Parameters.Add(new OracleParameter(":tipo_negocio", OracleType.Number, 3, "tipo_negocio"));
                InsertCommand.Parameters.Add(new OracleParameter(":tipo_programa", OracleType.Number, 3, "tipo_programa"));

            // Deletes one program by codigo; grants or report parameters that refer to it are not
            // touched by this command.
            vSQL = "DELETE from sist_programas  WHERE codigo = :codigo ";
            DeleteCommand = null;
            DeleteCommand = new OracleCommand(vSQL, Conexao);
            DeleteCommand.CommandType = CommandType.Text;
                DeleteCommand.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;
            return adapter;
        }

        /// <summary>
        /// Adapter over the report parameters of each program, one row per programa and parametro,
        /// sorted by sequencia.
        /// </summary>
        public OracleDataAdapter SIST_PROGRAMAS_RELATORIO(string Sessao)
        {
            string vSQL = "";
            Classe.Sessao = Sessao;

            OracleCommand SelectCommand, UpdateCommand, InsertCommand, DeleteCommand;
            OracleConnection Conexao = Classe.ConexaoBanco();

            // parametro is text here, and parametro_orig holds it as loaded so it can be renamed.
            // ChavePK pads programa to five digits and parametro to thirty characters with leading
            // '0'. For example, programa 12 with an 8-character parametro gives "00012", then 22
            // zeros, then the parameter text. lpad cuts names longer than 30.
            vSQL = "select programa, parametro, descricao, sequencia,  tipo_campo, alimentar_campo, tamanho_campo, parametro parametro_orig,  lpad(to_char(programa),5,'0')||lpad(to_char(parametro),30,'0') ChavePK  from sist_programas_relatorio  where ((:programa is null) or programa = :programa)  order by sequencia ";
            SelectCommand = null;
            SelectCommand = new OracleCommand(vSQL, Conexao);
            SelectCommand.CommandType = CommandType.Text;
                SelectCommand.Parameters.Add(new OracleParameter(":programa", OracleType.Number, 10));

            // The WHERE uses parametro_orig, so renaming a parameter still updates the same row.
            // tamanho_Campo in mixed case names the same column as tamanho_campo, since unquoted
            // Oracle names are not case-sensitive.
            vSQL = "update sist_programas_relatorio  set parametro = :parametro,  descricao = :descricao,  sequencia = :sequencia,  tipo_campo = :tipo_campo,  alimentar_campo = :alimentar_campo,  tamanho_Campo = :tamanho_campo  where programa = :programa  and parametro = :parametro_orig";
            UpdateCommand = null;
            UpdateCommand = new OracleCommand(vSQL, Conexao);
            UpdateCommand.CommandType = CommandType.Text;
                UpdateCommand.Parameters.Add(new OracleParameter(":programa", OracleType.Number, 10, "programa"));
                UpdateCommand.Parameters.Add(new OracleParameter(":parametro", OracleType.VarChar, 30, "parametro"));
                UpdateCommand.Parameters.Add(new OracleParameter(":parametro_orig", OracleType.VarChar, 30, "parametro_orig"));
                UpdateCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 30, "descricao"));
                UpdateCommand.Parameters.Add(new OracleParameter(":sequencia", OracleType.Number, 3, "sequencia"));
                UpdateCommand.Parameters.Add(new OracleParameter(":tipo_campo", OracleType.Number, 3, "tipo_campo"));
                UpdateCommand.Parameters.Add(new OracleParameter(":alimentar_campo", OracleType.Number, 3, "alimentar_campo"));
                UpdateCommand.Parameters.Add(new OracleParameter(":tamanho_campo", OracleType.Number, 3, "tamanho_campo"));

            // Insert writes the seven stored columns; ChavePK and parametro_orig exist only in the
            // select.
            vSQL = "INSERT INTO sist_programas_relatorio  (programa, parametro, descricao, sequencia, tipo_campo, alimentar_campo, tamanho_campo)  VALUES (:programa, :parametro, :descricao, :sequencia, :tipo_campo, :alimentar_campo, :tamanho_campo)";
            InsertCommand = null;
            InsertCommand = new OracleCommand(vSQL, Conexao);
            InsertCommand.CommandType = CommandType.Text;
                InsertCommand.Parameters.Add(new OracleParameter(":programa", OracleType.Number, 10, "programa"));
                InsertCommand.Parameters.Add(new OracleParameter(":parametro", OracleType.VarChar, 30, "parametro"));
                InsertCommand.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 30, "descricao"));
                InsertCommand.Parameters.Add(new OracleParameter(":sequencia", OracleType.Number, 3, "sequencia"));
                InsertCommand.Parameters.Add(new OracleParameter(":tipo_campo", OracleType.Number, 3, "tipo_campo"));
                InsertCommand.Parameters.Add(new OracleParameter(":alimentar_campo", OracleType.Number, 3, "alimentar_campo"));
                InsertCommand.Parameters.Add(new OracleParameter(":tamanho_campo", OracleType.Number, 3, "tamanho_campo"));

            // Delete removes one parameter of one program, matched by the row's programa and
            // parametro.
            vSQL = "DELETE from sist_programas_relatorio  WHERE programa = :programa  and parametro = :parametro";
            DeleteCommand = null;
            DeleteCommand = new OracleCommand(vSQL, Conexao);
            DeleteCommand.CommandType = CommandType.Text;
                DeleteCommand.Parameters.Add(new OracleParameter(":programa", OracleType.Number, 10, "programa"));
                DeleteCommand.Parameters.Add(new OracleParameter(":parametro", OracleType.VarChar, 30, "parametro"));

            adapter = new OracleDataAdapter();
            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;
            return adapter;
        }
    }
}
