/*
 * Builds the data adapter that moves coml_cliente rows between the database and a DataTable. One
 * connection is shared by four text commands: a select filtered by an optional :codigo, an update
 * and a delete keyed on codigo, and an insert that writes codigo as given. The update and insert
 * read their values from DataTable columns by source-column name, so the columns the select
 * returns are the ones those commands can read. A caller fills a table through the returned
 * adapter, edits it and passes it back to Update, which sends a statement for each changed row.
 */
using System;
using System.Data;
using System.Data.OracleClient;

namespace SControle
{
    public partial class SControle
    {
        /// <summary>
        /// Builds one adapter that reads, inserts, updates and deletes rows of coml_cliente. All
        /// four commands share one connection, and the adapter is stored in a member before it is
        /// returned, so each call replaces the previous one. The adapter opens a closed connection
        /// for Fill or Update and closes it again afterwards.
        /// </summary>
        public OracleDataAdapter COML_CLIENTE(string Sessao)
        {
            // One string is reused for all four statements. Each OracleCommand takes the text when
            // it is built, so assigning the next statement to sql afterwards leaves the earlier
            // commands as they were.
            string sql = "";

            // The session is stored before the connection is requested, so ConexaoBanco runs with
            // the session passed in here.
            Classe.Sessao = Sessao;
            // The four command variables all end up on the adapter, which keeps using them after
            // this method returns.
            OracleCommand cmdselect;
            OracleCommand cmdinsert;
            OracleCommand cmdupdate;
            OracleCommand cmddelete;
            // Every command below receives this same connection object, so the state it is in when
            // Fill or Update runs applies to all four statements alike.
            OracleConnection cn = Classe.ConexaoBanco();

            // The caller must set the :codigo value before Fill. A null value returns every
            // customer, and a number returns that customer or no rows. Rows always come back
            // ordered by codigo.
            sql = "select a.codigo, a.ende_cob, a.bairro_cob, a.cidade_cob, a.cep_cob, a.suframa, a.limite_credito, " +
            "a.credito_lib, a.paletizado, a.cantoneira, a.plastificado, a.fitado, a.previsao_vendas, a.livre_comercio, " +
            "a.codigo_obs_nf, a.descontos, a.banco_cobranca, a.conta_contabil, a.home_page, a.capital_social, " +
            "a.data_nasc_fundacao, a.naturalidade, a.local_trab, a.endereco_trab, a.bairro_trab, a.cep_trab, " +
            "a.cidade_trab, a.fone_trab, a.data_admissao, a.salario, a.fone_cob, a.estado_civil, a.pai, a.mae, " +
            "a.conjugue, a.data_ultima_compra, a.emitir_nota, a.condicao_pagto, a.prazo_pagto, a.taxa_embarque, " +
            "a.cobrar_taxa, a.sos, a.taxa_cobranca, a.obs_confidencial, a.ende_entrega, a.bairro_entrega, " +
            "a.cidade_entrega, a.cep_entrega, a.distancia, a.fone_entrega, a.cargo, a.flg_impfotolito, a.cobranca_bancaria, " +
            "a.repres, a.vendedor_externo, a.tabela_prazo, a.permite_alterar_prazo, a.regiao_cliente, a.classif_financeira, " +
            "a.numero_ent, a.numero_cob, a.exibe_vencto_fatura, a.consumidor_final, a.tabela_preco, a.liberacao_pedido, " +
            "a.login, a.tipo_cliente, a.obs_comercial, a.agrupa_fatura, a.limite_fixo_variavel, a.transportadora, " +
            "a.perc_limite_credito, a.tipo_frete, a.classif_fiscal, a.caixa_postal_cob, a.fax_cob, a.identidade, " +
            "a.sexo, a.dia_semana_pagto, a.tipo_caminhao, a.vencto_cadastro, a.imprimir_data_saida_nf, " +
            "a.tabela_impostos, a.complemento_cob, a.codigo_endereco_cob, a.cpf_conjuge, a.cnpj_empresa_trab, " +
            "a.carteira_motorista, a.registro_motorista, a.categoria_motorista, a.emissao_motorista, a.validade_motorista, " +
            "a.nacionalidade, a.pesquisa_satisfacao, a.data_pesquisa_satisfacao, a.nacionalidade_conjugue, " +
            "a.estado_civil_conjuge, a.endereco_conjuge, a.fone_conjuge, a.profissao_conjugue, a.gera_comissao, " +
            "a.data_nasc_conjugue, a.rg_conjuge, a.local_trabalho_conjuge, a.salario_conjuge, " +
            "a.data_admissao_conjuge, a.outras_rendas, a.frequencia_visita, a.visita_segunda, a.visita_terca, " +
            "a.visita_quarta, a.visita_quinta, a.visita_sexta, a.visita_sabado, a.ordem_visita, a.volume_medio_semanal, " +
            "a.valor_medio_semanal, a.volume_semanal_concor_a, a.volume_semanal_concor_b, a.volume_semanal_concor_c, " +
            "a.volume_semanal_concor_d, a.volume_semanal_concor_e, a.motivo_inativacao, a.tipo_sos, a.nao_faturar_icms, " +
            "a.pre_cadastro, a.apara, a.valor_apara, a.baixa, decode(a.baixa,null,'S', 'N') ativo " +
            " from coml_cliente a " +
            " where ((:codigo is null) or a.codigo = :codigo) " +
            " order by a.codigo ";
            // In the select just built, ativo is not a stored column. decode derives it from
            // baixa: a customer whose baixa is null reads 'S', and one with any baixa date reads
            // 'N'. No parameter of the update or insert has ativo as its source column, so editing
            // that cell in the filled table never reaches the database. Only a change to BAIXA
            // does, and the new ativo shows after the next Fill.
            cmdselect = null; 
            // The select holds cn itself, which is why Fill needs no connection argument: the
            // adapter runs SelectCommand on the connection the command carries.
            cmdselect = new OracleCommand(sql, cn);
            // Text makes OracleClient send the string as a SQL statement rather than treat it as
            // the name of a stored procedure.
            cmdselect.CommandType = CommandType.Text;
            // This parameter has no source column because the caller sets it directly rather than
            // reading it from a DataRow.
            cmdselect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

            // Only the row's codigo identifies the row to change; codigo itself is never
            // rewritten. Any column left out of this SET list keeps its database value on update.
            sql = "update coml_cliente " +
            " set ende_cob = :ende_cob, " +
            " bairro_cob = :bairro_cob, " +
            " cidade_cob = :cidade_cob, " +
            " cep_cob = :cep_cob, " +
            " suframa = :suframa, " +
            " limite_credito = :limite_credito, " +
            " credito_lib = :credito_lib, " +
            " paletizado = :paletizado, " +
            " cantoneira = :cantoneira, " +
            " plastificado = :plastificado, " +
            " fitado = :fitado, " +
            " previsao_vendas = :previsao_vendas, " +
            " livre_comercio = :livre_comercio, " +
            " codigo_obs_nf = :codigo_obs_nf, " +
            " descontos = :descontos, " +
            " banco_cobranca = :banco_cobranca, " +
            " conta_contabil = :conta_contabil, " +
            " home_page = :home_page, " +
            " capital_social = :capital_social, " +
            " data_nasc_fundacao = :data_nasc_fundacao, " +
            " naturalidade = :naturalidade, " +
            " local_trab = :local_trab, " +
            " endereco_trab = :endereco_trab, " +
            " bairro_trab = :bairro_trab, " +
            " cep_trab = :cep_trab, " +
            " cidade_trab = :cidade_trab, " +
            " fone_trab = :fone_trab, " +
            " data_admissao = :data_admissao, " +
            " salario = :salario, " +
            " fone_cob = :fone_cob, " +
            " estado_civil = :estado_civil, " +
            " pai = :pai, " +
            " mae = :mae, " +
            " conjugue = :conjugue, " +
            " data_ultima_compra = :data_ultima_compra, " +
            " emitir_nota = :emitir_nota, " +
            " condicao_pagto = :condicao_pagto, " +
            " prazo_pagto = :prazo_pagto, " +
            " taxa_embarque = :taxa_embarque, " +
            " cobrar_taxa = :cobrar_taxa, " +
            " sos = :sos, " +
            " taxa_cobranca = :taxa_cobranca, " +
            " obs_confidencial = :obs_confidencial, " +
            " ende_entrega = :ende_entrega, " +
            " bairro_entrega = :bairro_entrega, " +
            " cidade_entrega = :cidade_entrega, " +
            " cep_entrega = :cep_entrega, " +
            " distancia = :distancia, " +
            " fone_entrega = :fone_entrega, " +
            " cargo = :cargo, " +
            " flg_impfotolito = :flg_impfotolito, " +
            " cobranca_bancaria = :cobranca_bancaria, " +
            " repres = :repres, " +
            " vendedor_externo = :vendedor_externo, " +
            " tabela_prazo = :tabela_prazo, " +
            " permite_alterar_prazo = :permite_alterar_prazo, " +
            " regiao_cliente = :regiao_cliente, " +
            " classif_financeira = :classif_financeira, " +
            " numero_ent = :numero_ent, " +
            " numero_cob = :numero_cob, " +
            " exibe_vencto_fatura = :exibe_vencto_fatura, " +
            " consumidor_final = :consumidor_final, " +
            " tabela_preco = :tabela_preco, " +
            " liberacao_pedido = :liberacao_pedido, " +
            " login = :login, " +
            " tipo_cliente = :tipo_cliente, " +
            " obs_comercial = :obs_comercial, " +
            " agrupa_fatura = :agrupa_fatura, " +
            " limite_fixo_variavel = :limite_fixo_variavel, " +
            " transportadora = :transportadora, " +
            " perc_limite_credito = :perc_limite_credito, " +
            " tipo_frete = :tipo_frete, " +
            " classif_fiscal = :classif_fiscal, " +
            " caixa_postal_cob = :caixa_postal_cob, " +
            " fax_cob = :fax_cob, " +
            " identidade = :identidade, " +
            " sexo = :sexo, " +
            " dia_semana_pagto = :dia_semana_pagto, " +
            " tipo_caminhao = :tipo_caminhao, " +
            " vencto_cadastro = :vencto_cadastro, " +
            " imprimir_data_saida_nf= :imprimir_data_saida_nf, " +
            " tabela_impostos = :tabela_impostos, " +
            " complemento_cob = :complemento_cob, " +
            " codigo_endereco_cob = :codigo_endereco_cob, " +
            " cpf_conjuge = :cpf_conjuge, " +
            " cnpj_empresa_trab = :cnpj_empresa_trab, " +
            " carteira_motorista = :carteira_motorista, " +
            " registro_motorista = :registro_motorista, " +
            " categoria_motorista = :categoria_motorista, " +
            " emissao_motorista = :emissao_motorista, " +
            " validade_motorista = :validade_motorista, " +
            " nacionalidade = :nacionalidade, " +
            " pesquisa_satisfacao = :pesquisa_satisfacao, " +
            " data_pesquisa_satisfacao = :data_pesquisa_satisfacao, " +
            " nacionalidade_conjugue = :nacionalidade_conjugue, " +
            " estado_civil_conjuge = :estado_civil_conjuge, " +
            " endereco_conjuge = :endereco_conjuge, " +
            " fone_conjuge = :fone_conjuge, " +
            " profissao_conjugue = :profissao_conjugue, " +
            " gera_comissao = :gera_comissao, " +
            " data_nasc_conjugue = :data_nasc_conjugue, " +
            " rg_conjuge = :rg_conjuge, " +
            " local_trabalho_conjuge = :local_trabalho_conjuge, " +
            " salario_conjuge = :salario_conjuge, " +
            " data_admissao_conjuge = :data_admissao_conjuge, " +
            " outras_rendas = :outras_rendas, " +
            " frequencia_visita = :frequencia_visita, " +
            " visita_segunda = :visita_segunda, " +
            " visita_terca = :visita_terca, " +
            " visita_quarta = :visita_quarta, " +
            " visita_quinta = :visita_quinta, " +
            " visita_sexta = :visita_sexta, " +
            " visita_sabado = :visita_sabado, " +
            " ordem_visita = :ordem_visita, " +
            " volume_medio_semanal = :volume_medio_semanal, " +
            " valor_medio_semanal = :valor_medio_semanal, " +
            " volume_semanal_concor_a = :volume_semanal_concor_a, " +
            " volume_semanal_concor_b = :volume_semanal_concor_b, " +
            " volume_semanal_concor_c = :volume_semanal_concor_c, " +
            " volume_semanal_concor_d = :volume_semanal_concor_d, " +
            " volume_semanal_concor_e = :volume_semanal_concor_e, " +
            " motivo_inativacao = :motivo_inativacao, " +
            " tipo_sos = :tipo_sos, " +
            " nao_faturar_icms = :nao_faturar_icms, " +
            " pre_cadastro = :pre_cadastro, " +
            " apara = :apara, " +
            " valor_apara = :valor_apara, " +
            " baixa = :baixa " +
            " where codigo = :codigo ";
            // If the where clause matches no row, the statement reports zero rows affected. By
            // default the adapter then raises DBConcurrencyException for that row instead of
            // counting it as done. A customer removed by another session after the Fill therefore
            // stops the Update call at that row, after the earlier rows have already been sent,
            // unless ContinueUpdateOnError is set on the adapter.
            cmdupdate = null;
            // After each row is sent without error, the adapter accepts its changes by default.
            // Calling Update again with the same table therefore does not resend rows already
            // written.
            cmdupdate = new OracleCommand(sql, cn);
            // The update returns no rows and has no output parameters, so nothing is copied back
            // into the DataRow. It keeps the values the caller set, including ativo as it was
            // filled.
            cmdupdate.CommandType = CommandType.Text;
            // Each source column name must match a column of the filled DataTable. The adapter
            // copies that column's value from each changed row into the parameter.
            cmdupdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            // For an update, parameter values are read from each row's Current version by default,
            // so :codigo in the where clause is the row's present codigo. If codigo was edited in
            // the table, the statement looks for that new number rather than the number the row
            // was filled with.
            cmdupdate.Parameters.Add(new OracleParameter(":ENDE_COB", OracleType.VarChar, 50, "ENDE_COB"));
            // A DataRow cell holding DBNull is passed as a null value, so a field cleared in the
            // table is written back as NULL.
            cmdupdate.Parameters.Add(new OracleParameter(":BAIRRO_COB", OracleType.VarChar, 50, "BAIRRO_COB"));
            // OracleClient matches parameters to placeholders by name, so the order of these Add
            // calls does not have to follow the SQL text.
            cmdupdate.Parameters.Add(new OracleParameter(":CIDADE_COB", OracleType.Number, 5, "CIDADE_COB"));
            // CEP_COB is bound as text, so a postal code keeps any leading zero or punctuation it
            // has in the table. The city code beside it is bound as a number instead.
            cmdupdate.Parameters.Add(new OracleParameter(":CEP_COB", OracleType.VarChar, 10, "CEP_COB"));
            // Fill types NUMBER columns as decimal, and that decimal goes back unchanged into a
            // Number parameter such as this one.
            cmdupdate.Parameters.Add(new OracleParameter(":SUFRAMA", OracleType.Number, 10, "SUFRAMA"));
            // Every mapped field is written on each update, changed or not. A value another
            // session stored in this customer between the Fill and the Update is overwritten by
            // whatever the table still holds.
            cmdupdate.Parameters.Add(new OracleParameter(":LIMITE_CREDITO", OracleType.Number, 12, "LIMITE_CREDITO"));
            // CREDITO_LIB and the four packing flags after it are one-character text. The update
            // writes whatever single character the row holds, and this method does not restrict
            // which characters those are.
            cmdupdate.Parameters.Add(new OracleParameter(":CREDITO_LIB", OracleType.VarChar, 1, "CREDITO_LIB"));
            cmdupdate.Parameters.Add(new OracleParameter(":PALETIZADO", OracleType.VarChar, 1, "PALETIZADO"));
            cmdupdate.Parameters.Add(new OracleParameter(":CANTONEIRA", OracleType.VarChar, 1, "CANTONEIRA"));
            cmdupdate.Parameters.Add(new OracleParameter(":PLASTIFICADO", OracleType.VarChar, 1, "PLASTIFICADO"));
            cmdupdate.Parameters.Add(new OracleParameter(":FITADO", OracleType.VarChar, 1, "FITADO"));
            cmdupdate.Parameters.Add(new OracleParameter(":PREVISAO_VENDAS", OracleType.Number, 13, "PREVISAO_VENDAS"));
            cmdupdate.Parameters.Add(new OracleParameter(":LIVRE_COMERCIO", OracleType.VarChar, 1, "LIVRE_COMERCIO"));
            cmdupdate.Parameters.Add(new OracleParameter(":CODIGO_OBS_NF", OracleType.Number, 2, "CODIGO_OBS_NF"));
            cmdupdate.Parameters.Add(new OracleParameter(":DESCONTOS", OracleType.Number, 10, "DESCONTOS"));
            cmdupdate.Parameters.Add(new OracleParameter(":BANCO_COBRANCA", OracleType.Number, 10, "BANCO_COBRANCA"));
            cmdupdate.Parameters.Add(new OracleParameter(":CONTA_CONTABIL", OracleType.Number, 12, "CONTA_CONTABIL"));
            cmdupdate.Parameters.Add(new OracleParameter(":HOME_PAGE", OracleType.VarChar, 100, "HOME_PAGE"));
            cmdupdate.Parameters.Add(new OracleParameter(":CAPITAL_SOCIAL", OracleType.Number, 14, "CAPITAL_SOCIAL"));
            // OracleType.DateTime binds an Oracle DATE, which holds the date and the time to the
            // second. A DateTime in the row is therefore stored with its time of day, not only the
            // date.
            cmdupdate.Parameters.Add(new OracleParameter(":DATA_NASC_FUNDACAO", OracleType.DateTime, 10, "DATA_NASC_FUNDACAO"));
            cmdupdate.Parameters.Add(new OracleParameter(":NATURALIDADE", OracleType.Number, 5, "NATURALIDADE"));
            cmdupdate.Parameters.Add(new OracleParameter(":LOCAL_TRAB", OracleType.VarChar, 100, "LOCAL_TRAB"));
            cmdupdate.Parameters.Add(new OracleParameter(":ENDERECO_TRAB", OracleType.VarChar, 100, "ENDERECO_TRAB"));
            cmdupdate.Parameters.Add(new OracleParameter(":BAIRRO_TRAB", OracleType.VarChar, 100, "BAIRRO_TRAB"));
            cmdupdate.Parameters.Add(new OracleParameter(":CEP_TRAB", OracleType.VarChar, 10, "CEP_TRAB"));
            cmdupdate.Parameters.Add(new OracleParameter(":CIDADE_TRAB", OracleType.Number, 5, "CIDADE_TRAB"));
            cmdupdate.Parameters.Add(new OracleParameter(":FONE_TRAB", OracleType.VarChar, 15, "FONE_TRAB"));
            cmdupdate.Parameters.Add(new OracleParameter(":DATA_ADMISSAO", OracleType.DateTime, 10, "DATA_ADMISSAO"));
            cmdupdate.Parameters.Add(new OracleParameter(":SALARIO", OracleType.Number, 14, "SALARIO"));
            cmdupdate.Parameters.Add(new OracleParameter(":FONE_COB", OracleType.VarChar, 15, "FONE_COB"));
            cmdupdate.Parameters.Add(new OracleParameter(":ESTADO_CIVIL", OracleType.Number, 2, "ESTADO_CIVIL"));
            cmdupdate.Parameters.Add(new OracleParameter(":PAI", OracleType.VarChar, 100, "PAI"));
            cmdupdate.Parameters.Add(new OracleParameter(":MAE", OracleType.VarChar, 100, "MAE"));
            cmdupdate.Parameters.Add(new OracleParameter(":CONJUGUE", OracleType.VarChar, 100, "CONJUGUE"));
            // A worked case of writing every field: Fill reads DATA_ULTIMA_COMPRA as day X,
            // another session then records a sale on day Y, and an Update of this customer for any
            // other field writes day X back.
            cmdupdate.Parameters.Add(new OracleParameter(":DATA_ULTIMA_COMPRA", OracleType.DateTime, 10, "DATA_ULTIMA_COMPRA"));
            cmdupdate.Parameters.Add(new OracleParameter(":EMITIR_NOTA", OracleType.VarChar, 1, "EMITIR_NOTA"));
            cmdupdate.Parameters.Add(new OracleParameter(":CONDICAO_PAGTO", OracleType.Number, 2, "CONDICAO_PAGTO"));
            cmdupdate.Parameters.Add(new OracleParameter(":PRAZO_PAGTO", OracleType.VarChar, 50, "PRAZO_PAGTO"));
            cmdupdate.Parameters.Add(new OracleParameter(":TAXA_EMBARQUE", OracleType.Number, 10, "TAXA_EMBARQUE"));
            cmdupdate.Parameters.Add(new OracleParameter(":COBRAR_TAXA", OracleType.VarChar, 15, "COBRAR_TAXA"));
            cmdupdate.Parameters.Add(new OracleParameter(":SOS", OracleType.Number, 7, "SOS"));
            cmdupdate.Parameters.Add(new OracleParameter(":TAXA_COBRANCA", OracleType.Number, 15, "TAXA_COBRANCA"));
            // OBS_CONFIDENCIAL comes back in the same select as every other field, so any holder
            // of this adapter's table sees it. Only OBS_COMERCIAL, further down, is a wider
            // parameter.
            cmdupdate.Parameters.Add(new OracleParameter(":OBS_CONFIDENCIAL", OracleType.VarChar, 1000, "OBS_CONFIDENCIAL"));
            cmdupdate.Parameters.Add(new OracleParameter(":ENDE_ENTREGA", OracleType.VarChar, 50, "ENDE_ENTREGA"));
            cmdupdate.Parameters.Add(new OracleParameter(":BAIRRO_ENTREGA", OracleType.VarChar, 50, "BAIRRO_ENTREGA"));
            cmdupdate.Parameters.Add(new OracleParameter(":CIDADE_ENTREGA", OracleType.Number, 5, "CIDADE_ENTREGA"));
            cmdupdate.Parameters.Add(new OracleParameter(":CEP_ENTREGA", OracleType.VarChar, 9, "CEP_ENTREGA"));
            cmdupdate.Parameters.Add(new OracleParameter(":DISTANCIA", OracleType.Number, 6, "DISTANCIA"));
            cmdupdate.Parameters.Add(new OracleParameter(":FONE_ENTREGA", OracleType.VarChar, 15, "FONE_ENTREGA"));
            cmdupdate.Parameters.Add(new OracleParameter(":CARGO", OracleType.VarChar, 50, "CARGO"));
            cmdupdate.Parameters.Add(new OracleParameter(":FLG_IMPFOTOLITO", OracleType.VarChar, 1, "FLG_IMPFOTOLITO"));
            cmdupdate.Parameters.Add(new OracleParameter(":COBRANCA_BANCARIA", OracleType.VarChar, 1, "COBRANCA_BANCARIA"));
            cmdupdate.Parameters.Add(new OracleParameter(":REPRES", OracleType.Number, 7, "REPRES"));
            cmdupdate.Parameters.Add(new OracleParameter(":VENDEDOR_EXTERNO", OracleType.Number, 7, "VENDEDOR_EXTERNO"));
            cmdupdate.Parameters.Add(new OracleParameter(":TABELA_PRAZO", OracleType.Number, 3, "TABELA_PRAZO"));
            cmdupdate.Parameters.Add(new OracleParameter(":PERMITE_ALTERAR_PRAZO", OracleType.VarChar, 1, "PERMITE_ALTERAR_PRAZO"));
            cmdupdate.Parameters.Add(new OracleParameter(":REGIAO_CLIENTE", OracleType.VarChar, 10, "REGIAO_CLIENTE"));
            // CLASSIF_FINANCEIRA is text here while CLASSIF_FISCAL further down is a number, so
            // their DataTable columns differ in type as well.
            cmdupdate.Parameters.Add(new OracleParameter(":CLASSIF_FINANCEIRA", OracleType.VarChar, 3, "CLASSIF_FINANCEIRA"));
            cmdupdate.Parameters.Add(new OracleParameter(":NUMERO_ENT", OracleType.VarChar, 6, "NUMERO_ENT"));
            cmdupdate.Parameters.Add(new OracleParameter(":NUMERO_COB", OracleType.VarChar, 6, "NUMERO_COB"));
            cmdupdate.Parameters.Add(new OracleParameter(":EXIBE_VENCTO_FATURA", OracleType.VarChar, 1, "EXIBE_VENCTO_FATURA"));
            cmdupdate.Parameters.Add(new OracleParameter(":CONSUMIDOR_FINAL", OracleType.VarChar, 1, "CONSUMIDOR_FINAL"));
            cmdupdate.Parameters.Add(new OracleParameter(":TABELA_PRECO", OracleType.Number, 7, "TABELA_PRECO"));
            // LIBERACAO_PEDIDO is a date, not a one-character flag like the fields around it, so
            // the row must hold a DateTime or DBNull in that column.
            cmdupdate.Parameters.Add(new OracleParameter(":LIBERACAO_PEDIDO", OracleType.DateTime, 10, "LIBERACAO_PEDIDO"));
            cmdupdate.Parameters.Add(new OracleParameter(":LOGIN", OracleType.Number, 5, "LOGIN"));
            cmdupdate.Parameters.Add(new OracleParameter(":TIPO_CLIENTE", OracleType.Number, 3, "TIPO_CLIENTE"));
            // At 4000, OBS_COMERCIAL is the widest parameter of the update and of the insert.
            cmdupdate.Parameters.Add(new OracleParameter(":OBS_COMERCIAL", OracleType.VarChar, 4000, "OBS_COMERCIAL"));
            cmdupdate.Parameters.Add(new OracleParameter(":AGRUPA_FATURA", OracleType.VarChar, 1, "AGRUPA_FATURA"));
            cmdupdate.Parameters.Add(new OracleParameter(":LIMITE_FIXO_VARIAVEL", OracleType.VarChar, 1, "LIMITE_FIXO_VARIAVEL"));
            cmdupdate.Parameters.Add(new OracleParameter(":TRANSPORTADORA", OracleType.Number, 7, "TRANSPORTADORA"));
            cmdupdate.Parameters.Add(new OracleParameter(":PERC_LIMITE_CREDITO", OracleType.Number, 7, "PERC_LIMITE_CREDITO"));
            cmdupdate.Parameters.Add(new OracleParameter(":TIPO_FRETE", OracleType.VarChar, 3, "TIPO_FRETE"));
            cmdupdate.Parameters.Add(new OracleParameter(":CLASSIF_FISCAL", OracleType.Number, 3, "CLASSIF_FISCAL"));
            cmdupdate.Parameters.Add(new OracleParameter(":CAIXA_POSTAL_COB", OracleType.VarChar, 10, "CAIXA_POSTAL_COB"));
            cmdupdate.Parameters.Add(new OracleParameter(":FAX_COB", OracleType.VarChar, 15, "FAX_COB"));
            cmdupdate.Parameters.Add(new OracleParameter(":IDENTIDADE", OracleType.VarChar, 30, "IDENTIDADE"));
            cmdupdate.Parameters.Add(new OracleParameter(":SEXO", OracleType.VarChar, 1, "SEXO"));
            // BAIXA is the date that drives the ativo flag in the select.
            cmdupdate.Parameters.Add(new OracleParameter(":BAIXA", OracleType.DateTime, 10, "BAIXA"));
            cmdupdate.Parameters.Add(new OracleParameter(":DIA_SEMANA_PAGTO", OracleType.Number, 2, "DIA_SEMANA_PAGTO"));
            cmdupdate.Parameters.Add(new OracleParameter(":TIPO_CAMINHAO", OracleType.Number, 10, "TIPO_CAMINHAO"));
            cmdupdate.Parameters.Add(new OracleParameter(":VENCTO_CADASTRO", OracleType.DateTime, 10, "VENCTO_CADASTRO"));
            cmdupdate.Parameters.Add(new OracleParameter(":IMPRIMIR_DATA_SAIDA_NF", OracleType.VarChar, 1, "IMPRIMIR_DATA_SAIDA_NF"));
            cmdupdate.Parameters.Add(new OracleParameter(":TABELA_IMPOSTOS", OracleType.VarChar, 1, "TABELA_IMPOSTOS"));
            cmdupdate.Parameters.Add(new OracleParameter(":COMPLEMENTO_COB", OracleType.VarChar, 100, "COMPLEMENTO_COB"));
            cmdupdate.Parameters.Add(new OracleParameter(":CODIGO_ENDERECO_COB", OracleType.Number, 10, "CODIGO_ENDERECO_COB"));
            cmdupdate.Parameters.Add(new OracleParameter(":CPF_CONJUGE", OracleType.VarChar, 15, "CPF_CONJUGE"));
            // CNPJ_EMPRESA_TRAB and CPF_CONJUGE before it are bound as text, so their digits keep
            // any leading zero. CARTEIRA_MOTORISTA and REGISTRO_MOTORISTA just below are bound as
            // Number and keep only the numeric value.
            cmdupdate.Parameters.Add(new OracleParameter(":CNPJ_EMPRESA_TRAB", OracleType.VarChar, 14, "CNPJ_EMPRESA_TRAB"));
            cmdupdate.Parameters.Add(new OracleParameter(":CARTEIRA_MOTORISTA", OracleType.Number, 12, "CARTEIRA_MOTORISTA"));
            cmdupdate.Parameters.Add(new OracleParameter(":REGISTRO_MOTORISTA", OracleType.Number, 12, "REGISTRO_MOTORISTA"));
            cmdupdate.Parameters.Add(new OracleParameter(":CATEGORIA_MOTORISTA", OracleType.VarChar, 3, "CATEGORIA_MOTORISTA"));
            cmdupdate.Parameters.Add(new OracleParameter(":EMISSAO_MOTORISTA", OracleType.DateTime, 10, "EMISSAO_MOTORISTA"));
            cmdupdate.Parameters.Add(new OracleParameter(":VALIDADE_MOTORISTA", OracleType.DateTime, 10, "VALIDADE_MOTORISTA"));
            cmdupdate.Parameters.Add(new OracleParameter(":NACIONALIDADE", OracleType.VarChar, 30, "NACIONALIDADE"));
            cmdupdate.Parameters.Add(new OracleParameter(":PESQUISA_SATISFACAO", OracleType.VarChar, 1, "PESQUISA_SATISFACAO"));
            cmdupdate.Parameters.Add(new OracleParameter(":DATA_PESQUISA_SATISFACAO", OracleType.DateTime, 10, "DATA_PESQUISA_SATISFACAO"));
            cmdupdate.Parameters.Add(new OracleParameter(":NACIONALIDADE_CONJUGUE", OracleType.VarChar, 30, "NACIONALIDADE_CONJUGUE"));
            cmdupdate.Parameters.Add(new OracleParameter(":ESTADO_CIVIL_CONJUGE", OracleType.Number, 2, "ESTADO_CIVIL_CONJUGE"));
            cmdupdate.Parameters.Add(new OracleParameter(":ENDERECO_CONJUGE", OracleType.VarChar, 50, "ENDERECO_CONJUGE"));
            cmdupdate.Parameters.Add(new OracleParameter(":FONE_CONJUGE", OracleType.VarChar, 15, "FONE_CONJUGE"));
            cmdupdate.Parameters.Add(new OracleParameter(":PROFISSAO_CONJUGUE", OracleType.VarChar, 30, "PROFISSAO_CONJUGUE"));
            cmdupdate.Parameters.Add(new OracleParameter(":GERA_COMISSAO", OracleType.VarChar, 1, "GERA_COMISSAO"));
            cmdupdate.Parameters.Add(new OracleParameter(":DATA_NASC_CONJUGUE", OracleType.DateTime, 10, "DATA_NASC_CONJUGUE"));
            cmdupdate.Parameters.Add(new OracleParameter(":RG_CONJUGE", OracleType.VarChar, 15, "RG_CONJUGE"));
            cmdupdate.Parameters.Add(new OracleParameter(":LOCAL_TRABALHO_CONJUGE", OracleType.VarChar, 50, "LOCAL_TRABALHO_CONJUGE"));
            cmdupdate.Parameters.Add(new OracleParameter(":SALARIO_CONJUGE", OracleType.Number, 15, "SALARIO_CONJUGE"));
            cmdupdate.Parameters.Add(new OracleParameter(":DATA_ADMISSAO_CONJUGE", OracleType.DateTime, 10, "DATA_ADMISSAO_CONJUGE"));
            cmdupdate.Parameters.Add(new OracleParameter(":OUTRAS_RENDAS", OracleType.Number, 16, "OUTRAS_RENDAS"));
            cmdupdate.Parameters.Add(new OracleParameter(":FREQUENCIA_VISITA", OracleType.VarChar, 2, "FREQUENCIA_VISITA"));
            // The weekday visit flags are six separate one-character columns, Monday to Saturday,
            // with no Sunday column, and each is written on every update. FREQUENCIA_VISITA just
            // above allows two characters.
            cmdupdate.Parameters.Add(new OracleParameter(":VISITA_SEGUNDA", OracleType.VarChar, 1, "VISITA_SEGUNDA"));
            cmdupdate.Parameters.Add(new OracleParameter(":VISITA_TERCA", OracleType.VarChar, 1, "VISITA_TERCA"));
            cmdupdate.Parameters.Add(new OracleParameter(":VISITA_QUARTA", OracleType.VarChar, 1, "VISITA_QUARTA"));
            cmdupdate.Parameters.Add(new OracleParameter(":VISITA_QUINTA", OracleType.VarChar, 1, "VISITA_QUINTA"));
            cmdupdate.Parameters.Add(new OracleParameter(":VISITA_SEXTA", OracleType.VarChar, 1, "VISITA_SEXTA"));
            cmdupdate.Parameters.Add(new OracleParameter(":VISITA_SABADO", OracleType.VarChar, 1, "VISITA_SABADO"));
            // ORDEM_VISITA is stored exactly as the row holds it. Nothing here adjusts other
            // customers when one customer's position changes.
            cmdupdate.Parameters.Add(new OracleParameter(":ORDEM_VISITA", OracleType.Number, 5, "ORDEM_VISITA"));
            cmdupdate.Parameters.Add(new OracleParameter(":VOLUME_MEDIO_SEMANAL", OracleType.Number, 20, "VOLUME_MEDIO_SEMANAL"));
            cmdupdate.Parameters.Add(new OracleParameter(":VALOR_MEDIO_SEMANAL", OracleType.Number, 15, "VALOR_MEDIO_SEMANAL"));
            // The five VOLUME_SEMANAL_CONCOR columns, A to E, are bound alike as Number, and each
            // one needs its own placeholder and parameter.
            cmdupdate.Parameters.Add(new OracleParameter(":VOLUME_SEMANAL_CONCOR_A", OracleType.Number, 19, "VOLUME_SEMANAL_CONCOR_A"));
            cmdupdate.Parameters.Add(new OracleParameter(":VOLUME_SEMANAL_CONCOR_B", OracleType.Number, 19, "VOLUME_SEMANAL_CONCOR_B"));
            cmdupdate.Parameters.Add(new OracleParameter(":VOLUME_SEMANAL_CONCOR_C", OracleType.Number, 19, "VOLUME_SEMANAL_CONCOR_C"));
            cmdupdate.Parameters.Add(new OracleParameter(":VOLUME_SEMANAL_CONCOR_D", OracleType.Number, 19, "VOLUME_SEMANAL_CONCOR_D"));
            cmdupdate.Parameters.Add(new OracleParameter(":VOLUME_SEMANAL_CONCOR_E", OracleType.Number, 19, "VOLUME_SEMANAL_CONCOR_E"));
            // MOTIVO_INATIVACAO and BAIXA are written independently, so neither requires the
            // other. The ativo flag in the select depends on BAIXA alone.
            cmdupdate.Parameters.Add(new OracleParameter(":MOTIVO_INATIVACAO", OracleType.Number, 2, "MOTIVO_INATIVACAO"));
            cmdupdate.Parameters.Add(new OracleParameter(":TIPO_SOS", OracleType.VarChar, 1, "TIPO_SOS"));
            cmdupdate.Parameters.Add(new OracleParameter(":NAO_FATURAR_ICMS", OracleType.VarChar, 1, "NAO_FATURAR_ICMS"));
            cmdupdate.Parameters.Add(new OracleParameter(":PRE_CADASTRO", OracleType.Number, 7, "PRE_CADASTRO"));
            cmdupdate.Parameters.Add(new OracleParameter(":APARA", OracleType.Number, 11, "APARA"));
            // VALOR_APARA is the update's last parameter. A column added to the SET list without a
            // parameter here leaves its placeholder unbound, and the statement fails only when
            // Update sends a modified row.
            cmdupdate.Parameters.Add(new OracleParameter(":VALOR_APARA", OracleType.Number, 11, "VALOR_APARA"));

            // The row's codigo is inserted as given and is not generated here. A DataTable row
            // added without a codigo value reaches the database as null.
            sql = "INSERT INTO coml_cliente " +
            " (codigo, ende_cob, bairro_cob, cidade_cob, cep_cob, suframa, limite_credito, " +
            " credito_lib, paletizado, cantoneira, plastificado, fitado, previsao_vendas, livre_comercio, " +
            " codigo_obs_nf, descontos, banco_cobranca, conta_contabil, home_page, capital_social, " +
            " data_nasc_fundacao, naturalidade, local_trab, endereco_trab, bairro_trab, cep_trab, " +
            " cidade_trab, fone_trab, data_admissao, salario, fone_cob, estado_civil, pai, mae, " +
            " conjugue, data_ultima_compra, emitir_nota, condicao_pagto, prazo_pagto, taxa_embarque, " +
            " cobrar_taxa, sos, taxa_cobranca, obs_confidencial, ende_entrega, bairro_entrega, " +
            " cidade_entrega, cep_entrega, distancia, fone_entrega, cargo, flg_impfotolito, cobranca_bancaria, " +
            " repres, vendedor_externo, tabela_prazo, permite_alterar_prazo, regiao_cliente, classif_financeira, " +
            " numero_ent, numero_cob, exibe_vencto_fatura, consumidor_final, tabela_preco, liberacao_pedido, " +
            " login, tipo_cliente, obs_comercial, agrupa_fatura, limite_fixo_variavel, transportadora, " +
            " perc_limite_credito, tipo_frete, classif_fiscal, caixa_postal_cob, fax_cob, identidade, " +
            " sexo, dia_semana_pagto, tipo_caminhao, vencto_cadastro, imprimir_data_saida_nf, " +
            " tabela_impostos, complemento_cob, codigo_endereco_cob, cpf_conjuge, cnpj_empresa_trab, " +
            " carteira_motorista, registro_motorista, categoria_motorista, emissao_motorista, validade_motorista, " +
            " nacionalidade, pesquisa_satisfacao, data_pesquisa_satisfacao, nacionalidade_conjugue, " +
            " estado_civil_conjuge, endereco_conjuge, fone_conjuge, profissao_conjugue, gera_comissao, " +
            " data_nasc_conjugue, rg_conjuge, local_trabalho_conjuge, salario_conjuge, " +
            " data_admissao_conjuge, outras_rendas, frequencia_visita, visita_segunda, visita_terca, " +
            " visita_quarta, visita_quinta, visita_sexta, visita_sabado, ordem_visita, volume_medio_semanal, " +
            " valor_medio_semanal, volume_semanal_concor_a, volume_semanal_concor_b, volume_semanal_concor_c, " +
            " volume_semanal_concor_d, volume_semanal_concor_e, motivo_inativacao, tipo_sos, nao_faturar_icms, " +
            " pre_cadastro, apara, valor_apara, baixa) " +
            " VALUES (:codigo, :ende_cob, :bairro_cob, :cidade_cob, :cep_cob, :suframa, :limite_credito, " +
            " :credito_lib, :paletizado, :cantoneira, :plastificado, :fitado, :previsao_vendas, :livre_comercio, " +
            " :codigo_obs_nf, :descontos, :banco_cobranca, :conta_contabil, :home_page, :capital_social, " +
            " :data_nasc_fundacao, :naturalidade, :local_trab, :endereco_trab, :bairro_trab, :cep_trab, " +
            " :cidade_trab, :fone_trab, :data_admissao, :salario, :fone_cob, :estado_civil, :pai, :mae, " +
            " :conjugue, :data_ultima_compra, :emitir_nota, :condicao_pagto, :prazo_pagto, :taxa_embarque, " +
            " :cobrar_taxa, :sos, :taxa_cobranca, :obs_confidencial, :ende_entrega, :bairro_entrega, " +
            " :cidade_entrega, :cep_entrega, :distancia, :fone_entrega, :cargo, :flg_impfotolito, :cobranca_bancaria, " +
            " :repres, :vendedor_externo, :tabela_prazo, :permite_alterar_prazo, :regiao_cliente, :classif_financeira, " +
            " :numero_ent, :numero_cob, :exibe_vencto_fatura, :consumidor_final, :tabela_preco, :liberacao_pedido, " +
            " :login, :tipo_cliente, :obs_comercial, :agrupa_fatura, :limite_fixo_variavel, :transportadora, " +
            " :perc_limite_credito, :tipo_frete, :classif_fiscal, :caixa_postal_cob, :fax_cob, :identidade, " +
            " :sexo, :dia_semana_pagto, :tipo_caminhao, :vencto_cadastro, :imprimir_data_saida_nf, " +
            " :tabela_impostos, :complemento_cob, :codigo_endereco_cob, :cpf_conjuge, :cnpj_empresa_trab, " +
            " :carteira_motorista, :registro_motorista, :categoria_motorista, :emissao_motorista, :validade_motorista, " +
            " :nacionalidade, :pesquisa_satisfacao, :data_pesquisa_satisfacao, :nacionalidade_conjugue, " +
            " :estado_civil_conjuge, :endereco_conjuge, :fone_conjuge, :profissao_conjugue, :gera_comissao, " +
            " :data_nasc_conjugue, :rg_conjuge, :local_trabalho_conjuge, :salario_conjuge, " +
            " :data_admissao_conjuge, :outras_rendas, :frequencia_visita, :visita_segunda, :visita_terca, " +
            " :visita_quarta, :visita_quinta, :visita_sexta, :visita_sabado, :ordem_visita, :volume_medio_semanal, " +
            " :valor_medio_semanal, :volume_semanal_concor_a, :volume_semanal_concor_b, :volume_semanal_concor_c, " +
            " :volume_semanal_concor_d, :volume_semanal_concor_e, :motivo_inativacao, :tipo_sos, :nao_faturar_icms, " +
            " :pre_cadastro, :apara, :valor_apara,:baixa) ";
            // The insert gets its own command and parameter objects rather than the update's,
            // because an ADO.NET parameter can belong to only one parameter collection at a time.
            cmdinsert = null;
            // Bound to the same cn, so an Update call on a table holding new, edited and deleted
            // rows sends all three kinds of statement over one connection.
            cmdinsert = new OracleCommand(sql, cn);
            // The insert also returns no rows and has no output parameters, so nothing the
            // database holds after the insert is copied back into the new DataRow.
            cmdinsert.CommandType = CommandType.Text;
            // These parameters mirror the update list one for one. A column added to the table
            // needs an entry in the select, update and insert text and in both parameter lists.
            cmdinsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            // Insert values always come from each row's Current version, which holds the values
            // the caller set before calling Update.
            cmdinsert.Parameters.Add(new OracleParameter(":ENDE_COB", OracleType.VarChar, 50, "ENDE_COB"));
            cmdinsert.Parameters.Add(new OracleParameter(":BAIRRO_COB", OracleType.VarChar, 50, "BAIRRO_COB"));
            cmdinsert.Parameters.Add(new OracleParameter(":CIDADE_COB", OracleType.Number, 5, "CIDADE_COB"));
            cmdinsert.Parameters.Add(new OracleParameter(":CEP_COB", OracleType.VarChar, 10, "CEP_COB"));
            cmdinsert.Parameters.Add(new OracleParameter(":SUFRAMA", OracleType.Number, 10, "SUFRAMA"));
            cmdinsert.Parameters.Add(new OracleParameter(":LIMITE_CREDITO", OracleType.Number, 12, "LIMITE_CREDITO"));
            // Every column in this insert is sent explicitly, so a flag left DBNull in a new row
            // is stored as NULL. A default defined on the table would not replace it.
            cmdinsert.Parameters.Add(new OracleParameter(":CREDITO_LIB", OracleType.VarChar, 1, "CREDITO_LIB"));
            cmdinsert.Parameters.Add(new OracleParameter(":PALETIZADO", OracleType.VarChar, 1, "PALETIZADO"));
            cmdinsert.Parameters.Add(new OracleParameter(":CANTONEIRA", OracleType.VarChar, 1, "CANTONEIRA"));
            cmdinsert.Parameters.Add(new OracleParameter(":PLASTIFICADO", OracleType.VarChar, 1, "PLASTIFICADO"));
            cmdinsert.Parameters.Add(new OracleParameter(":FITADO", OracleType.VarChar, 1, "FITADO"));
            cmdinsert.Parameters.Add(new OracleParameter(":PREVISAO_VENDAS", OracleType.Number, 13, "PREVISAO_VENDAS"));
            cmdinsert.Parameters.Add(new OracleParameter(":LIVRE_COMERCIO", OracleType.VarChar, 1, "LIVRE_COMERCIO"));
            cmdinsert.Parameters.Add(new OracleParameter(":CODIGO_OBS_NF", OracleType.Number, 2, "CODIGO_OBS_NF"));
            cmdinsert.Parameters.Add(new OracleParameter(":DESCONTOS", OracleType.Number, 10, "DESCONTOS"));
            cmdinsert.Parameters.Add(new OracleParameter(":BANCO_COBRANCA", OracleType.Number, 10, "BANCO_COBRANCA"));
            cmdinsert.Parameters.Add(new OracleParameter(":CONTA_CONTABIL", OracleType.Number, 12, "CONTA_CONTABIL"));
            cmdinsert.Parameters.Add(new OracleParameter(":HOME_PAGE", OracleType.VarChar, 100, "HOME_PAGE"));
            cmdinsert.Parameters.Add(new OracleParameter(":CAPITAL_SOCIAL", OracleType.Number, 14, "CAPITAL_SOCIAL"));
            cmdinsert.Parameters.Add(new OracleParameter(":DATA_NASC_FUNDACAO", OracleType.DateTime, 10, "DATA_NASC_FUNDACAO"));
            cmdinsert.Parameters.Add(new OracleParameter(":NATURALIDADE", OracleType.Number, 5, "NATURALIDADE"));
            cmdinsert.Parameters.Add(new OracleParameter(":LOCAL_TRAB", OracleType.VarChar, 100, "LOCAL_TRAB"));
            cmdinsert.Parameters.Add(new OracleParameter(":ENDERECO_TRAB", OracleType.VarChar, 100, "ENDERECO_TRAB"));
            cmdinsert.Parameters.Add(new OracleParameter(":BAIRRO_TRAB", OracleType.VarChar, 100, "BAIRRO_TRAB"));
            cmdinsert.Parameters.Add(new OracleParameter(":CEP_TRAB", OracleType.VarChar, 10, "CEP_TRAB"));
            cmdinsert.Parameters.Add(new OracleParameter(":CIDADE_TRAB", OracleType.Number, 5, "CIDADE_TRAB"));
            cmdinsert.Parameters.Add(new OracleParameter(":FONE_TRAB", OracleType.VarChar, 15, "FONE_TRAB"));
            cmdinsert.Parameters.Add(new OracleParameter(":DATA_ADMISSAO", OracleType.DateTime, 10, "DATA_ADMISSAO"));
            cmdinsert.Parameters.Add(new OracleParameter(":SALARIO", OracleType.Number, 14, "SALARIO"));
            cmdinsert.Parameters.Add(new OracleParameter(":FONE_COB", OracleType.VarChar, 15, "FONE_COB"));
            cmdinsert.Parameters.Add(new OracleParameter(":ESTADO_CIVIL", OracleType.Number, 2, "ESTADO_CIVIL"));
            cmdinsert.Parameters.Add(new OracleParameter(":PAI", OracleType.VarChar, 100, "PAI"));
            cmdinsert.Parameters.Add(new OracleParameter(":MAE", OracleType.VarChar, 100, "MAE"));
            cmdinsert.Parameters.Add(new OracleParameter(":CONJUGUE", OracleType.VarChar, 100, "CONJUGUE"));
            cmdinsert.Parameters.Add(new OracleParameter(":DATA_ULTIMA_COMPRA", OracleType.DateTime, 10, "DATA_ULTIMA_COMPRA"));
            cmdinsert.Parameters.Add(new OracleParameter(":EMITIR_NOTA", OracleType.VarChar, 1, "EMITIR_NOTA"));
            cmdinsert.Parameters.Add(new OracleParameter(":CONDICAO_PAGTO", OracleType.Number, 2, "CONDICAO_PAGTO"));
            cmdinsert.Parameters.Add(new OracleParameter(":PRAZO_PAGTO", OracleType.VarChar, 50, "PRAZO_PAGTO"));
            cmdinsert.Parameters.Add(new OracleParameter(":TAXA_EMBARQUE", OracleType.Number, 10, "TAXA_EMBARQUE"));
            cmdinsert.Parameters.Add(new OracleParameter(":COBRAR_TAXA", OracleType.VarChar, 15, "COBRAR_TAXA"));
            cmdinsert.Parameters.Add(new OracleParameter(":SOS", OracleType.Number, 7, "SOS"));
            cmdinsert.Parameters.Add(new OracleParameter(":TAXA_COBRANCA", OracleType.Number, 15, "TAXA_COBRANCA"));
            cmdinsert.Parameters.Add(new OracleParameter(":OBS_CONFIDENCIAL", OracleType.VarChar, 1000, "OBS_CONFIDENCIAL"));
            cmdinsert.Parameters.Add(new OracleParameter(":ENDE_ENTREGA", OracleType.VarChar, 50, "ENDE_ENTREGA"));
            cmdinsert.Parameters.Add(new OracleParameter(":BAIRRO_ENTREGA", OracleType.VarChar, 50, "BAIRRO_ENTREGA"));
            cmdinsert.Parameters.Add(new OracleParameter(":CIDADE_ENTREGA", OracleType.Number, 5, "CIDADE_ENTREGA"));
            cmdinsert.Parameters.Add(new OracleParameter(":CEP_ENTREGA", OracleType.VarChar, 9, "CEP_ENTREGA"));
            cmdinsert.Parameters.Add(new OracleParameter(":DISTANCIA", OracleType.Number, 6, "DISTANCIA"));
            cmdinsert.Parameters.Add(new OracleParameter(":FONE_ENTREGA", OracleType.VarChar, 15, "FONE_ENTREGA"));
            cmdinsert.Parameters.Add(new OracleParameter(":CARGO", OracleType.VarChar, 50, "CARGO"));
            cmdinsert.Parameters.Add(new OracleParameter(":FLG_IMPFOTOLITO", OracleType.VarChar, 1, "FLG_IMPFOTOLITO"));
            cmdinsert.Parameters.Add(new OracleParameter(":COBRANCA_BANCARIA", OracleType.VarChar, 1, "COBRANCA_BANCARIA"));
            cmdinsert.Parameters.Add(new OracleParameter(":REPRES", OracleType.Number, 7, "REPRES"));
            cmdinsert.Parameters.Add(new OracleParameter(":VENDEDOR_EXTERNO", OracleType.Number, 7, "VENDEDOR_EXTERNO"));
            cmdinsert.Parameters.Add(new OracleParameter(":TABELA_PRAZO", OracleType.Number, 3, "TABELA_PRAZO"));
            cmdinsert.Parameters.Add(new OracleParameter(":PERMITE_ALTERAR_PRAZO", OracleType.VarChar, 1, "PERMITE_ALTERAR_PRAZO"));
            cmdinsert.Parameters.Add(new OracleParameter(":REGIAO_CLIENTE", OracleType.VarChar, 10, "REGIAO_CLIENTE"));
            cmdinsert.Parameters.Add(new OracleParameter(":CLASSIF_FINANCEIRA", OracleType.VarChar, 3, "CLASSIF_FINANCEIRA"));
            cmdinsert.Parameters.Add(new OracleParameter(":NUMERO_ENT", OracleType.VarChar, 6, "NUMERO_ENT"));
            cmdinsert.Parameters.Add(new OracleParameter(":NUMERO_COB", OracleType.VarChar, 6, "NUMERO_COB"));
            cmdinsert.Parameters.Add(new OracleParameter(":EXIBE_VENCTO_FATURA", OracleType.VarChar, 1, "EXIBE_VENCTO_FATURA"));
            cmdinsert.Parameters.Add(new OracleParameter(":CONSUMIDOR_FINAL", OracleType.VarChar, 1, "CONSUMIDOR_FINAL"));
            cmdinsert.Parameters.Add(new OracleParameter(":TABELA_PRECO", OracleType.Number, 7, "TABELA_PRECO"));
            cmdinsert.Parameters.Add(new OracleParameter(":LIBERACAO_PEDIDO", OracleType.DateTime, 10, "LIBERACAO_PEDIDO"));
            cmdinsert.Parameters.Add(new OracleParameter(":LOGIN", OracleType.Number, 5, "LOGIN"));
            cmdinsert.Parameters.Add(new OracleParameter(":TIPO_CLIENTE", OracleType.Number, 3, "TIPO_CLIENTE"));
            cmdinsert.Parameters.Add(new OracleParameter(":OBS_COMERCIAL", OracleType.VarChar, 4000, "OBS_COMERCIAL"));
            cmdinsert.Parameters.Add(new OracleParameter(":AGRUPA_FATURA", OracleType.VarChar, 1, "AGRUPA_FATURA"));
            cmdinsert.Parameters.Add(new OracleParameter(":LIMITE_FIXO_VARIAVEL", OracleType.VarChar, 1, "LIMITE_FIXO_VARIAVEL"));
            cmdinsert.Parameters.Add(new OracleParameter(":TRANSPORTADORA", OracleType.Number, 7, "TRANSPORTADORA"));
            cmdinsert.Parameters.Add(new OracleParameter(":PERC_LIMITE_CREDITO", OracleType.Number, 7, "PERC_LIMITE_CREDITO"));
            cmdinsert.Parameters.Add(new OracleParameter(":TIPO_FRETE", OracleType.VarChar, 3, "TIPO_FRETE"));
            cmdinsert.Parameters.Add(new OracleParameter(":CLASSIF_FISCAL", OracleType.Number, 3, "CLASSIF_FISCAL"));
            cmdinsert.Parameters.Add(new OracleParameter(":CAIXA_POSTAL_COB", OracleType.VarChar, 10, "CAIXA_POSTAL_COB"));
            cmdinsert.Parameters.Add(new OracleParameter(":FAX_COB", OracleType.VarChar, 15, "FAX_COB"));
            cmdinsert.Parameters.Add(new OracleParameter(":IDENTIDADE", OracleType.VarChar, 30, "IDENTIDADE"));
            cmdinsert.Parameters.Add(new OracleParameter(":SEXO", OracleType.VarChar, 1, "SEXO"));
            // A new row's ATIVO cell keeps whatever the caller left in it after Update. The next
            // Fill then shows 'S' if BAIXA was inserted as NULL, and 'N' if it was inserted with a
            // date.
            cmdinsert.Parameters.Add(new OracleParameter(":BAIXA", OracleType.DateTime, 10, "BAIXA"));
            cmdinsert.Parameters.Add(new OracleParameter(":DIA_SEMANA_PAGTO", OracleType.Number, 2, "DIA_SEMANA_PAGTO"));
            cmdinsert.Parameters.Add(new OracleParameter(":TIPO_CAMINHAO", OracleType.Number, 10, "TIPO_CAMINHAO"));
            cmdinsert.Parameters.Add(new OracleParameter(":VENCTO_CADASTRO", OracleType.DateTime, 10, "VENCTO_CADASTRO"));
            cmdinsert.Parameters.Add(new OracleParameter(":IMPRIMIR_DATA_SAIDA_NF", OracleType.VarChar, 1, "IMPRIMIR_DATA_SAIDA_NF"));
            cmdinsert.Parameters.Add(new OracleParameter(":TABELA_IMPOSTOS", OracleType.VarChar, 1, "TABELA_IMPOSTOS"));
            cmdinsert.Parameters.Add(new OracleParameter(":COMPLEMENTO_COB", OracleType.VarChar, 100, "COMPLEMENTO_COB"));
            cmdinsert.Parameters.Add(new OracleParameter(":CODIGO_ENDERECO_COB", OracleType.Number, 10, "CODIGO_ENDERECO_COB"));
            cmdinsert.Parameters.Add(new OracleParameter(":CPF_CONJUGE", OracleType.VarChar, 15, "CPF_CONJUGE"));
            cmdinsert.Parameters.Add(new OracleParameter(":CNPJ_EMPRESA_TRAB", OracleType.VarChar, 14, "CNPJ_EMPRESA_TRAB"));
            cmdinsert.Parameters.Add(new OracleParameter(":CARTEIRA_MOTORISTA", OracleType.Number, 12, "CARTEIRA_MOTORISTA"));
            cmdinsert.Parameters.Add(new OracleParameter(":REGISTRO_MOTORISTA", OracleType.Number, 12, "REGISTRO_MOTORISTA"));
            cmdinsert.Parameters.Add(new OracleParameter(":CATEGORIA_MOTORISTA", OracleType.VarChar, 3, "CATEGORIA_MOTORISTA"));
            cmdinsert.Parameters.Add(new OracleParameter(":EMISSAO_MOTORISTA", OracleType.DateTime, 10, "EMISSAO_MOTORISTA"));
            cmdinsert.Parameters.Add(new OracleParameter(":VALIDADE_MOTORISTA", OracleType.DateTime, 10, "VALIDADE_MOTORISTA"));
            cmdinsert.Parameters.Add(new OracleParameter(":NACIONALIDADE", OracleType.VarChar, 30, "NACIONALIDADE"));
            cmdinsert.Parameters.Add(new OracleParameter(":PESQUISA_SATISFACAO", OracleType.VarChar, 1, "PESQUISA_SATISFACAO"));
            cmdinsert.Parameters.Add(new OracleParameter(":DATA_PESQUISA_SATISFACAO", OracleType.DateTime, 10, "DATA_PESQUISA_SATISFACAO"));
            cmdinsert.Parameters.Add(new OracleParameter(":NACIONALIDADE_CONJUGUE", OracleType.VarChar, 30, "NACIONALIDADE_CONJUGUE"));
            cmdinsert.Parameters.Add(new OracleParameter(":ESTADO_CIVIL_CONJUGE", OracleType.Number, 2, "ESTADO_CIVIL_CONJUGE"));
            cmdinsert.Parameters.Add(new OracleParameter(":ENDERECO_CONJUGE", OracleType.VarChar, 50, "ENDERECO_CONJUGE"));
            cmdinsert.Parameters.Add(new OracleParameter(":FONE_CONJUGE", OracleType.VarChar, 15, "FONE_CONJUGE"));
            cmdinsert.Parameters.Add(new OracleParameter(":PROFISSAO_CONJUGUE", OracleType.VarChar, 30, "PROFISSAO_CONJUGUE"));
            cmdinsert.Parameters.Add(new OracleParameter(":GERA_COMISSAO", OracleType.VarChar, 1, "GERA_COMISSAO"));
            cmdinsert.Parameters.Add(new OracleParameter(":DATA_NASC_CONJUGUE", OracleType.DateTime, 10, "DATA_NASC_CONJUGUE"));
            cmdinsert.Parameters.Add(new OracleParameter(":RG_CONJUGE", OracleType.VarChar, 15, "RG_CONJUGE"));
            cmdinsert.Parameters.Add(new OracleParameter(":LOCAL_TRABALHO_CONJUGE", OracleType.VarChar, 50, "LOCAL_TRABALHO_CONJUGE"));
            cmdinsert.Parameters.Add(new OracleParameter(":SALARIO_CONJUGE", OracleType.Number, 15, "SALARIO_CONJUGE"));
            cmdinsert.Parameters.Add(new OracleParameter(":DATA_ADMISSAO_CONJUGE", OracleType.DateTime, 10, "DATA_ADMISSAO_CONJUGE"));
            cmdinsert.Parameters.Add(new OracleParameter(":OUTRAS_RENDAS", OracleType.Number, 16, "OUTRAS_RENDAS"));
            cmdinsert.Parameters.Add(new OracleParameter(":FREQUENCIA_VISITA", OracleType.VarChar, 2, "FREQUENCIA_VISITA"));
            cmdinsert.Parameters.Add(new OracleParameter(":VISITA_SEGUNDA", OracleType.VarChar, 1, "VISITA_SEGUNDA"));
            cmdinsert.Parameters.Add(new OracleParameter(":VISITA_TERCA", OracleType.VarChar, 1, "VISITA_TERCA"));
            cmdinsert.Parameters.Add(new OracleParameter(":VISITA_QUARTA", OracleType.VarChar, 1, "VISITA_QUARTA"));
            cmdinsert.Parameters.Add(new OracleParameter(":VISITA_QUINTA", OracleType.VarChar, 1, "VISITA_QUINTA"));
            cmdinsert.Parameters.Add(new OracleParameter(":VISITA_SEXTA", OracleType.VarChar, 1, "VISITA_SEXTA"));
            cmdinsert.Parameters.Add(new OracleParameter(":VISITA_SABADO", OracleType.VarChar, 1, "VISITA_SABADO"));
            cmdinsert.Parameters.Add(new OracleParameter(":ORDEM_VISITA", OracleType.Number, 5, "ORDEM_VISITA"));
            cmdinsert.Parameters.Add(new OracleParameter(":VOLUME_MEDIO_SEMANAL", OracleType.Number, 20, "VOLUME_MEDIO_SEMANAL"));
            cmdinsert.Parameters.Add(new OracleParameter(":VALOR_MEDIO_SEMANAL", OracleType.Number, 15, "VALOR_MEDIO_SEMANAL"));
            cmdinsert.Parameters.Add(new OracleParameter(":VOLUME_SEMANAL_CONCOR_A", OracleType.Number, 19, "VOLUME_SEMANAL_CONCOR_A"));
            cmdinsert.Parameters.Add(new OracleParameter(":VOLUME_SEMANAL_CONCOR_B", OracleType.Number, 19, "VOLUME_SEMANAL_CONCOR_B"));
            cmdinsert.Parameters.Add(new OracleParameter(":VOLUME_SEMANAL_CONCOR_C", OracleType.Number, 19, "VOLUME_SEMANAL_CONCOR_C"));
            cmdinsert.Parameters.Add(new OracleParameter(":VOLUME_SEMANAL_CONCOR_D", OracleType.Number, 19, "VOLUME_SEMANAL_CONCOR_D"));
            cmdinsert.Parameters.Add(new OracleParameter(":VOLUME_SEMANAL_CONCOR_E", OracleType.Number, 19, "VOLUME_SEMANAL_CONCOR_E"));
            cmdinsert.Parameters.Add(new OracleParameter(":MOTIVO_INATIVACAO", OracleType.Number, 2, "MOTIVO_INATIVACAO"));
            cmdinsert.Parameters.Add(new OracleParameter(":TIPO_SOS", OracleType.VarChar, 1, "TIPO_SOS"));
            cmdinsert.Parameters.Add(new OracleParameter(":NAO_FATURAR_ICMS", OracleType.VarChar, 1, "NAO_FATURAR_ICMS"));
            cmdinsert.Parameters.Add(new OracleParameter(":PRE_CADASTRO", OracleType.Number, 7, "PRE_CADASTRO"));
            cmdinsert.Parameters.Add(new OracleParameter(":APARA", OracleType.Number, 11, "APARA"));
            // The insert text and this list must name the same placeholders. An insert placeholder
            // with no parameter here fails only when Update first sends a new row, not when the
            // adapter is built.
            cmdinsert.Parameters.Add(new OracleParameter(":VALOR_APARA", OracleType.Number, 11, "VALOR_APARA"));

            // Deletion matches on codigo alone, so it removes at most the one row with that key.
            sql = "DELETE from coml_cliente " +
            " WHERE codigo = :codigo ";
            // Only the key is sent, and the deleted row's other columns are not compared. The row
            // is therefore removed even if another session changed it after the Fill.
            cmddelete = null;
            cmddelete = new OracleCommand(sql, cn);
            cmddelete.CommandType = CommandType.Text;
            // For deleted rows the adapter reads the Original version, because a deleted DataRow
            // has no Current values. :codigo is the number the row had when it was filled or when
            // its changes were last accepted.
            cmddelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

            // The adapter picks the command from each row's state when Update is called: Added
            // rows use InsertCommand, Modified rows use UpdateCommand and Deleted rows use
            // DeleteCommand.
            adapter = new OracleDataAdapter();
            // Fill uses only the select. The other three commands are used only by Update.
            adapter.SelectCommand = cmdselect;
            adapter.UpdateCommand = cmdupdate;
            adapter.DeleteCommand = cmddelete;
            adapter.InsertCommand = cmdinsert;
            // A caller that kept an earlier return value still holds that adapter and its commands
            // after a later call. Only the member is replaced.
            return adapter;

        }
    }
}
