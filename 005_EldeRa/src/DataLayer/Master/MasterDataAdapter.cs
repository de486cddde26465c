/*
 * Declares the abstract master-data contract, grouped per entity: suppliers, producers, wines,
 * customers, wine typologies, wine subtypologies, density typologies and bottle typologies. Most
 * groups fill a shared MasterDS with all rows, with rows matching filter values or an ID, or with
 * unpublished and unreplicated selections. They write the DataSet back through paired Update and
 * Sync methods. Callers obtain a concrete instance through Create, which hands the connection and
 * transaction to BaseDAL.
 */
using System.Data.OleDb;
using System.Data;
using PelraLin.Kernel.BE;
using PelraLin.Kernel;

namespace EldeRa.DataLayer.Master
{
    public abstract class MasterDataAdapter : BaseDAL
    {
        public abstract void FillAllSuppliers(MasterDS ds);
        /// <summary>
        /// The supplier filter takes seven strings; how empty or null values narrow the query is
        /// left to each implementation.
        /// </summary>
        public abstract void FillSuppliers(MasterDS ds, string code, string name, string responsible, string address, string city, string state, string stateCode);
        public abstract void FillSuppliersByID(MasterDS ds, int id);
        public abstract void FillUnpublishedSuppliers(MasterDS ds);
        public abstract void FillUnreplicatedSuppliers(MasterDS ds);
        public abstract void UpdateSuppliers(MasterDS ds);
        public abstract void SyncSuppliers(MasterDS ds);
        
        public abstract void FillAllProducers(MasterDS ds);
        /// <summary>
        /// Producers use the same seven-string filter shape as suppliers, and the same set of fill,
        /// update and sync members.
        /// </summary>
        public abstract void FillProducers(MasterDS ds, string code, string name, string responsible, string address, string city, string state, string stateCode);
        public abstract void FillProducersByID(MasterDS ds, int id);
        public abstract void FillUnpublishedProducers(MasterDS ds);
        public abstract void FillUnreplicatedProducers(MasterDS ds);
        public abstract void UpdateProducers(MasterDS ds);
        public abstract void SyncProducers(MasterDS ds);
        
        /// <summary>
        /// Wines have three full-table loads: oils only, wines other than oils, and all wines.
        /// Which rows count as oils is decided by the implementation.
        /// </summary>
        public abstract void FillAllOils(MasterDS ds);
        public abstract void FillAllWinesExceptOils(MasterDS ds);
        public abstract void FillAllWines(MasterDS ds);
        /// <summary>
        /// Unlike the other filters, this one mixes text values with numeric ones: yearOfWine is a
        /// short and bottleVolume an int.
        /// </summary>
        public abstract void FillWines(MasterDS ds, string labelName, string barcode, string producer, string supplier, short yearOfWine, int bottleVolume);
        public abstract void FillUnpublishedWines(MasterDS ds);
        public abstract void FillUnreplicatedWines(MasterDS ds);
        public abstract void UpdateWines(MasterDS ds);
        public abstract void SyncWines(MasterDS ds);
        
        public abstract void FillAllCustomers(MasterDS ds);
        /// <summary>
        /// The customer filter extends the address fields with surname, first name and email, eight
        /// strings in all.
        /// </summary>
        public abstract void FillCustomers(MasterDS ds, string code, string surname, string firstName, string address, string city, string state, string stateCode, string email);
        public abstract void FillCustomersByID(MasterDS ds, int id);
        public abstract void FillUnpublishedCustomers(MasterDS ds);
        public abstract void FillUnreplicatedCustomers(MasterDS ds);
        public abstract void UpdateCustomers(MasterDS ds);
        public abstract void SyncCustomers(MasterDS ds);

        public abstract void FillAllWineTypologies(MasterDS ds);
        public abstract void FillUnpublishedWineTypologies(MasterDS ds);
        public abstract void FillUnreplicatedWineTypologies(MasterDS ds);
        public abstract void FillWineTypologiesByID(MasterDS ds, int id);
        public abstract void UpdateWineTypologies(MasterDS ds);
        public abstract void SyncWineTypologies(MasterDS ds);
        
        /// <summary>
        /// Wine subtypologies have no unpublished, unreplicated or Sync members, only a full load,
        /// a load by ID and an update.
        /// </summary>
        public abstract void FillAllWineSubTypologies(MasterDS ds);
        public abstract void FillWineSubTypologiesByID(MasterDS ds, int id);
        public abstract void UpdateWineSubTypologies(MasterDS ds);

        /// <summary>
        /// Single-wine lookups take either the numeric wine ID or a barcode string, and fill the
        /// same MasterDS as the bulk wine loads.
        /// </summary>
        public abstract void FillWineByWineID(MasterDS ds, int wineID);
        public abstract void FillWineByBarCode(MasterDS ds, string barCode);
        /// <summary>
        /// The full loads for density and bottle typologies are FillDensityTypologies and
        /// FillBottleTypologies, without the All prefix used by the other groups.
        /// </summary>
        public abstract void FillDensityTypologies(MasterDS ds);
        public abstract void FillUnpublishedDensityTypologies(MasterDS ds);
        public abstract void FillUnreplicatedDensityTypologies(MasterDS ds);
        public abstract void FillDensityTypologiesByID(MasterDS ds, int id);
        public abstract void UpdateDensityTypologies(MasterDS ds);
        public abstract void SyncDensityTypologies(MasterDS ds);
        
        public abstract void FillBottleTypologies(MasterDS ds);
        public abstract void FillBottleTypologiesByID(MasterDS ds, int id);
        public abstract void FillUnpublishedBottleTypologies(MasterDS ds);
        public abstract void FillUnreplicatedBottleTypologies(MasterDS ds);
        public abstract void UpdateBottleTypologies(MasterDS ds);
        public abstract void SyncBottleTypologies(MasterDS ds);

        /// <summary>
        /// Only forwards the connection and transaction to BaseDAL; implementations such as the
        /// MSJet movements adapter read them back through the Connection and Transaction
        /// properties.
        /// </summary>
        public MasterDataAdapter(IDbConnection connection, IDbTransaction transaction)
            : base(connection, transaction)
        {
        }

        /// <summary>
        /// The direct cast means an object of an unrelated type from BaseDAL.Create raises
        /// InvalidCastException instead of returning null.
        /// </summary>
        public static MasterDataAdapter Create(IDbConnection connection, IDbTransaction transaction)
        {
            return (MasterDataAdapter)BaseDAL.Create(typeof(MasterDataAdapter), connection, transaction);
        }
    }
}
