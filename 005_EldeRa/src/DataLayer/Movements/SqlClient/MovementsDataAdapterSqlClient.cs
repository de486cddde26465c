using System;
using System.Data;
using System.Data.SqlClient;
using PelraLin.Kernel.BE;

namespace EldeRa.DataLayer.Movements.SqlClient
{
    /// <summary>
    /// SQL Server implementation of MovementsDataAdapter. Every command runs on the connection and
    /// transaction passed to the constructor, so a caller can group several reads and writes into
    /// one unit of work.
    /// </summary>
    internal class MovementsDataAdapterSqlClient : MovementsDataAdapter
    {
        #region Constructors

        public MovementsDataAdapterSqlClient(IDbConnection connection, IDbTransaction transaction)
            : base(connection, transaction)
        {
        }

        #endregion Constructors

        #region Other member functions

        public override void FillAmountsMovements(MovementsDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM AmountsMovements", Connection as SqlConnection))
                {
                    // SqlClient rejects a command on a connection with a pending transaction
                    // unless that transaction is attached to the command.
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    // Rows are added to whatever the table already holds. When the table has a
                    // primary key, rows with matching keys are refreshed instead of duplicated.
                    da.Fill(ds.AmountsMovements);
                }
            }
            catch (Exception ex) { throw MappingSqlClientException.DoIt(ex); }
        }

