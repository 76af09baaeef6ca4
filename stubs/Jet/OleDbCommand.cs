// Stands in for System.Data.OleDb.OleDbCommand, OleDbParameter and OleDbParameterCollection: Jet SQL is translated
// for SQLite (JetSql), `?` markers take the parameters in order; on a workbook the SELECTs of the import forms run.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Data.SQLite;

namespace Jet.OleDb
{
    public sealed class OleDbCommand : DbCommand
    {
        private readonly OleDbParameterCollection parameters = new OleDbParameterCollection();

        public OleDbCommand() { }
        public OleDbCommand(string cmdText) { CommandText = cmdText; }
        public OleDbCommand(string cmdText, OleDbConnection connection) { CommandText = cmdText; Connection = connection; }

        public override string CommandText { get; set; } = "";
        public override int CommandTimeout { get; set; } = 30;
        public override CommandType CommandType { get; set; } = CommandType.Text;
        public override bool DesignTimeVisible { get; set; } = true;
        public override UpdateRowSource UpdatedRowSource { get; set; } = UpdateRowSource.Both;
        public new OleDbConnection Connection { get; set; }
        protected override DbConnection DbConnection { get => Connection; set => Connection = (OleDbConnection)value; }
        // Kept as set; SQLite runs every command of a connection inside its open transaction, and a finished one is ignored.
        public new OleDbTransaction Transaction { get; set; }
        protected override DbTransaction DbTransaction { get => Transaction; set => Transaction = (OleDbTransaction)value; }
        public new OleDbParameterCollection Parameters => parameters;
        protected override DbParameterCollection DbParameterCollection => parameters;

        /// <summary>
        /// Cancel and Prepare do nothing here, and CommandTimeout is kept but never handed to
        /// SQLite.
        /// </summary>
        public override void Cancel() { }
        public override void Prepare() { }
        protected override DbParameter CreateDbParameter() => new OleDbParameter();

        private OleDbConnection OpenConnection()
        {
            if (Connection == null || Connection.State != ConnectionState.Open) throw new InvalidOperationException("ExecuteReader requires an open and available Connection.");
            return Connection;
        }

        // The SQLite command for this text, or null when the Jet statement has no SQLite counterpart and succeeds as is.
        private SQLiteCommand Translate(SQLiteConnection sqlite)
        {
            // Stored procedures and TableDirect, which the real command accepts, are refused.
            if (CommandType != CommandType.Text) throw new NotSupportedException("Only SQL text commands are supported.");
            string sql = JetSql.Translate(CommandText);
            if (sql == null) return null;
            var c = sqlite.CreateCommand();
            c.CommandText = sql;
            foreach (OleDbParameter p in parameters) c.Parameters.Add(new SQLiteParameter { Value = p.Value ?? DBNull.Value });
            return c;
        }

        public new OleDbDataReader ExecuteReader() => ExecuteReader(CommandBehavior.Default);

        public new OleDbDataReader ExecuteReader(CommandBehavior behavior)
        {
            var conn = OpenConnection();
            bool owner = (behavior & CommandBehavior.CloseConnection) != 0;
            if (conn.Workbook != null) return new OleDbDataReader(conn.Workbook.Select(CommandText).CreateDataReader(), null, conn, owner);
            var c = Translate(conn.OpenSqlite()) ?? throw new InvalidOperationException("The statement returns no rows.");
            try { return new OleDbDataReader(c.ExecuteReader(behavior & ~CommandBehavior.CloseConnection), c, conn, owner); }
            catch { c.Dispose(); throw; }
        }

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) => ExecuteReader(behavior);

        public override int ExecuteNonQuery()
        {
            // On an Excel connection OpenSqlite throws, so INSERT and UPDATE fail here, although
            // Jet can run them on a sheet.
            using (var c = Translate(OpenConnection().OpenSqlite())) return c == null ? 0 : c.ExecuteNonQuery();
        }

        public override object ExecuteScalar()
        {
            using (var r = ExecuteReader()) return r.Read() ? r.GetValue(0) : null;
        }
    }

    public sealed class OleDbParameter : DbParameter
    {
        public OleDbParameter() { }
        public OleDbParameter(string name, object value) { ParameterName = name; Value = value; }

        /// <summary>
        /// DbType stays Object unless set and, like Size and Direction, is not passed on in
        /// Translate. The real class infers the type from Value, and output parameters are never
        /// filled here.
        /// </summary>
        public override DbType DbType { get; set; } = DbType.Object;
        public override ParameterDirection Direction { get; set; } = ParameterDirection.Input;
        public override bool IsNullable { get; set; }
        public override string ParameterName { get; set; } = "";
        public override int Size { get; set; }
        public override string SourceColumn { get; set; } = "";
        public override bool SourceColumnNullMapping { get; set; }
        public override DataRowVersion SourceVersion { get; set; } = DataRowVersion.Current;
        public override object Value { get; set; }
        public override void ResetDbType() => DbType = DbType.Object;
    }

    public sealed class OleDbParameterCollection : DbParameterCollection
    {
        private readonly List<OleDbParameter> items = new List<OleDbParameter>();

        public OleDbParameter Add(OleDbParameter value) { items.Add(value); return value; }
        public OleDbParameter AddWithValue(string parameterName, object value) => Add(new OleDbParameter(parameterName, value));

        public override int Count => items.Count;
        public override object SyncRoot => items;
        public override int Add(object value) { items.Add((OleDbParameter)value); return items.Count - 1; }
        public override void AddRange(Array values) { foreach (var v in values) Add(v); }
        public override void Clear() => items.Clear();
        public override bool Contains(object value) => items.Contains(value as OleDbParameter);
        public override bool Contains(string value) => IndexOf(value) >= 0;
        public override void CopyTo(Array array, int index) => ((ICollection)items).CopyTo(array, index);
        public override IEnumerator GetEnumerator() => items.GetEnumerator();
        public override int IndexOf(object value) => items.IndexOf(value as OleDbParameter);
        public override int IndexOf(string parameterName) => items.FindIndex(p => string.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase));
        public override void Insert(int index, object value) => items.Insert(index, (OleDbParameter)value);
        public override void Remove(object value) => items.Remove(value as OleDbParameter);
        public override void RemoveAt(int index) => items.RemoveAt(index);
        public override void RemoveAt(string parameterName) => items.RemoveAt(IndexOf(parameterName));
        protected override DbParameter GetParameter(int index) => items[index];
        /// <summary>
        /// A missing name gives IndexOf -1 and so an ArgumentOutOfRangeException from the list,
        /// where the real collection throws IndexOutOfRangeException.
        /// </summary>
        protected override DbParameter GetParameter(string parameterName) => items[IndexOf(parameterName)];
        protected override void SetParameter(int index, DbParameter value) => items[index] = (OleDbParameter)value;
        protected override void SetParameter(string parameterName, DbParameter value) => items[IndexOf(parameterName)] = (OleDbParameter)value;
    }
}
