// Part of the Oracle client stand-in: turns the Oracle SQL a command holds into what MariaDB in
// sql_mode=ORACLE runs. Binds ":name" of the command's parameters become MySqlConnector's
// "@name"; an OUT bind assigned in a PL/SQL block (":name := x") becomes "SET @name = x".
// Oracle built-ins that MariaDB lacks or takes otherwise are called through the schema's own
// functions (see RewriteFunctions). Text inside quotes and comments is left alone.
using System.Collections.Generic;
using System.Text;

namespace System.Data.OracleClient
{
    internal static class OracleSql
    {
        public static string RewriteBinds(string sql, ICollection<string> names)
        {
            if (string.IsNullOrEmpty(sql) || names.Count == 0)
                return sql;
            var result = new StringBuilder(sql.Length + 16);
            int i = 0;
            while (i < sql.Length)
            {
                char c = sql[i];
                int skip = SkipQuotedOrComment(sql, i);
                if (skip > i)
                {
                    result.Append(sql, i, skip - i);
                    i = skip;
                    continue;
                }
                if (c == ':' && i + 1 < sql.Length && IsNameStart(sql[i + 1]))
                {
                    int end = i + 1;
                    while (end < sql.Length && IsNamePart(sql[end]))
                        end++;
                    string name = sql.Substring(i + 1, end - i - 1);
                    if (Contains(names, name))
                    {
                        int after = end;
                        while (after < sql.Length && char.IsWhiteSpace(sql[after]))
                            after++;
                        if (after + 1 < sql.Length && sql[after] == ':' && sql[after + 1] == '=')
                        {
                            result.Append("SET @").Append(name).Append(" =");
                            i = after + 2;
                        }
                        else
                        {
                            result.Append('@').Append(name);
                            i = end;
                        }
                        continue;
                    }
                }
                result.Append(c);
                i++;
            }
            return result.ToString();
        }

        /// <summary>
        /// MariaDB's TO_CHAR takes dates only: TO_CHAR(x) becomes CONCAT(x), and TO_CHAR(x, format)
        /// the schema's ora_to_char, which formats numbers and dates as Oracle does. A function
        /// without arguments named without parentheses (Oracle allows it) gets them.
        /// </summary>
        public static string RewriteFunctions(string sql, ICollection<string> bareFunctions)
        {
            if (string.IsNullOrEmpty(sql))
                return sql;
            var result = new StringBuilder(sql.Length + 16);
            int i = 0;
            while (i < sql.Length)
            {
                int skip = SkipQuotedOrComment(sql, i);
                if (skip > i)
                {
                    result.Append(sql, i, skip - i);
                    i = skip;
                    continue;
                }
                if (IsNameStart(sql[i]) && (i == 0 || !(IsNamePart(sql[i - 1]) || sql[i - 1] == '.')))
                {
                    int end = i;
                    while (end < sql.Length && IsNamePart(sql[end]))
                        end++;
                    string name = sql.Substring(i, end - i);
                    int open = end;
                    while (open < sql.Length && char.IsWhiteSpace(sql[open]))
                        open++;
                    if (string.Equals(name, "to_char", StringComparison.OrdinalIgnoreCase) && open < sql.Length && sql[open] == '(')
                    {
                        List<string> args = Arguments(sql, open, out int close);
                        if (close > 0)
                        {
                            for (int a = 0; a < args.Count; a++)
                                args[a] = RewriteFunctions(args[a], bareFunctions);
                            result.Append(args.Count == 1 ? "concat(" + args[0] + ")" : "ora_to_char(" + args[0] + ", " + args[1] + ")");
                            i = close + 1;
                            continue;
                        }
                    }
                    result.Append(name);
                    if ((open >= sql.Length || sql[open] != '(') && (end >= sql.Length || sql[end] != '.') && Contains(bareFunctions, name))
                        result.Append("()");
                    i = end;
                    continue;
                }
                result.Append(sql[i]);
                i++;
            }
            return result.ToString();
        }

        /// <summary>The arguments of the call whose "(" is at open; close is the index of its ")".</summary>
        private static List<string> Arguments(string sql, int open, out int close)
        {
            var args = new List<string>();
            int depth = 0, start = open + 1, i = open + 1;
            close = -1;
            while (i < sql.Length)
            {
                int skip = SkipQuotedOrComment(sql, i);
                if (skip > i)
                {
                    i = skip;
                    continue;
                }
                char c = sql[i];
                if (c == '(')
                    depth++;
                else if (c == ')' && depth-- == 0)
                {
                    args.Add(sql.Substring(start, i - start));
                    close = i;
                    return args;
                }
                else if (c == ',' && depth == 0)
                {
                    args.Add(sql.Substring(start, i - start));
                    start = i + 1;
                }
                i++;
            }
            return args;
        }

        private static bool Contains(ICollection<string> names, string name)
        {
            foreach (string n in names)
                if (string.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                    return true;
            return false;
        }

        private static bool IsNameStart(char c) => char.IsLetter(c) || c == '_';

        private static bool IsNamePart(char c) => char.IsLetterOrDigit(c) || c == '_' || c == '$' || c == '#';

        /// <summary>The index just past a quoted text or comment starting at i, or i.</summary>
        internal static int SkipQuotedOrComment(string sql, int i)
        {
            char c = sql[i];
            if (c == '\'' || c == '"')
            {
                int j = i + 1;
                while (j < sql.Length)
                {
                    if (sql[j] == c)
                    {
                        if (j + 1 < sql.Length && sql[j + 1] == c)
                        {
                            j += 2;
                            continue;
                        }
                        return j + 1;
                    }
                    j++;
                }
                return sql.Length;
            }
            if (c == '-' && i + 1 < sql.Length && sql[i + 1] == '-')
            {
                int j = sql.IndexOf('\n', i);
                return j < 0 ? sql.Length : j;
            }
            if (c == '/' && i + 1 < sql.Length && sql[i + 1] == '*')
            {
                int j = sql.IndexOf("*/", i + 2, StringComparison.Ordinal);
                return j < 0 ? sql.Length : j + 2;
            }
            return i;
        }
    }
}
