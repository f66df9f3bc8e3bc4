/*
 * Builds three Oracle data adapters, one for each engineering table: enge_formato,
 * enge_produto_cor and enge_material_tipo. Each has a select, update, insert and delete command on
 * one shared connection. Every method follows the same path: store the session on Classe, get a
 * connection from Classe.ConexaoBanco, build the parameterized SQL, attach the four commands to
 * the class's adapter field and return that field. The select parameters carry no source column,
 * so the caller sets their values before Fill, and a null key returns the whole list. The write
 * parameters are tied to DataTable columns by name, so a later Update on the returned adapter
 * sends the added, changed and deleted rows back to the table. Each call replaces the adapter
 * field, so the field holds whichever adapter was built last.
 */
using ClasseBelvebex;
using System;
using System.Linq;
using System.Data;
using System.Data.OleDb;
using System.Net.Mail;
using System.Data.OracleClient;

namespace SEngenharia
{
    public partial class SEngenharia
    {
       /// <summary>
       /// Returns an adapter for enge_formato, keyed by a single numeric codigo. Unlike the other
       /// two methods, nothing here filters by empresa, so every caller sees the same set of
       /// formats. Typical use is to set the :codigo value on SelectCommand, call Fill, edit the
       /// DataTable, then call Update with the same adapter.
       /// </summary>
       public OracleDataAdapter ENGE_FORMATO(String Sessao)
       {
           string SelectCommand = "";
           // The session is stored on Classe before the connection is requested, so ConexaoBanco
           // runs after the new value is in place. Each of the three methods overwrites it, so the
           // value left afterwards is the session of the most recent call.
           Classe.Sessao = Sessao;

           // All four commands below share this one connection object, and nothing here opens it.
           // DbDataAdapter.Fill and Update open a closed connection themselves and close it again
           // when they finish.
           OracleConnection oraConn = Classe.ConexaoBanco();
           // With :codigo null, the first branch is true for every row, so the query lists all
           // formats ordered by nome. With :codigo = 5, only the row whose codigo is 5 comes back.
           // The one :codigo parameter supplies both placeholders because System.Data.OracleClient
           // binds parameters by name.
           SelectCommand = "select codigo, nome, pecas_caixa, m2_caixas, peso_bruto, peso_liquido, caixa_palet, kg_m2 "+
                             " from enge_formato "+
                              " where ((:codigo is null) or codigo = :codigo) "+
                              " order by nome ";

           OracleCommand SelectCMD = null;
           SelectCMD = new OracleCommand(SelectCommand, oraConn);
           SelectCMD.CommandType = CommandType.Text;
           // This parameter has no source column, so the adapter never fills it from a row. The
           // caller must set its Value before Fill; DBNull.Value selects the full list.
           SelectCMD.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));

           // The row is found by codigo alone, and codigo is not among the columns set. An update
           // therefore changes the seven data columns of an existing format but never renames its
           // key.
           string UpdateCommand = "update enge_formato "+
                              " set nome = :nome, "+
                              " pecas_caixa = :pecas_caixa, "+
                              " m2_caixas = :m2_caixas, "+
                              " peso_bruto = :peso_bruto, "+
                              " peso_liquido = :peso_liquido, "+
                              " caixa_palet = :caixa_palet, "+
                              " kg_m2 = :kg_m2 "+
                              " where codigo = :codigo ";

           OracleCommand UpdateCMD = null;
           UpdateCMD = new OracleCommand(UpdateCommand, oraConn);
           UpdateCMD.CommandType = CommandType.Text;
           // The fourth argument is the source column. During Update, the adapter copies each
           // row's value from the DataTable column of that name into the parameter, so these names
           // must match the columns the select returns.
           UpdateCMD.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
           UpdateCMD.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
           UpdateCMD.Parameters.Add(new OracleParameter(":pecas_caixa", OracleType.Number, 10, "pecas_caixa"));
           UpdateCMD.Parameters.Add(new OracleParameter(":m2_caixas", OracleType.Number, 10, "m2_caixas"));
           UpdateCMD.Parameters.Add(new OracleParameter(":peso_bruto", OracleType.Number, 10, "peso_bruto"));
           UpdateCMD.Parameters.Add(new OracleParameter(":peso_liquido", OracleType.Number, 10, "peso_liquido"));
           UpdateCMD.Parameters.Add(new OracleParameter(":caixa_palet", OracleType.Number, 10, "caixa_palet"));
           UpdateCMD.Parameters.Add(new OracleParameter(":kg_m2", OracleType.Number, 10, "kg_m2"));

