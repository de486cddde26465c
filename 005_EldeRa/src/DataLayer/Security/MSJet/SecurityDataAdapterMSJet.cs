/*
 * Reads and saves the Users, WorkActivities and SWAccessLevels tables of a SecurityDS through
 * OleDb, using the connection and transaction held by the SecurityDataAdapter base. Each fill
 * method builds a fixed SELECT, enlists its command in the inherited transaction and appends the
 * rows to one typed table. Each update method builds its write commands from a schema-only SELECT
 * with OleDbCommandBuilder. It also hooks a RowUpdated handler that reads the autonumber Jet
 * assigned to each inserted row and writes it back into the row. The fill methods and the Users
 * and SWAccessLevels updates pass every exception through MappingMSJetException.DoIt before
 * rethrowing.
 */
using System;
using System.Data;
using System.Data.OleDb;
using PelraLin.Kernel.BE;

namespace EldeRa.DataLayer.Security.MSJet
{
    internal class SecurityDataAdapterMSJet : SecurityDataAdapter
    {
		/// <summary>
		/// The connection and transaction go to the base class, and every method reads them back
		/// with as-casts to the OleDb types, so a connection of any other provider arrives as null.
		/// </summary>
		public SecurityDataAdapterMSJet(IDbConnection connection, IDbTransaction transaction) : base(connection, transaction) {}

        public override void FillAllUsers(SecurityDS ds)
        {
            try
            {
                // Users and operators share the Users table and are told apart only by the
                // SystemUser column: this method takes the 'True' rows and FillAllOperators takes
                // the 'False' rows.
                String commandStr = "SELECT * FROM Users WHERE SystemUser = 'True'";

                using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter(commandStr, Connection as OleDbConnection))
                {
					// When the connection has a pending transaction, OleDb refuses to run a
					// command that does not carry it. Setting it here also lets the read see rows
					// written earlier in the same transaction. A null Transaction runs the query
					// outside any transaction.
					dataAdapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // Fill appends to ds.Users without clearing it, so rows from earlier fill
                    // calls stay. Where the table has a primary key, a fetched row with an
                    // existing key overwrites that row instead of adding a duplicate.
                    dataAdapter.Fill(ds.Users);
                }
            }
            catch (Exception ex)
            {
                // The caller never sees the provider's exception itself, only the exception that
                // DoIt returns for it.
                throw MappingMSJetException.DoIt(ex);
            }
        }

