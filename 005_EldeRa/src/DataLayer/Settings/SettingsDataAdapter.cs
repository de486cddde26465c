/*
 * Declares the abstract data-access contract for loading and saving SettingsDS system settings.
 * Callers get an implementation through Create, which asks BaseDAL.Create for one bound to the
 * given connection and transaction, then casts the result to this type.
 */
using System;
using System.Data;
using System.Data.OleDb;
using PelraLin.Kernel.BE;


namespace EldeRa.DataLayer.Settings
{
    public abstract class SettingsDataAdapter : BaseDAL
    {
		public SettingsDataAdapter(IDbConnection connection, IDbTransaction transaction) : base(connection, transaction) {}

    	public static SettingsDataAdapter Create(
			IDbConnection connection, 
			IDbTransaction transaction)
		{
			return (SettingsDataAdapter)BaseDAL.Create(typeof(SettingsDataAdapter), 
				connection, transaction);
		}

        public abstract void FillAllSystemSettings(SettingsDS ds);

        public abstract void UpdateSystemSettings(SettingsDS ds);

        //Settings
        public abstract void FillSystemSettingsByEntry(SettingsDS ds, String entryName);
    }
}