           // Every value, codigo included, comes from the DataTable row. No key is generated in
           // this statement, so the caller must put a codigo into each new row before calling
           // Update.
           string InsertCommand = "INSERT INTO enge_formato "+
                              " (codigo, nome, pecas_caixa, m2_caixas, peso_bruto, peso_liquido, caixa_palet, kg_m2) "+
                              " VALUES (:codigo, :nome, :pecas_caixa, :m2_caixas, :peso_bruto, :peso_liquido, :caixa_palet, :kg_m2)";

           OracleCommand InsertCMD = null;
           InsertCMD = new OracleCommand(InsertCommand, oraConn);
           InsertCMD.CommandType = CommandType.Text;
           InsertCMD.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
           InsertCMD.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
           InsertCMD.Parameters.Add(new OracleParameter(":pecas_caixa", OracleType.Number, 10, "pecas_caixa"));
           InsertCMD.Parameters.Add(new OracleParameter(":m2_caixas", OracleType.Number, 10, "m2_caixas"));
           InsertCMD.Parameters.Add(new OracleParameter(":peso_bruto", OracleType.Number, 10, "peso_bruto"));
           InsertCMD.Parameters.Add(new OracleParameter(":peso_liquido", OracleType.Number, 10, "peso_liquido"));
           InsertCMD.Parameters.Add(new OracleParameter(":caixa_palet", OracleType.Number, 10, "caixa_palet"));
           InsertCMD.Parameters.Add(new OracleParameter(":kg_m2", OracleType.Number, 10, "kg_m2"));

           // Deletes by codigo only. A row removed from the DataTable is deleted in the database
           // only when Update is called on this adapter.
           string DeleteCommand = "DELETE from enge_formato "+
                              " WHERE codigo = :codigo ";

