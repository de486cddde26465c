/*
 * Extends the MasterDS dataset with seven tables built in code rather than from a schema:
 * customers, suppliers, producers and four typology lists. Each property looks its table up by
 * name and builds and registers it through AddEldeRaTable only when that name is absent. The first
 * read therefore creates the table, and later reads reuse whatever table already sits under that
 * name. Every table makes its integer ID column the primary key and gives it negative
 * auto-increment. The row classes read columns through ValueOrThrow, which turns DBNull into
 * StrongTypingException, and write straight through the row indexer.
 */
using System;
using System.Data;

namespace PelraLin.Kernel.BE
{
    /// <summary>
    /// The master tables EldeRa reads and writes besides Wines.
    /// </summary>
    public partial class MasterDS
    {
        /// <summary>
        /// The Tables indexer returns null for an unknown name, so the ?? branch runs only on the
        /// first read of a set that lacks this table; every later read returns the same instance.
        /// </summary>
        public CustomersDataTable Customers
        {
            // If a table named Customers already exists but is a plain DataTable, the cast throws
            // InvalidCastException rather than a second table being added.
            get { return (CustomersDataTable)(Tables["Customers"] ?? AddEldeRaTable(new CustomersDataTable())); }
        }

        public SuppliersDataTable Suppliers
        {
            // The lookup key must equal the TableName the constructor sets. Otherwise each read
            // would miss, build another table with the constructor's name, and Tables.Add would
            // throw DuplicateNameException on the second read.
            get { return (SuppliersDataTable)(Tables["Suppliers"] ?? AddEldeRaTable(new SuppliersDataTable())); }
        }

        public ProducersDataTable Producers
        {
            get { return (ProducersDataTable)(Tables["Producers"] ?? AddEldeRaTable(new ProducersDataTable())); }
        }

        public WineTypologiesDataTable WineTypologies
        {
            // Same lookup-or-create pattern; the key matches the TableName set in
            // WineTypologiesDataTable's constructor.
            get { return (WineTypologiesDataTable)(Tables["WineTypologies"] ?? AddEldeRaTable(new WineTypologiesDataTable())); }
        }

        public WineSubTypologiesDataTable WineSubTypologies
        {
            get { return (WineSubTypologiesDataTable)(Tables["WineSubTypologies"] ?? AddEldeRaTable(new WineSubTypologiesDataTable())); }
        }

        public DensityTypologiesDataTable DensityTypologies
        {
            get { return (DensityTypologiesDataTable)(Tables["DensityTypologies"] ?? AddEldeRaTable(new DensityTypologiesDataTable())); }
        }

        public BottleTypologiesDataTable BottleTypologies
        {
            get { return (BottleTypologiesDataTable)(Tables["BottleTypologies"] ?? AddEldeRaTable(new BottleTypologiesDataTable())); }
        }

        /// <summary>
        /// Adds a table the first time it is asked for. Tables already there (a clone, a merge)
        /// are found by name.
        /// </summary>
        private DataTable AddEldeRaTable(DataTable table)
        {
            // Runs only after the name lookup returned null, so the duplicate-name check in
            // Tables.Add does not fire here; adding also ties the table to this dataset.
            Tables.Add(table);
            // Returning the argument lets the call sit on the right side of ?? in the properties
            // above.
            return table;
        }

        /// <summary>
        /// The value of a column, or StrongTypingException when it is DBNull, as typed rows do.
        /// </summary>
        private static object ValueOrThrow(DataRow row, string columnName)
        {
            // The string indexer throws ArgumentException when the table has no column of that
            // name, so a misspelled name fails here before the DBNull check.
            object value = row[columnName];
            // No column here has a DefaultValue, so an unassigned column holds DBNull. For
            // example, a new CustomersRow whose Enabled was never set reaches this branch.
            if (value == DBNull.Value)
            {
                // The inner exception is null; the message names both column and table, so the
                // message alone identifies which typed property failed.
                throw new StrongTypingException("The value for column '" + columnName + "' in table '" + row.Table.TableName + "' is DBNull.", null);
            }
            // The caller unboxes this object with an exact cast, which works because each
            // property's type matches the type its constructor gave the column, such as int for
            // every ID.
            return value;
        }

