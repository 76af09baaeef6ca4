/*
 * Provides one reusable command over a Jet database file; the file is checked when the object is
 * built, or created through ADOX when requested. Callers set the text with command_text, bind
 * values with add_parameter, then run it through one execute method. These methods share the one
 * COMMAND, CONNECTION and Adapter, so text and parameters stay in place until the next
 * command_text. Each execute method opens the connection, runs and closes it again, except
 * execute_data_reader, which leaves closing to the reader. Failures become null, false or an error
 * string, with at most one message box when opening.
 */
using System;
using System.Data;
using Jet.OleDb;
using System.IO;
using System.Windows.Forms;
using ADOX;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace EVRAZO_CONNECTION
{
    public class DB_CONNECTION : IDisposable
    {
        private OleDbConnection CONNECTION;
        private OleDbCommand COMMAND;
        private string DB_LOCATION;
        private string CONNECTIONSTRING;
        private OleDbDataAdapter Adapter;
        private bool CREATENEW;
        private bool CHKLOCATION;
        private bool firstuse;

        public DB_CONNECTION(string DBLOCATION)
        {
            Adapter = new OleDbDataAdapter();
            CHKLOCATION = false;
            firstuse = false;
            firstuse = true;
            DB_LOCATION = DBLOCATION;
            CREATENEW = false;
            CHECK_DB_FILE_LOCATION();
            // CHKLOCATION is set true when the file is missing and no new one is created, so this
            // exit branch runs then.
            if (CHKLOCATION)
            {
                Dispose();
                // Application.Exit asks the message loops to close but does not stop this
                // constructor, so the caller still receives an object whose CONNECTION and COMMAND
                // are null.
                Application.Exit();
            }
        }

        public DB_CONNECTION(string DBLOCATION, bool NEWDB)
        {
            Adapter = new OleDbDataAdapter();
            CHKLOCATION = false;
            firstuse = false;
            firstuse = true;
            DB_LOCATION = DBLOCATION;
            CREATENEW = NEWDB;
            CHECK_DB_FILE_LOCATION();
            if (CHKLOCATION)
            {
                Dispose();
                Application.Exit();
            }
        }

        public void CHECK_DB_FILE_LOCATION()
        {
            // CompareString treats null as an empty string, so a null or empty location skips
            // every branch. CONNECTION and COMMAND stay null, and CHKLOCATION stays false, so the
            // constructor does not exit.
            if (Operators.CompareString(DB_LOCATION, null, TextCompare: false) != 0)
            {
                if (File.Exists(DB_LOCATION))
                {
                    CONNECTIONSTRING = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + DB_LOCATION + ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;";
                    CONNECTION = new OleDbConnection(CONNECTIONSTRING);
                    COMMAND = CONNECTION.CreateCommand();
                }
                else if (CREATENEW)
                {
                    Catalog catalog = new Catalog();
                    CONNECTIONSTRING = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + DB_LOCATION + ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;";
                    // The new file is created with the same connection string that later opens
                    // use, so the two match.
                    catalog.Create(CONNECTIONSTRING);
                    CONNECTION = new OleDbConnection(CONNECTIONSTRING);
                    COMMAND = CONNECTION.CreateCommand();
                }
                else
                {
                    CHKLOCATION = true;
                }
            }
        }

        private void Conn_Open()
        {
            try
            {
                if (CONNECTION.State != ConnectionState.Open)
                {
                    CONNECTION.Open();
                }
            }
            catch (InvalidOperationException ex)
            {
                // Only the first InvalidOperationException per object is shown; later ones and all
                // other exceptions are ignored. The caller's command then fails and takes its own
                // catch path.
                if (firstuse)
                {
                    firstuse = false;
                    Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly, null);
                }
            }
            catch (Exception)
            {
            }
        }

        private void Conn_Close()
        {
            try
            {
                if (CONNECTION.State != ConnectionState.Closed)
                {
                    CONNECTION.Close();
                }
            }
            catch (Exception)
            {
            }
        }

        public void command_text(string CmdText, bool CmdType = true)
        {
            // Clearing here means the add_parameter calls that follow number again from p0.
            COMMAND.Parameters.Clear();
            COMMAND.CommandText = "";
            COMMAND.CommandText = CmdText;
            if (CmdType)
            {
                COMMAND.CommandType = CommandType.Text;
            }
            else
            {
                COMMAND.CommandType = CommandType.StoredProcedure;
            }
        }

        /// <summary>
        /// Binds the next ? marker of the text set by command_text to a value.
        /// </summary>
        public void add_parameter(object value)
        {
            // Names come from the current count, so after command_text the first value is p0 and
            // the second p1. OLE DB binds text commands by position, so only the order of calls
            // matters.
            COMMAND.Parameters.AddWithValue("p" + COMMAND.Parameters.Count, value ?? DBNull.Value);
        }

        public OleDbDataReader execute_data_reader()
        {
            OleDbDataReader result = null;
            try
            {
                Conn_Open();
                // CloseConnection keeps the connection open while the reader is read and closes it
                // when the caller closes the reader. The connection is closed here only if the
                // call throws, and null is then returned.
                result = COMMAND.ExecuteReader(CommandBehavior.CloseConnection);
            }
            catch (Exception)
            {
                Conn_Close();
            }
            return result;
        }

        public DataSet execute_dataset(string tableName)
        {
            DataSet result = null;
            DataSet dataset = new DataSet();
            try
            {
                // SelectCommand is the shared COMMAND object itself, so a later command_text also
                // changes the select from which execute_updatedataset builds its commands.
                Adapter.SelectCommand = COMMAND;
                Conn_Open();
                // Rows go into a table named tableName; on any error the partly filled DataSet is
                // dropped and null is returned.
                Adapter.Fill(dataset, tableName);
                result = dataset;
            }
            catch (Exception)
            {
            }
            finally
            {
                Conn_Close();
            }
            return result;
        }

        /// <summary>
        /// The insert, update and delete commands are built from the select last run by
        /// execute_dataset. The return value is a fresh empty DataSet on success and null on failure.
        /// </summary>
        public object execute_updatedataset(DataTable datatable)
        {
            object result = null;
            try
            {
                Conn_Open();
                // Disposing the builder detaches it, so the next call builds from its own select.
                using (new OleDbCommandBuilder(Adapter))
                {
                    Adapter.Update(datatable);
                }
                result = new DataSet();
            }
            catch (Exception)
            {
            }
            finally
            {
                Conn_Close();
            }
            return result;
        }

        public bool execute_non_query()
        {
            bool changed = false;
            try
            {
                Conn_Open();
                // Only a count of zero gives false, so a count of -1 also gives true.
                changed = COMMAND.ExecuteNonQuery() != 0;
                return changed;
            }
            catch (Exception)
            {
                return changed;
            }
            finally
            {
                Conn_Close();
            }
        }

        public bool execute_non_query(ref string strError)
        {
            bool changed = false;
            try
            {
                Conn_Open();
                changed = COMMAND.ExecuteNonQuery() != 0;
                return changed;
            }
            catch (Exception ex)
            {
                // strError is written only on failure; on success it keeps whatever the caller
                // passed in.
                strError = ex.Message;
                return changed;
            }
            finally
            {
                Conn_Close();
            }
        }

        public string execute_scalar()
        {
            string result = null;
            try
            {
                Conn_Open();
                // A query with no rows gives null, whose ToString throws and is caught, so the
                // method returns null. A DBNull value gives an empty string.
                result = COMMAND.ExecuteScalar().ToString();
            }
            catch (Exception)
            {
            }
            finally
            {
                Conn_Close();
            }
            return result;
        }

        public string execute_NonQueryTransactional()
        {
            string result = null;
            OleDbTransaction oleDbTransaction = null;
            try
            {
                Conn_Open();
                oleDbTransaction = CONNECTION.BeginTransaction();
                COMMAND.Transaction = oleDbTransaction;
                bool changed = COMMAND.ExecuteNonQuery() != 0;
                oleDbTransaction.Commit();
                // Conversions.ToString gives "True" or "False". Any failure leaves the result
                // null, after a rollback if the transaction had begun.
                result = Conversions.ToString(changed);
            }
            catch (Exception)
            {
                if (oleDbTransaction != null)
                {
                    oleDbTransaction.Rollback();
                }
            }
            finally
            {
                Conn_Close();
            }
            return result;
        }

        public bool execute_NonQueryTransactionalBool()
        {
            bool result;
            OleDbTransaction oleDbTransaction = null;
            try
            {
                Conn_Open();
                oleDbTransaction = CONNECTION.BeginTransaction();
                COMMAND.Transaction = oleDbTransaction;
                // Unlike the string version, this reports success even when no rows were affected;
                // only an exception gives false.
                COMMAND.ExecuteNonQuery();
                oleDbTransaction.Commit();
                result = true;
            }
            catch (Exception)
            {
                if (oleDbTransaction != null)
                {
                    oleDbTransaction.Rollback();
                }
                result = false;
            }
            finally
            {
                Conn_Close();
            }
            return result;
        }

        public void Dispose()
        {
            GC.Collect();
        }
    }
}
