// Stands in for the ExcelDataReader 2.x API (namespace Excel: ExcelReaderFactory, IExcelDataReader with
// IsFirstRowAsColumnNames and AsDataSet), handing on to ExcelDataReader 3.6.0. The types sit in EVRAZO
// (found unqualified) and EVRAZO.Excel (found as Excel.X ahead of the Microsoft.Office.Interop.Excel aliases).
using System.Data;
using System.IO;

namespace EVRAZO
{
    public interface IExcelDataReader
    {
        bool IsFirstRowAsColumnNames { get; set; }
        DataSet AsDataSet();
        void Close();
    }

    public class ExcelReaderFactory
    {
        /// <summary>A .xls (BIFF) workbook.</summary>
        public static Excel.IExcelDataReader CreateBinaryReader(Stream stream) =>
            new ExcelDataReaderV2(ExcelDataReader.ExcelReaderFactory.CreateBinaryReader(stream));

        /// <summary>A .xlsx (Open XML) workbook.</summary>
        public static Excel.IExcelDataReader CreateOpenXmlReader(Stream stream) =>
            new ExcelDataReaderV2(ExcelDataReader.ExcelReaderFactory.CreateOpenXmlReader(stream));
    }

    /// <summary>Each sheet becomes a table named after it, cells as read (empty cells DBNull).</summary>
    internal class ExcelDataReaderV2 : Excel.IExcelDataReader
    {
        private readonly ExcelDataReader.IExcelDataReader reader;

        internal ExcelDataReaderV2(ExcelDataReader.IExcelDataReader reader) { this.reader = reader; }

        public bool IsFirstRowAsColumnNames { get; set; }

        public DataSet AsDataSet()
        {
            var result = new DataSet();
            reader.Reset();
            do
            {
                var table = result.Tables.Add(reader.Name);
                for (int i = 0; i < reader.FieldCount; i++)
                    table.Columns.Add("Column" + i, typeof(object));
                bool header = IsFirstRowAsColumnNames;
                while (reader.Read())
                {
                    if (header)
                    {
                        for (int i = 0; i < reader.FieldCount; i++)
                        {
                            string name = System.Convert.ToString(reader.GetValue(i));
                            if (name != "" && !table.Columns.Contains(name)) table.Columns[i].ColumnName = name;
                        }
                        header = false;
                        continue;
                    }
                    var values = new object[reader.FieldCount];
                    for (int i = 0; i < values.Length; i++) values[i] = reader.GetValue(i) ?? System.DBNull.Value;
                    table.Rows.Add(values);
                }
            } while (reader.NextResult());
            return result;
        }

        public void Close() => reader.Close();
    }
}

namespace EVRAZO.Excel
{
    public interface IExcelDataReader : EVRAZO.IExcelDataReader { }

    public class ExcelReaderFactory : EVRAZO.ExcelReaderFactory { }
}