        /// <summary>
        /// Customers of the plant; card holders are found by CustomerCode.
        /// </summary>
        public class CustomersDataTable : TypedTableBase<CustomersRow>
        {
            /// <summary>
            /// Columns are added in a fixed order, so their ordinal positions follow this list with
            /// CustomerID at position 0.
            /// </summary>
            public CustomersDataTable()
            {
                TableName = "Customers";
                // Columns.Add returns the new DataColumn, which lets the auto-increment settings
                // be applied to it directly.
                DataColumn customerID = Columns.Add("CustomerID", typeof(int));
                customerID.AutoIncrement = true;
                // Seed -1 with step -1 numbers generated IDs -1, -2, -3 and so on, so generated
                // values never coincide with non-negative IDs given to other rows.
                customerID.AutoIncrementSeed = -1;
                customerID.AutoIncrementStep = -1;
                Columns.Add("CustomerCode", typeof(string));
                Columns.Add("Surname", typeof(string));
                Columns.Add("FirstName", typeof(string));
                Columns.Add("Gender", typeof(string));
                Columns.Add("BirthDate", typeof(DateTime));
                Columns.Add("BarCode", typeof(string));
                Columns.Add("Address", typeof(string));
                Columns.Add("City", typeof(string));
                Columns.Add("State", typeof(string));
                Columns.Add("StateCode", typeof(string));
                Columns.Add("Phone", typeof(string));
                Columns.Add("Fax", typeof(string));
                Columns.Add("Mobile", typeof(string));
                Columns.Add("Email", typeof(string));
                Columns.Add("WebSite", typeof(string));
                Columns.Add("Enabled", typeof(bool));
                Columns.Add("Note", typeof(string));
                Columns.Add("Vip", typeof(bool));
                Columns.Add("CreditCard", typeof(string));
                Columns.Add("Swift", typeof(string));
                Columns.Add("ExternalID", typeof(int));
                Columns.Add("ToReplicate", typeof(bool));
                // The expression engine recomputes this whenever FirstName or Surname changes, and
                // ISNULL turns a missing part into an empty string, so the value is never DBNull.
                // For example, 'Anna' and 'Neri' give 'Anna Neri', 'Anna' with DBNull Surname
                // gives 'Anna ' with a trailing space, and two DBNull parts give a single space.
                Columns.Add("FirstNameAndSurname", typeof(string), "ISNULL(FirstName, '') + ' ' + ISNULL(Surname, '')");
                // A primary key adds a unique constraint, forbids DBNull in CustomerID and enables
                // Rows.Find by ID. A row whose ID is already present is rejected with
                // ConstraintException.
                PrimaryKey = new DataColumn[] { Columns["CustomerID"] };
            }

            /// <summary>
            /// Looks the column up by name on each call instead of caching it in a field.
            /// </summary>
            public DataColumn CustomerIDColumn
            {
                get { return Columns["CustomerID"]; }
            }

            /// <summary>
            /// NewRow routes through NewRowFromBuilder below, which is why this cast cannot fail.
            /// The row stays detached until it is passed to AddCustomersRow.
            /// </summary>
            public CustomersRow NewCustomersRow()
            {
                return (CustomersRow)NewRow();
            }

            public void AddCustomersRow(CustomersRow row)
            {
                // Attaching enforces the primary key; a row that already belongs to a table throws
                // ArgumentException.
                Rows.Add(row);
            }

            /// <summary>
            /// DataTable's Clone and Copy call CreateInstance, so copies stay CustomersDataTable
            /// instead of becoming a plain DataTable.
            /// </summary>
            protected override DataTable CreateInstance()
            {
                return new CustomersDataTable();
            }

            /// <summary>
            /// The base class builds every row through this method, so every row in the table is a
            /// CustomersRow and the casts elsewhere hold.
            /// </summary>
            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new CustomersRow(builder);
            }

            /// <summary>
            /// The base class uses this type when it creates row arrays, so arrays it returns hold
            /// CustomersRow elements.
            /// </summary>
            protected override Type GetRowType()
            {
                return typeof(CustomersRow);
            }
        }

        public class CustomersRow : DataRow
        {
            /// <summary>
            /// Internal, so outside this assembly the only way to get a row is through a table's
            /// NewRowFromBuilder.
            /// </summary>
            internal CustomersRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            /// <summary>
            /// Hides DataRow.Table with the typed table. The cast holds because only
            /// CustomersDataTable constructs this row type, and a detached row still reports the
            /// table that made it.
            /// </summary>
            public new CustomersDataTable Table
            {
                get { return (CustomersDataTable)base.Table; }
            }

            public int CustomerID
            {
                get { return (int)ValueOrThrow(this, "CustomerID"); }
                // Writing an ID replaces the auto-increment value; the primary key still rejects a
                // value another row in the table already uses.
                set { this["CustomerID"] = value; }
            }

