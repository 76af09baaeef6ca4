// Stands in for the Jet/ACE Excel ISAM: a workbook read with ExcelDataReader, each sheet a table "Name$".
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using ExcelDataReader;

namespace Jet.OleDb
{
    internal sealed class ExcelWorkbook
    {
        private static readonly Regex SelectFrom = new Regex(@"^\s*SELECT\s+(DISTINCT\s+)?(.+?)\s+FROM\s+(.+?)\s*;?\s*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
        private readonly List<DataTable> sheets = new List<DataTable>();

        public ExcelWorkbook(string path, bool header)
        {
            using (var stream = File.Open(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            using (var reader = ExcelReaderFactory.CreateReader(stream))
                do
                {
                    var rows = new List<object[]>();
                    while (reader.Read())
                    {
                        var row = new object[reader.FieldCount];
                        for (int i = 0; i < row.Length; i++) row[i] = reader.GetValue(i);
                        rows.Add(row);
                    }
                    sheets.Add(Sheet(reader.Name, rows, header));
                } while (reader.NextResult());
        }

        // Jet names a sheet Name$, quoted as 'Name$' when it holds other than letters, digits and _.
        private static string TableName(string sheet) =>
            Regex.IsMatch(sheet, @"^\w+$") ? sheet + "$" : "'" + sheet.Replace("'", "''") + "$'";

        private static DataTable Sheet(string name, List<object[]> rows, bool header)
        {
            var table = new DataTable(TableName(name));
            int width = rows.Count == 0 ? 0 : rows.Max(r => r.Length);
            int first = header && rows.Count > 0 ? 1 : 0;
            for (int c = 0; c < width; c++)
            {
                string title = first == 1 && c < rows[0].Length ? Convert.ToString(rows[0][c])?.Trim() : null;
                if (string.IsNullOrEmpty(title) || table.Columns.Contains(title)) title = "F" + (c + 1);
                // A column of one kind of value keeps its type; mixed columns are read as text (IMEX=1).
                var types = rows.Skip(first).Where(r => c < r.Length && r[c] != null).Select(r => r[c].GetType()).Distinct().ToList();
                table.Columns.Add(title, types.Count == 1 ? types[0] : typeof(string));
            }
            foreach (var r in rows.Skip(first))
            {
                var values = new object[width];
                for (int c = 0; c < width; c++)
                {
                    object v = c < r.Length ? r[c] : null;
                    values[c] = v == null ? DBNull.Value : table.Columns[c].DataType == typeof(string) ? Convert.ToString(v) : v;
                }
                table.Rows.Add(values);
            }
            return table;
        }

        private static string Plain(string name) => name.Trim().Trim('[', ']', '`').Replace("''", "'").Trim('\'');

        /// <summary>
        /// A name without the trailing $ also finds the sheet here, while Jet reads such a bare
        /// name as a named range and not as a sheet.
        /// </summary>
        private DataTable Find(string name)
        {
            string key = Plain(name);
            return sheets.FirstOrDefault(s => string.Equals(Plain(s.TableName), key, StringComparison.OrdinalIgnoreCase))
                ?? sheets.FirstOrDefault(s => string.Equals(Plain(s.TableName), key + "$", StringComparison.OrdinalIgnoreCase))
                ?? throw new InvalidOperationException("The Microsoft Jet database engine could not find the object '" + key + "'.");
        }

        /// <summary>Runs SELECT * FROM [Sheet$] or SELECT [DISTINCT] [col], … FROM [Sheet$].</summary>
        public DataTable Select(string sql)
        {
            Match m = SelectFrom.Match(sql);
            // Only a column list, DISTINCT and one sheet are understood. Anything after the sheet
            // name, such as WHERE or ORDER BY, ends up in the name and fails in Find, where Jet
            // would run it.
            if (!m.Success) throw new InvalidOperationException("Syntax error in query: " + sql);
            DataTable table = Find(m.Groups[3].Value);
            string list = m.Groups[2].Value.Trim();
            string[] columns = list == "*" ? table.Columns.Cast<DataColumn>().Select(c => c.ColumnName).ToArray()
                : list.Split(',').Select(c => c.Trim().Trim('[', ']', '`')).ToArray();
            foreach (string c in columns)
                if (!table.Columns.Contains(c)) throw new InvalidOperationException("No value given for one or more required parameters.");
            return new DataView(table).ToTable(table.TableName, m.Groups[1].Success, columns);
        }

        public DataTable Schema(Guid schema, object[] restrictions)
        {
            string Restriction(int i) => restrictions != null && restrictions.Length > i ? restrictions[i] as string : null;
            bool Matches(string value, string restriction) => restriction == null || string.Equals(value, restriction, StringComparison.OrdinalIgnoreCase);
            // The rowset holds only these columns, and only the Tables and Columns schemas are
            // served. Jet's rowsets also carry columns such as TABLE_GUID or DATA_TYPE.
            var result = new DataTable();
            foreach (var c in new[] { "TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME" }) result.Columns.Add(c);
            bool columns = schema == OleDbSchemaGuid.Columns;
            if (!columns && schema != OleDbSchemaGuid.Tables) throw new NotSupportedException("Schema rowset " + schema + " is not supported.");
            result.Columns.Add(columns ? "COLUMN_NAME" : "TABLE_TYPE");
            if (columns) result.Columns.Add("ORDINAL_POSITION", typeof(long));
            foreach (DataTable t in sheets.OrderBy(s => s.TableName, StringComparer.OrdinalIgnoreCase))
            {
                if (!Matches(t.TableName, Restriction(2))) continue;
                if (!columns)
                {
                    if (Matches("TABLE", Restriction(3))) result.Rows.Add(null, null, t.TableName, "TABLE");
                    continue;
                }
                foreach (DataColumn c in t.Columns)
                    if (Matches(c.ColumnName, Restriction(3))) result.Rows.Add(null, null, t.TableName, c.ColumnName, c.Ordinal + 1);
            }
            return result;
        }
    }
}
