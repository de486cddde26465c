/*
 * Defines the typed dataset that carries cards: a single Cards table of fifteen columns keyed by
 * CardID and PlantFinal, whose rows expose every column except ToReplicate as a typed property.
 * Getters go through ValueOrThrow, so reading a null column throws StrongTypingException, and the
 * Set...Null methods are how a null is stored. The table overrides make DataTable create CardsRow
 * objects, which the cast in NewCardsRow relies on.
 */
using System;
using System.Data;

namespace PelraLin.Kernel.BE
{
    /// <summary>
    /// The cards the plant has written.
    /// </summary>
    public class CardsDS : DataSet
    {
        public CardsDS()
        {
            DataSetName = "CardsDS";
            // The table is created under the name Cards, which is the name the Cards property
            // looks up.
            Tables.Add(new CardsDataTable());
        }

        public CardsDataTable Cards
        {
            // The cast holds as long as the table named Cards is the one the constructor added.
            get { return (CardsDataTable)Tables["Cards"]; }
        }

        /// <summary>
        /// The value of a column, or StrongTypingException when it is DBNull, as typed rows do.
        /// </summary>
        private static object ValueOrThrow(DataRow row, string columnName)
        {
            object value = row[columnName];
            if (value == DBNull.Value)
            {
                // Example: after SetAmountNull, reading Amount throws here with column Amount and
                // table Cards in the message, instead of an invalid-cast error from unboxing.
                throw new StrongTypingException("The value for column '" + columnName + "' in table '" + row.Table.TableName + "' is DBNull.", null);
            }
            return value;
        }

        /// <summary>
        /// Cards written by the plant, one row per card number and plant.
        /// </summary>
        public class CardsDataTable : TypedTableBase<CardsRow>
        {
            public CardsDataTable()
            {
                TableName = "Cards";
                Columns.Add("CardID", typeof(int));
                Columns.Add("CardTypology", typeof(int));
                Columns.Add("Enabled", typeof(bool));
                Columns.Add("Blacklisted", typeof(bool));
                Columns.Add("ExpireDate", typeof(DateTime));
                Columns.Add("CustomerID", typeof(int));
                Columns.Add("UserID", typeof(int));
                Columns.Add("PreloadedAmount", typeof(decimal));
                Columns.Add("MaxMontlyAmount", typeof(decimal));
                Columns.Add("MaxAmountAvailable", typeof(decimal));
                Columns.Add("Amount", typeof(decimal));
                Columns.Add("Caution", typeof(decimal));
                Columns.Add("TableNumber", typeof(string));
                Columns.Add("PlantFinal", typeof(string));
                // ToReplicate has no typed property; SELECT * fills it, and the SqlClient adapter
                // sets it in the database through MarkToReplicate.
                Columns.Add("ToReplicate", typeof(bool));
                // Setting the key makes CardID and PlantFinal unique together and not nullable, so
                // a second row with the same pair, or a null in either column, throws.
                PrimaryKey = new DataColumn[] { Columns["CardID"], Columns["PlantFinal"] };
            }

            public DataColumn CardIDColumn
            {
                get { return Columns["CardID"]; }
            }

            public DataColumn PlantFinalColumn
            {
                get { return Columns["PlantFinal"]; }
            }

            public CardsRow NewCardsRow()
            {
                // NewRow goes through NewRowFromBuilder below, which is why this cast succeeds.
                return (CardsRow)NewRow();
            }

            public void AddCardsRow(CardsRow row)
            {
                // Rows.Add checks the key, so a duplicate CardID and PlantFinal pair throws while
                // the dataset enforces constraints.
                Rows.Add(row);
            }

            protected override DataTable CreateInstance()
            {
                // DataTable calls this when it copies its structure, as Clone and Copy do, so
                // every copy is again a CardsDataTable.
                return new CardsDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                // Every row the table creates, including rows filled from the database, is a
                // CardsRow.
                return new CardsRow(builder);
            }

