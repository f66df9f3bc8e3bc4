// Stand-in for System.Data.OracleClient.OracleConnection. It reads HOST, PORT and SERVICE_NAME/SID
// out of the TNS "DATA SOURCE=(DESCRIPTION=...)" string (the service is the MariaDB database),
// User ID and Password from the rest, opens a MySqlConnector connection and puts the session in
// sql_mode=ORACLE.
using System.Collections.Generic;
using System.Linq;
using System.Data.Common;
using System.Text.RegularExpressions;
using MySqlConnector;

namespace System.Data.OracleClient
{
    public sealed class OracleConnection : DbConnection, ICloneable
    {
        internal const string SqlMode = "ORACLE,NO_BACKSLASH_ESCAPES,EMPTY_STRING_IS_NULL";

        private string connectionString = "";
        internal MySqlConnection Inner;
        internal OracleTransaction ActiveTransaction;

        /// <summary>The reader that is still reading from the server on this connection.</summary>
        internal OracleDataReader OpenReader;

        public OracleConnection() { }

        public OracleConnection(string connectionString)
        {
            this.connectionString = connectionString ?? "";
        }

        public override string ConnectionString
        {
            get => connectionString;
            set => connectionString = value ?? "";
        }

        public override string Database => Inner?.Database ?? "";

        /// <summary>
        /// Gives the host parsed from the connection string, or else the ORACLE_STANDIN_HOST
        /// variable, or else 127.0.0.1. The Oracle client instead returns the Data Source text.
        /// </summary>
        public override string DataSource => ToMySql(connectionString).Server;

        public override string ServerVersion => Inner?.ServerVersion ?? "";

        public override ConnectionState State => Inner?.State ?? ConnectionState.Closed;

        /// <summary>The MariaDB connection string for an Oracle one.</summary>
        internal static MySqlConnectionStringBuilder ToMySql(string oracle)
        {
            string rest = oracle ?? "";
            string host = null, port = null, service = null;
            Match source = Regex.Match(rest, @"DATA\s+SOURCE\s*=\s*(\((?>[^()]+|\((?<d>)|\)(?<-d>))*(?(d)(?!))\)|[^;]*)", RegexOptions.IgnoreCase);
            if (source.Success)
            {
                string description = source.Groups[1].Value;
                host = Field(description, "HOST");
                port = Field(description, "PORT");
                service = Field(description, "SERVICE_NAME") ?? Field(description, "SID");
                // A Data Source with no HOST, such as a bare alias, is taken whole as the MariaDB
                // database on the default host and port 1521. The Oracle client instead resolves
                // an alias as a TNS name.
                if (host == null)
                    service = description.Trim();
                rest = rest.Remove(source.Index, source.Length);
            }
            var builder = new MySqlConnectionStringBuilder
            {
                Server = host ?? Environment.GetEnvironmentVariable("ORACLE_STANDIN_HOST") ?? "127.0.0.1",
                Port = uint.TryParse(port, out uint p) ? p : 1521,
                Database = service ?? "",
                AllowUserVariables = true,
                NoBackslashEscapes = true,
                IgnoreCommandTransaction = true,
                SslMode = MySqlSslMode.None,
                AllowPublicKeyRetrieval = true,
                ConvertZeroDateTime = true,
                CharacterSet = "utf8mb4",
                DefaultCommandTimeout = 120
            };
            // Only User ID (or UID, USER) and Password (or PWD) are read from the other pairs.
            // Keys the Oracle client honours, such as Integrated Security, Pooling or Unicode, are
            // dropped.
            foreach (string pair in rest.Split(';'))
            {
                int eq = pair.IndexOf('=');
                if (eq < 0)
                    continue;
                string key = pair.Substring(0, eq).Trim().ToUpperInvariant().Replace(" ", "");
                string value = pair.Substring(eq + 1).Trim();
                if (key == "USERID" || key == "UID" || key == "USER")
                    builder.UserID = value;
                else if (key == "PASSWORD" || key == "PWD")
                    builder.Password = value;
            }
            return builder;
        }

        private static string Field(string description, string name)
        {
            Match m = Regex.Match(description, @"\(\s*" + name + @"\s*=\s*([^)\s]+)\s*\)", RegexOptions.IgnoreCase);
            return m.Success ? m.Groups[1].Value : null;
        }

        public override void Open()
        {
            if (State == ConnectionState.Open)
                return;
            Inner = new MySqlConnection(ToMySql(connectionString).ConnectionString);
            try
            {
                Inner.Open();
                using (var mode = new MySqlCommand("SET SESSION sql_mode='" + SqlMode + "'", Inner))
                    mode.ExecuteNonQuery();
            }
            catch (MySqlException ex)
            {
                throw new OracleException(ex);
            }
        }

        private static readonly Dictionary<string, List<string>> bareFunctions = new Dictionary<string, List<string>>();

        /// <summary>The functions of this database that take no arguments.</summary>
        internal List<string> BareFunctions()
        {
            string key = Inner.DataSource + ":" + Inner.Database;
            lock (bareFunctions)
            {
                if (bareFunctions.TryGetValue(key, out List<string> names))
                    return names;
                names = new List<string>();
                using (var command = new MySqlCommand("select routine_name from information_schema.routines r where routine_schema = database() and routine_type = 'FUNCTION' " +
                    "and not exists (select 1 from information_schema.parameters p where p.specific_schema = r.routine_schema and p.specific_name = r.routine_name and p.parameter_mode is not null)", Inner))
                using (MySqlDataReader reader = command.ExecuteReader())
                    while (reader.Read())
                        names.Add(reader.GetString(0));
                bareFunctions[key] = names;
                return names;
            }
        }

