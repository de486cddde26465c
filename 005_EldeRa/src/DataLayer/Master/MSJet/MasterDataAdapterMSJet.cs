/*
 * Reads and writes the master tables of a Jet database (producers, suppliers, wines, customers,
 * and the wine, wine subtypology, density and bottle typologies) through OleDb into the typed
 * MasterDS. Each Fill method builds a select, sometimes with positional ? parameters, and lets an
 * OleDbDataAdapter load the result into the matching MasterDS table. Each Update and Sync method
 * first captures the added and modified rows. It then writes the table through an adapter whose
 * commands an OleDbCommandBuilder derives from an empty select, and lets a per-table RowUpdated
 * handler copy each new autonumber key back from @@IDENTITY. Finally it passes the captured rows
 * to AdvancedLockAdapter.MarkToReplicate, with true from Update and false from Sync. All commands,
 * including the identity lookups, run on the connection and transaction held by the base class.
 */
using System;
using System.Data;
using System.Data.OleDb;

using EldeRa.DataLayer.AdvancedLock;

using PelraLin.Kernel.BE;

namespace EldeRa.DataLayer.Master.MSJet
{
    /// <summary>
    /// Jet (Access) implementation of MasterDataAdapter. Every query runs on the inherited
    /// Connection and Transaction. Every Fill method adds
    /// its rows to the matching MasterDS table without clearing it first, so calling two Fill
    /// methods on the same table accumulates rows.
    /// </summary>
    class MasterDataAdapterMSJet: MasterDataAdapter
    {

        /// <summary>
        /// Hands both objects to the base class, which exposes them as Connection and Transaction.
        /// Every adapter below casts them with as. A connection that is not an OleDbConnection
        /// therefore becomes null for the queries, and a transaction that is not an
        /// OleDbTransaction leaves the commands outside any transaction.
        /// </summary>
        public MasterDataAdapterMSJet( IDbConnection connection, IDbTransaction transaction )
            : base( connection, transaction )
        {
        }

        #region Producer

