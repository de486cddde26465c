using System.Data.Common;

using PelraLin.Kernel.BE;

using EldeRa.DataLayer;
using EldeRa.DataLayer.Master;

namespace EldeRa.BusinessLayer.Master
{
    /// <summary>
    /// Business layer for master data. Each Fill method loads rows into the caller's dataset. Each
    /// Update or Sync method writes only the pending changes inside its own transaction, then folds
    /// the saved rows back into the caller's dataset.
    /// </summary>
    public class MasterBLL : BaseBLL
    {
        #region Constructors

        /// <summary>
        /// The provider name and connection string go to BaseBLL, which supplies DBConnection,
        /// Transaction and the transaction helpers used below.
        /// </summary>
        public MasterBLL(string providerName, string connectionString)
            : base(providerName, connectionString)
        {
        }

        #endregion

        #region Suppliers

        /// <summary>
        /// Richiama il metodo FillAllSuppliers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillAllSuppliers(MasterDS ds)
        {
            // The adapter is built on the current Transaction. Outside an Update or Sync call it
            // reads with whatever transaction state BaseBLL holds at that moment.
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillAllSuppliers(ds);
        }

        /// <summary>
        /// Richiama il metodo FillSuppliers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        /// <param name="code">Codice pertinente.</param>
        /// <param name="name">Nome pertinente.</param>
        /// <param name="responsible">Responsabile pertinente.</param>
        /// <param name="address">Indirizzo pertinente.</param>
        /// <param name="city">Città pertinente.</param>
        /// <param name="state">Stato pertinente.</param>
        /// <param name="stateCode">Codice stato pertinente.</param>
        public void FillSuppliers(MasterDS ds, string code, string name, string responsible, string address, string city, string state, string stateCode)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);
            da.FillSuppliers(ds, code, name, responsible, address, city, state, stateCode);
        }

        /// <summary>
        /// Richiama il metodo FillSuppliersByID nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        /// <param name="id">ID pertinente.</param>
        public void FillSuppliersByID(MasterDS ds, int id)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillSuppliersByID(ds, id);
        }

        /// <summary>
        /// Richiama il metodo FillUnpublishedSuppliers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnpublishedSuppliers(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnpublishedSuppliers(ds);
        }

        /// <summary>
        /// Richiama il metodo FillUnreplicatedSuppliers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnreplicatedSuppliers(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnreplicatedSuppliers(ds);
        }

        /// <summary>
        /// Richiama il metodo UpdateSuppliers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void UpdateSuppliers(MasterDS ds)
        {
            // GetChanges copies only the added, modified and deleted rows, so the adapter never
            // resends unchanged rows. The using block disposes the copy on every exit path.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                // GetChanges returns null when nothing is pending, so the method returns before
                // any transaction is opened and ds is left untouched.
                if (changedDS == null) return;
                // Constraints stay off while the saved rows are merged back. Rows returned by the
                // adapter may differ from the originals in keys or other values, and mid-merge
                // states could otherwise trip unique or foreign-key checks.
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    // The transaction opens before the adapter is created, so the adapter is bound
                    // to this transaction and not to an earlier or null one.
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        // The adapter writes the changed copy, not ds. Values it sets on those
                        // rows, such as generated keys, reach ds only through the merge below.
                        da.UpdateSuppliers(changedDS);

                        // Commit comes before the merge, so ds is only updated once the database
                        // has accepted the changes.
                        Commit();
                    }
                    catch
                    {
                        // On any failure the transaction is undone and the exception is rethrown
                        // unchanged. The merge below is skipped, so ds keeps its pending row
                        // states and the same call can be retried.
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Only the Suppliers table is merged and accepted. Pending changes in other
                    // tables of ds stay pending, even though GetChanges included them in the copy.
                    ds.Suppliers.Merge(changedDS.Suppliers);
                    // AcceptChanges marks the merged rows as unchanged, so a later call does not
                    // send them again.
                    ds.Suppliers.AcceptChanges();
                }
                finally
                {
                    // Constraints are turned back on even after a failure. Turning them on
                    // re-checks the whole dataset, which can raise a constraint error if the
                    // merged data breaks a rule.
                    ds.EnforceConstraints = true;
                }
            }
        }

        /// <summary>
        /// Richiama il metodo SyncSuppliers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void SyncSuppliers(MasterDS ds)
        {
            // This follows the same pattern as UpdateSuppliers, but the adapter runs SyncSuppliers
            // instead. Returns at once when there are no pending changes.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                // Constraints are off during the merge and are restored in the finally block
                // below.
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        // The sync runs inside the same begin, commit or rollback sequence as the
                        // update.
                        da.SyncSuppliers(changedDS);

                        Commit();
                    }
                    catch
                    {
                        Rollback();
                        // Rethrowing leaves ds with its pending rows, because the merge is never
                        // reached.
                        throw;
                    }
                    #endregion

                    // Merge and accept happen only after a successful commit, and only for the
                    // Suppliers table.
                    ds.Suppliers.Merge(changedDS.Suppliers);
                    ds.Suppliers.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }

        #endregion

        #region Producers

        /// <summary>
        /// Richiama il metodo FillAllProducers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillAllProducers(MasterDS ds)
        {
            // Loads every producer row into ds with the current Transaction.
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillAllProducers(ds);
        }

        /// <summary>
        /// Richiama il metodo FillProducers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        /// <param name="code">Codice pertinente.</param>
        /// <param name="name">Nome pertinente.</param>
        /// <param name="responsible">Responsabile pertinente.</param>
        /// <param name="address">Indirizzo pertinente.</param>
        /// <param name="city">Città pertinente.</param>
        /// <param name="state">Stato pertinente.</param>
        /// <param name="stateCode">Codice stato pertinente.</param>
        public void FillProducers(MasterDS ds, string code, string name, string responsible, string address, string city, string state, string stateCode)
        {
            // Filters are passed through unchanged. How null or empty strings are matched is
            // decided by the adapter.
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);
            da.FillProducers(ds, code, name, responsible, address, city, state, stateCode);
        }

        /// <summary>
        /// Richiama il metodo FillProducersByID nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        /// <param name="id">ID pertinente.</param>
        public void FillProducersByID(MasterDS ds, int id)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillProducersByID(ds, id);
        }

        /// <summary>
        /// Richiama il metodo FillUnpublishedProducers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnpublishedProducers(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnpublishedProducers(ds);
        }

        /// <summary>
        /// Richiama il metodo FillUnreplicatedProducers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnreplicatedProducers(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnreplicatedProducers(ds);
        }

        /// <summary>
        /// Richiama il metodo UpdateProducers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void UpdateProducers(MasterDS ds)
        {
            // Same pattern as UpdateSuppliers, applied to the Producers table. No transaction is
            // opened when nothing is pending.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                // Constraints are off so the saved rows can be merged back without transient key
                // violations.
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    // The transaction must exist before the adapter is created so that the adapter
                    // writes within it.
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        da.UpdateProducers(changedDS);

                        Commit();
                    }
                    catch
                    {
                        // On failure the transaction is rolled back and the error propagates. ds
                        // keeps its pending Producers changes.
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Only Producers is merged and accepted. Pending changes in other tables
                    // remain.
                    ds.Producers.Merge(changedDS.Producers);
                    ds.Producers.AcceptChanges();
                }
                finally
                {
                    // Constraints are restored on every exit, and the re-check can itself throw.
                    ds.EnforceConstraints = true;
                }
            }
        }

        /// <summary>
        /// Richiama il metodo SyncProducers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void SyncProducers(MasterDS ds)
        {
            // Same pattern as SyncSuppliers for Producers. Returns early when there are no
            // changes.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        // The sync is committed as a single unit. Any failure rolls back all of
                        // it.
                        da.SyncProducers(changedDS);

                        Commit();
                    }
                    catch
                    {
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Merge only after commit, so a failed sync leaves ds as it was.
                    ds.Producers.Merge(changedDS.Producers);
                    ds.Producers.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }

        #endregion

        #region Wines

        /// <summary>
        /// Richiama il metodo FillAllOils nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillAllOils(MasterDS ds)
        {
            // Oils are read through the same Wines table of ds as the other wine fill methods in
            // this region.
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillAllOils(ds);
        }

        /// <summary>
        /// Richiama il metodo FillAllWinesExceptOils nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillAllWinesExceptOils(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            // Counterpart of FillAllOils. Together with it, this covers what FillAllWines loads in
            // one call.
            da.FillAllWinesExceptOils(ds);
        }

        /// <summary>
        /// Richiama il metodo FillAllWines nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillAllWines(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillAllWines(ds);
        }

        /// <summary>
        /// Richiama il metodo FillWines nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        /// <param name="labelName">Etichetta pertinente.</param>
        /// <param name="barcode">Barcode pertinente.</param>
        /// <param name="producer">Produttore pertinente.</param>
        /// <param name="supplier">Distributore pertinente.</param>
        /// <param name="yearOfWine">Vendemmia pertinente.</param>
        /// <param name="bottleVolume">Formato pertinente.</param>
        public void FillWines(MasterDS ds, string labelName, string barcode, string producer, string supplier, short yearOfWine, int bottleVolume)
        {
            // yearOfWine is a short and bottleVolume is an int. Any sentinel meaning "no filter"
            // is defined by the adapter.
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillWines(ds, labelName, barcode, producer, supplier, yearOfWine, bottleVolume);
        }

        /// <summary>
        /// Richiama il metodo FillUnpublishedWines nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnpublishedWines(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnpublishedWines(ds);
        }

        /// <summary>
        /// Richiama il metodo FillUnreplicatedWines nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnreplicatedWines(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnreplicatedWines(ds);
        }

        /// <summary>
        /// Richiama il metodo UpdateWines nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void UpdateWines(MasterDS ds)
        {
            // Same pattern as UpdateSuppliers for Wines. A null change set means nothing to save
            // and no transaction.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                // Constraints are off while saved rows replace their originals during the merge.
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    // The transaction starts first so that the adapter created next is bound to
                    // it.
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        da.UpdateWines(changedDS);

                        Commit();
                    }
                    catch
                    {
                        // Rollback then rethrow. Wines in ds keep their pending state for a retry.
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Wines alone is merged and accepted. Other tables' changes stay pending.
                    ds.Wines.Merge(changedDS.Wines);
                    ds.Wines.AcceptChanges();
                }
                finally
                {
                    // Restored in finally. Re-enabling checks the whole dataset and may throw.
                    ds.EnforceConstraints = true;
                }
            }
        }

        /// <summary>
        /// Richiama il metodo SyncWines nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void SyncWines(MasterDS ds)
        {
            // Same pattern as SyncSuppliers for Wines. Returns early when nothing changed.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        // All changed wine rows are synced in one transaction, so either all
                        // commit or none do.
                        da.SyncWines(changedDS);

                        Commit();
                    }
                    catch
                    {
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Reached only after Commit, so ds reflects only what was stored.
                    ds.Wines.Merge(changedDS.Wines);
                    ds.Wines.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }

        #endregion

        #region Customers

        /// <summary>
        /// Richiama il metodo FillAllCustomers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillAllCustomers(MasterDS ds)
        {
            // Loads every customer row into ds with the current Transaction.
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillAllCustomers(ds);
        }

        /// <summary>
        /// Richiama il metodo FillCustomers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        /// <param name="code">Codice pertinente.</param>
        /// <param name="surname">Cognome pertinente.</param>
        /// <param name="firstName">Nome pertinente.</param>
        /// <param name="address">Indirizzo pertinente.</param>
        /// <param name="city">Città pertinente.</param>
        /// <param name="state">Stato pertinente.</param>
        /// <param name="stateCode">Codice stato pertinente.</param>
        /// <param name="email">Email pertinente.</param>
        public void FillCustomers(MasterDS ds, string code, string surname, string firstName, string address, string city, string state, string stateCode, string email)
        {
            // Unlike the supplier and producer filters, this one takes surname, firstName and
            // email.
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);
            da.FillCustomers(ds, code, surname, firstName, address, city, state, stateCode, email);
        }

        /// <summary>
        /// Richiama il metodo FillCustomersByID nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        /// <param name="id">Codice pertinente.</param>
        public void FillCustomersByID(MasterDS ds, int id)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillCustomersByID(ds, id);
        }

        /// <summary>
        /// Richiama il metodo FillUnpublishedCustomers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnpublishedCustomers(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnpublishedCustomers(ds);
        }

        /// <summary>
        /// Richiama il metodo FillUnreplicatedCustomers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnreplicatedCustomers(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnreplicatedCustomers(ds);
        }

        /// <summary>
        /// Richiama il metodo UpdateCustomers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void UpdateCustomers(MasterDS ds)
        {
            // Same pattern as UpdateSuppliers for Customers. No transaction when there are no
            // pending changes.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                // Constraints are disabled for the merge of saved rows and restored in finally.
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    // The transaction begins before the adapter is bound to it.
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        da.UpdateCustomers(changedDS);

                        Commit();
                    }
                    catch
                    {
                        // Rollback and rethrow. Pending Customers changes remain in ds.
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Only Customers is merged and accepted after a successful commit.
                    ds.Customers.Merge(changedDS.Customers);
                    ds.Customers.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }

        /// <summary>
        /// Richiama il metodo SyncCustomers nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void SyncCustomers(MasterDS ds)
        {
            // Same pattern as SyncSuppliers for Customers. Returns early on no changes.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        // Runs inside the transaction opened just above, and is committed or
                        // rolled back as a whole.
                        da.SyncCustomers(changedDS);

                        Commit();
                    }
                    catch
                    {
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Merge happens after commit only, so a failure leaves ds unchanged.
                    ds.Customers.Merge(changedDS.Customers);
                    ds.Customers.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }

        #endregion

        #region WineTypologies

        /// <summary>
        /// Richiama il metodo FillAllWineTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillAllWineTypologies(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillAllWineTypologies(ds);
        }

        /// <summary>
        /// Richiama il metodo FillUnpublishedWineTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnpublishedWineTypologies(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnpublishedWineTypologies(ds);
        }

        /// <summary>
        /// Richiama il metodo FillUnreplicatedWineTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnreplicatedWineTypologies(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnreplicatedWineTypologies(ds);
        }

        /// <summary>
        /// Richiama il metodo FillWineTypologiesByID nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        /// <param name="id">Id tipologia vino pertinente.</param>
        public void FillWineTypologiesByID(MasterDS ds, int id)
        {
            // Reads the typology with the given id into ds.
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillWineTypologiesByID(ds, id);
        }

        /// <summary>
        /// Richiama il metodo FillWineByWineID nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        /// <param name="wineID">Id vino pertinente.</param>
        public void FillWineByWineID(MasterDS ds, int wineID)
        {
            // Sits in the typology region but loads a wine by its id.
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillWineByWineID(ds, wineID);
        }

        /// <summary>
        /// Richiama il metodo FillWineByBarCode nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        /// <param name="barCode">Codice a barre pertinente.</param>
        public void FillWineByBarCode(MasterDS ds, string barCode)
        {
            // Looks a wine up by barcode. Matching on null or empty input is decided by the
            // adapter.
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillWineByBarCode(ds, barCode);
        }

        /// <summary>
        /// Richiama il metodo UpdateWineTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void UpdateWineTypologies(MasterDS ds)
        {
            // Same pattern as UpdateSuppliers for WineTypologies. Early return on no changes.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                // Constraints are off during the merge and turned back on in finally.
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    // The adapter must be created after BeginTransaction so that it writes within
                    // this transaction.
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        da.UpdateWineTypologies(changedDS);

                        Commit();
                    }
                    catch
                    {
                        // Rollback and rethrow. WineTypologies in ds keep their pending rows.
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Only WineTypologies is merged and accepted.
                    ds.WineTypologies.Merge(changedDS.WineTypologies);
                    ds.WineTypologies.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }

        /// <summary>
        /// Richiama il metodo SyncWineTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void SyncWineTypologies(MasterDS ds)
        {
            // Same pattern as SyncSuppliers for WineTypologies.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        // Synced in one transaction.
                        da.SyncWineTypologies(changedDS);

                        Commit();
                    }
                    catch
                    {
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Merge only after commit.
                    ds.WineTypologies.Merge(changedDS.WineTypologies);
                    ds.WineTypologies.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }

        #endregion

        #region WineSubTypologies

        /// <summary>
        /// Richiama il metodo FillAllWineSubTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillAllWineSubTypologies(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillAllWineSubTypologies(ds);
        }

        /// <summary>
        /// Richiama il metodo FillWineSubTypologiesByID nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        /// <param name="id">Id sottotipologia vino pertinente.</param>
        public void FillWineSubTypologiesByID(MasterDS ds, int id)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillWineSubTypologiesByID(ds, id);
        }

        /// <summary>
        /// Richiama il metodo UpdateWineSubTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void UpdateWineSubTypologies(MasterDS ds)
        {
            // Same pattern as UpdateSuppliers for WineSubTypologies. This region has an update but
            // no sync.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                // Constraints are off for the merge and restored in finally.
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    // The transaction begins before the adapter is bound.
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        da.UpdateWineSubTypologies(changedDS);

                        Commit();
                    }
                    catch
                    {
                        // Rollback and rethrow. Pending WineSubTypologies changes stay in ds.
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Only WineSubTypologies is merged and accepted.
                    ds.WineSubTypologies.Merge(changedDS.WineSubTypologies);
                    ds.WineSubTypologies.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }

        #endregion

        #region DensityTypologies

        /// <summary>
        /// Richiama il metodo FillDensityTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillDensityTypologies(MasterDS ds)
        {
            // Despite the name, which lacks "All", this takes no filter and passes ds straight to
            // the adapter.
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillDensityTypologies(ds);
        }

        /// <summary>
        /// Richiama il metodo FillDensityTypologiesByID nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        /// <param name="id">Id tipologia densità pertinente.</param>
        public void FillDensityTypologiesByID(MasterDS ds, int id)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillDensityTypologiesByID(ds, id);
        }

        /// <summary>
        /// Richiama il metodo FillUnpublishedDensityTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnpublishedDensityTypologies(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnpublishedDensityTypologies(ds);
        }

        /// <summary>
        /// Richiama il metodo FillUnreplicatedDensityTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnreplicatedDensityTypologies(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnreplicatedDensityTypologies(ds);
        }

        /// <summary>
        /// Richiama il metodo UpdateDensityTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void UpdateDensityTypologies(MasterDS ds)
        {
            // Same pattern as UpdateSuppliers for DensityTypologies. Early return on no changes.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                // Constraints are off during the merge and restored in finally.
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    // The transaction begins before the adapter is bound.
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        da.UpdateDensityTypologies(changedDS);

                        Commit();
                    }
                    catch
                    {
                        // Rollback and rethrow. Pending rows stay in ds.
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Only DensityTypologies is merged and accepted.
                    ds.DensityTypologies.Merge(changedDS.DensityTypologies);
                    ds.DensityTypologies.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }

        /// <summary>
        /// Richiama il metodo SyncDensityTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void SyncDensityTypologies(MasterDS ds)
        {
            // Same pattern as SyncSuppliers for DensityTypologies.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        // Synced in one transaction.
                        da.SyncDensityTypologies(changedDS);

                        Commit();
                    }
                    catch
                    {
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Merge only after commit.
                    ds.DensityTypologies.Merge(changedDS.DensityTypologies);
                    ds.DensityTypologies.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }

        #endregion

        #region BottleTypologies

        /// <summary>
        /// Richiama il metodo FillBottleTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillBottleTypologies(MasterDS ds)
        {
            // Like FillDensityTypologies, this takes no filter despite the plain name.
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillBottleTypologies(ds);
        }

        /// <summary>
        /// Richiama il metodo FillBottleTypologiesByID nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        /// <param name="id">Id tipologia bottiglia pertinente.</param>
        public void FillBottleTypologiesByID(MasterDS ds, int id)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillBottleTypologiesByID(ds, id);
        }

        /// <summary>
        /// Richiama il metodo FillUnpublishedBottleTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnpublishedBottleTypologies(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnpublishedBottleTypologies(ds);
        }

        /// <summary>
        /// Richiama il metodo FillUnreplicatedBottleTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void FillUnreplicatedBottleTypologies(MasterDS ds)
        {
            MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

            da.FillUnreplicatedBottleTypologies(ds);
        }

        /// <summary>
        /// Richiama il metodo UpdateBottleTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void UpdateBottleTypologies(MasterDS ds)
        {
            // Same pattern as UpdateSuppliers for BottleTypologies. Early return on no changes.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                // Constraints are off during the merge and restored in finally.
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    // The transaction begins before the adapter is bound.
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        da.UpdateBottleTypologies(changedDS);

                        Commit();
                    }
                    catch
                    {
                        // Rollback and rethrow. Pending rows stay in ds.
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Only BottleTypologies is merged and accepted.
                    ds.BottleTypologies.Merge(changedDS.BottleTypologies);
                    ds.BottleTypologies.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }

        /// <summary>
        /// Richiama il metodo SyncBottleTypologies nella classe BLL.
        /// </summary>
        /// <param name="ds">Dataset di destinazione dati.</param>
        public void SyncBottleTypologies(MasterDS ds)
        {
            // Same pattern as SyncSuppliers for BottleTypologies.
            using (MasterDS changedDS = (MasterDS)ds.GetChanges())
            {
                if (changedDS == null) return;
                ds.EnforceConstraints = false;
                try
                {
                    #region Transazione
                    BeginTransaction();
                    try
                    {
                        MasterDataAdapter da = MasterDataAdapter.Create(DBConnection, Transaction);

                        // Synced in one transaction.
                        da.SyncBottleTypologies(changedDS);

                        Commit();
                    }
                    catch
                    {
                        Rollback();
                        throw;
                    }
                    #endregion

                    // Merge only after commit.
                    ds.BottleTypologies.Merge(changedDS.BottleTypologies);
                    ds.BottleTypologies.AcceptChanges();
                }
                finally
                {
                    ds.EnforceConstraints = true;
                }
            }
        }

        #endregion
    }
}
