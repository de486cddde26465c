using PelraLin.Kernel.BE;
using EldeRa.DataLayer.Cards;

namespace EldeRa.BusinessLayer.Cards
{
    /// <summary>
    /// Business layer for cards, in the same form as MasterBLL: fills read into the caller's
    /// dataset, and an update writes only the pending changes in its own transaction.
    /// </summary>
    public class CardsBLL : BaseBLL
    {
        public CardsBLL(string providerName, string connectionString)
            : base(providerName, connectionString)
        {
        }

        public void FillCardsByCardID(CardsDS ds, int cardID)
        {
            CardsDataAdapter da = CardsDataAdapter.Create(DBConnection, Transaction);
            da.FillCardsByCardID(ds, cardID);
        }

        public void UpdateCards(CardsDS ds)
        {
            using (CardsDS changedDS = (CardsDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                ds.EnforceConstraints = false;
                try
                {
                    BeginTransaction();
                    try
                    {
                        CardsDataAdapter da = CardsDataAdapter.Create(DBConnection, Transaction);
                        da.UpdateCards(changedDS);
                        Commit();
                    }
                    catch
                    {
                        Rollback();
                        throw;
                    }
                    ds.Cards.Merge(changedDS.Cards);
                    ds.Cards.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }
    }
}
