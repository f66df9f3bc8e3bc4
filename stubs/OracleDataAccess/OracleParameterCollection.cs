// Stand-in for ODP.NET's Oracle.DataAccess.Client.OracleParameterCollection: each value is bound
// to its :name placeholder by the System.Data.OracleClient stand-in.
namespace Oracle.DataAccess.Client
{
    public sealed class OracleParameterCollection
    {
        private readonly System.Data.OracleClient.OracleParameterCollection inner;

        internal OracleParameterCollection(System.Data.OracleClient.OracleParameterCollection inner)
        {
            this.inner = inner;
        }

        public void Add(string name, object value) => inner.AddWithValue(name, value);
    }
}
