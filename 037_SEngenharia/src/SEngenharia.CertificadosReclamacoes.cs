/*
 * Builds OracleDataAdapter objects for four engineering tables: product certificates, product
 * complaints, similar products and products aggregated to a product. Each public method stores the
 * caller's session string on the shared Classe object and takes one connection from it. It then
 * builds select, update, insert and delete commands on that single connection. Select parameters
 * carry no source column, so the caller sets their values before Fill; the other commands read
 * their values from same-named DataRow columns when Update runs. Each call replaces the adapter
 * field with the new adapter and returns it, so the field holds the one built last.
 */
namespace SEngenharia
{
    using System;
    using System.Data;
    using System.Data.OracleClient;

    public partial class SEngenharia
    {
        /// <summary>
        /// Shared by all four methods: each one sets its Sessao and then asks it for the
        /// connection, so each call overwrites the session left by the previous one.
        /// </summary>
        ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        /// <summary>
        /// Starts as an empty adapter and is replaced by every method below; a caller keeps the
        /// instance it got back even after a later call replaces this field.
        /// </summary>
        private OracleDataAdapter adapter = new OracleDataAdapter();

        /// <summary>
        /// Does no work; both fields are set by their initializers when an instance is created.
        /// </summary>
        public SEngenharia()
        {
        }

        //26/02/2016 incluido para consultar certificados cadastrados para o produto
        public OracleDataAdapter ENGE_PRODUTO_CERTIFICADO(string Sessao)
        {
            // Returns an adapter for the certificates of a company's products. Fill lists one
            // company's rows, for all products or for one, with the name of the user who recorded
            // each row; Update saves grid edits keyed by empresa, produto and codigo.
            string SQLSelect;
            // Sessao is assigned before ConexaoBanco is called, so the connection is requested
            // with this call's session in place.
            Classe.Sessao = Sessao;

            OracleCommand Cmd_Select, Cmd_Update, Cmd_Delete, Cmd_Insert;
            OracleConnection Oconexao = Classe.ConexaoBanco();

            // With :produto bound to null the first branch returns every certificate of :empresa:
            // empresa 1 and produto null gives all of company 1's rows, while empresa 1 and
            // produto 'X' matches only X. The join to sist_usuario is inner, so a certificate
            // whose usuario has no row there is left out. desc_usuario shows nome_usuario, or
            // login when the name is null, and bt_procurar is the same fixed text on every row.
            SQLSelect = " select a.empresa, a.produto, a.certificado, " +
                " 'Procurar / Executar' bt_procurar, a.data, a.usuario, " +
                " decode(b.nome_usuario,null,b.login, b.nome_usuario) desc_usuario, a.codigo, " +
                " a.data_cadastro, a.nota_fiscal, a.obs " +
                " from enge_produto_certificado a, sist_usuario b " +
                " where ((:produto is null and a.empresa = :empresa) or (a.empresa = :empresa and a.produto = :produto) ) " +
                " and a.usuario = b.codigo " +
                " order by a.data ";

            Cmd_Select = null;
            Cmd_Select = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Select.CommandType = CommandType.Text;
            // Only type and size are set here, with no source column, so the caller fills these
            // values; :empresa and :produto appear several times in the text but each is one named
            // parameter.
            Cmd_Select.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            Cmd_Select.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20));

