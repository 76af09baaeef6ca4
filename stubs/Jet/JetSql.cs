// Stands in for the Jet SQL dialect: rewrites the Jet statements the program sends into SQLite SQL.
using System;
using System.Collections.Generic;
using System.Data.SQLite;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;

namespace Jet.OleDb
{
    internal static class JetSql
    {
        private const RegexOptions IC = RegexOptions.IgnoreCase | RegexOptions.CultureInvariant;
        private const string AfterName = @"(?<=[`\]\w]\s+)";
        private static readonly Regex AlterColumn = new Regex(@"^\s*ALTER\s+TABLE\s+\S+\s+ALTER\s+COLUMN\b", IC);
        private static readonly Regex Ddl = new Regex(@"^\s*(CREATE|ALTER)\b", IC);
        private static readonly Regex Counter = new Regex(@"([`\[]?(\w+)[`\]]?)\s+COUNTER\b", IC);
        private static readonly Regex Single = new Regex(AfterName + @"SINGLE\b", IC);
        private static readonly Regex Long = new Regex(AfterName + @"LONG\b", IC);
        private static readonly Regex Text = new Regex(AfterName + @"(LONGTEXT|TEXT|VARCHAR|CHAR|MEMO)\b(\s*\(\s*\d+\s*\))?", IC);
        private static readonly Regex Index = new Regex(@"^(\s*create\s+(?:unique\s+)?index\s+)[`\[]?(\w+)[`\]]?(\s+on\s+)[`\[]?(\w+)[`\]]?", IC);
        private static readonly Regex Derived = new Regex(@"\[\s*(SELECT\b[^\]]*?)\s*;?\s*\]\s*\.", IC);
        private static readonly Regex Quoted = new Regex(@"'(?:[^']|'')*'|""(?:[^""]|"""")*""|`[^`]*`|\[[^\]]*\]");
        private static readonly Regex PlusBefore = new Regex(@"\s*\+\s*$");
        private static readonly Regex PlusAfter = new Regex(@"^\s*\+\s*");

        /// <summary>SQLite text of a Jet statement; null for a statement that SQLite needs not run (ALTER COLUMN: its types are not enforced).</summary>
        public static string Translate(string sql)
        {
            if (AlterColumn.IsMatch(sql)) return null;
            if (Ddl.IsMatch(sql))
            {
                Match m = Counter.Match(sql);
                if (m.Success)
                {
                    sql = Counter.Replace(sql, "$1 INTEGER PRIMARY KEY AUTOINCREMENT", 1);
                    sql = Regex.Replace(sql, @",\s*constraint\s+\S+\s+primary\s+key\s*\(\s*[`\[]?" + m.Groups[2].Value + @"[`\]]?\s*\)", "", IC);
                }
                sql = Single.Replace(sql, "REAL");
                sql = Long.Replace(sql, "INTEGER");
                sql = Text.Replace(sql, "TEXT COLLATE NOCASE");
                // Index names are per table in Jet and per database in SQLite.
                return Index.Replace(sql, "$1`$4_$2`$3`$4`");
            }
            sql = Derived.Replace(sql, "($1)");
            // Jet joins strings with +, SQLite with ||: every + beside a string literal is a join.
            var parts = new List<string>();
            int at = 0;
            foreach (Match q in Quoted.Matches(sql))
            {
                parts.Add(sql.Substring(at, q.Index - at));
                parts.Add(q.Value);
                at = q.Index + q.Length;
            }
            parts.Add(sql.Substring(at));
            var sb = new StringBuilder();
            // A + between columns or parameters is left as addition, where Jet would join two
            // strings with it. Jet's & join is passed on unchanged, and SQLite reads it as bitwise
            // AND.
            for (int i = 0; i < parts.Count; i++)
            {
                string p = parts[i];
                if (i % 2 == 0)
                {
                    if (i + 1 < parts.Count && parts[i + 1].StartsWith("'")) p = PlusBefore.Replace(p, " || ");
                    if (i > 0 && parts[i - 1].StartsWith("'")) p = PlusAfter.Replace(p, " || ");
                }
                sb.Append(p);
            }
            return sb.ToString();
        }

        /// <summary>The table named after the outermost FROM of a SELECT, or null.</summary>
        public static string OuterTable(string sql)
        {
            int depth = 0;
            string plain = Quoted.Replace(sql, q => q.Value[0] == '\'' || q.Value[0] == '"' ? new string('_', q.Length) : q.Value);
            for (int i = 0; i < plain.Length; i++)
            {
                char c = plain[i];
                if (c == '(') depth++;
                else if (c == ')') depth--;
                else if (depth == 0)
                {
                    Match m = Regex.Match(plain.Substring(i), @"^\bFROM\s+[`\[]?(\w+)", IC);
                    if (m.Success && (i == 0 || !char.IsLetterOrDigit(plain[i - 1]))) return m.Groups[1].Value;
                }
            }
            return null;
        }

        internal sealed class UCase : SQLiteFunction
        {
            public override object Invoke(object[] args) =>
                args[0] == null || args[0] is DBNull ? (object)DBNull.Value : Convert.ToString(args[0], CultureInfo.InvariantCulture).ToUpperInvariant();
        }
    }
}
