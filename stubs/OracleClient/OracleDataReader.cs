// Stand-in for System.Data.OracleClient.OracleDataReader over a MySqlConnector reader. Numbers come
// back as decimal without the trailing zeros of MariaDB's scale (Oracle's NUMBER keeps none) and
// type names as Oracle's (NUMBER, VARCHAR2, DATE, CLOB, BLOB), as the Oracle client gives them.
// Oracle lets a connection run other commands while a reader is still open; MariaDB does not, so
// before another command runs on the connection the open reader reads the rest of its rows into
// memory (Detach) and goes on from there.
using System.Collections;
using System.Collections.Generic;
using System.Data.Common;
using System.Globalization;
using MySqlConnector;

namespace System.Data.OracleClient
{
    public sealed class OracleDataReader : DbDataReader
    {
        /// <summary>The rows and shape of one result set read into memory.</summary>
        private sealed class ResultSet
        {
            public string[] Names;
            public Type[] Types;
            public string[] TypeNames;
            public DataTable Schema;
            public readonly List<object[]> Rows = new List<object[]>();
        }

        private readonly OracleCommand command;
        private readonly OracleConnection connection;
        private readonly bool closeConnection;
        private MySqlDataReader inner;
        private List<ResultSet> sets;
        private int set, row = -1;
        private object[] current;
        private int recordsAffected;
        private bool closed;

        internal OracleDataReader(OracleCommand command, MySqlDataReader inner, bool closeConnection)
        {
            this.command = command;
            connection = command.Connection;
            this.inner = inner;
            this.closeConnection = closeConnection;
            connection.OpenReader = this;
        }

        private bool Buffered => sets != null;

        private ResultSet Set => sets[set];

        /// <summary>Reads what is left of the result into memory and frees the connection.</summary>
        internal void Detach()
        {
            if (closed || Buffered)
                return;
            var read = new List<ResultSet>();
            bool first = true;
            do
            {
                var rs = new ResultSet();
                int n = inner.FieldCount;
                rs.Names = new string[n];
                rs.Types = new Type[n];
                rs.TypeNames = new string[n];
                for (int i = 0; i < n; i++)
                {
                    rs.Names[i] = GetName(i);
                    rs.Types[i] = GetFieldType(i);
                    rs.TypeNames[i] = GetDataTypeName(i);
                }
                rs.Schema = n > 0 ? GetSchemaTable() : null;
                if (first && current != null)
                    current = Values(n);
                while (inner.Read())
                    rs.Rows.Add(Values(n));
                read.Add(rs);
                first = false;
            }
            while (inner.NextResult());
            recordsAffected = inner.RecordsAffected;
            inner.Close();
            inner = null;
            sets = read;
            command.FetchOutValues();
        }

        private object[] Values(int n)
        {
            var values = new object[n];
            inner.GetValues(values);
            return values;
        }

        private static bool IsNumeric(Type type) =>
            type == typeof(decimal) || type == typeof(double) || type == typeof(float) || type == typeof(int) || type == typeof(long) ||
            type == typeof(short) || type == typeof(sbyte) || type == typeof(byte) || type == typeof(uint) || type == typeof(ulong) ||
            type == typeof(ushort) || type == typeof(bool);

        private object Raw(int ordinal) => Buffered ? current[ordinal] : inner.GetValue(ordinal);

        public override object this[int ordinal] => GetValue(ordinal);

        public override object this[string name] => GetValue(GetOrdinal(name));

        public override int Depth => 0;

        public override int FieldCount => Buffered ? (set < sets.Count ? Set.Names.Length : 0) : inner.FieldCount;

        /// <summary>
        /// Once buffered, this is true only while the current row or a later one remains, so it
        /// turns false after Read has returned false. In the Oracle client, HasRows tells whether
        /// the result had any rows at all.
        /// </summary>
        public override bool HasRows => Buffered ? set < sets.Count && (current != null || Set.Rows.Count > row + 1) : inner.HasRows;

        public override bool IsClosed => closed;

        public override int RecordsAffected => Buffered ? recordsAffected : inner.RecordsAffected;

