/*
 * Reads system settings by entry name into a caller's SettingsDS and saves its pending changes:
 * only the changed rows are written, in a transaction begun and ended here, and they are merged
 * back into the caller's dataset once committed.
 */
using System;
using PelraLin.Kernel.BE;
using EldeRa.DataLayer.Settings;

namespace EldeRa.BusinessLayer.Settings
{
    /// <summary>
    /// Business layer for the system settings, in the same form as MasterBLL.
    /// </summary>
    public class SettingsBLL : BaseBLL
    {
        public SettingsBLL(string providerName, string connectionString)
            : base(providerName, connectionString)
        {
        }

        public void FillSystemSettingsByEntry(SettingsDS ds, String entryName)
        {
            SettingsDataAdapter da = SettingsDataAdapter.Create(DBConnection, Transaction);
            da.FillSystemSettingsByEntry(ds, entryName);
        }

        public void UpdateSystemSettings(SettingsDS ds)
        {
            using (SettingsDS changedDS = (SettingsDS)ds.GetChanges())
            {
                // GetChanges returns null when nothing is pending, so no transaction is opened.
                if (changedDS == null) return;
                ds.EnforceConstraints = false;
                try
                {
                    BeginTransaction();
                    try
                    {
                        SettingsDataAdapter da = SettingsDataAdapter.Create(DBConnection, Transaction);
                        da.UpdateSystemSettings(changedDS);
                        Commit();
                    }
                    catch
                    {
                        // When the write fails, the caller's dataset still holds its pending
                        // changes, because the merge below is not reached.
                        Rollback();
                        throw;
                    }
                    ds.SystemSettings.Merge(changedDS.SystemSettings);
                    // AcceptChanges drops rows marked deleted and marks the rest unchanged; the
                    // finally turns constraints back on, which throws if the merged table breaks
                    // one.
                    ds.SystemSettings.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }
    }
}
