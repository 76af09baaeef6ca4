// Stands in for System.Data.OleDb.OleDbDataReader: hands on to the SQLite or workbook reader underneath.
using System;
using System.Collections;
using System.Data;
using System.Data.Common;

namespace Jet.OleDb
{
    public sealed class OleDbDataReader : DbDataReader
    {
        private readonly DbDataReader inner;
        private readonly IDisposable command;
        private readonly OleDbConnection connection;
        private readonly object source;
        private readonly bool closeConnection;

        internal OleDbDataReader(DbDataReader inner, IDisposable command, OleDbConnection connection, bool closeConnection)
        {
            this.inner = inner; this.command = command; this.connection = connection; this.closeConnection = closeConnection;
            source = (object)connection.Sqlite ?? connection.Workbook;
        }

        // Closing the connection closes its readers.
        public override bool IsClosed => inner.IsClosed || source != ((object)connection.Sqlite ?? connection.Workbook);

        public override void Close()
        {
            if (IsClosed) return;
            inner.Close();
            command?.Dispose();
            if (closeConnection) connection.Close();
        }

        protected override void Dispose(bool disposing) { if (disposing) Close(); base.Dispose(disposing); }

        public override int Depth => inner.Depth;
        public override int FieldCount => inner.FieldCount;
        public override bool HasRows => inner.HasRows;
        public override int RecordsAffected => inner.RecordsAffected;
        public override object this[int ordinal] => GetValue(ordinal);
        public override object this[string name] => GetValue(GetOrdinal(name));
        public override bool Read() => inner.Read();
        public override bool NextResult() => inner.NextResult();
        public override DataTable GetSchemaTable() => inner.GetSchemaTable();
        public override IEnumerator GetEnumerator() => new DbEnumerator(this);
        public override string GetName(int ordinal) => inner.GetName(ordinal);
        public override int GetOrdinal(string name) => inner.GetOrdinal(name);
        public override string GetDataTypeName(int ordinal) => inner.GetDataTypeName(ordinal);
        public override Type GetFieldType(int ordinal) => inner.GetFieldType(ordinal);
        public override object GetValue(int ordinal) => inner.GetValue(ordinal);
        public override bool IsDBNull(int ordinal) => inner.IsDBNull(ordinal);
        public override int GetValues(object[] values)
        {
            int n = Math.Min(values.Length, FieldCount);
            for (int i = 0; i < n; i++) values[i] = GetValue(i);
            return n;
        }
        /// <summary>
        /// Every typed getter below except GetBytes, GetChars and GetGuid runs the value through
        /// Convert, so a text column read with GetInt32 is parsed and a number read with GetString
        /// is formatted; System.Data.OleDb's reader does no conversion and throws
        /// InvalidCastException when the stored type differs.
        /// </summary>
        public override bool GetBoolean(int ordinal) => Convert.ToBoolean(GetValue(ordinal));
        public override byte GetByte(int ordinal) => Convert.ToByte(GetValue(ordinal));
        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length) => inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length);
        public override char GetChar(int ordinal) => Convert.ToChar(GetValue(ordinal));
        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length) => inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length);
        public override DateTime GetDateTime(int ordinal) => Convert.ToDateTime(GetValue(ordinal));
        public override decimal GetDecimal(int ordinal) => Convert.ToDecimal(GetValue(ordinal));
        public override double GetDouble(int ordinal) => Convert.ToDouble(GetValue(ordinal));
        public override float GetFloat(int ordinal) => Convert.ToSingle(GetValue(ordinal));
        public override Guid GetGuid(int ordinal) => inner.GetGuid(ordinal);
        public override short GetInt16(int ordinal) => Convert.ToInt16(GetValue(ordinal));
        public override int GetInt32(int ordinal) => Convert.ToInt32(GetValue(ordinal));
        public override long GetInt64(int ordinal) => Convert.ToInt64(GetValue(ordinal));
        public override string GetString(int ordinal) => Convert.ToString(GetValue(ordinal));
    }
}
