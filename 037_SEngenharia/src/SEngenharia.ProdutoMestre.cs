/*
 * Sets the session on Classe, takes one Oracle connection from it, and builds four commands on
 * that connection: a select, an update, an insert and a delete over enge_produto_mestre. All four
 * are then attached to a new adapter that is returned to the caller. During Fill the adapter runs
 * the select with the two filter values the caller has set. During Update it walks the changed
 * rows and runs the update, insert or delete command according to each row's state. Each parameter
 * is filled from the DataTable column named as its source, so the column names the select returns
 * are the contract every parameter list depends on.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Data.Common;
using System.Data.SqlClient;

namespace SEngenharia
{
    /// <summary>
    /// Builds the data access objects for the product master table enge_produto_mestre. Callers
    /// fill a DataTable through the returned adapter and write changes back through the same
    /// adapter.
    /// </summary>
    public partial class SEngenharia
    {
        /// <summary>
        /// Returns one adapter that carries select, update, insert and delete commands for
        /// enge_produto_mestre. The session string is handed to Classe before the connection is
        /// requested. All four commands share that one connection. The connection is not opened
        /// here. The adapter opens it for Fill or Update when it is closed, and closes it again
        /// afterwards.
        /// </summary>
        public OracleDataAdapter ENGE_PRODUTO_MESTRE(string Sessao)
        {
            // strSql starts empty and is reassigned four times, once per statement, each time just
            // before the matching command is constructed. Nothing reads it after the delete
            // command is built, so its last value, the delete text, plays no further part in what
            // the method returns.
            string strSql = "";
            // Assigned before ConexaoBanco is called. Keep this order if the lines are moved.
            Classe.Sessao = Sessao;

            // This single connection is reused by every command built below. Wrapping it in a
            // using block here would dispose it before the caller ever calls Fill.
            OracleConnection oConn = Classe.ConexaoBanco();

            #region SELECT
            // Returns every product of one company, or a single product when :codigo is given. The
            // outer join on sist_usuario keeps products whose login has no matching user row; for
            // those, cadastrado_por comes back null. When the user row exists but nome_usuario is
            // null, the decode falls back to the login code. The ativo column is 'S' while
            // data_inativo is null and 'N' once any inactive date is set, so setting a date
            // deactivates the product. grupo_sub_grupo pads each part to four characters, so grupo
            // '12' and sub_grupo '3' give '12  3   '. colecao_linha pads each part to three
            // characters, so colecao 5 and linha 12 give '5  12 '. Oracle's rpad also cuts values
            // longer than the width, so a six-character grupo keeps only its first four. Rows come
            // back sorted by descricao, not by code.
            strSql = @"select a.empresa, a.codigo, a.codigo_barra, a.descricao, a.data_cadastro, a.data_inativo,
                         decode(a.data_inativo,null,'S','N') ativo,
                         a.portifolio,
                         a.controla_estoque,
                         a.vende_unitario,
                         a.linha, a.formato, a.estoque_minimo, a.estoque_maximo, a.grupo, a.sub_grupo, a.pei, a.m3,
                         a.classif_fiscal, a.colecao, a.unidade, a.tipo_produto, a.estoque, a.data_fabricacao, a.aplicacao, a.qtde_por_caixa,
                         a.situacao_tributaria, a.nom_abreviado, a.marca, a.prazo_garantia, a.conta_custo, a.conta_ativo,
                         a.unidade_uso, a.qtde_por_pallets, a.tolerancia_nota, a.fator_conversao, a.familia_produto, a.complemento,
                         a.obs, a.codigo_fabricante_mestre, a.local_estoque, a.pilha, a.filial_pilha, a.codigo_nbm, a.limite_estoque_negativo,
                         a.lote_minimo_compra, a.largura, a.altura, a.tipo_material, a.comissao, a.login, 
                         decode(b.nome_usuario, null,b.login, b.nome_usuario) cadastrado_por, 
                         a.peso_bruto, a.peso_liquido, a.revisao, a.posicao, a.modelo, a.local_modelo, a.grau_dificuldade,
                         a.comprimento, a.m2, a.conjunto, a.dimensoes, a.bitola, a.litros, a.tonalidade, a.pecas,
                         a.atualiza_custo_ficha, a.imagem, rpad(a.grupo,4,' ')||rpad(a.sub_grupo,4,' ') grupo_sub_grupo, 
                         a.desenho, a.dureza, rpad(a.colecao,3,' ')||rpad(a.linha,3,' ') colecao_linha, a.materia_prima,
                         a.tipo_embalagem, a.embalagem_especial, a.genero_produto, a.extipi, a.fator, a.peso_estimado, 
                         a.peso_bruto_1, a.peso_bruto_2, a.peso_bruto_3, a.peso_usinado_1, a.peso_usinado_2, a.peso_usinado_3, 
                         a.polegada, a.espessura, a.comissao_embalamento, a.comissao_mesa, a.comissao_despenca, a.cor, a.peso, 
                         a.CST_IPI, a.cfop_venda, a.cfop_compra, a.origem_situacao_tributaria, a.excecao_ibpt, a.lote_minimo_compra, a.lote_multiplo,
                         a.processo, a.certificado_pcp,
                         a.PESO_realbolo_1,
                         a.PESO_realbolo_2,
                         a.PESO_realbolo_3,
                         a.PESO_realbrutoalim_1,
                         a.PESO_realbrutoalim_2,
                         a.PESO_realbrutoalim_3,
                         a.CERTIF_ANALISE_QUIMICA,
                         a.CERTIF_TRATAMENTO_TERMICO,
                         a.CERTIF_PARTICULAS_MAGNETICAS,
                         a.CERTIF_OUTROS,
                         a.CERTIF_DUREZA_EM_HB,
                         a.CERTIF_BALANCEAMENTO,
                         a.CERTIF_LIQUIDO_PENETRANTE,
                         a.CERTIF_DIMENSIONAL,
                         a.CERTIF_ULTRA_SOM,
                         a.CERTIF_ENSAIO_MECANICO,
                         a.tipo_processo, a.protecao, a.inci, a.controla_lote, a.kit, a.unidade_exp, a.fator_exp, a.cest,
                         a.login_alteracao, a.data_alteracao, F_SIST_NOME_USUARIO(a.login_alteracao) nome_alteracao, a.figura, a.modelo_tipo,
                         a.luva_exo_tipo,
                         a.qtde_luva,
                         a.caixa_macho_tipo,
                         a.qtde_macho,
                         a.indic_prop_estoque,
                         a.cod_prop_estoque,
                         a.codigo_barra_proprio, a.conta_custo_receita, a.sif
                     from enge_produto_mestre a, sist_usuario b
                     where a.empresa = :empresa
                     and (a.codigo = :codigo or :codigo is null)
                     and a.login = b.codigo(+) 
                     order by a.descricao ";

            // strSql is reused for each statement. Each command copies the text at construction,
            // so the variable can be overwritten afterwards without affecting commands already
            // built.
            OracleCommand oComm;
            // The select text names :codigo twice, once in the equality test and once in the is
            // null test. Because binding is by name, the single :codigo parameter added below
            // feeds both places, so the two tests always see the same value. The adapter uses this
            // command only when filling; Update never runs it.
            oComm = new OracleCommand(strSql, oConn);
            oComm.CommandType = CommandType.Text;

            // The select parameters have no source column. The caller must set both values before
            // Fill, because the adapter will not take them from a row.
            oComm.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            // A null (DBNull) value matches every code of the company through "or :codigo is
            // null". A code returns at most that one product. An empty .NET string is not the same
            // as DBNull here, so it does not widen the search.
            oComm.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 20));
            #endregion

            #region UPDATE

            // Rewrites every listed column of one product. The row is located by the current
            // empresa and the original codigo. If a row's codigo is edited in the DataTable, the
            // update still aims at the product as it was loaded, and the new code is not written.
            // The adapter reports zero affected rows as a concurrency
            // error. data_alteracao and login_alteracao are taken from the row as it stands, so
            // the caller must set them before Update. Nothing in this statement stamps them.
            strSql = "UPDATE enge_produto_mestre " +
                      " set codigo_barra = :codigo_barra, " +
                      " descricao = :descricao, " +
                      " data_cadastro = :data_cadastro, " +
                      " portifolio = :portifolio, " +
                      " data_inativo = :data_inativo, " +
                      " controla_estoque = :controla_estoque, " +
                      " linha = :linha, " +
                      " formato = :formato, " +
                      " estoque_minimo = :estoque_minimo, " +
                      " estoque_maximo = :estoque_maximo, " +
                      " grupo = :grupo, " +
                      " sub_grupo = :sub_grupo, " +
                      " pei = :pei, " +
                      " m3 = :m3, " +
                      " classif_fiscal = :classif_fiscal, " +
                      " colecao = :colecao, " +
                      " unidade = :unidade, " +
                      " tipo_produto = :tipo_produto, " +
                      " estoque = :estoque, " +
                      " data_fabricacao = :data_fabricacao, " +
                      " aplicacao = :aplicacao, " +
                      " qtde_por_caixa = :qtde_por_caixa, " +
                      " vende_unitario = :vende_unitario, " +
                      " situacao_tributaria = :situacao_tributaria, " +
                      " nom_abreviado = :nom_abreviado, " +
                      " marca = :marca, " +
                      " prazo_garantia = :prazo_garantia, " +
                      " conta_custo = :conta_custo, " +
                      " conta_ativo = :conta_ativo, " +
                      " unidade_uso = :unidade_uso, " +
                      " qtde_por_pallets = :qtde_por_pallets, " +
                      " tolerancia_nota = :tolerancia_nota, " +
                      " fator_conversao = :fator_conversao, " +
                      " familia_produto = :familia_produto, " +
                      " complemento = :complemento, " +
                      " obs = :obs, " +
                      " codigo_fabricante_mestre = :codigo_fabricante_mestre, " +
                      " login = :login, " +
                      " local_estoque = :local_estoque, " +
                      " pilha = :pilha, " +
                      " filial_pilha = :filial_pilha, " +
                      " codigo_nbm = :codigo_nbm, " +
                      " limite_estoque_negativo = :limite_estoque_negativo, " +
                      " lote_minimo_compra = :lote_minimo_compra, " +
                      " largura = :largura, " +
                      " altura = :altura, " +
                      " tipo_material = :tipo_material, " +
                      " peso_bruto = :peso_bruto, " +
                      " peso_liquido = :peso_liquido, " +
                      " revisao = :revisao, " +
                      " posicao = :posicao, " +
                      " modelo = :modelo, " +
                      " local_modelo = :local_modelo, " +
                      " grau_dificuldade = :grau_dificuldade, " +
                      " comprimento = :comprimento, " +
                      " m2 = :m2, " +
                      " conjunto = :conjunto, " +
                      " dimensoes = :dimensoes, " +
                      " bitola = :bitola, " +
                      " litros = :litros, " +
                      " tonalidade = :tonalidade, " +
                      " pecas = :pecas, " +
                      " atualiza_custo_ficha = :atualiza_custo_ficha, " +
                      " imagem = :imagem, " +
                      " desenho = :desenho, " +
                      " dureza = :dureza, " +
                      " materia_prima = :materia_prima, " +
                      " tipo_embalagem = :tipo_embalagem, " +
                      " embalagem_especial = :embalagem_especial, " +
                      " genero_produto = :genero_produto, " +
                      " extipi = :extipi, " +
                      " fator = :fator, " +
                      " comissao = :comissao, " +
                      " peso_estimado = :peso_estimado, " +
                      " peso_bruto_1 = :peso_bruto_1, " +
                      " peso_bruto_2 = :peso_bruto_2, " +
                      " peso_bruto_3 = :peso_bruto_3, " +
                      " peso_usinado_1 = :peso_usinado_1, " +
                      " peso_usinado_2 = :peso_usinado_2, " +
                      " peso_usinado_3 = :peso_usinado_3, " +
                      " polegada = :polegada, " +
                      " espessura = :espessura, " +
                      " comissao_embalamento = :comissao_embalamento, " +
                      " comissao_mesa = :comissao_mesa, " +
                      " comissao_despenca = :comissao_despenca, " +
                      " cor = :cor, " +
                      " peso = :peso, " +
                      " CST_IPI = :CST_IPI, " +
                      " cfop_venda = :cfop_venda, " +
                      " cfop_compra = :cfop_compra, " +
                      " origem_situacao_tributaria = :origem_situacao_tributaria, " +
                      " excecao_ibpt = :excecao_ibpt, lote_multiplo = :lote_multiplo, " +
                      " processo = :processo, certificado_pcp = :certificado_pcp, " +
                      " PESO_realbolo_1 = :PESO_realbolo_1, " +
                      " PESO_realbolo_2 = :PESO_realbolo_2, " +
                      " PESO_realbolo_3 = :PESO_realbolo_3, " +
                      " PESO_realbrutoalim_1 = :PESO_realbrutoalim_1, " +
                      " PESO_realbrutoalim_2 = :PESO_realbrutoalim_2, " +
                      " PESO_realbrutoalim_3 = :PESO_realbrutoalim_3, " +
                      " CERTIF_ANALISE_QUIMICA = :CERTIF_ANALISE_QUIMICA, " +
                      " CERTIF_TRATAMENTO_TERMICO = :CERTIF_TRATAMENTO_TERMICO, " +
                      " CERTIF_PARTICULAS_MAGNETICAS = :CERTIF_PARTICULAS_MAGNETICAS, " +
                      " CERTIF_OUTROS = :CERTIF_OUTROS, " +
                      " CERTIF_DUREZA_EM_HB = :CERTIF_DUREZA_EM_HB, " +
                      " CERTIF_BALANCEAMENTO = :CERTIF_BALANCEAMENTO, " +
                      " CERTIF_LIQUIDO_PENETRANTE = :CERTIF_LIQUIDO_PENETRANTE, " +
                      " CERTIF_DIMENSIONAL = :CERTIF_DIMENSIONAL, " +
                      " CERTIF_ULTRA_SOM = :CERTIF_ULTRA_SOM, " +
                      " CERTIF_ENSAIO_MECANICO = :CERTIF_ENSAIO_MECANICO, " +
                      " tipo_processo = :tipo_processo, " +
                      " protecao = :protecao, inci = :inci, controla_lote = :controla_lote, kit = :kit, unidade_exp = :unidade_exp, fator_exp = :fator_exp, " +
                      " cest = :cest, " +
                      " login_alteracao = :login_alteracao, " +
                      " data_alteracao = :data_alteracao, " +
                      " figura = :figura, " +
                      " modelo_tipo = :modelo_tipo, " +
                      " luva_exo_tipo = :luva_exo_tipo, " +
                      " qtde_luva = :qtde_luva, " +
                      " caixa_macho_tipo = :caixa_macho_tipo, " +
                      " qtde_macho = :qtde_macho, " +
                      " indic_prop_estoque = :indic_prop_estoque, " +
                      " cod_prop_estoque = :cod_prop_estoque, " +
                      " codigo_barra_proprio = :codigo_barra_proprio, " +
                      " conta_custo_receita = :conta_custo_receita, " +
                      " sif = :sif " +
                      " where empresa = :empresa " +
                      " and codigo = :codigo";

            // The parameters below are not added in the same order as the placeholders in the SQL
            // text. System.Data.OracleClient binds by parameter name, so the list can be reordered
            // freely. Renaming a parameter, however, requires the placeholder in the SQL text to
            // change with it.
            OracleCommand oCommUpdate;
            // The adapter picks this command for each row whose RowState is Modified and skips
            // rows left Unchanged. Changes must therefore be made through the DataRow itself for
            // Update to send them. Each Modified row produces one execution of this statement.
            oCommUpdate = new OracleCommand(strSql, oConn);
            oCommUpdate.CommandType = CommandType.Text;

            // Each fourth argument is the DataTable column the adapter reads for that row. These
            // names must match the columns the select returns, or the adapter cannot find a value
            // to send.
            oCommUpdate.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            // The :codigo size of 20 is the same in the select, update, insert and delete
            // commands. A code read by Fill can therefore be handed back to any of them with the
            // same declared size.
            oCommUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 20, "codigo"));
            // The Original version is what the row held at the last Fill or AcceptChanges.
            // Example: a row loaded with codigo 'A10' and then edited to 'A11' sends 'A10' here.
            // The WHERE clause finds the stored product, and its code stays 'A10' in the database.
            oCommUpdate.Parameters[":codigo"].SourceVersion = DataRowVersion.Original;
            oCommUpdate.Parameters.Add(new OracleParameter(":codigo_barra", OracleType.VarChar, 15, "codigo_barra"));
            // descricao is also the sort key of the select. Changing it moves the product to a new
            // place the next time the table is filled. A DataTable that is already filled keeps
            // its current row order.
            oCommUpdate.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            // data_cadastro can be overwritten on update with whatever value the row holds. The
            // insert below sets this column from sysdate and has no parameter for it.
            oCommUpdate.Parameters.Add(new OracleParameter(":data_cadastro", OracleType.DateTime, 20, "data_cadastro"));
            
            // Placed out of SQL order. Name binding still pairs it with "data_alteracao =
            // :data_alteracao".
            oCommUpdate.Parameters.Add(new OracleParameter(":data_alteracao", OracleType.DateTime, 20, "data_alteracao"));
            
            // portifolio is one of several single-character text flags, along with
            // controla_estoque, materia_prima, controla_lote and kit. The select returns these
            // columns as stored, with no decode, so whatever character the row holds is what the
            // next Fill shows.
            oCommUpdate.Parameters.Add(new OracleParameter(":portifolio", OracleType.VarChar, 1, "portifolio"));
            // The derived ativo column depends on this value alone. Writing any date here makes
            // the next select report ativo 'N', and writing DBNull makes it report 'S'. ativo
            // itself has no parameter in any command, so editing it in the DataTable has no effect
            // on the database.
            oCommUpdate.Parameters.Add(new OracleParameter(":data_inativo", OracleType.DateTime, 20, "data_inativo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":controla_estoque", OracleType.VarChar, 1, "controla_estoque"));
            // linha, and colecao further down, feed the derived colecao_linha column of the
            // select. That column is built only when reading and has no parameter. After either
            // part changes, the table must be filled again to see the new combined value.
            oCommUpdate.Parameters.Add(new OracleParameter(":linha", OracleType.Number, 10, "linha"));
            oCommUpdate.Parameters.Add(new OracleParameter(":formato", OracleType.Number, 10, "formato"));
            oCommUpdate.Parameters.Add(new OracleParameter(":estoque_minimo", OracleType.Number, 20, "estoque_minimo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":estoque_maximo", OracleType.Number, 20, "estoque_maximo"));
            // grupo and sub_grupo are declared with size 10 here and in the insert. The select
            // pads or cuts each one to four characters only when building grupo_sub_grupo.
            // Example: a grupo of 'ABCDEFG' is stored whole, while grupo_sub_grupo shows only
            // 'ABCD' followed by the padded sub_grupo.
            oCommUpdate.Parameters.Add(new OracleParameter(":grupo", OracleType.VarChar, 10, "grupo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":sub_grupo", OracleType.VarChar, 10, "sub_grupo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":pei", OracleType.VarChar, 10, "pei"));
            oCommUpdate.Parameters.Add(new OracleParameter(":m3", OracleType.Number, 20, "m3"));
            oCommUpdate.Parameters.Add(new OracleParameter(":classif_fiscal", OracleType.VarChar, 20, "classif_fiscal"));
            oCommUpdate.Parameters.Add(new OracleParameter(":colecao", OracleType.Number, 10, "colecao"));
            oCommUpdate.Parameters.Add(new OracleParameter(":unidade", OracleType.VarChar, 10, "unidade"));
            oCommUpdate.Parameters.Add(new OracleParameter(":tipo_produto", OracleType.VarChar, 10, "tipo_produto"));
            // estoque is sent as text with size 10, while estoque_minimo and estoque_maximo above
            // are numbers. A numeric value placed in this column of the DataRow goes out through a
            // text parameter.
            oCommUpdate.Parameters.Add(new OracleParameter(":estoque", OracleType.VarChar, 10, "estoque"));
            // OracleType.DateTime binds an Oracle DATE, which holds date and time down to the
            // second. A DataRow value carrying milliseconds reaches the database without them, so
            // a value read back may differ from the one that was sent.
            oCommUpdate.Parameters.Add(new OracleParameter(":data_fabricacao", OracleType.DateTime, 20, "data_fabricacao"));
            // At 1000, aplicacao has the largest declared size of any text parameter in these
            // commands. obs follows at 500 and complemento at 150, with the same sizes in the
            // insert.
            oCommUpdate.Parameters.Add(new OracleParameter(":aplicacao", OracleType.VarChar, 1000, "aplicacao"));
            oCommUpdate.Parameters.Add(new OracleParameter(":qtde_por_caixa", OracleType.Number, 10, "qtde_por_caixa"));
            oCommUpdate.Parameters.Add(new OracleParameter(":vende_unitario", OracleType.VarChar, 10, "vende_unitario"));
            oCommUpdate.Parameters.Add(new OracleParameter(":situacao_tributaria", OracleType.VarChar, 10, "situacao_tributaria"));
            oCommUpdate.Parameters.Add(new OracleParameter(":nom_abreviado", OracleType.VarChar, 50, "nom_abreviado"));
            oCommUpdate.Parameters.Add(new OracleParameter(":marca", OracleType.Number, 10, "marca"));
            oCommUpdate.Parameters.Add(new OracleParameter(":prazo_garantia", OracleType.Number, 10, "prazo_garantia"));
            // conta_custo, conta_ativo and conta_custo_receita all use Number with size 12. The
            // three account columns are declared the same way here and in the insert.
            oCommUpdate.Parameters.Add(new OracleParameter(":conta_custo", OracleType.Number, 12, "conta_custo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":conta_ativo", OracleType.Number, 12, "conta_ativo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":unidade_uso", OracleType.VarChar, 10, "unidade_uso"));
            oCommUpdate.Parameters.Add(new OracleParameter(":qtde_por_pallets", OracleType.Number, 10, "qtde_por_pallets"));
            oCommUpdate.Parameters.Add(new OracleParameter(":tolerancia_nota", OracleType.Number, 10, "tolerancia_nota"));
            oCommUpdate.Parameters.Add(new OracleParameter(":fator_conversao", OracleType.Number, 20, "fator_conversao"));
            oCommUpdate.Parameters.Add(new OracleParameter(":familia_produto", OracleType.Number, 10, "familia_produto"));
            oCommUpdate.Parameters.Add(new OracleParameter(":complemento", OracleType.VarChar, 150, "complemento"));
            oCommUpdate.Parameters.Add(new OracleParameter(":obs", OracleType.VarChar, 500, "obs"));
            oCommUpdate.Parameters.Add(new OracleParameter(":codigo_fabricante_mestre", OracleType.VarChar, 30, "codigo_fabricante_mestre"));
            // cadastrado_por, which the select resolves through the outer join on this value, has
            // no parameter. Changing the name shown for a product therefore means changing login,
            // and the new name appears only after the next Fill.
            oCommUpdate.Parameters.Add(new OracleParameter(":login", OracleType.Number, 10, "login"));
            // Holds the login of the user who last changed the row. The select turns it into
            // nome_alteracao through F_SIST_NOME_USUARIO; that display column is never written
            // back.
            oCommUpdate.Parameters.Add(new OracleParameter(":login_alteracao", OracleType.Number, 10, "login_alteracao"));
            oCommUpdate.Parameters.Add(new OracleParameter(":local_estoque", OracleType.VarChar, 50, "local_estoque"));
            oCommUpdate.Parameters.Add(new OracleParameter(":pilha", OracleType.Number, 10, "pilha"));
            oCommUpdate.Parameters.Add(new OracleParameter(":filial_pilha", OracleType.Number, 10, "filial_pilha"));
            oCommUpdate.Parameters.Add(new OracleParameter(":codigo_nbm", OracleType.VarChar, 10, "codigo_nbm"));
            // limite_estoque_negativo is sent as text of size 10, even though estoque_minimo and
            // estoque_maximo above are numeric. The two kinds of column need different value types
            // in the DataRow.
            oCommUpdate.Parameters.Add(new OracleParameter(":limite_estoque_negativo", OracleType.VarChar, 10, "limite_estoque_negativo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":lote_minimo_compra", OracleType.Number, 20, "lote_minimo_compra"));
            oCommUpdate.Parameters.Add(new OracleParameter(":largura", OracleType.Number, 10, "largura"));
            oCommUpdate.Parameters.Add(new OracleParameter(":altura", OracleType.Number, 10, "altura"));
            oCommUpdate.Parameters.Add(new OracleParameter(":tipo_material", OracleType.VarChar, 10, "tipo_material"));
            // peso_bruto and peso_liquido use size 10. The numbered weight columns below,
            // peso_bruto_1 to _3, peso_usinado_*, PESO_realbolo_* and PESO_realbrutoalim_*, use
            // size 14 in both commands.
            oCommUpdate.Parameters.Add(new OracleParameter(":peso_bruto", OracleType.Number, 10, "peso_bruto"));
            oCommUpdate.Parameters.Add(new OracleParameter(":peso_liquido", OracleType.Number, 10, "peso_liquido"));
            oCommUpdate.Parameters.Add(new OracleParameter(":revisao", OracleType.VarChar, 30, "revisao"));
            oCommUpdate.Parameters.Add(new OracleParameter(":posicao", OracleType.VarChar, 30, "posicao"));
            oCommUpdate.Parameters.Add(new OracleParameter(":modelo", OracleType.VarChar, 30, "modelo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":local_modelo", OracleType.Number, 10, "local_modelo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":grau_dificuldade", OracleType.Number, 10, "grau_dificuldade"));
            oCommUpdate.Parameters.Add(new OracleParameter(":comprimento", OracleType.Number, 10, "comprimento"));
            oCommUpdate.Parameters.Add(new OracleParameter(":m2", OracleType.Number, 10, "m2"));
            oCommUpdate.Parameters.Add(new OracleParameter(":conjunto", OracleType.VarChar, 30, "conjunto"));
            oCommUpdate.Parameters.Add(new OracleParameter(":dimensoes", OracleType.VarChar, 20, "dimensoes"));
            oCommUpdate.Parameters.Add(new OracleParameter(":bitola", OracleType.VarChar, 30, "bitola"));
            oCommUpdate.Parameters.Add(new OracleParameter(":litros", OracleType.Number, 20, "litros"));
            oCommUpdate.Parameters.Add(new OracleParameter(":tonalidade", OracleType.VarChar, 10, "tonalidade"));
            oCommUpdate.Parameters.Add(new OracleParameter(":pecas", OracleType.VarChar, 20, "pecas"));
            // atualiza_custo_ficha is text with size 10, not a one-character flag like
            // controla_estoque above, so longer values are accepted by the declaration.
            oCommUpdate.Parameters.Add(new OracleParameter(":atualiza_custo_ficha", OracleType.VarChar, 10, "atualiza_custo_ficha"));
            // Size 0 on the Blob parameter places no length limit on the image bytes, and a null
            // image writes null.
            oCommUpdate.Parameters.Add(new OracleParameter(":imagem", OracleType.Blob, 0, "imagem"));
            oCommUpdate.Parameters.Add(new OracleParameter(":desenho", OracleType.VarChar, 30, "desenho"));
            oCommUpdate.Parameters.Add(new OracleParameter(":dureza", OracleType.VarChar, 20, "dureza"));
            oCommUpdate.Parameters.Add(new OracleParameter(":materia_prima", OracleType.VarChar, 1, "materia_prima"));
            // tipo_embalagem is Number with size 3. Among the numeric parameters, only CST_IPI,
            // with size 2, is declared smaller.
            oCommUpdate.Parameters.Add(new OracleParameter(":tipo_embalagem", OracleType.Number, 3, "tipo_embalagem"));
            oCommUpdate.Parameters.Add(new OracleParameter(":embalagem_especial", OracleType.VarChar, 80, "embalagem_especial"));
            oCommUpdate.Parameters.Add(new OracleParameter(":genero_produto", OracleType.VarChar, 4, "genero_produto"));
            oCommUpdate.Parameters.Add(new OracleParameter(":extipi", OracleType.VarChar, 5, "extipi"));
            // Three numeric columns share the prefix fator: fator_conversao, fator and fator_exp.
            // Each parameter's source column must match its placeholder exactly. A wrong source
            // name would send another column's value into this one without any error.
            oCommUpdate.Parameters.Add(new OracleParameter(":fator", OracleType.Number, 14, "fator"));
            oCommUpdate.Parameters.Add(new OracleParameter(":comissao", OracleType.Number, 14, "comissao"));
            oCommUpdate.Parameters.Add(new OracleParameter(":peso_estimado", OracleType.Number, 14, "peso_estimado"));
            // The numbered weights come in sets of three: peso_bruto, peso_usinado, PESO_realbolo
            // and PESO_realbrutoalim. Each element is a separate column with its own parameter.
            // Adding a fourth element needs a select column, a SET entry, an insert column and
            // value, and one parameter in each of the two lists.
            oCommUpdate.Parameters.Add(new OracleParameter(":peso_bruto_1", OracleType.Number, 14, "peso_bruto_1"));
            oCommUpdate.Parameters.Add(new OracleParameter(":peso_bruto_2", OracleType.Number, 14, "peso_bruto_2"));
            oCommUpdate.Parameters.Add(new OracleParameter(":peso_bruto_3", OracleType.Number, 14, "peso_bruto_3"));
            oCommUpdate.Parameters.Add(new OracleParameter(":peso_usinado_1", OracleType.Number, 14, "peso_usinado_1"));
            oCommUpdate.Parameters.Add(new OracleParameter(":peso_usinado_2", OracleType.Number, 14, "peso_usinado_2"));
            oCommUpdate.Parameters.Add(new OracleParameter(":peso_usinado_3", OracleType.Number, 14, "peso_usinado_3"));
            oCommUpdate.Parameters.Add(new OracleParameter(":polegada", OracleType.VarChar, 20, "polegada"));
            oCommUpdate.Parameters.Add(new OracleParameter(":espessura", OracleType.Number, 14, "espessura"));
            // The three comissao_* parameters use size 18, while comissao above uses 14. The same
            // split holds in the insert.
            oCommUpdate.Parameters.Add(new OracleParameter(":comissao_embalamento", OracleType.Number, 18, "comissao_embalamento"));
            oCommUpdate.Parameters.Add(new OracleParameter(":comissao_mesa", OracleType.Number, 18, "comissao_mesa"));
            oCommUpdate.Parameters.Add(new OracleParameter(":comissao_despenca", OracleType.Number, 18, "comissao_despenca"));
            oCommUpdate.Parameters.Add(new OracleParameter(":cor", OracleType.VarChar, 5, "cor"));
            // peso is sent as a one-character text value, not as a number. Only the heavy columns
            // such as peso_bruto and the PESO_real* columns are numeric.
            oCommUpdate.Parameters.Add(new OracleParameter(":peso", OracleType.VarChar, 1, "peso"));
            // CST_IPI is numeric with size 2, while situacao_tributaria and
            // origem_situacao_tributaria are sent as text of size 10. The tax columns therefore
            // need different value types in the DataRow.
            oCommUpdate.Parameters.Add(new OracleParameter(":CST_IPI", OracleType.Number, 2, "CST_IPI"));
            oCommUpdate.Parameters.Add(new OracleParameter(":cfop_venda", OracleType.Number, 5, "cfop_venda"));
            oCommUpdate.Parameters.Add(new OracleParameter(":cfop_compra", OracleType.Number, 5, "cfop_compra"));
            oCommUpdate.Parameters.Add(new OracleParameter(":origem_situacao_tributaria", OracleType.VarChar, 10, "origem_situacao_tributaria"));
            oCommUpdate.Parameters.Add(new OracleParameter(":excecao_ibpt", OracleType.Number, 5, "excecao_ibpt"));
            oCommUpdate.Parameters.Add(new OracleParameter(":lote_multiplo", OracleType.Number, 18, "lote_multiplo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":processo", OracleType.Number, 4, "processo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":certificado_pcp", OracleType.Number, 4, "certificado_pcp"));
            // The update spells these source columns PESO_realbolo_* and PESO_realbrutoalim_*, as
            // the select does, while the insert spells them in lower case. Both reach the same
            // DataTable column, because a DataTable looks up columns by name without regard to
            // case as long as no two columns differ only by case.
            oCommUpdate.Parameters.Add(new OracleParameter(":PESO_realbolo_1", OracleType.Number, 14, "PESO_realbolo_1"));
            oCommUpdate.Parameters.Add(new OracleParameter(":PESO_realbolo_2", OracleType.Number, 14, "PESO_realbolo_2"));
            oCommUpdate.Parameters.Add(new OracleParameter(":PESO_realbolo_3", OracleType.Number, 14, "PESO_realbolo_3"));
            oCommUpdate.Parameters.Add(new OracleParameter(":PESO_realbrutoalim_1", OracleType.Number, 14, "PESO_realbrutoalim_1"));
            oCommUpdate.Parameters.Add(new OracleParameter(":PESO_realbrutoalim_2", OracleType.Number, 14, "PESO_realbrutoalim_2"));
            oCommUpdate.Parameters.Add(new OracleParameter(":PESO_realbrutoalim_3", OracleType.Number, 14, "PESO_realbrutoalim_3"));
            // The ten CERTIF_* parameters are each a one-character text value, in the same order
            // here and in the insert. Nothing in this method limits which character a row may
            // hold.
            oCommUpdate.Parameters.Add(new OracleParameter(":CERTIF_ANALISE_QUIMICA", OracleType.VarChar, 1, "CERTIF_ANALISE_QUIMICA"));
            oCommUpdate.Parameters.Add(new OracleParameter(":CERTIF_TRATAMENTO_TERMICO", OracleType.VarChar, 1, "CERTIF_TRATAMENTO_TERMICO"));
            oCommUpdate.Parameters.Add(new OracleParameter(":CERTIF_PARTICULAS_MAGNETICAS", OracleType.VarChar, 1, "CERTIF_PARTICULAS_MAGNETICAS"));
            oCommUpdate.Parameters.Add(new OracleParameter(":CERTIF_OUTROS", OracleType.VarChar, 1, "CERTIF_OUTROS"));
            oCommUpdate.Parameters.Add(new OracleParameter(":CERTIF_DUREZA_EM_HB", OracleType.VarChar, 1, "CERTIF_DUREZA_EM_HB"));
            oCommUpdate.Parameters.Add(new OracleParameter(":CERTIF_BALANCEAMENTO", OracleType.VarChar, 1, "CERTIF_BALANCEAMENTO"));
            oCommUpdate.Parameters.Add(new OracleParameter(":CERTIF_LIQUIDO_PENETRANTE", OracleType.VarChar, 1, "CERTIF_LIQUIDO_PENETRANTE"));
            oCommUpdate.Parameters.Add(new OracleParameter(":CERTIF_DIMENSIONAL", OracleType.VarChar, 1, "CERTIF_DIMENSIONAL"));
            oCommUpdate.Parameters.Add(new OracleParameter(":CERTIF_ULTRA_SOM", OracleType.VarChar, 1, "CERTIF_ULTRA_SOM"));
            oCommUpdate.Parameters.Add(new OracleParameter(":CERTIF_ENSAIO_MECANICO", OracleType.VarChar, 1, "CERTIF_ENSAIO_MECANICO"));
            oCommUpdate.Parameters.Add(new OracleParameter(":tipo_processo", OracleType.Number, 4, "tipo_processo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":protecao", OracleType.Number, 4, "protecao"));
            oCommUpdate.Parameters.Add(new OracleParameter(":inci", OracleType.VarChar, 100, "inci"));
            oCommUpdate.Parameters.Add(new OracleParameter(":controla_lote", OracleType.VarChar, 1, "controla_lote"));
            oCommUpdate.Parameters.Add(new OracleParameter(":kit", OracleType.VarChar, 1, "kit"));
            // Here unidade_exp comes before fator_exp, while the insert adds fator_exp first. Both
            // orders bind the same way, because each value is matched to its placeholder by name.
            oCommUpdate.Parameters.Add(new OracleParameter(":unidade_exp", OracleType.VarChar, 10, "unidade_exp"));
            oCommUpdate.Parameters.Add(new OracleParameter(":fator_exp", OracleType.Number, 14, "fator_exp"));
            oCommUpdate.Parameters.Add(new OracleParameter(":cest", OracleType.VarChar, 10, "cest"));
            oCommUpdate.Parameters.Add(new OracleParameter(":figura", OracleType.Number, 14, "figura"));
            // modelo_tipo, luva_exo_tipo and caixa_macho_tipo are text of size 100. qtde_luva and
            // qtde_macho are numbers of size 14. All five appear with the same types and sizes in
            // the insert.
            oCommUpdate.Parameters.Add(new OracleParameter(":modelo_tipo", OracleType.VarChar, 100, "modelo_tipo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":luva_exo_tipo", OracleType.VarChar, 100, "luva_exo_tipo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":qtde_luva", OracleType.Number, 14, "qtde_luva"));
            // In the SET list, conta_custo_receita sits just before sif, near the end. Its place
            // here among the quantity parameters has no effect on which placeholder it fills.
            oCommUpdate.Parameters.Add(new OracleParameter(":conta_custo_receita", OracleType.Number, 12, "conta_custo_receita"));
            oCommUpdate.Parameters.Add(new OracleParameter(":caixa_macho_tipo", OracleType.VarChar, 100, "caixa_macho_tipo"));
            oCommUpdate.Parameters.Add(new OracleParameter(":qtde_macho", OracleType.Number, 14, "qtde_macho"));
            oCommUpdate.Parameters.Add(new OracleParameter(":indic_prop_estoque", OracleType.Number, 14, "indic_prop_estoque"));
            oCommUpdate.Parameters.Add(new OracleParameter(":cod_prop_estoque", OracleType.Number, 14, "cod_prop_estoque"));
            // A single-character flag, like the CERTIF_* columns above it.
            oCommUpdate.Parameters.Add(new OracleParameter(":codigo_barra_proprio", OracleType.VarChar, 1, "codigo_barra_proprio"));
            // sif is the last column in the select, in the SET list, and in both insert lists.
            // That makes it the natural anchor when appending a new column: add the column after
            // sif in all four places, then add a parameter to the update and to the insert.
            oCommUpdate.Parameters.Add(new OracleParameter(":sif", OracleType.VarChar, 30, "sif"));
            #endregion

            #region INSERT

            // Creates one product. data_cadastro always comes from the database clock through
            // sysdate, and never from the row. EXIGE_CTACUSTO_ENTR_NOTA is always written as 'S'
            // and origem_produto always as 'N'. The select does not return these two columns, so
            // the values set here cannot be seen through this adapter. The column list and the
            // values list are matched by position. Adding a column means inserting its placeholder
            // at the same position in both lists.
            strSql = "INSERT INTO enge_produto_mestre " +
                " (empresa, codigo, codigo_barra, descricao, data_cadastro, portifolio, data_inativo, " +
                " controla_estoque, linha, formato, estoque_minimo, estoque_maximo, grupo, sub_grupo, pei, m3, " +
                " classif_fiscal, colecao, unidade, tipo_produto, estoque, data_fabricacao, aplicacao, qtde_por_caixa, " +
                " vende_unitario, situacao_tributaria, nom_abreviado, marca, prazo_garantia, conta_custo, conta_ativo, " +
                " unidade_uso, qtde_por_pallets, tolerancia_nota, fator_conversao, familia_produto, complemento, " +
                " obs, codigo_fabricante_mestre, login, local_estoque, pilha, filial_pilha, codigo_nbm, limite_estoque_negativo, " +
                " lote_minimo_compra, largura, altura, tipo_material, peso_bruto, peso_liquido, revisao, posicao, modelo, " +
                " local_modelo, grau_dificuldade, comprimento, m2, conjunto, dimensoes, bitola, litros, tonalidade, " +
                " pecas, atualiza_custo_ficha, imagem, EXIGE_CTACUSTO_ENTR_NOTA, origem_produto, desenho, dureza, materia_prima, " +
                " tipo_embalagem, embalagem_especial, genero_produto, extipi, fator, comissao, peso_estimado, peso_bruto_1, " +
                " peso_bruto_2, peso_bruto_3, peso_usinado_1, peso_usinado_2, peso_usinado_3, polegada, espessura, " +
                " comissao_embalamento, comissao_mesa, comissao_despenca, cor, peso, CST_IPI, cfop_venda, cfop_compra, origem_situacao_tributaria, excecao_ibpt, lote_multiplo, processo, certificado_pcp," +
                " PESO_realbolo_1, PESO_realbolo_2, PESO_realbolo_3, PESO_realbrutoalim_1, PESO_realbrutoalim_2, PESO_realbrutoalim_3, " +
                " CERTIF_ANALISE_QUIMICA, CERTIF_TRATAMENTO_TERMICO, CERTIF_PARTICULAS_MAGNETICAS, " +
                " CERTIF_OUTROS, CERTIF_DUREZA_EM_HB, CERTIF_BALANCEAMENTO, " +
                " CERTIF_LIQUIDO_PENETRANTE, CERTIF_DIMENSIONAL, CERTIF_ULTRA_SOM, " +
                " CERTIF_ENSAIO_MECANICO, tipo_processo, protecao, inci, controla_lote, kit, unidade_exp, fator_exp, cest, login_alteracao, data_alteracao, figura, modelo_tipo, luva_exo_tipo, qtde_luva, caixa_macho_tipo, qtde_macho, indic_prop_estoque, cod_prop_estoque, codigo_barra_proprio, conta_custo_receita, sif) " +
                " values (:empresa, :codigo, :codigo_barra, :descricao, sysdate, :portifolio, :data_inativo, " +
                " :controla_estoque, :linha, :formato, :estoque_minimo, :estoque_maximo, :grupo, :sub_grupo, :pei, :m3, " +
                " :classif_fiscal, :colecao, :unidade, :tipo_produto, :estoque, :data_fabricacao, :aplicacao, :qtde_por_caixa, " +
                " :vende_unitario, :situacao_tributaria, :nom_abreviado, :marca, :prazo_garantia, :conta_custo, :conta_ativo, " +
                " :unidade_uso, :qtde_por_pallets, :tolerancia_nota, :fator_conversao, :familia_produto, :complemento, " +
                " :obs, :codigo_fabricante_mestre, :login, :local_estoque, :pilha, :filial_pilha, :codigo_nbm, :limite_estoque_negativo, " +
                " :lote_minimo_compra, :largura, :altura, :tipo_material, :peso_bruto, :peso_liquido, :revisao, :posicao, :modelo, " +
                " :local_modelo, :grau_dificuldade, :comprimento, :m2, :conjunto, :dimensoes, :bitola, :litros, :tonalidade, " +
                " :pecas, :atualiza_custo_ficha, :imagem,'S', 'N', :desenho, :dureza, :materia_prima, " +
                " :tipo_embalagem, :embalagem_especial, :genero_produto, :extipi, :fator, :comissao, " +
                " :peso_estimado, :peso_bruto_1, " +
                " :peso_bruto_2, :peso_bruto_3, :peso_usinado_1, :peso_usinado_2, :peso_usinado_3, :polegada, :espessura, " +
                " :comissao_embalamento, :comissao_mesa, :comissao_despenca, :cor, :peso, :CST_IPI, :cfop_venda, :cfop_compra, :origem_situacao_tributaria, :excecao_ibpt, :lote_multiplo, :processo, :certificado_pcp," +
                " :peso_realbolo_1, :peso_realbolo_2, :peso_realbolo_3, :peso_realbrutoalim_1, :peso_realbrutoalim_2, :peso_realbrutoalim_3, " +
                " :CERTIF_ANALISE_QUIMICA, :CERTIF_TRATAMENTO_TERMICO, :CERTIF_PARTICULAS_MAGNETICAS, " +
                " :CERTIF_OUTROS, :CERTIF_DUREZA_EM_HB, :CERTIF_BALANCEAMENTO, " +
                " :CERTIF_LIQUIDO_PENETRANTE, :CERTIF_DIMENSIONAL, :CERTIF_ULTRA_SOM, " +
                " :CERTIF_ENSAIO_MECANICO, :tipo_processo, :protecao, :inci, :controla_lote, :kit, :unidade_exp, :fator_exp, :cest, :login_alteracao, :data_alteracao, :figura, :modelo_tipo, :luva_exo_tipo, :qtde_luva, :caixa_macho_tipo, :qtde_macho, :indic_prop_estoque, :cod_prop_estoque, :codigo_barra_proprio, :conta_custo_receita, :sif) ";

            // Same shared connection as the other commands. The insert runs inside whatever
            // transaction the caller places on that connection, if any.
            OracleCommand oCommInsert;
            // The adapter runs this command for rows in the Added state. The statement returns
            // nothing to the row. After Update, the row's data_cadastro in the DataTable still
            // holds whatever the caller put there, and a fresh Fill is needed to see the sysdate
            // value.
            oCommInsert = new OracleCommand(strSql, oConn);
            oCommInsert.CommandType = CommandType.Text;

            // Binding is by name, as in the update. Only the key pair and the columns in the
            // values list are needed here; data_cadastro has no parameter because sysdate supplies
            // it.
            oCommInsert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            // An Added row has no Original version, so empresa and codigo are taken from its
            // current values. That is the code the product is stored under, and it is also the
            // Original value the update will use once the row is accepted.
            oCommInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 20, "codigo"));
            oCommInsert.Parameters.Add(new OracleParameter(":codigo_barra", OracleType.VarChar, 15, "codigo_barra"));
            oCommInsert.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
            oCommInsert.Parameters.Add(new OracleParameter(":portifolio", OracleType.VarChar, 1, "portifolio"));
            // Inserting with a date here creates a product that the select already reports as
            // ativo 'N'. Leaving it DBNull makes the new product active.
            oCommInsert.Parameters.Add(new OracleParameter(":data_inativo", OracleType.DateTime, 20, "data_inativo"));
            
            // Out of SQL order, like its update counterpart. Name binding pairs it correctly.
            oCommInsert.Parameters.Add(new OracleParameter(":data_alteracao", OracleType.DateTime, 20, "data_alteracao"));
            
            oCommInsert.Parameters.Add(new OracleParameter(":controla_estoque", OracleType.VarChar, 1, "controla_estoque"));
            oCommInsert.Parameters.Add(new OracleParameter(":linha", OracleType.Number, 10, "linha"));
            oCommInsert.Parameters.Add(new OracleParameter(":formato", OracleType.Number, 10, "formato"));
            oCommInsert.Parameters.Add(new OracleParameter(":estoque_minimo", OracleType.Number, 20, "estoque_minimo"));
            oCommInsert.Parameters.Add(new OracleParameter(":estoque_maximo", OracleType.Number, 20, "estoque_maximo"));
            oCommInsert.Parameters.Add(new OracleParameter(":grupo", OracleType.VarChar, 10, "grupo"));
            oCommInsert.Parameters.Add(new OracleParameter(":sub_grupo", OracleType.VarChar, 10, "sub_grupo"));
            oCommInsert.Parameters.Add(new OracleParameter(":pei", OracleType.VarChar, 10, "pei"));
            oCommInsert.Parameters.Add(new OracleParameter(":m3", OracleType.Number, 20, "m3"));
            oCommInsert.Parameters.Add(new OracleParameter(":classif_fiscal", OracleType.VarChar, 20, "classif_fiscal"));
            oCommInsert.Parameters.Add(new OracleParameter(":colecao", OracleType.Number, 10, "colecao"));
            oCommInsert.Parameters.Add(new OracleParameter(":unidade", OracleType.VarChar, 10, "unidade"));
            oCommInsert.Parameters.Add(new OracleParameter(":tipo_produto", OracleType.VarChar, 10, "tipo_produto"));
            oCommInsert.Parameters.Add(new OracleParameter(":estoque", OracleType.VarChar, 10, "estoque"));
            oCommInsert.Parameters.Add(new OracleParameter(":data_fabricacao", OracleType.DateTime, 20, "data_fabricacao"));
            oCommInsert.Parameters.Add(new OracleParameter(":aplicacao", OracleType.VarChar, 1000, "aplicacao"));
            oCommInsert.Parameters.Add(new OracleParameter(":qtde_por_caixa", OracleType.Number, 10, "qtde_por_caixa"));
            oCommInsert.Parameters.Add(new OracleParameter(":vende_unitario", OracleType.VarChar, 10, "vende_unitario"));
            oCommInsert.Parameters.Add(new OracleParameter(":situacao_tributaria", OracleType.VarChar, 10, "situacao_tributaria"));
            oCommInsert.Parameters.Add(new OracleParameter(":nom_abreviado", OracleType.VarChar, 50, "nom_abreviado"));
            oCommInsert.Parameters.Add(new OracleParameter(":marca", OracleType.Number, 10, "marca"));
            oCommInsert.Parameters.Add(new OracleParameter(":prazo_garantia", OracleType.Number, 10, "prazo_garantia"));
            oCommInsert.Parameters.Add(new OracleParameter(":conta_custo", OracleType.Number, 12, "conta_custo"));
            oCommInsert.Parameters.Add(new OracleParameter(":conta_ativo", OracleType.Number, 12, "conta_ativo"));
            oCommInsert.Parameters.Add(new OracleParameter(":unidade_uso", OracleType.VarChar, 10, "unidade_uso"));
            oCommInsert.Parameters.Add(new OracleParameter(":qtde_por_pallets", OracleType.Number, 10, "qtde_por_pallets"));
            oCommInsert.Parameters.Add(new OracleParameter(":tolerancia_nota", OracleType.Number, 10, "tolerancia_nota"));
            oCommInsert.Parameters.Add(new OracleParameter(":fator_conversao", OracleType.Number, 20, "fator_conversao"));
            // login_alteracao and data_alteracao are written from the row exactly as in the
            // update. A new product carries whatever change stamp the caller set, or nulls if it
            // set none.
            oCommInsert.Parameters.Add(new OracleParameter(":login_alteracao", OracleType.Number, 10, "login_alteracao"));
            oCommInsert.Parameters.Add(new OracleParameter(":familia_produto", OracleType.Number, 10, "familia_produto"));
            oCommInsert.Parameters.Add(new OracleParameter(":complemento", OracleType.VarChar, 150, "complemento"));
            oCommInsert.Parameters.Add(new OracleParameter(":obs", OracleType.VarChar, 500, "obs"));
            oCommInsert.Parameters.Add(new OracleParameter(":codigo_fabricante_mestre", OracleType.VarChar, 30, "codigo_fabricante_mestre"));
            // No parameter in either list fills login from the session set at the top of the
            // method. The value comes only from the row, so the caller must put it there for new
            // products.
            oCommInsert.Parameters.Add(new OracleParameter(":login", OracleType.Number, 10, "login"));
            oCommInsert.Parameters.Add(new OracleParameter(":local_estoque", OracleType.VarChar, 50, "local_estoque"));
            oCommInsert.Parameters.Add(new OracleParameter(":pilha", OracleType.Number, 10, "pilha"));
            oCommInsert.Parameters.Add(new OracleParameter(":filial_pilha", OracleType.Number, 10, "filial_pilha"));
            oCommInsert.Parameters.Add(new OracleParameter(":codigo_nbm", OracleType.VarChar, 10, "codigo_nbm"));
            oCommInsert.Parameters.Add(new OracleParameter(":limite_estoque_negativo", OracleType.VarChar, 10, "limite_estoque_negativo"));
            oCommInsert.Parameters.Add(new OracleParameter(":lote_minimo_compra", OracleType.Number, 20, "lote_minimo_compra"));
            oCommInsert.Parameters.Add(new OracleParameter(":largura", OracleType.Number, 10, "largura"));
            oCommInsert.Parameters.Add(new OracleParameter(":altura", OracleType.Number, 10, "altura"));
            oCommInsert.Parameters.Add(new OracleParameter(":tipo_material", OracleType.VarChar, 10, "tipo_material"));
            oCommInsert.Parameters.Add(new OracleParameter(":peso_bruto", OracleType.Number, 10, "peso_bruto"));
            oCommInsert.Parameters.Add(new OracleParameter(":peso_liquido", OracleType.Number, 10, "peso_liquido"));
            oCommInsert.Parameters.Add(new OracleParameter(":revisao", OracleType.VarChar, 30, "revisao"));
            oCommInsert.Parameters.Add(new OracleParameter(":posicao", OracleType.VarChar, 30, "posicao"));
            oCommInsert.Parameters.Add(new OracleParameter(":modelo", OracleType.VarChar, 30, "modelo"));
            oCommInsert.Parameters.Add(new OracleParameter(":local_modelo", OracleType.Number, 10, "local_modelo"));
            oCommInsert.Parameters.Add(new OracleParameter(":grau_dificuldade", OracleType.Number, 10, "grau_dificuldade"));
            oCommInsert.Parameters.Add(new OracleParameter(":comprimento", OracleType.Number, 10, "comprimento"));
            oCommInsert.Parameters.Add(new OracleParameter(":m2", OracleType.Number, 10, "m2"));
            oCommInsert.Parameters.Add(new OracleParameter(":conjunto", OracleType.VarChar, 30, "conjunto"));
            oCommInsert.Parameters.Add(new OracleParameter(":dimensoes", OracleType.VarChar, 20, "dimensoes"));
            oCommInsert.Parameters.Add(new OracleParameter(":bitola", OracleType.VarChar, 30, "bitola"));
            oCommInsert.Parameters.Add(new OracleParameter(":litros", OracleType.Number, 20, "litros"));
            oCommInsert.Parameters.Add(new OracleParameter(":tonalidade", OracleType.VarChar, 10, "tonalidade"));
            oCommInsert.Parameters.Add(new OracleParameter(":pecas", OracleType.VarChar, 20, "pecas"));
            oCommInsert.Parameters.Add(new OracleParameter(":atualiza_custo_ficha", OracleType.VarChar, 10, "atualiza_custo_ficha"));
            // This uses the same Blob binding as the update. The row's imagem value is sent with
            // no size limit, and DBNull inserts a product without an image.
            oCommInsert.Parameters.Add(new OracleParameter(":imagem", OracleType.Blob, 0, "imagem"));
            oCommInsert.Parameters.Add(new OracleParameter(":desenho", OracleType.VarChar, 30, "desenho"));
            oCommInsert.Parameters.Add(new OracleParameter(":dureza", OracleType.VarChar, 20, "dureza"));
            oCommInsert.Parameters.Add(new OracleParameter(":materia_prima", OracleType.VarChar, 1, "materia_prima"));
            oCommInsert.Parameters.Add(new OracleParameter(":tipo_embalagem", OracleType.Number, 3, "tipo_embalagem"));
            oCommInsert.Parameters.Add(new OracleParameter(":embalagem_especial", OracleType.VarChar, 80, "embalagem_especial"));
            oCommInsert.Parameters.Add(new OracleParameter(":genero_produto", OracleType.VarChar, 4, "genero_produto"));
            oCommInsert.Parameters.Add(new OracleParameter(":extipi", OracleType.VarChar, 5, "extipi"));
            oCommInsert.Parameters.Add(new OracleParameter(":fator", OracleType.Number, 14, "fator"));
            oCommInsert.Parameters.Add(new OracleParameter(":comissao", OracleType.Number, 14, "comissao"));
            oCommInsert.Parameters.Add(new OracleParameter(":peso_estimado", OracleType.Number, 14, "peso_estimado"));
            oCommInsert.Parameters.Add(new OracleParameter(":peso_bruto_1", OracleType.Number, 14, "peso_bruto_1"));
            oCommInsert.Parameters.Add(new OracleParameter(":peso_bruto_2", OracleType.Number, 14, "peso_bruto_2"));
            oCommInsert.Parameters.Add(new OracleParameter(":peso_bruto_3", OracleType.Number, 14, "peso_bruto_3"));
            oCommInsert.Parameters.Add(new OracleParameter(":peso_usinado_1", OracleType.Number, 14, "peso_usinado_1"));
            oCommInsert.Parameters.Add(new OracleParameter(":peso_usinado_2", OracleType.Number, 14, "peso_usinado_2"));
            oCommInsert.Parameters.Add(new OracleParameter(":peso_usinado_3", OracleType.Number, 14, "peso_usinado_3"));
            oCommInsert.Parameters.Add(new OracleParameter(":polegada", OracleType.VarChar, 20, "polegada"));
            oCommInsert.Parameters.Add(new OracleParameter(":espessura", OracleType.Number, 14, "espessura"));
            oCommInsert.Parameters.Add(new OracleParameter(":comissao_embalamento", OracleType.Number, 18, "comissao_embalamento"));
            oCommInsert.Parameters.Add(new OracleParameter(":comissao_mesa", OracleType.Number, 18, "comissao_mesa"));
            oCommInsert.Parameters.Add(new OracleParameter(":comissao_despenca", OracleType.Number, 18, "comissao_despenca"));
            oCommInsert.Parameters.Add(new OracleParameter(":cor", OracleType.VarChar, 5, "cor"));
            // peso is a one-character text value here too, matching the update. Both commands
            // accept the same row value for it.
            oCommInsert.Parameters.Add(new OracleParameter(":peso", OracleType.VarChar, 1, "peso"));
            oCommInsert.Parameters.Add(new OracleParameter(":CST_IPI", OracleType.Number, 2, "CST_IPI"));
            oCommInsert.Parameters.Add(new OracleParameter(":cfop_venda", OracleType.Number, 5, "cfop_venda"));
            oCommInsert.Parameters.Add(new OracleParameter(":cfop_compra", OracleType.Number, 5, "cfop_compra"));
            oCommInsert.Parameters.Add(new OracleParameter(":origem_situacao_tributaria", OracleType.VarChar, 10, "origem_situacao_tributaria"));
            oCommInsert.Parameters.Add(new OracleParameter(":excecao_ibpt", OracleType.Number, 5, "excecao_ibpt"));
            oCommInsert.Parameters.Add(new OracleParameter(":lote_multiplo", OracleType.Number, 18, "lote_multiplo"));
            oCommInsert.Parameters.Add(new OracleParameter(":processo", OracleType.Number, 4, "processo"));
            oCommInsert.Parameters.Add(new OracleParameter(":certificado_pcp", OracleType.Number, 4, "certificado_pcp"));
            // The SQL text writes these placeholders in lower case and names the source columns in
            // lower case, while the select returns PESO_realbolo_*. Any change to these parameter
            // names or source columns must keep the binding and the column lookup matching.
            oCommInsert.Parameters.Add(new OracleParameter(":PESO_realbolo_1", OracleType.Number, 14, "peso_realbolo_1"));
            oCommInsert.Parameters.Add(new OracleParameter(":PESO_realbolo_2", OracleType.Number, 14, "peso_realbolo_2"));
            oCommInsert.Parameters.Add(new OracleParameter(":PESO_realbolo_3", OracleType.Number, 14, "peso_realbolo_3"));
            oCommInsert.Parameters.Add(new OracleParameter(":PESO_realbrutoalim_1", OracleType.Number, 14, "peso_realbrutoalim_1"));
            oCommInsert.Parameters.Add(new OracleParameter(":PESO_realbrutoalim_2", OracleType.Number, 14, "peso_realbrutoalim_2"));
            oCommInsert.Parameters.Add(new OracleParameter(":PESO_realbrutoalim_3", OracleType.Number, 14, "peso_realbrutoalim_3"));
            oCommInsert.Parameters.Add(new OracleParameter(":CERTIF_ANALISE_QUIMICA", OracleType.VarChar, 1, "CERTIF_ANALISE_QUIMICA"));
            oCommInsert.Parameters.Add(new OracleParameter(":CERTIF_TRATAMENTO_TERMICO", OracleType.VarChar, 1, "CERTIF_TRATAMENTO_TERMICO"));
            oCommInsert.Parameters.Add(new OracleParameter(":CERTIF_PARTICULAS_MAGNETICAS", OracleType.VarChar, 1, "CERTIF_PARTICULAS_MAGNETICAS"));
            oCommInsert.Parameters.Add(new OracleParameter(":CERTIF_OUTROS", OracleType.VarChar, 1, "CERTIF_OUTROS"));
            oCommInsert.Parameters.Add(new OracleParameter(":CERTIF_DUREZA_EM_HB", OracleType.VarChar, 1, "CERTIF_DUREZA_EM_HB"));
            oCommInsert.Parameters.Add(new OracleParameter(":CERTIF_BALANCEAMENTO", OracleType.VarChar, 1, "CERTIF_BALANCEAMENTO"));
            oCommInsert.Parameters.Add(new OracleParameter(":CERTIF_LIQUIDO_PENETRANTE", OracleType.VarChar, 1, "CERTIF_LIQUIDO_PENETRANTE"));
            oCommInsert.Parameters.Add(new OracleParameter(":CERTIF_DIMENSIONAL", OracleType.VarChar, 1, "CERTIF_DIMENSIONAL"));
            oCommInsert.Parameters.Add(new OracleParameter(":CERTIF_ULTRA_SOM", OracleType.VarChar, 1, "CERTIF_ULTRA_SOM"));
            oCommInsert.Parameters.Add(new OracleParameter(":CERTIF_ENSAIO_MECANICO", OracleType.VarChar, 1, "CERTIF_ENSAIO_MECANICO"));
            oCommInsert.Parameters.Add(new OracleParameter(":tipo_processo", OracleType.Number, 4, "tipo_processo"));
            oCommInsert.Parameters.Add(new OracleParameter(":protecao", OracleType.Number, 4, "protecao"));
            oCommInsert.Parameters.Add(new OracleParameter(":inci", OracleType.VarChar, 100, "inci"));
            oCommInsert.Parameters.Add(new OracleParameter(":controla_lote", OracleType.VarChar, 1, "controla_lote"));
            oCommInsert.Parameters.Add(new OracleParameter(":kit", OracleType.VarChar, 1, "kit"));
            oCommInsert.Parameters.Add(new OracleParameter(":fator_exp", OracleType.Number, 14, "fator_exp"));
            oCommInsert.Parameters.Add(new OracleParameter(":unidade_exp", OracleType.VarChar, 10, "unidade_exp"));
            oCommInsert.Parameters.Add(new OracleParameter(":cest", OracleType.VarChar, 10, "cest"));
            oCommInsert.Parameters.Add(new OracleParameter(":figura", OracleType.Number, 14, "figura"));
            oCommInsert.Parameters.Add(new OracleParameter(":modelo_tipo", OracleType.VarChar, 100, "modelo_tipo"));
            oCommInsert.Parameters.Add(new OracleParameter(":luva_exo_tipo", OracleType.VarChar, 100, "luva_exo_tipo"));
            oCommInsert.Parameters.Add(new OracleParameter(":qtde_luva", OracleType.Number, 14, "qtde_luva"));
            oCommInsert.Parameters.Add(new OracleParameter(":caixa_macho_tipo", OracleType.VarChar, 100, "caixa_macho_tipo"));
            oCommInsert.Parameters.Add(new OracleParameter(":qtde_macho", OracleType.Number, 14, "qtde_macho"));
            oCommInsert.Parameters.Add(new OracleParameter(":conta_custo_receita", OracleType.Number, 12, "conta_custo_receita"));
            oCommInsert.Parameters.Add(new OracleParameter(":indic_prop_estoque", OracleType.Number, 14, "indic_prop_estoque"));
            oCommInsert.Parameters.Add(new OracleParameter(":cod_prop_estoque", OracleType.Number, 14, "cod_prop_estoque"));
            oCommInsert.Parameters.Add(new OracleParameter(":codigo_barra_proprio", OracleType.VarChar, 1, "codigo_barra_proprio"));
            // This is the last parameter of the insert. The update list carries the same parameter
            // names, apart from :data_cadastro, which only the update has. Comparing the two lists
            // by name is a quick way to spot a column added to one command but not the other.
            oCommInsert.Parameters.Add(new OracleParameter(":sif", OracleType.VarChar, 30, "sif"));

            #endregion

            #region DELETE

            // Removes a single product, selected by company and code. The adapter supplies the key
            // values of the deleted row. Zero affected rows is reported as a concurrency error.
            strSql = "DELETE from enge_produto_mestre " +
                      " where empresa = :empresa " +
                      " and codigo = :codigo ";

            // The adapter runs this command for rows in the Deleted state. A row marked with
            // DataRow.Delete stays in the table in that state until Update. A row taken out with
            // Rows.Remove leaves the table at once, and no delete is sent for it.
            OracleCommand oCommDelete;
            oCommDelete = new OracleCommand(strSql, oConn);
            oCommDelete.CommandType = CommandType.Text;

            // The key parameters name the same source columns as the update, so both commands
            // locate the row in the same way.
            oCommDelete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            // The WHERE clause matches on the key alone, not on other columns. It removes the
            // product even if another session changed it after the Fill. Only a row that no longer
            // exists produces the zero-count error.
            oCommDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 20, "codigo"));


            #endregion

            // No command builder is used. Each SQL statement and its parameter list must be kept
            // in step with the select by hand whenever a column is added or removed.
            OracleDataAdapter oAdapter;
            // Each call builds a new adapter and new commands. MissingSchemaAction is left at its
            // default of Add, so a Fill into an empty DataTable creates one column for each item
            // the select returns.
            oAdapter = new OracleDataAdapter();
            // Only this command drives Fill. Its two parameters belong to it alone, so values set
            // on the update or delete parameters have no effect on what Fill returns.
            oAdapter.SelectCommand = oComm;
            // These assignments can come in any order. The adapter chooses among the commands row
            // by row when Update runs, based on each row's state, not when they are set here.
            oAdapter.UpdateCommand = oCommUpdate;
            oAdapter.DeleteCommand = oCommDelete;
            // With all four commands set, every row state that Update acts on has a command to
            // run. Without an InsertCommand, for example, Update would throw at the first Added
            // row.
            oAdapter.InsertCommand = oCommInsert;


            // The caller owns the adapter and its shared connection, and is responsible for
            // disposing both once they are no longer needed.
            return oAdapter;
        }
    }
}