        public override void FillAmountsMovementsByCardID(MovementsDS ds, int cardID)
        {
            string commandText = "SELECT * FROM AmountsMovements WHERE CardID = @CardID";
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter(commandText, Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@CardID", cardID);
                    da.Fill(ds.AmountsMovements);
                }
            }
            catch (Exception ex) { throw MappingSqlClientException.DoIt(ex); }
        }

        public override void FillBottleTransactions(MovementsDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM BottleTransactions", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.Fill(ds.BottleTransactions);
                }
            }
            catch (Exception ex) { throw MappingSqlClientException.DoIt(ex); }
        }

        /// <summary>
        /// Process an update request to synchronize the DataSet with the DataBase.
        /// However the DataSet's table differs in order and type of columns from the 
        /// database table: here we skip the ExternalID column
        /// </summary>
        /// <param name="ds">Get the curr AmountsMovements data that is in memory</param>
        public override void UpdateAmountsMovements(MovementsDS ds)
        {
            // SqlCommandBuilder builds the INSERT, UPDATE and DELETE statements from this column
            // list, so ExternalID is never written by this method. The list must keep the
            // AmountsMovementID key, or update and delete commands cannot be generated.
            using (SqlDataAdapter da = new SqlDataAdapter(
                                          @"SELECT [AmountsMovementID]
                                                              ,[MovementDate]
                                                              ,[DispenserCode]
                                                              ,[PlantFinal]
                                                              ,[TapPosition]
                                                              ,[CardID]
                                                              ,[CardTypology]
                                                              ,[CardPlantFinal]
                                                              ,[Amount]
                                                              ,[Volume]
                                                              ,[Reason]
                                                              ,[WineID]
                                                              ,[Note]
                                                              ,[BottleTransactionID]
                                                              ,[Cost] FROM AmountsMovements",
                                          Connection as SqlConnection))
            {
                da.SelectCommand.Transaction = Transaction as SqlTransaction;
                // Next statement is used to retrieve the identity value after each row is inserted
                da.RowUpdated += new SqlRowUpdatedEventHandler(AmountsMovements_RowUpdated);
                // The builder has to stay alive until Update finishes, because it supplies the
                // generated commands while the rows are processed.
                using (SqlCommandBuilder cb = new SqlCommandBuilder(da))
                {
                    da.Update(ds.AmountsMovements);
                }
            } // End: using (SqlDataAdapter da = ...
        }

        public override void SyncAmountsMovements(MovementsDS ds)
        {
            // SELECT * includes ExternalID, so unlike UpdateAmountsMovements this path writes that
            // column as well.
            using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT * FROM AmountsMovements", Connection as SqlConnection))
            {
                da.SelectCommand.Transaction = Transaction as SqlTransaction;
                // Next statement is used to retrieve the identity value after each row is inserted
                da.RowUpdated += new SqlRowUpdatedEventHandler(AmountsMovements_RowUpdated);
                using (SqlCommandBuilder cb = new SqlCommandBuilder(da))
                {
                    da.Update(ds.AmountsMovements);
                }
            } // End: using (SqlDataAdapter da = ...
        }

        /// <summary>
        /// Eventhandler to retrieve "auto increment PK value" after it has been written to database: this method is executed
        /// for each row updated in the process of methods UpdateAmountsMovements and SyncAmountsMovements, after the database table row 
        /// has been updated.
        /// </summary>
        /// <param name="e">Contains connection and transaction</param>
        private void AmountsMovements_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
        {
            // Only rows whose statement succeeded are handled. Errored or already skipped rows
            // keep the status the adapter gave them.
            if (e.Status != UpdateStatus.Continue) return;
            if (e.StatementType == StatementType.Insert)
            {
                // Skip the default processing of the current row
                e.Status = UpdateStatus.SkipCurrentRow;
                (e.Row as MovementsDS.AmountsMovementsRow).AcceptChanges();
                SqlConnection connection = e.Command.Connection as SqlConnection;
                SqlTransaction transaction = e.Command.Transaction as SqlTransaction;
                // The query uses the insert's own connection and transaction so that @@IDENTITY
                // reads the value generated in this session and sees the uncommitted insert.
                SqlCommand cmd = new SqlCommand("select @@IDENTITY", connection, transaction);
                // The ID column may be read-only in the typed DataSet, and assigning to it would
                // then throw. It is opened only for this assignment, and its old state is restored
                // afterwards.
                bool oldReadOnly = (e.Row.Table as MovementsDS.AmountsMovementsDataTable).AmountsMovementIDColumn.ReadOnly;
                if (oldReadOnly)
                {
                    (e.Row.Table as MovementsDS.AmountsMovementsDataTable).AmountsMovementIDColumn.ReadOnly = false;
                }
                // @@IDENTITY comes back as a numeric value, not an int, so it is converted here.
                // The value is expected to fit in Int32.
                int identityValue = Convert.ToInt32(cmd.ExecuteScalar());
                (e.Row as MovementsDS.AmountsMovementsRow).AmountsMovementID = identityValue;
                if (oldReadOnly)
                {
                    (e.Row.Table as MovementsDS.AmountsMovementsDataTable).AmountsMovementIDColumn.ReadOnly = true;
                }
            } // End: if (e.StatementType == StatementType.Insert)
        }


        public override void UpdateBottleTransactions(MovementsDS ds)
        {
            // ExternalID is absent from this list, so rows saved here never write it.
            // SyncBottleTransactions includes it.
            using (SqlDataAdapter da = new SqlDataAdapter(
                                          @"SELECT 
                                                            [BottleTransactionID]
                                                            ,[DispenserCode]
                                                            ,[TapPosition]
                                                            ,[InsertionWorkCardID]
                                                            ,[InsertionTime]
                                                            ,[WineID]
                                                            ,[VolumeAtInsertionTime]
                                                            ,[RemovingWorkCardID]
                                                            ,[RemovingTime]
                                                            ,[VolumeAtRemovingTime]
                                                            ,[PlantFinal]
                                                            ,[OfferID] FROM BottleTransactions",
                                          Connection as SqlConnection))
            {
                da.SelectCommand.Transaction = Transaction as SqlTransaction;
                // Next statement is used to retrieve the identity value after each row is inserted
                da.RowUpdated += new SqlRowUpdatedEventHandler(BottleTransactions_RowUpdated);
                using (SqlCommandBuilder cb = new SqlCommandBuilder(da))
                {
                    da.Update(ds.BottleTransactions);
                }
            } // End: using (SqlDataAdapter da = ...
        }

        public override void SyncBottleTransactions(MovementsDS ds)
        {
            // ExternalID is included here, so synchronized rows carry their external ID into the
            // database.
            using (SqlDataAdapter da = new SqlDataAdapter(
                                          @"SELECT 
                                                            [BottleTransactionID]
                                                            ,[DispenserCode]
                                                            ,[TapPosition]
                                                            ,[InsertionWorkCardID]
                                                            ,[InsertionTime]
                                                            ,[WineID]
                                                            ,[VolumeAtInsertionTime]
                                                            ,[RemovingWorkCardID]
                                                            ,[RemovingTime]
                                                            ,[VolumeAtRemovingTime]
                                                            ,[ExternalID]
                                                            ,[PlantFinal]
                                                            ,[OfferID] FROM BottleTransactions",
                                          Connection as SqlConnection))
            {
                da.SelectCommand.Transaction = Transaction as SqlTransaction;
                // Next statement is used to retrieve the identity value after each row is inserted
                da.RowUpdated += new SqlRowUpdatedEventHandler(BottleTransactions_RowUpdated);
                using (SqlCommandBuilder cb = new SqlCommandBuilder(da))
                {
                    da.Update(ds.BottleTransactions);
                }
            } // End: using (SqlDataAdapter da = ...
        }

        /// <summary>
        /// Eventhandler to retrieve "auto increment PK value" after it has been written to database: this method is executed
        /// for each row updated in the process of methods UpdateBottleTransactions and SyncBottleTransactions, after the database table row 
        /// has been updated.
        /// </summary>
        /// <param name="e">Contains connection and transaction</param>
        private void BottleTransactions_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
        {
            // Only rows whose statement succeeded are handled. Errored or already skipped rows
            // keep the status the adapter gave them.
            if (e.Status != UpdateStatus.Continue) return;
            if (e.StatementType == StatementType.Insert)
            {
                // Skip the default processing of the current row
                e.Status = UpdateStatus.SkipCurrentRow;
                (e.Row as MovementsDS.BottleTransactionsRow).AcceptChanges();
                SqlConnection connection = e.Command.Connection as SqlConnection;
                SqlTransaction transaction = e.Command.Transaction as SqlTransaction;
                // The query uses the insert's own connection and transaction so that @@IDENTITY
                // reads the value generated in this session.
                SqlCommand cmd = new SqlCommand("select @@IDENTITY", connection, transaction);
                // The read-only flag is lifted only while the generated ID is written back, then
                // restored.
                bool oldReadOnly = (e.Row.Table as MovementsDS.BottleTransactionsDataTable).BottleTransactionIDColumn.ReadOnly;
                if (oldReadOnly)
                {
                    (e.Row.Table as MovementsDS.BottleTransactionsDataTable).BottleTransactionIDColumn.ReadOnly = false;
                }
                int identityValue = Convert.ToInt32(cmd.ExecuteScalar());
                (e.Row as MovementsDS.BottleTransactionsRow).BottleTransactionID = identityValue;
                if (oldReadOnly)
                {
                    (e.Row.Table as MovementsDS.BottleTransactionsDataTable).BottleTransactionIDColumn.ReadOnly = true;
                }
            } // End: if (e.StatementType == StatementType.Insert)
        }

        /// <summary>
        /// Fill the BottleTransactions in the BE MovementsDS object with the opened bottle transactions that apply to a certain tap.
        /// </summary>
        /// <param name="ds">The BE MovementsDS object that must be filled with the opened bottle transactions</param>
        /// <param name="dispenserCode">Code of dispenser</param>
        /// <param name="tapPosition">Number of tap</param>
        public override void FillOpenedBottleTransactions(MovementsDS ds, Int16 dispenserCode, int tapPosition)
        {
            // Only rows with no RemovingTime are loaded, which means bottles still on the tap.
            // They are ordered newest insertion first.
            using (SqlDataAdapter da = new SqlDataAdapter(
                  @"SELECT * FROM BottleTransactions 
                  WHERE DispenserCode = @DispenserCode
                  AND TapPosition = @TapPosition
                  AND RemovingTime IS NULL 
                  ORDER BY InsertionTime DESC",
                  Connection as SqlConnection))
            {
                da.SelectCommand.Transaction = Transaction as SqlTransaction;
                // The tap position is sent as SmallInt, so it must fit that range.
                da.SelectCommand.Parameters.Add("@DispenserCode", SqlDbType.SmallInt).Value = dispenserCode;
                da.SelectCommand.Parameters.Add("@TapPosition", SqlDbType.SmallInt).Value = tapPosition;
                da.Fill(ds.BottleTransactions);
            }
        }

        /// <summary>
        /// Fill the BottleTransactions in the BE MovementsDS object with the closed bottle transactions that apply to a certain tap.
        /// </summary>
        /// <param name="ds">The BE MovementsDS object that must be filled with the closed bottle transactions</param>
        /// <param name="dispenserCode">Code of dispenser</param>
        /// <param name="tapPosition">Number of tap</param>
        public override void FillClosedBottleTransactions(MovementsDS ds, Int16 dispenserCode, int tapPosition)
        {
            // Only rows with a RemovingTime are loaded, which means bottles already removed. They
            // are ordered newest insertion first.
            using (SqlDataAdapter da = new SqlDataAdapter(
                  @"SELECT * FROM BottleTransactions 
                  WHERE DispenserCode = @DispenserCode
                  AND TapPosition = @TapPosition
                  AND RemovingTime IS NOT NULL 
                  ORDER BY InsertionTime DESC",
                  Connection as SqlConnection))
            {
                da.SelectCommand.Transaction = Transaction as SqlTransaction;
                da.SelectCommand.Parameters.Add("@DispenserCode", SqlDbType.SmallInt).Value = dispenserCode;
                da.SelectCommand.Parameters.Add("@TapPosition", SqlDbType.SmallInt).Value = tapPosition;
                da.Fill(ds.BottleTransactions);
            }
        }


        /// <summary>
        /// Compute the total volume dispensed from the tap
        /// </summary>
        /// <param name="loadTime">Time from which the volume is summed</param>
        /// <param name="dispenserCode">The code of the dispenser</param>
        /// <param name="tapPosition">The number of the tap</param>
        /// <returns>Volume dispensed from the tap</returns>
        public override int ComputeConsumedVolume(DateTime loadTime, Int16 dispenserCode, int tapPosition)
        {
            // ISNULL counts movements without a volume as 0. SUM over no matching rows still
            // returns NULL, which the check below turns into 0.
            string sql = "SELECT SUM(ISNULL(Volume, 0)) FROM AmountsMovements WHERE MovementDate >= @MovementDate " +
                "AND DispenserCode = @DispenserCode AND TapPosition = @TapPosition";
            using (SqlCommand cmd = new SqlCommand(sql, Connection as SqlConnection, Transaction as SqlTransaction))
            {
                // The comparison is >=, so a movement stamped exactly at the load time is counted.
                // For example, movements of 150 and 250 at or after the load time return 400.
                cmd.Parameters.Add("@MovementDate", SqlDbType.DateTime).Value = loadTime;
                cmd.Parameters.Add("@DispenserCode", SqlDbType.SmallInt).Value = dispenserCode;
                cmd.Parameters.Add("@TapPosition", SqlDbType.SmallInt).Value = tapPosition;
                object objVal = cmd.ExecuteScalar();
                // This is reached when no movement matches, for example on a freshly loaded tap.
                if (objVal != DBNull.Value)
                {
                    return Convert.ToInt32(objVal);
                }
                else
                {
                    return 0;
                }
            } // using (SqlCommand cmd = new SqlCommand(sql, ...
        }

        /// <summary>
        /// Computes the ID that is assigned to the last transfer of pieces of information regarding transactedvalue to
        /// the plant in which the Normeno station that uses this DataAdapter object has been installed.
        /// </summary>
        /// <param name="plantFinal">Plant code</param>
        /// <returns>Computed maximum ID value between the AmountsMovements that apply to the given plant</returns>
        public override int GetLastAmountMovementID(string plantFinal)
        {
            // COALESCE returns 0 when the plant has no rows or none with an ExternalID, so the
            // conversion never sees DBNull.
            string sql = @"SELECT COALESCE (MAX(ExternalID), 0) FROM AmountsMovements WHERE PlantFinal = @plantFinal";
            using (SqlCommand cmd = new SqlCommand(sql, Connection as SqlConnection, Transaction as SqlTransaction))
            {
                cmd.Parameters.AddWithValue("@plantFinal", plantFinal);
                object objId = cmd.ExecuteScalar();
                return Convert.ToInt32(objId);
            }
        }

        /// <summary>
        /// Fill the AmountsMovements table with all the amounts movements the IDs of which are greater than given one.
        /// </summary>
        /// <param name="ds">The object containign the tables to fill</param>
        /// <param name="id">The ID must be exclused for result of the query</param>
        public override void FillAmountMovementsWithIDsGreaterThanGiven(MovementsDS ds, int id)
        {
            try
            {
                // The comparison is strict, so the row with the given ID itself is not loaded.
                // Passing 0 loads every row with a positive ID.
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM AmountsMovements WHERE AmountsMovementID > @id", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@id", id);
                    da.Fill(ds.AmountsMovements);
                }
            }
            catch (Exception ex) { throw MappingSqlClientException.DoIt(ex); }
        }

        /// <summary>
        /// Computes the ID that is assigned to the last transfer of pieces of information regarding closed bottle transactions to
        /// the plant in which the Normeno station that uses this DataAdapter object has been installed.
        /// </summary>
        /// <param name="plantFinal">Plant code</param>
        /// <returns></returns>
        public override int GetLastClosedBottleTransactionID(string plantFinal)
        {
            // Only removed bottles count here. COALESCE yields 0 when none exist for the plant.
            string sql = @"SELECT COALESCE (MAX(ExternalID), 0) FROM BottleTransactions WHERE RemovingTime IS NOT NULL AND PlantFinal = @plantFinal";
            using (SqlCommand cmd = new SqlCommand(sql, Connection as SqlConnection, Transaction as SqlTransaction))
            {
                cmd.Parameters.AddWithValue("@plantFinal", plantFinal);
                object objId = cmd.ExecuteScalar();
                return Convert.ToInt32(objId);
            }
        }

        /// <summary>
        /// Computes the ID that is assigned to the last transfer of pieces of information regarding
        /// open bottle transactions to the plant in which the Normeno station that uses this 
        /// DataAdapter object has been installed.
        /// </summary>
        /// <param name="plantFinal">Plant code</param>
        /// <returns></returns>
        public override int GetLastOpenBottleTransactionID(string plantFinal)
        {
            // Only bottles still inserted count here. COALESCE yields 0 when none exist for the
            // plant.
            string sql = @"SELECT COALESCE (MAX(ExternalID), 0) FROM BottleTransactions WHERE RemovingTime IS NULL AND PlantFinal = @plantFinal";
            using (SqlCommand cmd = new SqlCommand(sql, Connection as SqlConnection, Transaction as SqlTransaction))
            {
                cmd.Parameters.AddWithValue("@plantFinal", plantFinal);
                object objId = cmd.ExecuteScalar();
                return Convert.ToInt32(objId);
            }
        }

        /// <summary>
        /// Deletes the open transaction of the plant that has this ExternalID. Closed transactions
        /// are never touched, and no match deletes nothing without raising an error.
        /// </summary>
        public override void DeleteOpenTransaction(string plantFinal, int id)
        {
            string sql = @"DELETE FROM BottleTransactions WHERE RemovingTime IS NULL AND PlantFinal = @plantFinal AND ExternalID = @id";
            using (SqlCommand cmd = new SqlCommand(sql, Connection as SqlConnection, Transaction as SqlTransaction))
            {
                cmd.Parameters.AddWithValue("@plantFinal", plantFinal);
                cmd.Parameters.AddWithValue("@id", id);
                cmd.ExecuteNonQuery();
            }
        }

        /// <summary>
        /// Fill the tables contained by the given MovementDS object with all the closed transactions the IDs of which are greater than the given one.
        /// </summary>
        /// <param name="ds">The object containing the tables to fill</param>
        /// <param name="id">The ID must be explused from  the result of the query</param>
        public override void FillClosedBottleTransactionsWithIDsGreaterThanGiven(MovementsDS ds, int id)
        {
            try
            {
                // Open transactions are excluded, and the given ID itself is not returned.
                using (SqlDataAdapter da = new SqlDataAdapter(
                    "SELECT * FROM BottleTransactions WHERE RemovingTime IS NOT NULL AND BottleTransactionID > @id",
                    Connection as SqlConnection))
                {
                    da.SelectCommand.Parameters.AddWithValue("@id", id);
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.Fill(ds.BottleTransactions);
                }
            }
            catch (Exception ex) { throw MappingSqlClientException.DoIt(ex); }
        }

        /// <summary>
        /// Fill the tables contained by the given MovementDS object with all the open transactions the IDs of which are greater than the given one
        /// </summary>
        /// <param name="ds">The object containing the tables to fill</param>
        /// <param name="id">the ID must be explused from  the result of the query</param>
        public override void FillOpenBottleTransactionsWithIDsGreaterThanGiven(MovementsDS ds, int id)
        {
            try
            {
                // Closed transactions are excluded, and the given ID itself is not returned.
                using (SqlDataAdapter da = new SqlDataAdapter(
                    "SELECT * FROM BottleTransactions WHERE RemovingTime IS NULL AND BottleTransactionID > @id",
                    Connection as SqlConnection))
                {
                    da.SelectCommand.Parameters.AddWithValue("@id", id);
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.Fill(ds.BottleTransactions);
                }
            }
            catch (Exception ex) { throw MappingSqlClientException.DoIt(ex); }
        }

        /// <summary>
        /// Update the WineID field of the AmountsMovements that belong to the given bottle transaction
        /// </summary>
        /// <param name="bottleTransactionID">Bottle transaction ID</param>
        /// <param name="newWineID">new Wine ID</param>
        public override void UpdateWineIDOfDispensedTransaction(int bottleTransactionID, int newWineID)
        {
            try
            {
                // Every movement linked to the bottle transaction is changed, however many there
                // are. When none are linked, nothing changes and no error is raised.
                string sql = @"
                    UPDATE
	                    AmountsMovements
                    SET
	                    WineID = @WineID
                    WHERE
	                    BottleTransactionID = @BottleTransactionID";
                using (SqlCommand cmd = new SqlCommand(sql, Connection as SqlConnection, Transaction as SqlTransaction))
                {
                    cmd.Parameters.AddWithValue("@WineID", newWineID);
                    cmd.Parameters.AddWithValue("@BottleTransactionID", bottleTransactionID);
                    cmd.ExecuteNonQuery();
                }
            }
            catch (Exception ex) { throw MappingSqlClientException.DoIt(ex); }
        }
        #endregion Other member functions
    }
}
