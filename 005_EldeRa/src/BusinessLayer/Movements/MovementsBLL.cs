/*
 * Business layer for card amount movements and bottle transactions, both held in a MovementsDS
 * typed dataset. All database access goes through a MovementsDataAdapter from
 * MovementsDataAdapter.Create, built from the connection and transaction that BaseBLL holds, so
 * every call shares that state. Fill, Get and Compute methods pass straight through to the
 * adapter. The Update and Sync methods copy the pending changes and write them between
 * BeginTransaction and Commit, calling Rollback on failure. They then merge the written rows back
 * and accept them. AddAmountMovement builds a single row in a private dataset and saves it through
 * UpdateAmountsMovements.
 */
using System;
using PelraLin.Kernel.BE;
using EldeRa.DataLayer.Movements;

namespace EldeRa.BusinessLayer.Movements
{
    public class MovementsBLL : BaseBLL
    {
        public MovementsBLL(string providerName, string connectionString)
            : base(providerName, connectionString) { }

        /// <summary>
        /// Read methods open no transaction of their own. The adapter runs on whatever connection
        /// and transaction the base class holds at the time of the call, and adds rows to the table
        /// passed in.
        /// </summary>
        public void FillAmountsMovements(MovementsDS ds)
        {
            MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
            da.FillAmountsMovements(ds);
        }
        public void FillAmountsMovementsByCardID(MovementsDS ds, int cardID)
        {
            MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
            da.FillAmountsMovementsByCardID(ds, cardID);
        }
        public void FillBottleTransactions(MovementsDS ds)
        {
            MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
            da.FillBottleTransactions(ds);
        }

        /// <summary>
        /// The dispenser code and tap position go to the adapter unchanged, and the filtering is
        /// done there; the closed variant below takes the same arguments.
        /// </summary>
        public void FillOpenedBottleTransactions(MovementsDS ds, short dispenserCode, int tapPosition)
        {
            MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
            da.FillOpenedBottleTransactions(ds, dispenserCode, tapPosition);
        }

        public void FillClosedBottleTransactions(MovementsDS ds, short dispenserCode, int tapPosition)
        {
            MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
            da.FillClosedBottleTransactions(ds, dispenserCode, tapPosition);
        }

        /// <summary>
        /// Writes the pending changes of ds through the adapter in one transaction. Only when that
        /// succeeds are the stored values copied back into ds and its AmountsMovements table marked
        /// unchanged.
        /// </summary>
        public void UpdateAmountsMovements(MovementsDS ds)
        {
            // GetChanges returns null when ds has no added, modified or deleted rows. In that case
            // nothing is written and no transaction is started.
            MovementsDS changed = (MovementsDS)ds.GetChanges();
            if (changed == null) return;

            // Constraints are off while the written rows are merged back. Setting them on again in
            // the finally block checks the whole dataset again, and it can throw
            // ConstraintException if the merged data breaks a key or relation.
            ds.EnforceConstraints = false;
            try
            {
                // The using block disposes the change copy once the merge is done; changes and
                // changed are the same object.
                using (MovementsDS changes = changed)
                {
                    this.BeginTransaction();
                    try
                    {
                        MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
                        da.UpdateAmountsMovements(changed);
                        this.Commit();
                    }
                    catch
                    {
                        // Rollback and rethrow happen before the merge is reached, so on failure
                        // ds keeps its pending changes and the same call can be made again.
                        this.Rollback();
                        throw;
                    }
                    // With preserveChanges false, the values in the written copy overwrite the
                    // matching rows of ds, including any values the adapter refreshed during the
                    // write. MissingSchemaAction.Add lets columns that exist only in the copy be
                    // added.
                    ds.AmountsMovements.Merge(changed.AmountsMovements, false, System.Data.MissingSchemaAction.Add);
                    // Only this table is accepted. Pending changes that ds holds in other tables
                    // stay pending, even though GetChanges copied them too.
                    ds.AmountsMovements.AcceptChanges();
                }
            }
            finally
            {
                ds.EnforceConstraints = true;
            }
        }

