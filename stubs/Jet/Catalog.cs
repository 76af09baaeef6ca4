// Stands in for ADOX.Catalog (Microsoft ADO Ext.): Create makes the empty database file, here an SQLite file.
using System;
using System.IO;
using Jet.OleDb;

namespace ADOX
{
    public class Catalog
    {
        public object Create(string ConnectString)
        {
            string path = OleDbConnection.FilePath(ConnectString);
            if (File.Exists(path)) throw new InvalidOperationException("Database already exists.");
            OleDbConnection.OpenSqlite(path).Dispose();
            return null;
        }
    }
}
