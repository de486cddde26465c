// Typed DataSet of the dispensers, in plain form: DispenserHelper reads the product code of a dispenser row.
namespace PelraLin.Kernel.BE {
    public partial class DispensersDS : global::System.Data.DataSet {
        /// <summary>
        /// Holds the table that the Dispensers property returns; InitClass creates and adds it at
        /// construction, and Clone's call to InitVars re-reads it from Tables by name.
        /// </summary>
        private DispensersDataTable tableDispensers;
        public DispensersDS() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }
        public DispensersDataTable Dispensers { get { return this.tableDispensers; } }
        public override global::System.Data.DataSet Clone() {
            // base.Clone gives a DispensersDS with the same schema. InitVars then points the typed
            // field, and through it the ProductCode column field, at the table stored under the
            // name Dispensers in the copy.
            DispensersDS cln = ((DispensersDS)(base.Clone()));
            cln.InitVars();
            return cln;
        }
        internal void InitVars() {
            // The lookup by name gives null when no Dispensers table exists, and the guard below
            // then skips column rebinding. A table under that name that is not a
            // DispensersDataTable makes this cast throw InvalidCastException.
            this.tableDispensers = ((DispensersDataTable)(base.Tables["Dispensers"]));
            if ((this.tableDispensers != null)) {
                this.tableDispensers.InitVars();
            }
        }
        private void InitClass() {
            this.DataSetName = "DispensersDS";
            this.EnforceConstraints = true;
            this.tableDispensers = new DispensersDataTable();
            base.Tables.Add(this.tableDispensers);
        }
        public partial class DispensersDataTable : global::System.Data.TypedTableBase<DispensersRow> {
            private global::System.Data.DataColumn columnProductCode;
            public DispensersDataTable() {
                this.TableName = "Dispensers";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            public global::System.Data.DataColumn ProductCodeColumn { get { return this.columnProductCode; } }
            internal void InitVars() {
                // Rebinds the column by name. If the table has no ProductCode column, the field
                // and ProductCodeColumn become null.
                this.columnProductCode = base.Columns["ProductCode"];
            }
            public DispensersRow NewDispensersRow() { return ((DispensersRow)(this.NewRow())); }
            /// <summary>
            /// Makes NewRow build DispensersRow instances, which is what lets the cast in
            /// NewDispensersRow succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new DispensersRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(DispensersRow); }
            private void InitClass() {
                this.columnProductCode = new global::System.Data.DataColumn("ProductCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnProductCode);
            }
        }
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class DispensersRow : global::System.Data.DataRow {
            private DispensersDataTable tableDispensers;
            /// <summary>
            /// Caches the owning table once, so the accessor can reach its column object on every
            /// read and write.
            /// </summary>
            internal DispensersRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableDispensers = ((DispensersDataTable)(this.Table)); }
            /// <summary>
            /// The column is created with no default value, so a new row holds DBNull here, and
            /// reading ProductCode before a string is set throws InvalidCastException.
            /// </summary>
            public string ProductCode { get { return ((string)(this[this.tableDispensers.ProductCodeColumn])); } set { this[this.tableDispensers.ProductCodeColumn] = value; } }
        }
    }
}
