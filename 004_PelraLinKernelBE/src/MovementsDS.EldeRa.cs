/*
 * Adds two typed tables, AmountsMovements and BottleTransactions, to MovementsDS on demand and
 * gives each one typed rows. Each table property looks its table up by name. Only when that lookup
 * returns null does it build the table and register it through AddEldeRaTable, so the first read
 * creates the table and later reads, including reads on a clone or after a merge, find the
 * instance already in Tables. Row getters read through ValueOrThrow, which turns an empty (DBNull)
 * cell into a StrongTypingException, while setters write straight into the row. Both tables number
 * new rows downward from -1 through an auto-increment primary key.
 */
using System;
using System.Data;

namespace PelraLin.Kernel.BE
{
    /// <summary>
    /// The movement tables EldeRa reads and writes.
    /// </summary>
    public partial class MovementsDS
    {
        /// <summary>
        /// Reading this property can change the DataSet: when no table named AmountsMovements
        /// exists, one is created and added. If a table of that name exists but is not an
        /// AmountsMovementsDataTable, the cast throws InvalidCastException instead of replacing it.
        /// </summary>
        public AmountsMovementsDataTable AmountsMovements
        {
            get { return (AmountsMovementsDataTable)(Tables["AmountsMovements"] ?? AddEldeRaTable(new AmountsMovementsDataTable())); }
        }

        /// <summary>
        /// The same lookup-or-add rule, keyed on BottleTransactions. The looked-up name must equal
        /// the TableName the constructor sets. Otherwise the lookup misses every time, and the
        /// second read tries to add another table with a name already taken, which Tables.Add
        /// rejects.
        /// </summary>
        public BottleTransactionsDataTable BottleTransactions
        {
            get { return (BottleTransactionsDataTable)(Tables["BottleTransactions"] ?? AddEldeRaTable(new BottleTransactionsDataTable())); }
        }

        /// <summary>
        /// Adds a table the first time it is asked for. Tables already there (a clone, a merge)
        /// are found by name.
        /// </summary>
        private DataTable AddEldeRaTable(DataTable table)
        {
            // This is reached only after the name lookup returned null, so the name is free.
            // Tables.Add ties the table to this DataSet, and that is what later lookups by name
            // find.
            Tables.Add(table);
            // Returning the same instance lets the property's ?? expression pass the new table
            // straight to its cast.
            return table;
        }

        /// <summary>
        /// The value of a column, or StrongTypingException when it is DBNull, as typed rows do.
        /// </summary>
        private static object ValueOrThrow(DataRow row, string columnName)
        {
            // An unknown column name makes the DataRow indexer throw ArgumentException before the
            // null check is reached.
            object value = row[columnName];
            // DBNull.Value is a singleton, so a reference comparison is enough to spot an empty
            // cell.
            if (value == DBNull.Value)
            {
                // The message names both the column and the table, for example column 'Cost' in
                // table 'AmountsMovements', so the failing cell can be found from the message
                // alone. Callers avoid the throw by testing IsNull on the column first.
                throw new StrongTypingException("The value for column '" + columnName + "' in table '" + row.Table.TableName + "' is DBNull.", null);
            }
            return value;
        }

        /// <summary>
        /// Money movements of the cards: loads, sales, refunds, cautions.
        /// </summary>
        public class AmountsMovementsDataTable : TypedTableBase<AmountsMovementsRow>
        {
            public AmountsMovementsDataTable()
            {
                TableName = "AmountsMovements";
                // The key counts down. With seed -1 and step -1, the first generated ID is -1, the
                // next -2, and so on. Locally made keys are therefore negative and stay apart from
                // any positive keys loaded into the table.
                DataColumn amountsMovementID = Columns.Add("AmountsMovementID", typeof(int));
                amountsMovementID.AutoIncrement = true;
                amountsMovementID.AutoIncrementSeed = -1;
                amountsMovementID.AutoIncrementStep = -1;
                Columns.Add("MovementDate", typeof(DateTime));
                Columns.Add("DispenserCode", typeof(short));
                Columns.Add("PlantFinal", typeof(string));
                Columns.Add("TapPosition", typeof(short));
                Columns.Add("CardID", typeof(int));
                Columns.Add("CardTypology", typeof(int));
                Columns.Add("CardPlantFinal", typeof(string));
                Columns.Add("Amount", typeof(decimal));
                Columns.Add("Volume", typeof(int));
                Columns.Add("Reason", typeof(int));
                Columns.Add("WineID", typeof(int));
                Columns.Add("Note", typeof(string));
                Columns.Add("BottleTransactionID", typeof(int));
                Columns.Add("Cost", typeof(decimal));
                Columns.Add("ExternalID", typeof(int));
                // Setting PrimaryKey puts a unique, non-null rule on the ID. Adding a row with a
                // repeated ID raises ConstraintException, and Rows.Find can locate rows by ID.
                PrimaryKey = new DataColumn[] { Columns["AmountsMovementID"] };
            }