        private static readonly Dictionary<string, Dictionary<string, Dictionary<string, bool>>> columns = new Dictionary<string, Dictionary<string, Dictionary<string, bool>>>();

        /// <summary>The columns of this database's tables and views, by table: true for a column of dates.</summary>
        internal Dictionary<string, Dictionary<string, bool>> Columns()
        {
            string key = Inner.DataSource + ":" + Inner.Database;
            lock (columns)
            {
                if (columns.TryGetValue(key, out Dictionary<string, Dictionary<string, bool>> tables))
                    return tables;
                tables = new Dictionary<string, Dictionary<string, bool>>(StringComparer.OrdinalIgnoreCase);
                using (var command = new MySqlCommand("select table_name, column_name, data_type in ('date', 'datetime', 'timestamp') from information_schema.columns where table_schema = database()", Inner))
                using (MySqlDataReader reader = command.ExecuteReader())
                    while (reader.Read())
                    {
                        if (!tables.TryGetValue(reader.GetString(0), out Dictionary<string, bool> table))
                            tables[reader.GetString(0)] = table = new Dictionary<string, bool>(StringComparer.OrdinalIgnoreCase);
                        table[reader.GetString(1)] = Convert.ToInt32(reader.GetValue(2)) != 0;
                    }
                columns[key] = tables;
                return tables;
            }
        }

        private static readonly Dictionary<string, List<string>> declaredParameters = new Dictionary<string, List<string>>();

        /// <summary>The parameter names of a procedure (package.procedure or procedure), in order; null where unknown.</summary>
        internal List<string> DeclaredParameters(string procedure)
        {
            string key = Inner.DataSource + ":" + Inner.Database + ":" + procedure.ToLowerInvariant();
            lock (declaredParameters)
            {
                if (declaredParameters.TryGetValue(key, out List<string> names))
                    return names;
                int dot = procedure.IndexOf('.');
                if (dot > 0)
                {
                    using (var command = new MySqlCommand("select routine_definition from information_schema.routines where routine_schema = database() and routine_type = 'PACKAGE' and routine_name = @p", Inner))
                    {
                        command.Parameters.AddWithValue("@p", procedure.Substring(0, dot));
                        string spec = command.ExecuteScalar() as string;
                        Match m = spec == null ? Match.Empty : Regex.Match(spec, @"\bprocedure\s+" + Regex.Escape(procedure.Substring(dot + 1)) + @"\s*\(", RegexOptions.IgnoreCase);
                        if (m.Success)
                        {
                            int depth = 1, i = m.Index + m.Length, start = i;
                            while (depth > 0 && i < spec.Length)
                            {
                                if (spec[i] == '(') depth++;
                                else if (spec[i] == ')') depth--;
                                i++;
                            }
                            names = Regex.Split(spec.Substring(start, i - 1 - start), @",(?![^(]*\))")
                                .Select(a => Regex.Replace(a, @"--[^\n]*", "").Trim().Split(' ', '\t', '\n', '\r')[0].ToLowerInvariant()).ToList();
                        }
                    }
                }
                else
                {
                    using (var command = new MySqlCommand("select parameter_name from information_schema.parameters where specific_schema = database() and specific_name = @p and parameter_mode is not null order by ordinal_position", Inner))
                    {
                        command.Parameters.AddWithValue("@p", procedure);
                        using (MySqlDataReader reader = command.ExecuteReader())
                            while (reader.Read())
                                (names = names ?? new List<string>()).Add(reader.GetString(0).ToLowerInvariant());
                    }
                }
                declaredParameters[key] = names;
                return names;
            }
        }

        public override void Close()
        {
            OpenReader = null;
            Inner?.Close();
            ActiveTransaction = null;
        }

        public override void ChangeDatabase(string databaseName) => Inner.ChangeDatabase(databaseName);

        public new OracleTransaction BeginTransaction() => (OracleTransaction)BeginDbTransaction(IsolationLevel.ReadCommitted);

        public new OracleTransaction BeginTransaction(IsolationLevel il) => (OracleTransaction)BeginDbTransaction(il);

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel)
        {
            if (State != ConnectionState.Open)
                throw new InvalidOperationException("Invalid operation. The connection is closed.");
            // Unspecified becomes ReadCommitted, as in the Oracle client. Any other level is
            // handed to MariaDB as it is, whereas the Oracle client accepts only ReadCommitted and
            // Serializable.
            if (isolationLevel == IsolationLevel.Unspecified)
                isolationLevel = IsolationLevel.ReadCommitted;
            ActiveTransaction = new OracleTransaction(this, Inner.BeginTransaction(isolationLevel));
            return ActiveTransaction;
        }

        public new OracleCommand CreateCommand() => new OracleCommand { Connection = this };

        protected override DbCommand CreateDbCommand() => CreateCommand();

        public object Clone() => new OracleConnection(connectionString);

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                Inner?.Dispose();
                Inner = null;
            }
            base.Dispose(disposing);
        }
    }
}