        /// <summary>
        /// Same steps as UpdateAmountsMovements; the only difference is that the adapter's
        /// SyncAmountsMovements does the write.
        /// </summary>
        public void SyncAmountsMovements(MovementsDS ds)
        {
            MovementsDS changed = (MovementsDS)ds.GetChanges();
            if (changed == null) return;

            ds.EnforceConstraints = false;
            try
            {
                using (MovementsDS changes = changed)
                {
                    this.BeginTransaction();
                    try
                    {
                        MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
                        da.SyncAmountsMovements(changed);
                        this.Commit();
                    }
                    catch
                    {
                        this.Rollback();
                        throw;
                    }
                    ds.AmountsMovements.Merge(changed.AmountsMovements, false, System.Data.MissingSchemaAction.Add);
                    ds.AmountsMovements.AcceptChanges();
                }
            }
            finally
            {
                ds.EnforceConstraints = true;
            }
        }

        /// <summary>
        /// Same transaction-and-merge pattern as UpdateAmountsMovements, applied to the
        /// BottleTransactions table.
        /// </summary>
        public void UpdateBottleTransactions(MovementsDS ds)
        {
            MovementsDS changed = (MovementsDS)ds.GetChanges();
            if (changed == null) return;

            ds.EnforceConstraints = false;
            try
            {
                using (MovementsDS changes = changed)
                {
                    this.BeginTransaction();
                    try
                    {
                        MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
                        da.UpdateBottleTransactions(changed);
                        this.Commit();
                    }
                    catch
                    {
                        this.Rollback();
                        throw;
                    }
                    ds.BottleTransactions.Merge(changed.BottleTransactions, false, System.Data.MissingSchemaAction.Add);
                    ds.BottleTransactions.AcceptChanges();
                }
            }
            finally
            {
                ds.EnforceConstraints = true;
            }
        }

        /// <summary>
        /// Same pattern as UpdateBottleTransactions, with the write done by the adapter's
        /// SyncBottleTransactions.
        /// </summary>
        public void SyncBottleTransactions(MovementsDS ds)
        {
            MovementsDS changed = (MovementsDS)ds.GetChanges();
            if (changed == null) return;

            ds.EnforceConstraints = false;
            try
            {
                using (MovementsDS changes = changed)
                {
                    this.BeginTransaction();
                    try
                    {
                        MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
                        da.SyncBottleTransactions(changed);
                        this.Commit();
                    }
                    catch
                    {
                        this.Rollback();
                        throw;
                    }
                    ds.BottleTransactions.Merge(changed.BottleTransactions, false, System.Data.MissingSchemaAction.Add);
                    ds.BottleTransactions.AcceptChanges();
                }
            }
            finally
            {
                ds.EnforceConstraints = true;
            }
        }

        /// <summary>
        /// The adapter computes the volume from the load time and the dispenser and tap; this
        /// method returns its result unchanged.
        /// </summary>
        public int ComputeConsumedVolume(DateTime loadTime, short dispenserCode, int tapPosition)
        {
            MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
            return da.ComputeConsumedVolume(loadTime, dispenserCode, tapPosition);
        }

        /// <summary>
        /// Shortest overload. The note is empty, so it is stored as null, and every optional column
        /// (volume, wine, plant, dispenser, tap, bottle transaction, cost) is left unset or set to
        /// null.
        /// </summary>
        public void AddAmountMovement(DateTime movementDate, int cardID, int cardTypology, string cardPlantFinal, decimal amount, AmountMovementReason reason)
        {
            this.AddAmountMovement(movementDate, cardID, cardTypology, cardPlantFinal, amount, reason,
                string.Empty, null, null, string.Empty, null, null, null, null);
        }

        /// <summary>
        /// Every optional value here is a plain value, so each is wrapped into a nullable and
        /// always has a value. Only the note is empty, and it becomes null.
        /// </summary>
        public void AddAmountMovement(DateTime movementDate, int cardID, int cardTypology, string cardPlantFinal, decimal amount, AmountMovementReason reason, int volume, int wineID, string plantFinal, short dispenserCode, short tapPosition, int bottleTransactionID, decimal cost)
        {
            this.AddAmountMovement(movementDate, cardID, cardTypology, cardPlantFinal, amount, reason,
                string.Empty, volume, wineID, plantFinal, dispenserCode, tapPosition, bottleTransactionID, cost);
        }

