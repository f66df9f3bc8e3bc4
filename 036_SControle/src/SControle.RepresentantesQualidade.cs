/*
 * Builds Oracle data adapters for two tables, coml_repres_regiao and admm_qualidade_iso, each with
 * select, update, insert and delete commands on one connection from Classe.ConexaoBanco. Each
 * method first stores the given session in Classe.Sessao, then builds the commands, assigns the
 * new adapter to the class's adapter member and returns it, so each call replaces the adapter left
 * there by the previous one. A caller sets the select parameter before Fill and later calls
 * Update, which takes the write parameters' values from the same-named DataRow columns through
 * SourceColumn.
 */
using System.Data;
using System.Data.OracleClient;
using System.Data.OleDb;

namespace SControle
{
    public partial class SControle
    {


        public OracleDataAdapter COML_REPRES_REGIAO(string Sessao)
        {
            string comando;
            Classe.Sessao = Sessao;
            OracleCommand Leitura, Atualiza, Inseri, Apagar;
            OracleConnection myOracleConnection;

            myOracleConnection = Classe.ConexaoBanco();
            comando = "";
            comando += "select a.repres, a.regiao ";
            comando += " from coml_repres_regiao a ";
            // A null :repres returns every row, while a value such as 5 returns only rows with
            // repres 5; the one :repres parameter fills both places in the condition.
            comando += " where ((:repres is null) or a.repres = :repres) ";
            comando += " order by a.repres ";

            Leitura = null;
            Leitura = new OracleCommand(comando, myOracleConnection);
            Leitura.CommandType = CommandType.Text;
            // This parameter has no SourceColumn, so the caller must set its Value before Fill;
            // DBNull.Value lists all rows.
            Leitura.Parameters.Add(new OracleParameter(":repres", OracleType.Number, 10));
            comando = "";
            comando += "update coml_repres_regiao ";
            comando += " set regiao = :regiao ";
            comando += " where repres = :repres ";

            Atualiza = null;
            Atualiza = new OracleCommand(comando, myOracleConnection);
            Atualiza.CommandType = CommandType.Text;
            // SourceColumn "repres" makes Update read this value from each changed DataRow, and
            // the WHERE clause uses it to pick the database row to change.
            Atualiza.Parameters.Add(new OracleParameter(":repres", OracleType.Number, 10, "repres"));
            Atualiza.Parameters.Add(new OracleParameter(":regiao", OracleType.VarChar, 10, "regiao"));
            comando = "";
            comando += "INSERT INTO coml_repres_regiao ";
            comando += " (repres, regiao) ";
            comando += " VALUES (:repres, :regiao) ";

            Inseri = null;
            Inseri = new OracleCommand(comando, myOracleConnection);
            Inseri.CommandType = CommandType.Text;
            Inseri.Parameters.Add(new OracleParameter(":repres", OracleType.Number, 10, "repres"));
            Inseri.Parameters.Add(new OracleParameter(":regiao", OracleType.VarChar, 10, "regiao"));
            comando = "";
            comando += "DELETE from coml_repres_regiao ";
            comando += " WHERE repres = :repres ";
            // The delete matches on repres alone, so every database row with that repres is
            // removed.
            Apagar = null;
            Apagar = new OracleCommand(comando, myOracleConnection);
            Apagar.CommandType = CommandType.Text;
            Apagar.Parameters.Add(new OracleParameter(":repres", OracleType.Number, 10, "repres"));
            // Only the select command has a filter parameter; the other three commands run during
            // Update, once for each DataRow in the matching state.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Leitura;
            adapter.UpdateCommand = Atualiza;
            adapter.DeleteCommand = Apagar;
            adapter.InsertCommand = Inseri;
            return adapter;
        }

        public OracleDataAdapter ADMM_QUALIDADE_ISO(string Sessao)
        {
            string comando;
            Classe.Sessao = Sessao;
            OracleCommand Leitura, Atualiza, Inseri, Apagar;
            OracleConnection myOracleConnection;

            myOracleConnection = Classe.ConexaoBanco();
            comando = "";
            comando += "select codigo,";
            comando += " tipo,";
            comando += " descricao,";
            comando += " peso ";
            comando += " from admm_qualidade_iso ";
            // Same optional filter as above: a null :codigo returns the whole table and a value
            // returns only that codigo.
            comando += " where ((:codigo is null) or codigo = :codigo) ";
            // Rows come back grouped by tipo and then sorted by descricao, not by codigo.
            comando += " order by tipo,";
            comando += " descricao ";

            Leitura = null;
            Leitura = new OracleCommand(comando, myOracleConnection);
            Leitura.CommandType = CommandType.Text;
            Leitura.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10));
            comando = "";
            comando += "update admm_qualidade_iso ";
            comando += " set descricao = :descricao, ";
            comando += " tipo = :tipo, ";
            comando += " peso = :peso ";
            comando += " where codigo = :codigo ";

            Atualiza = null;
            Atualiza = new OracleCommand(comando, myOracleConnection);
            Atualiza.CommandType = CommandType.Text;
            Atualiza.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            // The sizes limit the bound values: tipo is a number of up to 2 digits, descricao up
            // to 30 characters and peso up to 3 digits.
            Atualiza.Parameters.Add(new OracleParameter(":tipo", OracleType.Number, 2, "tipo"));
            Atualiza.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 30, "descricao"));
            Atualiza.Parameters.Add(new OracleParameter(":peso", OracleType.Number, 3, "peso"));
            comando = "";
            comando += "INSERT INTO admm_qualidade_iso ";
            comando += " (codigo, tipo, descricao, peso) ";
            // codigo is inserted from the row itself, so each new DataRow must carry its codigo
            // before Update.
            comando += " VALUES (:codigo, :tipo, :descricao, :peso)";

            Inseri = null;
            Inseri = new OracleCommand(comando, myOracleConnection);
            Inseri.CommandType = CommandType.Text;
            Inseri.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            Inseri.Parameters.Add(new OracleParameter(":tipo", OracleType.Number, 2, "tipo"));
            Inseri.Parameters.Add(new OracleParameter(":descricao", OracleType.VarChar, 30, "descricao"));
            Inseri.Parameters.Add(new OracleParameter(":peso", OracleType.Number, 3, "peso"));
            comando = "";
            comando += "DELETE from admm_qualidade_iso ";
            comando += " WHERE codigo = :codigo ";
            Apagar = null;
            Apagar = new OracleCommand(comando, myOracleConnection);
            Apagar.CommandType = CommandType.Text;
            Apagar.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
            // The returned adapter shares its connection with all four commands.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = Leitura;
            adapter.UpdateCommand = Atualiza;
            adapter.DeleteCommand = Apagar;
            adapter.InsertCommand = Inseri;
            return adapter;
        }
    }
}
