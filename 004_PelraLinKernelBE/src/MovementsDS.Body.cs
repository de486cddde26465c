// Completes the typed DataSet MovementsDS: the parts its designer files in this folder leave out
// (DataSet body, missing table members, row classes, row-change event types), in plain form.
namespace PelraLin.Kernel.BE {
    public partial class MovementsDS : global::System.Data.DataSet {
        private AmountsMovementsForUlyssesDataTable tableAmountsMovementsForUlysses;
        private BottleTransactionsForUlyssesDataTable tableBottleTransactionsForUlysses;
        public MovementsDS() {
            // BeginInit and EndInit bracket the table setup so the DataSet treats it as one
            // initialization pass. InitClass must stay between the two calls, and nothing should
            // read the typed table properties until EndInit has returned.
            this.BeginInit();
            // Creates both tables and registers them in Tables. After this call, neither cached
            // table field is null.
            this.InitClass();
            this.EndInit();
        }
        /// <summary>
        /// Content visibility makes a designer serializer write out the contents of the table
        /// rather than assign the property. The property has no setter, so assigning it could not
        /// work anyway.
        /// </summary>
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        public AmountsMovementsForUlyssesDataTable AmountsMovementsForUlysses { get { return this.tableAmountsMovementsForUlysses; } }
        /// <summary>
        /// Same designer rule as the other table property. The table object is fixed, and only its
        /// contents are serialized.
        /// </summary>
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        public BottleTransactionsForUlyssesDataTable BottleTransactionsForUlysses { get { return this.tableBottleTransactionsForUlysses; } }
        /// <summary>
        /// DataSet.Clone copies the structure of the set (tables, columns and constraints) but no
        /// rows. The override adds only the step that re-points the typed table fields at the
        /// tables inside the copy.
        /// </summary>
        public override global::System.Data.DataSet Clone() {
            // The cast relies on the base Clone creating its copy as this same runtime type. If it
            // produced a plain DataSet, this line would throw InvalidCastException.
            MovementsDS cln = ((MovementsDS)(base.Clone()));
            // Re-reads both cached fields from the clone's own Tables collection by name. Without
            // this, the clone's typed properties could return table objects that are not in its
            // Tables collection. Callers would then see rows added through Tables missing from the
            // typed property, or the reverse.
            cln.InitVars();
            // The clone is returned with its typed fields bound. It has the same table names as
            // this set and holds no rows.
            return cln;
        }
        /// <summary>
        /// Rebinds both cached table fields by name from Tables. It is internal, so other code in
        /// the assembly can call it after replacing the table objects, as Clone does. Calling it
        /// twice in a row leaves the fields the same, because it only reads the collection.
        /// </summary>
        internal void InitVars() {
            // Looks the table up by name, so this string must match the TableName set in the table
            // constructor. A missing name yields null and leaves the field null. A table of that
            // name but of another class makes the cast throw InvalidCastException.
            this.tableAmountsMovementsForUlysses = ((AmountsMovementsForUlyssesDataTable)(base.Tables["AmountsMovementsForUlysses"]));
            // The null check lets a set that lacks this table still finish rebinding.
            // AmountsMovementsForUlysses then returns null instead of the call failing here.
            if ((this.tableAmountsMovementsForUlysses != null)) {
                // Passes the call on to the table's own InitVars. This happens only for a table
                // that was actually found in Tables.
                this.tableAmountsMovementsForUlysses.InitVars();
            }
            // Same name-based lookup for the second table. The string must equal the name that the
            // BottleTransactionsForUlyssesDataTable gives itself.
            this.tableBottleTransactionsForUlysses = ((BottleTransactionsForUlyssesDataTable)(base.Tables["BottleTransactionsForUlysses"]));
            // Guards the nested call independently of the first table. If one table is missing and
            // the other is present, the present one still gets rebound.
            if ((this.tableBottleTransactionsForUlysses != null)) {
                this.tableBottleTransactionsForUlysses.InitVars();
            }
        }
        /// <summary>
        /// Builds the whole schema from nothing. It is called from the constructor, and the order
        /// of steps is: name the set, switch on constraint checking, then create and add each
        /// table.
        /// </summary>
        private void InitClass() {
            // DataSetName becomes the root element name when WriteXml or WriteXmlSchema writes
            // this set. Changing the string changes the XML that readers of that output expect.
            this.DataSetName = "MovementsDS";
            // With enforcement on, an add or edit that breaks a unique, primary key or foreign key
            // constraint of a table throws ConstraintException at once. Bulk loads that must pass
            // through broken states need this switched off first and back on afterwards, and
            // switching it back on re-checks every row.
            this.EnforceConstraints = true;
            // The table constructor names the table and builds its columns before the Add below.
            // The table therefore joins Tables already complete, and it joins under the name
            // InitVars later looks up.
            this.tableAmountsMovementsForUlysses = new AmountsMovementsForUlyssesDataTable();
            // Registers the table under its TableName. A second table with the same name in the
            // same namespace would make Tables.Add throw DuplicateNameException, so the two tables
            // must keep distinct names.
            base.Tables.Add(this.tableAmountsMovementsForUlysses);
            // The second table is created only after the first is in Tables. The order of the two
            // adds sets their index order in Tables: index 0 is amounts movements and index 1 is
            // bottle transactions.
            this.tableBottleTransactionsForUlysses = new BottleTransactionsForUlyssesDataTable();
            // After this add, both typed fields and both Tables entries refer to the same two
            // objects, which is the state InitVars restores after Clone.
            base.Tables.Add(this.tableBottleTransactionsForUlysses);
        }
        /// <summary>
        /// Turns the set's structure into an XmlSchema object by writing the XSD text into memory
        /// and parsing it back. The result describes the same table and column layout that
        /// WriteXmlSchema produces.
        /// </summary>
        protected override global::System.Xml.Schema.XmlSchema GetSchemaSerializable() {
            global::System.IO.MemoryStream stream = new global::System.IO.MemoryStream();
            // Passing null as the encoding makes XmlTextWriter write UTF-8 and leave the encoding
            // attribute out of the XML declaration. The parser below then reads the bytes with its
            // default UTF-8 detection.
            this.WriteXmlSchema(new global::System.Xml.XmlTextWriter(stream, null));
            // Writing leaves the stream position at the end of the written bytes. Without the
            // rewind, the reader would start at the end, find no document, and fail.
            stream.Position = 0;
            // The null validation handler means any error found while parsing the schema is thrown
            // as an exception rather than reported and skipped.
            return global::System.Xml.Schema.XmlSchema.Read(new global::System.Xml.XmlTextReader(stream), null);
        }
        /// <summary>
        /// Static entry point that hands a caller's schema set the type describing this DataSet. It
        /// returns a wildcard type and adds the real element definitions to the set passed in.
        /// </summary>
        public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedDataSetSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
            // A throwaway instance is built only to obtain its namespace and its schema. It costs
            // one full construction of both tables on every call.
            MovementsDS ds = new MovementsDS();
            global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
            global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
            // The xs:any particle is limited to the set's namespace. Any element from that
            // namespace is accepted where this type is used, and elements from other namespaces
            // are not.
            global::System.Xml.Schema.XmlSchemaAny any = new global::System.Xml.Schema.XmlSchemaAny();
            any.Namespace = ds.Namespace;
            // The sequence has exactly one item, the wildcard, so the returned type carries no
            // element names of its own.
            sequence.Items.Add(any);
            type.Particle = sequence;
            // Reuses the memory round trip above to get the full XSD of the set, including both
            // tables and all their columns.
            global::System.Xml.Schema.XmlSchema dsSchema = ds.GetSchemaSerializable();
            // Adds the schema only when xs holds nothing yet for its target namespace. For
            // example, calling this twice with the same schema set adds the schema on the first
            // call and skips it on the second.
            if (!xs.Contains(dsSchema.TargetNamespace)) {
                xs.Add(dsSchema);
            }
            // The caller receives only the wildcard type. The element definitions it refers to
            // reach the caller through the schema now held in xs.
            return type;
        }
        public partial class AmountsMovementsForUlyssesDataTable {
            /// <summary>
            /// One DataColumn field per column of this table. The DataColumn properties below hand
            /// these out, and the row class reads and writes every cell through them. A field that
            /// is null when a row property runs makes the DataRow indexer fail instead of returning
            /// a value.
            /// </summary>
            private global::System.Data.DataColumn columnAmountsMovementID;
            private global::System.Data.DataColumn columnPlantFinal;
            /// <summary>
            /// The row class unboxes this column's values as DateTime, so the stored values must be
            /// DateTime for MovementDate to read.
            /// </summary>
            private global::System.Data.DataColumn columnMovementDate;
            /// <summary>
            /// Row reads unbox this column as short. A stored value of another numeric type, such
            /// as an int, makes the unboxing cast throw InvalidCastException even when the number
            /// itself would fit in a short.
            /// </summary>
            private global::System.Data.DataColumn columnDispenserCode;
            private global::System.Data.DataColumn columnDispenserTypologyCode;
            private global::System.Data.DataColumn columnDispenserFirmwareVersion;
            private global::System.Data.DataColumn columnProductCode;
            private global::System.Data.DataColumn columnSerialNumber;
            private global::System.Data.DataColumn columnTapPosition;
            /// <summary>
            /// Customer columns: CustomerID is read as int, CustomerBirthDate as DateTime, and
            /// every other customer column as string.
            /// </summary>
            private global::System.Data.DataColumn columnCustomerID;
            private global::System.Data.DataColumn columnCustomerCode;
            private global::System.Data.DataColumn columnCustomerSurname;
            private global::System.Data.DataColumn columnCustomerFirstName;
            private global::System.Data.DataColumn columnCustomerGender;
            private global::System.Data.DataColumn columnCustomerBirthDate;
            private global::System.Data.DataColumn columnCustomerAddress;
            private global::System.Data.DataColumn columnCustomerCity;
            private global::System.Data.DataColumn columnCustomerState;
            private global::System.Data.DataColumn columnCustomerStateCode;
            private global::System.Data.DataColumn columnCustomerPhone;
            private global::System.Data.DataColumn columnCustomerFax;
            private global::System.Data.DataColumn columnCustomerMobile;
            private global::System.Data.DataColumn columnCustomerEmail;
            private global::System.Data.DataColumn columnCustomerWebSite;
            private global::System.Data.DataColumn columnCustomerNote;
            /// <summary>
            /// Card columns: CardID and CardTypology are read as int, and CardPlantFinal as string.
            /// </summary>
            private global::System.Data.DataColumn columnCardID;
            private global::System.Data.DataColumn columnCardTypology;
            private global::System.Data.DataColumn columnCardPlantFinal;
            /// <summary>
            /// Cost and Amount are read as decimal, while Volume and Reason are read as int. Mixing
            /// these numeric types between column and row property makes reads throw.
            /// </summary>
            private global::System.Data.DataColumn columnCost;
            private global::System.Data.DataColumn columnAmount;
            private global::System.Data.DataColumn columnVolume;
            private global::System.Data.DataColumn columnReason;
            /// <summary>
            /// Wine columns start here. WineID, WineTypologyID and WineSubTypologyID are read as
            /// int, WineYear as short, and the codes, names and descriptions as string.
            /// </summary>
            private global::System.Data.DataColumn columnWineID;
            private global::System.Data.DataColumn columnWineBarCode;
            private global::System.Data.DataColumn columnWineLabelName;
            private global::System.Data.DataColumn columnWineYear;
            private global::System.Data.DataColumn columnWineTypologyID;
            private global::System.Data.DataColumn columnWineTypologyDescription;
            private global::System.Data.DataColumn columnWineSubTypologyID;
            private global::System.Data.DataColumn columnWineSubTypologyCode;
            private global::System.Data.DataColumn columnWineSubTypologyDescription;
            /// <summary>
            /// Thirteen producer columns, from WineProducerCode to WineProducerNote, all read as
            /// string by the row class.
            /// </summary>
            private global::System.Data.DataColumn columnWineProducerCode;
            private global::System.Data.DataColumn columnWineProducerName;
            private global::System.Data.DataColumn columnWineProducerResponsible;
            private global::System.Data.DataColumn columnWineProducerAddress;
            private global::System.Data.DataColumn columnWineProducerCity;
            private global::System.Data.DataColumn columnWineProducerState;
            private global::System.Data.DataColumn columnWineProducerStateCode;
            private global::System.Data.DataColumn columnWineProducerPhone;
            private global::System.Data.DataColumn columnWineProducerFax;
            private global::System.Data.DataColumn columnWineProducerMobile;
            private global::System.Data.DataColumn columnWineProducerEmail;
            private global::System.Data.DataColumn columnWineProducerWebSite;
            private global::System.Data.DataColumn columnWineProducerNote;
            /// <summary>
            /// Thirteen supplier columns, parallel in name and order to the producer block above,
            /// all read as string.
            /// </summary>
            private global::System.Data.DataColumn columnWineSupplierCode;
            private global::System.Data.DataColumn columnWineSupplierName;
            private global::System.Data.DataColumn columnWineSupplierResponsible;
            private global::System.Data.DataColumn columnWineSupplierAddress;
            private global::System.Data.DataColumn columnWineSupplierCity;
            private global::System.Data.DataColumn columnWineSupplierState;
            private global::System.Data.DataColumn columnWineSupplierStateCode;
            private global::System.Data.DataColumn columnWineSupplierPhone;
            private global::System.Data.DataColumn columnWineSupplierFax;
            private global::System.Data.DataColumn columnWineSupplierMobile;
            private global::System.Data.DataColumn columnWineSupplierEmail;
            private global::System.Data.DataColumn columnWineSupplierWebSite;
            private global::System.Data.DataColumn columnWineSupplierNote;
            /// <summary>
            /// WineZone is read as string, WinePurchasePrice and WineBottleSalesPrice as decimal,
            /// and WineBottleVolume as int.
            /// </summary>
            private global::System.Data.DataColumn columnWineZone;
            private global::System.Data.DataColumn columnWinePurchasePrice;
            private global::System.Data.DataColumn columnWineBottleVolume;
            private global::System.Data.DataColumn columnWineBottleSalesPrice;
            /// <summary>
            /// Trailing columns: Note, Blend, Alcool and DecanderWineCode are read as string, and
            /// ExternalID as int.
            /// </summary>
            private global::System.Data.DataColumn columnNote;
            private global::System.Data.DataColumn columnExternalID;
            private global::System.Data.DataColumn columnBlend;
            private global::System.Data.DataColumn columnAlcool;
            private global::System.Data.DataColumn columnDecanderWineCode;
            /// <summary>
            /// Creates a standalone table with all its columns and no rows. MovementsDS.InitClass
            /// calls this before adding the table to Tables.
            /// </summary>
            public AmountsMovementsForUlyssesDataTable() {
                // The name is set before the columns are built, and it is the key
                // MovementsDS.InitVars passes to Tables. Renaming it here without changing that
                // lookup string makes the typed property of a cloned set return null.
                this.TableName = "AmountsMovementsForUlysses";
                // BeginInit and EndInit bracket the column setup in InitClass, as the DataSet
                // constructor does for its tables.
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            /// <summary>
            /// Column accessors return the cached column objects. The row class uses them on every
            /// get and set, and callers can pass them to DataRow indexers, IsNull checks or Select
            /// and sort expressions built from their names.
            /// </summary>
            public global::System.Data.DataColumn AmountsMovementIDColumn { get { return this.columnAmountsMovementID; } }
            public global::System.Data.DataColumn PlantFinalColumn { get { return this.columnPlantFinal; } }
            /// <summary>
            /// Passes out the MovementDate column object. Holding it beyond a Clone keeps pointing
            /// at the original set's column, not the clone's.
            /// </summary>
            public global::System.Data.DataColumn MovementDateColumn { get { return this.columnMovementDate; } }
            public global::System.Data.DataColumn DispenserCodeColumn { get { return this.columnDispenserCode; } }
            public global::System.Data.DataColumn DispenserTypologyCodeColumn { get { return this.columnDispenserTypologyCode; } }
            public global::System.Data.DataColumn DispenserFirmwareVersionColumn { get { return this.columnDispenserFirmwareVersion; } }
            public global::System.Data.DataColumn ProductCodeColumn { get { return this.columnProductCode; } }
            public global::System.Data.DataColumn SerialNumberColumn { get { return this.columnSerialNumber; } }
            public global::System.Data.DataColumn TapPositionColumn { get { return this.columnTapPosition; } }
            /// <summary>
            /// Gives access to the CustomerID column. The row class reads it as int and has
            /// IsCustomerIDNull and SetCustomerIDNull for the empty case.
            /// </summary>
            public global::System.Data.DataColumn CustomerIDColumn { get { return this.columnCustomerID; } }
            public global::System.Data.DataColumn CustomerCodeColumn { get { return this.columnCustomerCode; } }
            public global::System.Data.DataColumn CustomerSurnameColumn { get { return this.columnCustomerSurname; } }
            public global::System.Data.DataColumn CustomerFirstNameColumn { get { return this.columnCustomerFirstName; } }
            public global::System.Data.DataColumn CustomerGenderColumn { get { return this.columnCustomerGender; } }
            public global::System.Data.DataColumn CustomerBirthDateColumn { get { return this.columnCustomerBirthDate; } }
            public global::System.Data.DataColumn CustomerAddressColumn { get { return this.columnCustomerAddress; } }
            public global::System.Data.DataColumn CustomerCityColumn { get { return this.columnCustomerCity; } }
            public global::System.Data.DataColumn CustomerStateColumn { get { return this.columnCustomerState; } }
            public global::System.Data.DataColumn CustomerStateCodeColumn { get { return this.columnCustomerStateCode; } }
            public global::System.Data.DataColumn CustomerPhoneColumn { get { return this.columnCustomerPhone; } }
            public global::System.Data.DataColumn CustomerFaxColumn { get { return this.columnCustomerFax; } }
            public global::System.Data.DataColumn CustomerMobileColumn { get { return this.columnCustomerMobile; } }
            public global::System.Data.DataColumn CustomerEmailColumn { get { return this.columnCustomerEmail; } }
            public global::System.Data.DataColumn CustomerWebSiteColumn { get { return this.columnCustomerWebSite; } }
            public global::System.Data.DataColumn CustomerNoteColumn { get { return this.columnCustomerNote; } }
            public global::System.Data.DataColumn CardIDColumn { get { return this.columnCardID; } }
            public global::System.Data.DataColumn CardTypologyColumn { get { return this.columnCardTypology; } }
            public global::System.Data.DataColumn CardPlantFinalColumn { get { return this.columnCardPlantFinal; } }
            /// <summary>
            /// Returns the Cost column, which the row class reads as decimal.
            /// </summary>
            public global::System.Data.DataColumn CostColumn { get { return this.columnCost; } }
            public global::System.Data.DataColumn AmountColumn { get { return this.columnAmount; } }
            public global::System.Data.DataColumn VolumeColumn { get { return this.columnVolume; } }
            public global::System.Data.DataColumn ReasonColumn { get { return this.columnReason; } }
            /// <summary>
            /// Returns the WineID column. It is read as int, unlike the wine codes and names next
            /// to it, which are strings.
            /// </summary>
            public global::System.Data.DataColumn WineIDColumn { get { return this.columnWineID; } }
            public global::System.Data.DataColumn WineBarCodeColumn { get { return this.columnWineBarCode; } }
            public global::System.Data.DataColumn WineLabelNameColumn { get { return this.columnWineLabelName; } }
            public global::System.Data.DataColumn WineYearColumn { get { return this.columnWineYear; } }
            public global::System.Data.DataColumn WineTypologyIDColumn { get { return this.columnWineTypologyID; } }
            public global::System.Data.DataColumn WineTypologyDescriptionColumn { get { return this.columnWineTypologyDescription; } }
            public global::System.Data.DataColumn WineSubTypologyIDColumn { get { return this.columnWineSubTypologyID; } }
            public global::System.Data.DataColumn WineSubTypologyCodeColumn { get { return this.columnWineSubTypologyCode; } }
            public global::System.Data.DataColumn WineSubTypologyDescriptionColumn { get { return this.columnWineSubTypologyDescription; } }
            public global::System.Data.DataColumn WineProducerCodeColumn { get { return this.columnWineProducerCode; } }
            public global::System.Data.DataColumn WineProducerNameColumn { get { return this.columnWineProducerName; } }
            public global::System.Data.DataColumn WineProducerResponsibleColumn { get { return this.columnWineProducerResponsible; } }
            public global::System.Data.DataColumn WineProducerAddressColumn { get { return this.columnWineProducerAddress; } }
            public global::System.Data.DataColumn WineProducerCityColumn { get { return this.columnWineProducerCity; } }
            public global::System.Data.DataColumn WineProducerStateColumn { get { return this.columnWineProducerState; } }
            public global::System.Data.DataColumn WineProducerStateCodeColumn { get { return this.columnWineProducerStateCode; } }
            public global::System.Data.DataColumn WineProducerPhoneColumn { get { return this.columnWineProducerPhone; } }
            public global::System.Data.DataColumn WineProducerFaxColumn { get { return this.columnWineProducerFax; } }
            public global::System.Data.DataColumn WineProducerMobileColumn { get { return this.columnWineProducerMobile; } }
            public global::System.Data.DataColumn WineProducerEmailColumn { get { return this.columnWineProducerEmail; } }
            public global::System.Data.DataColumn WineProducerWebSiteColumn { get { return this.columnWineProducerWebSite; } }
            public global::System.Data.DataColumn WineProducerNoteColumn { get { return this.columnWineProducerNote; } }
            public global::System.Data.DataColumn WineSupplierCodeColumn { get { return this.columnWineSupplierCode; } }
            public global::System.Data.DataColumn WineSupplierNameColumn { get { return this.columnWineSupplierName; } }
            public global::System.Data.DataColumn WineSupplierResponsibleColumn { get { return this.columnWineSupplierResponsible; } }
            public global::System.Data.DataColumn WineSupplierAddressColumn { get { return this.columnWineSupplierAddress; } }
            public global::System.Data.DataColumn WineSupplierCityColumn { get { return this.columnWineSupplierCity; } }
            public global::System.Data.DataColumn WineSupplierStateColumn { get { return this.columnWineSupplierState; } }
            public global::System.Data.DataColumn WineSupplierStateCodeColumn { get { return this.columnWineSupplierStateCode; } }
            public global::System.Data.DataColumn WineSupplierPhoneColumn { get { return this.columnWineSupplierPhone; } }
            public global::System.Data.DataColumn WineSupplierFaxColumn { get { return this.columnWineSupplierFax; } }
            public global::System.Data.DataColumn WineSupplierMobileColumn { get { return this.columnWineSupplierMobile; } }
            public global::System.Data.DataColumn WineSupplierEmailColumn { get { return this.columnWineSupplierEmail; } }
            public global::System.Data.DataColumn WineSupplierWebSiteColumn { get { return this.columnWineSupplierWebSite; } }
            public global::System.Data.DataColumn WineSupplierNoteColumn { get { return this.columnWineSupplierNote; } }
            /// <summary>
            /// WineZone column accessor. The three wine columns after it are priced or measured
            /// values, not text.
            /// </summary>
            public global::System.Data.DataColumn WineZoneColumn { get { return this.columnWineZone; } }
            public global::System.Data.DataColumn WinePurchasePriceColumn { get { return this.columnWinePurchasePrice; } }
            public global::System.Data.DataColumn WineBottleVolumeColumn { get { return this.columnWineBottleVolume; } }
            public global::System.Data.DataColumn WineBottleSalesPriceColumn { get { return this.columnWineBottleSalesPrice; } }
            public global::System.Data.DataColumn NoteColumn { get { return this.columnNote; } }
            /// <summary>
            /// Returns the ExternalID column, which the row class reads as int.
            /// </summary>
            public global::System.Data.DataColumn ExternalIDColumn { get { return this.columnExternalID; } }
            public global::System.Data.DataColumn BlendColumn { get { return this.columnBlend; } }
            public global::System.Data.DataColumn AlcoolColumn { get { return this.columnAlcool; } }
            /// <summary>
            /// Last column accessor of this table. Together the accessors cover every column field
            /// declared above, one accessor per field.
            /// </summary>
            public global::System.Data.DataColumn DecanderWineCodeColumn { get { return this.columnDecanderWineCode; } }
            /// <summary>
            /// Browsable(false) hides Count from property grids and data-binding property lists.
            /// Count simply mirrors Rows.Count and is read live on each call.
            /// </summary>
            [global::System.ComponentModel.Browsable(false)]
            public int Count { get { return this.Rows.Count; } }
            /// <summary>
            /// Typed access by position in Rows. An index below zero or at or above Count throws
            /// IndexOutOfRangeException. The cast assumes every row in this table is an
            /// AmountsMovementsForUlyssesRow, and a row of any other class would make it throw.
            /// </summary>
            public AmountsMovementsForUlyssesRow this[int index] { get { return ((AmountsMovementsForUlyssesRow)(this.Rows[index])); } }
            private AmountsMovementsForUlyssesRowChangeEventHandler ew, ex, ey, ez;
        }
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class AmountsMovementsForUlyssesRow : global::System.Data.DataRow {
            /// <summary>
            /// Cached typed table, set once by the constructor. Every property of the row uses it
            /// to reach the column objects, so those lookups need no cast per call.
            /// </summary>
            private AmountsMovementsForUlyssesDataTable tableAmountsMovementsForUlysses;
            /// <summary>
            /// Internal constructor: rows are created through the DataRowBuilder that the table
            /// passes in when a new row is made. The cast in the body holds only if that table is
            /// an AmountsMovementsForUlyssesDataTable.
            /// </summary>
            internal AmountsMovementsForUlyssesRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableAmountsMovementsForUlysses = ((AmountsMovementsForUlyssesDataTable)(this.Table)); }
            /// <summary>
            /// Reads the ID by unboxing the cell as int. There is no IsNull or SetNull pair for
            /// this column, so a DBNull here makes the getter throw InvalidCastException.
            /// </summary>
            public int AmountsMovementID { get { return ((int)(this[this.tableAmountsMovementsForUlysses.AmountsMovementIDColumn])); } set { this[this.tableAmountsMovementsForUlysses.AmountsMovementIDColumn] = value; } }
            /// <summary>
            /// String getters cast the cell directly. A cell holding DBNull throws
            /// InvalidCastException, so check IsPlantFinalNull before reading, and use
            /// SetPlantFinalNull to clear the value.
            /// </summary>
            public string PlantFinal { get { return ((string)(this[this.tableAmountsMovementsForUlysses.PlantFinalColumn])); } set { this[this.tableAmountsMovementsForUlysses.PlantFinalColumn] = value; } }
            /// <summary>
            /// Unboxes a DateTime and passes it through unchanged, including its Kind. A DBNull
            /// cell throws, so check IsMovementDateNull first.
            /// </summary>
            public global::System.DateTime MovementDate { get { return ((global::System.DateTime)(this[this.tableAmountsMovementsForUlysses.MovementDateColumn])); } set { this[this.tableAmountsMovementsForUlysses.MovementDateColumn] = value; } }
            /// <summary>
            /// The short property type limits values on write to -32768 through 32767 at compile
            /// time. On read, the stored value must be a boxed short, or unboxing throws.
            /// </summary>
            public short DispenserCode { get { return ((short)(this[this.tableAmountsMovementsForUlysses.DispenserCodeColumn])); } set { this[this.tableAmountsMovementsForUlysses.DispenserCodeColumn] = value; } }
            public string DispenserTypologyCode { get { return ((string)(this[this.tableAmountsMovementsForUlysses.DispenserTypologyCodeColumn])); } set { this[this.tableAmountsMovementsForUlysses.DispenserTypologyCodeColumn] = value; } }
            public string DispenserFirmwareVersion { get { return ((string)(this[this.tableAmountsMovementsForUlysses.DispenserFirmwareVersionColumn])); } set { this[this.tableAmountsMovementsForUlysses.DispenserFirmwareVersionColumn] = value; } }
            public string ProductCode { get { return ((string)(this[this.tableAmountsMovementsForUlysses.ProductCodeColumn])); } set { this[this.tableAmountsMovementsForUlysses.ProductCodeColumn] = value; } }
            public string SerialNumber { get { return ((string)(this[this.tableAmountsMovementsForUlysses.SerialNumberColumn])); } set { this[this.tableAmountsMovementsForUlysses.SerialNumberColumn] = value; } }
            public string TapPosition { get { return ((string)(this[this.tableAmountsMovementsForUlysses.TapPositionColumn])); } set { this[this.tableAmountsMovementsForUlysses.TapPositionColumn] = value; } }
            /// <summary>
            /// CustomerID reads as int. A movement without a customer must be checked with
            /// IsCustomerIDNull, because the getter cannot return a value for DBNull.
            /// </summary>
            public int CustomerID { get { return ((int)(this[this.tableAmountsMovementsForUlysses.CustomerIDColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerIDColumn] = value; } }
            public string CustomerCode { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerCodeColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerCodeColumn] = value; } }
            public string CustomerSurname { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerSurnameColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerSurnameColumn] = value; } }
            public string CustomerFirstName { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerFirstNameColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerFirstNameColumn] = value; } }
            public string CustomerGender { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerGenderColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerGenderColumn] = value; } }
            /// <summary>
            /// Reads the birth date as DateTime. Like every value-type getter here it has no
            /// fallback, so a null cell throws InvalidCastException rather than returning
            /// DateTime.MinValue.
            /// </summary>
            public global::System.DateTime CustomerBirthDate { get { return ((global::System.DateTime)(this[this.tableAmountsMovementsForUlysses.CustomerBirthDateColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerBirthDateColumn] = value; } }
            public string CustomerAddress { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerAddressColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerAddressColumn] = value; } }
            public string CustomerCity { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerCityColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerCityColumn] = value; } }
            public string CustomerState { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerStateColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerStateColumn] = value; } }
            public string CustomerStateCode { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerStateCodeColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerStateCodeColumn] = value; } }
            public string CustomerPhone { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerPhoneColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerPhoneColumn] = value; } }
            public string CustomerFax { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerFaxColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerFaxColumn] = value; } }
            public string CustomerMobile { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerMobileColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerMobileColumn] = value; } }
            public string CustomerEmail { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerEmailColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerEmailColumn] = value; } }
            public string CustomerWebSite { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerWebSiteColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerWebSiteColumn] = value; } }
            public string CustomerNote { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CustomerNoteColumn])); } set { this[this.tableAmountsMovementsForUlysses.CustomerNoteColumn] = value; } }
            /// <summary>
            /// CardID reads as int. Call IsCardIDNull before reading when the card may be absent.
            /// </summary>
            public int CardID { get { return ((int)(this[this.tableAmountsMovementsForUlysses.CardIDColumn])); } set { this[this.tableAmountsMovementsForUlysses.CardIDColumn] = value; } }
            public int CardTypology { get { return ((int)(this[this.tableAmountsMovementsForUlysses.CardTypologyColumn])); } set { this[this.tableAmountsMovementsForUlysses.CardTypologyColumn] = value; } }
            public string CardPlantFinal { get { return ((string)(this[this.tableAmountsMovementsForUlysses.CardPlantFinalColumn])); } set { this[this.tableAmountsMovementsForUlysses.CardPlantFinalColumn] = value; } }
            /// <summary>
            /// Cost is a decimal, so a value such as 1.10 is stored and read back exactly, with no
            /// binary rounding. A cell holding a double instead would make the unboxing cast throw.
            /// </summary>
            public decimal Cost { get { return ((decimal)(this[this.tableAmountsMovementsForUlysses.CostColumn])); } set { this[this.tableAmountsMovementsForUlysses.CostColumn] = value; } }
            /// <summary>
            /// Amount is read and written as decimal, exactly as Cost is.
            /// </summary>
            public decimal Amount { get { return ((decimal)(this[this.tableAmountsMovementsForUlysses.AmountColumn])); } set { this[this.tableAmountsMovementsForUlysses.AmountColumn] = value; } }
            /// <summary>
            /// Volume and Reason are plain int properties. A Reason of 0 is an ordinary value and
            /// is different from a null Reason, which only IsReasonNull detects.
            /// </summary>
            public int Volume { get { return ((int)(this[this.tableAmountsMovementsForUlysses.VolumeColumn])); } set { this[this.tableAmountsMovementsForUlysses.VolumeColumn] = value; } }
            public int Reason { get { return ((int)(this[this.tableAmountsMovementsForUlysses.ReasonColumn])); } set { this[this.tableAmountsMovementsForUlysses.ReasonColumn] = value; } }
            public int WineID { get { return ((int)(this[this.tableAmountsMovementsForUlysses.WineIDColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineIDColumn] = value; } }
            public string WineBarCode { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineBarCodeColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineBarCodeColumn] = value; } }
            public string WineLabelName { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineLabelNameColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineLabelNameColumn] = value; } }
            /// <summary>
            /// WineYear is a short. For example, writing 2015 stores a boxed short, and reading
            /// returns 2015. The getter throws only when the cell is DBNull or holds another
            /// numeric type.
            /// </summary>
            public short WineYear { get { return ((short)(this[this.tableAmountsMovementsForUlysses.WineYearColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineYearColumn] = value; } }
            public int WineTypologyID { get { return ((int)(this[this.tableAmountsMovementsForUlysses.WineTypologyIDColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineTypologyIDColumn] = value; } }
            public string WineTypologyDescription { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineTypologyDescriptionColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineTypologyDescriptionColumn] = value; } }
            public int WineSubTypologyID { get { return ((int)(this[this.tableAmountsMovementsForUlysses.WineSubTypologyIDColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSubTypologyIDColumn] = value; } }
            public string WineSubTypologyCode { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSubTypologyCodeColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSubTypologyCodeColumn] = value; } }
            public string WineSubTypologyDescription { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSubTypologyDescriptionColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSubTypologyDescriptionColumn] = value; } }
            public string WineProducerCode { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineProducerCodeColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineProducerCodeColumn] = value; } }
            public string WineProducerName { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineProducerNameColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineProducerNameColumn] = value; } }
            public string WineProducerResponsible { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineProducerResponsibleColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineProducerResponsibleColumn] = value; } }
            public string WineProducerAddress { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineProducerAddressColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineProducerAddressColumn] = value; } }
            public string WineProducerCity { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineProducerCityColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineProducerCityColumn] = value; } }
            public string WineProducerState { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineProducerStateColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineProducerStateColumn] = value; } }
            public string WineProducerStateCode { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineProducerStateCodeColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineProducerStateCodeColumn] = value; } }
            public string WineProducerPhone { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineProducerPhoneColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineProducerPhoneColumn] = value; } }
            public string WineProducerFax { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineProducerFaxColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineProducerFaxColumn] = value; } }
            public string WineProducerMobile { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineProducerMobileColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineProducerMobileColumn] = value; } }
            public string WineProducerEmail { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineProducerEmailColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineProducerEmailColumn] = value; } }
            public string WineProducerWebSite { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineProducerWebSiteColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineProducerWebSiteColumn] = value; } }
            public string WineProducerNote { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineProducerNoteColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineProducerNoteColumn] = value; } }
            public string WineSupplierCode { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSupplierCodeColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSupplierCodeColumn] = value; } }
            public string WineSupplierName { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSupplierNameColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSupplierNameColumn] = value; } }
            public string WineSupplierResponsible { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSupplierResponsibleColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSupplierResponsibleColumn] = value; } }
            public string WineSupplierAddress { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSupplierAddressColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSupplierAddressColumn] = value; } }
            public string WineSupplierCity { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSupplierCityColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSupplierCityColumn] = value; } }
            public string WineSupplierState { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSupplierStateColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSupplierStateColumn] = value; } }
            public string WineSupplierStateCode { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSupplierStateCodeColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSupplierStateCodeColumn] = value; } }
            public string WineSupplierPhone { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSupplierPhoneColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSupplierPhoneColumn] = value; } }
            public string WineSupplierFax { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSupplierFaxColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSupplierFaxColumn] = value; } }
            public string WineSupplierMobile { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSupplierMobileColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSupplierMobileColumn] = value; } }
            public string WineSupplierEmail { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSupplierEmailColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSupplierEmailColumn] = value; } }
            public string WineSupplierWebSite { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSupplierWebSiteColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSupplierWebSiteColumn] = value; } }
            public string WineSupplierNote { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineSupplierNoteColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineSupplierNoteColumn] = value; } }
            public string WineZone { get { return ((string)(this[this.tableAmountsMovementsForUlysses.WineZoneColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineZoneColumn] = value; } }
            /// <summary>
            /// Purchase and sales prices are decimal, while WineBottleVolume between them is int.
            /// Each setter stores exactly the type its getter later unboxes.
            /// </summary>
            public decimal WinePurchasePrice { get { return ((decimal)(this[this.tableAmountsMovementsForUlysses.WinePurchasePriceColumn])); } set { this[this.tableAmountsMovementsForUlysses.WinePurchasePriceColumn] = value; } }
            public int WineBottleVolume { get { return ((int)(this[this.tableAmountsMovementsForUlysses.WineBottleVolumeColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineBottleVolumeColumn] = value; } }
            public decimal WineBottleSalesPrice { get { return ((decimal)(this[this.tableAmountsMovementsForUlysses.WineBottleSalesPriceColumn])); } set { this[this.tableAmountsMovementsForUlysses.WineBottleSalesPriceColumn] = value; } }
            public string Note { get { return ((string)(this[this.tableAmountsMovementsForUlysses.NoteColumn])); } set { this[this.tableAmountsMovementsForUlysses.NoteColumn] = value; } }
            /// <summary>
            /// ExternalID reads as int, and IsExternalIDNull tells an unset value apart from zero.
            /// </summary>
            public int ExternalID { get { return ((int)(this[this.tableAmountsMovementsForUlysses.ExternalIDColumn])); } set { this[this.tableAmountsMovementsForUlysses.ExternalIDColumn] = value; } }
            public string Blend { get { return ((string)(this[this.tableAmountsMovementsForUlysses.BlendColumn])); } set { this[this.tableAmountsMovementsForUlysses.BlendColumn] = value; } }
            public string Alcool { get { return ((string)(this[this.tableAmountsMovementsForUlysses.AlcoolColumn])); } set { this[this.tableAmountsMovementsForUlysses.AlcoolColumn] = value; } }
            /// <summary>
            /// Last typed property of the row. Every property above follows the same read-by-cast
            /// and write-through-indexer pattern over the cached table's columns.
            /// </summary>
            public string DecanderWineCode { get { return ((string)(this[this.tableAmountsMovementsForUlysses.DecanderWineCodeColumn])); } set { this[this.tableAmountsMovementsForUlysses.DecanderWineCodeColumn] = value; } }
            /// <summary>
            /// Each IsXNull method asks DataRow.IsNull for its column, and each SetXNull stores
            /// Convert.DBNull, which is DBNull.Value. For example, after SetPlantFinalNull,
            /// IsPlantFinalNull returns true and reading PlantFinal throws until a string is
            /// assigned again.
            /// </summary>
            public bool IsPlantFinalNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.PlantFinalColumn); }
            /// <summary>
            /// Writing DBNull goes through the same indexer as the setters. A column that disallows
            /// nulls, or a constraint while EnforceConstraints is on, can reject this write with an
            /// exception.
            /// </summary>
            public void SetPlantFinalNull() { this[this.tableAmountsMovementsForUlysses.PlantFinalColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// The null check is the only safe way to test MovementDate before reading it, because
            /// the DateTime getter throws on DBNull.
            /// </summary>
            public bool IsMovementDateNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.MovementDateColumn); }
            public void SetMovementDateNull() { this[this.tableAmountsMovementsForUlysses.MovementDateColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Check IsDispenserCodeNull before reading DispenserCode, since the short getter
            /// cannot represent an empty cell.
            /// </summary>
            public bool IsDispenserCodeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.DispenserCodeColumn); }
            public void SetDispenserCodeNull() { this[this.tableAmountsMovementsForUlysses.DispenserCodeColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserTypologyCodeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.DispenserTypologyCodeColumn); }
            public void SetDispenserTypologyCodeNull() { this[this.tableAmountsMovementsForUlysses.DispenserTypologyCodeColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserFirmwareVersionNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.DispenserFirmwareVersionColumn); }
            public void SetDispenserFirmwareVersionNull() { this[this.tableAmountsMovementsForUlysses.DispenserFirmwareVersionColumn] = global::System.Convert.DBNull; }
            public bool IsProductCodeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.ProductCodeColumn); }
            public void SetProductCodeNull() { this[this.tableAmountsMovementsForUlysses.ProductCodeColumn] = global::System.Convert.DBNull; }
            public bool IsSerialNumberNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.SerialNumberColumn); }
            public void SetSerialNumberNull() { this[this.tableAmountsMovementsForUlysses.SerialNumberColumn] = global::System.Convert.DBNull; }
            public bool IsTapPositionNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.TapPositionColumn); }
            public void SetTapPositionNull() { this[this.tableAmountsMovementsForUlysses.TapPositionColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pair for CustomerID. Setting it null and then reading CustomerID throws, while
            /// IsCustomerIDNull returns true.
            /// </summary>
            public bool IsCustomerIDNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerIDColumn); }
            public void SetCustomerIDNull() { this[this.tableAmountsMovementsForUlysses.CustomerIDColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerCodeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerCodeColumn); }
            public void SetCustomerCodeNull() { this[this.tableAmountsMovementsForUlysses.CustomerCodeColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerSurnameNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerSurnameColumn); }
            public void SetCustomerSurnameNull() { this[this.tableAmountsMovementsForUlysses.CustomerSurnameColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerFirstNameNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerFirstNameColumn); }
            public void SetCustomerFirstNameNull() { this[this.tableAmountsMovementsForUlysses.CustomerFirstNameColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerGenderNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerGenderColumn); }
            public void SetCustomerGenderNull() { this[this.tableAmountsMovementsForUlysses.CustomerGenderColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Use IsCustomerBirthDateNull to tell an unknown birth date apart from any real
            /// DateTime value, since the getter has no value to stand for null.
            /// </summary>
            public bool IsCustomerBirthDateNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerBirthDateColumn); }
            public void SetCustomerBirthDateNull() { this[this.tableAmountsMovementsForUlysses.CustomerBirthDateColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerAddressNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerAddressColumn); }
            public void SetCustomerAddressNull() { this[this.tableAmountsMovementsForUlysses.CustomerAddressColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerCityNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerCityColumn); }
            public void SetCustomerCityNull() { this[this.tableAmountsMovementsForUlysses.CustomerCityColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerStateNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerStateColumn); }
            public void SetCustomerStateNull() { this[this.tableAmountsMovementsForUlysses.CustomerStateColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerStateCodeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerStateCodeColumn); }
            public void SetCustomerStateCodeNull() { this[this.tableAmountsMovementsForUlysses.CustomerStateCodeColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerPhoneNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerPhoneColumn); }
            public void SetCustomerPhoneNull() { this[this.tableAmountsMovementsForUlysses.CustomerPhoneColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerFaxNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerFaxColumn); }
            public void SetCustomerFaxNull() { this[this.tableAmountsMovementsForUlysses.CustomerFaxColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerMobileNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerMobileColumn); }
            public void SetCustomerMobileNull() { this[this.tableAmountsMovementsForUlysses.CustomerMobileColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerEmailNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerEmailColumn); }
            public void SetCustomerEmailNull() { this[this.tableAmountsMovementsForUlysses.CustomerEmailColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerWebSiteNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerWebSiteColumn); }
            public void SetCustomerWebSiteNull() { this[this.tableAmountsMovementsForUlysses.CustomerWebSiteColumn] = global::System.Convert.DBNull; }
            public bool IsCustomerNoteNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CustomerNoteColumn); }
            public void SetCustomerNoteNull() { this[this.tableAmountsMovementsForUlysses.CustomerNoteColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pair for CardID, used when a movement carries no card.
            /// </summary>
            public bool IsCardIDNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CardIDColumn); }
            public void SetCardIDNull() { this[this.tableAmountsMovementsForUlysses.CardIDColumn] = global::System.Convert.DBNull; }
            public bool IsCardTypologyNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CardTypologyColumn); }
            public void SetCardTypologyNull() { this[this.tableAmountsMovementsForUlysses.CardTypologyColumn] = global::System.Convert.DBNull; }
            public bool IsCardPlantFinalNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CardPlantFinalColumn); }
            public void SetCardPlantFinalNull() { this[this.tableAmountsMovementsForUlysses.CardPlantFinalColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// IsCostNull and SetCostNull handle the empty case that a decimal cannot hold. A Cost
            /// of zero and a null Cost are different states.
            /// </summary>
            public bool IsCostNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.CostColumn); }
            public void SetCostNull() { this[this.tableAmountsMovementsForUlysses.CostColumn] = global::System.Convert.DBNull; }
            public bool IsAmountNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.AmountColumn); }
            public void SetAmountNull() { this[this.tableAmountsMovementsForUlysses.AmountColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pair for Volume. SetVolumeNull then IsVolumeNull gives true, and a later Volume
            /// = 0 makes it false again.
            /// </summary>
            public bool IsVolumeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.VolumeColumn); }
            public void SetVolumeNull() { this[this.tableAmountsMovementsForUlysses.VolumeColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pair for Reason, which the int getter cannot read while the cell is empty.
            /// </summary>
            public bool IsReasonNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.ReasonColumn); }
            public void SetReasonNull() { this[this.tableAmountsMovementsForUlysses.ReasonColumn] = global::System.Convert.DBNull; }
            public bool IsWineIDNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineIDColumn); }
            public void SetWineIDNull() { this[this.tableAmountsMovementsForUlysses.WineIDColumn] = global::System.Convert.DBNull; }
            public bool IsWineBarCodeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineBarCodeColumn); }
            public void SetWineBarCodeNull() { this[this.tableAmountsMovementsForUlysses.WineBarCodeColumn] = global::System.Convert.DBNull; }
            public bool IsWineLabelNameNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineLabelNameColumn); }
            public void SetWineLabelNameNull() { this[this.tableAmountsMovementsForUlysses.WineLabelNameColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pair for WineYear. IsWineYearNull must be checked before reading the short
            /// property for rows without a vintage value.
            /// </summary>
            public bool IsWineYearNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineYearColumn); }
            public void SetWineYearNull() { this[this.tableAmountsMovementsForUlysses.WineYearColumn] = global::System.Convert.DBNull; }
            public bool IsWineTypologyIDNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineTypologyIDColumn); }
            public void SetWineTypologyIDNull() { this[this.tableAmountsMovementsForUlysses.WineTypologyIDColumn] = global::System.Convert.DBNull; }
            public bool IsWineTypologyDescriptionNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineTypologyDescriptionColumn); }
            public void SetWineTypologyDescriptionNull() { this[this.tableAmountsMovementsForUlysses.WineTypologyDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsWineSubTypologyIDNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSubTypologyIDColumn); }
            public void SetWineSubTypologyIDNull() { this[this.tableAmountsMovementsForUlysses.WineSubTypologyIDColumn] = global::System.Convert.DBNull; }
            public bool IsWineSubTypologyCodeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSubTypologyCodeColumn); }
            public void SetWineSubTypologyCodeNull() { this[this.tableAmountsMovementsForUlysses.WineSubTypologyCodeColumn] = global::System.Convert.DBNull; }
            public bool IsWineSubTypologyDescriptionNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSubTypologyDescriptionColumn); }
            public void SetWineSubTypologyDescriptionNull() { this[this.tableAmountsMovementsForUlysses.WineSubTypologyDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerCodeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineProducerCodeColumn); }
            public void SetWineProducerCodeNull() { this[this.tableAmountsMovementsForUlysses.WineProducerCodeColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerNameNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineProducerNameColumn); }
            public void SetWineProducerNameNull() { this[this.tableAmountsMovementsForUlysses.WineProducerNameColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerResponsibleNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineProducerResponsibleColumn); }
            public void SetWineProducerResponsibleNull() { this[this.tableAmountsMovementsForUlysses.WineProducerResponsibleColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerAddressNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineProducerAddressColumn); }
            public void SetWineProducerAddressNull() { this[this.tableAmountsMovementsForUlysses.WineProducerAddressColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerCityNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineProducerCityColumn); }
            public void SetWineProducerCityNull() { this[this.tableAmountsMovementsForUlysses.WineProducerCityColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerStateNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineProducerStateColumn); }
            public void SetWineProducerStateNull() { this[this.tableAmountsMovementsForUlysses.WineProducerStateColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerStateCodeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineProducerStateCodeColumn); }
            public void SetWineProducerStateCodeNull() { this[this.tableAmountsMovementsForUlysses.WineProducerStateCodeColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerPhoneNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineProducerPhoneColumn); }
            public void SetWineProducerPhoneNull() { this[this.tableAmountsMovementsForUlysses.WineProducerPhoneColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerFaxNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineProducerFaxColumn); }
            public void SetWineProducerFaxNull() { this[this.tableAmountsMovementsForUlysses.WineProducerFaxColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerMobileNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineProducerMobileColumn); }
            public void SetWineProducerMobileNull() { this[this.tableAmountsMovementsForUlysses.WineProducerMobileColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerEmailNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineProducerEmailColumn); }
            public void SetWineProducerEmailNull() { this[this.tableAmountsMovementsForUlysses.WineProducerEmailColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerWebSiteNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineProducerWebSiteColumn); }
            public void SetWineProducerWebSiteNull() { this[this.tableAmountsMovementsForUlysses.WineProducerWebSiteColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerNoteNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineProducerNoteColumn); }
            public void SetWineProducerNoteNull() { this[this.tableAmountsMovementsForUlysses.WineProducerNoteColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierCodeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSupplierCodeColumn); }
            public void SetWineSupplierCodeNull() { this[this.tableAmountsMovementsForUlysses.WineSupplierCodeColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierNameNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSupplierNameColumn); }
            public void SetWineSupplierNameNull() { this[this.tableAmountsMovementsForUlysses.WineSupplierNameColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierResponsibleNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSupplierResponsibleColumn); }
            public void SetWineSupplierResponsibleNull() { this[this.tableAmountsMovementsForUlysses.WineSupplierResponsibleColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierAddressNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSupplierAddressColumn); }
            public void SetWineSupplierAddressNull() { this[this.tableAmountsMovementsForUlysses.WineSupplierAddressColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierCityNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSupplierCityColumn); }
            public void SetWineSupplierCityNull() { this[this.tableAmountsMovementsForUlysses.WineSupplierCityColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierStateNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSupplierStateColumn); }
            public void SetWineSupplierStateNull() { this[this.tableAmountsMovementsForUlysses.WineSupplierStateColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierStateCodeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSupplierStateCodeColumn); }
            public void SetWineSupplierStateCodeNull() { this[this.tableAmountsMovementsForUlysses.WineSupplierStateCodeColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierPhoneNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSupplierPhoneColumn); }
            public void SetWineSupplierPhoneNull() { this[this.tableAmountsMovementsForUlysses.WineSupplierPhoneColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierFaxNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSupplierFaxColumn); }
            public void SetWineSupplierFaxNull() { this[this.tableAmountsMovementsForUlysses.WineSupplierFaxColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierMobileNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSupplierMobileColumn); }
            public void SetWineSupplierMobileNull() { this[this.tableAmountsMovementsForUlysses.WineSupplierMobileColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierEmailNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSupplierEmailColumn); }
            public void SetWineSupplierEmailNull() { this[this.tableAmountsMovementsForUlysses.WineSupplierEmailColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierWebSiteNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSupplierWebSiteColumn); }
            public void SetWineSupplierWebSiteNull() { this[this.tableAmountsMovementsForUlysses.WineSupplierWebSiteColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierNoteNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineSupplierNoteColumn); }
            public void SetWineSupplierNoteNull() { this[this.tableAmountsMovementsForUlysses.WineSupplierNoteColumn] = global::System.Convert.DBNull; }
            public bool IsWineZoneNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineZoneColumn); }
            public void SetWineZoneNull() { this[this.tableAmountsMovementsForUlysses.WineZoneColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pair for WinePurchasePrice. Together with the sales price pair below, it lets a
            /// row carry a wine with no prices set.
            /// </summary>
            public bool IsWinePurchasePriceNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WinePurchasePriceColumn); }
            public void SetWinePurchasePriceNull() { this[this.tableAmountsMovementsForUlysses.WinePurchasePriceColumn] = global::System.Convert.DBNull; }
            public bool IsWineBottleVolumeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineBottleVolumeColumn); }
            public void SetWineBottleVolumeNull() { this[this.tableAmountsMovementsForUlysses.WineBottleVolumeColumn] = global::System.Convert.DBNull; }
            public bool IsWineBottleSalesPriceNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.WineBottleSalesPriceColumn); }
            public void SetWineBottleSalesPriceNull() { this[this.tableAmountsMovementsForUlysses.WineBottleSalesPriceColumn] = global::System.Convert.DBNull; }
            public bool IsNoteNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.NoteColumn); }
            public void SetNoteNull() { this[this.tableAmountsMovementsForUlysses.NoteColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pair for ExternalID, distinct from an ExternalID of zero.
            /// </summary>
            public bool IsExternalIDNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.ExternalIDColumn); }
            public void SetExternalIDNull() { this[this.tableAmountsMovementsForUlysses.ExternalIDColumn] = global::System.Convert.DBNull; }
            public bool IsBlendNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.BlendColumn); }
            public void SetBlendNull() { this[this.tableAmountsMovementsForUlysses.BlendColumn] = global::System.Convert.DBNull; }
            public bool IsAlcoolNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.AlcoolColumn); }
            public void SetAlcoolNull() { this[this.tableAmountsMovementsForUlysses.AlcoolColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Last null pair. Every column except AmountsMovementID has an IsNull and SetNull
            /// method, and the ID has none.
            /// </summary>
            public bool IsDecanderWineCodeNull() { return this.IsNull(this.tableAmountsMovementsForUlysses.DecanderWineCodeColumn); }
            public void SetDecanderWineCodeNull() { this[this.tableAmountsMovementsForUlysses.DecanderWineCodeColumn] = global::System.Convert.DBNull; }
        }
        /// <summary>
        ///Row event argument class
        ///</summary>
        public class AmountsMovementsForUlyssesRowChangeEvent : global::System.EventArgs {
            /// <summary>
            /// Row the event refers to. It is set only through the constructor and is read-only
            /// afterwards.
            /// </summary>
            private AmountsMovementsForUlyssesRow eventRow;
            /// <summary>
            /// What happened to the row, as a DataRowAction such as Add, Change or Delete.
            /// </summary>
            private global::System.Data.DataRowAction eventAction;
            /// <summary>
            /// Stores the two values without checking them, so a null row passed in comes back out
            /// of Row unchanged.
            /// </summary>
            public AmountsMovementsForUlyssesRowChangeEvent(AmountsMovementsForUlyssesRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }
            /// <summary>
            /// The row is exposed already typed, so handlers need no cast from DataRow.
            /// </summary>
            public AmountsMovementsForUlyssesRow Row { get { return this.eventRow; } }
            /// <summary>
            /// Action lets one handler tell adds, changes, deletes and commits apart for the same
            /// row type.
            /// </summary>
            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
        /// <summary>
        /// Handler signature for row events of the amounts table: the sender plus the typed event
        /// object above.
        /// </summary>
        public delegate void AmountsMovementsForUlyssesRowChangeEventHandler(object sender, AmountsMovementsForUlyssesRowChangeEvent e);
        public partial class BottleTransactionsForUlyssesDataTable {
            /// <summary>
            /// Column accessors of the bottle-transaction table. They return cached column fields
            /// in the same way as the amounts table. The row class below reads every cell through
            /// them, so each accessor must return a column that belongs to this table.
            /// </summary>
            public global::System.Data.DataColumn BottleTransactionIDColumn { get { return this.columnBottleTransactionID; } }
            /// <summary>
            /// Returns the PlantFinal column of this table. It is a separate column object from the
            /// amounts table's PlantFinal, so the two cannot be swapped.
            /// </summary>
            public global::System.Data.DataColumn PlantFinalColumn { get { return this.columnPlantFinal; } }
            public global::System.Data.DataColumn DispenserCodeColumn { get { return this.columnDispenserCode; } }
            public global::System.Data.DataColumn DispenserTypologyCodeColumn { get { return this.columnDispenserTypologyCode; } }
            public global::System.Data.DataColumn DispenserFirmwareVersionColumn { get { return this.columnDispenserFirmwareVersion; } }
            public global::System.Data.DataColumn ProductCodeColumn { get { return this.columnProductCode; } }
            public global::System.Data.DataColumn SerialNumberColumn { get { return this.columnSerialNumber; } }
            public global::System.Data.DataColumn TapPositionColumn { get { return this.columnTapPosition; } }
            /// <summary>
            /// InsertionWorkCardID and InsertionTime are read as int and DateTime by the row class.
            /// </summary>
            public global::System.Data.DataColumn InsertionWorkCardIDColumn { get { return this.columnInsertionWorkCardID; } }
            public global::System.Data.DataColumn InsertionTimeColumn { get { return this.columnInsertionTime; } }
            public global::System.Data.DataColumn WineIDColumn { get { return this.columnWineID; } }
            public global::System.Data.DataColumn WineBarCodeColumn { get { return this.columnWineBarCode; } }
            public global::System.Data.DataColumn WineLabelNameColumn { get { return this.columnWineLabelName; } }
            public global::System.Data.DataColumn WineYearColumn { get { return this.columnWineYear; } }
            public global::System.Data.DataColumn WineTypologyIDColumn { get { return this.columnWineTypologyID; } }
            public global::System.Data.DataColumn WineTypologyDescriptionColumn { get { return this.columnWineTypologyDescription; } }
            public global::System.Data.DataColumn WineSubTypologyIDColumn { get { return this.columnWineSubTypologyID; } }
            public global::System.Data.DataColumn WineSubTypologyCodeColumn { get { return this.columnWineSubTypologyCode; } }
            public global::System.Data.DataColumn WineSubTypologyDescriptionColumn { get { return this.columnWineSubTypologyDescription; } }
            public global::System.Data.DataColumn WineProducerCodeColumn { get { return this.columnWineProducerCode; } }
            public global::System.Data.DataColumn WineProducerNameColumn { get { return this.columnWineProducerName; } }
            public global::System.Data.DataColumn WineProducerResponsibleColumn { get { return this.columnWineProducerResponsible; } }
            public global::System.Data.DataColumn WineProducerAddressColumn { get { return this.columnWineProducerAddress; } }
            public global::System.Data.DataColumn WineProducerCityColumn { get { return this.columnWineProducerCity; } }
            public global::System.Data.DataColumn WineProducerStateColumn { get { return this.columnWineProducerState; } }
            public global::System.Data.DataColumn WineProducerStateCodeColumn { get { return this.columnWineProducerStateCode; } }
            public global::System.Data.DataColumn WineProducerPhoneColumn { get { return this.columnWineProducerPhone; } }
            public global::System.Data.DataColumn WineProducerFaxColumn { get { return this.columnWineProducerFax; } }
            public global::System.Data.DataColumn WineProducerMobileColumn { get { return this.columnWineProducerMobile; } }
            public global::System.Data.DataColumn WineProducerEmailColumn { get { return this.columnWineProducerEmail; } }
            public global::System.Data.DataColumn WineProducerWebSiteColumn { get { return this.columnWineProducerWebSite; } }
            public global::System.Data.DataColumn WineProducerNoteColumn { get { return this.columnWineProducerNote; } }
            public global::System.Data.DataColumn WineSupplierCodeColumn { get { return this.columnWineSupplierCode; } }
            public global::System.Data.DataColumn WineSupplierNameColumn { get { return this.columnWineSupplierName; } }
            public global::System.Data.DataColumn WineSupplierResponsibleColumn { get { return this.columnWineSupplierResponsible; } }
            public global::System.Data.DataColumn WineSupplierAddressColumn { get { return this.columnWineSupplierAddress; } }
            public global::System.Data.DataColumn WineSupplierCityColumn { get { return this.columnWineSupplierCity; } }
            public global::System.Data.DataColumn WineSupplierStateColumn { get { return this.columnWineSupplierState; } }
            public global::System.Data.DataColumn WineSupplierStateCodeColumn { get { return this.columnWineSupplierStateCode; } }
            public global::System.Data.DataColumn WineSupplierPhoneColumn { get { return this.columnWineSupplierPhone; } }
            public global::System.Data.DataColumn WineSupplierFaxColumn { get { return this.columnWineSupplierFax; } }
            public global::System.Data.DataColumn WineSupplierMobileColumn { get { return this.columnWineSupplierMobile; } }
            public global::System.Data.DataColumn WineSupplierEmailColumn { get { return this.columnWineSupplierEmail; } }
            public global::System.Data.DataColumn WineSupplierWebSiteColumn { get { return this.columnWineSupplierWebSite; } }
            public global::System.Data.DataColumn WineSupplierNoteColumn { get { return this.columnWineSupplierNote; } }
            public global::System.Data.DataColumn WineZoneColumn { get { return this.columnWineZone; } }
            public global::System.Data.DataColumn WinePurchasePriceColumn { get { return this.columnWinePurchasePrice; } }
            public global::System.Data.DataColumn WineBottleVolumeColumn { get { return this.columnWineBottleVolume; } }
            public global::System.Data.DataColumn WineBottleSalesPriceColumn { get { return this.columnWineBottleSalesPrice; } }
            /// <summary>
            /// VolumeAtInsertionTime is read as int. The removal columns after it follow the same
            /// int, DateTime, int pattern as the insertion group.
            /// </summary>
            public global::System.Data.DataColumn VolumeAtInsertionTimeColumn { get { return this.columnVolumeAtInsertionTime; } }
            public global::System.Data.DataColumn RemovingWorkCardIDColumn { get { return this.columnRemovingWorkCardID; } }
            public global::System.Data.DataColumn RemovingTimeColumn { get { return this.columnRemovingTime; } }
            public global::System.Data.DataColumn VolumeAtRemovingTimeColumn { get { return this.columnVolumeAtRemovingTime; } }
            public global::System.Data.DataColumn ExternalIDColumn { get { return this.columnExternalID; } }
            /// <summary>
            /// Offer columns: OfferID is read as int, OffertDescription as string, and the start
            /// and end dates as DateTime. The accessor names keep the spelling of their fields.
            /// </summary>
            public global::System.Data.DataColumn OfferIDColumn { get { return this.columnOfferID; } }
            public global::System.Data.DataColumn OffertDescriptionColumn { get { return this.columnOffertDescription; } }
            public global::System.Data.DataColumn OfferStartDateColumn { get { return this.columnOfferStartDate; } }
            public global::System.Data.DataColumn OfferEndDateColumn { get { return this.columnOfferEndDate; } }
            /// <summary>
            /// CleaningDate and SanificationDate are both read as DateTime.
            /// </summary>
            public global::System.Data.DataColumn CleaningDateColumn { get { return this.columnCleaningDate; } }
            public global::System.Data.DataColumn SanificationDateColumn { get { return this.columnSanificationDate; } }
            public global::System.Data.DataColumn BlendColumn { get { return this.columnBlend; } }
            public global::System.Data.DataColumn AlcoolColumn { get { return this.columnAlcool; } }
            public global::System.Data.DataColumn DecanderWineCodeColumn { get { return this.columnDecanderWineCode; } }
            /// <summary>
            /// Hidden from property grids and binding lists. It counts every row in Rows, including
            /// rows marked Deleted that have not yet been removed by AcceptChanges.
            /// </summary>
            [global::System.ComponentModel.Browsable(false)]
            public int Count { get { return this.Rows.Count; } }
            /// <summary>
            /// Typed positional access. An index out of the range 0 to Count minus 1 throws
            /// IndexOutOfRangeException, and the cast requires every row to be a
            /// BottleTransactionsForUlyssesRow.
            /// </summary>
            public BottleTransactionsForUlyssesRow this[int index] { get { return ((BottleTransactionsForUlyssesRow)(this.Rows[index])); } }
            /// <summary>
            /// Appends a row made by this table. A row that already belongs to a table, including
            /// this one, makes Rows.Add throw ArgumentException. With EnforceConstraints on, a row
            /// that breaks a key constraint throws ConstraintException and is not added.
            /// </summary>
            public void AddBottleTransactionsForUlyssesRow(BottleTransactionsForUlyssesRow row) { this.Rows.Add(row); }
        }
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class BottleTransactionsForUlyssesRow : global::System.Data.DataRow {
            /// <summary>
            /// Typed table cached by the constructor. Every property and null check below goes
            /// through it to reach its column.
            /// </summary>
            private BottleTransactionsForUlyssesDataTable tableBottleTransactionsForUlysses;
            /// <summary>
            /// Created only through the builder a table supplies for a new row. The cast assumes
            /// that table is a BottleTransactionsForUlyssesDataTable.
            /// </summary>
            internal BottleTransactionsForUlyssesRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableBottleTransactionsForUlysses = ((BottleTransactionsForUlyssesDataTable)(this.Table)); }
            /// <summary>
            /// The ID is unboxed as int and has no null pair. A DBNull in this cell makes the
            /// getter throw InvalidCastException.
            /// </summary>
            public int BottleTransactionID { get { return ((int)(this[this.tableBottleTransactionsForUlysses.BottleTransactionIDColumn])); } set { this[this.tableBottleTransactionsForUlysses.BottleTransactionIDColumn] = value; } }
            /// <summary>
            /// String cells are cast directly, so DBNull throws. Check IsPlantFinalNull before
            /// reading, as in the amounts row.
            /// </summary>
            public string PlantFinal { get { return ((string)(this[this.tableBottleTransactionsForUlysses.PlantFinalColumn])); } set { this[this.tableBottleTransactionsForUlysses.PlantFinalColumn] = value; } }
            /// <summary>
            /// DispenserCode is a short here as well. The stored value must be a boxed short for
            /// the read to succeed.
            /// </summary>
            public short DispenserCode { get { return ((short)(this[this.tableBottleTransactionsForUlysses.DispenserCodeColumn])); } set { this[this.tableBottleTransactionsForUlysses.DispenserCodeColumn] = value; } }
            public string DispenserTypologyCode { get { return ((string)(this[this.tableBottleTransactionsForUlysses.DispenserTypologyCodeColumn])); } set { this[this.tableBottleTransactionsForUlysses.DispenserTypologyCodeColumn] = value; } }
            public string DispenserFirmwareVersion { get { return ((string)(this[this.tableBottleTransactionsForUlysses.DispenserFirmwareVersionColumn])); } set { this[this.tableBottleTransactionsForUlysses.DispenserFirmwareVersionColumn] = value; } }
            public string ProductCode { get { return ((string)(this[this.tableBottleTransactionsForUlysses.ProductCodeColumn])); } set { this[this.tableBottleTransactionsForUlysses.ProductCodeColumn] = value; } }
            public string SerialNumber { get { return ((string)(this[this.tableBottleTransactionsForUlysses.SerialNumberColumn])); } set { this[this.tableBottleTransactionsForUlysses.SerialNumberColumn] = value; } }
            public string TapPosition { get { return ((string)(this[this.tableBottleTransactionsForUlysses.TapPositionColumn])); } set { this[this.tableBottleTransactionsForUlysses.TapPositionColumn] = value; } }
            /// <summary>
            /// Insertion card ID, read as int. Use IsInsertionWorkCardIDNull when the card may be
            /// missing.
            /// </summary>
            public int InsertionWorkCardID { get { return ((int)(this[this.tableBottleTransactionsForUlysses.InsertionWorkCardIDColumn])); } set { this[this.tableBottleTransactionsForUlysses.InsertionWorkCardIDColumn] = value; } }
            /// <summary>
            /// InsertionTime unboxes as DateTime and throws on DBNull. IsInsertionTimeNull is the
            /// check to call first.
            /// </summary>
            public global::System.DateTime InsertionTime { get { return ((global::System.DateTime)(this[this.tableBottleTransactionsForUlysses.InsertionTimeColumn])); } set { this[this.tableBottleTransactionsForUlysses.InsertionTimeColumn] = value; } }
            /// <summary>
            /// WineID reads as int. The wine block that follows mirrors the amounts row column for
            /// column, from WineID through WineBottleSalesPrice.
            /// </summary>
            public int WineID { get { return ((int)(this[this.tableBottleTransactionsForUlysses.WineIDColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineIDColumn] = value; } }
            public string WineBarCode { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineBarCodeColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineBarCodeColumn] = value; } }
            public string WineLabelName { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineLabelNameColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineLabelNameColumn] = value; } }
            /// <summary>
            /// WineYear is stored and read as short, exactly as in the amounts row.
            /// </summary>
            public short WineYear { get { return ((short)(this[this.tableBottleTransactionsForUlysses.WineYearColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineYearColumn] = value; } }
            public int WineTypologyID { get { return ((int)(this[this.tableBottleTransactionsForUlysses.WineTypologyIDColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineTypologyIDColumn] = value; } }
            public string WineTypologyDescription { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineTypologyDescriptionColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineTypologyDescriptionColumn] = value; } }
            public int WineSubTypologyID { get { return ((int)(this[this.tableBottleTransactionsForUlysses.WineSubTypologyIDColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSubTypologyIDColumn] = value; } }
            public string WineSubTypologyCode { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSubTypologyCodeColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSubTypologyCodeColumn] = value; } }
            public string WineSubTypologyDescription { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSubTypologyDescriptionColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSubTypologyDescriptionColumn] = value; } }
            public string WineProducerCode { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineProducerCodeColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineProducerCodeColumn] = value; } }
            public string WineProducerName { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineProducerNameColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineProducerNameColumn] = value; } }
            public string WineProducerResponsible { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineProducerResponsibleColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineProducerResponsibleColumn] = value; } }
            public string WineProducerAddress { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineProducerAddressColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineProducerAddressColumn] = value; } }
            public string WineProducerCity { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineProducerCityColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineProducerCityColumn] = value; } }
            public string WineProducerState { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineProducerStateColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineProducerStateColumn] = value; } }
            public string WineProducerStateCode { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineProducerStateCodeColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineProducerStateCodeColumn] = value; } }
            public string WineProducerPhone { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineProducerPhoneColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineProducerPhoneColumn] = value; } }
            public string WineProducerFax { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineProducerFaxColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineProducerFaxColumn] = value; } }
            public string WineProducerMobile { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineProducerMobileColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineProducerMobileColumn] = value; } }
            public string WineProducerEmail { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineProducerEmailColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineProducerEmailColumn] = value; } }
            public string WineProducerWebSite { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineProducerWebSiteColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineProducerWebSiteColumn] = value; } }
            public string WineProducerNote { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineProducerNoteColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineProducerNoteColumn] = value; } }
            public string WineSupplierCode { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSupplierCodeColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSupplierCodeColumn] = value; } }
            public string WineSupplierName { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSupplierNameColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSupplierNameColumn] = value; } }
            public string WineSupplierResponsible { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSupplierResponsibleColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSupplierResponsibleColumn] = value; } }
            public string WineSupplierAddress { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSupplierAddressColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSupplierAddressColumn] = value; } }
            public string WineSupplierCity { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSupplierCityColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSupplierCityColumn] = value; } }
            public string WineSupplierState { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSupplierStateColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSupplierStateColumn] = value; } }
            public string WineSupplierStateCode { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSupplierStateCodeColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSupplierStateCodeColumn] = value; } }
            public string WineSupplierPhone { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSupplierPhoneColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSupplierPhoneColumn] = value; } }
            public string WineSupplierFax { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSupplierFaxColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSupplierFaxColumn] = value; } }
            public string WineSupplierMobile { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSupplierMobileColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSupplierMobileColumn] = value; } }
            public string WineSupplierEmail { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSupplierEmailColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSupplierEmailColumn] = value; } }
            public string WineSupplierWebSite { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSupplierWebSiteColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSupplierWebSiteColumn] = value; } }
            public string WineSupplierNote { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineSupplierNoteColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineSupplierNoteColumn] = value; } }
            public string WineZone { get { return ((string)(this[this.tableBottleTransactionsForUlysses.WineZoneColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineZoneColumn] = value; } }
            /// <summary>
            /// WinePurchasePrice is a decimal and is returned exactly as stored.
            /// </summary>
            public decimal WinePurchasePrice { get { return ((decimal)(this[this.tableBottleTransactionsForUlysses.WinePurchasePriceColumn])); } set { this[this.tableBottleTransactionsForUlysses.WinePurchasePriceColumn] = value; } }
            public int WineBottleVolume { get { return ((int)(this[this.tableBottleTransactionsForUlysses.WineBottleVolumeColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineBottleVolumeColumn] = value; } }
            public decimal WineBottleSalesPrice { get { return ((decimal)(this[this.tableBottleTransactionsForUlysses.WineBottleSalesPriceColumn])); } set { this[this.tableBottleTransactionsForUlysses.WineBottleSalesPriceColumn] = value; } }
            /// <summary>
            /// Insertion volume reads as int. It and the removal volume below each have their own
            /// null pair, so one can be set while the other is empty.
            /// </summary>
            public int VolumeAtInsertionTime { get { return ((int)(this[this.tableBottleTransactionsForUlysses.VolumeAtInsertionTimeColumn])); } set { this[this.tableBottleTransactionsForUlysses.VolumeAtInsertionTimeColumn] = value; } }
            /// <summary>
            /// Removal card ID, read as int. For a row whose removal fields were never filled,
            /// IsRemovingWorkCardIDNull returns true and this getter throws.
            /// </summary>
            public int RemovingWorkCardID { get { return ((int)(this[this.tableBottleTransactionsForUlysses.RemovingWorkCardIDColumn])); } set { this[this.tableBottleTransactionsForUlysses.RemovingWorkCardIDColumn] = value; } }
            /// <summary>
            /// RemovingTime throws on DBNull. Check IsRemovingTimeNull first on rows where only the
            /// insertion side is filled.
            /// </summary>
            public global::System.DateTime RemovingTime { get { return ((global::System.DateTime)(this[this.tableBottleTransactionsForUlysses.RemovingTimeColumn])); } set { this[this.tableBottleTransactionsForUlysses.RemovingTimeColumn] = value; } }
            /// <summary>
            /// Removal volume reads as int, with IsVolumeAtRemovingTimeNull for the empty case.
            /// </summary>
            public int VolumeAtRemovingTime { get { return ((int)(this[this.tableBottleTransactionsForUlysses.VolumeAtRemovingTimeColumn])); } set { this[this.tableBottleTransactionsForUlysses.VolumeAtRemovingTimeColumn] = value; } }
            /// <summary>
            /// ExternalID reads as int, and a null ExternalID is different from zero.
            /// </summary>
            public int ExternalID { get { return ((int)(this[this.tableBottleTransactionsForUlysses.ExternalIDColumn])); } set { this[this.tableBottleTransactionsForUlysses.ExternalIDColumn] = value; } }
            /// <summary>
            /// OfferID reads as int. Rows without an offer need IsOfferIDNull before this getter is
            /// used.
            /// </summary>
            public int OfferID { get { return ((int)(this[this.tableBottleTransactionsForUlysses.OfferIDColumn])); } set { this[this.tableBottleTransactionsForUlysses.OfferIDColumn] = value; } }
            /// <summary>
            /// The description property keeps the spelling of its column name, so expressions and
            /// Select strings must use that spelling too.
            /// </summary>
            public string OffertDescription { get { return ((string)(this[this.tableBottleTransactionsForUlysses.OffertDescriptionColumn])); } set { this[this.tableBottleTransactionsForUlysses.OffertDescriptionColumn] = value; } }
            /// <summary>
            /// Offer start and end are separate DateTime cells, each with its own null pair.
            /// Nothing here compares them or orders them.
            /// </summary>
            public global::System.DateTime OfferStartDate { get { return ((global::System.DateTime)(this[this.tableBottleTransactionsForUlysses.OfferStartDateColumn])); } set { this[this.tableBottleTransactionsForUlysses.OfferStartDateColumn] = value; } }
            public global::System.DateTime OfferEndDate { get { return ((global::System.DateTime)(this[this.tableBottleTransactionsForUlysses.OfferEndDateColumn])); } set { this[this.tableBottleTransactionsForUlysses.OfferEndDateColumn] = value; } }
            /// <summary>
            /// CleaningDate and SanificationDate read as DateTime and throw on DBNull, like every
            /// date getter in this row.
            /// </summary>
            public global::System.DateTime CleaningDate { get { return ((global::System.DateTime)(this[this.tableBottleTransactionsForUlysses.CleaningDateColumn])); } set { this[this.tableBottleTransactionsForUlysses.CleaningDateColumn] = value; } }
            public global::System.DateTime SanificationDate { get { return ((global::System.DateTime)(this[this.tableBottleTransactionsForUlysses.SanificationDateColumn])); } set { this[this.tableBottleTransactionsForUlysses.SanificationDateColumn] = value; } }
            public string Blend { get { return ((string)(this[this.tableBottleTransactionsForUlysses.BlendColumn])); } set { this[this.tableBottleTransactionsForUlysses.BlendColumn] = value; } }
            public string Alcool { get { return ((string)(this[this.tableBottleTransactionsForUlysses.AlcoolColumn])); } set { this[this.tableBottleTransactionsForUlysses.AlcoolColumn] = value; } }
            /// <summary>
            /// Last typed property. Blend, Alcool and DecanderWineCode are strings, just as in the
            /// amounts row.
            /// </summary>
            public string DecanderWineCode { get { return ((string)(this[this.tableBottleTransactionsForUlysses.DecanderWineCodeColumn])); } set { this[this.tableBottleTransactionsForUlysses.DecanderWineCodeColumn] = value; } }
            /// <summary>
            /// Null checks and setters for every column except BottleTransactionID. Each pair works
            /// the same way: IsNull tests the cell, and SetNull writes DBNull.Value through the
            /// indexer.
            /// </summary>
            public bool IsPlantFinalNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.PlantFinalColumn); }
            /// <summary>
            /// Storing DBNull can throw if the column disallows nulls or a constraint forbids it
            /// while EnforceConstraints is on.
            /// </summary>
            public void SetPlantFinalNull() { this[this.tableBottleTransactionsForUlysses.PlantFinalColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserCodeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.DispenserCodeColumn); }
            public void SetDispenserCodeNull() { this[this.tableBottleTransactionsForUlysses.DispenserCodeColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserTypologyCodeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.DispenserTypologyCodeColumn); }
            public void SetDispenserTypologyCodeNull() { this[this.tableBottleTransactionsForUlysses.DispenserTypologyCodeColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserFirmwareVersionNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.DispenserFirmwareVersionColumn); }
            public void SetDispenserFirmwareVersionNull() { this[this.tableBottleTransactionsForUlysses.DispenserFirmwareVersionColumn] = global::System.Convert.DBNull; }
            public bool IsProductCodeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.ProductCodeColumn); }
            public void SetProductCodeNull() { this[this.tableBottleTransactionsForUlysses.ProductCodeColumn] = global::System.Convert.DBNull; }
            public bool IsSerialNumberNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.SerialNumberColumn); }
            public void SetSerialNumberNull() { this[this.tableBottleTransactionsForUlysses.SerialNumberColumn] = global::System.Convert.DBNull; }
            public bool IsTapPositionNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.TapPositionColumn); }
            public void SetTapPositionNull() { this[this.tableBottleTransactionsForUlysses.TapPositionColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pair for InsertionWorkCardID. For example, SetInsertionWorkCardIDNull makes
            /// IsInsertionWorkCardIDNull return true until an int is assigned again.
            /// </summary>
            public bool IsInsertionWorkCardIDNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.InsertionWorkCardIDColumn); }
            public void SetInsertionWorkCardIDNull() { this[this.tableBottleTransactionsForUlysses.InsertionWorkCardIDColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// IsInsertionTimeNull is the only safe test before reading InsertionTime.
            /// </summary>
            public bool IsInsertionTimeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.InsertionTimeColumn); }
            public void SetInsertionTimeNull() { this[this.tableBottleTransactionsForUlysses.InsertionTimeColumn] = global::System.Convert.DBNull; }
            public bool IsWineIDNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineIDColumn); }
            public void SetWineIDNull() { this[this.tableBottleTransactionsForUlysses.WineIDColumn] = global::System.Convert.DBNull; }
            public bool IsWineBarCodeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineBarCodeColumn); }
            public void SetWineBarCodeNull() { this[this.tableBottleTransactionsForUlysses.WineBarCodeColumn] = global::System.Convert.DBNull; }
            public bool IsWineLabelNameNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineLabelNameColumn); }
            public void SetWineLabelNameNull() { this[this.tableBottleTransactionsForUlysses.WineLabelNameColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pair for WineYear, matching the one in the amounts row.
            /// </summary>
            public bool IsWineYearNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineYearColumn); }
            public void SetWineYearNull() { this[this.tableBottleTransactionsForUlysses.WineYearColumn] = global::System.Convert.DBNull; }
            public bool IsWineTypologyIDNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineTypologyIDColumn); }
            public void SetWineTypologyIDNull() { this[this.tableBottleTransactionsForUlysses.WineTypologyIDColumn] = global::System.Convert.DBNull; }
            public bool IsWineTypologyDescriptionNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineTypologyDescriptionColumn); }
            public void SetWineTypologyDescriptionNull() { this[this.tableBottleTransactionsForUlysses.WineTypologyDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsWineSubTypologyIDNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSubTypologyIDColumn); }
            public void SetWineSubTypologyIDNull() { this[this.tableBottleTransactionsForUlysses.WineSubTypologyIDColumn] = global::System.Convert.DBNull; }
            public bool IsWineSubTypologyCodeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSubTypologyCodeColumn); }
            public void SetWineSubTypologyCodeNull() { this[this.tableBottleTransactionsForUlysses.WineSubTypologyCodeColumn] = global::System.Convert.DBNull; }
            public bool IsWineSubTypologyDescriptionNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSubTypologyDescriptionColumn); }
            public void SetWineSubTypologyDescriptionNull() { this[this.tableBottleTransactionsForUlysses.WineSubTypologyDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerCodeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineProducerCodeColumn); }
            public void SetWineProducerCodeNull() { this[this.tableBottleTransactionsForUlysses.WineProducerCodeColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerNameNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineProducerNameColumn); }
            public void SetWineProducerNameNull() { this[this.tableBottleTransactionsForUlysses.WineProducerNameColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerResponsibleNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineProducerResponsibleColumn); }
            public void SetWineProducerResponsibleNull() { this[this.tableBottleTransactionsForUlysses.WineProducerResponsibleColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerAddressNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineProducerAddressColumn); }
            public void SetWineProducerAddressNull() { this[this.tableBottleTransactionsForUlysses.WineProducerAddressColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerCityNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineProducerCityColumn); }
            public void SetWineProducerCityNull() { this[this.tableBottleTransactionsForUlysses.WineProducerCityColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerStateNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineProducerStateColumn); }
            public void SetWineProducerStateNull() { this[this.tableBottleTransactionsForUlysses.WineProducerStateColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerStateCodeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineProducerStateCodeColumn); }
            public void SetWineProducerStateCodeNull() { this[this.tableBottleTransactionsForUlysses.WineProducerStateCodeColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerPhoneNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineProducerPhoneColumn); }
            public void SetWineProducerPhoneNull() { this[this.tableBottleTransactionsForUlysses.WineProducerPhoneColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerFaxNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineProducerFaxColumn); }
            public void SetWineProducerFaxNull() { this[this.tableBottleTransactionsForUlysses.WineProducerFaxColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerMobileNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineProducerMobileColumn); }
            public void SetWineProducerMobileNull() { this[this.tableBottleTransactionsForUlysses.WineProducerMobileColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerEmailNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineProducerEmailColumn); }
            public void SetWineProducerEmailNull() { this[this.tableBottleTransactionsForUlysses.WineProducerEmailColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerWebSiteNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineProducerWebSiteColumn); }
            public void SetWineProducerWebSiteNull() { this[this.tableBottleTransactionsForUlysses.WineProducerWebSiteColumn] = global::System.Convert.DBNull; }
            public bool IsWineProducerNoteNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineProducerNoteColumn); }
            public void SetWineProducerNoteNull() { this[this.tableBottleTransactionsForUlysses.WineProducerNoteColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierCodeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSupplierCodeColumn); }
            public void SetWineSupplierCodeNull() { this[this.tableBottleTransactionsForUlysses.WineSupplierCodeColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierNameNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSupplierNameColumn); }
            public void SetWineSupplierNameNull() { this[this.tableBottleTransactionsForUlysses.WineSupplierNameColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierResponsibleNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSupplierResponsibleColumn); }
            public void SetWineSupplierResponsibleNull() { this[this.tableBottleTransactionsForUlysses.WineSupplierResponsibleColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierAddressNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSupplierAddressColumn); }
            public void SetWineSupplierAddressNull() { this[this.tableBottleTransactionsForUlysses.WineSupplierAddressColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierCityNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSupplierCityColumn); }
            public void SetWineSupplierCityNull() { this[this.tableBottleTransactionsForUlysses.WineSupplierCityColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierStateNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSupplierStateColumn); }
            public void SetWineSupplierStateNull() { this[this.tableBottleTransactionsForUlysses.WineSupplierStateColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierStateCodeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSupplierStateCodeColumn); }
            public void SetWineSupplierStateCodeNull() { this[this.tableBottleTransactionsForUlysses.WineSupplierStateCodeColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierPhoneNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSupplierPhoneColumn); }
            public void SetWineSupplierPhoneNull() { this[this.tableBottleTransactionsForUlysses.WineSupplierPhoneColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierFaxNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSupplierFaxColumn); }
            public void SetWineSupplierFaxNull() { this[this.tableBottleTransactionsForUlysses.WineSupplierFaxColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierMobileNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSupplierMobileColumn); }
            public void SetWineSupplierMobileNull() { this[this.tableBottleTransactionsForUlysses.WineSupplierMobileColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierEmailNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSupplierEmailColumn); }
            public void SetWineSupplierEmailNull() { this[this.tableBottleTransactionsForUlysses.WineSupplierEmailColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierWebSiteNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSupplierWebSiteColumn); }
            public void SetWineSupplierWebSiteNull() { this[this.tableBottleTransactionsForUlysses.WineSupplierWebSiteColumn] = global::System.Convert.DBNull; }
            public bool IsWineSupplierNoteNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineSupplierNoteColumn); }
            public void SetWineSupplierNoteNull() { this[this.tableBottleTransactionsForUlysses.WineSupplierNoteColumn] = global::System.Convert.DBNull; }
            public bool IsWineZoneNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineZoneColumn); }
            public void SetWineZoneNull() { this[this.tableBottleTransactionsForUlysses.WineZoneColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pair for WinePurchasePrice. A price of zero still counts as set, and only
            /// SetWinePurchasePriceNull makes the cell empty.
            /// </summary>
            public bool IsWinePurchasePriceNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WinePurchasePriceColumn); }
            public void SetWinePurchasePriceNull() { this[this.tableBottleTransactionsForUlysses.WinePurchasePriceColumn] = global::System.Convert.DBNull; }
            public bool IsWineBottleVolumeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineBottleVolumeColumn); }
            public void SetWineBottleVolumeNull() { this[this.tableBottleTransactionsForUlysses.WineBottleVolumeColumn] = global::System.Convert.DBNull; }
            public bool IsWineBottleSalesPriceNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.WineBottleSalesPriceColumn); }
            public void SetWineBottleSalesPriceNull() { this[this.tableBottleTransactionsForUlysses.WineBottleSalesPriceColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pair for VolumeAtInsertionTime.
            /// </summary>
            public bool IsVolumeAtInsertionTimeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.VolumeAtInsertionTimeColumn); }
            public void SetVolumeAtInsertionTimeNull() { this[this.tableBottleTransactionsForUlysses.VolumeAtInsertionTimeColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pairs for the removal fields. Callers reading RemovingWorkCardID, RemovingTime
            /// or VolumeAtRemovingTime should test these first, since each getter throws on an
            /// empty cell.
            /// </summary>
            public bool IsRemovingWorkCardIDNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.RemovingWorkCardIDColumn); }
            public void SetRemovingWorkCardIDNull() { this[this.tableBottleTransactionsForUlysses.RemovingWorkCardIDColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Check IsRemovingTimeNull before reading RemovingTime.
            /// </summary>
            public bool IsRemovingTimeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.RemovingTimeColumn); }
            public void SetRemovingTimeNull() { this[this.tableBottleTransactionsForUlysses.RemovingTimeColumn] = global::System.Convert.DBNull; }
            public bool IsVolumeAtRemovingTimeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.VolumeAtRemovingTimeColumn); }
            public void SetVolumeAtRemovingTimeNull() { this[this.tableBottleTransactionsForUlysses.VolumeAtRemovingTimeColumn] = global::System.Convert.DBNull; }
            public bool IsExternalIDNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.ExternalIDColumn); }
            public void SetExternalIDNull() { this[this.tableBottleTransactionsForUlysses.ExternalIDColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pair for OfferID, for rows without an offer.
            /// </summary>
            public bool IsOfferIDNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.OfferIDColumn); }
            public void SetOfferIDNull() { this[this.tableBottleTransactionsForUlysses.OfferIDColumn] = global::System.Convert.DBNull; }
            public bool IsOffertDescriptionNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.OffertDescriptionColumn); }
            public void SetOffertDescriptionNull() { this[this.tableBottleTransactionsForUlysses.OffertDescriptionColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Start and end dates are checked separately. For example, IsOfferStartDateNull can be
            /// false while IsOfferEndDateNull is true, and only OfferStartDate can then be read.
            /// </summary>
            public bool IsOfferStartDateNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.OfferStartDateColumn); }
            public void SetOfferStartDateNull() { this[this.tableBottleTransactionsForUlysses.OfferStartDateColumn] = global::System.Convert.DBNull; }
            public bool IsOfferEndDateNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.OfferEndDateColumn); }
            public void SetOfferEndDateNull() { this[this.tableBottleTransactionsForUlysses.OfferEndDateColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Null pairs for CleaningDate and SanificationDate. Each date can be cleared on its
            /// own.
            /// </summary>
            public bool IsCleaningDateNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.CleaningDateColumn); }
            public void SetCleaningDateNull() { this[this.tableBottleTransactionsForUlysses.CleaningDateColumn] = global::System.Convert.DBNull; }
            public bool IsSanificationDateNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.SanificationDateColumn); }
            public void SetSanificationDateNull() { this[this.tableBottleTransactionsForUlysses.SanificationDateColumn] = global::System.Convert.DBNull; }
            public bool IsBlendNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.BlendColumn); }
            public void SetBlendNull() { this[this.tableBottleTransactionsForUlysses.BlendColumn] = global::System.Convert.DBNull; }
            public bool IsAlcoolNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.AlcoolColumn); }
            public void SetAlcoolNull() { this[this.tableBottleTransactionsForUlysses.AlcoolColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Last null pair of the row, for DecanderWineCode.
            /// </summary>
            public bool IsDecanderWineCodeNull() { return this.IsNull(this.tableBottleTransactionsForUlysses.DecanderWineCodeColumn); }
            public void SetDecanderWineCodeNull() { this[this.tableBottleTransactionsForUlysses.DecanderWineCodeColumn] = global::System.Convert.DBNull; }
        }
        /// <summary>
        ///Row event argument class
        ///</summary>
        public class BottleTransactionsForUlyssesRowChangeEvent : global::System.EventArgs {
            /// <summary>
            /// Typed row that the event refers to. It is fixed at construction and has no setter.
            /// </summary>
            private BottleTransactionsForUlyssesRow eventRow;
            /// <summary>
            /// The DataRowAction reported with the row, read back through Action.
            /// </summary>
            private global::System.Data.DataRowAction eventAction;
            /// <summary>
            /// Stores both arguments as given, without checks. Whatever is passed in is exactly
            /// what Row and Action return.
            /// </summary>
            public BottleTransactionsForUlyssesRowChangeEvent(BottleTransactionsForUlyssesRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }
            /// <summary>
            /// Exposes the row already typed, so handlers can use its column properties directly.
            /// </summary>
            public BottleTransactionsForUlyssesRow Row { get { return this.eventRow; } }
            /// <summary>
            /// The action that triggered the event, such as Add, Change, Delete or Commit.
            /// </summary>
            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
        /// <summary>
        /// Handler signature for the bottle-transaction table's row events: the sender plus the
        /// typed event object above.
        /// </summary>
        public delegate void BottleTransactionsForUlyssesRowChangeEventHandler(object sender, BottleTransactionsForUlyssesRowChangeEvent e);
    }
}