            /// <summary>
            /// The table sets no unique constraint on CustomerCode, so several rows may share a
            /// code, and a lookup by code can return more than one match.
            /// </summary>
            public string CustomerCode
            {
                get { return (string)ValueOrThrow(this, "CustomerCode"); }
                set { this["CustomerCode"] = value; }
            }

            public string Surname
            {
                get { return (string)ValueOrThrow(this, "Surname"); }
                set { this["Surname"] = value; }
            }

            public string FirstName
            {
                get { return (string)ValueOrThrow(this, "FirstName"); }
                set { this["FirstName"] = value; }
            }

            /// <summary>
            /// With no default value, this getter throws StrongTypingException on a new row until
            /// Enabled is assigned; Vip and the other bool columns behave the same through the
            /// indexer.
            /// </summary>
            public bool Enabled
            {
                get { return (bool)ValueOrThrow(this, "Enabled"); }
                set { this["Enabled"] = value; }
            }

            public bool ToReplicate
            {
                // ToReplicate also starts as DBNull, so read it only after it has been set or
                // loaded.
                get { return (bool)ValueOrThrow(this, "ToReplicate"); }
                set { this["ToReplicate"] = value; }
            }

            public string FirstNameAndSurname
            {
                // Because the expression never yields DBNull, this getter does not throw
                // StrongTypingException.
                get { return (string)ValueOrThrow(this, "FirstNameAndSurname"); }
                set { this["FirstNameAndSurname"] = value; }
            }
        }

        /// <summary>
        /// Wine suppliers.
        /// </summary>
        public class SuppliersDataTable : TypedTableBase<SuppliersRow>
        {
            /// <summary>
            /// Follows the Customers layout without personal fields or an expression column. Only
            /// SupplierID has a typed property, so the other columns are read through the row
            /// indexer and come back as object or DBNull.
            /// </summary>
            public SuppliersDataTable()
            {
                TableName = "Suppliers";
                DataColumn supplierID = Columns.Add("SupplierID", typeof(int));
                supplierID.AutoIncrement = true;
                supplierID.AutoIncrementSeed = -1;
                supplierID.AutoIncrementStep = -1;
                Columns.Add("SupplierCode", typeof(string));
                Columns.Add("SupplierName", typeof(string));
                Columns.Add("Responsible", typeof(string));
                Columns.Add("Address", typeof(string));
                Columns.Add("City", typeof(string));
                Columns.Add("State", typeof(string));
                Columns.Add("StateCode", typeof(string));
                Columns.Add("Phone", typeof(string));
                Columns.Add("Fax", typeof(string));
                Columns.Add("Mobile", typeof(string));
                Columns.Add("Email", typeof(string));
                Columns.Add("WebSite", typeof(string));
                Columns.Add("Enabled", typeof(bool));
                Columns.Add("Note", typeof(string));
                Columns.Add("ExternalID", typeof(int));
                Columns.Add("ToReplicate", typeof(bool));
                // As with every table here, the ID is the sole primary key; SupplierCode carries
                // no unique constraint.
                PrimaryKey = new DataColumn[] { Columns["SupplierID"] };
            }

            public DataColumn SupplierIDColumn
            {
                get { return Columns["SupplierID"]; }
            }

            /// <summary>
            /// There is no NewSuppliersRow helper, so new rows come from the inherited NewRow and
            /// are cast to SuppliersRow, which NewRowFromBuilder guarantees.
            /// </summary>
            protected override DataTable CreateInstance()
            {
                return new SuppliersDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new SuppliersRow(builder);
            }

            protected override Type GetRowType()
            {
                return typeof(SuppliersRow);
            }
        }

        public class SuppliersRow : DataRow
        {
            internal SuppliersRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            public new SuppliersDataTable Table
            {
                get { return (SuppliersDataTable)base.Table; }
            }

            /// <summary>
            /// The only typed accessor on this row; it throws StrongTypingException if the ID was
            /// set back to DBNull.
            /// </summary>
            public int SupplierID
            {
                get { return (int)ValueOrThrow(this, "SupplierID"); }
                set { this["SupplierID"] = value; }
            }
        }