        public override bool Read()
        {
            if (Buffered)
            {
                if (set >= sets.Count || row + 1 >= Set.Rows.Count)
                {
                    current = null;
                    return false;
                }
                current = Set.Rows[++row];
                return true;
            }
            try
            {
                bool read = inner.Read();
                current = read ? Array.Empty<object>() : null;
                return read;
            }
            catch (MySqlException ex)
            {
                throw new OracleException(ex);
            }
        }

        public override bool NextResult()
        {
            if (Buffered)
            {
                current = null;
                row = -1;
                return ++set < sets.Count;
            }
            try
            {
                current = null;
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
            if (!Buffered)
            {
                inner.Close();
                command.FetchOutValues();
            }
            if (connection.OpenReader == this)
                connection.OpenReader = null;
            if (closeConnection)
                connection.Close();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                Close();
            base.Dispose(disposing);
        }

        /// <summary>
        /// Every name is upper-cased, so a quoted lower-case alias also comes back upper-case,
        /// whereas the Oracle client returns the name as the server gives it.
        /// </summary>
        public override string GetName(int ordinal) => Buffered ? Set.Names[ordinal] : inner.GetName(ordinal).ToUpperInvariant();

        public override int GetOrdinal(string name)
        {
            if (!Buffered)
                return inner.GetOrdinal(name);
            int index = Array.FindIndex(Set.Names, n => string.Equals(n, name, StringComparison.OrdinalIgnoreCase));
            if (index < 0)
                throw new IndexOutOfRangeException(name);
            return index;
        }

        public override Type GetFieldType(int ordinal)
        {
            if (Buffered)
                return Set.Types[ordinal];
            Type type = inner.GetFieldType(ordinal);
            return IsNumeric(type) ? typeof(decimal) : type;
        }

        public override string GetDataTypeName(int ordinal)
        {
            if (Buffered)
                return Set.TypeNames[ordinal];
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
            object value = Raw(ordinal);
            if (value != null && !(value is DBNull) && IsNumeric(value.GetType()))
                return Number(value);
            return value;
        }

        /// <summary>A number as Oracle gives it: 1.5000 read from a DECIMAL(12,4) is 1.5.</summary>
        internal static decimal Number(object value) => Convert.ToDecimal(value, CultureInfo.InvariantCulture) / 1.000000000000000000000000000000000m;

        public override int GetValues(object[] values)
        {
            int count = Math.Min(values.Length, FieldCount);
            for (int i = 0; i < count; i++)
                values[i] = GetValue(i);
            return count;
        }

        public override bool IsDBNull(int ordinal) => Raw(ordinal) is DBNull;

        public override string GetString(int ordinal)
        {
            object value = Raw(ordinal);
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

        public override DateTime GetDateTime(int ordinal) => Buffered ? (DateTime)Raw(ordinal) : inner.GetDateTime(ordinal);

        public override char GetChar(int ordinal) => GetString(ordinal)[0];

        public override Guid GetGuid(int ordinal) => Buffered ? (Guid)Raw(ordinal) : inner.GetGuid(ordinal);

        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length)
        {
            if (!Buffered)
                return inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length);
            var data = (byte[])Raw(ordinal);
            if (buffer == null)
                return data.Length;
            int count = (int)Math.Max(0, Math.Min(length, data.Length - dataOffset));
            Array.Copy(data, dataOffset, buffer, bufferOffset, count);
            return count;
        }

        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length)
        {
            if (!Buffered)
                return inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length);
            string data = GetString(ordinal);
            if (buffer == null)
                return data.Length;
            int count = (int)Math.Max(0, Math.Min(length, data.Length - dataOffset));
            data.CopyTo((int)dataOffset, buffer, bufferOffset, count);
            return count;
        }

        public OracleLob GetOracleLob(int ordinal) =>
            new OracleLob(GetDataTypeName(ordinal) == "BLOB" ? OracleType.Blob : OracleType.Clob, Raw(ordinal));

        public override IEnumerator GetEnumerator() => new DbEnumerator(this, false);

        public override DataTable GetSchemaTable()
        {
            if (Buffered)
                return set < sets.Count ? Set.Schema : null;
            // Only DataType and ColumnName are rewritten; ProviderType, DataTypeName and the other
            // schema columns keep MySqlConnector's values rather than Oracle ones.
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
