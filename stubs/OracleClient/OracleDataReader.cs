// Stand-in for System.Data.OracleClient.OracleDataReader over a MySqlConnector reader. Numbers come
// back as decimal and type names as Oracle's (NUMBER, VARCHAR2, DATE, CLOB, BLOB), as the Oracle
// client gives them.
using System.Collections;
using System.Data.Common;
using System.Globalization;
using MySqlConnector;

namespace System.Data.OracleClient
{
    public sealed class OracleDataReader : DbDataReader
    {
        private readonly OracleCommand command;
        private readonly MySqlDataReader inner;
        private bool closed;

        internal OracleDataReader(OracleCommand command, MySqlDataReader inner)
        {
            this.command = command;
            this.inner = inner;
        }

        private static bool IsNumeric(Type type) =>
            type == typeof(decimal) || type == typeof(double) || type == typeof(float) || type == typeof(int) || type == typeof(long) ||
            type == typeof(short) || type == typeof(sbyte) || type == typeof(byte) || type == typeof(uint) || type == typeof(ulong) ||
            type == typeof(ushort) || type == typeof(bool);

        public override object this[int ordinal] => GetValue(ordinal);

        public override object this[string name] => GetValue(GetOrdinal(name));

        public override int Depth => 0;

        public override int FieldCount => inner.FieldCount;

        public override bool HasRows => inner.HasRows;

        public override bool IsClosed => closed;

        public override int RecordsAffected => inner.RecordsAffected;

        public override bool Read()
        {
            try
            {
                return inner.Read();
            }
            catch (MySqlException ex)
            {
                throw new OracleException(ex);
            }
        }

        public override bool NextResult()
        {
            try
            {
                return inner.NextResult();
            }
            catch (MySqlException ex)
            {
                throw new OracleException(ex);
            }
        }

        public override void Close()
        {
            if (closed)
                return;
            closed = true;
            inner.Close();
            command.FetchOutValues();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                Close();
            base.Dispose(disposing);
        }

        public override string GetName(int ordinal) => inner.GetName(ordinal).ToUpperInvariant();

        public override int GetOrdinal(string name) => inner.GetOrdinal(name);

        public override Type GetFieldType(int ordinal)
        {
            Type type = inner.GetFieldType(ordinal);
            return IsNumeric(type) ? typeof(decimal) : type;
        }

        public override string GetDataTypeName(int ordinal)
        {
            string name = inner.GetDataTypeName(ordinal).ToUpperInvariant();
            if (IsNumeric(inner.GetFieldType(ordinal)))
                return "NUMBER";
            if (name.Contains("TEXT"))
                return "CLOB";
            if (name.Contains("BLOB") || name.Contains("BINARY"))
                return "BLOB";
            if (name.Contains("DATE") || name.Contains("TIME"))
                return "DATE";
            if (name == "CHAR")
                return "CHAR";
            return "VARCHAR2";
        }

        public override object GetValue(int ordinal)
        {
            object value = inner.GetValue(ordinal);
            if (value != null && !(value is DBNull) && IsNumeric(value.GetType()))
                return Convert.ToDecimal(value, CultureInfo.InvariantCulture);
            return value;
        }

        public override int GetValues(object[] values)
        {
            int count = Math.Min(values.Length, FieldCount);
            for (int i = 0; i < count; i++)
                values[i] = GetValue(i);
            return count;
        }

        public override bool IsDBNull(int ordinal) => inner.IsDBNull(ordinal);

        public override string GetString(int ordinal)
        {
            object value = inner.GetValue(ordinal);
            if (value is string s)
                return s;
            throw new InvalidCastException("Unable to cast object of type '" + value.GetType() + "' to type 'System.String'.");
        }

        public override decimal GetDecimal(int ordinal)
        {
            object value = GetValue(ordinal);
            if (value is decimal d)
                return d;
            throw new InvalidCastException("Unable to cast object of type '" + value.GetType() + "' to type 'System.Decimal'.");
        }

        public override double GetDouble(int ordinal) => (double)GetDecimal(ordinal);

        public override float GetFloat(int ordinal) => (float)GetDecimal(ordinal);

        public override short GetInt16(int ordinal) => (short)GetDecimal(ordinal);

        public override int GetInt32(int ordinal) => (int)GetDecimal(ordinal);

        public override long GetInt64(int ordinal) => (long)GetDecimal(ordinal);

        public override bool GetBoolean(int ordinal) => GetDecimal(ordinal) != 0m;

        public override byte GetByte(int ordinal) => (byte)GetDecimal(ordinal);

        public override DateTime GetDateTime(int ordinal) => inner.GetDateTime(ordinal);

        public override char GetChar(int ordinal) => GetString(ordinal)[0];

        public override Guid GetGuid(int ordinal) => inner.GetGuid(ordinal);

        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length) =>
            inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length);

        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length) =>
            inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length);

        public OracleLob GetOracleLob(int ordinal) =>
            new OracleLob(GetDataTypeName(ordinal) == "BLOB" ? OracleType.Blob : OracleType.Clob, inner.GetValue(ordinal));

        public override IEnumerator GetEnumerator() => new DbEnumerator(this, false);

        public override DataTable GetSchemaTable()
        {
            DataTable table = inner.GetSchemaTable();
            if (table == null)
                return null;
            foreach (DataRow row in table.Rows)
            {
                if (row["DataType"] is Type type && IsNumeric(type))
                    row["DataType"] = typeof(decimal);
                row["ColumnName"] = row["ColumnName"].ToString().ToUpperInvariant();
            }
            return table;
        }
    }
}
