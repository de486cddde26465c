/*
 * SqlClient version of the SystemSettings adapter: same operations, with named @ parameters and
 * errors mapped through MappingSqlClientException.DoIt. Writes go through a SqlCommandBuilder, and
 * a RowUpdated handler gives inserted rows the SkipCurrentRow status.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using PelraLin.Kernel.BE;

namespace EldeRa.DataLayer.Settings.SqlClient
{
    internal class SettingsDataAdapterSqlClient : SettingsDataAdapter
    {
        public SettingsDataAdapterSqlClient(IDbConnection connection, IDbTransaction transaction) 
            : base(connection, transaction) 
        { 
        }

        public override void FillAllSystemSettings(SettingsDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter(
                    "SELECT * FROM SystemSettings ",
                    Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.Fill(ds.SystemSettings);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        public override void UpdateSystemSettings(SettingsDS ds)
        {
            // This select has no filter, but the command builder uses only its schema to generate
            // the update commands, so da.Update fetches no rows.
            using (SqlDataAdapter da = new SqlDataAdapter(
                "SELECT * FROM SystemSettings",
                Connection as SqlConnection))
            {
                da.SelectCommand.Transaction = Transaction as SqlTransaction;
                da.RowUpdated += new SqlRowUpdatedEventHandler(SystemSettings_RowUpdated);
                // The builder only has to live until Update finishes, because it supplies the
                // commands during that call. It is disposed right after.
                using (new SqlCommandBuilder(da))
                {
                    da.Update(ds.SystemSettings);
                }
            }
        }

        /// <summary>
        /// Only inserts get SkipCurrentRow; updates and deletes keep the status the adapter gave
        /// them.
        /// </summary>
        void SystemSettings_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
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
                using (SqlDataAdapter da = new SqlDataAdapter(
                    "SELECT * FROM SystemSettings WHERE SystemSettingEntry = @SystemSettingEntry ",
                    Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    // The parameter name must match @SystemSettingEntry in the SQL text, because
                    // SqlClient binds parameters by name.
                    da.SelectCommand.Parameters.AddWithValue("@SystemSettingEntry", entryName);
                    da.Fill(ds.SystemSettings);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

    }
}
