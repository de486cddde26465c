/*
 * Implements the movements data contract over OLE DB, working on the AmountsMovements and
 * BottleTransactions tables of a typed MovementsDS. Fill methods append query results to those
 * tables. Update and Sync methods push pending row changes back through commands that
 * OleDbCommandBuilder derives from a schema-only select. RowUpdated handlers read @@IDENTITY after
 * each insert and copy the new key into the row. Scalar helpers return sums or maxima, or 0 when
 * nothing matches. Every command is enlisted in the inherited Transaction, and Fill opens a closed
 * connection itself, while ExecuteScalar and ExecuteNonQuery need it already open.
 */
using System;
using System.Data;
using PelraLin.Kernel.BE;
using System.Data.OleDb;

namespace EldeRa.DataLayer.Movements.MSJet
{
    internal class MovementsDataAdapterMSJet : MovementsDataAdapter
    {
        public MovementsDataAdapterMSJet(IDbConnection connection, IDbTransaction transaction)
            : base(connection, transaction)
        {
        }

        #region FillAmountsMovements
        /// <summary>
        /// Fill adds rows to whatever ds.AmountsMovements already holds; if the table defines a
        /// primary key, rows with a matching key are overwritten instead of duplicated.
        /// </summary>
        public override void FillAmountsMovements(MovementsDS ds)
        {
            try
            {
                using (OleDbDataAdapter adapter = new OleDbDataAdapter("SELECT * FROM AmountsMovements", Connection as OleDbConnection))
                {
                    // OLE DB refuses to run a command on a connection with a pending local
                    // transaction unless the command carries that transaction, so every command
                    // here sets it before executing.
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill(ds.AmountsMovements);
                }
            }
            catch (Exception ex)
            {
                // Any failure is passed to MappingMSJetException.DoIt, and the exception it
                // returns is thrown in place of the original.
                throw MappingMSJetException.DoIt(ex);
            }
        }
        #endregion