        public override void FillAllOperators(SecurityDS ds)
        {
            try
            {
                String commandStr = "SELECT * FROM Users WHERE SystemUser = 'False'";

                using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter(commandStr, Connection as OleDbConnection))
                {
					dataAdapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // This writes into the same ds.Users table as FillAllUsers, so calling both
                    // leaves users and operators mixed in one table.
                    dataAdapter.Fill(ds.Users);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }

        public override void FillUserOrOperatorByID(SecurityDS ds, int userID)
        {
            try
            {
                // userID is an int, so it is formatted directly into the text, for example 42
                // gives "SELECT * FROM Users WHERE UserID = 42".
                String commandStr = 
                    String.Format("SELECT * FROM Users WHERE UserID = {0}", 
                    userID);

                using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter(commandStr, Connection as OleDbConnection))
                {
					dataAdapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    dataAdapter.Fill(ds.Users);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }

        public override void FillUserOrOperatorByCode(SecurityDS ds, string userCode)
        {
            try
            {
                String commandStr = "SELECT * FROM Users WHERE UserCode = ?";

                using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter(commandStr, Connection as OleDbConnection))
                {
					dataAdapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // OleDb binds parameters by position rather than by name, so the name is left
                    // empty and the order of added parameters must match the order of the ? marks.
                    // A null userCode is sent as the empty string and matches only rows whose
                    // UserCode is empty.
                    dataAdapter.SelectCommand.Parameters.AddWithValue(String.Empty, userCode ?? String.Empty);

                    dataAdapter.Fill(ds.Users);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }

        public override void FillAllUsersWithSWAccessLevelNotNull(SecurityDS ds)
        {
            try
            {
                // An equality test cannot find NULL, so IS NOT NULL and, in the next method, IS
                // NULL are used to split rows on whether an access level is set.
                String commandStr = 
                    "SELECT * FROM Users WHERE SWAccessLevelID is not NULL";

                using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter(commandStr, Connection as OleDbConnection))
                {
					dataAdapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    dataAdapter.Fill(ds.Users);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }

        public override void FillAllUsersWithSWAccessLevelNull(SecurityDS ds)
        {
            try
            {
                String commandStr = 
                    "SELECT * FROM Users WHERE SWAccessLevelID is NULL";

                using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter(commandStr, Connection as OleDbConnection))
                {
					dataAdapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    dataAdapter.Fill(ds.Users);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }

        public override void FillAllUsersWithSWAccessLevel(SecurityDS ds, int swAccessLevelID)
        {
            try
            {
                String commandStr = 
                    "SELECT * FROM Users WHERE SWAccessLevelID = ?";

                using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter(commandStr, Connection as OleDbConnection))
                {
					dataAdapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    dataAdapter.SelectCommand.Parameters.AddWithValue(String.Empty, swAccessLevelID);

                    dataAdapter.Fill(ds.Users);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }

        public override void FillAllUsersWithSWAccessLevelDifferent(SecurityDS ds, int swAccessLevelID)
        {
            try
            {
                // SQL <> never matches a NULL value. With swAccessLevelID 2, rows holding 1 or 3
                // are returned, but rows holding 2 or NULL are not.
                // FillAllUsersWithSWAccessLevelNull fetches the NULL rows separately.
                String commandStr =
                    "SELECT * FROM Users Where SWAccessLevelID <> ?";

                using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter(commandStr, Connection as OleDbConnection))
                {
					dataAdapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    dataAdapter.SelectCommand.Parameters.AddWithValue(String.Empty, swAccessLevelID);

                    dataAdapter.Fill(ds.Users);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }

        public override void FillAllWorkActivities(SecurityDS ds)
        {
            try
            {
                String commandStr = "SELECT * FROM WorkActivities ";
				
				using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter(commandStr, Connection as OleDbConnection))
				{
					dataAdapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
					dataAdapter.Fill(ds.WorkActivities);
				}
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }

        public override void FillAllSWAccessLevels(SecurityDS ds)
        {
            try
            {
                String commandStr = "SELECT * FROM SWAccessLevels";
				
				using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter(commandStr, Connection as OleDbConnection))
				{
					dataAdapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
					dataAdapter.Fill(ds.SWAccessLevels);
				}
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }

        public override void UpdateUsers(SecurityDS ds)
        {
            try 
            {
                // WHERE 1=0 returns no rows, only the column schema. OleDbCommandBuilder derives
                // the INSERT, UPDATE and DELETE commands from that schema, and it needs a primary
                // key or unique column among the selected columns to build UPDATE and DELETE.
                String commandStr = "SELECT * FROM Users WHERE 1=0";

                using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter(commandStr, Connection as OleDbConnection))
				{
					dataAdapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
					// Subscribing before Update makes the handler run after each row's command,
					// and it is the only place where inserted rows get their database IDs.
					dataAdapter.RowUpdated += new OleDbRowUpdatedEventHandler(Users_RowUpdated);
                    using (OleDbCommandBuilder cb = new OleDbCommandBuilder(dataAdapter))
                    {
                        // Square brackets quote the table and column names in the generated SQL,
                        // so names that are Jet reserved words or that contain spaces stay valid.
                        cb.QuotePrefix = "[";
                        cb.QuoteSuffix = "]";
                        // Update sends each added, modified or deleted row of ds.Users one at a
                        // time, raising RowUpdated after each one.
                        dataAdapter.Update(ds.Users);
                    }
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }

        /// <summary>
        /// Runs after each row is sent. For a successful insert it skips the adapter's own
        /// completion step, accepts the row by hand, then reads the new autonumber into the row.
        /// </summary>
        private void Users_RowUpdated(object sender, OleDbRowUpdatedEventArgs e)
        {
            // Rows whose command failed, or that were already marked to skip, are left as the
            // adapter reported them.
            if (e.Status != UpdateStatus.Continue)
                return;
            if (e.StatementType == StatementType.Insert)
            {
                //Skip deleting new row added into Users table
                e.Status = UpdateStatus.SkipCurrentRow;
                ((e.Row as SecurityDS.UsersRow) as DataRow).AcceptChanges();

                // The identity query reuses the INSERT's connection and transaction, because Jet's
                // @@IDENTITY reports the last autonumber generated on that connection.
                OleDbConnection conn = e.Command.Connection;
                OleDbTransaction trans = e.Command.Transaction;
                OleDbCommand identCMD = new OleDbCommand("select @@IDENTITY", conn, trans);

                //dirty hack to write in a readonly column... yuck!!
                bool wasReadOnly = ((e.Row as SecurityDS.UsersRow).Table as SecurityDS.UsersDataTable).UserIDColumn.ReadOnly;
                if (wasReadOnly)
                {
                    ((e.Row as SecurityDS.UsersRow).Table as SecurityDS.UsersDataTable).UserIDColumn.ReadOnly = false;
                }
                // The scalar is the new autonumber, for example 17. Writing it into UserID makes
                // the in-memory row carry the key the database assigned.
                Int32 newID = Convert.ToInt32(identCMD.ExecuteScalar());
                (e.Row as SecurityDS.UsersRow).UserID = newID;
                if (wasReadOnly)
                {
                    ((e.Row as SecurityDS.UsersRow).Table as SecurityDS.UsersDataTable).UserIDColumn.ReadOnly = true;
                }
            }
        }

        public override void UpdateWorkActivities(SecurityDS ds)
        {
            // Schema-only select used as in UpdateUsers, but here no try block wraps the update,
            // so exceptions reach the caller without going through MappingMSJetException.
            using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter("SELECT * FROM WorkActivities WHERE 1=0", Connection as OleDbConnection))
            {
				dataAdapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
				dataAdapter.RowUpdated += new OleDbRowUpdatedEventHandler(WorkActivities_RowUpdated);
                using (OleDbCommandBuilder cb = new OleDbCommandBuilder(dataAdapter))
                {
                    cb.QuotePrefix = "[";
                    cb.QuoteSuffix = "]";
                    dataAdapter.Update(ds.WorkActivities);
                }
            }
        }

        /// <summary>
        /// Mirrors Users_RowUpdated for WorkActivities: inserted rows are skipped, accepted by
        /// hand, then get the autonumber written into WorkActivityID.
        /// </summary>
        private void WorkActivities_RowUpdated(object sender, OleDbRowUpdatedEventArgs e)
        {
            if (e.Status != UpdateStatus.Continue)
                return;
            if (e.StatementType == StatementType.Insert)
            {
                //Skip deleting new row added into WorkActivities table
                e.Status = UpdateStatus.SkipCurrentRow;
                ((e.Row as SecurityDS.WorkActivitiesRow) as DataRow).AcceptChanges();

                OleDbConnection conn = e.Command.Connection;
                OleDbTransaction trans = e.Command.Transaction;
                OleDbCommand identCMD = new OleDbCommand("select @@IDENTITY", conn, trans);

                //dirty hack to write in a readonly column... yuck!!
                bool wasReadOnly = 
                    ((e.Row as SecurityDS.WorkActivitiesRow).Table as SecurityDS.WorkActivitiesDataTable).WorkActivityIDColumn.ReadOnly;

                if (wasReadOnly)
                {
                    ((e.Row as SecurityDS.WorkActivitiesRow).Table as SecurityDS.WorkActivitiesDataTable).WorkActivityIDColumn.ReadOnly = false;
                }
                // The ReadOnly flag is restored only if it was set before, so a column that was
                // writable stays writable.
                Int32 newID = Convert.ToInt32(identCMD.ExecuteScalar());
                (e.Row as SecurityDS.WorkActivitiesRow).WorkActivityID = newID;
                if (wasReadOnly)
                {
                    ((e.Row as SecurityDS.WorkActivitiesRow).Table as SecurityDS.WorkActivitiesDataTable).WorkActivityIDColumn.ReadOnly = true;
                }
            }
        }

        public override void UpdateSWAccessLevels(SecurityDS ds)
        {
            try
            {
                // Again a schema-only select, here feeding the command builder for SWAccessLevels.
                String commandStr = "SELECT * FROM SWAccessLevels WHERE 1=0";

                using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter(commandStr, Connection as OleDbConnection))
				{
					dataAdapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
					dataAdapter.RowUpdated += new OleDbRowUpdatedEventHandler(SWAccessLevels_RowUpdated);
                    using (OleDbCommandBuilder cb = new OleDbCommandBuilder(dataAdapter))
                    {
                        cb.QuotePrefix = "[";
                        cb.QuoteSuffix = "]";
                        dataAdapter.Update(ds.SWAccessLevels);
                    }
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }

        /// <summary>
        /// Mirrors Users_RowUpdated for SWAccessLevels, writing the autonumber into
        /// SWAccessLevelID.
        /// </summary>
        private void SWAccessLevels_RowUpdated(object sender, OleDbRowUpdatedEventArgs e)
        {
            if (e.Status != UpdateStatus.Continue)
                return;
            if (e.StatementType == StatementType.Insert)
            {
                //Skip deleting new row added into SWAccessLevels table
                e.Status = UpdateStatus.SkipCurrentRow;
                ((e.Row as SecurityDS.SWAccessLevelsRow) as DataRow).AcceptChanges();

                OleDbConnection conn = e.Command.Connection;
                OleDbTransaction trans = e.Command.Transaction;
                OleDbCommand identCMD = new OleDbCommand("select @@IDENTITY", conn, trans);

                //dirty hack to write in a readonly column... yuck!!
                bool wasReadOnly = 
                    ((e.Row as SecurityDS.SWAccessLevelsRow).Table as SecurityDS.SWAccessLevelsDataTable).SWAccessLevelIDColumn.ReadOnly;

                if (wasReadOnly)
                {
                    ((e.Row as SecurityDS.SWAccessLevelsRow).Table as SecurityDS.SWAccessLevelsDataTable).SWAccessLevelIDColumn.ReadOnly = false;
                }
                Int32 newID = Convert.ToInt32(identCMD.ExecuteScalar());
                (e.Row as SecurityDS.SWAccessLevelsRow).SWAccessLevelID = newID;

                if (wasReadOnly)
                {
                    ((e.Row as SecurityDS.SWAccessLevelsRow).Table as SecurityDS.SWAccessLevelsDataTable).SWAccessLevelIDColumn.ReadOnly = true;
                }
            }
        }
    }
}
