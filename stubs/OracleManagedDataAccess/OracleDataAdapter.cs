// Stand-in for Oracle.ManagedDataAccess.Client.OracleDataAdapter: fills tables through the
// commands of this stand-in.
using System.Data.Common;

namespace Oracle.ManagedDataAccess.Client
{
    /// <summary>
    /// Unlike the library, no constructor here takes SQL text with a connection or a connection
    /// string.
    /// </summary>
    public sealed class OracleDataAdapter : DbDataAdapter
    {
        public OracleDataAdapter() { }

        public OracleDataAdapter(OracleCommand selectCommand)
        {
            SelectCommand = selectCommand;
        }

        public new OracleCommand SelectCommand
        {
            get => (OracleCommand)base.SelectCommand;
            set => base.SelectCommand = value;
        }

        public new OracleCommand InsertCommand
        {
            get => (OracleCommand)base.InsertCommand;
            set => base.InsertCommand = value;
        }

        public new OracleCommand UpdateCommand
        {
            get => (OracleCommand)base.UpdateCommand;
            set => base.UpdateCommand = value;
        }

        public new OracleCommand DeleteCommand
        {
            get => (OracleCommand)base.DeleteCommand;
            set => base.DeleteCommand = value;
        }
    }
}