        #region FillAmountsMovementsByCardID
        public override void FillAmountsMovementsByCardID(MovementsDS ds, int cardID)
        {
            // cardID is an int formatted straight into the text, so for 42 the query becomes
            // "SELECT * FROM AmountsMovements WHERE CardID = 42".
            string commandText = string.Format("SELECT * FROM AmountsMovements WHERE CardID = {0}", cardID);
            try
            {
                using (OleDbDataAdapter adapter = new OleDbDataAdapter(commandText, Connection as OleDbConnection))
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill(ds.AmountsMovements);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }
        #endregion

        #region FillBottleTransactions
        /// <summary>
        /// Loads every bottle transaction row, appending to or merging into ds.BottleTransactions
        /// as in FillAmountsMovements.
        /// </summary>
        public override void FillBottleTransactions(MovementsDS ds)
        {
            try
            {
                using (OleDbDataAdapter adapter = new OleDbDataAdapter("SELECT * FROM BottleTransactions", Connection as OleDbConnection))
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill(ds.BottleTransactions);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }
        #endregion

        #region UpdateAmountsMovements
        /// <summary>
        /// WHERE 1=0 returns no rows and only supplies the schema the command builder needs. UPDATE
        /// and DELETE statements can be generated only if these columns include a key. ExternalID
        /// is not listed, so the generated commands never write it.
        /// </summary>
        public override void UpdateAmountsMovements(MovementsDS ds)
        {
            using (OleDbDataAdapter adapter = new OleDbDataAdapter(@"SELECT [AmountsMovementID]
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
                                                              ,[Cost] FROM AmountsMovements WHERE 1=0", Connection as OleDbConnection))
            {
                adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                // Attached before Update so each inserted row receives its database-generated ID
                // back.
                adapter.RowUpdated += AmountsMovements_RowUpdated;
                using (OleDbCommandBuilder cmdBld = new OleDbCommandBuilder(adapter))
                {
                    // Identifiers in the generated SQL are wrapped in square brackets, the quoting
                    // Jet SQL accepts.
                    cmdBld.QuotePrefix = "[";
                    cmdBld.QuoteSuffix = "]";
                    // Update sends every Added, Modified and Deleted row. The builder creates its
                    // commands on demand during this call, so Update must run inside its using
                    // block.
                    adapter.Update(ds.AmountsMovements);
                }
            }
        }
        
        /// <summary>
        /// SELECT * puts every column, including ExternalID, into the generated commands, which is
        /// what sets Sync apart from UpdateAmountsMovements.
        /// </summary>
        public override void SyncAmountsMovements(MovementsDS ds)
        {
            using (OleDbDataAdapter adapter = new OleDbDataAdapter("SELECT * FROM AmountsMovements WHERE 1=0", Connection as OleDbConnection))
            {
                adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                adapter.RowUpdated += AmountsMovements_RowUpdated;
                using (OleDbCommandBuilder cmdBld = new OleDbCommandBuilder(adapter))
                {
                    cmdBld.QuotePrefix = "[";
                    cmdBld.QuoteSuffix = "]";
                    adapter.Update(ds.AmountsMovements);
                }
            }
        }

        /// <summary>
        /// Runs after each row's statement. Rows that failed or were already skipped keep their
        /// status, and UPDATE or DELETE results are left to the adapter's default handling.
        /// </summary>
        void AmountsMovements_RowUpdated(object sender, OleDbRowUpdatedEventArgs e)
        {
            if (e.Status != UpdateStatus.Continue)
                return;
            if (e.StatementType == StatementType.Insert)
            {
                // Skipping the row stops the adapter from accepting it, so AcceptChanges is called
                // here to mark the insert as done.
                e.Status = UpdateStatus.SkipCurrentRow;
                (e.Row as MovementsDS.AmountsMovementsRow).AcceptChanges();

                OleDbConnection conn = e.Command.Connection;
                OleDbTransaction trans = e.Command.Transaction;
                // @@IDENTITY returns the last autonumber generated on this connection. It must use
                // the same connection and transaction as the INSERT that just ran to read that
                // row's key.
                OleDbCommand get_ID_cmd = new OleDbCommand("select @@IDENTITY", conn, trans);
                // Typed DataSets can mark the key column read-only, and assigning to a read-only
                // column throws, so the flag is lifted for the assignment and then restored.
                bool readOnly = (e.Row as MovementsDS.AmountsMovementsRow).Table.AmountsMovementIDColumn.ReadOnly;
                if (readOnly)
                {
                    (e.Row as MovementsDS.AmountsMovementsRow).Table.AmountsMovementIDColumn.ReadOnly = false;
                }
                // If the database assigned 1057, the row's AmountsMovementID changes from its
                // DataSet-side value to 1057.
                int newPKvalue = Convert.ToInt32(get_ID_cmd.ExecuteScalar());
                (e.Row as MovementsDS.AmountsMovementsRow).AmountsMovementID = newPKvalue;
                if (readOnly)
                {
                    (e.Row as MovementsDS.AmountsMovementsRow).Table.AmountsMovementIDColumn.ReadOnly = true;
                }
            }
        }
        #endregion

        #region UpdateBottleTransactions
        /// <summary>
        /// Same schema-only pattern as UpdateAmountsMovements; ExternalID is again left out of the
        /// column list.
        /// </summary>
        public override void UpdateBottleTransactions(MovementsDS ds)
        {
            using (OleDbDataAdapter adapter = new OleDbDataAdapter(@"SELECT 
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
                                                            ,[OfferID] FROM BottleTransactions WHERE 1=0", Connection as OleDbConnection))
            {
                adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                adapter.RowUpdated += BottleTransactions_RowUpdated;
                using (OleDbCommandBuilder cmdBld = new OleDbCommandBuilder(adapter))
                {
                    cmdBld.QuotePrefix = "[";
                    cmdBld.QuoteSuffix = "]";
                    adapter.Update(ds.BottleTransactions);
                }
            }
        }

        /// <summary>
        /// Unlike UpdateBottleTransactions, the column list includes ExternalID, so synced rows
        /// carry that value to the database.
        /// </summary>
        public override void SyncBottleTransactions(MovementsDS ds)
        {
            using (OleDbDataAdapter adapter = new OleDbDataAdapter(@"SELECT 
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
                                                            ,[OfferID] FROM BottleTransactions WHERE 1=0", Connection as OleDbConnection))
            {
                adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                adapter.RowUpdated += BottleTransactions_RowUpdated;
                using (OleDbCommandBuilder cmdBld = new OleDbCommandBuilder(adapter))
                {
                    cmdBld.QuotePrefix = "[";
                    cmdBld.QuoteSuffix = "]";
                    adapter.Update(ds.BottleTransactions);
                }
            }
        }

        void BottleTransactions_RowUpdated(object sender, OleDbRowUpdatedEventArgs e)
        {
            if (e.Status != UpdateStatus.Continue)
                return;
            if (e.StatementType == StatementType.Insert)
            {
                e.Status = UpdateStatus.SkipCurrentRow;
                (e.Row as MovementsDS.BottleTransactionsRow).AcceptChanges();

                OleDbConnection conn = e.Command.Connection;
                OleDbTransaction trans = e.Command.Transaction;
                OleDbCommand get_ID_cmd = new OleDbCommand("select @@IDENTITY", conn, trans);

                bool readOnly = (e.Row as MovementsDS.BottleTransactionsRow).Table.BottleTransactionIDColumn.ReadOnly;
                if (readOnly)
                {
                    (e.Row as MovementsDS.BottleTransactionsRow).Table.BottleTransactionIDColumn.ReadOnly = false;
                }
                int newPKvalue = Convert.ToInt32(get_ID_cmd.ExecuteScalar());
                (e.Row as MovementsDS.BottleTransactionsRow).BottleTransactionID = newPKvalue;
                if (readOnly)
                {
                    (e.Row as MovementsDS.BottleTransactionsRow).Table.BottleTransactionIDColumn.ReadOnly = true;
                }
            }
        }
        #endregion

        #region FillOpenedBottleTransactions
        /// <summary>
        /// OLE DB binds ? placeholders by position and ignores the empty names, so parameters must
        /// be added in the order DispenserCode, then TapPosition. A transaction counts as open
        /// while RemovingTime is NULL, and the newest insertion comes first.
        /// </summary>
        public override void FillOpenedBottleTransactions(MovementsDS ds, short dispenserCode, int tapPosition)
        {
            string commandText = @"SELECT * FROM BottleTransactions 
                  WHERE DispenserCode = ?
                  AND TapPosition = ?
                  AND RemovingTime IS NULL 
                  ORDER BY InsertionTime DESC";
            using (OleDbDataAdapter adapter = new OleDbDataAdapter(commandText, Connection as OleDbConnection))
            {
                adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                adapter.SelectCommand.Parameters.Add(string.Empty, OleDbType.SmallInt).Value = dispenserCode;
                // tapPosition is an int bound as SmallInt, so its value must fit in −32768..32767.
                adapter.SelectCommand.Parameters.Add(string.Empty, OleDbType.SmallInt).Value = tapPosition;
                adapter.Fill(ds.BottleTransactions);
            }
        }
        #endregion

        #region FillClosedBottleTransactions
        /// <summary>
        /// Same query as FillOpenedBottleTransactions with the test reversed, loading transactions
        /// whose RemovingTime is set.
        /// </summary>
        public override void FillClosedBottleTransactions(MovementsDS ds, short dispenserCode, int tapPosition)
        {
            string commandText = @"SELECT * FROM BottleTransactions 
                  WHERE DispenserCode = ?
                  AND TapPosition = ?
                  AND RemovingTime IS NOT NULL 
                  ORDER BY InsertionTime DESC";
            using (OleDbDataAdapter adapter = new OleDbDataAdapter(commandText, Connection as OleDbConnection))
            {
                adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                adapter.SelectCommand.Parameters.Add(string.Empty, OleDbType.SmallInt).Value = dispenserCode;
                adapter.SelectCommand.Parameters.Add(string.Empty, OleDbType.SmallInt).Value = tapPosition;
                adapter.Fill(ds.BottleTransactions);
            }
        }
        #endregion

        #region ComputeConsumedVolume
        /// <summary>
        /// Sums the Volume of movements at or after loadTime for one dispenser and tap. For
        /// example, rows of 150 and 200 give 350.
        /// </summary>
        public override int ComputeConsumedVolume(DateTime loadTime, short dispenserCode, int tapPosition)
        {
            string commandText = "SELECT SUM(Volume) FROM AmountsMovements WHERE MovementDate >= ? AND DispenserCode = ? AND TapPosition = ?";
            using (OleDbCommand cmd = new OleDbCommand(commandText, Connection as OleDbConnection, Transaction as OleDbTransaction))
            {
                cmd.Parameters.Add(string.Empty, OleDbType.DBTimeStamp).Value = loadTime;
                cmd.Parameters.Add(string.Empty, OleDbType.SmallInt).Value = dispenserCode;
                cmd.Parameters.Add(string.Empty, OleDbType.SmallInt).Value = tapPosition;
                object scalar = cmd.ExecuteScalar();
                // SUM over no matching rows yields NULL, returned as DBNull, which is mapped to 0.
                if (scalar != DBNull.Value)
                    return Convert.ToInt32(scalar);
                else
                    return 0;
            }
        }
        #endregion

        #region GetLastAmountMovementID
        /// <summary>
        /// Returns the highest ExternalID, not AmountsMovementID, among rows of the given plant. It
        /// returns 0 when there are no such rows or all are NULL.
        /// </summary>
        public override int GetLastAmountMovementID(string plantFinal)
        {
            string commandText = "SELECT MAX(ExternalID) FROM AmountsMovements WHERE PlantFinal = ?";
            using (OleDbCommand cmd = new OleDbCommand(commandText, Connection as OleDbConnection, Transaction as OleDbTransaction))
            {
                cmd.Parameters.AddWithValue(string.Empty, plantFinal);
                object scalar = cmd.ExecuteScalar();
                return (scalar == null || scalar == DBNull.Value) ? 0 : Convert.ToInt32(scalar);
            }
        }
        #endregion

        #region FillAmountMovementsWithIDsGreaterThanGiven
        /// <summary>
        /// The comparison is strict and on the local key AmountsMovementID: an id of 100 loads rows
        /// from 101 upward, for every plant.
        /// </summary>
        public override void FillAmountMovementsWithIDsGreaterThanGiven(MovementsDS ds, int id)
        {
            try
            {
                using (OleDbDataAdapter adapter = new OleDbDataAdapter("SELECT * FROM AmountsMovements WHERE AmountsMovementID > ?", Connection as OleDbConnection))
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.SelectCommand.Parameters.AddWithValue(string.Empty, id);
                    adapter.Fill(ds.AmountsMovements);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }
        #endregion

        #region GetLastClosedBottleTransactionID
        /// <summary>
        /// Highest ExternalID among the plant's closed bottle transactions, those with RemovingTime
        /// set, or 0 when there are none.
        /// </summary>
        public override int GetLastClosedBottleTransactionID(string plantFinal)
        {
            string commandText = "SELECT MAX(ExternalID) FROM BottleTransactions WHERE RemovingTime IS NOT NULL AND PlantFinal = ?";
            using (OleDbCommand cmd = new OleDbCommand(commandText, Connection as OleDbConnection, Transaction as OleDbTransaction))
            {
                cmd.Parameters.AddWithValue(string.Empty, plantFinal);
                object scalar = cmd.ExecuteScalar();
                return (scalar == null || scalar == DBNull.Value) ? 0 : Convert.ToInt32(scalar);
            }
        }
        #endregion
        
        #region GetLastOpenBottleTransactionID
        /// <summary>
        /// Highest ExternalID among the plant's open bottle transactions, or 0 when there are none.
        /// </summary>
        public override int GetLastOpenBottleTransactionID(string plantFinal)
        {
            string commandText = "SELECT MAX(ExternalID) FROM BottleTransactions WHERE RemovingTime IS NULL AND PlantFinal = ?";
            using (OleDbCommand cmd = new OleDbCommand(commandText, Connection as OleDbConnection, Transaction as OleDbTransaction))
            {
                cmd.Parameters.AddWithValue(string.Empty, plantFinal);
                object scalar = cmd.ExecuteScalar();
                return (scalar == null || scalar == DBNull.Value) ? 0 : Convert.ToInt32(scalar);
            }
        }
        #endregion

        #region DeleteOpenTransaction
        /// <summary>
        /// Only rows still open are deleted, so a closed transaction with the same plant and
        /// ExternalID is kept. No match is not an error, and the affected-row count is discarded.
        /// </summary>
        public override void DeleteOpenTransaction(string plantFinal, int id)
        {
            string commandText = "DELETE FROM BottleTransactions WHERE RemovingTime IS NULL AND PlantFinal = ? AND ExternalID = ?";
            using (OleDbCommand cmd = new OleDbCommand(commandText, Connection as OleDbConnection, Transaction as OleDbTransaction))
            {
                cmd.Parameters.AddWithValue(string.Empty, plantFinal);
                cmd.Parameters.AddWithValue(string.Empty, id);
                cmd.ExecuteNonQuery();
            }
        }
        #endregion

        #region FillClosedBottleTransactionsWithIDsGreaterThanGiven
        /// <summary>
        /// Filters on BottleTransactionID rather than ExternalID and by no plant. Adding the
        /// parameter before setting the transaction makes no difference, since both happen before
        /// Fill.
        /// </summary>
        public override void FillClosedBottleTransactionsWithIDsGreaterThanGiven(MovementsDS ds, int id)
        {
            try
            {
                using (OleDbDataAdapter adapter = new OleDbDataAdapter("SELECT * FROM BottleTransactions WHERE RemovingTime IS NOT NULL AND BottleTransactionID > ?", Connection as OleDbConnection))
                {
                    adapter.SelectCommand.Parameters.AddWithValue(string.Empty, id);
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill(ds.BottleTransactions);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }
        #endregion

        #region FillOpenBottleTransactionsWithIDsGreaterThanGiven
        /// <summary>
        /// Open-transaction counterpart of the method above, with the same strict
        /// BottleTransactionID comparison.
        /// </summary>
        public override void FillOpenBottleTransactionsWithIDsGreaterThanGiven(MovementsDS ds, int id)
        {
            try
            {
                using (OleDbDataAdapter adapter = new OleDbDataAdapter("SELECT * FROM BottleTransactions WHERE RemovingTime IS NULL AND BottleTransactionID > ?", Connection as OleDbConnection))
                {
                    adapter.SelectCommand.Parameters.AddWithValue(string.Empty, id);
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill(ds.BottleTransactions);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }
        #endregion

        #region UpdateWineIDOfDispensedTransaction
        /// <summary>
        /// Rewrites WineID on every AmountsMovements row linked to the given bottle transaction. If
        /// no rows are linked, nothing changes and no error is raised.
        /// </summary>
        public override void UpdateWineIDOfDispensedTransaction(int bottleTransactionID, int newWineID)
        {
            try
            {
                string updateQuery = @"
                    UPDATE
	                    AmountsMovements
                    SET
	                    WineID = ?
                    WHERE
	                    BottleTransactionID = ?";

                using (OleDbCommand oledbCommand = new OleDbCommand(updateQuery, this.Connection as OleDbConnection, this.Transaction as OleDbTransaction))
                {
                    // Positional order matters: newWineID fills the SET placeholder and
                    // bottleTransactionID the WHERE placeholder.
                    oledbCommand.Parameters.AddWithValue(string.Empty, newWineID);
                    oledbCommand.Parameters.AddWithValue(string.Empty, bottleTransactionID);
                    oledbCommand.ExecuteNonQuery();
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }
        #endregion
    }
}
