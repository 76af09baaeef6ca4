// Stands in for System.Data.OleDb.OleDbConnection (Jet 4.0 / ACE 12.0 providers): a database is an SQLite file,
// a data source with Extended Properties=Excel… is a workbook read with ExcelDataReader.
using System;
using System.Data;
using System.Data.Common;
using System.Data.SQLite;
using System.IO;

namespace Jet.OleDb
{
    public sealed class OleDbConnection : DbConnection
    {
        private string connectionString = "";
        private ConnectionState state = ConnectionState.Closed;
        internal SQLiteConnection Sqlite;
        internal ExcelWorkbook Workbook;

        public OleDbConnection() { }
        public OleDbConnection(string connectionString) { ConnectionString = connectionString; }

        public override string ConnectionString
        {
            get => connectionString;
            set
            {
                if (state != ConnectionState.Closed) throw new InvalidOperationException("The ConnectionString property cannot be changed while the connection is open.");
                connectionString = value ?? "";
            }
        }

        public override string Database => "";
        public override string DataSource => FilePath(connectionString);
        /// <summary>
        /// Reports the SQLite version, or an empty string for a workbook, not the Jet or ACE
        /// provider's version.
        /// </summary>
        public override string ServerVersion => Sqlite != null ? Sqlite.ServerVersion : "";
        public override ConnectionState State => state;

        // Data Source of a Jet/ACE connection string, with Windows separators turned into this system's.
        internal static string FilePath(string cs)
        {
            var b = new DbConnectionStringBuilder { ConnectionString = cs };
            string path = b.TryGetValue("Data Source", out object v) ? Convert.ToString(v).Trim() : "";
            return Path.DirectorySeparatorChar == '/' ? path.Replace('\\', '/') : path;
        }

        private static string ExtendedProperties(string cs)
        {
            var b = new DbConnectionStringBuilder { ConnectionString = cs };
            return b.TryGetValue("Extended Properties", out object v) ? Convert.ToString(v) : "";
        }

        internal static SQLiteConnection OpenSqlite(string path)
        {
            var c = new SQLiteConnection(new SQLiteConnectionStringBuilder { DataSource = path, DateTimeFormat = SQLiteDateFormats.InvariantCulture }.ConnectionString);
            c.Open();
            c.BindFunction(new SQLiteFunctionAttribute("UCASE", 1, FunctionType.Scalar), new JetSql.UCase());
            using (var p = c.CreateCommand())
            {
                p.CommandText = "PRAGMA journal_mode=WAL; PRAGMA busy_timeout=30000;";
                p.ExecuteNonQuery();
            }
            return c;
        }

        public override void Open()
        {
            if (state == ConnectionState.Open) throw new InvalidOperationException("The connection is already open.");
            string path = FilePath(connectionString);
            // A missing file throws FileNotFoundException here, while the real provider reports it
            // as an OleDbException.
            if (!File.Exists(path)) throw new FileNotFoundException("Could not find file '" + path + "'.", path);
            string ext = ExtendedProperties(connectionString);
            if (ext.IndexOf("Excel", StringComparison.OrdinalIgnoreCase) >= 0)
                Workbook = new ExcelWorkbook(path, ext.IndexOf("HDR=NO", StringComparison.OrdinalIgnoreCase) < 0);
            else
                Sqlite = OpenSqlite(path);
            state = ConnectionState.Open;
        }

        public override void Close()
        {
            Sqlite?.Dispose();
            Sqlite = null;
            Workbook = null;
            state = ConnectionState.Closed;
        }

        protected override void Dispose(bool disposing) { if (disposing) Close(); base.Dispose(disposing); }

        public new OleDbCommand CreateCommand() => new OleDbCommand { Connection = this };
        protected override DbCommand CreateDbCommand() => CreateCommand();

        public new OleDbTransaction BeginTransaction() => BeginTransaction(IsolationLevel.Unspecified);
        /// <summary>
        /// The isolation level is ignored, and SQLite's default transaction is begun whatever is
        /// asked.
        /// </summary>
        public new OleDbTransaction BeginTransaction(IsolationLevel level) => new OleDbTransaction(this, OpenSqlite().BeginTransaction());
        protected override DbTransaction BeginDbTransaction(IsolationLevel level) => BeginTransaction(level);

        public override void ChangeDatabase(string databaseName) => throw new NotSupportedException();

        internal SQLiteConnection OpenSqlite()
        {
            if (state != ConnectionState.Open) throw new InvalidOperationException("The connection is not open.");
            return Sqlite ?? throw new InvalidOperationException("This operation is not supported on an Excel data source.");
        }

        /// <summary>Tables (restrictions: catalog, schema, TABLE_NAME, TABLE_TYPE) or Columns (catalog, schema, TABLE_NAME, COLUMN_NAME) of a workbook.</summary>
        public DataTable GetOleDbSchemaTable(Guid schema, object[] restrictions)
        {
            if (state != ConnectionState.Open) throw new InvalidOperationException("The connection is not open.");
            // Access databases get no schema rowsets here, though the real method serves them. For
            // a workbook only Tables and Columns work.
            if (Workbook == null) throw new NotSupportedException("Schema rowsets are available for Excel data sources only.");
            return Workbook.Schema(schema, restrictions);
        }
    }

    public static class OleDbSchemaGuid
    {
        public static readonly Guid Tables = new Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d");
        public static readonly Guid Columns = new Guid("c8b52214-5cf3-11ce-ade5-00aa0044773d");
    }

    public sealed class OleDbTransaction : DbTransaction
    {
        private readonly OleDbConnection connection;
        private SQLiteTransaction inner;

        internal OleDbTransaction(OleDbConnection connection, SQLiteTransaction inner) { this.connection = connection; this.inner = inner; }

        public new OleDbConnection Connection => inner != null ? connection : null;
        protected override DbConnection DbConnection => Connection;
        public override IsolationLevel IsolationLevel => inner?.IsolationLevel ?? IsolationLevel.Unspecified;

        public override void Commit() { Done().Commit(); inner = null; }
        public override void Rollback() { Done().Rollback(); inner = null; }
        private SQLiteTransaction Done() => inner ?? throw new InvalidOperationException("This transaction has completed; it is no longer usable.");
    }
}