        /// <summary>
        /// Wine producers.
        /// </summary>
        public class ProducersDataTable : TypedTableBase<ProducersRow>
        {
            /// <summary>
            /// Mirrors Suppliers, except that it has no Enabled column; reading row["Enabled"] here
            /// throws ArgumentException.
            /// </summary>
            public ProducersDataTable()
            {
                TableName = "Producers";
                DataColumn producerID = Columns.Add("ProducerID", typeof(int));
                producerID.AutoIncrement = true;
                producerID.AutoIncrementSeed = -1;
                producerID.AutoIncrementStep = -1;
                Columns.Add("ProducerCode", typeof(string));
                Columns.Add("ProducerName", typeof(string));
                Columns.Add("Responsible", typeof(string));
                Columns.Add("Address", typeof(string));
                Columns.Add("City", typeof(string));
                Columns.Add("State", typeof(string));
                Columns.Add("StateCode", typeof(string));
                Columns.Add("Phone", typeof(string));
                Columns.Add("Fax", typeof(string));
                Columns.Add("Mobile", typeof(string));
                Columns.Add("Email", typeof(string));
                Columns.Add("WebSite", typeof(string));
                Columns.Add("Note", typeof(string));
                Columns.Add("ExternalID", typeof(int));
                Columns.Add("ToReplicate", typeof(bool));
                PrimaryKey = new DataColumn[] { Columns["ProducerID"] };
            }

            public DataColumn ProducerIDColumn
            {
                get { return Columns["ProducerID"]; }
            }

            protected override DataTable CreateInstance()
            {
                return new ProducersDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new ProducersRow(builder);
            }

            protected override Type GetRowType()
            {
                return typeof(ProducersRow);
            }
        }

        public class ProducersRow : DataRow
        {
            internal ProducersRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            public new ProducersDataTable Table
            {
                get { return (ProducersDataTable)base.Table; }
            }

            public int ProducerID
            {
                get { return (int)ValueOrThrow(this, "ProducerID"); }
                set { this["ProducerID"] = value; }
            }
        }

        /// <summary>
        /// Wine typologies.
        /// </summary>
        public class WineTypologiesDataTable : TypedTableBase<WineTypologiesRow>
        {
            /// <summary>
            /// The smallest layout among the tables: the ID, a description, and the ExternalID and
            /// ToReplicate pair shared by six of the seven tables.
            /// </summary>
            public WineTypologiesDataTable()
            {
                TableName = "WineTypologies";
                DataColumn wineTypologyID = Columns.Add("WineTypologyID", typeof(int));
                wineTypologyID.AutoIncrement = true;
                wineTypologyID.AutoIncrementSeed = -1;
                wineTypologyID.AutoIncrementStep = -1;
                Columns.Add("WineTypologyDescription", typeof(string));
                Columns.Add("ExternalID", typeof(int));
                Columns.Add("ToReplicate", typeof(bool));
                PrimaryKey = new DataColumn[] { Columns["WineTypologyID"] };
            }

            public DataColumn WineTypologyIDColumn
            {
                get { return Columns["WineTypologyID"]; }
            }

            protected override DataTable CreateInstance()
            {
                return new WineTypologiesDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new WineTypologiesRow(builder);
            }

            protected override Type GetRowType()
            {
                return typeof(WineTypologiesRow);
            }
        }

        public class WineTypologiesRow : DataRow
        {
            internal WineTypologiesRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            public new WineTypologiesDataTable Table
            {
                get { return (WineTypologiesDataTable)base.Table; }
            }

            public int WineTypologyID
            {
                get { return (int)ValueOrThrow(this, "WineTypologyID"); }
                set { this["WineTypologyID"] = value; }
            }
        }

        /// <summary>
        /// Wine sub-typologies.
        /// </summary>
        public class WineSubTypologiesDataTable : TypedTableBase<WineSubTypologiesRow>
        {
            /// <summary>
            /// Unlike the other six tables, this one has no ExternalID or ToReplicate column. Code
            /// that reads those names generically across the master tables gets ArgumentException
            /// from the indexer on this table.
            /// </summary>
            public WineSubTypologiesDataTable()
            {
                TableName = "WineSubTypologies";
                DataColumn wineSubTypologyID = Columns.Add("WineSubTypologyID", typeof(int));
                wineSubTypologyID.AutoIncrement = true;
                wineSubTypologyID.AutoIncrementSeed = -1;
                wineSubTypologyID.AutoIncrementStep = -1;
                Columns.Add("WineSubTypologyCode", typeof(string));
                Columns.Add("WineSubTypologyDescription", typeof(string));
                PrimaryKey = new DataColumn[] { Columns["WineSubTypologyID"] };
            }

            public DataColumn WineSubTypologyIDColumn
            {
                get { return Columns["WineSubTypologyID"]; }
            }

