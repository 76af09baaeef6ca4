// Stands in for System.Data.OleDb.OleDbDataAdapter and OleDbCommandBuilder.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;

namespace Jet.OleDb
{
    public sealed class OleDbDataAdapter : DbDataAdapter
    {
        public OleDbDataAdapter() { }
        public OleDbDataAdapter(OleDbCommand selectCommand) { SelectCommand = selectCommand; }
        public OleDbDataAdapter(string selectCommandText, OleDbConnection selectConnection) { SelectCommand = new OleDbCommand(selectCommandText, selectConnection); }
        public OleDbDataAdapter(string selectCommandText, string selectConnectionString) : this(selectCommandText, new OleDbConnection(selectConnectionString)) { }

        public new OleDbCommand SelectCommand { get => (OleDbCommand)base.SelectCommand; set => base.SelectCommand = value; }
        public new OleDbCommand InsertCommand { get => (OleDbCommand)base.InsertCommand; set => base.InsertCommand = value; }
        public new OleDbCommand UpdateCommand { get => (OleDbCommand)base.UpdateCommand; set => base.UpdateCommand = value; }
        public new OleDbCommand DeleteCommand { get => (OleDbCommand)base.DeleteCommand; set => base.DeleteCommand = value; }

        /// <summary>
        /// RowUpdating is internal and serves only the command builder, and RowUpdated is not
        /// offered, while the real adapter exposes both as public events.
        /// </summary>
        internal event Action<RowUpdatingEventArgs> RowUpdating;
        protected override void OnRowUpdating(RowUpdatingEventArgs value) => RowUpdating?.Invoke(value);
    }

    public sealed class OleDbCommandBuilder : DbCommandBuilder
    {
        public OleDbCommandBuilder() { Init(); }
        public OleDbCommandBuilder(OleDbDataAdapter adapter) { Init(); DataAdapter = adapter; }

        // Rows are found by their key only, as the float columns read back do not match their written values exactly.
        private void Init() { QuotePrefix = "["; QuoteSuffix = "]"; ConflictOption = ConflictOption.OverwriteChanges; }

        public new OleDbDataAdapter DataAdapter { get => (OleDbDataAdapter)base.DataAdapter; set => base.DataAdapter = value; }

        /// <summary>
        /// Parameters get no type from the schema here, unlike the real builder, which sets each
        /// one's OleDbType, so they stay DbType.Object.
        /// </summary>
        protected override void ApplyParameterInfo(DbParameter parameter, DataRow row, StatementType statementType, bool whereClause) { }
        protected override string GetParameterName(int parameterOrdinal) => "p" + parameterOrdinal;
        protected override string GetParameterName(string parameterName) => "p" + parameterName;
        protected override string GetParameterPlaceholder(int parameterOrdinal) => "?";

        protected override void SetRowUpdatingHandler(DbDataAdapter adapter)
        {
            if (adapter == base.DataAdapter) ((OleDbDataAdapter)adapter).RowUpdating -= RowUpdatingHandler;
            else ((OleDbDataAdapter)adapter).RowUpdating += RowUpdatingHandler;
        }

        // Jet reports a column computed by a subquery as having no base table, SQLite names the subquery's table and
        // then misses the keys of the outer one. Only the table after the outer FROM is written, keyed by its primary key.
        protected override DataTable GetSchemaTable(DbCommand sourceCommand)
        {
            DataTable schema = base.GetSchemaTable(sourceCommand);
            string table = JetSql.OuterTable(sourceCommand.CommandText);
            if (table == null) return schema;
            var keys = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            using (var c = ((OleDbCommand)sourceCommand).Connection.OpenSqlite().CreateCommand())
            {
                c.CommandText = "PRAGMA table_info([" + table + "])";
                using (var r = c.ExecuteReader())
                    while (r.Read()) if (Convert.ToInt32(r["pk"]) > 0) keys.Add((string)r["name"]);
            }
            foreach (DataRow r in schema.Select())
            {
                bool own = string.Equals(Convert.ToString(r["BaseTableName"]), table, StringComparison.OrdinalIgnoreCase);
                if (!own && true.Equals(r["IsHidden"])) { schema.Rows.Remove(r); continue; }
                if (!own) r["BaseTableName"] = DBNull.Value;
                r["IsKey"] = own && keys.Contains(Convert.ToString(r["BaseColumnName"]));
            }
            return schema;
        }
    }
}
