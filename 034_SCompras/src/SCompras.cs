/*
 * Builds an Oracle data adapter that reads and writes the links between products and suppliers.
 * The select joins admm_produto_fornecedor to cpag_fornecedor. The update, insert and delete
 * commands bind to columns of the table it fills. The supplier as loaded travels in a
 * fornecedor_old column, which update and delete use as the key, so a row's supplier can be
 * changed. After each successful update or insert, the RowUpdated handler copies fornecedor into
 * fornecedor_old so later saves key on the stored value.
 */
using System.Linq;
using System.Data.SqlClient;
using System.Data;
using ClasseBelvebex;
using System.Data.OracleClient;

namespace SCompras
{
    public class SCompras
    {
        private ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Replaced by a new adapter on every call to ADMM_PRODUTO_FORNECEDOR, so it holds only the
        /// latest one.
        /// </summary>
        private OracleDataAdapter adapter = new OracleDataAdapter();

        public OracleDataAdapter ADMM_PRODUTO_FORNECEDOR(string Sessao)
        {
            string sql = "";
            // Sessao is set before ConexaoBanco is called, and all four commands share the
            // connection it returns.
            Classe.Sessao = Sessao;
            OracleConnection Conn = Classe.ConexaoBanco();

            // When :produto is null, every product of the company is returned; otherwise only that
            // product. The null and 0 columns only give the filled table those columns.
            // fornecedor_old starts equal to fornecedor.
            sql = "select a.empresa, a.produto, a.fornecedor fornecedor_old, a.login, "+
                  "       a.fornecedor, a.codigo_fabricante, "+ 
                  "       b.lote_minimo, b.dias_entrega, b.prazo_pagto, a.ultima_atualizacao, "+
                  "       null ultima_compra, null aviso, null nota_serie, 0 valor_ultima_compra " +
                  "  from admm_produto_fornecedor a, cpag_fornecedor b "+
                  " where ((:produto is null and a.empresa = :empresa) or (a.empresa = :empresa and a.produto = :produto)) "+
                  "   and a.fornecedor = b.codigo "+
                  " order by a.fornecedor";

            OracleCommand SelectCommand = null;
            
            //Inicializa Connection
            SelectCommand = new OracleCommand(sql, Conn);
            //Inicializa o Tipo do Comando
            SelectCommand.CommandType = CommandType.Text;
            //Cria os Parâmetros
            SelectCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10));
            SelectCommand.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20));

            // Keys on fornecedor_old rather than fornecedor, so a row whose supplier was edited
            // still finds its stored record; keyed on the new supplier it would match nothing.
            sql = "UPDATE admm_produto_fornecedor "+
                  "   set fornecedor = :fornecedor, " +
                  "       codigo_fabricante = :codigo_fabricante " +
                  " where empresa = :empresa " +
                  "   and produto = :produto " +
                  "   and fornecedor = :fornecedor_old ";

            OracleCommand UpdateCommand = null;
            //Inicializa Connection
            UpdateCommand = new OracleCommand(sql, Conn);
            //Inicializa o Tipo do Comando
            UpdateCommand.CommandType = CommandType.Text;
            //Cria os Parâmetros
            UpdateCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            UpdateCommand.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            UpdateCommand.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 7, "fornecedor"));
            UpdateCommand.Parameters.Add(new OracleParameter(":codigo_fabricante", OracleType.VarChar, 20, "codigo_fabricante"));
            UpdateCommand.Parameters.Add(new OracleParameter(":fornecedor_old", OracleType.Number, 7, "fornecedor_old"));

            // The data column is set by the database with sysdate. fornecedor_old is not written
            // here, so new rows get it from AtualizaFornecedorOld.
            sql = "INSERT INTO admm_produto_fornecedor " + 
                  " (empresa, produto, fornecedor, codigo_fabricante, data, login) " +
                  " VALUES (:empresa, :produto, :fornecedor, :codigo_fabricante, sysdate, :login) ";
            OracleCommand InsertCommand = null;
            //Inicializa Connection
            InsertCommand = new OracleCommand(sql, Conn);
            //Inicializa o Tipo do Comando
            InsertCommand.CommandType = CommandType.Text;
            //Cria os Parâmetros
            InsertCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            InsertCommand.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            InsertCommand.Parameters.Add(new OracleParameter(":fornecedor", OracleType.Number, 7, "fornecedor"));
            InsertCommand.Parameters.Add(new OracleParameter(":codigo_fabricante", OracleType.VarChar, 20, "codigo_fabricante"));
            InsertCommand.Parameters.Add(new OracleParameter(":login", OracleType.Number, 7, "login"));

            // Like the update, this matches the stored record through fornecedor_old.
            sql = "DELETE from admm_produto_fornecedor" +
                  " where empresa = :empresa " +
                  "   and produto = :produto " +
                  "   and fornecedor = :fornecedor_old ";
            OracleCommand DeleteCommand = null;
            //Inicializa Connection
            DeleteCommand = new OracleCommand(sql, Conn);
            //Inicializa o Tipo do Comando
            DeleteCommand.CommandType = CommandType.Text;
            //Cria os Parâmetros
            DeleteCommand.Parameters.Add(new OracleParameter(":empresa", OracleType.Number, 10, "empresa"));
            DeleteCommand.Parameters.Add(new OracleParameter(":produto", OracleType.VarChar, 20, "produto"));
            DeleteCommand.Parameters.Add(new OracleParameter(":fornecedor_old", OracleType.Number, 7, "fornecedor_old"));

            adapter = new OracleDataAdapter();

            adapter.SelectCommand = SelectCommand;
            adapter.UpdateCommand = UpdateCommand;
            adapter.DeleteCommand = DeleteCommand;
            adapter.InsertCommand = InsertCommand;
            adapter.RowUpdated += new OracleRowUpdatedEventHandler(AtualizaFornecedorOld);

            return adapter;

        }

        public SCompras()
        {
        }

        /// <summary>
        /// Example: a row is loaded with supplier 10 and edited to 20. The update matches
        /// fornecedor_old 10, then this sets fornecedor_old to 20, so a second edit to 30 matches
        /// the record now holding 20.
        /// </summary>
        private void AtualizaFornecedorOld(object sender, OracleRowUpdatedEventArgs e)
        {
            // Continue means the statement succeeded. Deletes are left out, since the deleted
            // row's values cannot be written.
            if (e.Status == UpdateStatus.Continue && e.Row != null &&
                (e.StatementType == StatementType.Update || e.StatementType == StatementType.Insert))
                e.Row["fornecedor_old"] = e.Row["fornecedor"];
        }
    }
}
