/*
 * Builds OracleDataAdapter objects for three tables, sist_programas_campos, sist_unidade and
 * sist_correntista, with one public method per table. Each method first stores the session in
 * Classe.Sessao and then takes one connection from Classe.ConexaoBanco. It then creates select,
 * update, insert and delete commands whose named parameters are tied to DataRow columns. A caller
 * can Fill a DataTable, edit it and send the changes back with Update. Each select takes one
 * filter parameter with no source column; the caller sets its value, and DBNull means no filter.
 * The finished adapter is written to the class field adapter and also returned, so every call
 * replaces the field set by whichever of the three methods ran before.
 */
using System;
using System.Data;
using ClasseBelvebex;
using System.Data.OracleClient;

namespace SControle
{
	 public partial class SControle
    {
			
 #region SIST_PROGRAMAS_CAMPOS            

        /// <summary>
        /// Builds an adapter for sist_programas_campos with select, update, insert and delete
        /// commands that all share one connection. The adapter is stored in this.adapter and
        /// returned, so each call replaces the adapter made by the previous call.
        /// </summary>
        public System.Data.OracleClient.OracleDataAdapter SIST_PROGRAMAS_CAMPOS(string Sessao)
        {
            // SQL is reused for all four statements. Each OracleCommand receives the text when it
            // is constructed, so giving SQL new text afterwards does not change a command that is
            // already built.
            string SQL = "";
			// The session is stored before ConexaoBanco is called, so the connection is requested
			// with this session already set. Keep this order.
			Classe.Sessao = Sessao;
            
			// These four locals are handed to the adapter at the end of the method; nothing else
			// in the method keeps a reference to them.
			System.Data.OracleClient.OracleCommand selectCommand1;
			System.Data.OracleClient.OracleCommand updateCommand1;
			System.Data.OracleClient.OracleCommand insertCommand1;
			System.Data.OracleClient.OracleCommand deleteCommand1;
			// One connection serves all four commands of this adapter. A DataAdapter opens a
			// closed connection for Fill or Update and closes it again afterwards, while a
			// connection the caller opened is left open.
			System.Data.OracleClient.OracleConnection conexao = Classe.ConexaoBanco();
			
			// The select also returns campo a second time as campo_orig. The update finds the row by
			// the original version of campo, so campo can still be changed. ChavePK joins both key
			// parts into one fixed-width text key. For example, programa 12 and campo 'NOME' give
			// '00012' followed by 46 zeros and then 'NOME', 55 characters in all. A value longer
			// than the pad width is cut down to it by lpad.
			SQL = "select programa, campo, campo_label, descricao, mostrar, campo campo_orig,  " +
				"lpad(to_char(programa),5,'0')||lpad(to_char(campo),50,'0') ChavePK " +
				" from sist_programas_campos " +
				" where ((:programa is null) or programa = :programa) " +
				" order by descricao ";
			
            selectCommand1 = null;
            // The command keeps conexao, so the select runs on the same connection as the update,
            // insert and delete built below.
            selectCommand1 = new System.Data.OracleClient.OracleCommand(SQL, conexao);
            selectCommand1.CommandType = System.Data.CommandType.Text;
            // If this parameter is left as DBNull, the "is null" test is true and every programa
            // is returned. Any other value returns only the fields of that programa. The same
            // placeholder appears twice in the SQL, but it needs only one parameter object,
            // because binding is by name.
            selectCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":programa", System.Data.OracleClient.OracleType.Number, 10));
			
			// campo is written from the row's current value, while the where clause uses
			// campo_orig, the value before editing. For example, a row loaded as programa 12,
			// campo 'NOME' and edited to 'NOME2' runs set campo = 'NOME2' where programa = 12 and
			// campo = 'NOME'.
			SQL = "update sist_programas_campos " +
				" set campo = :campo, " +
				" campo_label = :campo_label, " +
				" descricao = :descricao, " +
				" mostrar = :mostrar " +
				" where programa = :programa " +
				" and campo = :campo_orig";
			
