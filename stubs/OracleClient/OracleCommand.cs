// Stand-in for System.Data.OracleClient.OracleCommand. Text runs as written once its binds are
// MySqlConnector's (see OracleSql); a stored procedure runs as CALL name(...) with its arguments in
// the order they were added, a REF CURSOR argument left out: the procedure's SELECT is the cursor.
// OUT arguments come back through session variables; a ReturnValue makes it a function call.
using System.Collections.Generic;
using System.ComponentModel;
using System.Data.Common;
using System.Globalization;
using System.Linq;
using System.Text;
using MySqlConnector;

namespace System.Data.OracleClient
{
    public sealed class OracleCommand : DbCommand, ICloneable
    {
        private OracleConnection connection;
        private readonly OracleParameterCollection parameters = new OracleParameterCollection();

        public OracleCommand() { }

        public OracleCommand(string commandText)
        {
            CommandText = commandText;
        }

        public OracleCommand(string commandText, OracleConnection connection)
        {
            CommandText = commandText;
            this.connection = connection;
        }

        public OracleCommand(string commandText, OracleConnection connection, OracleTransaction tx) : this(commandText, connection)
        {
            Transaction = tx;
        }

        public override string CommandText { get; set; } = "";

        public override int CommandTimeout { get; set; } = 120;

        public override CommandType CommandType { get; set; } = CommandType.Text;

        public new OracleConnection Connection
        {
            get => connection;
            set => connection = value;
        }

        protected override DbConnection DbConnection
        {
            get => connection;
            set => connection = (OracleConnection)value;
        }

        public new OracleParameterCollection Parameters => parameters;

        protected override DbParameterCollection DbParameterCollection => parameters;

        public new OracleTransaction Transaction { get; set; }

        protected override DbTransaction DbTransaction
        {
            get => Transaction;
            set => Transaction = (OracleTransaction)value;
        }

        [DefaultValue(true)]
        public override bool DesignTimeVisible { get; set; } = true;

        public override UpdateRowSource UpdatedRowSource { get; set; } = UpdateRowSource.Both;

        /// <summary>
        /// Cancel does nothing in this stub, whereas the Oracle client's Cancel tries to stop a
        /// command that is running on the connection.
        /// </summary>
        public override void Cancel() { }

        public override void Prepare() { }

        public new OracleParameter CreateParameter() => new OracleParameter();

        protected override DbParameter CreateDbParameter() => CreateParameter();

        public object Clone()
        {
            var copy = new OracleCommand(CommandText, connection, Transaction)
            {
                CommandType = CommandType,
                CommandTimeout = CommandTimeout,
                UpdatedRowSource = UpdatedRowSource
            };
            foreach (OracleParameter p in parameters)
                copy.Parameters.Add((OracleParameter)p.Clone());
            return copy;
        }

        private static bool IsOut(OracleParameter p) => p.Direction != ParameterDirection.Input;

        private IEnumerable<OracleParameter> OutParameters =>
            parameters.All.Where(p => IsOut(p) && p.OracleType != OracleType.Cursor);

        /// <summary>The MariaDB command that runs this one.</summary>
        private MySqlCommand Build()
        {
            if (connection == null)
                throw new InvalidOperationException("ExecuteReader: Connection property has not been initialized.");
            if (connection.State != ConnectionState.Open)
                throw new InvalidOperationException("Invalid operation. The connection is closed.");
            connection.OpenReader?.Detach();
            var command = new MySqlCommand { Connection = connection.Inner, CommandTimeout = CommandTimeout };
            var text = new StringBuilder();
            foreach (OracleParameter p in parameters.All.Where(p => p.Direction == ParameterDirection.InputOutput && p.OracleType != OracleType.Cursor))
            {
                text.Append("SET @").Append(p.BindName).Append(" = @").Append(p.BindName).Append("__in;\n");
                command.Parameters.AddWithValue("@" + p.BindName + "__in", ToServer(p));
            }
            if (CommandType == CommandType.StoredProcedure)
            {
                var args = new List<string>();
                OracleParameter result = null;
                int n = 0;
                // Oracle's client names each argument (p => :p): where every argument names a
                // parameter of the procedure and their order or number differs, they go in the
                // procedure's order and the parameters left out are null.
                List<string> declared = connection.DeclaredParameters(CommandText.Trim());
                var passed = parameters.All.Where(p => p.Direction != ParameterDirection.ReturnValue && p.OracleType != OracleType.Cursor).ToList();
                if (declared != null && passed.All(p => declared.Contains(p.BindName.ToLowerInvariant()))
                    && !passed.Select(p => p.BindName.ToLowerInvariant()).SequenceEqual(declared))
                {
                    foreach (string d in declared)
                    {
                        OracleParameter p = passed.FirstOrDefault(x => x.BindName.ToLowerInvariant() == d);
                        if (p == null)
                            args.Add("NULL");
                        else if (IsOut(p))
                            args.Add("@" + p.BindName);
                        else
                        {
                            string name = "@__p" + n++;
                            args.Add(name);
                            command.Parameters.AddWithValue(name, ToServer(p));
                        }
                    }
                    result = parameters.All.FirstOrDefault(p => p.Direction == ParameterDirection.ReturnValue);
                }
                else
                foreach (OracleParameter p in parameters)
                {
                    if (p.Direction == ParameterDirection.ReturnValue)
                    {
                        result = p;
                        continue;
                    }
                    if (p.OracleType == OracleType.Cursor)
                        continue;
                    if (IsOut(p))
                    {
                        args.Add("@" + p.BindName);
                    }
                    else
                    {
                        string name = "@__p" + n++;
                        args.Add(name);
                        command.Parameters.AddWithValue(name, ToServer(p));
                    }
                }
                string call = CommandText.Trim() + "(" + string.Join(", ", args) + ")";
                text.Append(result != null ? "SET @" + result.BindName + " = " + call : "CALL " + call);
            }
            else
            {
                var names = parameters.All.Select(p => p.BindName).ToList();
                text.Append(OracleSql.DateBinds(OracleSql.RewriteBinds(OracleSql.DateArithmetic(OracleSql.RewriteFunctions(OracleSql.RewriteOuterJoins(CommandText), connection.BareFunctions()), connection.Columns), names),
                    parameters.All.Where(p => p.OracleType != OracleType.DateTime && p.OracleType != OracleType.Timestamp && p.Value is string).Select(p => (p.BindName, (string)p.Value))));
                foreach (OracleParameter p in parameters)
                    if (!IsOut(p))
                        command.Parameters.AddWithValue("@" + p.BindName, ToServer(p));
            }
            command.CommandText = OracleSql.NullsLast(OracleSql.OrderByNames(OracleSql.ReservedAliases(OracleSql.DeleteFrom(text.ToString()))));
            return command;
        }

