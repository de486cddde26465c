/*
 * Declares the abstract contract for reading, writing and syncing amount movements and bottle
 * transactions held in a MovementsDS, plus a static Create that builds the concrete adapter. Each
 * operation fills or saves typed tables in the DataSet passed in, or returns a scalar, using the
 * connection and transaction given to the constructor and handed on to BaseDAL. Callers obtain an
 * instance through Create rather than naming a concrete subclass.
 */
using System;
using System.Data;
using PelraLin.Kernel.BE;

namespace EldeRa.DataLayer.Movements
{
    public abstract class MovementsDataAdapter : BaseDAL
    {
        public MovementsDataAdapter(IDbConnection connection, IDbTransaction transaction)
            : base(connection, transaction)
        {
        }

        // For creation of new objects, abstract factory pattern is applied
        public static MovementsDataAdapter Create(IDbConnection connection, IDbTransaction transaction)
        {
            // BaseDAL.Create is keyed on the abstract type; the cast throws InvalidCastException
            // if the object it returns does not derive from MovementsDataAdapter.
            return (MovementsDataAdapter)BaseDAL.Create(typeof(MovementsDataAdapter), connection, transaction);
        }


        public abstract void FillAmountsMovements(MovementsDS ds);
        public abstract void FillAmountsMovementsByCardID(MovementsDS ds, int cardID);
        public abstract void UpdateAmountsMovements(MovementsDS ds);

        public abstract void SyncAmountsMovements(MovementsDS ds);

        public abstract void FillBottleTransactions(MovementsDS ds);
        public abstract void UpdateBottleTransactions(MovementsDS ds);

        public abstract void SyncBottleTransactions(MovementsDS ds);
        public abstract void FillOpenedBottleTransactions(MovementsDS ds, short dispenserCode, int tapPosition);
        public abstract void FillClosedBottleTransactions(MovementsDS ds, short dispenserCode, int tapPosition);
        public abstract int ComputeConsumedVolume(DateTime loadTime, short dispenserCode, int tapPosition);

        /// <summary>
        /// Each GetLast…ID(plantFinal) has a Fill…WithIDsGreaterThanGiven(ds, id) counterpart for
        /// the same kind of record, whose id parameter has the same int type that the getter
        /// returns.
        /// </summary>
        public abstract int GetLastAmountMovementID(string plantFinal);

        public abstract void FillAmountMovementsWithIDsGreaterThanGiven(MovementsDS ds, int id);

        public abstract int GetLastClosedBottleTransactionID(string plantFinal);

        public abstract void FillClosedBottleTransactionsWithIDsGreaterThanGiven(MovementsDS ds, int id);

        public abstract int GetLastOpenBottleTransactionID(string plantFinal);

        public abstract void FillOpenBottleTransactionsWithIDsGreaterThanGiven(MovementsDS ds, int id);

        public abstract void DeleteOpenTransaction(string plantFinal, int id);

        public abstract void UpdateWineIDOfDispensedTransaction(int bottleTransactionID, int newWineID);

    }
}
