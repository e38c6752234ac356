// Stands in for SQL Server's T-SQL dialect: rewrites, at run time, the forms of the program's SQL
// that MariaDB (sql_mode MSSQL,NO_BACKSLASH_ESCAPES) lacks. The SQL text in the program stays as
// written. String literals are masked first, so no rule touches their contents.
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace SqlServer
{
    public static class TSql
    {
        const RegexOptions I = RegexOptions.IgnoreCase;
        static readonly Regex Literal = new Regex("'(?:[^']|'')*'");
        static readonly Regex Placeholder = new Regex("\u0001(\\d+)\u0002");
        static readonly Regex Dbo = new Regex(@"\[dbo\]\.|\bdbo\.", I);
        static readonly Regex SysTablesColumn = new Regex(@"\bsys\.tables\.", I);
        static readonly Regex SysTables = new Regex(@"\bsys\.tables\b", I);
        // SQL Server's transaction with XACT_ABORT (any error rolls it back): MariaDB's own form.
        static readonly Regex Transaction = new Regex(@"\bSET\s+XACT_ABORT\s+ON\b|\b(BEGIN|COMMIT)\s+TRAN(?:SACTION)?\b", I);
        // A new statement starts at INSERT/UPDATE/DELETE or SELECT SCOPE_IDENTITY when no ';' is there.
        static readonly Regex StatementStart = new Regex(@"\b(?:INSERT|UPDATE|DELETE)\b|\bSELECT\s+SCOPE_IDENTITY\b", I);
        static readonly Regex Percent = new Regex(@"\bTOP\s*\(\s*100\s*\)\s*PERCENT\b", I);
        static readonly Regex Top = new Regex(@"^(\s*SELECT)\s+TOP\s*(?:\(\s*(\d+)\s*\)|(\d+))", I);
        static readonly Regex DeleteWithoutFrom = new Regex(@"\bDELETE\s+(?!\s|FROM\b)", I);
        static readonly Regex ScopeIdentity = new Regex(@"\bSCOPE_IDENTITY\s*\(\s*\)", I);
        static readonly Regex GluedKeyword = new Regex(@"(?<![\w.])(\d+(?:\.\d+)?)(AND|OR)\b", I);
        static readonly Regex Function = new Regex(@"\b(CONVERT|ISNULL|ROUND)\s*\(", I);
        const string Operand = @"(?:N?\u0001\d+\u0002|[\w.]+(?:\s*\((?:[^()]|\([^()]*\))*\))?)";
        static readonly Regex PlusChain = new Regex("(?<op>" + Operand + @")(?:\s*\+\s*(?<op>" + Operand + "))+");

        /// <summary>The T-SQL text as MariaDB takes it.</summary>
        public static string Cevir(string sql)
        {
            if (string.IsNullOrEmpty(sql)) return sql;
            var literals = new List<string>();
            string s = Literal.Replace(sql, m => { literals.Add(m.Value); return "\u0001" + (literals.Count - 1) + "\u0002"; });
            s = Dbo.Replace(s, "");
            s = SysTablesColumn.Replace(s, "sys_tables.");
            // sys.tables here offers only the columns name and type, with type 'U' for each base
            // table of the current database; SQL Server's other sys.tables columns do not exist.
            s = SysTables.Replace(s, "(SELECT table_name AS name, 'U' AS type FROM information_schema.tables" +
                " WHERE table_schema = DATABASE() AND table_type = 'BASE TABLE') AS sys_tables");
            s = Transaction.Replace(s, m => m.Groups[1].Value == "" ? "" : m.Groups[1].Value.ToUpper() == "BEGIN" ? "START TRANSACTION" : "COMMIT");
            var statements = new List<string>();
            foreach (string part in s.Split(';'))
            {
                int start = 0;
                foreach (Match m in StatementStart.Matches(part))
                {
                    if (part.Substring(start, m.Index - start).Trim().Length == 0) continue;
                    statements.Add(part.Substring(start, m.Index - start));
                    start = m.Index;
                }
                statements.Add(part.Substring(start));
            }
            s = string.Join(";", statements.Where(x => x.Trim().Length > 0).Select(Statement));
            return Placeholder.Replace(s, m => literals[int.Parse(m.Groups[1].Value)]);
        }

        static string Statement(string s)
        {
            s = Percent.Replace(s, "");
            s = DeleteWithoutFrom.Replace(s, "DELETE FROM ");
            s = ScopeIdentity.Replace(s, "LAST_INSERT_ID()");
            s = GluedKeyword.Replace(s, "$1 $2");
            s = Functions(s);
            s = PlusChain.Replace(s, m => m.Groups["op"].Captures.Cast<Capture>().Any(c => c.Value.Contains("\u0001"))
                ? "CONCAT(" + string.Join(", ", m.Groups["op"].Captures.Cast<Capture>().Select(c => c.Value)) + ")"
                : m.Value);
            Match top = Top.Match(s);
            if (top.Success)
                s = top.Groups[1].Value + s.Substring(top.Length).TrimEnd() + " LIMIT " + top.Groups[2].Value + top.Groups[3].Value;
            return s;
        }

        // CONVERT(type, x [, style]) -> CAST(x AS type), ISNULL(a, b) -> IFNULL(a, b),
        // ROUND(x, n, f) with f <> 0 (truncate) -> TRUNCATE(x, n).
        static string Functions(string s)
        {
            var sb = new StringBuilder();
            int pos = 0;
            for (Match m = Function.Match(s); m.Success; m = Function.Match(s, pos))
            {
                var args = new List<string>();
                int depth = 0, from = m.Index + m.Length, i = from;
                for (; i < s.Length; i++)
                {
                    char c = s[i];
                    if (c == '(') depth++;
                    else if (c == ')' && depth-- == 0) break;
                    else if (c == ',' && depth == 0) { args.Add(s.Substring(from, i - from)); from = i + 1; }
                }
                if (i >= s.Length) break;
                args.Add(s.Substring(from, i - from));
                args = args.Select(a => Functions(a).Trim()).ToList();
                string name = m.Groups[1].Value.ToUpperInvariant(), r;
                // A third CONVERT argument, the style SQL Server uses to format dates and numbers
                // as text, is dropped: Cast gets only the type and the value.
                if (name == "CONVERT" && args.Count >= 2) r = Cast(args[0], args[1]);
                else if (name == "ISNULL" && args.Count == 2) r = "IFNULL(" + args[0] + ", " + args[1] + ")";
                else if (name == "ROUND" && args.Count == 3 && args[2] != "0") r = "TRUNCATE(" + args[0] + ", " + args[1] + ")";
                else if (name == "ROUND" && args.Count == 3) r = "ROUND(" + args[0] + ", " + args[1] + ")";
                else r = m.Groups[1].Value + "(" + string.Join(", ", args) + ")";
                sb.Append(s, pos, m.Index - pos).Append(r);
                pos = i + 1;
            }
            return sb.Append(s.Substring(pos)).ToString();
        }

        static string Cast(string type, string x)
        {
            Match t = Regex.Match(type, @"^\[?(\w+)\]?\s*(\(.*\))?$");
            switch (t.Groups[1].Value.ToLowerInvariant())
            {
                case "bit": return "(" + x + " <> 0)";
                case "int": case "bigint": case "smallint": case "tinyint": return "CAST(" + x + " AS SIGNED)";
                case "float": case "real": return "CAST(" + x + " AS DOUBLE)";
                case "datetime": case "smalldatetime": return "CAST(" + x + " AS DATETIME)";
                case "date": return "CAST(" + x + " AS DATE)";
                // A bare money or decimal becomes MariaDB's DECIMAL with no fraction digits,
                // whereas SQL Server's money keeps four.
                case "decimal": case "numeric": case "money": return "CAST(" + x + " AS DECIMAL" + t.Groups[2].Value + ")";
                default: return "CAST(" + x + " AS CHAR" + t.Groups[2].Value + ")";
            }
        }
    }
}