            // If the where clause matches no row, for example because campo was already renamed in
            // the table, Update counts zero affected rows and raises DBConcurrencyException for
            // that DataRow, unless ContinueUpdateOnError is set.
            updateCommand1 = null;
            updateCommand1 = new System.Data.OracleClient.OracleCommand(SQL, conexao);
            updateCommand1.CommandType = System.Data.CommandType.Text;
            // programa appears only in the where clause and is read from the row's current
            // version. It is therefore never rewritten by this statement, and the row is found by
            // whatever programa the DataRow holds now.
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":programa", System.Data.OracleClient.OracleType.Number, 10, "programa"));
            // These parameters use the default source version, Current, so they send the edited
            // values. Only the campo_orig parameter further down reads the Original version.
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":campo", System.Data.OracleClient.OracleType.VarChar, 50, "campo"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":campo_label", System.Data.OracleClient.OracleType.VarChar, 50, "campo_label"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":descricao", System.Data.OracleClient.OracleType.VarChar, 100, "descricao"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":mostrar", System.Data.OracleClient.OracleType.VarChar, 1, "mostrar"));
            // campo_orig is read from the original version of the row's campo column. That version
            // keeps the campo value last loaded or saved, which lets a renamed campo be matched to
            // its old row in the where clause.
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":campo_orig", System.Data.OracleClient.OracleType.VarChar, 50, "campo")).SourceVersion = System.Data.DataRowVersion.Original;
			
			// The insert leaves out campo_orig and ChavePK. Both are computed in the select and
			// are not table columns.
			SQL = "INSERT INTO sist_programas_campos " +
				" (programa, campo, campo_label, mostrar, descricao) " +
				" VALUES (:programa, :campo, :campo_label, :mostrar, :descricao)";
			
            // Runs for DataRows in the Added state. Such rows have no Original version, so a
            // parameter reading that version could not be filled here.
            insertCommand1 = null;
            insertCommand1 = new System.Data.OracleClient.OracleCommand(SQL, conexao);
            insertCommand1.CommandType = System.Data.CommandType.Text;
            // Both key parts, programa and campo, come straight from the row; nothing in the
            // statement generates either of them.
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":programa", System.Data.OracleClient.OracleType.Number, 10, "programa"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":campo", System.Data.OracleClient.OracleType.VarChar, 50, "campo"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":campo_label", System.Data.OracleClient.OracleType.VarChar, 50, "campo_label"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":descricao", System.Data.OracleClient.OracleType.VarChar, 100, "descricao"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":mostrar", System.Data.OracleClient.OracleType.VarChar, 50, "mostrar"));
			
			// A row is deleted by its full key, programa plus campo.
			SQL = "DELETE from sist_programas_campos " +
			" WHERE programa = :programa " +
			" and campo = :campo";
			
            // Runs for DataRows marked with DataRow.Delete. Rows taken out of the DataTable with
            // Remove are detached instead and never reach this command.
            deleteCommand1 = null;
            deleteCommand1 = new System.Data.OracleClient.OracleCommand(SQL, conexao);
            deleteCommand1.CommandType = System.Data.CommandType.Text;
            deleteCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":programa", System.Data.OracleClient.OracleType.Number, 10, "programa"));
            // For deleted rows the DataAdapter reads Original values. The row is therefore matched
            // by the key as last loaded or saved, even if campo was edited before the row was
            // deleted.
            deleteCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":campo", System.Data.OracleClient.OracleType.VarChar, 50, "campo"));
        
            // Each command takes its values from the DataRow column named in the fourth argument
            // of its parameters, when DataAdapter.Update runs.
            adapter = new System.Data.OracleClient.OracleDataAdapter();
            // The order of these assignments does not matter. Update picks the command from each
            // row's state: Added goes to the insert, Modified to the update and Deleted to the
            // delete.
            this.adapter.SelectCommand = selectCommand1;
			this.adapter.UpdateCommand = updateCommand1;
			this.adapter.DeleteCommand = deleteCommand1;
			this.adapter.InsertCommand = insertCommand1;
            // The caller chooses the filter by setting the value of :programa on the returned
            // adapter's SelectCommand before calling Fill.
            return adapter;
			
        }

        #endregion
			
			
 #region SIST_UNIDADE            

        /// <summary>
        /// Builds the adapter for sist_unidade. The unit code works as a case-insensitive key. The
        /// code is stored in upper case on insert and is always matched in upper case.
        /// </summary>
        public System.Data.OracleClient.OracleDataAdapter SIST_UNIDADE(string Sessao)
        {
            string SQL = "";
			Classe.Sessao = Sessao;
            
			System.Data.OracleClient.OracleCommand selectCommand1;
			System.Data.OracleClient.OracleCommand updateCommand1;
			System.Data.OracleClient.OracleCommand insertCommand1;
			System.Data.OracleClient.OracleCommand deleteCommand1;
			// All four sist_unidade commands built below share this connection.
			System.Data.OracleClient.OracleConnection conexao = Classe.ConexaoBanco();
			
			// unidade is compared through upper() on both sides, so the filter ignores case. For
			// example, 'kg' finds 'KG'.
			SQL = "select unidade, nome " +
				" from sist_unidade " +
				" where ((:unidade is null) or upper(unidade) = upper(:unidade)) " +
				" order by nome ";
			
            // Only unidade and nome are read, and these are the only columns the update, insert
            // and delete bind.
            selectCommand1 = null;
            selectCommand1 = new System.Data.OracleClient.OracleCommand(SQL, conexao);
            selectCommand1.CommandType = System.Data.CommandType.Text;
            // DBNull returns every unit, ordered by nome.
            selectCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":unidade", System.Data.OracleClient.OracleType.VarChar, 10));
			
			// Only nome can change here. The unit code itself cannot be renamed through this
			// adapter; changing it needs a delete followed by an insert.
			SQL = "update sist_unidade " +
				" set nome = :nome " +
				" where upper(unidade) = upper(:unidade) ";
			
            // unidade is read from the row's current value. The insert stores upper case and the
            // match uses upper(), so a row that still shows 'kg' in the DataTable after its insert
            // still finds the stored 'KG' here.
            updateCommand1 = null;
            updateCommand1 = new System.Data.OracleClient.OracleCommand(SQL, conexao);
            updateCommand1.CommandType = System.Data.CommandType.Text;
            // If no stored code matches in upper case, zero rows are affected and Update raises
            // DBConcurrencyException for that row.
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":unidade", System.Data.OracleClient.OracleType.VarChar, 10, "unidade"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":nome", System.Data.OracleClient.OracleType.VarChar, 30, "nome"));
			
			// upper() on insert keeps the stored codes uniform with the upper() lookups in select,
			// update and delete. For example, 'kg' is saved as 'KG'.
			SQL = "INSERT INTO sist_unidade " +
				" (unidade, nome) " +
				" VALUES (upper(:unidade), :nome)";
			
            // The insert returns nothing to the DataTable, so after Update the row keeps the case
            // the user typed. For example, it stays 'kg' while the table holds 'KG', and only a
            // new Fill shows the stored form.
            insertCommand1 = null;
            insertCommand1 = new System.Data.OracleClient.OracleCommand(SQL, conexao);
            insertCommand1.CommandType = System.Data.CommandType.Text;
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":unidade", System.Data.OracleClient.OracleType.VarChar, 10, "unidade"));
            // nome is stored exactly as given; only unidade passes through upper().
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":nome", System.Data.OracleClient.OracleType.VarChar, 30, "nome"));
			
			// This matches without regard to case, the same as the update.
			SQL = "DELETE from sist_unidade " +
			" WHERE upper(unidade) = upper(:unidade) ";
			
            // If the table held two codes that differ only in case, this delete would remove both.
            // Codes written by this adapter's insert are always upper case.
            deleteCommand1 = null;
            deleteCommand1 = new System.Data.OracleClient.OracleCommand(SQL, conexao);
            deleteCommand1.CommandType = System.Data.CommandType.Text;
            deleteCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":unidade", System.Data.OracleClient.OracleType.VarChar, 10, "unidade"));
        
            // Update runs the commands row by row on this adapter. A failure on one row stops the
            // remaining rows unless ContinueUpdateOnError is set.
            adapter = new System.Data.OracleClient.OracleDataAdapter();
            this.adapter.SelectCommand = selectCommand1;
			this.adapter.UpdateCommand = updateCommand1;
			this.adapter.DeleteCommand = deleteCommand1;
			this.adapter.InsertCommand = insertCommand1;
            return adapter;
			
        }

        #endregion
			
			
 #region SIST_CORRENTISTA            

        /// <summary>
        /// Builds the adapter for sist_correntista. Each row carries contact, address, banking and
        /// tax details, plus two user-derived display names.
        /// </summary>
        public System.Data.OracleClient.OracleDataAdapter SIST_CORRENTISTA(string Sessao)
        {
            string SQL = "";
			// Classe.Sessao keeps this value after the method returns, until the next call to any
			// of the three methods sets it again.
			Classe.Sessao = Sessao;
            
			System.Data.OracleClient.OracleCommand selectCommand1;
			System.Data.OracleClient.OracleCommand updateCommand1;
			System.Data.OracleClient.OracleCommand insertCommand1;
			System.Data.OracleClient.OracleCommand deleteCommand1;
			// This connection is shared by the four sist_correntista commands.
			System.Data.OracleClient.OracleConnection conexao = Classe.ConexaoBanco();
			
			// desc_usuario and desc_usuario_alteracao are display-only. They have no parameter in
			// the update or insert, so edits to them are never written back.
			SQL = "select a.codigo, a.cpf_cnpj, a.nome, a.endereco, a.bairro, a.cidade, a.cep, a.fone, a.celular, a.fax, a.e_mail, a.banco, a.agencia, " +
				" a.conta, a.obs, a.insc_estadual, a.bloqueado, a.baixa, a.data_cadastro, a.home_page, a.nome_fantasia, a.digito_conta, " +
				" a.digito_agencia, a.grupo_economico, a.pessoa_contato, a.motivo_bloqueio, a.data_bloqueio, a.usuario_bloqueio, " +
				" a.numero, a.complemento, a.insc_municipal, a.ddd_celular, a.ddd_fax, a.ddd_fone, a.fone_2, a.ddd_fone_2, a.login, " +
				" decode(b.nome_usuario, null, b.login, b.nome_usuario) desc_usuario, a.nome_titulo_conta, a.caixa_postal, a.rg, " +
				" a.comissao, a.usuario_cadastro, decode(c.nome_usuario, null, c.login, c.nome_usuario) desc_usuario_alteracao, " +
				" a.data_alteracao, banco_2, agencia_2, digito_agencia_2, conta_2, digito_conta_2, nome_titular_conta_2, " +
				" a.optante_simples " +
				" from sist_correntista a, sist_usuario b, sist_usuario c where ((:codigo is null) or a.codigo = :codigo) " +
				" and a.login = b.codigo(+) " +
				" and a.usuario_cadastro = c.codigo(+) " +
				" order by a.nome ";
			
            // decode(x, null, y, x) returns y when x is null and x otherwise, because decode
            // treats two nulls as equal. So a user with no nome_usuario is shown by its login. The
            // (+) outer joins keep holders whose login or usuario_cadastro has no row in
            // sist_usuario, and the matching display name is then null.
            selectCommand1 = null;
            // desc_usuario comes from a.login matched to sist_usuario.codigo.
            // desc_usuario_alteracao comes from a.usuario_cadastro matched to a second copy of the
            // same table.
            selectCommand1 = new System.Data.OracleClient.OracleCommand(SQL, conexao);
            selectCommand1.CommandType = System.Data.CommandType.Text;
            // DBNull lists all account holders ordered by nome. A value returns only the holder
            // with that codigo.
            selectCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":codigo", System.Data.OracleClient.OracleType.Number, 10));
			
			// The row is located only by codigo. codigo is not in the set list, so it cannot be
			// changed through this command.
			SQL = "update sist_correntista " +
				" set cpf_cnpj = :cpf_cnpj, " +
				" nome = :nome, " +
				" endereco = :endereco, " +
				" bairro = :bairro, " +
				" cidade = :cidade, " +
				" cep = :cep, " +
				" fone = :fone, " +
				" celular = :celular, " +
				" fax = :fax, " +
				" e_mail = :e_mail, " +
				" banco = :banco, " +
				" agencia = :agencia, " +
				" conta = :conta, " +
				" obs = :obs, " +
				" insc_estadual = :insc_estadual, " +
				" bloqueado = :bloqueado, " +
				" baixa = :baixa, " +
				" data_cadastro = :data_cadastro, " +
				" home_page = :home_page, " +
				" nome_fantasia = :nome_fantasia, " +
				" digito_conta = :digito_conta, " +
				" digito_agencia = :digito_agencia, " +
				" grupo_economico = :grupo_economico, " +
				" pessoa_contato = :pessoa_contato, " +
				" motivo_bloqueio = :motivo_bloqueio, " +
				" data_bloqueio = :data_bloqueio, " +
				" usuario_bloqueio = :usuario_bloqueio, " +
				" numero = :numero, " +
				" complemento = :complemento, " +
				" insc_municipal = :insc_municipal, " +
				" ddd_celular = :ddd_celular, " +
				" ddd_fax = :ddd_fax, " +
				" ddd_fone = :ddd_fone, " +
				" fone_2 = :fone_2, " +
				" ddd_fone_2 = :ddd_fone_2, " +
				" login = :login, " +
				" nome_titulo_conta = :nome_titulo_conta, " +
				" caixa_postal = :caixa_postal, " +
				" rg = :rg, " +
				" comissao = :comissao, " +
				" usuario_cadastro = :usuario_cadastro, " +
				" data_alteracao = :data_alteracao, " +
				" banco_2 = :banco_2, " +
				" agencia_2 = :agencia_2, " +
				" digito_agencia_2 = :digito_agencia_2, " +
				" conta_2 = :conta_2, " +
				" digito_conta_2 = :digito_conta_2, " +
				" nome_titular_conta_2 = :nome_titular_conta_2, " +
				" optante_simples = :optante_simples " +
				" where codigo = :codigo ";
			
            // Every column in the set list is overwritten from the row, including data_cadastro
            // and usuario_cadastro. A DataRow holding DBNull in any of them writes NULL to the
            // table.
            updateCommand1 = null;
            updateCommand1 = new System.Data.OracleClient.OracleCommand(SQL, conexao);
            updateCommand1.CommandType = System.Data.CommandType.Text;
            // Parameters are bound by name, so their order here does not need to follow the order
            // of the columns in the SQL text.
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":codigo", System.Data.OracleClient.OracleType.Number, 10, "codigo"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":cpf_cnpj", System.Data.OracleClient.OracleType.VarChar, 14, "cpf_cnpj"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":nome", System.Data.OracleClient.OracleType.VarChar, 100, "nome"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":endereco", System.Data.OracleClient.OracleType.VarChar, 50, "endereco"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":bairro", System.Data.OracleClient.OracleType.VarChar, 50, "bairro"));
            // cidade is bound as a number, as are banco and grupo_economico, not as text. A row
            // value that cannot be turned into a number makes Update fail for that row.
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":cidade", System.Data.OracleClient.OracleType.Number, 4, "cidade"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":cep", System.Data.OracleClient.OracleType.VarChar, 9, "cep"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":fone", System.Data.OracleClient.OracleType.VarChar, 15, "fone"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":celular", System.Data.OracleClient.OracleType.VarChar, 15, "celular"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":fax", System.Data.OracleClient.OracleType.VarChar, 15, "fax"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":e_mail", System.Data.OracleClient.OracleType.VarChar, 200, "e_mail"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":banco", System.Data.OracleClient.OracleType.Number, 4, "banco"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":agencia", System.Data.OracleClient.OracleType.VarChar, 6, "agencia"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":conta", System.Data.OracleClient.OracleType.VarChar, 12, "conta"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":obs", System.Data.OracleClient.OracleType.VarChar, 4000, "obs"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":insc_estadual", System.Data.OracleClient.OracleType.VarChar, 20, "insc_estadual"));
            // bloqueado and optante_simples are bound as one-character text.
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":bloqueado", System.Data.OracleClient.OracleType.VarChar, 1, "bloqueado"));
            // For DateTime parameters the size argument carries no length meaning. The value comes
            // from the row's date column.
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":baixa", System.Data.OracleClient.OracleType.DateTime, 30, "baixa"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":data_cadastro", System.Data.OracleClient.OracleType.DateTime, 30, "data_cadastro"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":home_page", System.Data.OracleClient.OracleType.VarChar, 200, "home_page"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":nome_fantasia", System.Data.OracleClient.OracleType.VarChar, 100, "nome_fantasia"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":digito_conta", System.Data.OracleClient.OracleType.VarChar, 2, "digito_conta"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":digito_agencia", System.Data.OracleClient.OracleType.VarChar, 2, "digito_agencia"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":grupo_economico", System.Data.OracleClient.OracleType.Number, 4, "grupo_economico"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":pessoa_contato", System.Data.OracleClient.OracleType.VarChar, 60, "pessoa_contato"));
            // motivo_bloqueio, data_bloqueio and usuario_bloqueio are written like every other
            // column; the statement does not tie them to the value of bloqueado.
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":motivo_bloqueio", System.Data.OracleClient.OracleType.VarChar, 500, "motivo_bloqueio"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":data_bloqueio", System.Data.OracleClient.OracleType.DateTime, 30, "data_bloqueio"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":usuario_bloqueio", System.Data.OracleClient.OracleType.Number, 5, "usuario_bloqueio"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":numero", System.Data.OracleClient.OracleType.VarChar, 6, "numero"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":complemento", System.Data.OracleClient.OracleType.VarChar, 100, "complemento"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":insc_municipal", System.Data.OracleClient.OracleType.Number, 10, "insc_municipal"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":ddd_celular", System.Data.OracleClient.OracleType.Number, 4, "ddd_celular"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":ddd_fax", System.Data.OracleClient.OracleType.Number, 4, "ddd_fax"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":ddd_fone", System.Data.OracleClient.OracleType.Number, 4, "ddd_fone"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":fone_2", System.Data.OracleClient.OracleType.VarChar, 50, "fone_2"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":ddd_fone_2", System.Data.OracleClient.OracleType.VarChar, 15, "ddd_fone_2"));
            // login is bound as a number. In the select it is the key joined to
            // sist_usuario.codigo that gives desc_usuario, so a new value here changes that
            // display name after the next Fill.
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":login", System.Data.OracleClient.OracleType.Number, 5, "login"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":nome_titulo_conta", System.Data.OracleClient.OracleType.VarChar, 60, "nome_titulo_conta"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":caixa_postal", System.Data.OracleClient.OracleType.VarChar, 10, "caixa_postal"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":rg", System.Data.OracleClient.OracleType.VarChar, 15, "rg"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":comissao", System.Data.OracleClient.OracleType.Number, 9, "comissao"));
            // usuario_cadastro is the key behind desc_usuario_alteracao in the select, where it is
            // joined to the second copy of sist_usuario.
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":usuario_cadastro", System.Data.OracleClient.OracleType.Number, 5, "usuario_cadastro"));
            // The statement uses no database clock, so data_alteracao is stored exactly as the row
            // holds it. Any change time must be put in the row by the caller before Update.
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":data_alteracao", System.Data.OracleClient.OracleType.DateTime, 20, "data_alteracao"));
            // banco_2 through nome_titular_conta_2 are bound with the same types and sizes as
            // banco, agencia, conta, the two digito fields and nome_titulo_conta.
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":banco_2", System.Data.OracleClient.OracleType.Number, 4, "banco_2"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":agencia_2", System.Data.OracleClient.OracleType.VarChar, 6, "agencia_2"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":conta_2", System.Data.OracleClient.OracleType.VarChar, 12, "conta_2"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":digito_conta_2", System.Data.OracleClient.OracleType.VarChar, 2, "digito_conta_2"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":digito_agencia_2", System.Data.OracleClient.OracleType.VarChar, 2, "digito_agencia_2"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":nome_titular_conta_2", System.Data.OracleClient.OracleType.VarChar, 60, "nome_titular_conta_2"));
            updateCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":optante_simples", System.Data.OracleClient.OracleType.VarChar, 1, "optante_simples"));
			
			// codigo is sent from the row. The caller must fill it with a new key before Update
			// runs, because no value is generated in this statement.
			SQL = "INSERT INTO sist_correntista " +
				" (codigo, cpf_cnpj, nome, endereco, bairro, cidade, cep, fone, celular, fax, e_mail, banco, agencia, " +
				" conta, obs, insc_estadual, bloqueado, baixa, data_cadastro, home_page, nome_fantasia, digito_conta, " +
				" digito_agencia, grupo_economico, pessoa_contato, motivo_bloqueio, data_bloqueio, usuario_bloqueio, " +
				" numero, complemento, insc_municipal, ddd_celular, ddd_fax, ddd_fone, fone_2, ddd_fone_2, login, " +
				" nome_titulo_conta, caixa_postal, rg, comissao, usuario_cadastro, data_alteracao, " +
				" banco_2, agencia_2, digito_agencia_2, conta_2, digito_conta_2, nome_titular_conta_2, optante_simples) " +
				" VALUES (:codigo, :cpf_cnpj, :nome, :endereco, :bairro, :cidade, :cep, :fone, :celular, :fax, :e_mail, :banco, :agencia, " +
				" :conta, :obs, :insc_estadual, :bloqueado, :baixa, :data_cadastro, :home_page, :nome_fantasia, :digito_conta, " +
				" :digito_agencia, :grupo_economico, :pessoa_contato, :motivo_bloqueio, :data_bloqueio, :usuario_bloqueio, " +
				" :numero, :complemento, :insc_municipal, :ddd_celular, :ddd_fax, :ddd_fone, :fone_2, :ddd_fone_2, :login, " +
				" :nome_titulo_conta, :caixa_postal, :rg, :comissao, :usuario_cadastro, :data_alteracao, " +
				" :banco_2, :agencia_2, :digito_agencia_2, :conta_2, :digito_conta_2, :nome_titular_conta_2, :optante_simples) ";
			
            // Lists the same columns as the update, with codigo moved from the where clause into
            // the column list.
            insertCommand1 = null;
            insertCommand1 = new System.Data.OracleClient.OracleCommand(SQL, conexao);
            insertCommand1.CommandType = System.Data.CommandType.Text;
            // This binds the key for the new row. A null or repeated codigo fails only if the
            // table itself refuses it.
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":codigo", System.Data.OracleClient.OracleType.Number, 10, "codigo"));
            // These parameters repeat the update's names, types and sizes one for one. A change to
            // a column's type or size needs the same change in both lists.
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":cpf_cnpj", System.Data.OracleClient.OracleType.VarChar, 14, "cpf_cnpj"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":nome", System.Data.OracleClient.OracleType.VarChar, 100, "nome"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":endereco", System.Data.OracleClient.OracleType.VarChar, 50, "endereco"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":bairro", System.Data.OracleClient.OracleType.VarChar, 50, "bairro"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":cidade", System.Data.OracleClient.OracleType.Number, 4, "cidade"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":cep", System.Data.OracleClient.OracleType.VarChar, 9, "cep"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":fone", System.Data.OracleClient.OracleType.VarChar, 15, "fone"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":celular", System.Data.OracleClient.OracleType.VarChar, 15, "celular"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":fax", System.Data.OracleClient.OracleType.VarChar, 15, "fax"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":e_mail", System.Data.OracleClient.OracleType.VarChar, 200, "e_mail"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":banco", System.Data.OracleClient.OracleType.Number, 4, "banco"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":agencia", System.Data.OracleClient.OracleType.VarChar, 6, "agencia"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":conta", System.Data.OracleClient.OracleType.VarChar, 12, "conta"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":obs", System.Data.OracleClient.OracleType.VarChar, 4000, "obs"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":insc_estadual", System.Data.OracleClient.OracleType.VarChar, 20, "insc_estadual"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":bloqueado", System.Data.OracleClient.OracleType.VarChar, 1, "bloqueado"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":baixa", System.Data.OracleClient.OracleType.DateTime, 30, "baixa"));
            // data_cadastro is taken from the row like any other value, so a new holder gets NULL
            // there unless the caller fills it before Update.
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":data_cadastro", System.Data.OracleClient.OracleType.DateTime, 30, "data_cadastro"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":home_page", System.Data.OracleClient.OracleType.VarChar, 200, "home_page"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":nome_fantasia", System.Data.OracleClient.OracleType.VarChar, 100, "nome_fantasia"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":digito_conta", System.Data.OracleClient.OracleType.VarChar, 2, "digito_conta"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":digito_agencia", System.Data.OracleClient.OracleType.VarChar, 2, "digito_agencia"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":grupo_economico", System.Data.OracleClient.OracleType.Number, 4, "grupo_economico"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":pessoa_contato", System.Data.OracleClient.OracleType.VarChar, 60, "pessoa_contato"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":motivo_bloqueio", System.Data.OracleClient.OracleType.VarChar, 500, "motivo_bloqueio"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":data_bloqueio", System.Data.OracleClient.OracleType.DateTime, 30, "data_bloqueio"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":usuario_bloqueio", System.Data.OracleClient.OracleType.Number, 5, "usuario_bloqueio"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":numero", System.Data.OracleClient.OracleType.VarChar, 6, "numero"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":complemento", System.Data.OracleClient.OracleType.VarChar, 100, "complemento"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":insc_municipal", System.Data.OracleClient.OracleType.Number, 10, "insc_municipal"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":ddd_celular", System.Data.OracleClient.OracleType.Number, 4, "ddd_celular"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":ddd_fax", System.Data.OracleClient.OracleType.Number, 4, "ddd_fax"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":ddd_fone", System.Data.OracleClient.OracleType.Number, 4, "ddd_fone"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":fone_2", System.Data.OracleClient.OracleType.VarChar, 50, "fone_2"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":ddd_fone_2", System.Data.OracleClient.OracleType.VarChar, 15, "ddd_fone_2"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":login", System.Data.OracleClient.OracleType.Number, 5, "login"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":nome_titulo_conta", System.Data.OracleClient.OracleType.VarChar, 60, "nome_titulo_conta"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":caixa_postal", System.Data.OracleClient.OracleType.VarChar, 10, "caixa_postal"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":rg", System.Data.OracleClient.OracleType.VarChar, 15, "rg"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":comissao", System.Data.OracleClient.OracleType.Number, 9, "comissao"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":usuario_cadastro", System.Data.OracleClient.OracleType.Number, 5, "usuario_cadastro"));
            // data_alteracao is also sent from the row on insert, so a new holder can start with a
            // change time already set or with NULL.
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":data_alteracao", System.Data.OracleClient.OracleType.DateTime, 20, "data_alteracao"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":banco_2", System.Data.OracleClient.OracleType.Number, 4, "banco_2"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":agencia_2", System.Data.OracleClient.OracleType.VarChar, 6, "agencia_2"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":conta_2", System.Data.OracleClient.OracleType.VarChar, 12, "conta_2"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":digito_conta_2", System.Data.OracleClient.OracleType.VarChar, 2, "digito_conta_2"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":digito_agencia_2", System.Data.OracleClient.OracleType.VarChar, 2, "digito_agencia_2"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":nome_titular_conta_2", System.Data.OracleClient.OracleType.VarChar, 60, "nome_titular_conta_2"));
            insertCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":optante_simples", System.Data.OracleClient.OracleType.VarChar, 1, "optante_simples"));
			
			// A row is deleted only by codigo. Rows in sist_usuario that it refers to are left
			// untouched.
			SQL = "DELETE from sist_correntista " +
			" WHERE codigo = :codigo ";
			
            // If codigo matches no row, Update counts zero affected rows and raises
            // DBConcurrencyException, the same as with the update command.
            deleteCommand1 = null;
            deleteCommand1 = new System.Data.OracleClient.OracleCommand(SQL, conexao);
            deleteCommand1.CommandType = System.Data.CommandType.Text;
            // The value comes from the deleted row's Original version, the codigo last loaded or
            // saved.
            deleteCommand1.Parameters.Add(new System.Data.OracleClient.OracleParameter(":codigo", System.Data.OracleClient.OracleType.Number, 10, "codigo"));
        
            // As with the other methods, this replaces this.adapter. A caller holding an earlier
            // adapter still has its own commands and connection.
            adapter = new System.Data.OracleClient.OracleDataAdapter();
            this.adapter.SelectCommand = selectCommand1;
			this.adapter.UpdateCommand = updateCommand1;
			this.adapter.DeleteCommand = deleteCommand1;
			this.adapter.InsertCommand = insertCommand1;
            // Each returned adapter keeps the connection taken in its own call; nothing in this
            // method closes or disposes that connection.
            return adapter;
			
        }

        #endregion
			

 
    }
}
