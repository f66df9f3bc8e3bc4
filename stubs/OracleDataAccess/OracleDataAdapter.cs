// Stand-in for ODP.NET's Oracle.DataAccess.Client.OracleDataAdapter: fills a table through the
// System.Data.OracleClient stand-in's adapter.
using System.Data;

namespace Oracle.DataAccess.Client
{
    public sealed class OracleDataAdapter
    {
        private readonly OracleCommand selectCommand;

        public OracleDataAdapter(OracleCommand selectCommand)
        {
            this.selectCommand = selectCommand;
        }

        public int Fill(DataTable dataTable) => new System.Data.OracleClient.OracleDataAdapter(selectCommand.Inner).Fill(dataTable);
    }
}
