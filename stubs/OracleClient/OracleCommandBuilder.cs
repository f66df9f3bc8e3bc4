// Stand-in for System.Data.OracleClient.OracleCommandBuilder: the framework's DbCommandBuilder
// writing ":pN" binds, which the stand-in's command runs on MariaDB.
using System.Data.Common;

namespace System.Data.OracleClient
{
    public sealed class OracleCommandBuilder : DbCommandBuilder
    {
        public OracleCommandBuilder() { }

        public OracleCommandBuilder(OracleDataAdapter adapter)
        {
            DataAdapter = adapter;
        }

        public new OracleDataAdapter DataAdapter
        {
            get => (OracleDataAdapter)base.DataAdapter;
            set => base.DataAdapter = value;
        }

        public new OracleCommand GetInsertCommand() => (OracleCommand)base.GetInsertCommand();

        public new OracleCommand GetUpdateCommand() => (OracleCommand)base.GetUpdateCommand();

        public new OracleCommand GetDeleteCommand() => (OracleCommand)base.GetDeleteCommand();

        /// <summary>
        /// Maps only decimal, DateTime and byte[] columns to Number, DateTime and Blob, and every
        /// other type to VarChar, whereas the Oracle client sets each parameter's type from the
        /// column's provider type.
        /// </summary>
        protected override void ApplyParameterInfo(DbParameter parameter, DataRow row, StatementType statementType, bool whereClause)
        {
            if (row["DataType"] is Type type)
                ((OracleParameter)parameter).OracleType = type == typeof(decimal) ? OracleType.Number
                    : type == typeof(DateTime) ? OracleType.DateTime
                    : type == typeof(byte[]) ? OracleType.Blob : OracleType.VarChar;
        }

        protected override string GetParameterName(int parameterOrdinal) => "p" + parameterOrdinal;

        protected override string GetParameterName(string parameterName) => parameterName;

        protected override string GetParameterPlaceholder(int parameterOrdinal) => ":p" + parameterOrdinal;

        private void RowUpdatingHandler(object sender, OracleRowUpdatingEventArgs e) => base.RowUpdatingHandler(e);

        protected override void SetRowUpdatingHandler(DbDataAdapter adapter)
        {
            var oracle = (OracleDataAdapter)adapter;
            if (oracle == base.DataAdapter)
                oracle.RowUpdating -= RowUpdatingHandler;
            else
                oracle.RowUpdating += RowUpdatingHandler;
        }
    }
}