        /// <summary>
        /// Each call saves one row in its own transaction through UpdateAmountsMovements. For
        /// example, plantFinal "" with cost null stores PlantFinal and Cost as database nulls,
        /// while the other fields take the given values.
        /// </summary>
        public void AddAmountMovement(DateTime movementDate, int cardID, int cardTypology, string cardPlantFinal, decimal amount, AmountMovementReason reason,
            string note, int? volume, int? wineID, string plantFinal, short? dispenserCode, short? tapPosition, int? bottleTransactionID, decimal? cost)
        {
            using (MovementsDS amountsMovements = new MovementsDS())
            {
                MovementsDS.AmountsMovementsRow newRow = amountsMovements.AmountsMovements.NewAmountsMovementsRow();
                newRow.MovementDate = movementDate;
                newRow.CardID = cardID;
                newRow.CardTypology = cardTypology;
                newRow.CardPlantFinal = cardPlantFinal;
                newRow.Amount = amount;
                // The enum is stored as its underlying int value.
                newRow.Reason = (int)reason;

                // When volume or wineID has no value, the column is not assigned at all and keeps
                // the default of the dataset column. The fields below are instead set to null
                // explicitly.
                if (volume.HasValue)
                    newRow.Volume = volume.Value;
                if (wineID.HasValue)
                    newRow.WineID = wineID.Value;
                // An empty note and a null note are treated alike and both become a database null;
                // plantFinal below follows the same rule.
                if (!string.IsNullOrEmpty(note))
                    newRow.Note = note;
                else
                    newRow.SetNoteNull();
                if (!string.IsNullOrEmpty(plantFinal))
                    newRow.PlantFinal = plantFinal;
                else
                    newRow.SetPlantFinalNull();
                if (dispenserCode.HasValue)
                    newRow.DispenserCode = dispenserCode.Value;
                else
                    newRow.SetDispenserCodeNull();
                if (tapPosition.HasValue)
                    newRow.TapPosition = tapPosition.Value;
                else
                    newRow.SetTapPositionNull();
                if (bottleTransactionID.HasValue)
                    newRow.BottleTransactionID = bottleTransactionID.Value;
                else
                    newRow.SetBottleTransactionIDNull();
                if (cost.HasValue)
                    newRow.Cost = cost.Value;
                else
                    newRow.SetCostNull();

                // Adding the row gives it the Added state, which is what lets GetChanges inside
                // UpdateAmountsMovements pick it up.
                amountsMovements.AmountsMovements.AddAmountsMovementsRow(newRow);

                this.UpdateAmountsMovements(amountsMovements);
            }
        }

        /// <summary>
        /// The adapter returns this int as is. FillAmountMovementsWithIDsGreaterThanGiven accepts
        /// an id of the same kind as its lower bound.
        /// </summary>
        public int GetLastAmountMovementID(string plantFinal)
        {
            MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
            return da.GetLastAmountMovementID(plantFinal);
        }

        public void FillAmountMovementsWithIDsGreaterThanGiven(MovementsDS ds, int id)
        {
            MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
            da.FillAmountMovementsWithIDsGreaterThanGiven(ds, id);
        }

        public int GetLastClosedBottleTransactionID(string plantFinal)
        {
            MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
            return da.GetLastClosedBottleTransactionID(plantFinal);
        }

        public int GetLastOpenBottleTransactionID(string plantFinal)
        {
            MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
            return da.GetLastOpenBottleTransactionID(plantFinal);
        }

        /// <summary>
        /// The delete runs in its own transaction. Any failure rolls it back and is rethrown to the
        /// caller.
        /// </summary>
        public void DeleteOpenTransaction(string plantFinal, int id)
        {
            this.BeginTransaction();
            try
            {
                MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
                da.DeleteOpenTransaction(plantFinal, id);
                this.Commit();
            }
            catch
            {
                this.Rollback();
                throw;
            }
        }

        public void FillClosedBottleTransactionsWithIDsGreaterThanGiven(MovementsDS ds, int id)
        {
            MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
            da.FillClosedBottleTransactionsWithIDsGreaterThanGiven(ds, id);            
        }

        public void FillOpenBottleTransactionsWithIDsGreaterThanGiven(MovementsDS ds, int id)
        {
            MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
            da.FillOpenBottleTransactionsWithIDsGreaterThanGiven(ds, id);
        }

        /// <summary>
        /// No transaction is opened here. The change runs on the transaction the base class
        /// currently holds, if it holds one.
        /// </summary>
        public void UpdateWineIDOfDispensedTransaction(int bottleTransactionID, int newWineID)
        {
            MovementsDataAdapter da = MovementsDataAdapter.Create(DBConnection, Transaction);
            da.UpdateWineIDOfDispensedTransaction(bottleTransactionID, newWineID);
        }
    }
}
