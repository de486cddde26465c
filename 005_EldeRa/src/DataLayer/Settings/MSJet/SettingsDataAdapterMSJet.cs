/*
 * Reads and writes the SystemSettings table of a SettingsDS through OLE DB, on the connection and
 * transaction given to the base adapter. Reads map their errors through
 * MappingMSJetException.DoIt. Writes use a command builder, with a RowUpdated handler that gives
 * inserted rows the SkipCurrentRow status.
 */
using System;
using System.Data.OleDb;
using System.Data;
using PelraLin.Kernel.BE;

namespace EldeRa.DataLayer.Settings.MSJet
{
    internal class SettingsDataAdapterMSJet : SettingsDataAdapter
    {
        public SettingsDataAdapterMSJet(IDbConnection connection, IDbTransaction transaction) 
            : base(connection, transaction) 
        { 
        }

        public override void FillAllSystemSettings(SettingsDS ds)
        {
            try
            {
                using (OleDbDataAdapter da = new OleDbDataAdapter(
                    "SELECT * FROM SystemSettings ",
                    Connection as OleDbConnection))
                {
                    da.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    da.Fill(ds.SystemSettings);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }

        public override void UpdateSystemSettings(SettingsDS ds)
        {
            // WHERE 1=0 fetches no rows; the command builder reads only the schema of this select
            // to build its commands. Errors from this write are not mapped.
            using (OleDbDataAdapter da = new OleDbDataAdapter(
                "SELECT * FROM SystemSettings WHERE 1=0",
                Connection as OleDbConnection))
            {
                da.SelectCommand.Transaction = Transaction as OleDbTransaction;
                // The handler is attached before Update, so it sees every row the adapter sends.
                da.RowUpdated += new OleDbRowUpdatedEventHandler(SystemSettings_RowUpdated);
                using (OleDbCommandBuilder cb = new OleDbCommandBuilder(da))
                {
                    cb.QuotePrefix = "[";
                    cb.QuoteSuffix = "]";
                    da.Update(ds.SystemSettings);
                }
            }
        }

        /// <summary>
        /// Only inserts are changed. Updated and deleted rows keep the status the adapter gave
        /// them.
        /// </summary>
        void SystemSettings_RowUpdated(object sender, OleDbRowUpdatedEventArgs e)
        {
            if (e.StatementType == StatementType.Insert)
            {
                e.Status = UpdateStatus.SkipCurrentRow;
            }
        }
        public override void FillSystemSettingsByEntry(SettingsDS ds, string entryName)
        {
            try
            {
                using (OleDbDataAdapter da = new OleDbDataAdapter(
                    "SELECT * FROM SystemSettings WHERE SystemSettingEntry = ? ",
                    Connection as OleDbConnection))
                {
                    da.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // The single "?" placeholder is bound by position to entryName.
                    da.SelectCommand.Parameters.AddWithValue(string.Empty, entryName);
                    da.Fill(ds.SystemSettings);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }

    }
}