           OracleCommand DeleteCMD = null;
           DeleteCMD = new OracleCommand(DeleteCommand, oraConn);
           DeleteCMD.CommandType = CommandType.Text;
           DeleteCMD.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));

           // The shared adapter field is replaced, not reused, so any adapter an earlier call
           // returned is no longer held by the field.
           adapter = new OracleDataAdapter();
           adapter.SelectCommand = SelectCMD;
           adapter.UpdateCommand = UpdateCMD;
           adapter.DeleteCommand = DeleteCMD;
           adapter.InsertCommand = InsertCMD;

           // The same object is both returned and kept in the field, so the caller and the rest of
           // the class refer to one adapter.
           return adapter;

       }

       /// <summary>
       /// Returns an adapter for enge_produto_cor, whose rows are identified by the pair empresa
       /// and cor. cor is compared without regard to case in select, update and delete, and it is
       /// upper-cased on insert.
       /// </summary>
       public OracleDataAdapter ENGE_PRODUTO_COR(String Sessao)
       {
           string SelectCommand = "";
           // Same order as in ENGE_FORMATO: the session is set first, then the connection is
           // requested.
           Classe.Sessao = Sessao;

           OracleConnection oraConn = Classe.ConexaoBanco();
           // :empresa is needed in both branches. If it is null, empresa = null is never true in
           // SQL, so no rows come back whatever :cor holds. Example: empresa 1 with cor null lists
           // every colour of company 1 by descricao. Empresa 1 with cor 'ab' returns the stored
           // 'AB' or 'ab' row of that company only.
           SelectCommand = "select empresa, cor, ativo, descricao "+
                             " from enge_produto_cor "+
                              " where ((:cor is null and empresa = :empresa) or (empresa = :empresa and upper(cor) = upper(:cor))) "+
                              " order by descricao";

           OracleCommand SelectCMD = null;
           SelectCMD = new OracleCommand(SelectCommand, oraConn);
           SelectCMD.CommandType = CommandType.Text;
           // Neither select parameter is bound to a column, so the caller sets both values before
           // Fill.
           SelectCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
           // cor is limited to 10 characters here and in the write commands below.
           SelectCMD.Parameters.Add(new OracleParameter(":cor", OracleType.VarChar, 10));

           // Only descricao and ativo change. empresa and cor act purely as the key, and upper on
           // both sides lets a row whose cor differs only in case still match its stored record.
           string UpdateCommand = "UPDATE enge_produto_cor "+
                              " set descricao = :descricao, "+
                              " ativo = :ativo "+
                              " where empresa = :empresa "+
                              " and upper(cor) = upper(:cor) ";

           OracleCommand UpdateCMD = null;
           UpdateCMD = new OracleCommand(UpdateCommand, oraConn);
           UpdateCMD.CommandType = CommandType.Text;
           UpdateCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
           UpdateCMD.Parameters.Add(new OracleParameter(":cor", OracleType.VarChar, 10, "cor"));
           UpdateCMD.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
           // ativo is a VarChar of size 2, so it holds a short text flag and not a boolean.
           UpdateCMD.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 2, "ativo"));

           // upper(:cor) stores the colour code in capitals whatever the user typed. For example,
           // a new row with cor 'ab' is saved as 'AB', but the DataTable keeps 'ab' until it is
           // filled again. Later updates and deletes still match because they compare with upper
           // on both sides.
           string InsertCommand = "INSERT INTO enge_produto_cor "+
                              " (empresa, cor, descricao, ativo) "+
                              " VALUES (:empresa, upper(:cor), :descricao, :ativo) ";

           OracleCommand InsertCMD = null;
           InsertCMD = new OracleCommand(InsertCommand, oraConn);
           InsertCMD.CommandType = CommandType.Text;
           InsertCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
           InsertCMD.Parameters.Add(new OracleParameter(":cor", OracleType.VarChar, 10, "cor"));
           InsertCMD.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
           InsertCMD.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 2, "ativo"));

           // Deletes by company and case-insensitive cor, matching the rule the update uses, so a
           // row saved as 'AB' is removed even if the DataTable holds 'ab'.
           string DeleteCommand = "DELETE from enge_produto_cor "+
                              " where empresa = :empresa "+
                              " and upper(cor) = upper(:cor) ";

           OracleCommand DeleteCMD = null;
           DeleteCMD = new OracleCommand(DeleteCommand, oraConn);
           DeleteCMD.CommandType = CommandType.Text;
           DeleteCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
           DeleteCMD.Parameters.Add(new OracleParameter(":cor", OracleType.VarChar, 10, "cor"));

           // As in the other methods, this overwrites the adapter field with the colour adapter.
           adapter = new OracleDataAdapter();
           adapter.SelectCommand = SelectCMD;
           adapter.UpdateCommand = UpdateCMD;
           adapter.DeleteCommand = DeleteCMD;
           adapter.InsertCommand = InsertCMD;

           return adapter;

       }

       /// <summary>
       /// Returns an adapter for enge_material_tipo, keyed by empresa plus a text codigo compared
       /// without regard to case. Besides description and order data, each row holds minimum and
       /// maximum limits for nine chemical elements and for ten hardness slots.
       /// </summary>
       public OracleDataAdapter ENGE_MATERIAL_TIPO(String Sessao)
       {
           string SelectCommand = "";
           // The session is stored before the connection is requested, as in the two methods
           // above.
           Classe.Sessao = Sessao;

           OracleConnection oraConn = Classe.ConexaoBanco();
           // The ativo column is computed, not stored. DECODE treats a null data_inativo as a
           // match, so a missing date gives 'S' and any date gives 'N'. For example, data_inativo
           // null gives ativo 'S', and data_inativo set to any day gives 'N'.
           SelectCommand = "select empresa, codigo, descricao, sequencia, codigo_internacional, "+
                                   " dureza, aq_c_minima, aq_c_maxima, aq_mn_minima, aq_mn_maxima, aq_si_minima, "+
                                   " aq_si_maxima, aq_p_minima, aq_p_maxima, aq_s_minima, "+
                                   " aq_s_maxima, aq_cr_minima, aq_cr_maxima, aq_ni_minima, aq_ni_maxima, aq_mo_minima, "+
                                   " aq_mo_maxima, aq_v_minima, "+
                                   " aq_v_maxima, dureza_01_minima, dureza_01_maxima, dureza_02_minima, dureza_02_maxima, "+
                                   " dureza_03_minima, dureza_03_maxima, "+
                                   " dureza_04_minima, dureza_04_maxima, dureza_05_minima, dureza_05_maxima, dureza_06_minima, "+
                                   " dureza_06_maxima, "+
                                   " dureza_07_minima, dureza_07_maxima, dureza_08_minima, dureza_08_maxima, dureza_09_minima, "+
                                   " dureza_09_maxima, "+
                                   " dureza_10_minima, dureza_10_maxima, decode(data_inativo, null, 'S', 'N') ativo, data_inativo "+
                             " from enge_material_tipo "+
                              " where ((:codigo is null and empresa = :empresa) or (empresa = :empresa and upper(codigo) = upper(:codigo))) "+
                              " order by descricao";

           // The filter mirrors the colour query. A null :codigo lists every material type of the
           // company by descricao, a given :codigo returns the case-insensitive match, and a null
           // :empresa returns nothing.
           OracleCommand SelectCMD = null;
           SelectCMD = new OracleCommand(SelectCommand, oraConn);
           SelectCMD.CommandType = CommandType.Text;
           // Both select parameters are unbound, so the caller fills :empresa and :codigo before
           // Fill.
           SelectCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
           SelectCMD.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10));

           // Every stored column except the key is written back, and the computed ativo column is
           // not. Changing ativo in the DataTable has no effect; activation is changed by setting
           // data_inativo, with DBNull reactivating the type, which the next select then shows as
           // 'S'.
           string UpdateCommand = "UPDATE enge_material_tipo "+
                              " set descricao = :descricao, "+
                              " sequencia = :sequencia, "+
                              " data_inativo = :data_inativo, "+
                              " codigo_internacional = :codigo_internacional, "+
                              " dureza = :dureza, "+
                              " aq_c_minima = :aq_c_minima, "+
                              " aq_c_maxima = :aq_c_maxima, "+
                              " aq_mn_minima = :aq_mn_minima, "+
                              " aq_mn_maxima = :aq_mn_maxima, "+
                              " aq_si_minima = :aq_si_minima, "+
                              " aq_si_maxima = :aq_si_maxima, "+
                              " aq_p_minima = :aq_p_minima, "+
                              " aq_p_maxima = :aq_p_maxima, "+
                              " aq_s_minima = :aq_s_minima, "+
                              " aq_s_maxima = :aq_s_maxima, "+
                              " aq_cr_minima = :aq_cr_minima, "+
                              " aq_cr_maxima = :aq_cr_maxima, "+
                              " aq_ni_minima = :aq_ni_minima, "+
                              " aq_ni_maxima = :aq_ni_maxima, "+
                              " aq_mo_minima = :aq_mo_minima, "+
                              " aq_mo_maxima = :aq_mo_maxima, "+
                              " aq_v_minima = :aq_v_minima, "+
                              " aq_v_maxima = :aq_v_maxima, "+
                              " dureza_01_minima = :dureza_01_minima, "+
                              " dureza_01_maxima = :dureza_01_maxima, "+
                              " dureza_02_minima = :dureza_02_minima, "+
                              " dureza_02_maxima = :dureza_02_maxima, "+
                              " dureza_03_minima = :dureza_03_minima, "+
                              " dureza_03_maxima = :dureza_03_maxima, "+
                              " dureza_04_minima = :dureza_04_minima, "+
                              " dureza_04_maxima = :dureza_04_maxima, "+
                              " dureza_05_minima = :dureza_05_minima, "+
                              " dureza_05_maxima = :dureza_05_maxima, "+
                              " dureza_06_minima = :dureza_06_minima, "+
                              " dureza_06_maxima = :dureza_06_maxima, "+
                              " dureza_07_minima = :dureza_07_minima, "+
                              " dureza_07_maxima = :dureza_07_maxima, "+
                              " dureza_08_minima = :dureza_08_minima, "+
                              " dureza_08_maxima = :dureza_08_maxima, "+
                              " dureza_09_minima = :dureza_09_minima, "+
                              " dureza_09_maxima = :dureza_09_maxima, "+
                              " dureza_10_minima = :dureza_10_minima, "+
                              " dureza_10_maxima = :dureza_10_maxima "+
                              " where empresa = :empresa "+
                              " and upper(codigo) = upper(:codigo) ";

           OracleCommand UpdateCMD = null;
           UpdateCMD = new OracleCommand(UpdateCommand, oraConn);
           UpdateCMD.CommandType = CommandType.Text;
           UpdateCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
           UpdateCMD.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10, "codigo"));
           UpdateCMD.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
           // sequencia is a Number of size 7, narrower than the size-10 keys. It is written
           // exactly as the row holds it.
           UpdateCMD.Parameters.Add(new OracleParameter(":sequencia", OracleType.Number, 7, "sequencia"));
           // data_inativo is sent as a DateTime, so the DataTable column must hold a date or
           // DBNull and not text.
           UpdateCMD.Parameters.Add(new OracleParameter(":data_inativo", OracleType.DateTime, 20, "data_inativo"));
           // codigo_internacional and dureza are text columns of 50 and 20 characters, stored as
           // given.
           UpdateCMD.Parameters.Add(new OracleParameter(":codigo_internacional", OracleType.VarChar, 50, "codigo_internacional"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza", OracleType.VarChar, 20, "dureza"));
           // The aq pairs cover nine elements, each with a minima and a maxima. Each value is
           // copied as-is from the row, and nothing here checks that a minimum is not above its
           // maximum.
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_c_minima", OracleType.Number, 15, "aq_c_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_c_maxima", OracleType.Number, 15, "aq_c_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_mn_minima", OracleType.Number, 15, "aq_mn_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_mn_maxima", OracleType.Number, 15, "aq_mn_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_si_minima", OracleType.Number, 15, "aq_si_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_si_maxima", OracleType.Number, 15, "aq_si_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_p_minima", OracleType.Number, 15, "aq_p_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_p_maxima", OracleType.Number, 15, "aq_p_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_s_minima", OracleType.Number, 15, "aq_s_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_s_maxima", OracleType.Number, 15, "aq_s_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_cr_minima", OracleType.Number, 15, "aq_cr_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_cr_maxima", OracleType.Number, 15, "aq_cr_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_ni_minima", OracleType.Number, 15, "aq_ni_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_ni_maxima", OracleType.Number, 15, "aq_ni_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_mo_minima", OracleType.Number, 15, "aq_mo_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_mo_maxima", OracleType.Number, 15, "aq_mo_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_v_minima", OracleType.Number, 15, "aq_v_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":aq_v_maxima", OracleType.Number, 15, "aq_v_maxima"));
           // Ten numbered hardness ranges follow, dureza_01 to dureza_10, each again a minima and
           // maxima pair copied straight from the row.
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_01_minima", OracleType.Number, 15, "dureza_01_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_01_maxima", OracleType.Number, 15, "dureza_01_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_02_minima", OracleType.Number, 15, "dureza_02_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_02_maxima", OracleType.Number, 15, "dureza_02_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_03_minima", OracleType.Number, 15, "dureza_03_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_03_maxima", OracleType.Number, 15, "dureza_03_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_04_minima", OracleType.Number, 15, "dureza_04_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_04_maxima", OracleType.Number, 15, "dureza_04_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_05_minima", OracleType.Number, 15, "dureza_05_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_05_maxima", OracleType.Number, 15, "dureza_05_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_06_minima", OracleType.Number, 15, "dureza_06_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_06_maxima", OracleType.Number, 15, "dureza_06_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_07_minima", OracleType.Number, 15, "dureza_07_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_07_maxima", OracleType.Number, 15, "dureza_07_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_08_minima", OracleType.Number, 15, "dureza_08_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_08_maxima", OracleType.Number, 15, "dureza_08_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_09_minima", OracleType.Number, 15, "dureza_09_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_09_maxima", OracleType.Number, 15, "dureza_09_maxima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_10_minima", OracleType.Number, 15, "dureza_10_minima"));
           UpdateCMD.Parameters.Add(new OracleParameter(":dureza_10_maxima", OracleType.Number, 15, "dureza_10_maxima"));

           // Insert lists the same 45 columns as the update, plus the key. codigo is upper-cased
           // on the way in, as cor is for colours. data_inativo comes from the row, so a new type
           // given a date is created already inactive.
           string InsertCommand = "INSERT INTO enge_material_tipo "+
                              " (empresa, codigo, descricao, sequencia, data_inativo, codigo_internacional, dureza, "+
                              " aq_c_minima, aq_c_maxima, aq_mn_minima, aq_mn_maxima, aq_si_minima, "+
                              " aq_si_maxima, aq_p_minima, aq_p_maxima, aq_s_minima, "+
                              " aq_s_maxima, aq_cr_minima, aq_cr_maxima, aq_ni_minima, aq_ni_maxima, aq_mo_minima, "+
                              " aq_mo_maxima, aq_v_minima, "+
                              " aq_v_maxima, dureza_01_minima, dureza_01_maxima, dureza_02_minima, dureza_02_maxima, "+
                              " dureza_03_minima, dureza_03_maxima, "+
                              " dureza_04_minima, dureza_04_maxima, dureza_05_minima, dureza_05_maxima, dureza_06_minima, "+
                              " dureza_06_maxima, "+
                              " dureza_07_minima, dureza_07_maxima, dureza_08_minima, dureza_08_maxima, dureza_09_minima, "+
                              " dureza_09_maxima, "+
                              " dureza_10_minima, dureza_10_maxima) "+
                              " VALUES (:empresa, upper(:codigo), :descricao, :sequencia, :data_inativo, :codigo_internacional, :dureza, "+
                              " :aq_c_minima, :aq_c_maxima, :aq_mn_minima, :aq_mn_maxima, :aq_si_minima, "+
                              " :aq_si_maxima, :aq_p_minima, :aq_p_maxima, :aq_s_minima, "+
                              " :aq_s_maxima, :aq_cr_minima, :aq_cr_maxima, :aq_ni_minima, :aq_ni_maxima, :aq_mo_minima, "+
                              " :aq_mo_maxima, :aq_v_minima, "+
                              " :aq_v_maxima, :dureza_01_minima, :dureza_01_maxima, :dureza_02_minima, :dureza_02_maxima, "+
                              " :dureza_03_minima, :dureza_03_maxima, "+
                              " :dureza_04_minima, :dureza_04_maxima, :dureza_05_minima, :dureza_05_maxima, :dureza_06_minima, "+
                              " :dureza_06_maxima, "+
                              " :dureza_07_minima, :dureza_07_maxima, :dureza_08_minima, :dureza_08_maxima, :dureza_09_minima, "+
                              " :dureza_09_maxima, "+
                              " :dureza_10_minima, :dureza_10_maxima) ";

           // The insert parameters repeat the update set one for one. Because binding is by name,
           // each placeholder in the SQL needs a parameter of the same name, and any column added
           // to the SQL must be added here too.
           OracleCommand InsertCMD = null;
           InsertCMD = new OracleCommand(InsertCommand, oraConn);
           InsertCMD.CommandType = CommandType.Text;
           InsertCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
           InsertCMD.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10, "codigo"));
           InsertCMD.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
           InsertCMD.Parameters.Add(new OracleParameter(":sequencia", OracleType.Number, 7, "sequencia"));
           InsertCMD.Parameters.Add(new OracleParameter(":data_inativo", OracleType.DateTime, 20, "data_inativo"));
           InsertCMD.Parameters.Add(new OracleParameter(":codigo_internacional", OracleType.VarChar, 50, "codigo_internacional"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza", OracleType.VarChar, 20, "dureza"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_c_minima", OracleType.Number, 15, "aq_c_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_c_maxima", OracleType.Number, 15, "aq_c_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_mn_minima", OracleType.Number, 15, "aq_mn_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_mn_maxima", OracleType.Number, 15, "aq_mn_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_si_minima", OracleType.Number, 15, "aq_si_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_si_maxima", OracleType.Number, 15, "aq_si_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_p_minima", OracleType.Number, 15, "aq_p_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_p_maxima", OracleType.Number, 15, "aq_p_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_s_minima", OracleType.Number, 15, "aq_s_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_s_maxima", OracleType.Number, 15, "aq_s_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_cr_minima", OracleType.Number, 15, "aq_cr_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_cr_maxima", OracleType.Number, 15, "aq_cr_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_ni_minima", OracleType.Number, 15, "aq_ni_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_ni_maxima", OracleType.Number, 15, "aq_ni_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_mo_minima", OracleType.Number, 15, "aq_mo_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_mo_maxima", OracleType.Number, 15, "aq_mo_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_v_minima", OracleType.Number, 15, "aq_v_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":aq_v_maxima", OracleType.Number, 15, "aq_v_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_01_minima", OracleType.Number, 15, "dureza_01_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_01_maxima", OracleType.Number, 15, "dureza_01_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_02_minima", OracleType.Number, 15, "dureza_02_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_02_maxima", OracleType.Number, 15, "dureza_02_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_03_minima", OracleType.Number, 15, "dureza_03_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_03_maxima", OracleType.Number, 15, "dureza_03_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_04_minima", OracleType.Number, 15, "dureza_04_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_04_maxima", OracleType.Number, 15, "dureza_04_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_05_minima", OracleType.Number, 15, "dureza_05_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_05_maxima", OracleType.Number, 15, "dureza_05_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_06_minima", OracleType.Number, 15, "dureza_06_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_06_maxima", OracleType.Number, 15, "dureza_06_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_07_minima", OracleType.Number, 15, "dureza_07_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_07_maxima", OracleType.Number, 15, "dureza_07_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_08_minima", OracleType.Number, 15, "dureza_08_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_08_maxima", OracleType.Number, 15, "dureza_08_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_09_minima", OracleType.Number, 15, "dureza_09_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_09_maxima", OracleType.Number, 15, "dureza_09_maxima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_10_minima", OracleType.Number, 15, "dureza_10_minima"));
           InsertCMD.Parameters.Add(new OracleParameter(":dureza_10_maxima", OracleType.Number, 15, "dureza_10_maxima"));

           // Deletes one material type by company and case-insensitive codigo, the same key rule
           // the update and select use.
           string DeleteCommand = "DELETE from enge_material_tipo "+
                              " where empresa = :empresa "+
                              " and upper(codigo) = upper(:codigo) ";

           OracleCommand DeleteCMD = null;
           DeleteCMD = new OracleCommand(DeleteCommand, oraConn);
           DeleteCMD.CommandType = CommandType.Text;
           DeleteCMD.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
           // The delete parameters are bound to the key columns only, so the delete needs just
           // empresa and codigo from the removed row.
           DeleteCMD.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10, "codigo"));

           // The field again ends up holding this adapter, replacing the colour or format adapter
           // from any earlier call.
           adapter = new OracleDataAdapter();
           adapter.SelectCommand = SelectCMD;
           adapter.UpdateCommand = UpdateCMD;
           adapter.DeleteCommand = DeleteCMD;
           adapter.InsertCommand = InsertCMD;

           // The returned adapter is ready for Fill once the caller has set :empresa and :codigo
           // on its SelectCommand.
           return adapter;

       }

    }
}
