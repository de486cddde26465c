/*
 * Loads and saves the Cards table of a CardsDS through OLE DB, using the connection and
 * transaction given to the base adapter. Fill methods use positional "?" parameters, and their
 * errors are rethrown through MappingMSJetException.DoIt. UpdateCards and SyncCards first note
 * which rows are added or modified, write them with a command builder, and then use
 * AdvancedLockAdapter.MarkToReplicate to set those rows' ToReplicate flag. UpdateCards sets the
 * flag to true and SyncCards sets it to false. FillUnreplicatedCards reads back the rows whose
 * flag is true.
 */
using System;
using PelraLin.Kernel.BE;
using System.Data.OleDb;

namespace EldeRa.DataLayer.Cards.MSJet
{
    internal class CardsDataAdapterMSJet : CardsDataAdapter
    {
        public CardsDataAdapterMSJet(System.Data.IDbConnection connection, System.Data.IDbTransaction transaction)
            :base(connection, transaction) {}

        public override void FillAllCards(CardsDS ds)
        {
            try
            {
                using (OleDbDataAdapter da = new OleDbDataAdapter(
                    "SELECT * FROM Cards ",
                    Connection as OleDbConnection))
                {
                    // The select must join the current transaction, because the connection may
                    // have one open.
                    da.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    da.Fill(ds.Cards);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }
        public override void FillCardsByCustomerID(CardsDS ds, int customerID)
        {
            try
            {
                using (OleDbDataAdapter da = new OleDbDataAdapter(
                    "SELECT * FROM Cards WHERE CustomerID = ?",
                    Connection as OleDbConnection))
                {
                    da.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    da.SelectCommand.Parameters.AddWithValue(string.Empty, customerID);
                    da.Fill(ds.Cards);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }
        public override void FillCardsByUserID(CardsDS ds, int userID)
        {
            try
            {
                using (OleDbDataAdapter da = new OleDbDataAdapter(
                        "SELECT * FROM Cards WHERE UserID = ?",
                        Connection as OleDbConnection))
                {
                    da.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    da.SelectCommand.Parameters.AddWithValue(string.Empty, userID);
                    da.Fill(ds.Cards);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }
        public override void FillCardsByCardID(CardsDS ds, int cardID)
        {
            try
            {
                using (OleDbDataAdapter da = new OleDbDataAdapter(
                    "SELECT * FROM Cards WHERE CardID = ?",
                    Connection as OleDbConnection))
                {
                    da.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    da.SelectCommand.Parameters.AddWithValue(string.Empty, cardID);
                    da.Fill(ds.Cards);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }
        /// <summary>
        /// Parameters bind by position, so cardID must be added before plantFinal to match the
        /// order of the placeholders in the SQL.
        /// </summary>
        public override void FillCardsByPlantFinalCardID(CardsDS ds, string plantFinal, int cardID)
        {
            try
            {
                using (OleDbDataAdapter da = new OleDbDataAdapter(
                    "SELECT * FROM Cards WHERE CardID = ? AND PlantFinal = ?",
                    Connection as OleDbConnection))
                {
                    da.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    da.SelectCommand.Parameters.AddWithValue(string.Empty, cardID);
                    da.SelectCommand.Parameters.AddWithValue(string.Empty, plantFinal);
                    da.Fill(ds.Cards);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }
        /// <summary>
        /// Writes the pending Cards changes and then marks the added and modified rows with
        /// ToReplicate = true. Both steps use the same connection and transaction, so both commit
        /// or roll back together. Exceptions from this method are not passed through
        /// MappingMSJetException.
        /// </summary>
        public override void UpdateCards(CardsDS ds)
        {
            AdvancedLock.AdvancedLockAdapter advanceLockAdapter = AdvancedLock.AdvancedLockAdapter.Create(Connection, Transaction);



            // The rows are collected before da.Update because Update accepts the changes of each
            // row it writes. After that, the rows no longer show as Added or ModifiedCurrent, and
            // this filter would find none. Deleted rows are left out.
            System.Data.DataRow[] rowsToMark = ds.Cards.Select(string.Empty, string.Empty, System.Data.DataViewRowState.Added | System.Data.DataViewRowState.ModifiedCurrent);

            // WHERE 1=0 returns no rows; the command builder needs only the column list and key
            // information to generate INSERT, UPDATE and DELETE. ToReplicate is not in the list,
            // so those commands never write it, and the flag is set separately afterwards.
            using (OleDbDataAdapter da = new OleDbDataAdapter(
                @"SELECT [CardID]
                                                                  ,[CardTypology]
                                                                  ,[Enabled]
                                                                  ,[Blacklisted]
                                                                  ,[ExpireDate]
                                                                  ,[CustomerID]
                                                                  ,[UserID]
                                                                  ,[PreloadedAmount]
                                                                  ,[MaxMontlyAmount]
                                                                  ,[MaxAmountAvailable]
                                                                  ,[Amount]
                                                                  ,[Caution]
                                                                  ,[TableNumber]
                                                                  ,[PlantFinal] FROM Cards WHERE 1=0",
                Connection as OleDbConnection))
            {
                da.SelectCommand.Transaction = Transaction as OleDbTransaction;
                using (OleDbCommandBuilder cb = new OleDbCommandBuilder(da))
                {
                    // The bracket quotes make the generated commands wrap every table and column
                    // name in [ and ].
                    cb.QuotePrefix = "[";
                    cb.QuoteSuffix = "]";
                    da.Update(ds.Cards);
                }
            }

            // CardID and PlantFinal together identify the row that the flag update targets.
            advanceLockAdapter.MarkToReplicate(ds.Cards.TableName, new System.Data.DataColumn[] { ds.Cards.CardIDColumn, ds.Cards.PlantFinalColumn }, rowsToMark, true);
        }

        /// <summary>
        /// Same steps as UpdateCards, except that the written rows are flagged ToReplicate = false,
        /// so FillUnreplicatedCards will not return them.
        /// </summary>
        public override void SyncCards(CardsDS ds)
        {
            AdvancedLock.AdvancedLockAdapter advanceLockAdapter = AdvancedLock.AdvancedLockAdapter.Create(Connection, Transaction);



            System.Data.DataRow[] rowsToMark = ds.Cards.Select(string.Empty, string.Empty, System.Data.DataViewRowState.Added | System.Data.DataViewRowState.ModifiedCurrent);

            using (OleDbDataAdapter da = new OleDbDataAdapter(
                @"SELECT [PlantFinal]
                                                                      ,[CardID]
                                                                      ,[CardTypology]
                                                                      ,[Enabled]
                                                                      ,[Blacklisted]
                                                                      ,[ExpireDate]
                                                                      ,[CustomerID]
                                                                      ,[UserID]
                                                                      ,[PreloadedAmount]
                                                                      ,[MaxMontlyAmount]
                                                                      ,[MaxAmountAvailable]
                                                                      ,[Amount]
                                                                      ,[Caution]
                                                                      ,[TableNumber] FROM Cards WHERE 1=0",
                Connection as OleDbConnection))
            {
                da.SelectCommand.Transaction = Transaction as OleDbTransaction;
                using (OleDbCommandBuilder cb = new OleDbCommandBuilder(da))
                {
                    cb.QuotePrefix = "[";
                    cb.QuoteSuffix = "]";
                    da.Update(ds.Cards);
                }
            }

            advanceLockAdapter.MarkToReplicate(ds.Cards.TableName, new System.Data.DataColumn[] { ds.Cards.CardIDColumn, ds.Cards.PlantFinalColumn }, rowsToMark, false);
        }


        public override void FillUnreplicatedCards(CardsDS ds)
        {
            try
            {
                using (OleDbDataAdapter da = new OleDbDataAdapter(
                    "SELECT * FROM Cards where ToReplicate = ?",
                    Connection as OleDbConnection))
                {
                    da.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // The parameter is true, so only rows that UpdateCards flagged, and no later
                    // call cleared, are loaded.
                    da.SelectCommand.Parameters.AddWithValue(string.Empty, true);
                    da.Fill(ds.Cards);
                }
            }
            catch (Exception ex)
            {
                throw MappingMSJetException.DoIt(ex);
            }
        }
    }
}
