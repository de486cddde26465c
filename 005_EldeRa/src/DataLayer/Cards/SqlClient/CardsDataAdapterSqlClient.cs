/*
 * Reads and writes the Cards table on SQL Server for a CardsDS. Each fill runs one parameterized
 * SELECT through Fill, on the caller's connection and transaction. Both saves go through Save: a
 * command builder writes the pending rows, then AdvancedLockAdapter sets ToReplicate on each added
 * or modified card, true after UpdateCards and false after SyncCards.
 */
using System;
using System.Data.SqlClient;
using PelraLin.Kernel.BE;

namespace EldeRa.DataLayer.Cards.SqlClient
{
    /// <summary>
    /// SQL Server version of CardsDataAdapterMSJet: the same statements, with named parameters.
    /// Fill methods map errors, while Update and Sync let them through unmapped.
    /// </summary>
    internal class CardsDataAdapterSqlClient : CardsDataAdapter
    {
        /// <summary>
        /// BaseDAL.Create builds this class by reflection with exactly these two arguments, so the
        /// signature has to stay as it is.
        /// </summary>
        public CardsDataAdapterSqlClient(System.Data.IDbConnection connection, System.Data.IDbTransaction transaction)
            : base(connection, transaction) { }

        public override void FillAllCards(CardsDS ds)
        {
            Fill(ds, "SELECT * FROM Cards ");
        }

        public override void FillCardsByCustomerID(CardsDS ds, int customerID)
        {
            Fill(ds, "SELECT * FROM Cards WHERE CustomerID = @CustomerID", new SqlParameter("@CustomerID", customerID));
        }

        public override void FillCardsByUserID(CardsDS ds, int userID)
        {
            Fill(ds, "SELECT * FROM Cards WHERE UserID = @UserID", new SqlParameter("@UserID", userID));
        }

        public override void FillCardsByCardID(CardsDS ds, int cardID)
        {
            Fill(ds, "SELECT * FROM Cards WHERE CardID = @CardID", new SqlParameter("@CardID", cardID));
        }

        public override void FillCardsByPlantFinalCardID(CardsDS ds, string plantFinal, int cardID)
        {
            Fill(ds, "SELECT * FROM Cards WHERE CardID = @CardID AND PlantFinal = @PlantFinal",
                new SqlParameter("@CardID", cardID), new SqlParameter("@PlantFinal", plantFinal));
        }

        /// <summary>
        /// Returns only the cards whose ToReplicate flag is set.
        /// </summary>
        public override void FillUnreplicatedCards(CardsDS ds)
        {
            Fill(ds, "SELECT * FROM Cards where ToReplicate = @ToReplicate", new SqlParameter("@ToReplicate", true));
        }

        private void Fill(CardsDS ds, string commandText, params SqlParameter[] parameters)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter(commandText, Connection as SqlConnection))
                {
                    // Transaction as SqlTransaction is null outside a transaction, and the command
                    // then runs on the bare connection.
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddRange(parameters);
                    // Because Cards has a primary key, a fetched row whose CardID and PlantFinal
                    // already exist in the table refreshes that row instead of being added a
                    // second time.
                    da.Fill(ds.Cards);
                }
            }
            catch (Exception ex)
            {
                // Any failure, including one raised while building the command, goes through
                // MappingSqlClientException.DoIt, and whatever it returns is thrown.
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Saves the added, modified and deleted cards, then sets ToReplicate to true on the saved
        /// rows.
        /// </summary>
        public override void UpdateCards(CardsDS ds)
        {
            // WHERE 1=0 returns no rows; the SELECT only supplies the columns and key that the
            // command builder needs.
            Save(ds, @"SELECT [CardID]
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
                              ,[PlantFinal] FROM Cards WHERE 1=0", true);
        }

        /// <summary>
        /// Same save as UpdateCards, but the written rows get ToReplicate set to false.
        /// </summary>
        public override void SyncCards(CardsDS ds)
        {
            // Only the column order differs from UpdateCards; the rows saved and the key are the
            // same.
            Save(ds, @"SELECT [PlantFinal]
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
                              ,[TableNumber] FROM Cards WHERE 1=0", false);
        }

        private void Save(CardsDS ds, string schemaCommandText, bool toReplicate)
        {
            // Created from the same connection and transaction, so the flag updates commit or roll
            // back together with the rows they mark.
            AdvancedLock.AdvancedLockAdapter advanceLockAdapter = AdvancedLock.AdvancedLockAdapter.Create(Connection, Transaction);

            // Rows are captured before Update, which accepts the changes.
            System.Data.DataRow[] rowsToMark = ds.Cards.Select(string.Empty, string.Empty, System.Data.DataViewRowState.Added | System.Data.DataViewRowState.ModifiedCurrent);

            // The column list leaves out ToReplicate, which only MarkToReplicate sets.
            using (SqlDataAdapter da = new SqlDataAdapter(schemaCommandText, Connection as SqlConnection))
            {
                da.SelectCommand.Transaction = Transaction as SqlTransaction;
                // The builder generates the INSERT, UPDATE and DELETE commands for the adapter, so
                // it must stay alive until Update has run.
                using (SqlCommandBuilder cb = new SqlCommandBuilder(da))
                {
                    // Deleted cards are removed here too, but they are not in rowsToMark, so they
                    // get no flag update.
                    da.Update(ds.Cards);
                }
            }

            // Example: one added and one modified card yield two UPDATE statements on ToReplicate,
            // each keyed by that row's CardID and PlantFinal; with no such rows, rowsToMark is
            // empty and nothing runs.
            advanceLockAdapter.MarkToReplicate(ds.Cards.TableName, new System.Data.DataColumn[] { ds.Cards.CardIDColumn, ds.Cards.PlantFinalColumn }, rowsToMark, toReplicate);
        }
    }
}