            protected override DataTable CreateInstance()
            {
                return new WineSubTypologiesDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new WineSubTypologiesRow(builder);
            }

            protected override Type GetRowType()
            {
                return typeof(WineSubTypologiesRow);
            }
        }

        public class WineSubTypologiesRow : DataRow
        {
            internal WineSubTypologiesRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            public new WineSubTypologiesDataTable Table
            {
                get { return (WineSubTypologiesDataTable)base.Table; }
            }

            public int WineSubTypologyID
            {
                get { return (int)ValueOrThrow(this, "WineSubTypologyID"); }
                set { this["WineSubTypologyID"] = value; }
            }
        }

        /// <summary>
        /// Density typologies.
        /// </summary>
        public class DensityTypologiesDataTable : TypedTableBase<DensityTypologiesRow>
        {
            public DensityTypologiesDataTable()
            {
                TableName = "DensityTypologies";
                DataColumn densityTypologyID = Columns.Add("DensityTypologyID", typeof(int));
                densityTypologyID.AutoIncrement = true;
                densityTypologyID.AutoIncrementSeed = -1;
                densityTypologyID.AutoIncrementStep = -1;
                Columns.Add("DensityDescription", typeof(string));
                // DensityValue is stored as decimal, so row["DensityValue"] returns a boxed
                // decimal or DBNull, never a double.
                Columns.Add("DensityValue", typeof(decimal));
                Columns.Add("ExternalID", typeof(int));
                Columns.Add("ToReplicate", typeof(bool));
                PrimaryKey = new DataColumn[] { Columns["DensityTypologyID"] };
            }

            public DataColumn DensityTypologyIDColumn
            {
                get { return Columns["DensityTypologyID"]; }
            }

            protected override DataTable CreateInstance()
            {
                return new DensityTypologiesDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new DensityTypologiesRow(builder);
            }

            protected override Type GetRowType()
            {
                return typeof(DensityTypologiesRow);
            }
        }

        public class DensityTypologiesRow : DataRow
        {
            internal DensityTypologiesRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            public new DensityTypologiesDataTable Table
            {
                get { return (DensityTypologiesDataTable)base.Table; }
            }

            public int DensityTypologyID
            {
                get { return (int)ValueOrThrow(this, "DensityTypologyID"); }
                set { this["DensityTypologyID"] = value; }
            }
        }

        /// <summary>
        /// Bottle typologies.
        /// </summary>
        public class BottleTypologiesDataTable : TypedTableBase<BottleTypologiesRow>
        {
            public BottleTypologiesDataTable()
            {
                TableName = "BottleTypologies";
                DataColumn bottleTypologyID = Columns.Add("BottleTypologyID", typeof(int));
                bottleTypologyID.AutoIncrement = true;
                bottleTypologyID.AutoIncrementSeed = -1;
                bottleTypologyID.AutoIncrementStep = -1;
                Columns.Add("BottleTypologyDescription", typeof(string));
                // BottleTypologyValue, like DensityValue, is decimal, so callers unbox it with
                // (decimal) after checking for DBNull.
                Columns.Add("BottleTypologyValue", typeof(decimal));
                Columns.Add("ExternalID", typeof(int));
                Columns.Add("ToReplicate", typeof(bool));
                PrimaryKey = new DataColumn[] { Columns["BottleTypologyID"] };
            }

            public DataColumn BottleTypologyIDColumn
            {
                get { return Columns["BottleTypologyID"]; }
            }

            protected override DataTable CreateInstance()
            {
                return new BottleTypologiesDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new BottleTypologiesRow(builder);
            }

            protected override Type GetRowType()
            {
                return typeof(BottleTypologiesRow);
            }
        }

        public class BottleTypologiesRow : DataRow
        {
            internal BottleTypologiesRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            public new BottleTypologiesDataTable Table
            {
                get { return (BottleTypologiesDataTable)base.Table; }
            }

            public int BottleTypologyID
            {
                // Casting with (int) works because the ID column is typed int; DBNull never
                // reaches the cast because ValueOrThrow throws first.
                get { return (int)ValueOrThrow(this, "BottleTypologyID"); }
                set { this["BottleTypologyID"] = value; }
            }
        }

        public partial class WinesRow
        {
            /// <summary>
            /// Gives Wines rows the same typed Table accessor as the row classes above. The cast
            /// assumes the row was created by a WinesDataTable, which is what that table's row
            /// factory produces.
            /// </summary>
            public new WinesDataTable Table
            {
                get { return (WinesDataTable)base.Table; }
            }
        }
    }
}