            protected override Type GetRowType()
            {
                // Tells DataTable the row type to use for its typed row arrays.
                return typeof(CardsRow);
            }
        }

        public class CardsRow : DataRow
        {
            internal CardsRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            public int CardID
            {
                // Each getter casts the value ValueOrThrow returns, so a null column throws
                // instead of giving a default value.
                get { return (int)ValueOrThrow(this, "CardID"); }
                set { this["CardID"] = value; }
            }

            public int CardTypology
            {
                get { return (int)ValueOrThrow(this, "CardTypology"); }
                set { this["CardTypology"] = value; }
            }

            public bool Enabled
            {
                get { return (bool)ValueOrThrow(this, "Enabled"); }
                set { this["Enabled"] = value; }
            }

            public bool Blacklisted
            {
                get { return (bool)ValueOrThrow(this, "Blacklisted"); }
                set { this["Blacklisted"] = value; }
            }

            public DateTime ExpireDate
            {
                // ExpireDate is the only column with an IsNull check; test IsExpireDateNull before
                // reading it.
                get { return (DateTime)ValueOrThrow(this, "ExpireDate"); }
                set { this["ExpireDate"] = value; }
            }

            public int CustomerID
            {
                get { return (int)ValueOrThrow(this, "CustomerID"); }
                set { this["CustomerID"] = value; }
            }

            public int UserID
            {
                get { return (int)ValueOrThrow(this, "UserID"); }
                set { this["UserID"] = value; }
            }

            public decimal PreloadedAmount
            {
                get { return (decimal)ValueOrThrow(this, "PreloadedAmount"); }
                set { this["PreloadedAmount"] = value; }
            }

            public decimal MaxMontlyAmount
            {
                get { return (decimal)ValueOrThrow(this, "MaxMontlyAmount"); }
                set { this["MaxMontlyAmount"] = value; }
            }

            public decimal MaxAmountAvailable
            {
                get { return (decimal)ValueOrThrow(this, "MaxAmountAvailable"); }
                set { this["MaxAmountAvailable"] = value; }
            }

            public decimal Amount
            {
                get { return (decimal)ValueOrThrow(this, "Amount"); }
                set { this["Amount"] = value; }
            }

            public decimal Caution
            {
                get { return (decimal)ValueOrThrow(this, "Caution"); }
                set { this["Caution"] = value; }
            }

            public string TableNumber
            {
                get { return (string)ValueOrThrow(this, "TableNumber"); }
                set { this["TableNumber"] = value; }
            }

            public string PlantFinal
            {
                get { return (string)ValueOrThrow(this, "PlantFinal"); }
                set { this["PlantFinal"] = value; }
            }

            public bool IsExpireDateNull()
            {
                return IsNull("ExpireDate");
            }

            public void SetExpireDateNull()
            {
                // Setters store values through the indexer, and the Set...Null methods are how
                // DBNull is stored; there are none for CardID, CardTypology, Enabled, Blacklisted
                // or PlantFinal.
                this["ExpireDate"] = DBNull.Value;
            }

            public void SetCustomerIDNull()
            {
                this["CustomerID"] = DBNull.Value;
            }

            public void SetUserIDNull()
            {
                this["UserID"] = DBNull.Value;
            }

            public void SetPreloadedAmountNull()
            {
                this["PreloadedAmount"] = DBNull.Value;
            }

            public void SetMaxMontlyAmountNull()
            {
                this["MaxMontlyAmount"] = DBNull.Value;
            }

            public void SetMaxAmountAvailableNull()
            {
                this["MaxAmountAvailable"] = DBNull.Value;
            }

            public void SetAmountNull()
            {
                this["Amount"] = DBNull.Value;
            }

            public void SetCautionNull()
            {
                this["Caution"] = DBNull.Value;
            }

            public void SetTableNumberNull()
            {
                // After this, the TableNumber getter throws StrongTypingException instead of
                // returning null, even though the column holds strings.
                this["TableNumber"] = DBNull.Value;
            }
        }
    }
}