            public DataColumn AmountsMovementIDColumn
            {
                get { return Columns["AmountsMovementID"]; }
            }

            /// <summary>
            /// NewRow builds the row through NewRowFromBuilder, which is why the cast holds. The
            /// row stays detached until AddAmountsMovementsRow attaches it.
            /// </summary>
            public AmountsMovementsRow NewAmountsMovementsRow()
            {
                return (AmountsMovementsRow)NewRow();
            }

            public void AddAmountsMovementsRow(AmountsMovementsRow row)
            {
                Rows.Add(row);
            }

            public void RemoveAmountsMovementsRow(AmountsMovementsRow row)
            {
                // Rows.Remove takes the row out entirely instead of marking it Deleted, so no
                // pending deletion is left for a later update to send.
                Rows.Remove(row);
            }

            /// <summary>
            /// Clone and Copy create the copy through CreateInstance. The copy is therefore an
            /// AmountsMovementsDataTable with the same columns, and the property casts depend on
            /// that.
            /// </summary>
            protected override DataTable CreateInstance()
            {
                return new AmountsMovementsDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new AmountsMovementsRow(builder);
            }

            protected override Type GetRowType()
            {
                return typeof(AmountsMovementsRow);
            }
        }

        public class AmountsMovementsRow : DataRow
        {
            internal AmountsMovementsRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            public new AmountsMovementsDataTable Table
            {
                get { return (AmountsMovementsDataTable)base.Table; }
            }

            /// <summary>
            /// Getters unbox through ValueOrThrow, so an empty cell throws StrongTypingException
            /// rather than InvalidCastException. Setters box the value and let the column check its
            /// type.
            /// </summary>
            public int AmountsMovementID
            {
                get { return (int)ValueOrThrow(this, "AmountsMovementID"); }
                set { this["AmountsMovementID"] = value; }
            }

            public DateTime MovementDate
            {
                get { return (DateTime)ValueOrThrow(this, "MovementDate"); }
                set { this["MovementDate"] = value; }
            }

            /// <summary>
            /// Unboxing needs the exact stored type, so this getter casts to short to match the
            /// column type set in the constructor. If one changes without the other, every read
            /// throws InvalidCastException.
            /// </summary>
            public short DispenserCode
            {
                get { return (short)ValueOrThrow(this, "DispenserCode"); }
                set { this["DispenserCode"] = value; }
            }

            public string PlantFinal
            {
                get { return (string)ValueOrThrow(this, "PlantFinal"); }
                set { this["PlantFinal"] = value; }
            }

            public short TapPosition
            {
                get { return (short)ValueOrThrow(this, "TapPosition"); }
                set { this["TapPosition"] = value; }
            }

            public int CardID
            {
                get { return (int)ValueOrThrow(this, "CardID"); }
                set { this["CardID"] = value; }
            }

            public int CardTypology
            {
                get { return (int)ValueOrThrow(this, "CardTypology"); }
                set { this["CardTypology"] = value; }
            }

            public string CardPlantFinal
            {
                get { return (string)ValueOrThrow(this, "CardPlantFinal"); }
                set { this["CardPlantFinal"] = value; }
            }

            public decimal Amount
            {
                get { return (decimal)ValueOrThrow(this, "Amount"); }
                set { this["Amount"] = value; }
            }

            public int Volume
            {
                get { return (int)ValueOrThrow(this, "Volume"); }
                set { this["Volume"] = value; }
            }

