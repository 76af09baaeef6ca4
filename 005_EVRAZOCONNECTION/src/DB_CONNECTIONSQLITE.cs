/*
 * Offers the same single-command interface as the Jet class over a SQLite database file, using
 * System.Data.SQLite. The constructor checks the file; when NEWDB is true, a missing file gets a
 * connection string marked New=True instead of an exit. Callers set text with command_text and run
 * it through an execute method, all sharing one COMMAND, CONNECTION and Adapter. Closing the
 * connection also disposes it and puts a fresh one on COMMAND, so each call after a close works on
 * a new connection object. Errors are swallowed and reported as null or false.
 */
using System;
using System.Data;
using System.IO;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Data.SQLite;

namespace EVRAZO_CONNECTION
{
    public class DB_CONNECTIONSQLITE : IDisposable
    {
        private SQLiteConnection CONNECTION;
        private SQLiteCommand COMMAND;
        private string DB_LOCATION;
        private string CONNECTIONSTRING;
        private SQLiteDataAdapter Adapter;
        private bool CREATENEW;
        private bool CHKLOCATION;

        public DB_CONNECTIONSQLITE(string DBLOCATION)
        {
            Adapter = new SQLiteDataAdapter();
            CHKLOCATION = false;
            DB_LOCATION = DBLOCATION;
            CREATENEW = false;
            CHECK_DB_FILE_LOCATION();
            if (CHKLOCATION)
            {
                Dispose();
                Application.Exit();
            }
        }

        public DB_CONNECTIONSQLITE(string DBLOCATION, bool NEWDB)
        {
            Adapter = new SQLiteDataAdapter();
            CHKLOCATION = false;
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
            // CompareString treats null as an empty string, so a null or empty location leaves
            // CONNECTION and COMMAND null without setting CHKLOCATION, and the constructor does
            // not exit.
            if (Operators.CompareString(DB_LOCATION, null, TextCompare: false) != 0)
            {
                if (File.Exists(DB_LOCATION))
                {
                    CONNECTIONSTRING = "Data Source=" + DB_LOCATION + ";Version=3";
                    CONNECTION = new SQLiteConnection(CONNECTIONSTRING);
                    COMMAND = CONNECTION.CreateCommand();
                }
                else if (CREATENEW)
                {
                    // Only the connection object is built here; nothing is opened yet.
                    CONNECTIONSTRING = "Data Source=" + DB_LOCATION + ";New=True;Version=3";
                    CONNECTION = new SQLiteConnection(CONNECTIONSTRING);
                    COMMAND = CONNECTION.CreateCommand();
                }
                else
                {
                    // Set only when the file is missing and NEWDB is false. The constructor then
                    // calls Application.Exit, which does not stop it from returning an object with
                    // a null CONNECTION.
                    CHKLOCATION = true;
                }
            }
        }

        private void Conn_Open()
        {
            // Every open failure is ignored here. The command that follows then fails, and the
            // catch of the calling method decides the result.
            try
            {
                if (CONNECTION.State != ConnectionState.Open)
                {
                    CONNECTION.Open();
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
                    // The connection is disposed after every call, and a fresh one is created for
                    // the next call.
                    CONNECTION.Dispose();
                    CONNECTION = new SQLiteConnection(CONNECTIONSTRING);
                    // COMMAND must point at the new connection, or the next call would run against
                    // the disposed one.
                    COMMAND.Connection = CONNECTION;
                }
            }
            catch (Exception)
            {
            }
        }

        public void command_text(string CmdText, bool CmdType = true)
        {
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

        public SQLiteDataReader execute_data_reader()
        {
            SQLiteDataReader result = null;
            try
            {
                Conn_Open();
                // Closing the reader closes the connection but does not replace it, so the next
                // Conn_Open reopens that same object.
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
                // SelectCommand is the shared COMMAND object, so a later command_text also changes
                // the select used by execute_updatedataset.
                Adapter.SelectCommand = COMMAND;
                Conn_Open();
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
        /// execute_dataset. On success an empty DataSet is returned, and on failure null.
        /// </summary>
        public object execute_updatedataset(DataTable datatable)
        {
            object result = null;
            try
            {
                Conn_Open();
                // Disposing the builder detaches it, so the next call builds from its own select.
                using (new SQLiteCommandBuilder(Adapter))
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
                // strError is written only on failure; on success it keeps the caller's value.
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
            SQLiteTransaction transaction = null;
            try
            {
                Conn_Open();
                transaction = CONNECTION.BeginTransaction();
                COMMAND.Transaction = transaction;
                bool changed = COMMAND.ExecuteNonQuery() != 0;
                transaction.Commit();
                // The result is "True" or "False" on commit. It stays null on any failure, after a
                // rollback if the transaction had begun.
                result = Conversions.ToString(changed);
            }
            catch (Exception)
            {
                if (transaction != null)
                {
                    transaction.Rollback();
                }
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