        /// <summary>
        /// Metodo per il recupero di tutti i produttori
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillAllProducers( MasterDS ds )
        {
            // The whole query sits inside the try, so a failure while Fill opens the connection,
            // runs the select or loads rows is passed to MappingMSJetException.DoIt. The exception
            // that call returns is what the caller receives, in place of the original one.
            try
            {
                // Query DB
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Producers ", Connection as OleDbConnection ) )
                {
                    // OleDb refuses to execute a command whose Transaction is unset while its
                    // connection has a pending local transaction. Each select is therefore
                    // enlisted in the shared one; a null Transaction simply runs the command
                    // outside any transaction.
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // Fill opens the connection if it finds it closed and closes it again
                    // afterwards, otherwise it leaves it open. If ds.Producers has a primary key,
                    // an incoming row with an existing key refreshes that row instead of adding a
                    // second one.
                    adapter.Fill( ds.Producers );
                }
            }
            catch( Exception ex )
            {
                // DoIt's return value is thrown, so DoIt must return an exception object rather
                // than throw one itself for this line to be reached with a result.
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero dei Produttori di vino con filtri
        /// </summary>
        /// <param name="ds">Dati</param>
        /// <param name="code">Codice</param>
        /// <param name="name">Nome</param>
        /// <param name="responsible">Resposabile</param>
        /// <param name="address">Indirizzo</param>
        /// <param name="city">Città</param>
        /// <param name="state">Stato</param>
        /// <param name="stateCode">Sigla Stato</param>
        public override void FillProducers( MasterDS ds, string code, string name, string responsible, string address, string city, string state, string stateCode )
        {
            try
            {
                // WHERE 1=1 is always true, which lets every optional filter below be appended as
                // " AND ..." without checking whether it is the first one. With all filters unset,
                // the query returns every producer, just as FillAllProducers does.
                String sql = "SELECT * FROM Producers " +
                            "WHERE 1=1";

                // A filter counts as unset when its argument is null or empty, so String.Empty
                // cannot be used to look for producers whose column is empty.
                if( !String.IsNullOrEmpty( code ) )
                {
                    // LIKE compares the column with the parameter value exactly as passed. No
                    // wildcard is added here, so a caller wanting a partial match must put the
                    // wildcards into the value itself; a value without any behaves like an
                    // equality test.
                    sql += " AND ProducerCode LIKE ?";
                }

                if( !String.IsNullOrEmpty( name ) )
                {
                    sql += " AND ProducerName LIKE ?";
                }

                if( !String.IsNullOrEmpty( responsible ) )
                {
                    sql += " AND Responsible LIKE ?";
                }

                if( !String.IsNullOrEmpty( address ) )
                {
                    sql += " AND Address LIKE ?";
                }

                if( !String.IsNullOrEmpty( city ) )
                {
                    sql += " AND City LIKE ?";
                }

                if( !String.IsNullOrEmpty( state ) )
                {
                    sql += " AND State LIKE ?";
                }

                if( !String.IsNullOrEmpty( stateCode ) )
                {
                    sql += " AND StateCode LIKE ?";
                }

                // The SQL text is complete before the adapter is built. Parameters are added
                // afterwards, and only their order ties each value to its ? marker.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( sql, Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // OleDb binds ? markers by position and ignores parameter names, which is why
                    // every name is String.Empty. Each check here must mirror the one that
                    // appended the matching condition, in the same order, or values bind to the
                    // wrong columns. Example: with only name and city set, the SQL ends "AND
                    // ProducerName LIKE ? AND City LIKE ?" and the collection holds name, then
                    // city.
                    if( !String.IsNullOrEmpty( code ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, code );
                    }

                    if( !String.IsNullOrEmpty( name ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, name );
                    }

                    if( !String.IsNullOrEmpty( responsible ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, responsible );
                    }

                    if( !String.IsNullOrEmpty( address ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, address );
                    }

                    if( !String.IsNullOrEmpty( city ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, city );
                    }

                    if( !String.IsNullOrEmpty( state ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, state );
                    }

                    if( !String.IsNullOrEmpty( stateCode ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, stateCode );
                    }

                    // When nothing matches, no rows are appended and no error is raised, so the
                    // caller learns of an empty result only by inspecting ds.Producers.
                    adapter.Fill( ds.Producers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di un Produttore di vino in base all'id
        /// </summary>
        /// <param name="ds">Dati</param>
        /// <param name="id">Id del produttore</param>
        public override void FillProducersByID( MasterDS ds, int id )
        {
            try
            {
                // The filter is on the key column, so at most one row is expected. An id with no
                // producer leaves ds.Producers unchanged.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Producers where ProducerID = ?", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // AddWithValue infers the OleDb type from the boxed int, so the marker is
                    // bound as an integer.
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, id );
                    adapter.Fill( ds.Producers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutti i produttori non pubblicati sul Cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnpublishedProducers( MasterDS ds )
        {
            // A producer counts as unpublished when its ExternalID is NULL. The test uses IS NULL
            // because an = comparison with NULL is never true in SQL.
            try
            {
                // Query DB
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Producers where ExternalID is NULL ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.Producers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutti i produttori non sincronizzati con il Cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnreplicatedProducers( MasterDS ds )
        {
            try
            {
                // Query DB
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Producers where ToReplicate = ? ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // true is bound as a parameter instead of being written into the SQL, so the
                    // provider converts it to the column's boolean form. Only rows whose
                    // ToReplicate is true are added.
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, true );
                    adapter.Fill( ds.Producers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        #endregion Producer

        #region Supplier

        /// <summary>
        /// Metodo per il recupero di tutti i magazzini
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillAllSuppliers( MasterDS ds )
        {
            // Loads the whole Suppliers table. As with every Fill here, rows already in
            // ds.Suppliers stay, and rows with a key already present are refreshed when the table
            // has a primary key.
            try
            {
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Suppliers ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // An empty Suppliers table adds nothing and raises no error.
                    adapter.Fill( ds.Suppliers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero dei magazzini con filtri
        /// </summary>
        /// <param name="ds">Dati</param>
        /// <param name="code">Codice</param>
        /// <param name="name">Nome</param>
        /// <param name="responsible">Responsabile</param>
        /// <param name="address">Indirizzo</param>
        /// <param name="city">Città</param>
        /// <param name="state">Stato</param>
        /// <param name="stateCode">Sigla dello stato</param>
        public override void FillSuppliers( MasterDS ds, string code, string name, string responsible, string address, string city, string state, string stateCode )
        {
            try
            {
                // The same 1=1 base as FillProducers, so with no filters set this query returns
                // every supplier.
                String sql = "SELECT * FROM Suppliers " +
                            "WHERE 1=1";

                // Null and empty count as unset for every string filter here, exactly as in
                // FillProducers.
                if( !String.IsNullOrEmpty( code ) )
                {
                    // The code is matched with LIKE using the value as given, so wildcards must
                    // come from the caller; without any, only an identical code matches.
                    sql += " AND SupplierCode LIKE ?";
                }

                if( !String.IsNullOrEmpty( name ) )
                {
                    sql += " AND SupplierName LIKE ?";
                }

                if( !String.IsNullOrEmpty( responsible ) )
                {
                    sql += " AND Responsible LIKE ?";
                }

                if( !String.IsNullOrEmpty( address ) )
                {
                    sql += " AND Address LIKE ?";
                }

                if( !String.IsNullOrEmpty( city ) )
                {
                    sql += " AND City LIKE ?";
                }

                if( !String.IsNullOrEmpty( state ) )
                {
                    sql += " AND State LIKE ?";
                }

                if( !String.IsNullOrEmpty( stateCode ) )
                {
                    sql += " AND StateCode LIKE ?";
                }

                // As in FillProducers, this adapter runs within the current transaction.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( sql, Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // The checks repeat the ones that built the SQL, in the same order, because
                    // the ? markers are positional. Example: code and stateCode set gives two
                    // markers, bound to code and then stateCode.
                    if( !String.IsNullOrEmpty( code ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, code );
                    }

                    if( !String.IsNullOrEmpty( name ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, name );
                    }

                    if( !String.IsNullOrEmpty( responsible ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, responsible );
                    }

                    if( !String.IsNullOrEmpty( address ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, address );
                    }

                    if( !String.IsNullOrEmpty( city ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, city );
                    }

                    if( !String.IsNullOrEmpty( state ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, state );
                    }

                    if( !String.IsNullOrEmpty( stateCode ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, stateCode );
                    }

                    // The supplier search appends to ds.Suppliers, so rows from a previous search
                    // stay unless the caller clears the table first.
                    adapter.Fill( ds.Suppliers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di un magazzino in base al suo id
        /// </summary>
        /// <param name="ds">Dati</param>
        /// <param name="id">Id del magazzino</param>
        public override void FillSuppliersByID( MasterDS ds, int id )
        {
            try
            {
                // Filters on the key column, so at most one supplier is added; an unknown id adds
                // none.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Suppliers where SupplierID = ?", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, id );
                    adapter.Fill( ds.Suppliers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }
        /// <summary>
        /// Metodo per il recupero di tutti i magazzini non pubblicati sul Cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnpublishedSuppliers( MasterDS ds )
        {
            // Suppliers without an ExternalID are the unpublished ones. The select takes every
            // column, so the rows match what FillAllSuppliers produces.
            try
            {
                // Query DB
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Suppliers where ExternalID is NULL ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.Suppliers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutti i magazzini non sincronizzati col Cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnreplicatedSuppliers( MasterDS ds )
        {
            try
            {
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Suppliers where ToReplicate = ? ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // The only marker is the ToReplicate comparison, so a single boolean parameter
                    // set to true is enough.
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, true );
                    adapter.Fill( ds.Suppliers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        #endregion Supplier

        #region Wine

        /// <summary>
        /// Loads into ds.Wines the wines whose typology description matches 'oil'. The select lists
        /// Wines columns only, each prefixed with the table name because WineTypologies has its own
        /// WineTypologyID. The joined table therefore filters the rows but adds no columns to
        /// ds.Wines.
        /// </summary>
        public override void FillAllOils( MasterDS ds )
        {
            try
            {
                // The literal 'oil' carries no wildcard, so only a description equal to that text
                // matches, not one that merely contains it.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(@"SELECT Wines.[WineID]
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
                                    where (WineTypologies.WineTypologyDescription LIKE 'oil')", Connection as OleDbConnection ) )
                {
                    // The query has no parameters, so only the transaction needs to be attached
                    // before Fill.
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.Wines );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Runs the same select as FillAllOils with the test negated. A wine whose WineTypologyID
        /// has no row in WineTypologies gets a NULL description from the left join, and NOT(NULL
        /// LIKE 'oil') is not true. Such a wine is therefore left out here as well as from
        /// FillAllOils, and only FillAllWines returns it.
        /// </summary>
        public override void FillAllWinesExceptOils( MasterDS ds )
        {
            try
            {
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(@"SELECT Wines.[WineID]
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
                                    where not(WineTypologies.WineTypologyDescription LIKE 'oil')", Connection as OleDbConnection ) )
                {
                    // The rows go into the same ds.Wines table as FillAllOils. Calling both
                    // methods on one MasterDS therefore accumulates oils and other wines together.
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.Wines );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutti i vini 
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillAllWines( MasterDS ds )
        {
            // Loads every wine whatever its typology, including wines whose typology row is
            // missing, which neither of the two filtered methods above returns.
            try
            {
                // SELECT * returns every Wines column. Any column that ds.Wines lacks is added to
                // it, because the adapter's default MissingSchemaAction is Add.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Wines ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.Wines );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Searches wines by any combination of label, barcode, producer name, supplier name,
        /// vintage and bottle volume, joining Producers or Suppliers only when their name filter is
        /// used. Strings count as unset when null or empty, and the two numbers when zero, so a
        /// vintage or volume of 0 cannot be searched for. The query is kept in three parts, the
        /// select list, the FROM clause and the WHERE clause, so joins and conditions can grow
        /// separately before they are joined.
        /// </summary>
        public override void FillWines( MasterDS ds, string labelName, string barcode, string producer,
            string supplier, short yearOfWine, int bottleVolume )
        {
            try
            {
                // Selecting Wines.* keeps the columns of any joined table out of the result, so
                // only wine columns reach ds.Wines.
                String sql_table = "SELECT Wines.*";
                String sql_join = " FROM Wines";
                String sql_condition = " WHERE 1=1";
                // The label and barcode conditions need no join because both columns belong to
                // Wines.
                if( !String.IsNullOrEmpty( labelName ) )
                {
                    sql_condition += " AND Wines.LabelName LIKE ?";
                }

                if( !String.IsNullOrEmpty( barcode ) )
                {
                    sql_condition += " AND Wines.BarCode LIKE ?";
                }

                // The producer filter needs the name stored in Producers, so the join is added
                // together with its condition. Because the join is INNER, wines without a matching
                // producer row drop out whenever this filter is set.
                if( !String.IsNullOrEmpty( producer ) )
                {
                    sql_join += " INNER JOIN Producers ON Wines.ProducerID = Producers.ProducerID";
                    sql_condition += " AND Producers.ProducerName LIKE ?";
                }

                // Same rule for suppliers. When both filters are set, the Producers join is
                // wrapped in parentheses, as Jet requires for chained INNER JOINs.
                if( !String.IsNullOrEmpty( supplier ) )
                {
                    if( !String.IsNullOrEmpty( producer ) )
                    {
                        // Replaces the clause instead of wrapping the existing string. The text
                        // must therefore stay identical to the producer join appended above, since
                        // that earlier text is discarded.
                        sql_join = " FROM (Wines INNER JOIN Producers ON Wines.ProducerID = Producers.ProducerID)";
                    }
                    // Example: with producer and supplier set, the clause reads " FROM (Wines
                    // INNER JOIN Producers ON ...) INNER JOIN Suppliers ON ..."; with only
                    // supplier set, it reads " FROM Wines INNER JOIN Suppliers ON ...".
                    sql_join += " INNER JOIN Suppliers ON Wines.SupplierID = Suppliers.SupplierID";
                    sql_condition += " AND Suppliers.SupplierName LIKE ?";
                }

                // A vintage of zero means no vintage filter. Any other value, negative ones
                // included, is matched exactly with = rather than LIKE.
                if( yearOfWine != 0 )
                {
                    sql_condition += " AND Wines.YearOfWine = ?";
                }

                // The bottle volume is likewise ignored when zero and otherwise compared for
                // equality.
                if( bottleVolume != 0 )
                {
                    sql_condition += " AND Wines.BottleVolume = ?";
                }

                // Example: labelName set and yearOfWine 2015 gives "SELECT Wines.* FROM Wines
                // WHERE 1=1 AND Wines.LabelName LIKE ? AND Wines.YearOfWine = ?", with two
                // parameters to bind.
                String sql = sql_table + sql_join + sql_condition;
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( sql, Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // Parameters follow the order of the conditions: label, barcode, producer,
                    // supplier, vintage, volume. The producer and supplier values bind to the name
                    // conditions, not to the joins, which contain no markers.
                    if( !String.IsNullOrEmpty( labelName ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, labelName );
                    }

                    if( !String.IsNullOrEmpty( barcode ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, barcode );
                    }

                    if( !String.IsNullOrEmpty( producer ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, producer );
                    }

                    if( !String.IsNullOrEmpty( supplier ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, supplier );
                    }

                    if( yearOfWine != 0 )
                    {
                        // yearOfWine is a short, so AddWithValue binds it as a small integer,
                        // while bottleVolume below is bound as an int.
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, yearOfWine );
                    }

                    if( bottleVolume != 0 )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, bottleVolume );
                    }

                    // Matching wines are appended to ds.Wines; a search with no hits leaves the
                    // table as it was.
                    adapter.Fill( ds.Wines );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutti i vini non pubblicati sul cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnpublishedWines( MasterDS ds )
        {
            // Wines without an ExternalID are the unpublished ones. As in the other Unpublished
            // methods, the test is IS NULL because = NULL never matches.
            try
            {
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Wines where ExternalID is NULL ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.Wines );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutti i vini non sincronizzati col Cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnreplicatedWines( MasterDS ds )
        {
            // Each foreign key column is replaced by the ExternalID of the row it points to,
            // aliased back to the original column name. The rows thus land in ds.Wines with
            // outside identifiers where local keys normally sit, for example a wine's ProducerID
            // column holds its producer's ExternalID. The wine's own WineID stays local, and its
            // own ExternalID comes through unchanged.
            String sql = @"SELECT w.[WineID]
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
	                    w.ToReplicate = ?";
            // A wine qualifies only if ToReplicate is true and its typology, bottle typology,
            // density typology, producer and supplier all have an ExternalID. The inner joins drop
            // wines whose typology rows are missing, and the not-null tests make producer and
            // supplier required despite their left joins. The subtypology stays optional and comes
            // through as NULL when it is absent or unpublished.
            try
            {
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( sql, Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // The single ? marker is the ToReplicate test at the end of the WHERE clause,
                    // so one boolean parameter covers the whole query.
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, true );
                    adapter.Fill( ds.Wines );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        #endregion Wine

        #region Customer

        /// <summary>
        /// Metodo per il recupero di tutti i clienti 
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillAllCustomers( MasterDS ds )
        {
            // Loads the whole Customers table, appending to whatever ds.Customers already holds.
            try
            {
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Customers ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.Customers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutti i clienti in base ai parametri inseriti
        /// </summary>
        /// <param name="ds">Dati</param>
        /// <param name="code">Codice</param>
        /// <param name="surname">Cognome</param>
        /// <param name="firstName">Nome</param>
        /// <param name="address">Indirizzo</param>
        /// <param name="city">Città</param>
        /// <param name="state">Stato</param>
        /// <param name="stateCode">Sigla stato</param>
        /// <param name="email">Email</param>
        public override void FillCustomers( MasterDS ds, string code, string surname, string firstName, string address, string city, string state, string stateCode, string email )
        {
            try
            {
                // The same 1=1 base as the other searches, so with no filters set every customer
                // is returned.
                String sql = "SELECT * FROM Customers " +
                            "WHERE 1=1";

                // Each of the eight optional filters is skipped when its argument is null or
                // empty.
                if( !String.IsNullOrEmpty( code ) )
                {
                    sql += " AND CustomerCode LIKE ?";
                }

                if( !String.IsNullOrEmpty( surname ) )
                {
                    sql += " AND Surname LIKE ?";
                }

                if( !String.IsNullOrEmpty( firstName ) )
                {
                    sql += " AND FirstName LIKE ?";
                }

                if( !String.IsNullOrEmpty( address ) )
                {
                    sql += " AND Address LIKE ?";
                }

                if( !String.IsNullOrEmpty( city ) )
                {
                    sql += " AND City LIKE ?";
                }

                if( !String.IsNullOrEmpty( state ) )
                {
                    sql += " AND State LIKE ?";
                }

                if( !String.IsNullOrEmpty( stateCode ) )
                {
                    // Unlike every other filter here, the state code is compared with =, so a
                    // wildcard in stateCode is taken as a literal character and only an exact code
                    // matches.
                    sql += " AND StateCode = ?";
                }

                if( !String.IsNullOrEmpty( email ) )
                {
                    // The email filter uses LIKE again, so the caller supplies any wildcards.
                    sql += " AND Email LIKE ?";
                }

                using( OleDbDataAdapter adapter = new OleDbDataAdapter( sql, Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // Parameters are added in the order the conditions were appended: code,
                    // surname, first name, address, city, state, state code, email. Skipping one
                    // in either list but not in the other shifts every later value onto the wrong
                    // column.
                    if( !String.IsNullOrEmpty( code ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, code );
                    }

                    if( !String.IsNullOrEmpty( surname ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, surname );
                    }

                    if( !String.IsNullOrEmpty( firstName ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, firstName );
                    }

                    if( !String.IsNullOrEmpty( address ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, address );
                    }

                    if( !String.IsNullOrEmpty( city ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, city );
                    }

                    if( !String.IsNullOrEmpty( state ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, state );
                    }

                    if( !String.IsNullOrEmpty( stateCode ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, stateCode );
                    }

                    if( !String.IsNullOrEmpty( email ) )
                    {
                        adapter.SelectCommand.Parameters.AddWithValue( String.Empty, email );
                    }

                    // The customer search appends its matches to ds.Customers, keeping rows
                    // already loaded.
                    adapter.Fill( ds.Customers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di un cliente in base al suo id
        /// </summary>
        /// <param name="ds">Dati</param>
        /// <param name="id">Id del cliente</param>
        public override void FillCustomersByID( MasterDS ds, int id )
        {
            try
            {
                // Filters on the key column, so at most one customer is added.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Customers WHERE CustomerID = ?", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, id );
                    adapter.Fill( ds.Customers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutti i clienti non pubblicati sul Cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnpublishedCustomers( MasterDS ds )
        {
            // Customers without an ExternalID are the unpublished ones; all of their columns are
            // loaded.
            try
            {
                // Query DB
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Customers where ExternalID is NULL ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.Customers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }


        /// <summary>
        /// Metodo per il recupero di tutti i clienti non sincronizzati col Cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnreplicatedCustomers( MasterDS ds )
        {
            try
            {
                // Returns customers flagged ToReplicate, with the flag bound as a boolean
                // parameter.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Customers where ToReplicate = ? ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, true );
                    adapter.Fill( ds.Customers );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        #endregion Customer

        #region WineTypology

        /// <summary>
        /// Metodo per il recupero dei tipi dal db
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillAllWineTypologies( MasterDS ds )
        {
            try
            {
                // Loads every wine typology. The other methods rely on these rows: FillAllOils
                // matches on WineTypologyDescription, and FillUnreplicatedWines reads their
                // ExternalID.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM WineTypologies ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.WineTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutti i tipi di vino non pubblicate sul Cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnpublishedWineTypologies( MasterDS ds )
        {
            try
            {
                // Query DB
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM WineTypologies where ExternalID is NULL ", Connection as OleDbConnection ) )
                {
                    // Typologies without an ExternalID are the unpublished ones.
                    // FillUnreplicatedWines skips wines pointing at such a typology until it has
                    // one.
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.WineTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutti i tipi di vino non sincronizzati col Cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnreplicatedWineTypologies( MasterDS ds )
        {
            try
            {
                // Returns typologies flagged ToReplicate, with true bound as the only parameter.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM WineTypologies where ToReplicate = ? ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, true );
                    adapter.Fill( ds.WineTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di un tipo di vino in base al suo id
        /// </summary>
        /// <param name="ds">Dati</param>
        /// <param name="id">Id del tipo di vino</param>
        public override void FillWineTypologiesByID( MasterDS ds, int id )
        {
            try
            {
                // Filters on the key column, so at most one typology is added to
                // ds.WineTypologies.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM WineTypologies where WineTypologyID = ?", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, id );
                    adapter.Fill( ds.WineTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        #endregion WineTypologies

        #region WineSubTypology

        /// <summary>
        /// Metodo per il recupero delle sottotipologie di vino dal db
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillAllWineSubTypologies( MasterDS ds )
        {
            try
            {
                // Loads every wine subtypology without filtering.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM WineSubTypologies", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.WineSubTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di una sottotipologia di vino in base al suo id
        /// </summary>
        /// <param name="ds">Dati</param>
        /// <param name="id">Id della sottotipologia</param>
        public override void FillWineSubTypologiesByID( MasterDS ds, int id )
        {
            try
            {
                // Filters on the key column, so at most one subtypology is added.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM WineSubTypologies where WineSubTypologyID = ?", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, id );
                    adapter.Fill( ds.WineSubTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di un vino in base al suo id
        /// </summary>
        /// <param name="ds">Dati</param>
        /// <param name="wineID">identificativo del vino da recuperare</param>
        public override void FillWineByWineID( MasterDS ds, int wineID )
        {
            try
            {
                // Filters on WineID, so at most one wine is appended to ds.Wines.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Wines WHERE WineID = ?", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, wineID );
                    adapter.Fill( ds.Wines );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Looks up wines by barcode with = rather than LIKE, so the value must equal the stored
        /// text. If several wines share a barcode, all of them are added.
        /// </summary>
        public override void FillWineByBarCode( MasterDS ds, string barCode )
        {
            try
            {
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM Wines WHERE BarCode = ?", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, barCode );
                    adapter.Fill( ds.Wines );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }


        /// <summary>
        /// Writes added, modified and deleted rows of ds.Producers back to the Producers table,
        /// then passes the added or modified ones to MarkToReplicate with true. The rows are
        /// captured before the write because Update accepts the changes of each row it saves, after
        /// which they no longer show as Added or Modified. The captured references still point at
        /// the same row objects, which by then carry the keys set by Productors_RowUpdated. Deleted
        /// rows are written but not passed on.
        /// </summary>
        public override void UpdateProducers( MasterDS ds )
        {
            try
            {
                // The lock adapter receives the same connection and transaction as the data
                // adapter below, and it is used only after the whole table has been written.
                AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );
                // An empty filter and an empty sort select rows by state alone. Added covers new
                // rows, and ModifiedCurrent covers changed rows in their current version; Deleted
                // and Unchanged rows are excluded.
                DataRow[] modifiedRows = ds.Producers.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

                // Esegue update produttori
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                    @"SELECT [ProducerID]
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
                                                                  ,[Note] FROM Producers WHERE 1=0", Connection as OleDbConnection ) )
                {
                    // WHERE 1=0 makes the select return nothing. It exists only so the command
                    // builder can read the column list and key, and it still needs the transaction
                    // because the builder runs it to fetch that schema.
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // The handler runs after each row's command and, for inserts, reads back the
                    // autonumber key. It must be attached before Update to apply to every row.
                    adapter.RowUpdated += new OleDbRowUpdatedEventHandler( Productors_RowUpdated );

                    // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                    using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                    {
                        // Bracket quoting makes the generated INSERT, UPDATE and DELETE wrap each
                        // column name in [ ], which Jet requires for names that are reserved
                        // words. The quotes must be set before the builder generates its commands,
                        // which happens inside Update.
                        commandBuilder.QuotePrefix = "[";
                        commandBuilder.QuoteSuffix = "]";

                        // The builder writes only the columns in the select list, so ExternalID
                        // and ToReplicate are never changed from here. Rows are sent one by one,
                        // and a failing row stops the update with an exception.
                        adapter.Update( ds.Producers );
                    }
                }

                // Runs only after the whole table has been written. The true flag is what
                // separates this call from the one in SyncProducers, which passes false; the key
                // column goes as a one-element array with the rows captured earlier.
                advancedLock.MarkToReplicate( ds.Producers.TableName, new DataColumn[] { ds.Producers.ProducerIDColumn }, modifiedRows, true );
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Uses the same write path as UpdateProducers, with ExternalID added to the column list so
        /// values the caller has put there are stored, then passes the captured rows to
        /// MarkToReplicate with false. The lock adapter and the row capture sit outside the try, so
        /// failures there reach the caller without going through MappingMSJetException.DoIt.
        /// </summary>
        public override void SyncProducers( MasterDS ds )
        {
            AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );

            // Recupera i produttori inseriti o modificati per resettare riceversivamente il campo ToReplicate
            DataRow[] modifiedRows = ds.Producers.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

            try
            {
                // Esegue update produttori
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                                @"SELECT [ProducerID]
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
                                                              FROM Producers WHERE 1=0", Connection as OleDbConnection ) )
                {
                    // Enlisted in the transaction because the command builder runs this empty
                    // select to learn the schema.
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // Shares Productors_RowUpdated with UpdateProducers, so new rows get their
                    // autonumber the same way on either path.
                    adapter.RowUpdated += new OleDbRowUpdatedEventHandler( Productors_RowUpdated );

                    // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                    using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                    {
                        // Quoting is configured before Update, the point at which the builder
                        // generates its statements.
                        commandBuilder.QuotePrefix = "[";
                        commandBuilder.QuoteSuffix = "]";

                        // Esegue update produttori
                        adapter.Update( ds.Producers );
                    }
                }

                // Unlike UpdateProducers, this call passes false, using the same key column and
                // rows captured before the write.
                advancedLock.MarkToReplicate( ds.Producers.TableName, new DataColumn[] { ds.Producers.ProducerIDColumn }, modifiedRows, false );
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Called by the adapter after each row's command. For inserts it takes over the row's
        /// bookkeeping: it marks the row as handled, accepts its changes and stores the autonumber
        /// Jet assigned into ProducerID, so the in-memory row carries the database key. Updates and
        /// deletes fall through untouched.
        /// </summary>
        private void Productors_RowUpdated( object sender, OleDbRowUpdatedEventArgs e )
        {
            // Any status other than Continue means the command failed or the row is being skipped.
            // The adapter's own handling is left in charge, and no key is read for a row that may
            // not have been written.
            if( e.Status != UpdateStatus.Continue )
            {
                return;
            }

            // Only inserts create a new autonumber, so updates and deletes need no work here.
            if( e.StatementType == StatementType.Insert )
            {
                // SkipCurrentRow tells the adapter not to apply its own end-of-row processing to
                // this row. Accepting the changes on the next line is what moves the row out of
                // the Added state.
                e.Status = UpdateStatus.SkipCurrentRow;
                ( e.Row as MasterDS.ProducersRow ).AcceptChanges();

                // The identity query must run on the insert's own connection and transaction.
                // @@IDENTITY reports the last autonumber generated on that connection, so any
                // other connection would not return this row's value.
                OleDbConnection connection = e.Command.Connection;
                OleDbTransaction transaction = e.Command.Transaction;
                OleDbCommand identityCommand = new OleDbCommand( "select @@IDENTITY", connection, transaction );
                // Typed DataSet key columns may be read-only, and assigning to a read-only column
                // throws. The flag is therefore lifted for the assignment and put back afterwards.
                bool readOnly = ( e.Row as MasterDS.ProducersRow ).Table.ProducerIDColumn.ReadOnly;
                if( readOnly )
                {
                    ( e.Row as MasterDS.ProducersRow ).Table.ProducerIDColumn.ReadOnly = false;
                }
                // Runs straight after the insert, before any other statement on the connection, so
                // the value is the key just generated. Convert.ToInt32 turns the scalar into the
                // int that ProducerID expects.
                int id = Convert.ToInt32( identityCommand.ExecuteScalar() );
                ( e.Row as MasterDS.ProducersRow ).ProducerID = id;
                // Restores the read-only flag only if it was set before, leaving the column as the
                // caller configured it.
                if( readOnly )
                {
                    ( e.Row as MasterDS.ProducersRow ).Table.ProducerIDColumn.ReadOnly = true;
                }
            }
        }

        #endregion WineSubTypology

        #region Supplier

        /// <summary>
        /// Metodo per la persistenza dei dati
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void UpdateSuppliers( MasterDS ds )
        {
            // The lock adapter and the row capture both sit inside the try here, so any failure in
            // this method goes through MappingMSJetException.DoIt.
            try
            {
                AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );
                // Captures new and changed suppliers before Update accepts their changes. Deleted
                // suppliers are not captured, so they never reach MarkToReplicate.
                DataRow[] modifiedRows = ds.Suppliers.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

                // Esegue update magazzini
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                    @"SELECT [SupplierID]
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
                                                                          ,[Note] FROM Suppliers WHERE 1=0", Connection as OleDbConnection ) )
                {
                    // The empty select is run by the command builder for schema only, so it must
                    // share the pending transaction.
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // Suppliers_RowUpdated copies each inserted supplier's autonumber into
                    // SupplierID while the update runs.
                    adapter.RowUpdated += new OleDbRowUpdatedEventHandler( Suppliers_RowUpdated );

                    // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                    using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                    {
                        // Brackets are set before any command is generated, since the builder
                        // generates its commands lazily inside Update.
                        commandBuilder.QuotePrefix = "[";
                        commandBuilder.QuoteSuffix = "]";

                        // Writes only the columns listed above, Enabled included; ExternalID is
                        // left untouched on this path.
                        adapter.Update( ds.Suppliers );
                    }
                }

                // Passes true, unlike SyncSuppliers; rows inserted above already hold their
                // database SupplierID at this point.
                advancedLock.MarkToReplicate( ds.Suppliers.TableName, new DataColumn[] { ds.Suppliers.SupplierIDColumn }, modifiedRows, true );
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per la persistenza dei dati
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void SyncSuppliers( MasterDS ds )
        {
            // Created outside the try, as are the captured rows, so a failure in either reaches
            // the caller unmapped.
            AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );

            // Recupera i magazzini per resettare riceversivamente il campo ToReplicate
            DataRow[] modifiedRows = ds.Suppliers.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

            // Same write as UpdateSuppliers, except that ExternalID is part of the column list, so
            // the generated INSERT and UPDATE store it.
            try
            {
                // Esegue update magazzini
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                    @"SELECT [SupplierID]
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
                                                                          FROM Suppliers WHERE 1=0", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // Reuses the handler from UpdateSuppliers for the key fix-up of inserted rows.
                    adapter.RowUpdated += new OleDbRowUpdatedEventHandler( Suppliers_RowUpdated );

                    // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                    using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                    {
                        commandBuilder.QuotePrefix = "[";
                        commandBuilder.QuoteSuffix = "]";

                        adapter.Update( ds.Suppliers );
                    }
                }

                // The Sync path passes false with the same key column and the rows captured before
                // the write.
                advancedLock.MarkToReplicate( ds.Suppliers.TableName, new DataColumn[] { ds.Suppliers.SupplierIDColumn }, modifiedRows, false );
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Does for SuppliersRow what Productors_RowUpdated does for producers: on a successful
        /// insert it accepts the row and writes the new autonumber into SupplierID, restoring the
        /// column's read-only flag only if it had one.
        /// </summary>
        private void Suppliers_RowUpdated( object sender, OleDbRowUpdatedEventArgs e )
        {
            if( e.Status != UpdateStatus.Continue )
            {
                return;
            }

            // Updates and deletes need no key, so only inserts are handled.
            if( e.StatementType == StatementType.Insert )
            {
                e.Status = UpdateStatus.SkipCurrentRow;
                ( e.Row as MasterDS.SuppliersRow ).AcceptChanges();

                OleDbConnection connection = e.Command.Connection;
                OleDbTransaction transaction = e.Command.Transaction;
                // Same connection and same transaction as the insert, because @@IDENTITY is
                // tracked per connection.
                OleDbCommand identityCommand = new OleDbCommand( "select @@IDENTITY", connection, transaction );
                bool readOnly = ( e.Row as MasterDS.SuppliersRow ).Table.SupplierIDColumn.ReadOnly;
                if( readOnly )
                {
                    ( e.Row as MasterDS.SuppliersRow ).Table.SupplierIDColumn.ReadOnly = false;
                }
                // Read immediately after the insert, so the value is the key Jet just generated
                // for this supplier.
                int id = Convert.ToInt32( identityCommand.ExecuteScalar() );
                ( e.Row as MasterDS.SuppliersRow ).SupplierID = id;
                if( readOnly )
                {
                    ( e.Row as MasterDS.SuppliersRow ).Table.SupplierIDColumn.ReadOnly = true;
                }
            }
        }

        #endregion Supplier

        #region Wine

        /// <summary>
        /// Metodo per la persistenza dei dati
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void UpdateWines( MasterDS ds )
        {
            // Writes ds.Wines with its foreign keys as local ids, then passes added or modified
            // wines to MarkToReplicate with true; all failures go through
            // MappingMSJetException.DoIt.
            try
            {
                AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );
                // Captured first, because Update and winesDA_RowUpdated both accept changes, after
                // which no row would still be Added or ModifiedCurrent.
                DataRow[] modifiedRows = ds.Wines.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

                // Esegue update vini
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                        @"SELECT [WineID]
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
                                                                  ,[BottleTypologyID] FROM Wines WHERE 1=0", Connection as OleDbConnection ) )
                {
                    // Enlisted because the command builder runs this empty select to read the
                    // Wines schema.
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // The handler also serves SyncWines, so both paths assign the database WineID
                    // to inserted rows the same way.
                    adapter.RowUpdated += new OleDbRowUpdatedEventHandler( winesDA_RowUpdated );

                    // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                    using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                    {
                        // The quoting covers every listed column name, since the builder puts them
                        // into its generated statements.
                        commandBuilder.QuotePrefix = "[";
                        commandBuilder.QuoteSuffix = "]";

                        // The column list includes all foreign keys and BottleReserve but not
                        // ExternalID or ToReplicate, so this path stores local references and
                        // never touches those two columns.
                        adapter.Update( ds.Wines );
                    }
                }

                // The true flag mirrors the other Update methods, and WineIDColumn identifies the
                // captured rows.
                advancedLock.MarkToReplicate( ds.Wines.TableName, new DataColumn[] { ds.Wines.WineIDColumn }, modifiedRows, true );
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Unlike UpdateWines, the column list omits the typology, subtypology, producer, supplier,
        /// density and bottle keys and BottleReserve, and adds ExternalID. Updates through this
        /// path leave those columns as stored, and inserted rows get no value for them from this
        /// adapter. There is no try block, so every exception reaches the caller unmapped.
        /// </summary>
        public override void SyncWines( MasterDS ds )
        {
            AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );

            // Recupera i vini inseriti o modificati per resettare riceversivamente il campo ToReplicate
            DataRow[] modifiedRows = ds.Wines.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

            // Esegue update vini
            using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                @"select [WineID]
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
                                                                ,[ExternalID] from Wines WHERE 1=0", Connection as OleDbConnection ) )
            {
                // The builder runs this empty select for schema, so it needs the shared
                // transaction like any other command here.
                adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                adapter.RowUpdated += new OleDbRowUpdatedEventHandler( winesDA_RowUpdated );

                // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                {
                    commandBuilder.QuotePrefix = "[";
                    commandBuilder.QuoteSuffix = "]";

                    // Generates and runs INSERT, UPDATE and DELETE over the reduced column list
                    // described above.
                    adapter.Update( ds.Wines );
                }
            }

            // Passes false, as the other Sync methods do, with the rows captured before the write.
            advancedLock.MarkToReplicate( ds.Wines.TableName, new DataColumn[] { ds.Wines.WineIDColumn }, modifiedRows, false );
        }

        private void winesDA_RowUpdated( object sender, OleDbRowUpdatedEventArgs e )
        {
            if( e.Status != UpdateStatus.Continue )
            {
                return;
            }

            // Updates and deletes already carry a key, so only inserts need one.
            if( e.StatementType == StatementType.Insert )
            {
                e.Status = UpdateStatus.SkipCurrentRow;
                ( e.Row as MasterDS.WinesRow ).AcceptChanges();

                OleDbConnection connection = e.Command.Connection;
                OleDbTransaction transaction = e.Command.Transaction;
                // Must use the insert's connection and transaction, since @@IDENTITY is specific
                // to the connection.
                OleDbCommand identityCommand = new OleDbCommand( "select @@IDENTITY", connection, transaction );
                bool readOnly = ( e.Row as MasterDS.WinesRow ).Table.WineIDColumn.ReadOnly;
                if( readOnly )
                {
                    ( e.Row as MasterDS.WinesRow ).Table.WineIDColumn.ReadOnly = false;
                }
                // Read right after the insert, so the value belongs to this wine.
                int id = Convert.ToInt32( identityCommand.ExecuteScalar() );
                ( e.Row as MasterDS.WinesRow ).WineID = id;
                if( readOnly )
                {
                    ( e.Row as MasterDS.WinesRow ).Table.WineIDColumn.ReadOnly = true;
                }
            }
        }

        #endregion Wine

        #region Customer

        /// <summary>
        /// Metodo per la persistenza dei dati
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void UpdateCustomers( MasterDS ds )
        {
            // Has no try block, so a failure anywhere here reaches the caller as raised, not
            // through MappingMSJetException.DoIt.
            AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );

            // Recupera i clienti da aggiornare per aggiornare il campo di replica a livello di DataTable
            DataRow[] modifiedRows = ds.Customers.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

            // Esegue update clienti
            using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                @"SELECT [CustomerID]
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
                                                                      ,[Swift] FROM Customers WHERE 1=0", Connection as OleDbConnection ) )
            {
                // The command builder executes this empty select to obtain the schema, so it must
                // be enlisted in the pending transaction.
                adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                // Customers_RowUpdated writes each inserted customer's autonumber into CustomerID
                // during the update.
                adapter.RowUpdated += new OleDbRowUpdatedEventHandler( Customers_RowUpdated );

                // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                {
                    // Quoting must be configured before Update triggers command generation.
                    commandBuilder.QuotePrefix = "[";
                    commandBuilder.QuoteSuffix = "]";

                    // Writes the twenty-one listed columns, including Vip, CreditCard and Swift,
                    // but not ExternalID.
                    adapter.Update( ds.Customers );
                }
            }

            // Segna le righe da replicare
            advancedLock.MarkToReplicate( ds.Customers.TableName, new DataColumn[] { ds.Customers.CustomerIDColumn }, modifiedRows, true );
        }

        /// <summary>
        /// Metodo per la persistenza dei dati
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void SyncCustomers( MasterDS ds )
        {
            // Same write as UpdateCustomers with ExternalID added, so values set by the caller are
            // stored. This method also has no try, so exceptions are not mapped.
            AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );

            // Recupera i clienti inseriti o modificati per resettare riceversivamente il campo ToReplicate
            DataRow[] modifiedRows = ds.Customers.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

            // Esegue update clienti
            using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                    @"SELECT [CustomerID]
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
                                                                      FROM Customers WHERE 1=0", Connection as OleDbConnection ) )
            {
                // Enlisted for the same schema query as in UpdateCustomers.
                adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                // Shares the key fix-up handler with UpdateCustomers.
                adapter.RowUpdated += new OleDbRowUpdatedEventHandler( Customers_RowUpdated );

                // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                {
                    // Brackets are set before Update generates the commands.
                    commandBuilder.QuotePrefix = "[";
                    commandBuilder.QuoteSuffix = "]";

                    // Aggiorna il database
                    adapter.Update( ds.Customers );
                }
            }

            // Segna le righe come sincronizzate
            advancedLock.MarkToReplicate( ds.Customers.TableName, new DataColumn[] { ds.Customers.CustomerIDColumn }, modifiedRows, false );
        }

        private void Customers_RowUpdated( object sender, OleDbRowUpdatedEventArgs e )
        {
            if( e.Status != UpdateStatus.Continue )
            {
                return;
            }

            // Inserts are the only statements that create a new key.
            if( e.StatementType == StatementType.Insert )
            {
                e.Status = UpdateStatus.SkipCurrentRow;
                ( e.Row as MasterDS.CustomersRow ).AcceptChanges();

                OleDbConnection connection = e.Command.Connection;
                OleDbTransaction transaction = e.Command.Transaction;
                // Runs on the insert's own connection and transaction, which @@IDENTITY needs to
                // report this row's key.
                OleDbCommand identityCommand = new OleDbCommand( "select @@IDENTITY", connection, transaction );
                bool readOnly = ( e.Row as MasterDS.CustomersRow ).Table.CustomerIDColumn.ReadOnly;
                if( readOnly )
                {
                    ( e.Row as MasterDS.CustomersRow ).Table.CustomerIDColumn.ReadOnly = false;
                }
                // Read right after the insert, before anything else runs on the connection.
                int id = Convert.ToInt32( identityCommand.ExecuteScalar() );
                ( e.Row as MasterDS.CustomersRow ).CustomerID = id;
                if( readOnly )
                {
                    ( e.Row as MasterDS.CustomersRow ).Table.CustomerIDColumn.ReadOnly = true;
                }
            }
        }

        #endregion Customer

        #region WineTypologies

        /// <summary>
        /// Metodo per la persistenza dei dati
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void UpdateWineTypologies( MasterDS ds )
        {
            // Writes only WineTypologyID and WineTypologyDescription. Added or modified typologies
            // are then passed to MarkToReplicate with true, and all failures go through
            // MappingMSJetException.DoIt.
            try
            {
                AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );
                // Captured before Update, which would otherwise leave every saved row Unchanged.
                DataRow[] modifiedRows = ds.WineTypologies.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

                // Esegue update Tipi di vino
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                    @"SELECT [WineTypologyID]
                                                                              ,[WineTypologyDescription] FROM WineTypologies WHERE 1=0", Connection as OleDbConnection ) )
                {
                    // The command builder runs this empty select to read the schema, so it is
                    // enlisted in the transaction.
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // WineTypologies_RowUpdated assigns the new WineTypologyID to each inserted
                    // typology.
                    adapter.RowUpdated += new OleDbRowUpdatedEventHandler( WineTypologies_RowUpdated );

                    // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                    using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                    {
                        commandBuilder.QuotePrefix = "[";
                        commandBuilder.QuoteSuffix = "]";

                        // Since ExternalID is not in the column list, this path cannot change a
                        // typology's published identifier.
                        adapter.Update( ds.WineTypologies );
                    }
                }

                // The true flag and the key column follow the same pattern as the other Update
                // methods.
                advancedLock.MarkToReplicate( ds.WineTypologies.TableName, new DataColumn[] { ds.WineTypologies.WineTypologyIDColumn }, modifiedRows, true );
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per la persistenza dei dati
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void SyncWineTypologies( MasterDS ds )
        {
            // Created outside the try together with the row capture, so failures in them are not
            // mapped.
            AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );

            // Recupera i tipi di vino inseriti o modificati per resettare riceversivamente il campo ToReplicate
            DataRow[] modifiedRows = ds.WineTypologies.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

            try
            {
                // Esegue update Tipi di vino
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                    @"SELECT [WineTypologyID]
                                                                                  ,[WineTypologyDescription]
                                                                                  ,[ExternalID]
                                                                              FROM WineTypologies WHERE 1=0", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // Uses the same handler as UpdateWineTypologies.
                    adapter.RowUpdated += new OleDbRowUpdatedEventHandler( WineTypologies_RowUpdated );

                    // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                    using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                    {
                        commandBuilder.QuotePrefix = "[";
                        commandBuilder.QuoteSuffix = "]";

                        adapter.Update( ds.WineTypologies );
                    }
                }

                // Passes false for the captured typologies, as every Sync method does.
                advancedLock.MarkToReplicate( ds.WineTypologies.TableName, new DataColumn[] { ds.WineTypologies.WineTypologyIDColumn }, modifiedRows, false );
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Key fix-up for WineTypologiesRow on successful inserts, with one difference from the
        /// producer handler: the key column is left read-only afterwards whether or not it was
        /// before.
        /// </summary>
        private void WineTypologies_RowUpdated( object sender, OleDbRowUpdatedEventArgs e )
        {
            if( e.Status != UpdateStatus.Continue )
            {
                return;
            }

            // Only inserted rows receive a database key, so only they need this fix-up.
            if( e.StatementType == StatementType.Insert )
            {
                e.Status = UpdateStatus.SkipCurrentRow;
                ( e.Row as MasterDS.WineTypologiesRow ).AcceptChanges();

                OleDbConnection connection = e.Command.Connection;
                OleDbTransaction transaction = e.Command.Transaction;
                // @@IDENTITY is per connection, so the query reuses the insert's connection and
                // transaction.
                OleDbCommand identityCommand = new OleDbCommand( "select @@IDENTITY", connection, transaction );
                bool readOnly = ( e.Row as MasterDS.WineTypologiesRow ).Table.WineTypologyIDColumn.ReadOnly;
                if( readOnly )
                {
                    ( e.Row as MasterDS.WineTypologiesRow ).Table.WineTypologyIDColumn.ReadOnly = false;
                }
                // After this assignment the column is set read-only unconditionally, so a table
                // that started with a writable key column ends with a read-only one.
                int id = Convert.ToInt32( identityCommand.ExecuteScalar() );
                ( e.Row as MasterDS.WineTypologiesRow ).WineTypologyID = id;
                ( e.Row as MasterDS.WineTypologiesRow ).Table.WineTypologyIDColumn.ReadOnly = true;
            }
        }

        #endregion WineTypologies

        #region WineSubTypologies

        /// <summary>
        /// Metodo per la persistenza dei dati
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void UpdateWineSubTypologies( MasterDS ds )
        {
            // Writes id, code and description of each changed subtypology, then passes added or
            // modified ones to MarkToReplicate with true. No Sync counterpart exists in this class
            // for this table.
            try
            {
                AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );
                // The rows are captured before Update accepts their changes.
                DataRow[] modifiedRows = ds.WineSubTypologies.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );
                
                // Esegue update sottotipologie di vino
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                    @"SELECT [WineSubTypologyID]
                                                                              ,[WineSubTypologyCode], [WineSubTypologyDescription] FROM WineSubTypologies WHERE 1=0", Connection as OleDbConnection ) )
                {
                    // The command builder needs this empty select, run inside the transaction, to
                    // learn the column list and key.
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // WineSubTypologies_RowUpdated copies each new autonumber into
                    // WineSubTypologyID.
                    adapter.RowUpdated += new OleDbRowUpdatedEventHandler( WineSubTypologies_RowUpdated );

                    // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                    using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                    {
                        commandBuilder.QuotePrefix = "[";
                        commandBuilder.QuoteSuffix = "]";

                        // Only the three listed columns are written by the generated commands.
                        adapter.Update( ds.WineSubTypologies );
                    }
                }

                // Passes true for the captured rows, keyed by WineSubTypologyID.
                advancedLock.MarkToReplicate( ds.WineSubTypologies.TableName, new DataColumn[] { ds.WineSubTypologies.WineSubTypologyIDColumn }, modifiedRows, true );
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Key fix-up for WineSubTypologiesRow on successful inserts. As in the typology handler,
        /// the key column is set read-only afterwards whatever its previous state.
        /// </summary>
        private void WineSubTypologies_RowUpdated( object sender, OleDbRowUpdatedEventArgs e )
        {
            if( e.Status != UpdateStatus.Continue )
            {
                return;
            }

            // Updates and deletes keep their existing key, so only inserts are handled.
            if( e.StatementType == StatementType.Insert )
            {
                e.Status = UpdateStatus.SkipCurrentRow;
                ( e.Row as MasterDS.WineSubTypologiesRow ).AcceptChanges();

                OleDbConnection connection = e.Command.Connection;
                OleDbTransaction transaction = e.Command.Transaction;
                // The identity query must share the insert's connection and transaction to see its
                // autonumber.
                OleDbCommand identityCommand = new OleDbCommand( "select @@IDENTITY", connection, transaction );
                bool readOnly = ( e.Row as MasterDS.WineSubTypologiesRow ).Table.WineSubTypologyIDColumn.ReadOnly;
                if( readOnly )
                {
                    ( e.Row as MasterDS.WineSubTypologiesRow ).Table.WineSubTypologyIDColumn.ReadOnly = false;
                }
                // Read straight after the insert, then stored in the row, and the column is made
                // read-only even if it was writable before.
                int id = Convert.ToInt32( identityCommand.ExecuteScalar() );
                ( e.Row as MasterDS.WineSubTypologiesRow ).WineSubTypologyID = id;
                ( e.Row as MasterDS.WineSubTypologiesRow ).Table.WineSubTypologyIDColumn.ReadOnly = true;
            }
        }

        #endregion WineSubTypologies

        #region DensityTypologies

        /// <summary>
        /// Metodo per il recupero di tutte le tipologie di densità
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillDensityTypologies( MasterDS ds )
        {
            // Loads every density typology. FillUnreplicatedWines joins these rows and reads their
            // ExternalID.
            try
            {
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM DensityTypologies ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.DensityTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutte le tipologie di densità non pubblicate sul Cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnpublishedDensityTypologies( MasterDS ds )
        {
            try
            {
                // Query DB
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM DensityTypologies where ExternalID is NULL ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.DensityTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutte le tipologie di densità non sincronizzate col Cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnreplicatedDensityTypologies( MasterDS ds )
        {
            try
            {
                // Query DB
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM DensityTypologies where ToReplicate = ? ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, true );
                    adapter.Fill( ds.DensityTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di una tipologia di densità in base al suo id
        /// </summary>
        /// <param name="ds">Dati</param>
        /// <param name="id">Id della tipologia di densità</param>
        public override void FillDensityTypologiesByID( MasterDS ds, int id )
        {
            try
            {
                // Filters on the key column, so at most one density typology is added.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM DensityTypologies where DensityTypologyID = ? ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, id );
                    adapter.Fill( ds.DensityTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per la persistenza dei dati
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void UpdateDensityTypologies( MasterDS ds )
        {
            // Writes id, description and value for changed density typologies, then passes added
            // or modified ones to MarkToReplicate with true.
            try
            {
                AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );
                // Captured before Update so the rows still show as Added or Modified.
                DataRow[] modifiedRows = ds.DensityTypologies.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

                // Esegue update tipologie di densità
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                    @"SELECT [DensityTypologyID]
                                                                  ,[DensityDescription]
                                                                  ,[DensityValue] FROM DensityTypologies WHERE 1=0", Connection as OleDbConnection ) )
                {
                    // The builder executes this empty select for schema, so it must carry the
                    // transaction.
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // The handler fills in DensityTypologyID for inserted rows.
                    adapter.RowUpdated += new OleDbRowUpdatedEventHandler( DensityTypologies_RowUpdated );

                    // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                    using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                    {
                        commandBuilder.QuotePrefix = "[";
                        commandBuilder.QuoteSuffix = "]";

                        // ExternalID and ToReplicate are outside the column list and are not
                        // written here.
                        adapter.Update( ds.DensityTypologies );
                    }
                }

                // The true flag matches the other Update methods.
                advancedLock.MarkToReplicate( ds.DensityTypologies.TableName, new DataColumn[] { ds.DensityTypologies.DensityTypologyIDColumn }, modifiedRows, true );
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per la persistenza dei dati
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void SyncDensityTypologies( MasterDS ds )
        {
            // Created outside the try along with the row capture, so errors in them bypass
            // MappingMSJetException.DoIt.
            AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );

            // Recupera le tipologie di densità inserite o modificate per resettare riceversivamente il campo ToReplicate
            DataRow[] modifiedRows = ds.DensityTypologies.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

            try
            {
                // Esegue update tipologie di densità
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                    @"SELECT [DensityTypologyID]
                                                                      ,[DensityDescription]
                                                                      ,[DensityValue]
                                                                      ,[ExternalID]
                                                                  FROM DensityTypologies WHERE 1=0", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // Shares the key fix-up handler with UpdateDensityTypologies.
                    adapter.RowUpdated += new OleDbRowUpdatedEventHandler( DensityTypologies_RowUpdated );

                    // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                    using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                    {
                        commandBuilder.QuotePrefix = "[";
                        commandBuilder.QuoteSuffix = "]";

                        adapter.Update( ds.DensityTypologies );
                    }
                }

                // Passes false for the captured rows.
                advancedLock.MarkToReplicate( ds.DensityTypologies.TableName, new DataColumn[] { ds.DensityTypologies.DensityTypologyIDColumn }, modifiedRows, false );
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        private void DensityTypologies_RowUpdated( object sender, OleDbRowUpdatedEventArgs e )
        {
            if( e.Status != UpdateStatus.Continue )
            {
                return;
            }

            // Only inserts need a new key copied back.
            if( e.StatementType == StatementType.Insert )
            {
                e.Status = UpdateStatus.SkipCurrentRow;
                ( e.Row as MasterDS.DensityTypologiesRow ).AcceptChanges();

                OleDbConnection connection = e.Command.Connection;
                OleDbTransaction transaction = e.Command.Transaction;
                // Same connection and transaction as the insert, since @@IDENTITY is per
                // connection.
                OleDbCommand identityCommand = new OleDbCommand( "select @@IDENTITY", connection, transaction );
                bool readOnly = ( e.Row as MasterDS.DensityTypologiesRow ).Table.DensityTypologyIDColumn.ReadOnly;
                if( readOnly )
                {
                    ( e.Row as MasterDS.DensityTypologiesRow ).Table.DensityTypologyIDColumn.ReadOnly = false;
                }
                // Read right after the insert, so the value is this row's autonumber.
                int id = Convert.ToInt32( identityCommand.ExecuteScalar() );
                ( e.Row as MasterDS.DensityTypologiesRow ).DensityTypologyID = id;
                if( readOnly )
                {
                    ( e.Row as MasterDS.DensityTypologiesRow ).Table.DensityTypologyIDColumn.ReadOnly = true;
                }
            }
        }

        #endregion DensityTypologies

        #region BottleTypologies

        /// <summary>
        /// Metodo per il recupero di tutte le tipologie di bottiglia
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillBottleTypologies( MasterDS ds )
        {
            // Loads every bottle typology. FillUnreplicatedWines joins these rows and needs their
            // ExternalID.
            try
            {
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM BottleTypologies ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.BottleTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di una tipologia di bottiglia in base al suo id
        /// </summary>
        /// <param name="ds">Dati</param>
        /// <param name="id">Id della tipologia di bottiglia</param>
        public override void FillBottleTypologiesByID( MasterDS ds, int id )
        {
            try
            {
                // Filters on the key column, so at most one bottle typology is added.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM BottleTypologies where BottleTypologyID = ?", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, id );
                    adapter.Fill( ds.BottleTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutte le tipologie di bottiglia non pubblicate sul Cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnpublishedBottleTypologies( MasterDS ds )
        {
            // Bottle typologies with a NULL ExternalID are returned as unpublished.
            try
            {
                // Query DB
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM BottleTypologies where ExternalID is NULL", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.Fill( ds.BottleTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per il recupero di tutte le tipologie di bottiglia non sincronizzate col Cloud
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void FillUnreplicatedBottleTypologies( MasterDS ds )
        {
            try
            {
                // Selects bottle typologies flagged ToReplicate, with true bound as the only
                // parameter.
                using( OleDbDataAdapter adapter = new OleDbDataAdapter( "SELECT * FROM BottleTypologies where ToReplicate = ? ", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    adapter.SelectCommand.Parameters.AddWithValue( String.Empty, true );
                    adapter.Fill( ds.BottleTypologies );
                }
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per la persistenza dei dati
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void UpdateBottleTypologies( MasterDS ds )
        {
            // Writes id, description and value for changed bottle typologies, then passes added or
            // modified ones to MarkToReplicate with true.
            try
            {
                AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );
                // The rows are captured before Update accepts their changes.
                DataRow[] modifiedRows = ds.BottleTypologies.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

                // Esegue update tipologie di bottiglia
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                    @"SELECT [BottleTypologyID]
                                                                  ,[BottleTypologyDescription]
                                                                  ,[BottleTypologyValue] FROM BottleTypologies WHERE 1=0", Connection as OleDbConnection ) )
                {
                    // The command builder runs this empty select inside the transaction to obtain
                    // the schema.
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // BottleTypologies_RowUpdated gives each inserted row its database key.
                    adapter.RowUpdated += new OleDbRowUpdatedEventHandler( BottleTypologies_RowUpdated );

                    // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                    using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                    {
                        commandBuilder.QuotePrefix = "[";
                        commandBuilder.QuoteSuffix = "]";

                        // Only the three listed columns are written; ExternalID stays as stored.
                        adapter.Update( ds.BottleTypologies );
                    }
                }

                // Passes true, in contrast to SyncBottleTypologies.
                advancedLock.MarkToReplicate( ds.BottleTypologies.TableName, new DataColumn[] { ds.BottleTypologies.BottleTypologyIDColumn }, modifiedRows, true );
            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Metodo per la persistenza dei dati
        /// </summary>
        /// <param name="ds">Dati</param>
        public override void SyncBottleTypologies( MasterDS ds )
        {
            // Created outside the try together with the row capture, so failures in them are not
            // mapped.
            AdvancedLockAdapter advancedLock = AdvancedLockAdapter.Create( Connection, Transaction );

            // Recupera le tipologie di bottiglia inserite o modificate per resettare riceversivamente il campo ToReplicate
            DataRow[] modifiedRows = ds.BottleTypologies.Select( String.Empty, String.Empty, DataViewRowState.Added | DataViewRowState.ModifiedCurrent );

            try
            {
                // Esegue update tipologie di bottiglia
                using( OleDbDataAdapter adapter = new OleDbDataAdapter(
                    @"SELECT [BottleTypologyID]
                                                                      ,[BottleTypologyDescription]
                                                                      ,[BottleTypologyValue]
                                                                      ,[ExternalID]
                                                                  FROM BottleTypologies WHERE 1=0", Connection as OleDbConnection ) )
                {
                    adapter.SelectCommand.Transaction = Transaction as OleDbTransaction;
                    // Shares the handler with UpdateBottleTypologies.
                    adapter.RowUpdated += new OleDbRowUpdatedEventHandler( BottleTypologies_RowUpdated );

                    // Ricava i comandi di questo adapter dalla query di select e li associa ad esso
                    using( OleDbCommandBuilder commandBuilder = new OleDbCommandBuilder( adapter ) )
                    {
                        commandBuilder.QuotePrefix = "[";
                        commandBuilder.QuoteSuffix = "]";

                        adapter.Update( ds.BottleTypologies );
                    }
                }

                // Passes false for the captured rows, keyed by BottleTypologyID.
                advancedLock.MarkToReplicate( ds.BottleTypologies.TableName, new DataColumn[] { ds.BottleTypologies.BottleTypologyIDColumn }, modifiedRows, false );

            }
            catch( Exception ex )
            {
                throw MappingMSJetException.DoIt( ex );
            }
        }

        /// <summary>
        /// Key fix-up for BottleTypologiesRow on successful inserts. Like the typology and
        /// subtypology handlers, it leaves the key column read-only afterwards whatever its state
        /// was before.
        /// </summary>
        private void BottleTypologies_RowUpdated( object sender, OleDbRowUpdatedEventArgs e )
        {
            if( e.Status != UpdateStatus.Continue )
            {
                return;
            }

            // Updates and deletes already have a key, so only inserts are handled.
            if( e.StatementType == StatementType.Insert )
            {
                e.Status = UpdateStatus.SkipCurrentRow;
                ( e.Row as MasterDS.BottleTypologiesRow ).AcceptChanges();

                OleDbConnection connection = e.Command.Connection;
                OleDbTransaction transaction = e.Command.Transaction;
                // The identity query shares the insert's connection and transaction so that
                // @@IDENTITY returns this row's key.
                OleDbCommand identityCommand = new OleDbCommand( "select @@IDENTITY", connection, transaction );
                bool readOnly = ( e.Row as MasterDS.BottleTypologiesRow ).Table.BottleTypologyIDColumn.ReadOnly;
                if( readOnly )
                {
                    ( e.Row as MasterDS.BottleTypologiesRow ).Table.BottleTypologyIDColumn.ReadOnly = false;
                }
                // Read directly after the insert, then stored in the row; the column is made
                // read-only even if it started writable.
                int id = Convert.ToInt32( identityCommand.ExecuteScalar() );
                ( e.Row as MasterDS.BottleTypologiesRow ).BottleTypologyID = id;
                ( e.Row as MasterDS.BottleTypologiesRow ).Table.BottleTypologyIDColumn.ReadOnly = true;
            }
        }

        #endregion BottleTypologies
    }
}
