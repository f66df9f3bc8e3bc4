/*
 * Runs SQL for one connection string. Each call opens its own connection, so calls share no
 * connection or transaction.
 */
using System;
using System.Data;
using System.Data.OracleClient;

namespace ClasseBelvebex
{
    /// <summary>
    /// Runs SQL on the connection string it was given (the one ClasseBelvebex.ConexaoString
    /// builds): readers that close their connection when they are closed, statements that report
    /// success, and single values.
    /// </summary>
    public class BancoDados
    {
        private readonly string _connectionString;

        public BancoDados(string connectionString)
        {
            _connectionString = connectionString;
        }

        public OracleDataReader DataReader(string sql)
        {
            return ExecuteReader(sql, CommandType.Text);
        }

        public OracleDataReader ExecuteReader(string sql, CommandType commandType)
        {
            OracleConnection conn = new OracleConnection(_connectionString);
            OracleCommand cmd = new OracleCommand(sql, conn) { CommandType = commandType };
            conn.Open();
            try
            {
                // CloseConnection hands the open connection to the reader: closing the reader
                // closes it, and a reader that is never closed leaves it open.
                return cmd.ExecuteReader(CommandBehavior.CloseConnection);
            }
            catch
            {
                // If ExecuteReader fails, no reader owns the connection yet, so it is closed here
                // before the exception is rethrown.
                conn.Close();
                throw;
            }
        }

        public bool ExecuteNonQuerry(string sql)
        {
            using (OracleConnection conn = new OracleConnection(_connectionString))
            using (OracleCommand cmd = new OracleCommand(sql, conn))
            {
                try
                {
                    conn.Open();
                    cmd.ExecuteNonQuery();
                    return true;
                }
                catch (Exception)
                {
                    // Any failure, whether opening or executing, becomes false and its exception
                    // is dropped; the using blocks still dispose both objects.
                    return false;
                }
            }
        }

        public object RetornoSelect(string sql)
        {
            using (OracleConnection conn = new OracleConnection(_connectionString))
            using (OracleCommand cmd = new OracleCommand(sql, conn))
            {
                conn.Open();
                // No row gives "" instead of null, while a null column value comes back as DBNull.
                return cmd.ExecuteScalar() ?? "";
            }
        }

        public decimal RetornaNumero(string sql)
        {
            object valor = RetornoSelect(sql);
            // DBNull and "" both give 0m; otherwise the value is converted, e.g. a count of 3
            // gives 3m.
            return valor is DBNull || valor.ToString().Length == 0 ? 0m : Convert.ToDecimal(valor);
        }
    }
}
