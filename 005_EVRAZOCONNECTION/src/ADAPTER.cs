/*
 * Wraps one select statement and one Jet database file in an OLE DB adapter, reading the selected
 * rows into a DataSet and writing edited rows of a table back. The constructor only builds the
 * connection and the adapter. Each public method then opens the connection, does its work and
 * closes it in a finally block. Errors are shown in a message box and returned as a null DataSet
 * or a false result, not thrown.
 */
using System;
using System.Data;
using Jet.OleDb;
using Microsoft.VisualBasic;

namespace EVRAZO_CONNECTION
{
    public class ADAPTER : IDisposable
    {
        private OleDbDataAdapter DATAADAPTER;
        private OleDbConnection CONNECTION;
        private DataSet DS;
        private string DB_LOCATION;

        public ADAPTER(string SELECTCOMMANDTEXT, string DBLOCATION)
        {
            CONNECTION = new OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + DBLOCATION + ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER");
            DATAADAPTER = new OleDbDataAdapter(SELECTCOMMANDTEXT, CONNECTION);
        }

        public DataSet RETURN_FILLED_DATASET()
        {
            // Open sits outside the try, so a failure to open reaches the caller as an exception,
            // with no message box and no null result.
            CONNECTION.Open();
            DS = new DataSet();
            try
            {
                DATAADAPTER.Fill(DS);
            }
            catch (Exception ex)
            {
                // On a failed fill the caller gets null, never a partly filled DataSet.
                DS = null;
                Interaction.MsgBox("While populating the record from the database following error occurred :" + ex.Message, MsgBoxStyle.Critical, "EVRAZO");
            }
            finally
            {
                CONNECTION.Close();
            }
            return DS;
        }

        public bool INSERT_DATASET(DataTable DATATABLE)
        {
            // The builder derives its commands from the select passed to the constructor, so that
            // select must name a single table, and a key column for the update and delete
            // commands.
            OleDbCommandBuilder oleDbCommandBuilder = new OleDbCommandBuilder(DATAADAPTER);
            bool result = false;
            CONNECTION.Open();
            try
            {
                oleDbCommandBuilder.GetInsertCommand();
                // With a builder attached, Update writes every added, changed and deleted row of
                // the table. This method and its two siblings therefore differ only in their
                // message.
                DATAADAPTER.Update(DATATABLE);
                result = true;
            }
            catch (Exception ex)
            {
                Interaction.MsgBox("While inserting the record to the database following error occurred : " + ex.Message, MsgBoxStyle.OkOnly, null);
            }
            finally
            {
                CONNECTION.Close();
            }
            return result;
        }

        public bool DELETE_DATASET(DataTable DATATABLE)
        {
            OleDbCommandBuilder oleDbCommandBuilder = new OleDbCommandBuilder(DATAADAPTER);
            bool result = false;
            CONNECTION.Open();
            try
            {
                oleDbCommandBuilder.GetDeleteCommand();
                DATAADAPTER.Update(DATATABLE);
                result = true;
            }
            catch (Exception ex)
            {
                Interaction.MsgBox("While deleting the record to the database following error occurred : " + ex.Message, MsgBoxStyle.OkOnly, null);
            }
            finally
            {
                CONNECTION.Close();
            }
            return result;
        }

        public bool UPDATE_DATASET(DataTable DATATABLE)
        {
            OleDbCommandBuilder oleDbCommandBuilder = new OleDbCommandBuilder(DATAADAPTER);
            bool result = false;
            CONNECTION.Open();
            try
            {
                oleDbCommandBuilder.GetUpdateCommand();
                DATAADAPTER.Update(DATATABLE);
                result = true;
            }
            catch (Exception ex)
            {
                Interaction.MsgBox("While saving the record to the database following error occurred : " + ex.Message, MsgBoxStyle.OkOnly, null);
            }
            finally
            {
                CONNECTION.Close();
            }
            return result;
        }

        public void Dispose()
        {
            // The connection is closed at the end of every call, so no open connection is left for
            // Dispose to handle.
            GC.Collect();
        }
    }
}