        /// <summary>The value a parameter sends, as the Oracle client would convert it.</summary>
        private static object ToServer(OracleParameter p)
        {
            object value = p.Value;
            if (value == null || value is DBNull)
                return DBNull.Value;
            if (value is OracleLob lob)
                return lob.Value;
            if (value is string s)
            {
                switch (p.OracleType)
                {
                    case OracleType.Number:
                    case OracleType.Int16:
                    case OracleType.Int32:
                    case OracleType.Double:
                    case OracleType.Float:
                        if (s.Trim().Length == 0)
                            return DBNull.Value;
                        if (decimal.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, out decimal number))
                            return number;
                        break;
                    case OracleType.DateTime:
                    case OracleType.Timestamp:
                        if (s.Trim().Length == 0)
                            return DBNull.Value;
                        if (DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, out DateTime date))
                            return date;
                        break;
                }
            }
            return value;
        }

        /// <summary>A value read from MariaDB as the Oracle client gives it for that type.</summary>
        internal static object FromServer(object value, OracleType type)
        {
            if (value == null || value is DBNull)
                return type == OracleType.Clob || type == OracleType.Blob ? (object)new OracleLob(type, null) : DBNull.Value;
            if (value is byte[] bytes && type != OracleType.Blob && type != OracleType.Raw && type != OracleType.LongRaw)
                value = Encoding.UTF8.GetString(bytes);
            switch (type)
            {
                case OracleType.Number:
                case OracleType.Double:
                case OracleType.Float:
                    return OracleDataReader.Number(value);
                case OracleType.Int16:
                    return Convert.ToInt16(value, CultureInfo.InvariantCulture);
                case OracleType.Int32:
                    return Convert.ToInt32(value, CultureInfo.InvariantCulture);
                case OracleType.DateTime:
                case OracleType.Timestamp:
                    return Convert.ToDateTime(value, CultureInfo.InvariantCulture);
                case OracleType.Clob:
                case OracleType.NClob:
                case OracleType.Blob:
                    return new OracleLob(type, value);
                default:
                    return Convert.ToString(value, CultureInfo.InvariantCulture);
            }
        }

        /// <summary>Reads the OUT values back from the session variables.</summary>
        internal void FetchOutValues()
        {
            var outs = OutParameters.ToList();
            if (outs.Count == 0 || connection?.Inner == null)
                return;
            using (var select = new MySqlCommand("SELECT " + string.Join(", ", outs.Select(p => "@" + p.BindName)), connection.Inner))
            using (MySqlDataReader reader = select.ExecuteReader())
            {
                if (reader.Read())
                    for (int i = 0; i < outs.Count; i++)
                        outs[i].Value = FromServer(reader.GetValue(i), outs[i].OracleType);
            }
        }

        public override int ExecuteNonQuery()
        {
            try
            {
                int rows;
                using (MySqlCommand command = Build())
                    rows = command.ExecuteNonQuery();
                FetchOutValues();
                return rows;
            }
            catch (MySqlException ex)
            {
                throw new OracleException(ex);
            }
        }

        public new OracleDataReader ExecuteReader() => ExecuteReader(CommandBehavior.Default);

        public new OracleDataReader ExecuteReader(CommandBehavior behavior)
        {
            try
            {
                MySqlCommand command = Build();
                return new OracleDataReader(this, command.ExecuteReader(behavior & ~CommandBehavior.CloseConnection), (behavior & CommandBehavior.CloseConnection) != 0);
            }
            catch (MySqlException ex)
            {
                throw new OracleException(ex);
            }
        }

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) => ExecuteReader(behavior);

        public override object ExecuteScalar()
        {
            object result = null;
            using (OracleDataReader reader = ExecuteReader())
            {
                if (reader.FieldCount > 0 && reader.Read())
                    result = reader.GetValue(0);
            }
            return result;
        }

        /// <summary>
        /// The Oracle client returns this value as an Oracle-specific type such as OracleNumber or
        /// OracleString; this stub returns exactly what ExecuteScalar gives.
        /// </summary>
        public object ExecuteOracleScalar() => ExecuteScalar();
    }
}
