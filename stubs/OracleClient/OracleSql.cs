// Part of the Oracle client stand-in: turns the Oracle SQL a command holds into what MariaDB in
// sql_mode=ORACLE runs. Binds ":name" of the command's parameters become MySqlConnector's
// "@name"; an OUT bind assigned in a PL/SQL block (":name := x") becomes "SET @name = x".
// Oracle built-ins that MariaDB lacks or takes otherwise are called through the schema's own
// functions or its own (see RewriteFunctions: TO_CHAR, TRUNC, SYSDATE +/- days); Oracle's (+) outer
// joins become LEFT JOINs (RewriteOuterJoins); a date plus or minus days, or minus a date, is
// counted in days as Oracle does (DateArithmetic).
// Text inside quotes and comments is left alone.
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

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

        /// <summary>A column alias that Oracle allows and MariaDB reserves (ssl), quoted.</summary>
        public static string ReservedAliases(string sql)
        {
            return sql == null ? null : Regex.Replace(sql, @"(?<=[\w)]\s+)ssl(?=\s*(,|from\b))", "`ssl`", RegexOptions.IgnoreCase);
        }

        /// <summary>
        /// Oracle sorts nulls last (first when descending), MariaDB the other way round: a UNION
        /// ordered by its columns (by position or by name) is ordered again over its result with
        /// the nulls where Oracle puts them, so the blank row that a list adds stays at its end.
        /// </summary>
        public static string NullsLast(string sql)
        {
            int union = sql == null ? -1 : TopLevel(sql, "union", 0);
            int order = union;
            while (order >= 0 && !Regex.IsMatch(sql.Substring(order), @"^order\s+by\b", RegexOptions.IgnoreCase))
                order = TopLevel(sql, "order", order + 1);
            int select = union < 0 ? -1 : TopLevel(sql, "select", 0);
            int from = select < 0 ? -1 : TopLevel(sql, "from", select);
            if (order < 0 || from < 0)
                return sql;
            List<string> names = Split(sql.Substring(select + 6, from - select - 6), ",")
                .Select(c => Regex.Match(c, @"\b(\w+)\s*$").Groups[1].Value.ToLowerInvariant()).ToList();
            if (names.Any(n => n.Length == 0) || names.Distinct().Count() != names.Count)
                return sql;
            var keys = new List<string>();
            foreach (string item in Split(Regex.Replace(sql.Substring(order), @"^order\s+by", "", RegexOptions.IgnoreCase), ","))
            {
                Match m = Regex.Match(item, @"^\s*(\w+)(?:\s+(asc|desc))?\s*$", RegexOptions.IgnoreCase);
                if (!m.Success)
                    return sql;
                string key = m.Groups[1].Value.ToLowerInvariant();
                if (char.IsDigit(key[0]))
                    key = int.TryParse(key, out int n) && n >= 1 && n <= names.Count ? names[n - 1] : null;
                if (key == null || !names.Contains(key))
                    return sql;
                string desc = m.Groups[2].Value.Equals("desc", StringComparison.OrdinalIgnoreCase) ? " desc" : "";
                keys.Add("ora_q." + key + " is null" + desc + ", ora_q." + key + desc);
            }
            return "select * from (" + sql.Substring(0, order) + ") ora_q order by " + string.Join(", ", keys);
        }

        /// <summary>
        /// Oracle reads a bare name in ORDER BY as the select list's column of that name first;
        /// MariaDB finds it ambiguous where two joined tables hold it: such a name is qualified as
        /// the select list's "alias.name" it stands for.
        /// </summary>
        public static string OrderByNames(string sql)
        {
            int select = sql == null ? -1 : TopLevel(sql, "select", 0);
            int from = select < 0 ? -1 : TopLevel(sql, "from", select);
            int order = from < 0 ? -1 : TopLevel(sql, "order", from);
            if (order < 0 || TopLevel(sql, "union", 0) >= 0)
                return sql;
            var qualified = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            foreach (string item in Split(sql.Substring(select + 6, from - select - 6), ","))
            {
                Match m = Regex.Match(item, @"^\s*(\w+)\.(\w+)\s*$");
                if (m.Success)
                    qualified[m.Groups[2].Value] = m.Groups[1].Value + "." + m.Groups[2].Value;
            }
            return sql.Substring(0, order) + Regex.Replace(sql.Substring(order), @"(?<![\w.@:])\w+(?![\w.(])",
                m => qualified.TryGetValue(m.Value, out string name) ? name : m.Value);
        }

        /// <summary>Oracle's "DELETE table WHERE ...", without FROM, which MariaDB needs.</summary>
        public static string DeleteFrom(string sql)
        {
            return sql == null ? null : Regex.Replace(sql, @"^(\s*delete)\s+(?!from\b)", "$1 from ", RegexOptions.IgnoreCase);
        }

        /// <summary>
        /// Oracle's outer join marker, which MariaDB lacks: in a SELECT whose WHERE holds
        /// "a.x = b.y(+)", table b is LEFT JOINed on the conditions that mark it, after the tables
        /// its conditions name; the other tables of the FROM stay a cross join in parentheses.
        /// Subqueries are rewritten the same way.
        /// </summary>
        public static string RewriteOuterJoins(string sql)
        {
            if (string.IsNullOrEmpty(sql) || sql.IndexOf("(+)", StringComparison.Ordinal) < 0)
                return sql;
            // Subqueries first: each "(select ...)" that holds a marker.
            var text = new StringBuilder(sql.Length);
            for (int i = 0; i < sql.Length; i++)
            {
                int skip = SkipQuotedOrComment(sql, i);
                if (skip > i)
                {
                    text.Append(sql, i, skip - i);
                    i = skip - 1;
                    continue;
                }
                if (sql[i] == '(' && Regex.IsMatch(sql.Substring(i + 1), @"^\s*select\b", RegexOptions.IgnoreCase))
                {
                    Arguments(sql, i, out int close);
                    if (close > 0)
                    {
                        text.Append('(').Append(RewriteOuterJoins(sql.Substring(i + 1, close - i - 1))).Append(')');
                        i = close;
                        continue;
                    }
                }
                text.Append(sql[i]);
            }
            sql = text.ToString();
            int from = TopLevel(sql, "from", 0), where = from < 0 ? -1 : TopLevel(sql, "where", from);
            if (where < 0)
                return sql;
            int end = sql.Length;
            foreach (string word in new[] { "group", "order", "having", "union", "connect", "start", "minus", "intersect", "for" })
            {
                int at = TopLevel(sql, word, where);
                if (at >= 0 && at < end)
                    end = at;
            }
            string fromText = sql.Substring(from + 4, where - from - 4), whereText = sql.Substring(where + 5, end - where - 5);
            if (whereText.IndexOf("(+)", StringComparison.Ordinal) < 0 || TopLevel(whereText, "or", 0) >= 0)
                return sql;
            var items = Split(fromText, ",");
            var aliases = new List<string>();
            foreach (string item in items)
            {
                string[] words = item.Trim().Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
                string alias = words[words.Length - 1];
                aliases.Add(alias.Substring(alias.LastIndexOf('.') + 1).ToLowerInvariant());
            }
            var kept = new List<string>();
            var on = new Dictionary<string, List<string>>();
            foreach (string condition in Split(whereText, "and"))
            {
                Match marked = Regex.Match(condition, @"(\w+)\.\w+\s*\(\+\)");
                if (!marked.Success)
                {
                    kept.Add(condition.Trim());
                    continue;
                }
                string alias = marked.Groups[1].Value.ToLowerInvariant();
                if (!on.ContainsKey(alias))
                    on[alias] = new List<string>();
                on[alias].Add(condition.Replace("(+)", "").Trim());
            }
            var joined = new List<string>();
            var inner = new List<string>();
            for (int n = 0; n < items.Count; n++)
                if (!on.ContainsKey(aliases[n]))
                {
                    inner.Add(items[n].Trim());
                    joined.Add(aliases[n]);
                }
            string result = inner.Count == 1 ? inner[0] : "(" + string.Join(", ", inner) + ")";
            var pending = Enumerable.Range(0, items.Count).Where(n => on.ContainsKey(aliases[n])).ToList();
            while (pending.Count > 0)
            {
                // The next table joined is one whose conditions name only tables already joined.
                int next = pending.Where(n => Regex.Matches(string.Join(" ", on[aliases[n]]), @"(\w+)\.\w+").Cast<Match>()
                    .Select(m => m.Groups[1].Value.ToLowerInvariant())
                    .All(a => a == aliases[n] || joined.Contains(a) || !aliases.Contains(a))).DefaultIfEmpty(pending[0]).First();
                pending.Remove(next);
                joined.Add(aliases[next]);
                result += " left join " + items[next].Trim() + " on (" + string.Join(" and ", on[aliases[next]]) + ")";
            }
            return sql.Substring(0, from + 4) + " " + result + " " + (kept.Count > 0 ? "where " + string.Join(" and ", kept) + " " : "") + sql.Substring(end);
        }

        /// <summary>Where the keyword stands outside parentheses, quotes and comments from start on, or -1.</summary>
        private static int TopLevel(string sql, string word, int start)
        {
            int depth = 0;
            for (int i = start; i < sql.Length; i++)
            {
                int skip = SkipQuotedOrComment(sql, i);
                if (skip > i)
                {
                    i = skip - 1;
                    continue;
                }
                if (sql[i] == '(')
                    depth++;
                else if (sql[i] == ')')
                    depth--;
                else if (depth == 0 && string.Compare(sql, i, word, 0, word.Length, StringComparison.OrdinalIgnoreCase) == 0
                    && (!IsNameStart(word[0]) || (i == 0 || !IsNamePart(sql[i - 1])) && (i + word.Length >= sql.Length || !IsNamePart(sql[i + word.Length]))))
                    return i;
            }
            return -1;
        }

        /// <summary>The text cut at each top-level separator (a comma or a keyword such as "and").</summary>
        private static List<string> Split(string sql, string separator)
        {
            var parts = new List<string>();
            int start = 0, search = 0, at;
            while ((at = TopLevel(sql, separator, search)) >= 0)
            {
                search = at + separator.Length;
                string part = sql.Substring(start, at - start);
                // The "and" of "between x and y" stays inside its condition.
                if (separator == "and" && Regex.Matches(part, @"\bbetween\b", RegexOptions.IgnoreCase).Count > Regex.Matches(part, @"\band\b", RegexOptions.IgnoreCase).Count)
                    continue;
                parts.Add(part);
                start = search;
            }
            parts.Add(sql.Substring(start));
            return parts;
        }

        /// <summary>A bind holding a 'DD/MM/YYYY' text compared with a date (or given to LAST_DAY) is read in the session's date format.</summary>
        public static string DateBinds(string sql, IEnumerable<(string Name, string Value)> binds)
        {
            foreach (var bind in binds.Where(b => Regex.IsMatch(b.Value, @"^\d{1,2}/\d{1,2}/\d{4}$")))
                sql = Regex.Replace(sql, @"(\bbetween|\band|[=<>]|\blast_day\s*\()(\s*)@" + bind.Name + @"\b", "$1$2str_to_date(@" + bind.Name + ", '%d/%m/%Y')", RegexOptions.IgnoreCase);
            return sql;
        }

        private enum Kind { None, Unknown, Number, Date }

        private static readonly Regex Operator = new Regex(@"^\s*([-+])(?!-)\s*"), Product = new Regex(@"^\s*[*/]");

        private const string Keywords = "interval|case|when|then|else|end|and|or|not|null|select|from|where|on|in|is|as|like|between|exists|distinct|prior|day";

        /// <summary>
        /// Oracle counts dates in days, MariaDB doesn't (there a date plus a number is a number): a
        /// date plus or minus a number becomes the date plus or minus an INTERVAL of days, and a
        /// date minus a date the days between them. A date is SYSDATE, a call that gives one (DATE,
        /// which TRUNC of a date became, the schema's ora_trunc_data and to_date, STR_TO_DATE,
        /// LAST_DAY, ADD_MONTHS) or a column of dates of the tables the statement names (by their
        /// aliases, from information_schema); a number is a numeric literal or another column of
        /// those tables. What can't be told apart stays as written.
        /// </summary>
        public static string DateArithmetic(string sql, Func<Dictionary<string, Dictionary<string, bool>>> columns)
        {
            if (string.IsNullOrEmpty(sql) || sql.IndexOf('+') < 0 && sql.IndexOf('-') < 0)
                return sql;
            Dictionary<string, Dictionary<string, bool>> tables = null;
            Dictionary<string, HashSet<string>> aliases = null;
            Kind Column(string name)
            {
                if (aliases == null)
                {
                    tables = columns();
                    aliases = new Dictionary<string, HashSet<string>>(StringComparer.OrdinalIgnoreCase);
                    foreach (Match m in Regex.Matches(sql, @"(?<![\w$#.])([a-z_][\w$#]*)(?![\w$#]*\s*[.(])(?=(\s+(?:as\s+)?([a-z_][\w$#]*))?)", RegexOptions.IgnoreCase))
                        if (tables.ContainsKey(m.Groups[1].Value))
                            foreach (string alias in new[] { m.Groups[1].Value, m.Groups[3].Value })
                                if (alias.Length > 0 && !Regex.IsMatch(alias, "^(" + Keywords + "|left|right|inner|outer|full|cross|join|order|group|union|having|connect|start|for|set|values|using|minus|intersect|into)$", RegexOptions.IgnoreCase))
                                {
                                    if (!aliases.TryGetValue(alias, out HashSet<string> named))
                                        aliases[alias] = named = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
                                    named.Add(m.Groups[1].Value);
                                }
                }
                int dot = name.LastIndexOf('.');
                IEnumerable<string> candidates = dot < 0 ? aliases.Values.SelectMany(t => t)
                    : aliases.TryGetValue(name.Substring(0, dot), out HashSet<string> found) ? found : Enumerable.Empty<string>();
                string column = name.Substring(dot + 1);
                var kinds = candidates.Distinct(StringComparer.OrdinalIgnoreCase).Where(t => tables[t].ContainsKey(column)).Select(t => tables[t][column]).Distinct().ToList();
                return kinds.Count != 1 ? Kind.Unknown : kinds[0] ? Kind.Date : Kind.Number;
            }
            return DateArithmetic(sql, 0, sql.Length, Column);
        }

        private static string DateArithmetic(string sql, int start, int end, Func<string, Kind> column)
        {
            var result = new StringBuilder(end - start + 16);
            int i = start;
            while (i < end)
            {
                int skip = SkipQuotedOrComment(sql, i);
                if (skip > i)
                {
                    result.Append(sql, i, Math.Min(skip, end) - i);
                    i = skip;
                    continue;
                }
                int after = Term(sql, i, end, column, out string text, out Kind kind, out string name);
                if (after == i)
                {
                    result.Append(sql[i]);
                    i++;
                    continue;
                }
                // A date, then each "+ x" or "- x" that follows it, left to right as Oracle reads them.
                Match op;
                while ((op = Operator.Match(sql, after, end - after)).Success)
                {
                    if (name != null)
                        kind = column(name);
                    if (kind != Kind.Date)
                        break;
                    int next = Term(sql, after + op.Length, end, column, out string right, out Kind rightKind, out string rightName);
                    if (next == after + op.Length || Product.Match(sql, next, end - next).Success)
                        break;
                    if (rightName != null)
                        rightKind = column(rightName);
                    if (op.Groups[1].Value == "-" && rightKind == Kind.Date)
                    {
                        text = text.StartsWith("date(") && right.StartsWith("date(") ? "datediff(" + text + ", " + right + ")"
                            : "(timestampdiff(second, " + right + ", " + text + ") / 86400e0)";
                        after = next;
                        break;
                    }
                    if (rightKind != Kind.Number && (op.Groups[1].Value == "-" || rightKind != Kind.Unknown))
                        break;
                    text += " " + op.Groups[1].Value + " interval (" + right + ") day";
                    name = null;
                    after = next;
                }
                result.Append(text);
                i = after;
            }
            return result.ToString();
        }

        /// <summary>
        /// The term at i (a name, a call, a number, a bind or a parenthesis, whose insides are
        /// rewritten), its end, and what it gives; name is set where a column's type decides it.
        /// </summary>
        private static int Term(string sql, int i, int end, Func<string, Kind> column, out string text, out Kind kind, out string name)
        {
            text = name = null;
            kind = Kind.Unknown;
            char c = sql[i];
            if (c == '(')
            {
                Arguments(sql, i, out int close);
                if (close < 0 || close >= end)
                    return i;
                text = "(" + DateArithmetic(sql, i + 1, close, column) + ")";
                return close + 1;
            }
            if (i > 0 && (IsNamePart(sql[i - 1]) || sql[i - 1] == '.'))
                return i;
            int n = i + 1;
            if (c == ':' && n < end && IsNameStart(sql[n]) || char.IsDigit(c))
            {
                while (n < end && (IsNamePart(sql[n]) || char.IsDigit(c) && sql[n] == '.'))
                    n++;
                text = sql.Substring(i, n - i);
                kind = char.IsDigit(c) ? Kind.Number : Kind.Unknown;
                return n;
            }
            if (!IsNameStart(c))
                return i;
            while (n < end && (IsNamePart(sql[n]) || sql[n] == '.' && n + 1 < end && IsNameStart(sql[n + 1])))
                n++;
            text = sql.Substring(i, n - i);
            int open = n;
            while (open < end && char.IsWhiteSpace(sql[open]))
                open++;
            if (open < end && sql[open] == '(')
            {
                Arguments(sql, open, out int close);
                if (close < 0 || close >= end)
                    return i;
                kind = Regex.IsMatch(text, "^(sysdate|date|ora_trunc_data|to_date|str_to_date|last_day|add_months)$", RegexOptions.IgnoreCase) ? Kind.Date : Kind.Unknown;
                text = sql.Substring(i, open - i) + "(" + DateArithmetic(sql, open + 1, close, column) + ")";
                return close + 1;
            }
            if (text.Equals("sysdate", StringComparison.OrdinalIgnoreCase))
                kind = Kind.Date;
            else if (Regex.IsMatch(text, "^(" + Keywords + ")$", RegexOptions.IgnoreCase))
                kind = Kind.None;
            else
                name = text;
            return n;
        }

        /// <summary>
        /// MariaDB's TO_CHAR takes dates only: TO_CHAR(x) becomes CONCAT(x), a number's text without
        /// the trailing zeros of its scale as Oracle writes it ("1.5000" is "1.5"), and TO_CHAR(x, format)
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
                    // A 'DD/MM/YYYY' text compared with a date is read in the session's date format.
                    string text = sql.Substring(i, skip - i);
                    if (Regex.IsMatch(text, @"^'\d{1,2}/\d{1,2}/\d{4}'$") && Regex.IsMatch(result.ToString(), @"(\bbetween|\band|[=<>])\s*$", RegexOptions.IgnoreCase))
                        text = "str_to_date(" + text + ", '%d/%m/%Y')";
                    // So is a day written before a month: '01/'||TO_CHAR(x, 'mm/yyyy').
                    Match mes = Regex.Match(sql.Substring(skip), @"^\s*\|\|\s*to_char\s*(?=\()", RegexOptions.IgnoreCase);
                    if (mes.Success && Regex.IsMatch(text, @"^'\d{1,2}/'$") && Regex.IsMatch(result.ToString(), @"(\bbetween|\band|[=<>])\s*$", RegexOptions.IgnoreCase))
                    {
                        Arguments(sql, skip + mes.Length, out int fim);
                        if (fim > 0)
                        {
                            result.Append("str_to_date(" + text + "||" + RewriteFunctions("to_char" + sql.Substring(skip + mes.Length, fim + 1 - skip - mes.Length), bareFunctions) + ", '%d/%m/%Y')");
                            i = fim + 1;
                            continue;
                        }
                    }
                    // Oracle ends a line at "--"; MariaDB only at "-- " ("--a.x" is minus minus a.x).
                    if (text.StartsWith("--", StringComparison.Ordinal))
                        text = "-- " + text.Substring(2);
                    result.Append(text);
                    i = skip;
                    continue;
                }
                if (char.IsDigit(sql[i]) && (i == 0 || !(IsNamePart(sql[i - 1]) || sql[i - 1] == '.')))
                {
                    // Oracle ends a number at its first letter ("1and" is "1 and"); MariaDB reads
                    // "1and" as a name, so a word written against a number gets its space.
                    int end = i;
                    while (end < sql.Length && (char.IsDigit(sql[end]) || sql[end] == '.'))
                        end++;
                    result.Append(sql, i, end - i);
                    bool exponent = end + 1 < sql.Length && char.ToLowerInvariant(sql[end]) == 'e' && (char.IsDigit(sql[end + 1]) || sql[end + 1] == '-' || sql[end + 1] == '+');
                    if (end < sql.Length && IsNameStart(sql[end]) && !exponent)
                        result.Append(' ');
                    i = end;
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
                            result.Append(args.Count == 1 ? "regexp_replace(concat(" + args[0] + "), '^(-?[0-9]+)(?:[.]0*|([.][0-9]*[1-9])0*)$', '\\1\\2')" : "ora_to_char(" + args[0] + ", " + args[1] + ")");
                            i = close + 1;
                            continue;
                        }
                    }
                    if (string.Equals(name, "trunc", StringComparison.OrdinalIgnoreCase) && open < sql.Length && sql[open] == '(')
                    {
                        List<string> args = Arguments(sql, open, out int close);
                        if (close > 0 && args.Count > 0 && args.Count <= 2)
                        {
                            for (int a = 0; a < args.Count; a++)
                                args[a] = RewriteFunctions(args[a], bareFunctions);
                            string truncado = Trunc(args);
                            result.Append(truncado);
                            i = close + 1;
                            // A date cut by TRUNC takes days as SYSDATE does: TRUNC(d, 'MONTH') - 1.
                            Match diasTrunc = truncado.StartsWith("ora_trunc_data(")
                                ? Regex.Match(sql.Substring(i), @"^\s*([-+])\s*(\d+)\b(?!\s*[*/.])") : Match.Empty;
                            if (diasTrunc.Success)
                            {
                                result.Append(' ').Append(diasTrunc.Groups[1].Value).Append(" interval ").Append(diasTrunc.Groups[2].Value).Append(" day");
                                i += diasTrunc.Length;
                            }
                            continue;
                        }
                    }
                    // TO_DATE(text) reads the session's date format, DD/MM/RRRR, whose separators Oracle
                    // lets go missing: the schema's to_date with that format over the digits.
                    if (string.Equals(name, "to_date", StringComparison.OrdinalIgnoreCase) && open < sql.Length && sql[open] == '(')
                    {
                        List<string> args = Arguments(sql, open, out int close);
                        if (close > 0 && args.Count == 1)
                        {
                            result.Append("to_date(regexp_replace(" + RewriteFunctions(args[0], bareFunctions) + ", '[^0-9]', ''), 'DDMMYYYY')");
                            i = close + 1;
                            continue;
                        }
                    }
                    // ROWNUM = 1 in a correlated EXISTS makes MariaDB find no row; there it changes nothing, so it goes.
                    if (string.Equals(name, "exists", StringComparison.OrdinalIgnoreCase) && open < sql.Length && sql[open] == '(')
                    {
                        List<string> args = Arguments(sql, open, out int close);
                        if (close > 0 && args.Count == 1)
                        {
                            string inner = Regex.Replace(args[0], @"\s+and\s+rownum\s*=\s*1\s*$", " ", RegexOptions.IgnoreCase);
                            result.Append(name).Append(" (").Append(RewriteFunctions(inner, bareFunctions)).Append(')');
                            i = close + 1;
                            continue;
                        }
                    }
                    // LAST_DAY of a date written as text reads it in the session's date format, DD/MM/YYYY.
                    Match texto = string.Equals(name, "last_day", StringComparison.OrdinalIgnoreCase)
                        ? Regex.Match(sql.Substring(end), @"^\s*\(\s*('\d{1,2}/\d{1,2}/\d{4}')\s*\)") : Match.Empty;
                    if (texto.Success)
                    {
                        result.Append("last_day(str_to_date(").Append(texto.Groups[1].Value).Append(", '%d/%m/%Y'))");
                        i = end + texto.Length;
                        continue;
                    }
                    // Oracle's date arithmetic in days: SYSDATE - 30 is MariaDB's SYSDATE - INTERVAL 30 DAY.
                    Match days = string.Equals(name, "sysdate", StringComparison.OrdinalIgnoreCase)
                        ? Regex.Match(sql.Substring(end), @"^\s*([-+])\s*(\d+)\b(?!\s*[*/.])") : Match.Empty;
                    if (days.Success)
                    {
                        result.Append(name).Append(' ').Append(days.Groups[1].Value).Append(" interval ").Append(days.Groups[2].Value).Append(" day");
                        i = end + days.Length;
                        continue;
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

        /// <summary>
        /// Oracle's TRUNC takes a date or a number, which MariaDB can't tell apart in one function:
        /// a second argument in quotes that is not a number is a date format (the schema's
        /// ora_trunc_data); a lone argument that names a date (SYSDATE, a column of dates by the
        /// project's names: data..., emissao, vencto, ...) keeps its day (DATE); anything else is
        /// a number cut to its decimals (TRUNCATE).
        /// </summary>
        private static string Trunc(List<string> args)
        {
            string value = args[0].Trim();
            if (args.Count == 2)
            {
                string second = args[1].Trim();
                bool quoted = second.Length > 1 && second[0] == '\'' && second[second.Length - 1] == '\'';
                string inner = quoted ? second.Substring(1, second.Length - 2) : second;
                if (quoted && !Regex.IsMatch(inner, @"^\s*-?\d+\s*$"))
                    return "ora_trunc_data(" + value + ", " + second + ")";
                return "truncate(" + value + ", " + inner + ")";
            }
            if (Regex.IsMatch(value, @"sysdate|dat|emissao|vencto|validade|mes_ano|atualiza|inicio|\bfim\b|_fim|entrada|fechamento|hora|baixa|pagto|movto|cadastro|demissao|fabricacao|add_months|last_day", RegexOptions.IgnoreCase))
                return "date(" + value + ")";
            return "truncate(" + value + ", 0)";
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