            public int Reason
            {
                get { return (int)ValueOrThrow(this, "Reason"); }
                set { this["Reason"] = value; }
            }

            public int WineID
            {
                get { return (int)ValueOrThrow(this, "WineID"); }
                set { this["WineID"] = value; }
            }

            public string Note
            {
                get { return (string)ValueOrThrow(this, "Note"); }
                set { this["Note"] = value; }
            }

            public int BottleTransactionID
            {
                get { return (int)ValueOrThrow(this, "BottleTransactionID"); }
                set { this["BottleTransactionID"] = value; }
            }

            public decimal Cost
            {
                get { return (decimal)ValueOrThrow(this, "Cost"); }
                set { this["Cost"] = value; }
            }

            public bool IsDispenserCodeNull()
            {
                return IsNull("DispenserCode");
            }

            public bool IsTapPositionNull()
            {
                return IsNull("TapPosition");
            }

            public bool IsVolumeNull()
            {
                return IsNull("Volume");
            }

            public bool IsWineIDNull()
            {
                return IsNull("WineID");
            }

            /// <summary>
            /// After this call, reading Note throws StrongTypingException until a value is set
            /// again.
            /// </summary>
            public void SetNoteNull()
            {
                this["Note"] = DBNull.Value;
            }

            public void SetPlantFinalNull()
            {
                this["PlantFinal"] = DBNull.Value;
            }

            public void SetDispenserCodeNull()
            {
                this["DispenserCode"] = DBNull.Value;
            }

            public void SetTapPositionNull()
            {
                this["TapPosition"] = DBNull.Value;
            }

            public void SetBottleTransactionIDNull()
            {
                this["BottleTransactionID"] = DBNull.Value;
            }

            public void SetCostNull()
            {
                this["Cost"] = DBNull.Value;
            }
        }

        /// <summary>
        /// Bottles put on and taken off the dispenser taps.
        /// </summary>
        public class BottleTransactionsDataTable : TypedTableBase<BottleTransactionsRow>
        {
            public BottleTransactionsDataTable()
            {
                TableName = "BottleTransactions";
                // This uses the same countdown scheme as AmountsMovementID: generated bottle
                // transaction IDs run -1, -2, -3 and so on.
                DataColumn bottleTransactionID = Columns.Add("BottleTransactionID", typeof(int));
                bottleTransactionID.AutoIncrement = true;
                bottleTransactionID.AutoIncrementSeed = -1;
                bottleTransactionID.AutoIncrementStep = -1;
                Columns.Add("DispenserCode", typeof(short));
                Columns.Add("TapPosition", typeof(short));
                Columns.Add("InsertionWorkCardID", typeof(int));
                Columns.Add("InsertionTime", typeof(DateTime));
                Columns.Add("WineID", typeof(int));
                Columns.Add("VolumeAtInsertionTime", typeof(int));
                Columns.Add("RemovingWorkCardID", typeof(int));
                Columns.Add("RemovingTime", typeof(DateTime));
                Columns.Add("VolumeAtRemovingTime", typeof(int));
                Columns.Add("ExternalID", typeof(int));
                Columns.Add("PlantFinal", typeof(string));
                Columns.Add("OfferID", typeof(int));
                PrimaryKey = new DataColumn[] { Columns["BottleTransactionID"] };
            }

            public DataColumn BottleTransactionIDColumn
            {
                get { return Columns["BottleTransactionID"]; }
            }

            protected override DataTable CreateInstance()
            {
                return new BottleTransactionsDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new BottleTransactionsRow(builder);
            }

            protected override Type GetRowType()
            {
                return typeof(BottleTransactionsRow);
            }
        }

        public class BottleTransactionsRow : DataRow
        {
            internal BottleTransactionsRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            public new BottleTransactionsDataTable Table
            {
                get { return (BottleTransactionsDataTable)base.Table; }
            }

            /// <summary>
            /// Reads the primary key, which the auto-increment counter fills unless a caller sets
            /// it explicitly.
            /// </summary>
            public int BottleTransactionID
            {
                get { return (int)ValueOrThrow(this, "BottleTransactionID"); }
                set { this["BottleTransactionID"] = value; }
            }
        }
    }
}