            // Rewrites the editable columns of one certificate found by empresa, produto and
            // codigo.
            SQLSelect = " UPDATE enge_produto_certificado " +
                " set certificado = :certificado, " +
                " obs = :obs, " +
                " data = :data, " +
                " usuario = :usuario, " +
                " nota_fiscal = :nota_fiscal " +
                " where empresa = :empresa " +
                " and produto = :produto " +
                " and codigo = :codigo";
            Cmd_Update = null;
            Cmd_Update = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Update.CommandType = CommandType.Text;
            // The fourth argument names the DataTable column the value is read from when the
            // adapter saves a modified row.
            Cmd_Update.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Cmd_Update.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Cmd_Update.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5, "codigo"));
            Cmd_Update.Parameters.Add(new OracleParameter(":certificado", OracleType.VarChar, 500, "certificado"));
            Cmd_Update.Parameters.Add(new OracleParameter(":data", OracleType.DateTime, 20, "data"));
            Cmd_Update.Parameters.Add(new OracleParameter(":usuario", OracleType.Number, 5, "usuario"));
            Cmd_Update.Parameters.Add(new OracleParameter(":obs", OracleType.VarChar, 500, "obs"));
            Cmd_Update.Parameters.Add(new OracleParameter(":nota_fiscal", OracleType.VarChar, 50, "nota_fiscal"));

            // The data column is filled from sysdate by the database, so a data value in a new row
            // is not sent; codigo, by contrast, is read from the row rather than produced by this
            // statement.
            SQLSelect = " INSERT INTO enge_produto_certificado " +
                " (empresa, produto, codigo, certificado, data, usuario, obs, nota_fiscal) " +
                " values (:empresa, :produto, :codigo, :certificado, sysdate, :usuario, :obs, :nota_fiscal)";
            Cmd_Insert = null;
            Cmd_Insert = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Insert.CommandType = CommandType.Text;
            Cmd_Insert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5, "codigo"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":certificado", OracleType.VarChar, 500, "certificado"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":usuario", OracleType.Number, 5, "usuario"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":obs", OracleType.VarChar, 500, "obs"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":nota_fiscal", OracleType.VarChar, 50, "nota_fiscal"));


            // Removes one certificate by the same three key columns the update uses.
            SQLSelect = "DELETE from enge_produto_certificado " +
                " where empresa = :empresa " +
                " and produto = :produto " +
                " and codigo = :codigo";
            Cmd_Delete = null;
            Cmd_Delete = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Delete.CommandType = CommandType.Text;
            Cmd_Delete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Cmd_Delete.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Cmd_Delete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 5, "codigo"));

            // A fresh adapter is built on every call and wired to the four commands, which all
            // share Oconexao.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Cmd_Select;
            adapter.UpdateCommand = Cmd_Update;
            adapter.DeleteCommand = Cmd_Delete;
            adapter.InsertCommand = Cmd_Insert;


            return adapter;


        }

        //18/09/2014 incluido para consultar reclamação do produto
        public OracleDataAdapter ENGE_RECLAMACAO(string Sessao)
        {
            // Returns an adapter for the complaints of one company and branch, keyed by empresa,
            // filial and protocolo.
            string SQLSelect;
            // As in the other methods, the session is set before the connection is taken from
            // Classe.
            Classe.Sessao = Sessao;

            OracleCommand Cmd_Select, Cmd_Update, Cmd_Delete, Cmd_Insert;
            OracleConnection Oconexao = Classe.ConexaoBanco();

            // A null :protocolo lists every complaint of the company and branch, ordered by
            // protocolo; a set one narrows the result to that protocolo. Both dates come back as
            // DD/MM/YYYY text, not as date values.
            SQLSelect = " select a.empresa, a.filial, a.protocolo, " +
                " a.lote, " +
                " a.produto, a.situacao, " +
                " to_char(a.data_reclame,'DD/MM/YYYY') data_reclame, " +
                " to_char(a.data_finalizacao, 'DD/MM/YYYY') data_finalizacao, " +
                " a.responsavel, a.reclamacao, a.solucao, a.setor, a.codigo_nao_conforme " +
                " from enge_reclamacao a " +
                " where ((:protocolo is null and a.empresa = :empresa and a.filial = :filial) " +
                " or (a.empresa = :empresa " +
                " and a.filial = :filial " +
                " and a.protocolo = :protocolo) ) " +
                " order by a.protocolo ";


            Cmd_Select = null;
            Cmd_Select = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Select.CommandType = CommandType.Text;
            // The caller sets these three values; :empresa and :filial are used in both branches
            // of the filter.
            Cmd_Select.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            Cmd_Select.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10));
            Cmd_Select.Parameters.Add(new OracleParameter(":protocolo", OracleType.Number, 20));

            // Every non-key column is rewritten from the row; empresa, filial and protocolo only
            // locate it.
            SQLSelect = " UPDATE enge_reclamacao " +
                " set solucao = :solucao, " +
                " reclamacao = :reclamacao, " +
                " responsavel = :responsavel, " +
                " data_finalizacao = :data_finalizacao, " +
                " data_reclame = :data_reclame, " +
                " situacao = :situacao, " +
                " produto = :produto, " +
                " lote = :lote, " +
                " codigo_nao_conforme = :codigo_nao_conforme, " +
                " setor = :setor " +
                " where empresa = :empresa " +
                " and filial = :filial " +
                " and protocolo = :protocolo";
            Cmd_Update = null;
            Cmd_Update = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Update.CommandType = CommandType.Text;
            Cmd_Update.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Cmd_Update.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            Cmd_Update.Parameters.Add(new OracleParameter(":protocolo", OracleType.Number, 20, "protocolo"));
            Cmd_Update.Parameters.Add(new OracleParameter(":lote", OracleType.VarChar, 20, "lote"));
            Cmd_Update.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Cmd_Update.Parameters.Add(new OracleParameter(":situacao", OracleType.Number, 2, "situacao"));
            Cmd_Update.Parameters.Add(new OracleParameter(":data_reclame", OracleType.DateTime, 10, "data_reclame"));
            Cmd_Update.Parameters.Add(new OracleParameter(":data_finalizacao", OracleType.DateTime, 10, "data_finalizacao"));
            Cmd_Update.Parameters.Add(new OracleParameter(":responsavel", OracleType.VarChar, 100, "responsavel"));
            // reclamacao and solucao are declared here with room for up to 4000 characters each.
            Cmd_Update.Parameters.Add(new OracleParameter(":reclamacao", OracleType.VarChar, 4000, "reclamacao"));
            Cmd_Update.Parameters.Add(new OracleParameter(":solucao", OracleType.VarChar, 4000, "solucao"));
            Cmd_Update.Parameters.Add(new OracleParameter(":setor", OracleType.VarChar, 6, "setor"));
            Cmd_Update.Parameters.Add(new OracleParameter(":codigo_nao_conforme", OracleType.Number, 4, "codigo_nao_conforme"));

            // Unlike the certificate insert, every column, protocolo and both dates included, is
            // read from the row, so nothing is computed by the statement itself.
            SQLSelect = " INSERT INTO enge_reclamacao " +
                " (empresa, filial, protocolo, lote, produto, situacao, " +
                " data_reclame," +
                " data_finalizacao, " +
                " responsavel, reclamacao, solucao, " +
                "setor, codigo_nao_conforme) values " +

                " (:empresa, :filial, :protocolo, :lote, :produto, :situacao, " +
                " :data_reclame, " +
                " :data_finalizacao, " +
                ":responsavel, " +
                " :reclamacao, :solucao, " +
                "  :setor, :codigo_nao_conforme)";
            Cmd_Insert = null;
            Cmd_Insert = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Insert.CommandType = CommandType.Text;
            Cmd_Insert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":protocolo", OracleType.Number, 20, "protocolo"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":lote", OracleType.VarChar, 20, "lote"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":situacao", OracleType.Number, 2, "situacao"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":data_reclame", OracleType.DateTime, 10, "data_reclame"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":data_finalizacao", OracleType.DateTime, 10, "data_finalizacao"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":responsavel", OracleType.VarChar, 100, "responsavel"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":reclamacao", OracleType.VarChar, 4000, "reclamacao"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":solucao", OracleType.VarChar, 4000, "solucao"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":setor", OracleType.VarChar, 6, "setor"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":codigo_nao_conforme", OracleType.Number, 4, "codigo_nao_conforme"));


            // Deletes one complaint by its three key columns.
            SQLSelect = "DELETE from enge_reclamacao " +
                " where empresa = :empresa " +
                " and filial = :filial " +
                " and protocolo = :protocolo";
            Cmd_Delete = null;
            Cmd_Delete = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Delete.CommandType = CommandType.Text;
            Cmd_Delete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Cmd_Delete.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
            Cmd_Delete.Parameters.Add(new OracleParameter(":protocolo", OracleType.Number, 20, "protocolo"));

            // New adapter for this call, replacing the field as the other methods do.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Cmd_Select;
            adapter.UpdateCommand = Cmd_Update;
            adapter.DeleteCommand = Cmd_Delete;
            adapter.InsertCommand = Cmd_Insert;


            return adapter;


        }

        //18/09/2014 incluido para consultar similar do produto
        public OracleDataAdapter ENGE_PRODUTO_SIMILAR(string Sessao)
        {
            // Returns an adapter for the similar products listed under one product of one company.
            string SQLSelect;
            Classe.Sessao = Sessao;

            OracleCommand Cmd_Select, Cmd_Update, Cmd_Delete, Cmd_Insert;
            OracleConnection Oconexao = Classe.ConexaoBanco();

            // The description comes from v_enge_produto_cadastro joined on the similar, so each
            // row shows the similar's desc_produto. A similar without a match in the view is
            // kept with no description. order by 2 sorts by PRODUTO, which is fixed by the
            // filter, so the row order is left open.
            SQLSelect = " SELECT a.empresa, a.PRODUTO, a.SIMILAR, b.desc_produto, " +
                " a.QUALIDADE, a.COMENTARIO " +
                " FROM ENGE_PRODUTO_SIMILAR a, v_enge_produto_cadastro b " +
                " where a.similar = b.produto(+) " +
                " and a.empresa = b.empresa(+) " +
                " and a.empresa = :empresa " +
                " and a.produto = :produto " +
                " order by 2";


            Cmd_Select = null;
            Cmd_Select = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Select.CommandType = CommandType.Text;
            // No null branch exists in this filter, so a null :produto matches no row.
            Cmd_Select.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            Cmd_Select.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20));

            // :similar in SET is bound from the current "similar" column and :similar_old in WHERE
            // from its original value, so the WHERE matches the row as it was read. Changing the
            // similar of an existing row updates that row.
            SQLSelect = " UPDATE ENGE_PRODUTO_SIMILAR " +
                " SET    SIMILAR    = :similar, " +
                " QUALIDADE  = :qualidade, " +
                " COMENTARIO = :comentario " +
                " where EMPRESA    = :empresa " +
                " and   PRODUTO    = :produto " +
                " and   SIMILAR    = :similar_old";
            Cmd_Update = null;
            Cmd_Update = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Update.CommandType = CommandType.Text;
            Cmd_Update.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Cmd_Update.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Cmd_Update.Parameters.Add(new OracleParameter(":similar", OracleType.VarChar, 20, "similar"));
            Cmd_Update.Parameters.Add(new OracleParameter(":qualidade", OracleType.VarChar, 20, "qualidade"));
            Cmd_Update.Parameters.Add(new OracleParameter(":comentario", OracleType.VarChar, 1000, "comentario"));
            // This is the only parameter in the file that reads the Original row version; every
            // other one reads the default Current value.
            Cmd_Update.Parameters.Add(new OracleParameter(":similar_old", OracleType.VarChar, 20, "similar")).SourceVersion = DataRowVersion.Original;

            // desc_produto is not written; it comes only from the view in the select.
            SQLSelect = " INSERT INTO ENGE_PRODUTO_SIMILAR " +
                " (  EMPRESA, PRODUTO, SIMILAR,  QUALIDADE, COMENTARIO)  VALUES " +
                " ( :empresa, :produto, :similar,  :qualidade,:comentario )";
            Cmd_Insert = null;
            Cmd_Insert = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Insert.CommandType = CommandType.Text;
            Cmd_Insert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":similar", OracleType.VarChar, 20, "similar"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":qualidade", OracleType.VarChar, 20, "qualidade"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":comentario", OracleType.VarChar, 1000, "comentario"));


            // Removes one similar; within a company, produto together with similar identifies the
            // row.
            SQLSelect = "DELETE from ENGE_PRODUTO_SIMILAR " +
                " where EMPRESA    = :empresa " +
                " and   PRODUTO    = :produto " +
                " and   SIMILAR    = :similar";
            Cmd_Delete = null;
            Cmd_Delete = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Delete.CommandType = CommandType.Text;
            Cmd_Delete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Cmd_Delete.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Cmd_Delete.Parameters.Add(new OracleParameter(":similar", OracleType.VarChar, 20, "similar"));

            // Same wiring as the other methods; all four commands use Oconexao.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Cmd_Select;
            adapter.UpdateCommand = Cmd_Update;
            adapter.DeleteCommand = Cmd_Delete;
            adapter.InsertCommand = Cmd_Insert;


            return adapter;


        }
        //16/09/2014 INCLUIDO PARA ACESSSAR TABELA DE PRODUTOS AGREGADOS
        public OracleDataAdapter ENGE_PRODUTO_AGREGADO(string Sessao)
        {
            // Returns an adapter for the products aggregated to one product of one company, one
            // row per agregado.
            string SQLSelect;
            Classe.Sessao = Sessao;

            OracleCommand Cmd_Select, Cmd_Update, Cmd_Delete, Cmd_Insert;
            OracleConnection Oconexao = Classe.ConexaoBanco();

            // Both filters are required, with no null branch, so a null :produto returns nothing;
            // sorting by the second column gives no order among rows of the same product.
            SQLSelect = " SELECT a.empresa, a.PRODUTO, a.agregado " +
                " FROM ENGE_PRODUTO_AGREGADO a " +
                " WHERE a.empresa = :empresa " +
                " and a.produto = :produto " +
                " order by 2";


            Cmd_Select = null;
            Cmd_Select = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Select.CommandType = CommandType.Text;
            Cmd_Select.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            Cmd_Select.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20));

            SQLSelect = " UPDATE ENGE_PRODUTO_agregado " +
                " SET   AGREGADO    = AGREGADO" +
                "  where EMPRESA    = :empresa " +
                " and   PRODUTO    = :produto " +
                " and   agregado   = agregado";
            Cmd_Update = null;
            Cmd_Update = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Update.CommandType = CommandType.Text;
            Cmd_Update.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Cmd_Update.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));

            // Writes all three columns straight from the row.
            SQLSelect = " INSERT INTO ENGE_PRODUTO_agregado " +
                " (  EMPRESA, PRODUTO, agregado)  VALUES " +
                " ( :empresa, :produto, :agregado )";
            Cmd_Insert = null;
            Cmd_Insert = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Insert.CommandType = CommandType.Text;
            Cmd_Insert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Cmd_Insert.Parameters.Add(new OracleParameter(":agregado", OracleType.VarChar, 20, "agregado"));


            // Removes one aggregate link, identified by empresa, produto and agregado.
            SQLSelect = "DELETE from ENGE_PRODUTO_agregado " +
                " where EMPRESA    = :empresa " +
                " and   PRODUTO    = :produto " +
                " and   agregado   = :agregado";
            Cmd_Delete = null;
            Cmd_Delete = new OracleCommand(SQLSelect, Oconexao);
            Cmd_Delete.CommandType = CommandType.Text;
            Cmd_Delete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            Cmd_Delete.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            Cmd_Delete.Parameters.Add(new OracleParameter(":agregado", OracleType.VarChar, 20, "agregado"));

            // The returned adapter also replaces the field, as in every method of this class part.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Cmd_Select;
            adapter.UpdateCommand = Cmd_Update;
            adapter.DeleteCommand = Cmd_Delete;
            adapter.InsertCommand = Cmd_Insert;


            return adapter;


        }
    }
}
