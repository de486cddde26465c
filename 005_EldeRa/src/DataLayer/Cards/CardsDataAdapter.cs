/*
 * Declares the abstract card data-access contract: fill methods load card rows into a CardsDS by
 * various keys, and UpdateCards and SyncCards write one back. Callers get an instance through
 * Create.
 */
using PelraLin.Kernel.BE;
using System.Data;
using PelraLin.Kernel;

namespace EldeRa.DataLayer.Cards
{
    public abstract class CardsDataAdapter : BaseDAL
    {
        public CardsDataAdapter(IDbConnection connection, IDbTransaction transaction)
            : base(connection, transaction)
        {
        }
        
        public abstract void FillAllCards(CardsDS ds);

        public abstract void FillCardsByCustomerID(CardsDS ds, int customerID);

        public abstract void FillCardsByUserID(CardsDS ds, int userID);

        public abstract void FillCardsByCardID(CardsDS ds, int cardID);
        
        public abstract void FillCardsByPlantFinalCardID(CardsDS ds, string plantFinal, int cardID);

        public abstract void UpdateCards(CardsDS ds);

        public abstract void SyncCards(CardsDS ds);

        public abstract void FillUnreplicatedCards(CardsDS ds);
        
        public static CardsDataAdapter Create(IDbConnection connection, IDbTransaction transaction)
        {
            // BaseDAL.Create receives this abstract type and its result is cast directly, so an
            // object of an unrelated type raises InvalidCastException.
            return (CardsDataAdapter)BaseDAL.Create(typeof(CardsDataAdapter), connection, transaction);
        }
    }
}
