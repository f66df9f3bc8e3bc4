using System.ComponentModel;
using System.Data;
using Oracle.ManagedDataAccess.Client;

namespace _2339.DsGridMasterDetailTableAdapters
{
    /// <summary>
    /// What the grid's table adapters share: the connection (the settings' one until the form
    /// sets the session's) and a fill of a table from a query and its binds, in order.
    /// </summary>
    public abstract class TaConsulta : Component
    {
        private OracleConnection _connection;

        public bool ClearBeforeFill { get; set; } = true;

        internal OracleConnection Connection
        {
            get => _connection ?? (_connection = new OracleConnection(Properties.Settings.Default.ConnectionString));
            set => _connection = value;
        }

        protected int Fill(DataTable dataTable, string sql, params (string Nome, object Valor)[] binds)
        {
            var command = new OracleCommand(sql, Connection);
            foreach (var bind in binds)
                command.Parameters.Add(new OracleParameter(bind.Nome, bind.Valor));
            if (ClearBeforeFill)
                dataTable.Clear();
            return new OracleDataAdapter(command).Fill(dataTable);
        }
    }
}
