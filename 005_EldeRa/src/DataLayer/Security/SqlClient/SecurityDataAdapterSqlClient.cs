/*
 * Implements the security data contract against SQL Server with SqlDataAdapter, each method
 * running one SELECT on the shared connection and enlisting it in the shared transaction. Fill
 * methods load Users, WorkActivities or SWAccessLevels rows into the matching SecurityDS table,
 * and users and operators share the Users table, differing only in the SystemUser flag. Update
 * methods let SqlCommandBuilder derive insert, update and delete commands from a SELECT * and hook
 * RowUpdated. The RowUpdated handlers read the new identity after each insert and write it back
 * into the row's key column. Most methods pass failures through MappingSqlClientException.DoIt
 * before rethrowing.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using PelraLin.Kernel.BE;


namespace EldeRa.DataLayer.Security.SqlClient
{
    class SecurityDataAdapterSqlClient : SecurityDataAdapter
    {
        public SecurityDataAdapterSqlClient(IDbConnection connection, IDbTransaction transaction)
            : base(connection, transaction)
        {
        }

        public override void FillAllUsers(SecurityDS ds)
        {
            try
            {
                // Rows with SystemUser true count as users; the same ds.Users table also receives
                // operators, so calling both fill methods combines the two sets.
                string sqlText = @"SELECT * FROM Users WHERE SystemUser = 'True'";

                using (SqlDataAdapter usersDataAdapter = new SqlDataAdapter(sqlText, Connection as SqlConnection))
                {
                    // SqlClient rejects a command on a connection with a pending local transaction
                    // unless the command's Transaction is set, so every adapter command here is
                    // enlisted before it runs.
                    usersDataAdapter.SelectCommand.Transaction = Transaction as SqlTransaction;
                    // Fill opens the connection if it is closed and closes it again afterwards; it
                    // adds rows to whatever ds.Users already holds, merging by primary key when
                    // the table defines one.
                    usersDataAdapter.Fill(ds.Users);
                }
            }
            catch (Exception e)
            {
                // The caller receives whatever MappingSqlClientException.DoIt builds from the
                // caught exception.
                throw MappingSqlClientException.DoIt(e);
            }
        }

        public override void FillAllOperators(SecurityDS ds)
        {
            try
            {
                string sqlText = @"SELECT * FROM Users WHERE SystemUser = 'False'";

                using (SqlDataAdapter operatorsDataAdapter = new SqlDataAdapter(sqlText, Connection as SqlConnection))
                {
                    operatorsDataAdapter.SelectCommand.Transaction = Transaction as SqlTransaction;
                    operatorsDataAdapter.Fill(ds.Users);
                }
            }
            catch (Exception e)
            {

                throw MappingSqlClientException.DoIt(e);
            }

        }

        public override void FillUserOrOperatorByID(SecurityDS ds, int userID)
        {
            try
            {
                // userID is an int, so the formatted text can only be a number; for example, 42
                // gives WHERE UserID = 42, and no match leaves ds.Users unchanged.
                string sqlText = string.Format(@"SELECT * FROM Users WHERE UserID = {0}", userID);

                using (SqlDataAdapter usersDataAdapter = new SqlDataAdapter(sqlText, Connection as SqlConnection))
                {
                    usersDataAdapter.SelectCommand.Transaction = Transaction as SqlTransaction;
                    usersDataAdapter.Fill(ds.Users);
                }
            }
            catch (Exception e)
            {
                throw MappingSqlClientException.DoIt(e);
            }
        }

        public override void FillUserOrOperatorByCode(SecurityDS ds, string userCode)
        {
            try
            {
                string sqlText = @"SELECT * FROM Users WHERE UserCode = @userCode";

                using (SqlDataAdapter usersDataAdapter = new SqlDataAdapter(sqlText, Connection as SqlConnection))
                {
                    usersDataAdapter.SelectCommand.Transaction = Transaction as SqlTransaction;
                    // A parameter whose value is null counts as not supplied and the query fails,
                    // so a null code is sent as an empty string and matches only rows whose
                    // UserCode is empty.
                    usersDataAdapter.SelectCommand.Parameters.AddWithValue("@userCode", userCode ?? string.Empty);
                    usersDataAdapter.Fill(ds.Users);
                }
            }
            catch (Exception e)
            {
                throw MappingSqlClientException.DoIt(e);
            }
        }

        public override void FillAllUsersWithSWAccessLevelNotNull(SecurityDS ds)
        {
            try
            {
                using (SqlDataAdapter usersDataAdapter = new SqlDataAdapter(@"SELECT * FROM Users WHERE SWAccessLevelID is not NULL", Connection as SqlConnection))
                {
                    usersDataAdapter.SelectCommand.Transaction = Transaction as SqlTransaction;
                    usersDataAdapter.Fill(ds.Users);
                }
            }
            catch (Exception e)
            {
                throw MappingSqlClientException.DoIt(e);
            }
        }

        public override void FillAllUsersWithSWAccessLevelNull(SecurityDS ds)
        {
            try
            {
                using (SqlDataAdapter usersDataAdapter = new SqlDataAdapter(@"SELECT * FROM Users WHERE SWAccessLevelID is NULL", Connection as SqlConnection))
                {
                    usersDataAdapter.SelectCommand.Transaction = Transaction as SqlTransaction;
                    usersDataAdapter.Fill(ds.Users);
                }

            }
            catch (Exception e)
            {
                throw MappingSqlClientException.DoIt(e);
            }
        }

        public override void FillAllUsersWithSWAccessLevel(SecurityDS ds, int swAccessLevelID)
        {
            try
            {
                // The level is sent as a parameter; rows with a NULL level never match it.
                using (SqlDataAdapter usersDataAdapter = new SqlDataAdapter(@"SELECT * FROM Users WHERE SWAccessLevelID = @swAccessLevelID", Connection as SqlConnection))
                {
                    usersDataAdapter.SelectCommand.Transaction = Transaction as SqlTransaction;
                    usersDataAdapter.SelectCommand.Parameters.AddWithValue("@swAccessLevelID", swAccessLevelID);

                    usersDataAdapter.Fill(ds.Users);
                }

            }
            catch (Exception e)
            {
                throw MappingSqlClientException.DoIt(e);
            }
        }

        public override void FillAllUsersWithSWAccessLevelDifferent(SecurityDS ds, int swAccessLevelID)
        {
            try
            {
                // Rows whose SWAccessLevelID is NULL are left out, since a comparison with NULL is
                // never true: levels 1, 2 and NULL with an argument of 1 return only the row at
                // level 2.
                using (SqlDataAdapter usersDataAdapter = new SqlDataAdapter(@"SELECT * FROM Users Where SWAccessLevelID <> @swAccessLevelID", Connection as SqlConnection))
                {
                    usersDataAdapter.SelectCommand.Transaction = Transaction as SqlTransaction;
                    usersDataAdapter.SelectCommand.Parameters.AddWithValue("@swAccessLevelID", swAccessLevelID);

                    usersDataAdapter.Fill(ds.Users);
                }

            }
            catch (Exception e)
            {
                throw MappingSqlClientException.DoIt(e);
            }
        }

        public override void FillAllWorkActivities(SecurityDS ds)
        {
            try
            {
                using (SqlDataAdapter workActivitiesDataAdapter = new SqlDataAdapter(@"SELECT * FROM WorkActivities ", Connection as SqlConnection))
                {
                    workActivitiesDataAdapter.SelectCommand.Transaction = Transaction as SqlTransaction;
                    workActivitiesDataAdapter.Fill(ds.WorkActivities);
                }
            }
            catch (Exception e)
            {
                throw MappingSqlClientException.DoIt(e);
            }
        }

        public override void FillAllSWAccessLevels(SecurityDS ds)
        {
            try
            {
                using (SqlDataAdapter swAccessLevelsDataAdapter = new SqlDataAdapter(@"SELECT * FROM SWAccessLevels", Connection as SqlConnection))
                {
                    swAccessLevelsDataAdapter.SelectCommand.Transaction = Transaction as SqlTransaction;
                    swAccessLevelsDataAdapter.Fill(ds.SWAccessLevels);
                }
            }
            catch (Exception e)
            {
                throw MappingSqlClientException.DoIt(e);
            }
        }

        public override void UpdateUsers(SecurityDS ds)
        {
            try
            {
                // The SELECT * gives SqlCommandBuilder the table and column schema, which it reads
                // by running this select command, so the command must be enlisted first; the
                // result needs a key column for UPDATE and DELETE statements to be generated.
                using (SqlDataAdapter usersDataAdapter = new SqlDataAdapter(@"SELECT * FROM Users", Connection as SqlConnection))
                {
                    usersDataAdapter.SelectCommand.Transaction = Transaction as SqlTransaction;
                    // The handler is attached to this adapter alone, which is disposed at the end
                    // of the method, so repeated calls do not stack handlers.
                    usersDataAdapter.RowUpdated += new SqlRowUpdatedEventHandler(Users_RowUpdated);

                    // Creating the builder registers it with the adapter, which then derives
                    // INSERT, UPDATE and DELETE from the select schema; disposing it after Update
                    // detaches it.
                    using (SqlCommandBuilder cb = new SqlCommandBuilder(usersDataAdapter))
                    {
                        // Update sends one statement per changed row of ds.Users and raises
                        // RowUpdated after each one, which is where inserted rows get their
                        // database-assigned UserID.
                        usersDataAdapter.Update(ds.Users);
                    }
                }
            }
            catch (Exception e)
            {
                throw MappingSqlClientException.DoIt(e);
            }
        }

        /// <summary>
        /// Event handler for SqlDataAdapter RowUpdated event of users table
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void Users_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
        {
            // Rows that failed or were already skipped are left untouched; only rows whose
            // statement succeeded go on.
            if (e.Status != UpdateStatus.Continue) return;
            // Only inserts need work, because updated and deleted rows already carry their key.
            if (e.StatementType == StatementType.Insert)
            {
                // Skipping the current row stops the adapter from accepting the row's changes
                // itself, so AcceptChanges is called here explicitly before the key is written.
                e.Status = UpdateStatus.SkipCurrentRow;
                ((SecurityDS.UsersRow)e.Row).AcceptChanges();

                SqlConnection sqlConnection = e.Command.Connection;
                SqlTransaction sqlTransaction = e.Command.Transaction;
                // @@IDENTITY gives the last identity value generated in this session, so the query
                // must run on the same connection and transaction as the insert it follows.
                SqlCommand sqlCmd = new SqlCommand("select @@IDENTITY", sqlConnection, sqlTransaction);
                // Writing to a ReadOnly column throws, so the key column's setting is saved,
                // lifted for the assignment and restored afterwards.
                bool userIDColumnReadOnly = ((SecurityDS.UsersDataTable)((SecurityDS.UsersRow)e.Row).Table).UserIDColumn.ReadOnly;
                if (userIDColumnReadOnly)
                {
                    ((SecurityDS.UsersDataTable)((SecurityDS.UsersRow)e.Row).Table).UserIDColumn.ReadOnly = false;
                }

                // @@IDENTITY comes back as a numeric value that Convert.ToInt32 turns into an int,
                // so 57 becomes UserID 57; a NULL result arrives as DBNull and makes the
                // conversion throw.
                int id = Convert.ToInt32(sqlCmd.ExecuteScalar());
                ((SecurityDS.UsersRow)e.Row).UserID = id;

                if (userIDColumnReadOnly)
                {
                    ((SecurityDS.UsersDataTable)((SecurityDS.UsersRow)e.Row).Table).UserIDColumn.ReadOnly = true;
                }
            }
        }


        public override void UpdateWorkActivities(SecurityDS ds)
        {
            // Unlike the other methods, this one has no try/catch, so failures reach the caller as
            // SqlClient throws them rather than through MappingSqlClientException.DoIt.
            using (SqlDataAdapter workActivitiesDataAdapter = new SqlDataAdapter(@"SELECT * FROM WorkActivities", Connection as SqlConnection))
            {
                //Update (Insert, Update y Delete) of WorkActivity


                workActivitiesDataAdapter.SelectCommand.Transaction = Transaction as SqlTransaction;
                // Same insert handling as UpdateUsers: WorkActivities_RowUpdated writes the new
                // identity into WorkActivityID.
                workActivitiesDataAdapter.RowUpdated += new SqlRowUpdatedEventHandler(WorkActivities_RowUpdated);

                using (SqlCommandBuilder cb = new SqlCommandBuilder(workActivitiesDataAdapter))
                {
                    workActivitiesDataAdapter.Update(ds.WorkActivities);
                }

            }
        }

        /// <summary>
        /// Event handler for SqlDataAdapter RowUpdated event of workActivities table
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void WorkActivities_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
        {
            if (e.Status != UpdateStatus.Continue) return;
            if (e.StatementType == StatementType.Insert)
            {
                e.Status = UpdateStatus.SkipCurrentRow;
                ((SecurityDS.WorkActivitiesRow)e.Row).AcceptChanges();

                SqlConnection sqlConnection = e.Command.Connection;
                SqlTransaction sqlTransaction = e.Command.Transaction;
                SqlCommand sqlCmd = new SqlCommand("select @@IDENTITY", sqlConnection, sqlTransaction);
                bool workActivityIDColumnReadOnly = ((SecurityDS.WorkActivitiesDataTable)((SecurityDS.WorkActivitiesRow)e.Row).Table).WorkActivityIDColumn.ReadOnly;
                if (workActivityIDColumnReadOnly)
                {
                    ((SecurityDS.WorkActivitiesDataTable)((SecurityDS.WorkActivitiesRow)e.Row).Table).WorkActivityIDColumn.ReadOnly = false;
                }

                // Same conversion as for users; the assigned WorkActivityID is the identity that
                // the insert produced in this session.
                int id = Convert.ToInt32(sqlCmd.ExecuteScalar());
                ((SecurityDS.WorkActivitiesRow)e.Row).WorkActivityID = id;

                if (workActivityIDColumnReadOnly)
                {
                    ((SecurityDS.WorkActivitiesDataTable)((SecurityDS.WorkActivitiesRow)e.Row).Table).WorkActivityIDColumn.ReadOnly = true;
                }
            }
        }

        public override void UpdateSWAccessLevels(SecurityDS ds)
        {
            try
            {
                using (SqlDataAdapter swAccessLevelsDataAdapter = new SqlDataAdapter(@"SELECT * FROM SWAccessLevels", Connection as SqlConnection))
                {
                    //Update (Insert, Update y Delete) of SWAccessLevel
                    swAccessLevelsDataAdapter.SelectCommand.Transaction = Transaction as SqlTransaction;
                    // SWAccessLevels_RowUpdated fills SWAccessLevelID of each inserted row from
                    // @@IDENTITY, as is done for users.
                    swAccessLevelsDataAdapter.RowUpdated += new SqlRowUpdatedEventHandler(SWAccessLevels_RowUpdated);

                    using (SqlCommandBuilder cb = new SqlCommandBuilder(swAccessLevelsDataAdapter))
                    {
                        swAccessLevelsDataAdapter.Update(ds.SWAccessLevels);
                    }

                }
            }
            catch (Exception e)
            {
                throw MappingSqlClientException.DoIt(e);
            }
        }

        /// <summary>
        /// Event handler for SqlDataAdapter RowUpdated event of swAccessLevels table
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void SWAccessLevels_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
        {
            if (e.Status != UpdateStatus.Continue) return;
            if (e.StatementType == StatementType.Insert)
            {
                e.Status = UpdateStatus.SkipCurrentRow;
                ((SecurityDS.SWAccessLevelsRow)e.Row).AcceptChanges();

                SqlConnection sqlConnection = e.Command.Connection;
                SqlTransaction sqlTransaction = e.Command.Transaction;
                SqlCommand sqlCmd = new SqlCommand("select @@IDENTITY", sqlConnection, sqlTransaction);
                bool swAccessLevelIDColumnReadOnly = ((SecurityDS.SWAccessLevelsDataTable)((SecurityDS.SWAccessLevelsRow)e.Row).Table).SWAccessLevelIDColumn.ReadOnly;
                if (swAccessLevelIDColumnReadOnly)
                {
                    ((SecurityDS.SWAccessLevelsDataTable)((SecurityDS.SWAccessLevelsRow)e.Row).Table).SWAccessLevelIDColumn.ReadOnly = false;
                }

                // With the column made writable above, the converted identity, for example 3,
                // becomes the row's SWAccessLevelID.
                int id = Convert.ToInt32(sqlCmd.ExecuteScalar());
                ((SecurityDS.SWAccessLevelsRow)e.Row).SWAccessLevelID = id;

                if (swAccessLevelIDColumnReadOnly)
                {
                    ((SecurityDS.SWAccessLevelsDataTable)((SecurityDS.SWAccessLevelsRow)e.Row).Table).SWAccessLevelIDColumn.ReadOnly = true;
                }
            }
        }
    }
}
