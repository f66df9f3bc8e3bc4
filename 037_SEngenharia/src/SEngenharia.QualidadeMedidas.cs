/*
 * Builds one Oracle data adapter per lookup table, with select, update, insert and delete commands
 * that all run on a single connection. Each method first stores the caller's session on Classe and
 * then asks Classe for that connection. It then writes four parameterized SQL statements and links
 * the update, insert and delete parameters to DataTable columns by name. Finally it places the
 * commands in the shared adapter field and returns that field. Callers set the select parameters
 * before Fill and call Update with changed rows, and every call replaces the adapter the field
 * held before.
 */
using System.Data;
using System.Data.SqlClient;
using System.Data.OracleClient;
using ClasseBelvebex;
namespace SEngenharia
{
public partial class SEngenharia
{
/// <summary>
/// Returns an adapter for enge_op_situacao keyed by a numeric codigo. ENGE_MEDIDAS,
/// ENGE_PARADA_MOTIVO and ENGE_DEFEITO repeat this exact single-key shape on their own tables, so a
/// change here does not reach them.
/// </summary>
public OracleDataAdapter ENGE_OP_SITUACAO(string Sessao)
{
string strSql = "";
// Sessao is stored on Classe before ConexaoBanco is called, so the connection is requested with
// this session already in place; swapping these two lines changes which session that call sees.
Classe.Sessao = Sessao;
OracleCommand cmdSelect;
OracleCommand cmdUpdate;
OracleCommand cmdInsert;
OracleCommand cmdDelete;
// All four commands share this one connection. The method never opens it itself; the adapter's
// Fill and Update open it when it is closed and close it again when they finish.
OracleConnection myConnection = Classe.ConexaoBanco();
// A null :codigo makes the first test true and returns every row sorted by descricao, while a
// number keeps only matching rows. Example: null lists the whole table; 3 lists rows where codigo
// = 3.
strSql = "select " +
"codigo,descricao " +
"from enge_op_situacao " +
"where ((:codigo is null) or (codigo = :codigo)) " +
"order by descricao";
cmdSelect = null;
cmdSelect = new OracleCommand(strSql, myConnection);
cmdSelect.CommandType = CommandType.Text;
// This parameter has no source column, so the adapter never fills it and the caller sets its Value
// before Fill (DBNull.Value for all rows). One parameter serves both :codigo occurrences because
// System.Data.OracleClient binds parameters by name.
cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
// Only descricao is written. codigo locates the row and is read from the DataRow's current value,
// so the stored key is matched against what the row holds at Update time.
strSql = "UPDATE enge_op_situacao SET " +
"descricao = :descricao " +
"WHERE codigo = :codigo";
cmdUpdate = null;
cmdUpdate = new OracleCommand(strSql, myConnection);
cmdUpdate.CommandType = CommandType.Text;
// The fourth argument names the DataTable column, and Update copies each changed row's value of
// that column into the parameter. A renamed column has to be renamed in every command that maps
// it.
cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdUpdate.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
// codigo is inserted exactly as the row holds it, and nothing here generates it, so a new row must
// carry its code before Update.
strSql = "INSERT INTO enge_op_situacao (codigo,descricao) " +
"VALUES (:codigo,:descricao)";
cmdInsert = null;
cmdInsert = new OracleCommand(strSql, myConnection);
cmdInsert.CommandType = CommandType.Text;
cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdInsert.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
// The delete matches on codigo alone, so it removes every stored row with that code.
strSql = "DELETE FROM enge_op_situacao " +
"WHERE codigo = :codigo";
cmdDelete = null;
cmdDelete = new OracleCommand(strSql, myConnection);
cmdDelete.CommandType = CommandType.Text;
cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
// adapter is a field of the partial class, not a local. This assignment replaces any adapter an
// earlier call built, and the returned reference is that same object.
adapter = new OracleDataAdapter();
adapter.SelectCommand = cmdSelect;
adapter.UpdateCommand = cmdUpdate;
adapter.DeleteCommand = cmdDelete;
adapter.InsertCommand = cmdInsert;
return adapter;
}
/// <summary>
/// enge_tamanho has a text codigo of up to 10 characters. Every statement compares it through
/// upper(), which makes key matching case-insensitive.
/// </summary>
public OracleDataAdapter ENGE_TAMANHO(string Sessao)
{
string strSql = "";
Classe.Sessao = Sessao;
OracleCommand cmdSelect;
OracleCommand cmdUpdate;
OracleCommand cmdInsert;
OracleCommand cmdDelete;
OracleConnection myConnection = Classe.ConexaoBanco();
// Example: a row stored as 'GG' is found with :codigo 'gg' or 'Gg'. A null :codigo still lists
// every size, ordered by descricao.
strSql = "select " +
"codigo,descricao " +
"from enge_tamanho " +
"where ((:codigo is null) or (upper(codigo) = upper(:codigo))) " +
"order by descricao";
cmdSelect = null;
cmdSelect = new OracleCommand(strSql, myConnection);
cmdSelect.CommandType = CommandType.Text;
// Declared VarChar of size 10 to match the text key, not Number as in the other methods. The
// caller sets its Value before Fill.
cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10));
// Both sides of the WHERE go through upper(), so an edited row whose codigo differs only in case
// from the stored one still matches. If the table held two codes differing only by case, both
// would be changed.
strSql = "UPDATE enge_tamanho SET " +
"descricao = :descricao " +
"WHERE upper(codigo) = upper(:codigo)";
cmdUpdate = null;
cmdUpdate = new OracleCommand(strSql, myConnection);
cmdUpdate.CommandType = CommandType.Text;
cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10, "codigo"));
cmdUpdate.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
// The insert stores upper(:codigo), so 'p' is saved as 'P'. The INSERT returns nothing to the row,
// so the DataTable keeps 'p' until the next Fill.
strSql = "INSERT INTO enge_tamanho (codigo,descricao) " +
"VALUES (upper(:codigo),:descricao)";
cmdInsert = null;
cmdInsert = new OracleCommand(strSql, myConnection);
cmdInsert.CommandType = CommandType.Text;
cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10, "codigo"));
cmdInsert.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
// The delete uses the same case-folded match, so deleting 'gg' removes the stored 'GG'.
strSql = "DELETE FROM enge_tamanho " +
"WHERE upper(codigo) = upper(:codigo)";
cmdDelete = null;
cmdDelete = new OracleCommand(strSql, myConnection);
cmdDelete.CommandType = CommandType.Text;
cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.VarChar, 10, "codigo"));
// This overwrites the shared adapter field, so the adapter from any previous method call is no
// longer held there.
adapter = new OracleDataAdapter();
adapter.SelectCommand = cmdSelect;
adapter.UpdateCommand = cmdUpdate;
adapter.DeleteCommand = cmdDelete;
adapter.InsertCommand = cmdInsert;
return adapter;
}
/// <summary>
/// Same numeric single-key pattern, applied to enge_medidas. codigo is Number of size 10 and
/// descricao is VarChar of size 100 in every command.
/// </summary>
public OracleDataAdapter ENGE_MEDIDAS(string Sessao)
{
string strSql = "";
Classe.Sessao = Sessao;
OracleCommand cmdSelect;
OracleCommand cmdUpdate;
OracleCommand cmdInsert;
OracleCommand cmdDelete;
OracleConnection myConnection = Classe.ConexaoBanco();
// A null :codigo lists all measures ordered by descricao, and a value narrows the list to that
// code.
strSql = "select " +
"codigo,descricao " +
"from enge_medidas " +
"where ((:codigo is null) or (codigo = :codigo)) " +
"order by descricao";
cmdSelect = null;
cmdSelect = new OracleCommand(strSql, myConnection);
cmdSelect.CommandType = CommandType.Text;
cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
// The WHERE uses the row's current codigo, and the SET changes only descricao.
strSql = "UPDATE enge_medidas SET " +
"descricao = :descricao " +
"WHERE codigo = :codigo";
cmdUpdate = null;
cmdUpdate = new OracleCommand(strSql, myConnection);
cmdUpdate.CommandType = CommandType.Text;
cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdUpdate.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
strSql = "INSERT INTO enge_medidas (codigo,descricao) " +
"VALUES (:codigo,:descricao)";
cmdInsert = null;
cmdInsert = new OracleCommand(strSql, myConnection);
cmdInsert.CommandType = CommandType.Text;
cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdInsert.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
strSql = "DELETE FROM enge_medidas " +
"WHERE codigo = :codigo";
cmdDelete = null;
cmdDelete = new OracleCommand(strSql, myConnection);
cmdDelete.CommandType = CommandType.Text;
cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
// The field now points to this new adapter. A caller still holding an adapter from an earlier call
// keeps working with that older object.
adapter = new OracleDataAdapter();
adapter.SelectCommand = cmdSelect;
adapter.UpdateCommand = cmdUpdate;
adapter.DeleteCommand = cmdDelete;
adapter.InsertCommand = cmdInsert;
return adapter;
}
/// <summary>
/// Builds an adapter for enge_laudo_inspecao, which is keyed by empresa and codigo together.
/// Select, update and delete all filter on empresa as well as codigo.
/// </summary>
public OracleDataAdapter ENGE_LAUDO_INSPECAO(string Sessao)
{
string strSql = "";
Classe.Sessao = Sessao;
OracleCommand cmdSelect;
OracleCommand cmdUpdate;
OracleCommand cmdInsert;
OracleCommand cmdDelete;
OracleConnection myConnection = Classe.ConexaoBanco();
// empresa is required in both branches. With a null :codigo the query lists every row of that
// empresa; with a value it lists only that empresa's rows with that code. Example: empresa 1 with
// codigo null gives all of empresa 1, and empresa 1 with codigo 7 gives its code 7. A null empresa
// compares as unknown and returns no rows.
strSql = "select " +
"empresa,codigo,descricao " +
"from enge_laudo_inspecao " +
"where ((:codigo is null and empresa = :empresa) or " +
"(empresa = :empresa and codigo = :codigo)) " +
"order by descricao";
cmdSelect = null;
cmdSelect = new OracleCommand(strSql, myConnection);
cmdSelect.CommandType = CommandType.Text;
// Neither select parameter has a source column, so the caller must set both :empresa and :codigo
// before Fill. Each one is bound by name to both of its occurrences in the query.
cmdSelect.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
// Only descricao changes. empresa and codigo together locate the row and come from its current
// values.
strSql = "UPDATE enge_laudo_inspecao SET " +
"descricao = :descricao " +
"WHERE empresa = :empresa " +
"AND codigo = :codigo";
cmdUpdate = null;
cmdUpdate = new OracleCommand(strSql, myConnection);
cmdUpdate.CommandType = CommandType.Text;
cmdUpdate.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdUpdate.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
strSql = "INSERT INTO enge_laudo_inspecao (empresa,codigo,descricao) " +
"VALUES (:empresa,:codigo,:descricao)";
cmdInsert = null;
cmdInsert = new OracleCommand(strSql, myConnection);
cmdInsert.CommandType = CommandType.Text;
cmdInsert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdInsert.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
// The delete needs both keys, so removing codigo 7 of empresa 1 leaves codigo 7 of empresa 2 in
// place.
strSql = "DELETE FROM enge_laudo_inspecao " +
"WHERE empresa = :empresa " +
"AND codigo = :codigo";
cmdDelete = null;
cmdDelete = new OracleCommand(strSql, myConnection);
cmdDelete.CommandType = CommandType.Text;
cmdDelete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
// Replaces the shared adapter field with this adapter for the two-key table.
adapter = new OracleDataAdapter();
adapter.SelectCommand = cmdSelect;
adapter.UpdateCommand = cmdUpdate;
adapter.DeleteCommand = cmdDelete;
adapter.InsertCommand = cmdInsert;
return adapter;
}
/// <summary>
/// Same empresa-plus-codigo pattern as ENGE_LAUDO_INSPECAO, plus a numeric marca_associada column
/// that is read, updated and inserted.
/// </summary>
public OracleDataAdapter ENGE_PRODUTO_MARCA(string Sessao)
{
string strSql = "";
Classe.Sessao = Sessao;
OracleCommand cmdSelect;
OracleCommand cmdUpdate;
OracleCommand cmdInsert;
OracleCommand cmdDelete;
OracleConnection myConnection = Classe.ConexaoBanco();
// marca_associada is returned with each row so the filled DataTable has the column that the update
// and insert parameters map to. Without it in the select, those parameters would have no column to
// read from.
strSql = "select " +
"empresa,codigo,descricao,marca_associada " +
"from enge_produto_marca " +
"where ((:codigo is null and empresa = :empresa) or " +
"(empresa = :empresa and codigo = :codigo)) " +
"order by descricao";
cmdSelect = null;
cmdSelect = new OracleCommand(strSql, myConnection);
cmdSelect.CommandType = CommandType.Text;
cmdSelect.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
// Both descricao and marca_associada are rewritten on every update, so the row's current values of
// both columns are sent even if only one changed.
strSql = "UPDATE enge_produto_marca SET " +
"descricao = :descricao, " +
"marca_associada = :marca_associada " +
"WHERE empresa = :empresa " +
"AND codigo = :codigo";
cmdUpdate = null;
cmdUpdate = new OracleCommand(strSql, myConnection);
cmdUpdate.CommandType = CommandType.Text;
cmdUpdate.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdUpdate.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
// Declared as Number of size 10, the same as the key columns.
cmdUpdate.Parameters.Add(new OracleParameter(":marca_associada", OracleType.Number, 10, "marca_associada"));
// The column list and the VALUES list are in the same order here. Binding is by name, so the order
// of the Parameters.Add calls is not tied to that order.
strSql = "INSERT INTO enge_produto_marca (empresa,codigo,descricao,marca_associada) " +
"VALUES (:empresa,:codigo,:descricao,:marca_associada)";
cmdInsert = null;
cmdInsert = new OracleCommand(strSql, myConnection);
cmdInsert.CommandType = CommandType.Text;
cmdInsert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdInsert.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
cmdInsert.Parameters.Add(new OracleParameter(":marca_associada", OracleType.Number, 10, "marca_associada"));
strSql = "DELETE FROM enge_produto_marca " +
"WHERE empresa = :empresa " +
"AND codigo = :codigo";
cmdDelete = null;
cmdDelete = new OracleCommand(strSql, myConnection);
cmdDelete.CommandType = CommandType.Text;
cmdDelete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
adapter = new OracleDataAdapter();
adapter.SelectCommand = cmdSelect;
adapter.UpdateCommand = cmdUpdate;
adapter.DeleteCommand = cmdDelete;
adapter.InsertCommand = cmdInsert;
return adapter;
}
/// <summary>
/// Single numeric-key adapter for enge_parada_motivo, with the same shape as ENGE_OP_SITUACAO.
/// </summary>
public OracleDataAdapter ENGE_PARADA_MOTIVO(string Sessao)
{
string strSql = "";
Classe.Sessao = Sessao;
OracleCommand cmdSelect;
OracleCommand cmdUpdate;
OracleCommand cmdInsert;
OracleCommand cmdDelete;
OracleConnection myConnection = Classe.ConexaoBanco();
// A null :codigo returns every stop reason sorted by descricao, and a number returns that code
// only.
strSql = "select " +
"codigo,descricao " +
"from enge_parada_motivo " +
"where ((:codigo is null) or (codigo = :codigo)) " +
"order by descricao";
cmdSelect = null;
cmdSelect = new OracleCommand(strSql, myConnection);
cmdSelect.CommandType = CommandType.Text;
cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
strSql = "UPDATE enge_parada_motivo SET " +
"descricao = :descricao " +
"WHERE codigo = :codigo";
cmdUpdate = null;
cmdUpdate = new OracleCommand(strSql, myConnection);
cmdUpdate.CommandType = CommandType.Text;
cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdUpdate.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
strSql = "INSERT INTO enge_parada_motivo (codigo,descricao) " +
"VALUES (:codigo,:descricao)";
cmdInsert = null;
cmdInsert = new OracleCommand(strSql, myConnection);
cmdInsert.CommandType = CommandType.Text;
cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdInsert.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
// The delete matches codigo alone, taking the code from the deleted DataRow through the
// source-column mapping.
strSql = "DELETE FROM enge_parada_motivo " +
"WHERE codigo = :codigo";
cmdDelete = null;
cmdDelete = new OracleCommand(strSql, myConnection);
cmdDelete.CommandType = CommandType.Text;
cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
adapter = new OracleDataAdapter();
adapter.SelectCommand = cmdSelect;
adapter.UpdateCommand = cmdUpdate;
adapter.DeleteCommand = cmdDelete;
adapter.InsertCommand = cmdInsert;
return adapter;
}
/// <summary>
/// Single numeric-key adapter for enge_defeito, with the same shape as ENGE_OP_SITUACAO.
/// </summary>
public OracleDataAdapter ENGE_DEFEITO(string Sessao)
{
string strSql = "";
Classe.Sessao = Sessao;
OracleCommand cmdSelect;
OracleCommand cmdUpdate;
OracleCommand cmdInsert;
OracleCommand cmdDelete;
OracleConnection myConnection = Classe.ConexaoBanco();
// A null :codigo lists every defect ordered by descricao, and a value filters to that code.
strSql = "select " +
"codigo,descricao " +
"from enge_defeito " +
"where ((:codigo is null) or (codigo = :codigo)) " +
"order by descricao";
cmdSelect = null;
cmdSelect = new OracleCommand(strSql, myConnection);
cmdSelect.CommandType = CommandType.Text;
cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
strSql = "UPDATE enge_defeito SET " +
"descricao = :descricao " +
"WHERE codigo = :codigo";
cmdUpdate = null;
cmdUpdate = new OracleCommand(strSql, myConnection);
cmdUpdate.CommandType = CommandType.Text;
cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdUpdate.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
strSql = "INSERT INTO enge_defeito (codigo,descricao) " +
"VALUES (:codigo,:descricao)";
cmdInsert = null;
cmdInsert = new OracleCommand(strSql, myConnection);
cmdInsert.CommandType = CommandType.Text;
cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdInsert.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
// Removes rows by codigo only; no other column takes part in the match.
strSql = "DELETE FROM enge_defeito " +
"WHERE codigo = :codigo";
cmdDelete = null;
cmdDelete = new OracleCommand(strSql, myConnection);
cmdDelete.CommandType = CommandType.Text;
cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
adapter = new OracleDataAdapter();
adapter.SelectCommand = cmdSelect;
adapter.UpdateCommand = cmdUpdate;
adapter.DeleteCommand = cmdDelete;
adapter.InsertCommand = cmdInsert;
return adapter;
}
/// <summary>
/// Two-key adapter for enge_solucao, identical in shape to ENGE_LAUDO_INSPECAO: empresa and codigo
/// locate rows, and only descricao is updated.
/// </summary>
public OracleDataAdapter ENGE_SOLUCAO(string Sessao)
{
string strSql = "";
Classe.Sessao = Sessao;
OracleCommand cmdSelect;
OracleCommand cmdUpdate;
OracleCommand cmdInsert;
OracleCommand cmdDelete;
OracleConnection myConnection = Classe.ConexaoBanco();
// empresa is always compared, and :codigo optionally narrows the result. Example: empresa 2 with
// codigo null returns all of empresa 2's rows, sorted by descricao.
strSql = "select " +
"empresa,codigo,descricao " +
"from enge_solucao " +
"where ((:codigo is null and empresa = :empresa) or " +
"(empresa = :empresa and codigo = :codigo)) " +
"order by descricao";
cmdSelect = null;
cmdSelect = new OracleCommand(strSql, myConnection);
cmdSelect.CommandType = CommandType.Text;
cmdSelect.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
strSql = "UPDATE enge_solucao SET " +
"descricao = :descricao " +
"WHERE empresa = :empresa " +
"AND codigo = :codigo";
cmdUpdate = null;
cmdUpdate = new OracleCommand(strSql, myConnection);
cmdUpdate.CommandType = CommandType.Text;
cmdUpdate.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdUpdate.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
strSql = "INSERT INTO enge_solucao (empresa,codigo,descricao) " +
"VALUES (:empresa,:codigo,:descricao)";
cmdInsert = null;
cmdInsert = new OracleCommand(strSql, myConnection);
cmdInsert.CommandType = CommandType.Text;
cmdInsert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdInsert.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
// Both keys are needed, so rows of other empresas with the same codigo remain.
strSql = "DELETE FROM enge_solucao " +
"WHERE empresa = :empresa " +
"AND codigo = :codigo";
cmdDelete = null;
cmdDelete = new OracleCommand(strSql, myConnection);
cmdDelete.CommandType = CommandType.Text;
cmdDelete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
adapter = new OracleDataAdapter();
adapter.SelectCommand = cmdSelect;
adapter.UpdateCommand = cmdUpdate;
adapter.DeleteCommand = cmdDelete;
adapter.InsertCommand = cmdInsert;
return adapter;
}
/// <summary>
/// Two-key adapter for enge_acao_preventiva, in the same empresa-plus-codigo shape as ENGE_SOLUCAO.
/// </summary>
public OracleDataAdapter ENGE_ACAO_PREVENTIVA(string Sessao)
{
string strSql = "";
Classe.Sessao = Sessao;
OracleCommand cmdSelect;
OracleCommand cmdUpdate;
OracleCommand cmdInsert;
OracleCommand cmdDelete;
OracleConnection myConnection = Classe.ConexaoBanco();
// With a null :codigo the query lists every preventive action of :empresa; a null :empresa matches
// nothing in either branch.
strSql = "select " +
"empresa,codigo,descricao " +
"from enge_acao_preventiva " +
"where ((:codigo is null and empresa = :empresa) or " +
"(empresa = :empresa and codigo = :codigo)) " +
"order by descricao";
cmdSelect = null;
cmdSelect = new OracleCommand(strSql, myConnection);
cmdSelect.CommandType = CommandType.Text;
cmdSelect.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
// descricao is the only column written, and the row is found by its current empresa and codigo.
strSql = "UPDATE enge_acao_preventiva SET " +
"descricao = :descricao " +
"WHERE empresa = :empresa " +
"AND codigo = :codigo";
cmdUpdate = null;
cmdUpdate = new OracleCommand(strSql, myConnection);
cmdUpdate.CommandType = CommandType.Text;
cmdUpdate.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdUpdate.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
strSql = "INSERT INTO enge_acao_preventiva (empresa,codigo,descricao) " +
"VALUES (:empresa,:codigo,:descricao)";
cmdInsert = null;
cmdInsert = new OracleCommand(strSql, myConnection);
cmdInsert.CommandType = CommandType.Text;
cmdInsert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdInsert.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
strSql = "DELETE FROM enge_acao_preventiva " +
"WHERE empresa = :empresa " +
"AND codigo = :codigo";
cmdDelete = null;
cmdDelete = new OracleCommand(strSql, myConnection);
cmdDelete.CommandType = CommandType.Text;
cmdDelete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
adapter = new OracleDataAdapter();
adapter.SelectCommand = cmdSelect;
adapter.UpdateCommand = cmdUpdate;
adapter.DeleteCommand = cmdDelete;
adapter.InsertCommand = cmdInsert;
return adapter;
}
/// <summary>
/// Two-key adapter for enge_disposicao that also carries controle, a numeric column read, updated
/// and inserted alongside descricao.
/// </summary>
public OracleDataAdapter ENGE_DISPOSICAO(string Sessao)
{
string strSql = "";
Classe.Sessao = Sessao;
OracleCommand cmdSelect;
OracleCommand cmdUpdate;
OracleCommand cmdInsert;
OracleCommand cmdDelete;
OracleConnection myConnection = Classe.ConexaoBanco();
// controle appears between codigo and descricao in the select list. That order only sets the
// DataTable's column order, because parameters find their columns by name.
strSql = "select " +
"empresa,codigo,controle,descricao " +
"from enge_disposicao " +
"where ((:codigo is null and empresa = :empresa) or " +
"(empresa = :empresa and codigo = :codigo)) " +
"order by descricao";
cmdSelect = null;
cmdSelect = new OracleCommand(strSql, myConnection);
cmdSelect.CommandType = CommandType.Text;
cmdSelect.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
// The SET list names descricao before controle, while the parameters are added keys first; by-name
// binding keeps each value on its own placeholder.
strSql = "UPDATE enge_disposicao SET " +
"descricao = :descricao, " +
"controle = :controle " +
"WHERE empresa = :empresa " +
"AND codigo = :codigo";
cmdUpdate = null;
cmdUpdate = new OracleCommand(strSql, myConnection);
cmdUpdate.CommandType = CommandType.Text;
cmdUpdate.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdUpdate.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
// controle is declared with size 2, while the other numeric parameters use size 10.
cmdUpdate.Parameters.Add(new OracleParameter(":controle", OracleType.Number, 2, "controle"));
strSql = "INSERT INTO enge_disposicao (empresa,codigo,descricao,controle) " +
"VALUES (:empresa,:codigo,:descricao,:controle)";
cmdInsert = null;
cmdInsert = new OracleCommand(strSql, myConnection);
cmdInsert.CommandType = CommandType.Text;
cmdInsert.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdInsert.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 100, "descricao"));
cmdInsert.Parameters.Add(new OracleParameter(":controle", OracleType.Number, 2, "controle"));
// The delete ignores controle and descricao and matches on empresa and codigo only.
strSql = "DELETE FROM enge_disposicao " +
"WHERE empresa = :empresa " +
"AND codigo = :codigo";
cmdDelete = null;
cmdDelete = new OracleCommand(strSql, myConnection);
cmdDelete.CommandType = CommandType.Text;
cmdDelete.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
adapter = new OracleDataAdapter();
adapter.SelectCommand = cmdSelect;
adapter.UpdateCommand = cmdUpdate;
adapter.DeleteCommand = cmdDelete;
adapter.InsertCommand = cmdInsert;
return adapter;
}
/// <summary>
/// Single numeric-key adapter for enge_desenhista. Its text column is nome instead of descricao,
/// and it adds a one-character ativo column.
/// </summary>
public OracleDataAdapter ENGE_DESENHISTA(string Sessao)
{
string strSql = "";
Classe.Sessao = Sessao;
OracleCommand cmdSelect;
OracleCommand cmdUpdate;
OracleCommand cmdInsert;
OracleCommand cmdDelete;
OracleConnection myConnection = Classe.ConexaoBanco();
// Rows are sorted by nome rather than descricao. A null :codigo lists every entry, and a value
// returns that code.
strSql = "select " +
"codigo,ativo,nome " +
"from enge_desenhista " +
"where ((:codigo is null) or (codigo = :codigo)) " +
"order by nome";
cmdSelect = null;
cmdSelect = new OracleCommand(strSql, myConnection);
cmdSelect.CommandType = CommandType.Text;
cmdSelect.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
// Both nome and ativo are written on every update, taking the row's current values.
strSql = "UPDATE enge_desenhista SET " +
"nome = :nome, " +
"ativo = :ativo " +
"WHERE codigo = :codigo";
cmdUpdate = null;
cmdUpdate = new OracleCommand(strSql, myConnection);
cmdUpdate.CommandType = CommandType.Text;
cmdUpdate.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdUpdate.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
// ativo is VarChar of size 1, so each row carries a single character there.
cmdUpdate.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));
strSql = "INSERT INTO enge_desenhista (codigo,nome,ativo) " +
"VALUES (:codigo,:nome,:ativo)";
cmdInsert = null;
cmdInsert = new OracleCommand(strSql, myConnection);
cmdInsert.CommandType = CommandType.Text;
cmdInsert.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
cmdInsert.Parameters.Add(new OracleParameter(":nome", OracleType.VarChar, 100, "nome"));
cmdInsert.Parameters.Add(new OracleParameter(":ativo", OracleType.VarChar, 1, "ativo"));
strSql = "DELETE FROM enge_desenhista " +
"WHERE codigo = :codigo";
cmdDelete = null;
cmdDelete = new OracleCommand(strSql, myConnection);
cmdDelete.CommandType = CommandType.Text;
cmdDelete.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
// The last method likewise replaces the shared adapter field and returns it.
adapter = new OracleDataAdapter();
adapter.SelectCommand = cmdSelect;
adapter.UpdateCommand = cmdUpdate;
adapter.DeleteCommand = cmdDelete;
adapter.InsertCommand = cmdInsert;
return adapter;
}
}
}
