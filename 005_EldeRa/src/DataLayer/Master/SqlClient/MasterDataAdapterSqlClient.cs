/*
 * Reads and writes SQL Server master data for producers, suppliers, wines, customers and the wine,
 * sub-wine, density and bottle typologies, moving rows between the database and the typed MasterDS
 * dataset. Every command runs on the Connection and Transaction held by the base class, so reads
 * and writes from one instance share a single transaction. Fill methods build a SELECT, sometimes
 * with optional parameterised filters, and load the result into the matching MasterDS table.
 * Update and Sync methods first note which rows are added or modified. They then write the table
 * back through a command builder, copy server-generated identity values into inserted rows from a
 * RowUpdated handler, and finally pass the noted rows to AdvancedLockAdapter.MarkToReplicate. Most
 * methods turn any failure into the exception returned by MappingSqlClientException.DoIt.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using PelraLin.Kernel.BE;
using EldeRa.DataLayer.AdvancedLock;

namespace EldeRa.DataLayer.Master.SqlClient
{
    /// <summary>
    /// Implements the abstract MasterDataAdapter for System.Data.SqlClient. It keeps no state of
    /// its own beyond the connection and transaction given to the base. Each method creates and
    /// disposes its own SqlDataAdapter, so calls do not depend on each other. Callers must still
    /// make the writes that create parent rows before the writes that refer to their IDs.
    /// </summary>
    internal class MasterDataAdapterSqlClient : MasterDataAdapter
    {
        #region Construction

        /// <summary>
        /// Hands both objects to the base class unchanged. Every method later casts them with "as"
        /// to SqlConnection and SqlTransaction. Another provider's connection therefore becomes
        /// null and fails only when a command runs, not here.
        /// </summary>
        public MasterDataAdapterSqlClient(IDbConnection connection, IDbTransaction transaction)
            : base(connection, transaction)
        {
        }

        #endregion

        #region Producers

        /// <summary>
        /// Loads the whole Producers table into ds.Producers with no filter. Fill adds rows to
        /// whatever the table already holds, so calling this twice on the same dataset relies on
        /// the table's primary key, if it has one, to merge rather than duplicate.
        /// </summary>
        public override void FillAllProducers(MasterDS ds)
        {
            try
            {
                // If Connection is not a SqlConnection the cast yields null. The adapter then has
                // no connection and Fill throws, which the catch below maps.
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Producers ", Connection as SqlConnection))
                {
                    // SqlClient refuses to run a command on a connection with a pending
                    // transaction unless the command is enlisted in it. This assignment also lets
                    // the read see rows written earlier in the same transaction.
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    // Fill opens the connection if it is closed and closes it again afterwards. If
                    // the connection is already open, as it must be with a live transaction, it
                    // stays open.
                    da.Fill(ds.Producers);
                }
            }
            catch (Exception ex)
            {
                // Any failure from SQL Server or from ADO.NET leaves the method as the exception
                // returned by DoIt. Callers therefore catch what DoIt produces, not a raw
                // SqlException.
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Searches producers by up to seven optional text filters. A null or empty argument drops
        /// that filter, and the filters that remain are ANDed. Each one uses LIKE with the value
        /// exactly as given. A caller wanting partial matches must include % or _ itself; a plain
        /// "Rome" behaves like equality, apart from any wildcard characters in the value.
        /// </summary>
        public override void FillProducers(MasterDS ds, string code, string name, string responsible, string address, string city, string state, string stateCode)
        {
            try
            {
                // The 1=1 base lets every optional filter be appended with a leading AND, whatever
                // the number of filters. With all arguments empty the query returns every
                // producer.
                string cmd = "SELECT * FROM Producers WHERE 1=1";

                // Example: code empty, name "Vin%", city "Asti" gives "SELECT * FROM Producers
                // WHERE 1=1 AND ProducerName LIKE @producerName AND City LIKE @city". Only those
                // two parameters are added below.
                if (!string.IsNullOrEmpty(code))
                {
                    cmd += " AND ProducerCode LIKE @producerCode";
                }
                if (!string.IsNullOrEmpty(name))
                {
                    cmd += " AND ProducerName LIKE @producerName";
                }
                if (!string.IsNullOrEmpty(responsible))
                {
                    cmd += " AND Responsible LIKE @responsible";
                }
                if (!string.IsNullOrEmpty(address))
                {
                    cmd += " AND Address LIKE @address";
                }
                if (!string.IsNullOrEmpty(city))
                {
                    cmd += " AND City LIKE @city";
                }
                if (!string.IsNullOrEmpty(state))
                {
                    cmd += " AND State LIKE @state";
                }
                if (!string.IsNullOrEmpty(stateCode))
                {
                    cmd += " AND StateCode LIKE @stateCode";
                }
                

                // The parameter block repeats the same seven tests as the SQL-building block and
                // must stay in step with it. A clause added without its parameter fails at Fill
                // with an undeclared-variable error.
                using (SqlDataAdapter da = new SqlDataAdapter(cmd, Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                     if (!string.IsNullOrEmpty(code))
                    {
                        // AddWithValue infers the SQL type from the .NET value, so string filters
                        // go to the server as nvarchar.
                        da.SelectCommand.Parameters.AddWithValue("@producerCode", code);
                    }
                     if (!string.IsNullOrEmpty(name))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@producerName", name);
                    }
                     if (!string.IsNullOrEmpty(responsible))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@responsible", responsible);
                    }
                     if (!string.IsNullOrEmpty(address))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@address", address);
                    }
                     if (!string.IsNullOrEmpty(city))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@city", city);
                    }
                     if (!string.IsNullOrEmpty(state))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@state", state);
                    }
                     if (!string.IsNullOrEmpty(stateCode))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@stateCode", stateCode);
                    }
                   

                    // Matching rows are added to ds.Producers. Rows already in the table that no
                    // longer match are left in place, not removed.
                    da.Fill(ds.Producers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Adds the producer whose ProducerID equals id. When nothing matches, the table is left as
        /// it was and no error is raised.
        /// </summary>
        public override void FillProducersByID(MasterDS ds, int id)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Producers where ProducerID = @producerID", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@producerID", id);

                    da.Fill(ds.Producers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Selects producers whose ExternalID is NULL, meaning rows that have not yet received an
        /// external identifier.
        /// </summary>
        public override void FillUnpublishedProducers(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Producers where ExternalID is NULL ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.Fill(ds.Producers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Selects producers flagged ToReplicate. The boolean parameter is sent as a bit, so the
        /// filter is ToReplicate = 1, and rows where the flag is NULL are not returned.
        /// </summary>
        public override void FillUnreplicatedProducers(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Producers where ToReplicate = @toReplicate ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@toReplicate", true);

                    da.Fill(ds.Producers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Loads every supplier into ds.Suppliers, added to any rows already there.
        /// </summary>
        public override void FillAllSuppliers(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Suppliers ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                
                    da.Fill(ds.Suppliers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Searches suppliers by the same seven optional LIKE filters as FillProducers, against the
        /// supplier code and name columns. Null or empty skips a filter, and any wildcards must
        /// come from the caller.
        /// </summary>
        public override void FillSuppliers(MasterDS ds, string code, string name, string responsible, string address, string city, string state, string stateCode)
        {
            try
            {
                // Clauses are appended after 1=1 in a fixed order. For example, only state
                // "Piedmont" gives "WHERE 1=1 AND State LIKE @state".
                string cmd = "SELECT * FROM Suppliers WHERE 1=1";

                if (!string.IsNullOrEmpty(code))
                {
                    cmd += " AND SupplierCode LIKE @supplierCode";
                }
                if (!string.IsNullOrEmpty(name))
                {
                    cmd += " AND SupplierName LIKE @supplierName";
                }
                if (!string.IsNullOrEmpty(responsible))
                {
                    cmd += " AND Responsible LIKE @responsible";
                }
                if (!string.IsNullOrEmpty(address))
                {
                    cmd += " AND Address LIKE @address";
                }
                if (!string.IsNullOrEmpty(city))
                {
                    cmd += " AND City LIKE @city";
                }
                if (!string.IsNullOrEmpty(state))
                {
                    cmd += " AND State LIKE @state";
                }
                if (!string.IsNullOrEmpty(stateCode))
                {
                    cmd += " AND StateCode LIKE @stateCode";
                }


                // Each parameter is added only when its clause was appended above. The two blocks
                // must be changed together.
                using (SqlDataAdapter da = new SqlDataAdapter(cmd, Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    if (!string.IsNullOrEmpty(code))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@supplierCode", code);
                    }
                    if (!string.IsNullOrEmpty(name))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@supplierName", name);
                    }
                    if (!string.IsNullOrEmpty(responsible))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@responsible", responsible);
                    }
                    if (!string.IsNullOrEmpty(address))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@address", address);
                    }
                    if (!string.IsNullOrEmpty(city))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@city", city);
                    }
                    if (!string.IsNullOrEmpty(state))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@state", state);
                    }
                    if (!string.IsNullOrEmpty(stateCode))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@stateCode", stateCode);
                    }
                    

                    da.Fill(ds.Suppliers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }
        public override void FillSuppliersByID(MasterDS ds, int id)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Suppliers where SupplierID = @suppierID", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@suppierID", id);

                    da.Fill(ds.Suppliers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Selects suppliers with no ExternalID yet.
        /// </summary>
        public override void FillUnpublishedSuppliers(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Suppliers where ExternalID is NULL ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.Fill(ds.Suppliers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Selects suppliers whose ToReplicate bit is 1. NULL flags are not matched.
        /// </summary>
        public override void FillUnreplicatedSuppliers(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Suppliers where ToReplicate = @toReplicate ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@toReplicate", true);

                    da.Fill(ds.Suppliers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        #endregion

        #region Wines

        /// <summary>
        /// Loads into ds.Wines the wines whose typology description matches 'oil' under the
        /// database collation. With no wildcards this means a description equal to oil. The left
        /// join keeps wines with a missing typology in the join, but their NULL description fails
        /// the LIKE, so they are not returned.
        /// </summary>
        public override void FillAllOils(MasterDS ds)
        {
            try
            {
                // The explicit Wines-only column list keeps the joined WineTypologies columns out
                // of the result. ds.Wines therefore only receives columns of its own table.
                string stm = @"SELECT Wines.[WineID]
                                      ,Wines.[BarCode]
                                      ,Wines.[LabelName]
                                      ,Wines.[YearOfWine]
                                      ,Wines.[WineTypologyID]
                                      ,Wines.[WineSubTypologyID]
                                      ,Wines.[ProducerID]
                                      ,Wines.[SupplierID]
                                      ,Wines.[Zone]
                                      ,Wines.[PurchasePrice]
                                      ,Wines.[BottleVolume]
                                      ,Wines.[BottleReserve]
                                      ,Wines.[BottleSalesPrice]
                                      ,Wines.[TestPrice]
                                      ,Wines.[HalfGlassPrice]
                                      ,Wines.[FullGlassPrice]
                                      ,Wines.[HappyHourOffer]
                                      ,Wines.[HappyHourTestPrice]
                                      ,Wines.[HappyHourHalfGlassPrice]
                                      ,Wines.[HappyHourFillGlassPrice]
                                      ,Wines.[Tax]
                                      ,Wines.[Enabled]
                                      ,Wines.[DensityTypologyID]
                                      ,Wines.[BottleTypologyID]
                                      ,Wines.[Note]
                                      ,Wines.[ToReplicate]
                                      ,Wines.[ExternalID]
                                      ,Wines.[LabelOnDispenser]
                                  FROM Wines left join WineTypologies on Wines.[WineTypologyID]=WineTypologies.[WineTypologyID]
                                    where (WineTypologies.WineTypologyDescription LIKE 'oil')";

                // Runs on the shared connection and transaction like every other reader here.
                using (SqlDataAdapter da = new SqlDataAdapter(stm, Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.Fill(ds.Wines);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// The complement of FillAllOils over wines with a matching typology. A wine with no
        /// matching typology row has a NULL description, and NOT(NULL LIKE 'oil') is unknown rather
        /// than true. Such wines therefore appear in neither this method nor FillAllOils; only
        /// FillAllWines returns them.
        /// </summary>
        public override void FillAllWinesExceptOils(MasterDS ds)
        {
            try
            {
                // Same column list as FillAllOils, so the two results fill identical columns of
                // ds.Wines.
                string stm = @"SELECT Wines.[WineID]
                                      ,Wines.[BarCode]
                                      ,Wines.[LabelName]
                                      ,Wines.[YearOfWine]
                                      ,Wines.[WineTypologyID]
                                      ,Wines.[WineSubTypologyID]
                                      ,Wines.[ProducerID]
                                      ,Wines.[SupplierID]
                                      ,Wines.[Zone]
                                      ,Wines.[PurchasePrice]
                                      ,Wines.[BottleVolume]
                                      ,Wines.[BottleReserve]
                                      ,Wines.[BottleSalesPrice]
                                      ,Wines.[TestPrice]
                                      ,Wines.[HalfGlassPrice]
                                      ,Wines.[FullGlassPrice]
                                      ,Wines.[HappyHourOffer]
                                      ,Wines.[HappyHourTestPrice]
                                      ,Wines.[HappyHourHalfGlassPrice]
                                      ,Wines.[HappyHourFillGlassPrice]
                                      ,Wines.[Tax]
                                      ,Wines.[Enabled]
                                      ,Wines.[DensityTypologyID]
                                      ,Wines.[BottleTypologyID]
                                      ,Wines.[Note]
                                      ,Wines.[ToReplicate]
                                      ,Wines.[ExternalID]
                                      ,Wines.[LabelOnDispenser]
                                  FROM Wines left join WineTypologies on Wines.[WineTypologyID]=WineTypologies.[WineTypologyID]
                                    where not(WineTypologies.WineTypologyDescription LIKE 'oil')";

                using (SqlDataAdapter da = new SqlDataAdapter(stm, Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.Fill(ds.Wines);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Loads every wine with all columns, including rows whose typology is missing.
        /// </summary>
        public override void FillAllWines(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Wines ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.Fill(ds.Wines);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Searches wines by optional label, barcode, producer name, supplier name, year and bottle
        /// volume, ANDing the filters that are set. Text filters use LIKE with caller-supplied
        /// wildcards and are skipped when null or empty. The numeric filters are skipped when zero.
        /// </summary>
        public override void FillWines(MasterDS ds, string labelName, string barcode, string producer, string supplier, short yearOfWine, int bottleVolume)
        {
            try
            {
                
                // Wines.* limits the output to wine columns even when Producers or Suppliers are
                // joined in below. This lets the rows go straight into ds.Wines.
                string stm = "SELECT Wines.*";
                string stmFrom = " FROM Wines";
                string stmWhere = " WHERE 1=1";

                if (!string.IsNullOrEmpty(labelName))
                {
                    stmWhere += " AND Wines.LabelName LIKE @labelName";
                }
                if (!string.IsNullOrEmpty(barcode))
                {
                    stmWhere += " AND Wines.BarCode LIKE @barcode";
                }
                // The producer join is added only together with its filter. Example: producer
                // "Can%" alone gives "SELECT Wines.* FROM Wines INNER JOIN Producers ON
                // Wines.ProducerID = Producers.ProducerID WHERE 1=1 AND Producers.ProducerName
                // LIKE @producer". Being an inner join, it also drops wines with no producer.
                if (!string.IsNullOrEmpty(producer))
                {
                    stmFrom += " INNER JOIN Producers ON Wines.ProducerID = Producers.ProducerID";
                    stmWhere += " AND Producers.ProducerName LIKE @producer";
                }
                // Like the producer case, the supplier join is added only with its filter and
                // excludes wines without a matching supplier.
                if (!string.IsNullOrEmpty(supplier))
                {
                    stmFrom += " INNER JOIN Suppliers ON Wines.SupplierID = Suppliers.SupplierID";
                    stmWhere += " AND Suppliers.SupplierName LIKE @supplier";
                }
                // Zero means "no filter", so a search for year 0 itself cannot be expressed. The
                // same applies to bottleVolume below.
                if (yearOfWine != 0)
                {
                    stmWhere += " AND Wines.YearOfWine = @yearOfWine";
                }
                if (bottleVolume != 0)
                {
                    stmWhere += " AND Wines.BottleVolume = @bottleVolume";
                }


                // The three parts are joined as select, then from with its joins, then where. This
                // keeps every JOIN before WHERE however many filters are active.
                using (SqlDataAdapter da = new SqlDataAdapter(stm + stmFrom + stmWhere, Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    if (!string.IsNullOrEmpty(labelName))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@labelName", labelName);
                    }
                    if (!string.IsNullOrEmpty(barcode))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@barcode", barcode);
                    }
                    if (!string.IsNullOrEmpty(producer))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@producer", producer);
                    }
                    if (!string.IsNullOrEmpty(supplier))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@supplier", supplier);
                    }
                    if (yearOfWine != 0)
                    {
                        // yearOfWine is a short, so AddWithValue sends it as smallint.
                        // bottleVolume, an int, goes as int.
                        da.SelectCommand.Parameters.AddWithValue("@yearOfWine", yearOfWine);
                    }
                    if (bottleVolume != 0)
                    {
                        da.SelectCommand.Parameters.AddWithValue("@bottleVolume", bottleVolume);
                    }
                    
                    // Matching wines are added to ds.Wines. Earlier contents of the table stay.
                    da.Fill(ds.Wines);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }


        /// <summary>
        /// Selects wines with no ExternalID yet.
        /// </summary>
        public override void FillUnpublishedWines(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Wines where ExternalID is NULL ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.Fill(ds.Wines);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Loads wines flagged ToReplicate, with every foreign key replaced by the related row's
        /// ExternalID. The result is still loaded into ds.Wines, so its ID columns then hold
        /// external identifiers, not local ones. Producer, typology and sub-typology names are
        /// added as description columns.
        /// </summary>
        public override void FillUnreplicatedWines(MasterDS ds)
        {
            // Aliasing each ExternalID to the local column name, for example p.ExternalID as
            // ProducerID, is what lets the external keys land in the existing Wines columns. A
            // wine whose producer has ExternalID 7 is loaded with ProducerID 7.
            string stm = @"SELECT w.[WineID]
                          ,w.[BarCode]
                          ,w.[LabelName]
                          ,w.[LabelOnDispenser]
                          ,w.[YearOfWine]
                          ,wt.ExternalID as WineTypologyID
                          ,wst.ExternalID as WineSubTypologyID
                          ,p.ExternalID as ProducerID
                          ,s.ExternalID as SupplierID
                          ,w.[PurchasePrice]
                          ,w.[BottleVolume]
                          ,w.[BottleReserve]
                          ,w.[BottleSalesPrice]
                          ,w.[TestPrice]
                          ,w.[HalfGlassPrice]
                          ,w.[FullGlassPrice]
                          ,w.[HappyHourOffer]
                          ,w.[HappyHourTestPrice]
                          ,w.[HappyHourHalfGlassPrice]
                          ,w.[HappyHourFillGlassPrice]
                          ,w.[Tax]
                          ,w.[Enabled]
                          ,w.[Note]
                          ,dt.ExternalID as DensityTypologyID
                          ,bt.ExternalID as BottleTypologyID
                          ,w.[ToReplicate]
                          ,w.[ExternalID]
                          ,w.[Zone]
                          ,p.ProducerName as ProducerDesc
                          ,wt.WineTypologyDescription as WineTypologyDesc
                          ,wst.WineSubTypologyDescription as WineSubTypologyDesc
                    FROM Wines w
                    inner join WineTypologies wt on wt.WineTypologyID = w.WineTypologyID
                    inner join BottleTypologies bt on bt.BottleTypologyID = w.BottleTypologyID
                    inner join DensityTypologies dt on dt.DensityTypologyID = w.DensityTypologyID
                    left join Producers p on p.ProducerID = w.ProducerID
                    left join Suppliers s on s.SupplierID = w.SupplierID
                    left join WineSubTypologies wst on w.WineSubTypologyID = wst.WineSubTypologyID
                    WHERE	
	                    wt.ExternalID is not null AND
	                    bt.ExternalID is not null AND
	                    dt.ExternalID is not null AND
	                    p.ExternalID is not null AND
	                    s.ExternalID is not null AND
	                    w.ToReplicate = @toReplicate";
            // The WHERE clause makes the outcome depend on joins. Typology, bottle and density
            // rows must exist and be published. The producer and supplier left joins act as inner
            // ones, because their ExternalID must be non-null. A missing sub-typology is allowed
            // and yields a NULL WineSubTypologyID.
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter(stm, Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    // true is sent as bit 1, so only wines with ToReplicate = 1 are returned.
                    da.SelectCommand.Parameters.AddWithValue("@toReplicate", true);
                    da.Fill(ds.Wines);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        #endregion

        #region Customers

        /// <summary>
        /// Loads every customer into ds.Customers, added to existing rows.
        /// </summary>
        public override void FillAllCustomers(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Customers ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.Fill(ds.Customers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Searches customers by eight optional filters ANDed together, each skipped when null or
        /// empty. All but StateCode use LIKE with caller-supplied wildcards.
        /// </summary>
        public override void FillCustomers(MasterDS ds, string code, string surname, string firstName, string address, string city, string state, string stateCode, string email)
        {
            try
            {
                // 1=1 lets each clause start with AND. With no filters every customer is returned.
                string cmd = "SELECT * FROM Customers WHERE 1=1";

                if (!string.IsNullOrEmpty(code))
                {
                    cmd += " AND CustomerCode LIKE @customerCode";
                }
                if (!string.IsNullOrEmpty(surname))
                {
                    cmd += " AND Surname LIKE @surname";
                }
                if (!string.IsNullOrEmpty(firstName))
                {
                    cmd += " AND FirstName LIKE @firstName";
                }
                if (!string.IsNullOrEmpty(address))
                {
                    cmd += " AND Address LIKE @address";
                }
                if (!string.IsNullOrEmpty(city))
                {
                    cmd += " AND City LIKE @city";
                }
                if (!string.IsNullOrEmpty(state))
                {
                    cmd += " AND State LIKE @state";
                }
                if (!string.IsNullOrEmpty(stateCode))
                {
                    // Unlike the other filters, StateCode is compared with =. Wildcards in it are
                    // taken literally, and only an exact match is returned.
                    cmd += " AND StateCode = @stateCode";
                }
                if (!string.IsNullOrEmpty(email))
                {
                    cmd += " AND Email LIKE @email";
                }
              

                // Parameters are added under exactly the conditions used to build the SQL. Both
                // blocks must change together.
                using (SqlDataAdapter da = new SqlDataAdapter(cmd, Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    if (!string.IsNullOrEmpty(code))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@customerCode", code);
                    }
                    if (!string.IsNullOrEmpty(surname))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@surname", surname);
                    }
                    if (!string.IsNullOrEmpty(firstName))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@firstName", firstName);
                    }
                    if (!string.IsNullOrEmpty(address))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@address", address);
                    }
                    if (!string.IsNullOrEmpty(city))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@city", city);
                    }
                    if (!string.IsNullOrEmpty(state))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@state", state);
                    }
                    if (!string.IsNullOrEmpty(stateCode))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@stateCode", stateCode);
                    }
                    if (!string.IsNullOrEmpty(email))
                    {
                        da.SelectCommand.Parameters.AddWithValue("@email", email);
                    }
                   

                    da.Fill(ds.Customers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }
        /// <summary>
        /// Adds the customer with the given CustomerID. Nothing is added and no error is raised
        /// when it does not exist.
        /// </summary>
        public override void FillCustomersByID(MasterDS ds, int id)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Customers WHERE CustomerID = @customerID", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@customerID", id);

                    da.Fill(ds.Customers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Selects customers with no ExternalID yet.
        /// </summary>
        public override void FillUnpublishedCustomers(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Customers where ExternalID is NULL ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.Fill(ds.Customers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Selects customers whose ToReplicate bit is 1.
        /// </summary>
        public override void FillUnreplicatedCustomers(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Customers where ToReplicate = @toReplicate ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@toReplicate", true);

                    da.Fill(ds.Customers);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        #endregion

        #region Wine Typologies

        /// <summary>
        /// Loads every wine typology into ds.WineTypologies.
        /// </summary>
        public override void FillAllWineTypologies(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM WineTypologies ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.Fill(ds.WineTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Selects wine typologies with no ExternalID yet.
        /// </summary>
        public override void FillUnpublishedWineTypologies(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM WineTypologies where ExternalID is NULL ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.Fill(ds.WineTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Selects wine typologies whose ToReplicate bit is 1.
        /// </summary>
        public override void FillUnreplicatedWineTypologies(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM WineTypologies where ToReplicate = @toReplicate ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@toReplicate", true);

                    da.Fill(ds.WineTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Adds the wine typology with the given WineTypologyID. An unknown id adds nothing.
        /// </summary>
        public override void FillWineTypologiesByID(MasterDS ds, int id)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM WineTypologies where WineTypologyID = @id", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@id", id);

                    da.Fill(ds.WineTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        #endregion

        #region WineSubTpologies

        /// <summary>
        /// Loads every wine sub-typology into ds.WineSubTypologies.
        /// </summary>
        public override void FillAllWineSubTypologies(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM WineSubTypologies", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.Fill(ds.WineSubTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Adds the sub-typology with the given WineSubTypologyID. An unknown id adds nothing.
        /// </summary>
        public override void FillWineSubTypologiesByID(MasterDS ds, int id)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM WineSubTypologies where WineSubTypologyID = @id", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@id", id);

                    da.Fill(ds.WineSubTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        #endregion

        #region Wines

        /// <summary>
        /// Adds the wine with the given WineID to ds.Wines. An unknown id adds nothing.
        /// </summary>
        public override void FillWineByWineID(MasterDS ds, int wineID)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Wines WHERE WineID = @WineID", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@WineID", wineID);

                    da.Fill(ds.Wines);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Matches BarCode with =, not LIKE, so wildcards are not interpreted. If several wines
        /// share the barcode, all of them are added.
        /// </summary>
        public override void FillWineByBarCode(MasterDS ds, string barCode)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM Wines WHERE BarCode = @BarCode", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@BarCode", barCode);


                    da.Fill(ds.Wines);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        #endregion

        #region Updating

        /// <summary>
        /// Writes pending inserts, updates and deletes of ds.Producers to the database, then marks
        /// the inserted and modified rows for replication with the flag true. The caller's
        /// transaction covers both steps, so a rollback undoes them together.
        /// </summary>
        public override void UpdateProducers(MasterDS ds)
        {
            try
            {
                // The lock adapter is created on the same connection and transaction, so its
                // replication marks are part of the same unit of work as the writes.
                AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
                // The added and modified rows must be captured before Update. By default Update
                // accepts each row it writes, turning it Unchanged, so the same Select afterwards
                // would return nothing. Deleted rows are not in this set and are not marked.
                DataRow[] rows = ds.Producers.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);

                // The command builder derives its INSERT, UPDATE and DELETE from this column list.
                // Only these columns are written. ExternalID and ToReplicate are absent, so this
                // path never changes them, and ProducerID, as the key and identity, is used only
                // to find rows.
                using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [ProducerID]
                                                                  ,[ProducerCode]
                                                                  ,[ProducerName]
                                                                  ,[Responsible]
                                                                  ,[Address]
                                                                  ,[City]
                                                                  ,[State]
                                                                  ,[StateCode]
                                                                  ,[Phone]
                                                                  ,[Fax]
                                                                  ,[Mobile]
                                                                  ,[Email]
                                                                  ,[WebSite]
                                                                  ,[Note] FROM Producers", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    // For each inserted row, the handler reads back the identity the server
                    // generated and stores it in the row. Without it the row would keep its
                    // client-side ID.
                    da.RowUpdated += new SqlRowUpdatedEventHandler(Productors_RowUpdated);

                    // The builder supplies commands to the adapter only while it is alive. It must
                    // therefore wrap the Update call, and disposing it afterwards detaches it from
                    // the adapter.
                    using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                    {
                        // Rows are sent one statement at a time inside the transaction. The
                        // generated UPDATE and DELETE compare original values, so a row changed in
                        // the database since it was read raises a concurrency exception, which is
                        // mapped below.
                        da.Update(ds.Producers);
                    }
                }

                // The rows captured earlier are the same DataRow objects Update wrote. Inserted
                // rows therefore now carry their server IDs, so the replication marks use real
                // ProducerID values.
                alaDefault.MarkToReplicate(ds.Producers.TableName,
                                           new DataColumn[] { ds.Producers.ProducerIDColumn },
                                           rows,
                                           true);

            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Same write path as UpdateProducers, with two differences. ExternalID is also in the
        /// column list, so values set in the dataset, for instance by a sync, are saved.
        /// MarkToReplicate then receives false instead of true.
        /// </summary>
        public override void SyncProducers(MasterDS ds)
        {
            AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
            // Captured before Update for the same reason as in UpdateProducers: afterwards the
            // written rows are no longer Added or Modified.
            DataRow[] rows = ds.Producers.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);

            try
            {

                // Including ExternalID here is what separates Sync from Update. The generated
                // commands write and compare this column as well.
                using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [ProducerID]
                                                                  ,[ProducerCode]
                                                                  ,[ProducerName]
                                                                  ,[Responsible]
                                                                  ,[Address]
                                                                  ,[City]
                                                                  ,[State]
                                                                  ,[StateCode]
                                                                  ,[Phone]
                                                                  ,[Fax]
                                                                  ,[Mobile]
                                                                  ,[Email]
                                                                  ,[WebSite]
                                                                  ,[Note]
                                                                  ,[ExternalID]
                                                              FROM Producers", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.RowUpdated += new SqlRowUpdatedEventHandler(Productors_RowUpdated);

                    using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                    {
                        da.Update(ds.Producers);
                    }
                }
                // Same key column and captured rows as in UpdateProducers, but the final argument
                // is false.
                alaDefault.MarkToReplicate(ds.Producers.TableName,
                                           new DataColumn[] { ds.Producers.ProducerIDColumn },
                                           rows,
                                           false);

            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Runs after each producer row is sent. For a successful insert it replaces the row's ID
        /// with the identity the server just generated. Updates, deletes and failed rows are left
        /// to the adapter's default handling.
        /// </summary>
        private void Productors_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
        {

            // Status is Continue only when the statement succeeded. Errors keep their status, and
            // the adapter reports them.
            if (e.Status == UpdateStatus.Continue)
            {

                if (e.StatementType == StatementType.Insert)
                {

                    // SkipCurrentRow keeps the adapter from doing its own post-insert handling of
                    // this row, so the handler accepts the row's changes itself.
                    e.Status = UpdateStatus.SkipCurrentRow;
                    (e.Row as MasterDS.ProducersRow).AcceptChanges();
                    // The identity query reuses the insert's connection and transaction. SqlClient
                    // requires that, and it makes @@IDENTITY refer to this session's last insert.
                    SqlConnection cn = e.Command.Connection;
                    SqlTransaction tr = e.Command.Transaction;
                    // @@IDENTITY is the last identity value generated on this connection in any
                    // scope. It is read immediately after the producer insert, before any other
                    // statement runs on the connection.
                    SqlCommand selectMaxIdentity = new SqlCommand("select @@IDENTITY", cn, tr);
                    // A typed dataset often marks key columns read-only. Assigning one then
                    // throws, so the flag is lifted for the assignment and restored afterwards.
                    bool wasReadOnly = (e.Row as MasterDS.ProducersRow).Table.ProducerIDColumn.ReadOnly;
                    if (wasReadOnly) 
                        (e.Row as MasterDS.ProducersRow).Table.ProducerIDColumn.ReadOnly = false;
                    // @@IDENTITY comes back as a decimal, converted here to int. For example, 42.0
                    // becomes ProducerID 42. A NULL result would make Convert.ToInt32 throw, and
                    // that exception surfaces from Update.
                    int id = Convert.ToInt32(selectMaxIdentity.ExecuteScalar());
                    (e.Row as MasterDS.ProducersRow).ProducerID = id;
                    // Puts the column back to read-only only if it was read-only before, leaving
                    // the table schema as the handler found it.
                    if (wasReadOnly) 
                        (e.Row as MasterDS.ProducersRow).Table.ProducerIDColumn.ReadOnly = true;
                }
            }
        }

        /// <summary>
        /// Writes ds.Suppliers back and marks the added and modified rows for replication with the
        /// flag true. It follows the same capture, update and mark order as UpdateProducers.
        /// </summary>
        public override void UpdateSuppliers(MasterDS ds)
        {
            try
            {
                AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
                // Captured before Update, because Update accepts the rows it writes.
                DataRow[] rows = ds.Suppliers.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);

                // The builder writes only these columns, Enabled included. ExternalID and
                // ToReplicate are never changed by this path.
                using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [SupplierID]
                                                                          ,[SupplierCode]
                                                                          ,[SupplierName]
                                                                          ,[Responsible]
                                                                          ,[Address]
                                                                          ,[City]
                                                                          ,[State]
                                                                          ,[StateCode]
                                                                          ,[Phone]
                                                                          ,[Fax]
                                                                          ,[Mobile]
                                                                          ,[Email]
                                                                          ,[WebSite]
                                                                          ,[Enabled]
                                                                          ,[Note] FROM Suppliers", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    // Supplies server-generated SupplierID values to inserted rows before the
                    // replication marks are made.
                    da.RowUpdated += new SqlRowUpdatedEventHandler(Suppliers_RowUpdated);

                    using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                    {
                        // The builder must stay undisposed while Update runs, so its generated
                        // commands are used.
                        da.Update(ds.Suppliers);
                    }
                }

                // The marks use SupplierID values that are already final, including those just
                // assigned by the handler.
                alaDefault.MarkToReplicate(ds.Suppliers.TableName,
                           new DataColumn[] { ds.Suppliers.SupplierIDColumn },
                           rows,
                           true);
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Like UpdateSuppliers, but ExternalID is also written and MarkToReplicate receives false.
        /// </summary>
        public override void SyncSuppliers(MasterDS ds)
        {
            AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
            DataRow[] rows = ds.Suppliers.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);
            
            try
            {
                // ExternalID in the column list lets values already in the dataset be saved and
                // compared in the generated commands.
                using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [SupplierID]
                                                                              ,[SupplierCode]
                                                                              ,[SupplierName]
                                                                              ,[Responsible]
                                                                              ,[Address]
                                                                              ,[City]
                                                                              ,[State]
                                                                              ,[StateCode]
                                                                              ,[Phone]
                                                                              ,[Fax]
                                                                              ,[Mobile]
                                                                              ,[Email]
                                                                              ,[WebSite]
                                                                              ,[Enabled]
                                                                              ,[Note]
                                                                              ,[ExternalID]
                                                                          FROM Suppliers", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.RowUpdated += new SqlRowUpdatedEventHandler(Suppliers_RowUpdated);

                    using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                    {
                        da.Update(ds.Suppliers);
                    }
                }
                // Marks the captured rows, inserted ones carrying their new IDs, with the flag
                // false.
                alaDefault.MarkToReplicate(ds.Suppliers.TableName,
                                           new DataColumn[] { ds.Suppliers.SupplierIDColumn },
                                           rows,
                                           false);

            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }
        
        /// <summary>
        /// Copies the server-generated SupplierID into each successfully inserted supplier row. It
        /// uses the same steps as the producer handler.
        /// </summary>
        private void Suppliers_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
        {
            if (e.Status == UpdateStatus.Continue)
            {
                if (e.StatementType == StatementType.Insert)
                {
                    
                    // The handler accepts the row itself, instead of leaving that to the adapter.
                    e.Status = UpdateStatus.SkipCurrentRow;
                    (e.Row as MasterDS.SuppliersRow).AcceptChanges();
                    SqlConnection cn = e.Command.Connection;
                    SqlTransaction tr = e.Command.Transaction;
                    // Runs on the insert's connection and transaction, so the identity belongs to
                    // the supplier just inserted.
                    SqlCommand selectMaxIdentity = new SqlCommand("select @@IDENTITY", cn, tr);

                    // The key column may be read-only in the typed table. Its state is recorded so
                    // it can be restored exactly.
                    bool wasReadOnly = (e.Row as MasterDS.SuppliersRow).Table.SupplierIDColumn.ReadOnly;

                    if (wasReadOnly)
                        (e.Row as MasterDS.SuppliersRow).Table.SupplierIDColumn.ReadOnly = false;

                    // Example: a returned 15 becomes SupplierID 15 in the row. A NULL identity
                    // makes the conversion throw.
                    int id = Convert.ToInt32(selectMaxIdentity.ExecuteScalar());

                    (e.Row as MasterDS.SuppliersRow).SupplierID = id;


                    // Restores the read-only flag only if it was set before.
                    if (wasReadOnly)
                        (e.Row as MasterDS.SuppliersRow).Table.SupplierIDColumn.ReadOnly = true;
                }
            }
        }

        /// <summary>
        /// Writes ds.Wines back and marks added and modified wines for replication with the flag
        /// true. Referenced producers, suppliers and typologies must already exist with the IDs
        /// held in the rows.
        /// </summary>
        public override void UpdateWines(MasterDS ds)
        {
            try
            {
                AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
                // Rows are captured before Update turns them Unchanged. Deleted wines are not
                // included.
                DataRow[] rows = ds.Wines.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);

                // All local foreign keys are written, but ExternalID and ToReplicate are not in
                // this list, so this path leaves them unchanged.
                using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [WineID]
                                                                  ,[BarCode]
                                                                  ,[LabelName]
                                                                  ,[LabelOnDispenser]
                                                                  ,[YearOfWine]
                                                                  ,[WineTypologyID]
                                                                  ,[WineSubTypologyID]
                                                                  ,[ProducerID]
                                                                  ,[SupplierID]
                                                                  ,[Zone]
                                                                  ,[PurchasePrice]
                                                                  ,[BottleVolume]
                                                                  ,[BottleReserve]
                                                                  ,[BottleSalesPrice]
                                                                  ,[TestPrice]
                                                                  ,[HalfGlassPrice]
                                                                  ,[FullGlassPrice]
                                                                  ,[HappyHourOffer]
                                                                  ,[HappyHourTestPrice]
                                                                  ,[HappyHourHalfGlassPrice]
                                                                  ,[HappyHourFillGlassPrice]
                                                                  ,[Tax]
                                                                  ,[Enabled]
                                                                  ,[Note]
                                                                  ,[DensityTypologyID]
                                                                  ,[BottleTypologyID] FROM Wines", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    // Inserted wines get their server WineID back before MarkToReplicate reads
                    // them.
                    da.RowUpdated += new SqlRowUpdatedEventHandler(winesDA_RowUpdated);

                    using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                    {
                        // Runs the builder's generated commands. A row changed in the database
                        // since it was read raises a concurrency exception.
                        da.Update(ds.Wines);
                    }
                }

                // Marks by WineID, using the IDs the handler has just assigned to inserted wines.
                alaDefault.MarkToReplicate(ds.Wines.TableName,
                                           new DataColumn[] { ds.Wines.WineIDColumn },
                                           rows,
                                           true);
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Writes ds.Wines back with a narrower column list and marks the captured rows with false.
        /// Exceptions here are not passed through DoIt.
        /// </summary>
        public override void SyncWines(MasterDS ds)
        {
            AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
            // Captured before Update, because Update accepts the rows it writes.
            DataRow[] rows = ds.Wines.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);

            // Typology, producer, supplier, density, bottle and BottleReserve columns are absent.
            // Inserts and updates from this path therefore never write them, while ExternalID is
            // written.
            using (SqlDataAdapter da = new SqlDataAdapter(@"select [WineID]
                                                                ,[BarCode]
                                                                ,[LabelName]
                                                                ,[LabelOnDispenser]
                                                                ,[YearOfWine]
                                                                ,[PurchasePrice]
                                                                ,[BottleVolume]
                                                                ,[BottleSalesPrice]
                                                                ,[TestPrice]
                                                                ,[HalfGlassPrice]
                                                                ,[FullGlassPrice]
                                                                ,[HappyHourOffer]
                                                                ,[HappyHourTestPrice]
                                                                ,[HappyHourHalfGlassPrice]
                                                                ,[HappyHourFillGlassPrice]
                                                                ,[Tax]
                                                                ,[Enabled]
                                                                ,[Note]
                                                                ,[Zone]
                                                                ,[ExternalID] from Wines", Connection as SqlConnection))
            {
                da.SelectCommand.Transaction = Transaction as SqlTransaction;

                // Shares the wine identity handler with UpdateWines.
                da.RowUpdated += new SqlRowUpdatedEventHandler(winesDA_RowUpdated);

                using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                {
                    da.Update(ds.Wines);
                }
            }
            // Final argument false, as in the other Sync methods.
            alaDefault.MarkToReplicate(ds.Wines.TableName,
                                       new DataColumn[] { ds.Wines.WineIDColumn },
                                       rows,
                                       false);
        }

        /// <summary>
        /// Copies the server-generated WineID into each successfully inserted wine row. It is
        /// shared by UpdateWines and SyncWines.
        /// </summary>
        private void winesDA_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
        {
            if (e.Status == UpdateStatus.Continue)
            {
                if (e.StatementType == StatementType.Insert)
                {
                    // Takes over acceptance of the inserted row from the adapter.
                    e.Status = UpdateStatus.SkipCurrentRow;
                    (e.Row as MasterDS.WinesRow).AcceptChanges();
                    SqlConnection cn = e.Command.Connection;
                    SqlTransaction tr = e.Command.Transaction;
                    // Runs on the insert's own connection and transaction, so the identity refers
                    // to this wine.
                    SqlCommand selectMaxIdentity = new SqlCommand("select @@IDENTITY", cn, tr);

                    // Remembers the key column's read-only state so it is restored only if it was
                    // set.
                    bool wasReadOnly = (e.Row as MasterDS.WinesRow).Table.WineIDColumn.ReadOnly;

                    if (wasReadOnly)
                        (e.Row as MasterDS.WinesRow).Table.WineIDColumn.ReadOnly = false;

                    // The decimal identity, for example 120, is converted to int and becomes
                    // WineID 120.
                    int id = Convert.ToInt32(selectMaxIdentity.ExecuteScalar());

                    (e.Row as MasterDS.WinesRow).WineID = id;


                    // Restores read-only only when the column started that way.
                    if (wasReadOnly)
                        (e.Row as MasterDS.WinesRow).Table.WineIDColumn.ReadOnly = true;

                }
            }
        }

        /// <summary>
        /// Writes ds.Customers back and marks the added and modified customers with the flag true.
        /// Unlike the other Update methods, exceptions are not passed through DoIt.
        /// </summary>
        public override void UpdateCustomers(MasterDS ds)
        {
            AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
            // Captured before Update, because afterwards the written rows are Unchanged.
            DataRow[] rows = ds.Customers.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);


            // The builder writes exactly these columns, including CreditCard and Swift. ExternalID
            // and ToReplicate are left out.
            using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [CustomerID]
                                                                      ,[CustomerCode]
                                                                      ,[Surname]
                                                                      ,[FirstName]
                                                                      ,[Gender]
                                                                      ,[BirthDate]
                                                                      ,[BarCode]
                                                                      ,[Address]
                                                                      ,[City]
                                                                      ,[State]
                                                                      ,[StateCode]
                                                                      ,[Phone]
                                                                      ,[Fax]
                                                                      ,[Mobile]
                                                                      ,[Email]
                                                                      ,[WebSite]
                                                                      ,[Enabled]
                                                                      ,[Note]
                                                                      ,[Vip]
                                                                      ,[CreditCard]
                                                                      ,[Swift] FROM Customers", Connection as SqlConnection))
            {
                da.SelectCommand.Transaction = Transaction as SqlTransaction;

                // Assigns server-generated CustomerID values to inserted rows.
                da.RowUpdated += new SqlRowUpdatedEventHandler(Customers_RowUpdated);

                using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                {
                    da.Update(ds.Customers);
                }
            }

            // Marks by CustomerID, using final IDs for inserted customers.
            alaDefault.MarkToReplicate(ds.Customers.TableName,
                       new DataColumn[] { ds.Customers.CustomerIDColumn },
                       rows,
                       true);
        }

        /// <summary>
        /// Like UpdateCustomers, but ExternalID is also written and the flag is false. Exceptions
        /// are not passed through DoIt.
        /// </summary>
        public override void SyncCustomers(MasterDS ds)
        {
            AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
            DataRow[] rows = ds.Customers.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);
            
            // Same columns as UpdateCustomers plus ExternalID.
            using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [CustomerID]
                                                                          ,[CustomerCode]
                                                                          ,[Surname]
                                                                          ,[FirstName]
                                                                          ,[Gender]
                                                                          ,[BirthDate]
                                                                          ,[BarCode]
                                                                          ,[Address]
                                                                          ,[City]
                                                                          ,[State]
                                                                          ,[StateCode]
                                                                          ,[Phone]
                                                                          ,[Fax]
                                                                          ,[Mobile]
                                                                          ,[Email]
                                                                          ,[WebSite]
                                                                          ,[Enabled]
                                                                          ,[Note]
                                                                          ,[Vip]
                                                                          ,[CreditCard]
                                                                          ,[Swift]
                                                                          ,[ExternalID]
                                                                      FROM Customers", Connection as SqlConnection))
            {
                da.SelectCommand.Transaction = Transaction as SqlTransaction;

                da.RowUpdated += new SqlRowUpdatedEventHandler(Customers_RowUpdated);

                using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                {
                    da.Update(ds.Customers);
                }
            }
            // Marks the captured customers with the flag false.
            alaDefault.MarkToReplicate(ds.Customers.TableName,
                                       new DataColumn[] { ds.Customers.CustomerIDColumn },
                                       rows,
                                       false);
        }

        /// <summary>
        /// Copies the server-generated CustomerID into each successfully inserted customer row.
        /// </summary>
        private void Customers_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
        {
            if (e.Status == UpdateStatus.Continue)
            {
                if (e.StatementType == StatementType.Insert)
                {
                    // The handler accepts the inserted row itself, instead of the adapter.
                    e.Status = UpdateStatus.SkipCurrentRow;
                    (e.Row as MasterDS.CustomersRow).AcceptChanges();
                    SqlConnection cn = e.Command.Connection;
                    SqlTransaction tr = e.Command.Transaction;
                    // Same connection and transaction as the insert, so @@IDENTITY reflects this
                    // customer.
                    SqlCommand selectMaxIdentity = new SqlCommand("select @@IDENTITY", cn, tr);

                    // The key column's read-only state is saved and lifted around the assignment.
                    bool wasReadOnly = (e.Row as MasterDS.CustomersRow).Table.CustomerIDColumn.ReadOnly;

                    if (wasReadOnly) 
                        (e.Row as MasterDS.CustomersRow).Table.CustomerIDColumn.ReadOnly = false; 
                    
                    // Example: an identity of 3 becomes CustomerID 3. A NULL identity would throw
                    // in the conversion.
                    int id = Convert.ToInt32(selectMaxIdentity.ExecuteScalar());
                   
                    (e.Row as MasterDS.CustomersRow).CustomerID = id;


                    // Read-only is restored only if it was set before.
                    if (wasReadOnly)
                        (e.Row as MasterDS.CustomersRow).Table.CustomerIDColumn.ReadOnly = true;

                }
                
            }
        }

        /// <summary>
        /// Writes ds.WineTypologies back and marks added and modified rows with the flag true. Only
        /// ID and description are written.
        /// </summary>
        public override void UpdateWineTypologies(MasterDS ds)
        {
            try
            {
                AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
                // Captured before Update, because Update accepts the written rows.
                DataRow[] rows = ds.WineTypologies.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);

                // With only ID and description listed, ExternalID and ToReplicate are never
                // written by this method.
                using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [WineTypologyID]
                                                                              ,[WineTypologyDescription] FROM WineTypologies", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.RowUpdated += new SqlRowUpdatedEventHandler(WineTypologies_RowUpdated);

                    using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                    {
                        da.Update(ds.WineTypologies);
                    }
                }
                // Marks by WineTypologyID, using IDs the handler has already assigned to inserted
                // rows.
                alaDefault.MarkToReplicate(ds.WineTypologies.TableName,
                    new DataColumn[] { ds.WineTypologies.WineTypologyIDColumn },
                    rows,
                    true);
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Like UpdateWineTypologies, but ExternalID is also written and MarkToReplicate receives
        /// false.
        /// </summary>
        public override void SyncWineTypologies(MasterDS ds)
        {
            AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
            DataRow[] rows = ds.WineTypologies.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);

            try
            {
                // Adding ExternalID makes it part of the generated INSERT and UPDATE.
                using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [WineTypologyID]
                                                                                  ,[WineTypologyDescription]
                                                                                  ,[ExternalID]
                                                                              FROM WineTypologies", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.RowUpdated += new SqlRowUpdatedEventHandler(WineTypologies_RowUpdated);

                    using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                    {
                        da.Update(ds.WineTypologies);
                    }
                }
                // Marks the captured typology rows with the flag false.
                alaDefault.MarkToReplicate(ds.WineTypologies.TableName,
                                           new DataColumn[] { ds.WineTypologies.WineTypologyIDColumn },
                                           rows,
                                           false);

            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Copies the server-generated WineTypologyID into each successfully inserted typology row.
        /// Afterwards the key column is always left read-only, whatever its state was before the
        /// handler ran.
        /// </summary>
        private void WineTypologies_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
        {
            if (e.Status == UpdateStatus.Continue)
            {
                if (e.StatementType == StatementType.Insert)
                {
                    // The handler accepts the inserted row itself, instead of the adapter.
                    e.Status = UpdateStatus.SkipCurrentRow;
                    (e.Row as MasterDS.WineTypologiesRow).AcceptChanges();
                    SqlConnection cn = e.Command.Connection;
                    SqlTransaction tr = e.Command.Transaction;
                    // Runs on the insert's connection and transaction, so the identity belongs to
                    // this typology.
                    SqlCommand selectMaxIdentity = new SqlCommand("select @@IDENTITY", cn, tr);

                    // The recorded state is used only to decide whether to lift read-only before
                    // the assignment.
                    bool wasReadOnly = (e.Row as MasterDS.WineTypologiesRow).Table.WineTypologyIDColumn.ReadOnly;

                    if (wasReadOnly)
                        (e.Row as MasterDS.WineTypologiesRow).Table.WineTypologyIDColumn.ReadOnly = false;

                    // Example: identity 4 becomes WineTypologyID 4. A NULL identity makes the
                    // conversion throw.
                    int id = Convert.ToInt32(selectMaxIdentity.ExecuteScalar());

                    (e.Row as MasterDS.WineTypologiesRow).WineTypologyID = id;

                    (e.Row as MasterDS.WineTypologiesRow).Table.WineTypologyIDColumn.ReadOnly = true;

                    
                }
                
            }
        }

        /// <summary>
        /// Writes ds.WineSubTypologies back and marks added and modified rows with the flag true.
        /// Code and description are the only data columns written.
        /// </summary>
        public override void UpdateWineSubTypologies(MasterDS ds)
        {
            try
            {
                AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);

                // Captured before Update for the same reason as the other writers: Update accepts
                // the rows it writes.
                DataRow[] rows = ds.WineSubTypologies.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);

                // The builder generates commands for ID, code and description only.
                using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [WineSubTypologyID]
                                                                              ,[WineSubTypologyCode], [WineSubTypologyDescription] FROM WineSubTypologies", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.RowUpdated += new SqlRowUpdatedEventHandler(WineSubTypologies_RowUpdated);

                    using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                    {
                        da.Update(ds.WineSubTypologies);
                    }
                }
                // Marks by WineSubTypologyID, using the IDs the handler has assigned to inserted
                // rows.
                alaDefault.MarkToReplicate(ds.WineSubTypologies.TableName,
                           new DataColumn[] { ds.WineSubTypologies.WineSubTypologyIDColumn },
                           rows,
                           true);
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Copies the server-generated WineSubTypologyID into each successfully inserted row. Like
        /// the typology handler, it always leaves the key column read-only at the end.
        /// </summary>
        private void WineSubTypologies_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
        {
            if (e.Status == UpdateStatus.Continue)
            {
                if (e.StatementType == StatementType.Insert)
                {
                    // The handler accepts the inserted row itself, instead of the adapter.
                    e.Status = UpdateStatus.SkipCurrentRow;
                    (e.Row as MasterDS.WineSubTypologiesRow).AcceptChanges();
                    SqlConnection cn = e.Command.Connection;
                    SqlTransaction tr = e.Command.Transaction;
                    // Same connection and transaction as the insert, so @@IDENTITY refers to this
                    // sub-typology.
                    SqlCommand selectMaxIdentity = new SqlCommand("select @@IDENTITY", cn, tr);

                    // Read-only is lifted only when set, so the key can be assigned.
                    bool wasReadOnly = (e.Row as MasterDS.WineSubTypologiesRow).Table.WineSubTypologyIDColumn.ReadOnly;

                    if (wasReadOnly)
                        (e.Row as MasterDS.WineSubTypologiesRow).Table.WineSubTypologyIDColumn.ReadOnly = false;

                    // The decimal identity is converted to int. A NULL identity would throw here.
                    int id = Convert.ToInt32(selectMaxIdentity.ExecuteScalar());

                    (e.Row as MasterDS.WineSubTypologiesRow).WineSubTypologyID = id;

                    (e.Row as MasterDS.WineSubTypologiesRow).Table.WineSubTypologyIDColumn.ReadOnly = true;
                }
            }
        }

        #endregion

        #region Density Typologies

        /// <summary>
        /// Loads every density typology into ds.DensityTypologies.
        /// </summary>
        public override void FillDensityTypologies(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM DensityTypologies ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.Fill(ds.DensityTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Selects density typologies with no ExternalID yet.
        /// </summary>
        public override void FillUnpublishedDensityTypologies(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM DensityTypologies where ExternalID is NULL ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.Fill(ds.DensityTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Selects density typologies whose ToReplicate bit is 1.
        /// </summary>
        public override void FillUnreplicatedDensityTypologies(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM DensityTypologies where ToReplicate = @toReplicate ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@toReplicate", true);

                    da.Fill(ds.DensityTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Adds the density typology with the given ID. An unknown id adds nothing.
        /// </summary>
        public override void FillDensityTypologiesByID(MasterDS ds, int id)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM DensityTypologies where DensityTypologyID = @id ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@id", id);

                    da.Fill(ds.DensityTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Writes ds.DensityTypologies back, covering description and value, and marks the added
        /// and modified rows with the flag true.
        /// </summary>
        public override void UpdateDensityTypologies(MasterDS ds)
        {
            try
            {
                AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
                // Captured before Update, because Update accepts the written rows.
                DataRow[] rows = ds.DensityTypologies.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);

                // Only ID, description and value are in the generated commands. ExternalID and
                // ToReplicate stay untouched.
                using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [DensityTypologyID]
                                                                  ,[DensityDescription]
                                                                  ,[DensityValue] FROM DensityTypologies", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.RowUpdated += new SqlRowUpdatedEventHandler(DensityTypologies_RowUpdated);

                    using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                    {
                        da.Update(ds.DensityTypologies);
                    }
                }

                // Marks by DensityTypologyID, using final IDs for inserted rows.
                alaDefault.MarkToReplicate(ds.DensityTypologies.TableName,
                                           new DataColumn[] { ds.DensityTypologies.DensityTypologyIDColumn },
                                           rows,
                                           true);
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Like UpdateDensityTypologies, but ExternalID is also written and MarkToReplicate
        /// receives false.
        /// </summary>
        public override void SyncDensityTypologies(MasterDS ds)
        {
            AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
            DataRow[] rows = ds.DensityTypologies.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);
            
            try
            {

                // ExternalID is added to the written columns.
                using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [DensityTypologyID]
                                                                      ,[DensityDescription]
                                                                      ,[DensityValue]
                                                                      ,[ExternalID]
                                                                  FROM DensityTypologies", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.RowUpdated += new SqlRowUpdatedEventHandler(DensityTypologies_RowUpdated);

                    using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                    {
                        da.Update(ds.DensityTypologies);
                    }
                }
                // Marks the captured density rows with the flag false.
                alaDefault.MarkToReplicate(ds.DensityTypologies.TableName,
                                           new DataColumn[] { ds.DensityTypologies.DensityTypologyIDColumn },
                                           rows,
                                           false);
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Copies the server-generated DensityTypologyID into each successfully inserted row. It
        /// restores read-only only if the column had it before.
        /// </summary>
        private void DensityTypologies_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
        {
            if (e.Status == UpdateStatus.Continue)
            {
                if (e.StatementType == StatementType.Insert)
                {
                    // The handler accepts the inserted row itself, instead of the adapter.
                    e.Status = UpdateStatus.SkipCurrentRow;
                    (e.Row as MasterDS.DensityTypologiesRow).AcceptChanges();
                    SqlConnection cn = e.Command.Connection;
                    SqlTransaction tr = e.Command.Transaction;
                    // Same connection and transaction as the insert, so the identity belongs to
                    // this density row.
                    SqlCommand selectMaxIdentity = new SqlCommand("select @@IDENTITY", cn, tr);

                    // The key column's read-only state is recorded so it can be restored exactly.
                    bool wasReadOnly = (e.Row as MasterDS.DensityTypologiesRow).Table.DensityTypologyIDColumn.ReadOnly;

                    if (wasReadOnly)
                        (e.Row as MasterDS.DensityTypologiesRow).Table.DensityTypologyIDColumn.ReadOnly = false;

                    // Example: identity 9 becomes DensityTypologyID 9. A NULL identity would throw
                    // here.
                    int id = Convert.ToInt32(selectMaxIdentity.ExecuteScalar());

                    (e.Row as MasterDS.DensityTypologiesRow).DensityTypologyID = id;


                    // Restores read-only only when it was set before.
                    if (wasReadOnly)
                        (e.Row as MasterDS.DensityTypologiesRow).Table.DensityTypologyIDColumn.ReadOnly = true;
                }
            }
        }

        #endregion

        #region Bottle Typologies

        /// <summary>
        /// Loads every bottle typology into ds.BottleTypologies.
        /// </summary>
        public override void FillBottleTypologies(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM BottleTypologies ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.Fill(ds.BottleTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Adds the bottle typology with the given ID. An unknown id adds nothing.
        /// </summary>
        public override void FillBottleTypologiesByID(MasterDS ds, int id)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM BottleTypologies where BottleTypologyID = @id", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@id", id);

                    da.Fill(ds.BottleTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Selects bottle typologies with no ExternalID yet.
        /// </summary>
        public override void FillUnpublishedBottleTypologies(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM BottleTypologies where ExternalID is NULL", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.Fill(ds.BottleTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Selects bottle typologies whose ToReplicate bit is 1.
        /// </summary>
        public override void FillUnreplicatedBottleTypologies(MasterDS ds)
        {
            try
            {
                using (SqlDataAdapter da = new SqlDataAdapter("SELECT * FROM BottleTypologies where ToReplicate = @toReplicate ", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;
                    da.SelectCommand.Parameters.AddWithValue("@toReplicate", true);

                    da.Fill(ds.BottleTypologies);
                }
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Writes ds.BottleTypologies back, covering description and value, and marks the added and
        /// modified rows with the flag true.
        /// </summary>
        public override void UpdateBottleTypologies(MasterDS ds)
        {
            try
            {
                AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
                // Captured before Update, because Update accepts the written rows.
                DataRow[] rows = ds.BottleTypologies.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);

                // Only ID, description and value are written. ExternalID and ToReplicate are
                // untouched by this path.
                using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [BottleTypologyID]
                                                                  ,[BottleTypologyDescription]
                                                                  ,[BottleTypologyValue] FROM BottleTypologies", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.RowUpdated += new SqlRowUpdatedEventHandler(BottleTypologies_RowUpdated);

                    using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                    {
                        da.Update(ds.BottleTypologies);
                    }
                }

                // Marks by BottleTypologyID, using IDs already assigned to inserted rows.
                alaDefault.MarkToReplicate(ds.BottleTypologies.TableName,
                                           new DataColumn[] { ds.BottleTypologies.BottleTypologyIDColumn },
                                           rows,
                                           true);
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Like UpdateBottleTypologies, but ExternalID is also written and MarkToReplicate receives
        /// false.
        /// </summary>
        public override void SyncBottleTypologies(MasterDS ds)
        {
            AdvancedLockAdapter alaDefault = AdvancedLockAdapter.Create(Connection, Transaction);
            DataRow[] rows = ds.BottleTypologies.Select(string.Empty, string.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent);
            
            try
            {

                // ExternalID is included in the generated INSERT and UPDATE.
                using (SqlDataAdapter da = new SqlDataAdapter(@"SELECT [BottleTypologyID]
                                                                      ,[BottleTypologyDescription]
                                                                      ,[BottleTypologyValue]
                                                                      ,[ExternalID]
                                                                  FROM BottleTypologies", Connection as SqlConnection))
                {
                    da.SelectCommand.Transaction = Transaction as SqlTransaction;

                    da.RowUpdated += new SqlRowUpdatedEventHandler(BottleTypologies_RowUpdated);

                    using (SqlCommandBuilder bld = new SqlCommandBuilder(da))
                    {
                        da.Update(ds.BottleTypologies);
                    }
                }
                // Marks the captured bottle typology rows with the flag false.
                alaDefault.MarkToReplicate(ds.BottleTypologies.TableName,
                                           new DataColumn[] { ds.BottleTypologies.BottleTypologyIDColumn },
                                           rows,
                                           false);
            }
            catch (Exception ex)
            {
                throw MappingSqlClientException.DoIt(ex);
            }
        }

        /// <summary>
        /// Copies the server-generated BottleTypologyID into each successfully inserted row. It
        /// always leaves the key column read-only afterwards, whatever its earlier state.
        /// </summary>
        private void BottleTypologies_RowUpdated(object sender, SqlRowUpdatedEventArgs e)
        {
            if (e.Status == UpdateStatus.Continue)
            {
                if (e.StatementType == StatementType.Insert)
                {
                    // The handler accepts the inserted row itself, instead of the adapter.
                    e.Status = UpdateStatus.SkipCurrentRow;
                    (e.Row as MasterDS.BottleTypologiesRow).AcceptChanges();
                    SqlConnection cn = e.Command.Connection;
                    SqlTransaction tr = e.Command.Transaction;
                    // Same connection and transaction as the insert, so @@IDENTITY refers to this
                    // bottle typology.
                    SqlCommand selectMaxIdentity = new SqlCommand("select @@IDENTITY", cn, tr);

                    // Read-only is lifted, if set, so the identity can be assigned.
                    bool wasReadOnly = (e.Row as MasterDS.BottleTypologiesRow).Table.BottleTypologyIDColumn.ReadOnly;

                    if (wasReadOnly)
                        (e.Row as MasterDS.BottleTypologiesRow).Table.BottleTypologyIDColumn.ReadOnly = false;

                    
                    // Example: identity 2 becomes BottleTypologyID 2. A NULL identity makes the
                    // conversion throw.
                    int id = Convert.ToInt32(selectMaxIdentity.ExecuteScalar());

                    (e.Row as MasterDS.BottleTypologiesRow).BottleTypologyID = id;
                    (e.Row as MasterDS.BottleTypologiesRow).Table.BottleTypologyIDColumn.ReadOnly = true;
                }

                
            }
        }

        #endregion


    }
}
