// Completes the typed DataSet ZenderixAppDS: the parts its designer files in this folder leave out
// (DataSet body, missing table members, row classes, row-change event types), in plain form.
namespace PelraLin.Kernel.BE {
    public partial class ZenderixAppDS : global::System.Data.DataSet {
        /// <summary>
        /// Holds the WinesEx table so the WinesEx property needs no name lookup. InitClass sets
        /// this field during construction, and InitVars sets it again after Clone. It has to refer
        /// to the table that is actually in this DataSet's Tables collection. If the two disagree,
        /// rows added through the property land in a table that belongs elsewhere.
        /// </summary>
        private WinesExDataTable tableWinesEx;
        /// <summary>
        /// Holds the MyTastes table and is kept in step with base.Tables exactly like tableWinesEx.
        /// InitClass assigns it before adding the table, and InitVars re-reads it by the name
        /// MyTastes. That makes the MyTastes property and a name lookup on Tables return the same
        /// instance.
        /// </summary>
        private MyTastesDataTable tableMyTastes;
        /// <summary>
        /// Construction runs InitClass inside a BeginInit/EndInit bracket, so the DataSet name, the
        /// constraint mode and both tables are set up as a single initialization. Once the
        /// constructor returns, WinesEx and MyTastes are both non-null, both tables are in Tables,
        /// and each has its expression setup applied through the true argument passed to its
        /// constructor.
        /// </summary>
        public ZenderixAppDS() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }
        /// <summary>
        /// Content visibility tells the designer serializer to persist the table's contents through
        /// this read-only property instead of trying to assign a new table to it. The getter
        /// returns the cached field without a lookup, so it returns null only if InitVars found no
        /// table named WinesEx.
        /// </summary>
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        public WinesExDataTable WinesEx { get { return this.tableWinesEx; } }
        /// <summary>
        /// Works like WinesEx: the getter returns the cached field, so its result is only as
        /// current as the last InitClass or InitVars call on this instance.
        /// </summary>
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        public MyTastesDataTable MyTastes { get { return this.tableMyTastes; } }
        /// <summary>
        /// Clone copies the structure of the DataSet but not its rows. The base call yields a new
        /// ZenderixAppDS whose Tables collection holds copies of both tables. InitVars then
        /// re-reads tableWinesEx and tableMyTastes by name from that collection. The clone's typed
        /// properties therefore refer to the clone's own tables, and code that fills the clone
        /// through WinesEx or MyTastes writes into the clone rather than into this DataSet.
        /// </summary>
        public override global::System.Data.DataSet Clone() {
            // The cast holds because the base Clone creates an instance of the runtime type, which
            // here is ZenderixAppDS.
            ZenderixAppDS cln = ((ZenderixAppDS)(base.Clone()));
            // The fields set when the clone was constructed are not necessarily the tables that
            // the base Clone placed in its Tables collection. Re-reading them by name makes the
            // typed properties agree with Tables. Removing this call would leave WinesEx and
            // MyTastes on the clone pointing at tables other than the ones it serializes and
            // enforces constraints on.
            cln.InitVars();
            return cln;
        }
        /// <summary>
        /// Re-binds the typed fields by table name, so it also works on an instance whose Tables
        /// were filled without going through InitClass, such as a clone. A table that is absent
        /// leaves its field null and skips that table's own InitVars. A table with the right name
        /// but not of the typed class makes the cast throw InvalidCastException. Any code that
        /// replaces tables in Tables has to call this afterwards, or the typed properties keep
        /// returning the old instances.
        /// </summary>
        internal void InitVars() {
            // The names used here, WinesEx and MyTastes, are the same names the table constructors
            // assign. Renaming a table in only one place would leave this field null after Clone,
            // while the table itself still sits in Tables under its new name.
            this.tableWinesEx = ((WinesExDataTable)(base.Tables["WinesEx"]));
            if ((this.tableWinesEx != null)) {
                // The table's InitVars runs only for a table that was found, so a null field is
                // never dereferenced. After this line, the DataSet field and the table's own state
                // are both rebuilt from the same table instance.
                this.tableWinesEx.InitVars();
            }
            // MyTastes goes through the same lookup, so the two tables are re-bound independently.
            // A DataSet holding only one of them ends up with the other property null rather than
            // with an exception.
            this.tableMyTastes = ((MyTastesDataTable)(base.Tables["MyTastes"]));
            if ((this.tableMyTastes != null)) {
                this.tableMyTastes.InitVars();
            }
        }
        /// <summary>
        /// Sets the DataSet name and the constraint mode, then builds each table, stores it in its
        /// field and adds it to Tables. Because the field is assigned before Tables.Add, the typed
        /// property and the collection refer to the same instance from the start. This method is
        /// called only from the constructor, not from Clone, which relies on InitVars instead.
        /// </summary>
        private void InitClass() {
            // DataSetName is the name written as the root element when the DataSet is serialized
            // to XML and when its schema is produced, so it also shapes what GetSchemaSerializable
            // returns.
            this.DataSetName = "ZenderixAppDS";
            // With constraints enforced, each row added to either table is checked immediately.
            // For example, a second MyTastes row with an AmountsMovementID already present throws
            // ConstraintException at the add instead of the check being deferred until
            // EnforceConstraints is switched on.
            this.EnforceConstraints = true;
            // Passing true makes the WinesEx constructor run InitExpressions after InitClass,
            // which the parameterless WinesEx constructor never does. Tables built through this
            // DataSet therefore get their expressions, while a WinesExDataTable created on its own
            // with new WinesExDataTable() does not.
            this.tableWinesEx = new WinesExDataTable(true);
            base.Tables.Add(this.tableWinesEx);
            // MyTastes is created the same way, with true, and added second. InitVars later finds
            // it by the name MyTastes, so the table's TableName and that string have to stay
            // equal.
            this.tableMyTastes = new MyTastesDataTable(true);
            base.Tables.Add(this.tableMyTastes);
        }
        /// <summary>
        /// Produces the DataSet's own schema as an XmlSchema object by round-tripping it through
        /// memory. WriteXmlSchema serializes the DataSet name, both tables, their columns and their
        /// constraints as XSD text, and XmlSchema.Read parses that text back into an object.
        /// GetTypedDataSetSchema calls this to obtain the schema it places in the caller's schema
        /// set.
        /// </summary>
        protected override global::System.Xml.Schema.XmlSchema GetSchemaSerializable() {
            // The memory stream is the only buffer between writing and reading. Each call builds a
            // fresh schema from the current structure, so columns or constraints changed at run
            // time show up in the result.
            global::System.IO.MemoryStream stream = new global::System.IO.MemoryStream();
            // The writer gets a null encoding, which XmlTextWriter treats as UTF-8 without an
            // encoding declaration. The reader below parses exactly these bytes, so both ends
            // agree without naming an encoding.
            this.WriteXmlSchema(new global::System.Xml.XmlTextWriter(stream, null));
            // Writing leaves the stream positioned at its end. Rewinding to 0 lets the reader
            // start at the first byte; without it the reader would find no content and fail
            // instead of returning a schema.
            stream.Position = 0;
            // With a null validation handler, an error while reading the schema is raised as an
            // exception rather than reported through a callback. A malformed schema therefore
            // stops the caller instead of producing a partial XmlSchema.
            return global::System.Xml.Schema.XmlSchema.Read(new global::System.Xml.XmlTextReader(stream), null);
        }
        /// <summary>
        /// Describes the typed DataSet for XML schema export. It returns a complex type whose
        /// content is a single xs:any in the DataSet's namespace, and adds the full DataSet schema
        /// to xs so that wildcard can be resolved. A fresh ZenderixAppDS supplies both the
        /// namespace and the schema, so nothing about the caller's instance, its rows or its state
        /// affects the result.
        /// </summary>
        public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedDataSetSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
            // A new instance is built only to read its Namespace and schema. Its constructor runs
            // InitClass, so the schema includes both tables and the constraints InitClass adds.
            ZenderixAppDS ds = new ZenderixAppDS();
            global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
            global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
            // The xs:any wildcard, wrapped in a sequence, lets any element from the DataSet's
            // namespace appear as the type's content. The namespace comes from ds.Namespace, so
            // changing the DataSet namespace changes what the wildcard accepts and which schema
            // entry in xs it refers to.
            global::System.Xml.Schema.XmlSchemaAny any = new global::System.Xml.Schema.XmlSchemaAny();
            any.Namespace = ds.Namespace;
            sequence.Items.Add(any);
            // The sequence becomes the type's particle. The returned type therefore only says "an
            // element from this namespace" and carries no column details itself.
            type.Particle = sequence;
            // The full schema comes from GetSchemaSerializable on the fresh instance, so it
            // reflects the structure InitClass builds, not any structure added later to another
            // instance.
            global::System.Xml.Schema.XmlSchema dsSchema = ds.GetSchemaSerializable();
            // The schema is added only when xs has none for its target namespace yet. Calling this
            // twice with the same set therefore adds it once, and a set that already holds another
            // schema for the same namespace keeps that one instead.
            if (!xs.Contains(dsSchema.TargetNamespace)) {
                xs.Add(dsSchema);
            }
            // Only the wrapper type is returned. The column definitions reach the caller through
            // xs, which this method may change as a side effect.
            return type;
        }
        public partial class WinesExDataTable {
            /// <summary>
            /// Builds WinesEx without running InitExpressions, so this constructor never installs
            /// the table's expressions. BeginInit and EndInit bracket InitClass the same way the
            /// DataSet constructor brackets its own setup.
            /// </summary>
            public WinesExDataTable() {
                // TableName is set before InitClass and before the table joins any DataSet.
                // InitVars on the DataSet finds the table by exactly this name after a clone.
                this.TableName = "WinesEx";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            /// <summary>
            /// The constructor that the DataSet's InitClass uses, with initExpressions set to true.
            /// Passing false gives the same result as the parameterless constructor.
            /// </summary>
            public WinesExDataTable(bool initExpressions) {
                this.TableName = "WinesEx";
                this.BeginInit();
                this.InitClass();
                // InitExpressions runs inside the BeginInit/EndInit bracket and after InitClass
                // has created the columns an expression can refer to. Running it before InitClass
                // would leave an expression naming columns the table does not have yet.
                if ((initExpressions == true)) {
                    this.InitExpressions();
                }
                this.EndInit();
            }
            /// <summary>
            /// Each accessor returns a stored DataColumn field instead of looking the column up by
            /// name, so WinesExRow reads and writes each cell by column object. If a field were
            /// null, the row indexer would receive a null column and throw rather than return a
            /// value.
            /// </summary>
            public global::System.Data.DataColumn WineIDColumn { get { return this.columnWineID; } }
            public global::System.Data.DataColumn BarCodeColumn { get { return this.columnBarCode; } }
            public global::System.Data.DataColumn LabelNameColumn { get { return this.columnLabelName; } }
            public global::System.Data.DataColumn LabelOnDispenserColumn { get { return this.columnLabelOnDispenser; } }
            public global::System.Data.DataColumn YearOfWineColumn { get { return this.columnYearOfWine; } }
            public global::System.Data.DataColumn WineTypologyIDColumn { get { return this.columnWineTypologyID; } }
            public global::System.Data.DataColumn WineTypologyDescriptionColumn { get { return this.columnWineTypologyDescription; } }
            public global::System.Data.DataColumn WineSubTypologyIDColumn { get { return this.columnWineSubTypologyID; } }
            public global::System.Data.DataColumn WineSubTypologyDescriptionColumn { get { return this.columnWineSubTypologyDescription; } }
            public global::System.Data.DataColumn PurchasePriceColumn { get { return this.columnPurchasePrice; } }
            public global::System.Data.DataColumn BottleVolumeColumn { get { return this.columnBottleVolume; } }
            public global::System.Data.DataColumn BottleReserveColumn { get { return this.columnBottleReserve; } }
            public global::System.Data.DataColumn BottleSalesPriceColumn { get { return this.columnBottleSalesPrice; } }
            public global::System.Data.DataColumn TestPriceColumn { get { return this.columnTestPrice; } }
            public global::System.Data.DataColumn HalfGlassPriceColumn { get { return this.columnHalfGlassPrice; } }
            public global::System.Data.DataColumn FullGlassPriceColumn { get { return this.columnFullGlassPrice; } }
            public global::System.Data.DataColumn HappyHourOfferColumn { get { return this.columnHappyHourOffer; } }
            public global::System.Data.DataColumn HappyHourTestPriceColumn { get { return this.columnHappyHourTestPrice; } }
            public global::System.Data.DataColumn HappyHourHalfGlassPriceColumn { get { return this.columnHappyHourHalfGlassPrice; } }
            public global::System.Data.DataColumn HappyHourFullGlassPriceColumn { get { return this.columnHappyHourFullGlassPrice; } }
            public global::System.Data.DataColumn NoteColumn { get { return this.columnNote; } }
            public global::System.Data.DataColumn ProducerIDColumn { get { return this.columnProducerID; } }
            public global::System.Data.DataColumn SupplierIDColumn { get { return this.columnSupplierID; } }
            public global::System.Data.DataColumn EnabledColumn { get { return this.columnEnabled; } }
            /// <summary>
            /// WinesExRow reads LabelNameAndYearOfWine through this accessor in the same way as the
            /// stored columns. The row property does not distinguish a computed column from a plain
            /// one.
            /// </summary>
            public global::System.Data.DataColumn LabelNameAndYearOfWineColumn { get { return this.columnLabelNameAndYearOfWine; } }
            public global::System.Data.DataColumn TaxColumn { get { return this.columnTax; } }
            public global::System.Data.DataColumn DensityTypologyIDColumn { get { return this.columnDensityTypologyID; } }
            public global::System.Data.DataColumn BottleTypologyIDColumn { get { return this.columnBottleTypologyID; } }
            public global::System.Data.DataColumn ToReplicateColumn { get { return this.columnToReplicate; } }
            public global::System.Data.DataColumn ExternalIDColumn { get { return this.columnExternalID; } }
            public global::System.Data.DataColumn ZoneColumn { get { return this.columnZone; } }
            public global::System.Data.DataColumn ProducerDescColumn { get { return this.columnProducerDesc; } }
            public global::System.Data.DataColumn WineTypologyDescColumn { get { return this.columnWineTypologyDesc; } }
            public global::System.Data.DataColumn WineSubTypologyDescColumn { get { return this.columnWineSubTypologyDesc; } }
            public global::System.Data.DataColumn BottleMeasuredPressureColumn { get { return this.columnBottleMeasuredPressure; } }
            public global::System.Data.DataColumn ProducerDeclaredPressureColumn { get { return this.columnProducerDeclaredPressure; } }
            public global::System.Data.DataColumn BottleMeasuredPressureDateColumn { get { return this.columnBottleMeasuredPressureDate; } }
            public global::System.Data.DataColumn SupplierDescColumn { get { return this.columnSupplierDesc; } }
            public global::System.Data.DataColumn LongDescriptionColumn { get { return this.columnLongDescription; } }
            public global::System.Data.DataColumn BlendColumn { get { return this.columnBlend; } }
            public global::System.Data.DataColumn AlcoolColumn { get { return this.columnAlcool; } }
            public global::System.Data.DataColumn EyeColumn { get { return this.columnEye; } }
            public global::System.Data.DataColumn NoseColumn { get { return this.columnNose; } }
            public global::System.Data.DataColumn MouthColumn { get { return this.columnMouth; } }
            public global::System.Data.DataColumn FoodPairingsColumn { get { return this.columnFoodPairings; } }
            public global::System.Data.DataColumn ZoneLatitudeColumn { get { return this.columnZoneLatitude; } }
            public global::System.Data.DataColumn ZoneLongitudeColumn { get { return this.columnZoneLongitude; } }
            public global::System.Data.DataColumn MapZoomFactorColumn { get { return this.columnMapZoomFactor; } }
            /// <summary>
            /// InDispenserColumn is a bool column. Its row getter unboxes to bool, so an empty cell
            /// throws rather than reading as false.
            /// </summary>
            public global::System.Data.DataColumn InDispenserColumn { get { return this.columnInDispenser; } }
            public global::System.Data.DataColumn DecanterWineCodeColumn { get { return this.columnDecanterWineCode; } }
            public global::System.Data.DataColumn TastingNotesColumn { get { return this.columnTastingNotes; } }
            public global::System.Data.DataColumn ProducerNameColumn { get { return this.columnProducerName; } }
            public global::System.Data.DataColumn OfferIDColumn { get { return this.columnOfferID; } }
            public global::System.Data.DataColumn TestPriceOfferColumn { get { return this.columnTestPriceOffer; } }
            public global::System.Data.DataColumn HalfGlassPriceOfferColumn { get { return this.columnHalfGlassPriceOffer; } }
            public global::System.Data.DataColumn FullGlassPriceOfferColumn { get { return this.columnFullGlassPriceOffer; } }
            public global::System.Data.DataColumn HappyHourTestPriceOfferColumn { get { return this.columnHappyHourTestPriceOffer; } }
            public global::System.Data.DataColumn HappyHourHalfGlassPriceOfferColumn { get { return this.columnHappyHourHalfGlassPriceOffer; } }
            public global::System.Data.DataColumn HappyHourFullGlassPriceOfferColumn { get { return this.columnHappyHourFullGlassPriceOffer; } }
            public global::System.Data.DataColumn HappyHourOfferOfferColumn { get { return this.columnHappyHourOfferOffer; } }
            public global::System.Data.DataColumn TastedColumn { get { return this.columnTasted; } }
            public global::System.Data.DataColumn DispenserCodeColumn { get { return this.columnDispenserCode; } }
            /// <summary>
            /// PositionTapColumn is a short column, like DispenserCodeColumn just above. The row
            /// getters for both cast the cell to short, so each column type and its getter type
            /// have to change together.
            /// </summary>
            public global::System.Data.DataColumn PositionTapColumn { get { return this.columnPositionTap; } }
        }
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class WinesExRow : global::System.Data.DataRow {
            /// <summary>
            /// Cached in the constructor so every property indexes the row with a column object
            /// from its own table, without casting Table again on each access.
            /// </summary>
            private WinesExDataTable tableWinesEx;
            /// <summary>
            /// The row is created by the table's NewRowFromBuilder, so this.Table is already a
            /// WinesExDataTable and the cast holds. A builder from a table of another type would
            /// make the cast throw here, during row creation.
            /// </summary>
            internal WinesExRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableWinesEx = ((WinesExDataTable)(this.Table)); }
            /// <summary>
            /// Getters cast the cell directly, so an empty (DBNull) cell throws
            /// InvalidCastException instead of returning a default. For a column that can be empty,
            /// call the matching Is...Null method first, for example IsTaxNull before reading Tax
            /// or IsZoneNull before reading Zone.
            /// </summary>
            public int WineID { get { return ((int)(this[this.tableWinesEx.WineIDColumn])); } set { this[this.tableWinesEx.WineIDColumn] = value; } }
            public string BarCode { get { return ((string)(this[this.tableWinesEx.BarCodeColumn])); } set { this[this.tableWinesEx.BarCodeColumn] = value; } }
            public string LabelName { get { return ((string)(this[this.tableWinesEx.LabelNameColumn])); } set { this[this.tableWinesEx.LabelNameColumn] = value; } }
            public string LabelOnDispenser { get { return ((string)(this[this.tableWinesEx.LabelOnDispenserColumn])); } set { this[this.tableWinesEx.LabelOnDispenserColumn] = value; } }
            /// <summary>
            /// The cast is to short because the column stores short. Unboxing needs that exact
            /// type, so reading the raw cell as int anywhere else would throw InvalidCastException.
            /// </summary>
            public short YearOfWine { get { return ((short)(this[this.tableWinesEx.YearOfWineColumn])); } set { this[this.tableWinesEx.YearOfWineColumn] = value; } }
            public int WineTypologyID { get { return ((int)(this[this.tableWinesEx.WineTypologyIDColumn])); } set { this[this.tableWinesEx.WineTypologyIDColumn] = value; } }
            public string WineTypologyDescription { get { return ((string)(this[this.tableWinesEx.WineTypologyDescriptionColumn])); } set { this[this.tableWinesEx.WineTypologyDescriptionColumn] = value; } }
            public int WineSubTypologyID { get { return ((int)(this[this.tableWinesEx.WineSubTypologyIDColumn])); } set { this[this.tableWinesEx.WineSubTypologyIDColumn] = value; } }
            public string WineSubTypologyDescription { get { return ((string)(this[this.tableWinesEx.WineSubTypologyDescriptionColumn])); } set { this[this.tableWinesEx.WineSubTypologyDescriptionColumn] = value; } }
            public decimal PurchasePrice { get { return ((decimal)(this[this.tableWinesEx.PurchasePriceColumn])); } set { this[this.tableWinesEx.PurchasePriceColumn] = value; } }
            public int BottleVolume { get { return ((int)(this[this.tableWinesEx.BottleVolumeColumn])); } set { this[this.tableWinesEx.BottleVolumeColumn] = value; } }
            public int BottleReserve { get { return ((int)(this[this.tableWinesEx.BottleReserveColumn])); } set { this[this.tableWinesEx.BottleReserveColumn] = value; } }
            public decimal BottleSalesPrice { get { return ((decimal)(this[this.tableWinesEx.BottleSalesPriceColumn])); } set { this[this.tableWinesEx.BottleSalesPriceColumn] = value; } }
            public decimal TestPrice { get { return ((decimal)(this[this.tableWinesEx.TestPriceColumn])); } set { this[this.tableWinesEx.TestPriceColumn] = value; } }
            public decimal HalfGlassPrice { get { return ((decimal)(this[this.tableWinesEx.HalfGlassPriceColumn])); } set { this[this.tableWinesEx.HalfGlassPriceColumn] = value; } }
            public decimal FullGlassPrice { get { return ((decimal)(this[this.tableWinesEx.FullGlassPriceColumn])); } set { this[this.tableWinesEx.FullGlassPriceColumn] = value; } }
            /// <summary>
            /// Bool columns such as HappyHourOffer unbox to bool. An empty cell throws here like
            /// any other, so an empty flag cannot be read as false without a null check first.
            /// </summary>
            public bool HappyHourOffer { get { return ((bool)(this[this.tableWinesEx.HappyHourOfferColumn])); } set { this[this.tableWinesEx.HappyHourOfferColumn] = value; } }
            public decimal HappyHourTestPrice { get { return ((decimal)(this[this.tableWinesEx.HappyHourTestPriceColumn])); } set { this[this.tableWinesEx.HappyHourTestPriceColumn] = value; } }
            public decimal HappyHourHalfGlassPrice { get { return ((decimal)(this[this.tableWinesEx.HappyHourHalfGlassPriceColumn])); } set { this[this.tableWinesEx.HappyHourHalfGlassPriceColumn] = value; } }
            public decimal HappyHourFullGlassPrice { get { return ((decimal)(this[this.tableWinesEx.HappyHourFullGlassPriceColumn])); } set { this[this.tableWinesEx.HappyHourFullGlassPriceColumn] = value; } }
            public string Note { get { return ((string)(this[this.tableWinesEx.NoteColumn])); } set { this[this.tableWinesEx.NoteColumn] = value; } }
            public int ProducerID { get { return ((int)(this[this.tableWinesEx.ProducerIDColumn])); } set { this[this.tableWinesEx.ProducerIDColumn] = value; } }
            public int SupplierID { get { return ((int)(this[this.tableWinesEx.SupplierIDColumn])); } set { this[this.tableWinesEx.SupplierIDColumn] = value; } }
            public bool Enabled { get { return ((bool)(this[this.tableWinesEx.EnabledColumn])); } set { this[this.tableWinesEx.EnabledColumn] = value; } }
            /// <summary>
            /// Read like a stored string. Where the column carries an expression, its value comes
            /// from the columns in that expression, not from anything written through this
            /// property.
            /// </summary>
            public string LabelNameAndYearOfWine { get { return ((string)(this[this.tableWinesEx.LabelNameAndYearOfWineColumn])); } set { this[this.tableWinesEx.LabelNameAndYearOfWineColumn] = value; } }
            public int Tax { get { return ((int)(this[this.tableWinesEx.TaxColumn])); } set { this[this.tableWinesEx.TaxColumn] = value; } }
            public int DensityTypologyID { get { return ((int)(this[this.tableWinesEx.DensityTypologyIDColumn])); } set { this[this.tableWinesEx.DensityTypologyIDColumn] = value; } }
            public int BottleTypologyID { get { return ((int)(this[this.tableWinesEx.BottleTypologyIDColumn])); } set { this[this.tableWinesEx.BottleTypologyIDColumn] = value; } }
            public bool ToReplicate { get { return ((bool)(this[this.tableWinesEx.ToReplicateColumn])); } set { this[this.tableWinesEx.ToReplicateColumn] = value; } }
            /// <summary>
            /// ExternalID unboxes to int and can be empty. IsExternalIDNull is the way to tell an
            /// empty cell from a real value such as 0 before reading it.
            /// </summary>
            public int ExternalID { get { return ((int)(this[this.tableWinesEx.ExternalIDColumn])); } set { this[this.tableWinesEx.ExternalIDColumn] = value; } }
            public string Zone { get { return ((string)(this[this.tableWinesEx.ZoneColumn])); } set { this[this.tableWinesEx.ZoneColumn] = value; } }
            public string ProducerDesc { get { return ((string)(this[this.tableWinesEx.ProducerDescColumn])); } set { this[this.tableWinesEx.ProducerDescColumn] = value; } }
            public string WineTypologyDesc { get { return ((string)(this[this.tableWinesEx.WineTypologyDescColumn])); } set { this[this.tableWinesEx.WineTypologyDescColumn] = value; } }
            public string WineSubTypologyDesc { get { return ((string)(this[this.tableWinesEx.WineSubTypologyDescColumn])); } set { this[this.tableWinesEx.WineSubTypologyDescColumn] = value; } }
            public short BottleMeasuredPressure { get { return ((short)(this[this.tableWinesEx.BottleMeasuredPressureColumn])); } set { this[this.tableWinesEx.BottleMeasuredPressureColumn] = value; } }
            public short ProducerDeclaredPressure { get { return ((short)(this[this.tableWinesEx.ProducerDeclaredPressureColumn])); } set { this[this.tableWinesEx.ProducerDeclaredPressureColumn] = value; } }
            /// <summary>
            /// DateTime is a value type, so an empty BottleMeasuredPressureDate cannot come back as
            /// null. IsBottleMeasuredPressureDateNull is how to detect it without catching the
            /// exception.
            /// </summary>
            public global::System.DateTime BottleMeasuredPressureDate { get { return ((global::System.DateTime)(this[this.tableWinesEx.BottleMeasuredPressureDateColumn])); } set { this[this.tableWinesEx.BottleMeasuredPressureDateColumn] = value; } }
            public string SupplierDesc { get { return ((string)(this[this.tableWinesEx.SupplierDescColumn])); } set { this[this.tableWinesEx.SupplierDescColumn] = value; } }
            public string LongDescription { get { return ((string)(this[this.tableWinesEx.LongDescriptionColumn])); } set { this[this.tableWinesEx.LongDescriptionColumn] = value; } }
            public string Blend { get { return ((string)(this[this.tableWinesEx.BlendColumn])); } set { this[this.tableWinesEx.BlendColumn] = value; } }
            public string Alcool { get { return ((string)(this[this.tableWinesEx.AlcoolColumn])); } set { this[this.tableWinesEx.AlcoolColumn] = value; } }
            public string Eye { get { return ((string)(this[this.tableWinesEx.EyeColumn])); } set { this[this.tableWinesEx.EyeColumn] = value; } }
            public string Nose { get { return ((string)(this[this.tableWinesEx.NoseColumn])); } set { this[this.tableWinesEx.NoseColumn] = value; } }
            public string Mouth { get { return ((string)(this[this.tableWinesEx.MouthColumn])); } set { this[this.tableWinesEx.MouthColumn] = value; } }
            public string FoodPairings { get { return ((string)(this[this.tableWinesEx.FoodPairingsColumn])); } set { this[this.tableWinesEx.FoodPairingsColumn] = value; } }
            /// <summary>
            /// Latitude and longitude are doubles, and 0 is an ordinary value for them. An empty
            /// cell is told apart only through IsZoneLatitudeNull and IsZoneLongitudeNull.
            /// </summary>
            public double ZoneLatitude { get { return ((double)(this[this.tableWinesEx.ZoneLatitudeColumn])); } set { this[this.tableWinesEx.ZoneLatitudeColumn] = value; } }
            public double ZoneLongitude { get { return ((double)(this[this.tableWinesEx.ZoneLongitudeColumn])); } set { this[this.tableWinesEx.ZoneLongitudeColumn] = value; } }
            public int MapZoomFactor { get { return ((int)(this[this.tableWinesEx.MapZoomFactorColumn])); } set { this[this.tableWinesEx.MapZoomFactorColumn] = value; } }
            public bool InDispenser { get { return ((bool)(this[this.tableWinesEx.InDispenserColumn])); } set { this[this.tableWinesEx.InDispenserColumn] = value; } }
            public string DecanterWineCode { get { return ((string)(this[this.tableWinesEx.DecanterWineCodeColumn])); } set { this[this.tableWinesEx.DecanterWineCodeColumn] = value; } }
            public string TastingNotes { get { return ((string)(this[this.tableWinesEx.TastingNotesColumn])); } set { this[this.tableWinesEx.TastingNotesColumn] = value; } }
            public string ProducerName { get { return ((string)(this[this.tableWinesEx.ProducerNameColumn])); } set { this[this.tableWinesEx.ProducerNameColumn] = value; } }
            public int OfferID { get { return ((int)(this[this.tableWinesEx.OfferIDColumn])); } set { this[this.tableWinesEx.OfferIDColumn] = value; } }
            public decimal TestPriceOffer { get { return ((decimal)(this[this.tableWinesEx.TestPriceOfferColumn])); } set { this[this.tableWinesEx.TestPriceOfferColumn] = value; } }
            public decimal HalfGlassPriceOffer { get { return ((decimal)(this[this.tableWinesEx.HalfGlassPriceOfferColumn])); } set { this[this.tableWinesEx.HalfGlassPriceOfferColumn] = value; } }
            public decimal FullGlassPriceOffer { get { return ((decimal)(this[this.tableWinesEx.FullGlassPriceOfferColumn])); } set { this[this.tableWinesEx.FullGlassPriceOfferColumn] = value; } }
            public decimal HappyHourTestPriceOffer { get { return ((decimal)(this[this.tableWinesEx.HappyHourTestPriceOfferColumn])); } set { this[this.tableWinesEx.HappyHourTestPriceOfferColumn] = value; } }
            public decimal HappyHourHalfGlassPriceOffer { get { return ((decimal)(this[this.tableWinesEx.HappyHourHalfGlassPriceOfferColumn])); } set { this[this.tableWinesEx.HappyHourHalfGlassPriceOfferColumn] = value; } }
            public decimal HappyHourFullGlassPriceOffer { get { return ((decimal)(this[this.tableWinesEx.HappyHourFullGlassPriceOfferColumn])); } set { this[this.tableWinesEx.HappyHourFullGlassPriceOfferColumn] = value; } }
            public bool HappyHourOfferOffer { get { return ((bool)(this[this.tableWinesEx.HappyHourOfferOfferColumn])); } set { this[this.tableWinesEx.HappyHourOfferOfferColumn] = value; } }
            public bool Tasted { get { return ((bool)(this[this.tableWinesEx.TastedColumn])); } set { this[this.tableWinesEx.TastedColumn] = value; } }
            public short DispenserCode { get { return ((short)(this[this.tableWinesEx.DispenserCodeColumn])); } set { this[this.tableWinesEx.DispenserCodeColumn] = value; } }
            public short PositionTap { get { return ((short)(this[this.tableWinesEx.PositionTapColumn])); } set { this[this.tableWinesEx.PositionTapColumn] = value; } }
            /// <summary>
            /// The last six properties, from DispenserDescription to DispenserPicture, index
            /// through column accessors of the same form as above. Their Is...Null and Set...Null
            /// pairs are the last six pairs of the class.
            /// </summary>
            public string DispenserDescription { get { return ((string)(this[this.tableWinesEx.DispenserDescriptionColumn])); } set { this[this.tableWinesEx.DispenserDescriptionColumn] = value; } }
            public string ZenderixAppDispenserDescription { get { return ((string)(this[this.tableWinesEx.ZenderixAppDispenserDescriptionColumn])); } set { this[this.tableWinesEx.ZenderixAppDispenserDescriptionColumn] = value; } }
            public bool IsNewWine { get { return ((bool)(this[this.tableWinesEx.IsNewWineColumn])); } set { this[this.tableWinesEx.IsNewWineColumn] = value; } }
            public string DispenserProductCode { get { return ((string)(this[this.tableWinesEx.DispenserProductCodeColumn])); } set { this[this.tableWinesEx.DispenserProductCodeColumn] = value; } }
            public string DispenserTypologyCode { get { return ((string)(this[this.tableWinesEx.DispenserTypologyCodeColumn])); } set { this[this.tableWinesEx.DispenserTypologyCodeColumn] = value; } }
            public string DispenserPicture { get { return ((string)(this[this.tableWinesEx.DispenserPictureColumn])); } set { this[this.tableWinesEx.DispenserPictureColumn] = value; } }
            /// <summary>
            /// Each Is...Null method calls DataRow.IsNull with the column object and checks the
            /// current value. It returns true for DBNull and does not throw for an empty cell,
            /// which makes it the guard to call before the matching typed getter.
            /// </summary>
            public bool IsWineSubTypologyIDNull() { return this.IsNull(this.tableWinesEx.WineSubTypologyIDColumn); }
            /// <summary>
            /// Convert.DBNull is the same object as DBNull.Value. After this call the
            /// WineSubTypologyID getter throws until a value is set again, and
            /// IsWineSubTypologyIDNull returns true.
            /// </summary>
            public void SetWineSubTypologyIDNull() { this[this.tableWinesEx.WineSubTypologyIDColumn] = global::System.Convert.DBNull; }
            public bool IsWineSubTypologyDescriptionNull() { return this.IsNull(this.tableWinesEx.WineSubTypologyDescriptionColumn); }
            public void SetWineSubTypologyDescriptionNull() { this[this.tableWinesEx.WineSubTypologyDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourTestPriceNull() { return this.IsNull(this.tableWinesEx.HappyHourTestPriceColumn); }
            public void SetHappyHourTestPriceNull() { this[this.tableWinesEx.HappyHourTestPriceColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourHalfGlassPriceNull() { return this.IsNull(this.tableWinesEx.HappyHourHalfGlassPriceColumn); }
            public void SetHappyHourHalfGlassPriceNull() { this[this.tableWinesEx.HappyHourHalfGlassPriceColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourFullGlassPriceNull() { return this.IsNull(this.tableWinesEx.HappyHourFullGlassPriceColumn); }
            public void SetHappyHourFullGlassPriceNull() { this[this.tableWinesEx.HappyHourFullGlassPriceColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Empty string columns such as Note also hold DBNull, not null. The string cast throws
            /// for DBNull, so IsNoteNull is what separates an empty cell from an empty string.
            /// </summary>
            public bool IsNoteNull() { return this.IsNull(this.tableWinesEx.NoteColumn); }
            public void SetNoteNull() { this[this.tableWinesEx.NoteColumn] = global::System.Convert.DBNull; }
            public bool IsLabelNameAndYearOfWineNull() { return this.IsNull(this.tableWinesEx.LabelNameAndYearOfWineColumn); }
            public void SetLabelNameAndYearOfWineNull() { this[this.tableWinesEx.LabelNameAndYearOfWineColumn] = global::System.Convert.DBNull; }
            public bool IsTaxNull() { return this.IsNull(this.tableWinesEx.TaxColumn); }
            public void SetTaxNull() { this[this.tableWinesEx.TaxColumn] = global::System.Convert.DBNull; }
            public bool IsExternalIDNull() { return this.IsNull(this.tableWinesEx.ExternalIDColumn); }
            public void SetExternalIDNull() { this[this.tableWinesEx.ExternalIDColumn] = global::System.Convert.DBNull; }
            public bool IsZoneNull() { return this.IsNull(this.tableWinesEx.ZoneColumn); }
            public void SetZoneNull() { this[this.tableWinesEx.ZoneColumn] = global::System.Convert.DBNull; }
            public bool IsProducerDescNull() { return this.IsNull(this.tableWinesEx.ProducerDescColumn); }
            public void SetProducerDescNull() { this[this.tableWinesEx.ProducerDescColumn] = global::System.Convert.DBNull; }
            public bool IsWineTypologyDescNull() { return this.IsNull(this.tableWinesEx.WineTypologyDescColumn); }
            public void SetWineTypologyDescNull() { this[this.tableWinesEx.WineTypologyDescColumn] = global::System.Convert.DBNull; }
            public bool IsWineSubTypologyDescNull() { return this.IsNull(this.tableWinesEx.WineSubTypologyDescColumn); }
            public void SetWineSubTypologyDescNull() { this[this.tableWinesEx.WineSubTypologyDescColumn] = global::System.Convert.DBNull; }
            public bool IsBottleMeasuredPressureNull() { return this.IsNull(this.tableWinesEx.BottleMeasuredPressureColumn); }
            public void SetBottleMeasuredPressureNull() { this[this.tableWinesEx.BottleMeasuredPressureColumn] = global::System.Convert.DBNull; }
            public bool IsProducerDeclaredPressureNull() { return this.IsNull(this.tableWinesEx.ProducerDeclaredPressureColumn); }
            public void SetProducerDeclaredPressureNull() { this[this.tableWinesEx.ProducerDeclaredPressureColumn] = global::System.Convert.DBNull; }
            public bool IsBottleMeasuredPressureDateNull() { return this.IsNull(this.tableWinesEx.BottleMeasuredPressureDateColumn); }
            public void SetBottleMeasuredPressureDateNull() { this[this.tableWinesEx.BottleMeasuredPressureDateColumn] = global::System.Convert.DBNull; }
            public bool IsSupplierDescNull() { return this.IsNull(this.tableWinesEx.SupplierDescColumn); }
            public void SetSupplierDescNull() { this[this.tableWinesEx.SupplierDescColumn] = global::System.Convert.DBNull; }
            public bool IsLongDescriptionNull() { return this.IsNull(this.tableWinesEx.LongDescriptionColumn); }
            public void SetLongDescriptionNull() { this[this.tableWinesEx.LongDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsBlendNull() { return this.IsNull(this.tableWinesEx.BlendColumn); }
            public void SetBlendNull() { this[this.tableWinesEx.BlendColumn] = global::System.Convert.DBNull; }
            public bool IsAlcoolNull() { return this.IsNull(this.tableWinesEx.AlcoolColumn); }
            public void SetAlcoolNull() { this[this.tableWinesEx.AlcoolColumn] = global::System.Convert.DBNull; }
            public bool IsEyeNull() { return this.IsNull(this.tableWinesEx.EyeColumn); }
            public void SetEyeNull() { this[this.tableWinesEx.EyeColumn] = global::System.Convert.DBNull; }
            public bool IsNoseNull() { return this.IsNull(this.tableWinesEx.NoseColumn); }
            public void SetNoseNull() { this[this.tableWinesEx.NoseColumn] = global::System.Convert.DBNull; }
            public bool IsMouthNull() { return this.IsNull(this.tableWinesEx.MouthColumn); }
            public void SetMouthNull() { this[this.tableWinesEx.MouthColumn] = global::System.Convert.DBNull; }
            public bool IsFoodPairingsNull() { return this.IsNull(this.tableWinesEx.FoodPairingsColumn); }
            public void SetFoodPairingsNull() { this[this.tableWinesEx.FoodPairingsColumn] = global::System.Convert.DBNull; }
            public bool IsZoneLatitudeNull() { return this.IsNull(this.tableWinesEx.ZoneLatitudeColumn); }
            public void SetZoneLatitudeNull() { this[this.tableWinesEx.ZoneLatitudeColumn] = global::System.Convert.DBNull; }
            public bool IsZoneLongitudeNull() { return this.IsNull(this.tableWinesEx.ZoneLongitudeColumn); }
            public void SetZoneLongitudeNull() { this[this.tableWinesEx.ZoneLongitudeColumn] = global::System.Convert.DBNull; }
            public bool IsMapZoomFactorNull() { return this.IsNull(this.tableWinesEx.MapZoomFactorColumn); }
            public void SetMapZoomFactorNull() { this[this.tableWinesEx.MapZoomFactorColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// InDispenser is a bool that can also be empty, which gives it three states: true,
            /// false and DBNull. SetInDispenserNull returns it to the third state.
            /// </summary>
            public bool IsInDispenserNull() { return this.IsNull(this.tableWinesEx.InDispenserColumn); }
            public void SetInDispenserNull() { this[this.tableWinesEx.InDispenserColumn] = global::System.Convert.DBNull; }
            public bool IsDecanterWineCodeNull() { return this.IsNull(this.tableWinesEx.DecanterWineCodeColumn); }
            public void SetDecanterWineCodeNull() { this[this.tableWinesEx.DecanterWineCodeColumn] = global::System.Convert.DBNull; }
            public bool IsTastingNotesNull() { return this.IsNull(this.tableWinesEx.TastingNotesColumn); }
            public void SetTastingNotesNull() { this[this.tableWinesEx.TastingNotesColumn] = global::System.Convert.DBNull; }
            public bool IsProducerNameNull() { return this.IsNull(this.tableWinesEx.ProducerNameColumn); }
            public void SetProducerNameNull() { this[this.tableWinesEx.ProducerNameColumn] = global::System.Convert.DBNull; }
            public bool IsOfferIDNull() { return this.IsNull(this.tableWinesEx.OfferIDColumn); }
            public void SetOfferIDNull() { this[this.tableWinesEx.OfferIDColumn] = global::System.Convert.DBNull; }
            public bool IsTestPriceOfferNull() { return this.IsNull(this.tableWinesEx.TestPriceOfferColumn); }
            public void SetTestPriceOfferNull() { this[this.tableWinesEx.TestPriceOfferColumn] = global::System.Convert.DBNull; }
            public bool IsHalfGlassPriceOfferNull() { return this.IsNull(this.tableWinesEx.HalfGlassPriceOfferColumn); }
            public void SetHalfGlassPriceOfferNull() { this[this.tableWinesEx.HalfGlassPriceOfferColumn] = global::System.Convert.DBNull; }
            public bool IsFullGlassPriceOfferNull() { return this.IsNull(this.tableWinesEx.FullGlassPriceOfferColumn); }
            public void SetFullGlassPriceOfferNull() { this[this.tableWinesEx.FullGlassPriceOfferColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourTestPriceOfferNull() { return this.IsNull(this.tableWinesEx.HappyHourTestPriceOfferColumn); }
            public void SetHappyHourTestPriceOfferNull() { this[this.tableWinesEx.HappyHourTestPriceOfferColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourHalfGlassPriceOfferNull() { return this.IsNull(this.tableWinesEx.HappyHourHalfGlassPriceOfferColumn); }
            public void SetHappyHourHalfGlassPriceOfferNull() { this[this.tableWinesEx.HappyHourHalfGlassPriceOfferColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourFullGlassPriceOfferNull() { return this.IsNull(this.tableWinesEx.HappyHourFullGlassPriceOfferColumn); }
            public void SetHappyHourFullGlassPriceOfferNull() { this[this.tableWinesEx.HappyHourFullGlassPriceOfferColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourOfferOfferNull() { return this.IsNull(this.tableWinesEx.HappyHourOfferOfferColumn); }
            public void SetHappyHourOfferOfferNull() { this[this.tableWinesEx.HappyHourOfferOfferColumn] = global::System.Convert.DBNull; }
            public bool IsTastedNull() { return this.IsNull(this.tableWinesEx.TastedColumn); }
            public void SetTastedNull() { this[this.tableWinesEx.TastedColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserDescriptionNull() { return this.IsNull(this.tableWinesEx.DispenserDescriptionColumn); }
            public void SetDispenserDescriptionNull() { this[this.tableWinesEx.DispenserDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsZenderixAppDispenserDescriptionNull() { return this.IsNull(this.tableWinesEx.ZenderixAppDispenserDescriptionColumn); }
            public void SetZenderixAppDispenserDescriptionNull() { this[this.tableWinesEx.ZenderixAppDispenserDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsIsNewWineNull() { return this.IsNull(this.tableWinesEx.IsNewWineColumn); }
            public void SetIsNewWineNull() { this[this.tableWinesEx.IsNewWineColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserProductCodeNull() { return this.IsNull(this.tableWinesEx.DispenserProductCodeColumn); }
            public void SetDispenserProductCodeNull() { this[this.tableWinesEx.DispenserProductCodeColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserTypologyCodeNull() { return this.IsNull(this.tableWinesEx.DispenserTypologyCodeColumn); }
            public void SetDispenserTypologyCodeNull() { this[this.tableWinesEx.DispenserTypologyCodeColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserPictureNull() { return this.IsNull(this.tableWinesEx.DispenserPictureColumn); }
            /// <summary>
            /// Writing DBNull to a column that has AllowDBNull false is refused by the table with
            /// NoNullAllowedException. The Set...Null methods depend on their column allowing empty
            /// cells.
            /// </summary>
            public void SetDispenserPictureNull() { this[this.tableWinesEx.DispenserPictureColumn] = global::System.Convert.DBNull; }
        }
        /// <summary>
        ///Row event argument class
        ///</summary>
        public class WinesExRowChangeEvent : global::System.EventArgs {
            /// <summary>
            /// The row and the action are set once in the constructor and exposed only through
            /// getters. Every handler sees the same pair for one notification.
            /// </summary>
            private WinesExRow eventRow;
            private global::System.Data.DataRowAction eventAction;
            /// <summary>
            /// Takes the typed row so handlers need no cast. Action says what happened, for example
            /// DataRowAction.Add when the row joined the table or DataRowAction.Change after a
            /// value was written.
            /// </summary>
            public WinesExRowChangeEvent(WinesExRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }
            public WinesExRow Row { get { return this.eventRow; } }
            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
        /// <summary>
        /// Handler signature for WinesEx row-change notifications, following the (sender, EventArgs
        /// subclass) pattern, so a handler gets the typed row through e.Row.
        /// </summary>
        public delegate void WinesExRowChangeEventHandler(object sender, WinesExRowChangeEvent e);
        public partial class MyTastesDataTable {
            /// <summary>
            /// Column accessors of the same form as in WinesExDataTable. Each returns a field that
            /// InitClass below assigns, so they return null only before InitClass has run.
            /// </summary>
            public global::System.Data.DataColumn LabelOnDispenserColumn { get { return this.columnLabelOnDispenser; } }
            public global::System.Data.DataColumn YearOfWineColumn { get { return this.columnYearOfWine; } }
            public global::System.Data.DataColumn WineTypologyIDColumn { get { return this.columnWineTypologyID; } }
            public global::System.Data.DataColumn WineTypologyDescriptionColumn { get { return this.columnWineTypologyDescription; } }
            public global::System.Data.DataColumn WineSubTypologyIDColumn { get { return this.columnWineSubTypologyID; } }
            public global::System.Data.DataColumn WineSubTypologyDescriptionColumn { get { return this.columnWineSubTypologyDescription; } }
            public global::System.Data.DataColumn PurchasePriceColumn { get { return this.columnPurchasePrice; } }
            public global::System.Data.DataColumn BottleVolumeColumn { get { return this.columnBottleVolume; } }
            public global::System.Data.DataColumn BottleReserveColumn { get { return this.columnBottleReserve; } }
            public global::System.Data.DataColumn BottleSalesPriceColumn { get { return this.columnBottleSalesPrice; } }
            public global::System.Data.DataColumn TestPriceColumn { get { return this.columnTestPrice; } }
            public global::System.Data.DataColumn HalfGlassPriceColumn { get { return this.columnHalfGlassPrice; } }
            public global::System.Data.DataColumn FullGlassPriceColumn { get { return this.columnFullGlassPrice; } }
            public global::System.Data.DataColumn HappyHourOfferColumn { get { return this.columnHappyHourOffer; } }
            public global::System.Data.DataColumn HappyHourTestPriceColumn { get { return this.columnHappyHourTestPrice; } }
            public global::System.Data.DataColumn HappyHourHalfGlassPriceColumn { get { return this.columnHappyHourHalfGlassPrice; } }
            public global::System.Data.DataColumn HappyHourFullGlassPriceColumn { get { return this.columnHappyHourFullGlassPrice; } }
            public global::System.Data.DataColumn NoteColumn { get { return this.columnNote; } }
            public global::System.Data.DataColumn ProducerIDColumn { get { return this.columnProducerID; } }
            public global::System.Data.DataColumn SupplierIDColumn { get { return this.columnSupplierID; } }
            public global::System.Data.DataColumn EnabledColumn { get { return this.columnEnabled; } }
            public global::System.Data.DataColumn LabelNameAndYearOfWineColumn { get { return this.columnLabelNameAndYearOfWine; } }
            public global::System.Data.DataColumn TaxColumn { get { return this.columnTax; } }
            public global::System.Data.DataColumn DensityTypologyIDColumn { get { return this.columnDensityTypologyID; } }
            public global::System.Data.DataColumn BottleTypologyIDColumn { get { return this.columnBottleTypologyID; } }
            public global::System.Data.DataColumn ToReplicateColumn { get { return this.columnToReplicate; } }
            public global::System.Data.DataColumn ExternalIDColumn { get { return this.columnExternalID; } }
            public global::System.Data.DataColumn ZoneColumn { get { return this.columnZone; } }
            public global::System.Data.DataColumn ProducerDescColumn { get { return this.columnProducerDesc; } }
            public global::System.Data.DataColumn WineTypologyDescColumn { get { return this.columnWineTypologyDesc; } }
            public global::System.Data.DataColumn WineSubTypologyDescColumn { get { return this.columnWineSubTypologyDesc; } }
            public global::System.Data.DataColumn BottleMeasuredPressureColumn { get { return this.columnBottleMeasuredPressure; } }
            public global::System.Data.DataColumn ProducerDeclaredPressureColumn { get { return this.columnProducerDeclaredPressure; } }
            public global::System.Data.DataColumn BottleMeasuredPressureDateColumn { get { return this.columnBottleMeasuredPressureDate; } }
            public global::System.Data.DataColumn SupplierDescColumn { get { return this.columnSupplierDesc; } }
            public global::System.Data.DataColumn LongDescriptionColumn { get { return this.columnLongDescription; } }
            public global::System.Data.DataColumn BlendColumn { get { return this.columnBlend; } }
            public global::System.Data.DataColumn AlcoolColumn { get { return this.columnAlcool; } }
            public global::System.Data.DataColumn EyeColumn { get { return this.columnEye; } }
            public global::System.Data.DataColumn NoseColumn { get { return this.columnNose; } }
            public global::System.Data.DataColumn MouthColumn { get { return this.columnMouth; } }
            public global::System.Data.DataColumn FoodPairingsColumn { get { return this.columnFoodPairings; } }
            public global::System.Data.DataColumn ZoneLatitudeColumn { get { return this.columnZoneLatitude; } }
            public global::System.Data.DataColumn ZoneLongitudeColumn { get { return this.columnZoneLongitude; } }
            public global::System.Data.DataColumn MapZoomFactorColumn { get { return this.columnMapZoomFactor; } }
            public global::System.Data.DataColumn InDispenserColumn { get { return this.columnInDispenser; } }
            public global::System.Data.DataColumn DecanterWineCodeColumn { get { return this.columnDecanterWineCode; } }
            public global::System.Data.DataColumn TastingNotesColumn { get { return this.columnTastingNotes; } }
            public global::System.Data.DataColumn ProducerNameColumn { get { return this.columnProducerName; } }
            public global::System.Data.DataColumn OfferIDColumn { get { return this.columnOfferID; } }
            public global::System.Data.DataColumn TestPriceOfferColumn { get { return this.columnTestPriceOffer; } }
            public global::System.Data.DataColumn HalfGlassPriceOfferColumn { get { return this.columnHalfGlassPriceOffer; } }
            public global::System.Data.DataColumn FullGlassPriceOfferColumn { get { return this.columnFullGlassPriceOffer; } }
            public global::System.Data.DataColumn HappyHourTestPriceOfferColumn { get { return this.columnHappyHourTestPriceOffer; } }
            public global::System.Data.DataColumn HappyHourHalfGlassPriceOfferColumn { get { return this.columnHappyHourHalfGlassPriceOffer; } }
            public global::System.Data.DataColumn HappyHourFullGlassPriceOfferColumn { get { return this.columnHappyHourFullGlassPriceOffer; } }
            public global::System.Data.DataColumn HappyHourOfferOfferColumn { get { return this.columnHappyHourOfferOffer; } }
            public global::System.Data.DataColumn TastedColumn { get { return this.columnTasted; } }
            public global::System.Data.DataColumn DispenserCodeColumn { get { return this.columnDispenserCode; } }
            public global::System.Data.DataColumn PositionTapColumn { get { return this.columnPositionTap; } }
            public global::System.Data.DataColumn DispenserDescriptionColumn { get { return this.columnDispenserDescription; } }
            public global::System.Data.DataColumn ZenderixAppDispenserDescriptionColumn { get { return this.columnZenderixAppDispenserDescription; } }
            public global::System.Data.DataColumn IsNewWineColumn { get { return this.columnIsNewWine; } }
            public global::System.Data.DataColumn DispenserProductCodeColumn { get { return this.columnDispenserProductCode; } }
            public global::System.Data.DataColumn DispenserTypologyCodeColumn { get { return this.columnDispenserTypologyCode; } }
            public global::System.Data.DataColumn DispenserPictureColumn { get { return this.columnDispenserPicture; } }
            /// <summary>
            /// These six accessors cover the columns MyTastes holds beyond the wine columns:
            /// MovementDate, CardID, CardPlantFinal, Amount, Volume and Vote. A MyTastes row
            /// therefore carries wine data and movement data side by side.
            /// </summary>
            public global::System.Data.DataColumn MovementDateColumn { get { return this.columnMovementDate; } }
            public global::System.Data.DataColumn CardIDColumn { get { return this.columnCardID; } }
            public global::System.Data.DataColumn CardPlantFinalColumn { get { return this.columnCardPlantFinal; } }
            public global::System.Data.DataColumn AmountColumn { get { return this.columnAmount; } }
            public global::System.Data.DataColumn VolumeColumn { get { return this.columnVolume; } }
            public global::System.Data.DataColumn VoteColumn { get { return this.columnVote; } }
            /// <summary>
            /// Hidden from property browsers. Count equals Rows.Count, which still includes rows
            /// marked Deleted until their changes are accepted, so a loop up to Count can meet
            /// Deleted rows.
            /// </summary>
            [global::System.ComponentModel.Browsable(false)]
            public int Count { get { return this.Rows.Count; } }
            /// <summary>
            /// Positional access over Rows in their current order. An index outside 0 to Count-1
            /// throws IndexOutOfRangeException, and a row marked Deleted is still returned, so
            /// reading its current values throws.
            /// </summary>
            public MyTastesRow this[int index] { get { return ((MyTastesRow)(this.Rows[index])); } }
            /// <summary>
            /// Rows.Add checks the constraints from InitClass at this point: the row needs an
            /// AmountsMovementID that is not DBNull and not already in the table. Example: adding
            /// two rows that both have AmountsMovementID 5 throws ConstraintException on the
            /// second, while constraints are enforced.
            /// </summary>
            public void AddMyTastesRow(MyTastesRow row) { this.Rows.Add(row); }
            /// <summary>
            /// Returns a detached row, typed through NewRowFromBuilder. AmountsMovementID starts
            /// empty and must be set before AddMyTastesRow, and WineID takes its value from the
            /// auto-increment counter unless the caller sets it.
            /// </summary>
            public MyTastesRow NewMyTastesRow() { return ((MyTastesRow)(this.NewRow())); }
            /// <summary>
            /// This override is what makes NewRow, Clone, Copy and loads create MyTastesRow
            /// instances. The casts in the indexer and in NewMyTastesRow rely on it.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new MyTastesRow(builder); }
            /// <summary>
            /// Reports MyTastesRow as the row type to the DataTable base, so row arrays the base
            /// creates are typed and casting their elements holds.
            /// </summary>
            protected override global::System.Type GetRowType() { return typeof(MyTastesRow); }
            /// <summary>
            /// Creates every column in a fixed order, then adds the key constraint and the column
            /// rules. Column ordinals, ItemArray positions and XML element order all follow this
            /// sequence. Inserting a column in the middle shifts the ordinal of every column after
            /// it, which affects any code that reads cells by position.
            /// </summary>
            private void InitClass() {
                // AmountsMovementID is column 0 and identifies the row. The constraint added after
                // all columns makes it the primary key. Its DataColumn has no expression and maps
                // to an XML element.
                this.columnAmountsMovementID = new global::System.Data.DataColumn("AmountsMovementID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnAmountsMovementID);
                // WineID comes second. It becomes an auto-increment column further below but gets
                // no unique constraint, so two rows in MyTastes may share a WineID.
                this.columnWineID = new global::System.Data.DataColumn("WineID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineID);
                this.columnBarCode = new global::System.Data.DataColumn("BarCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBarCode);
                this.columnLabelName = new global::System.Data.DataColumn("LabelName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLabelName);
                this.columnLabelOnDispenser = new global::System.Data.DataColumn("LabelOnDispenser", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLabelOnDispenser);
                // YearOfWine is short. The expression in InitExpressions compares it with 0 to
                // decide whether the year is appended to the label.
                this.columnYearOfWine = new global::System.Data.DataColumn("YearOfWine", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnYearOfWine);
                this.columnWineTypologyID = new global::System.Data.DataColumn("WineTypologyID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineTypologyID);
                this.columnWineTypologyDescription = new global::System.Data.DataColumn("WineTypologyDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineTypologyDescription);
                this.columnWineSubTypologyID = new global::System.Data.DataColumn("WineSubTypologyID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSubTypologyID);
                this.columnWineSubTypologyDescription = new global::System.Data.DataColumn("WineSubTypologyDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSubTypologyDescription);
                this.columnPurchasePrice = new global::System.Data.DataColumn("PurchasePrice", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPurchasePrice);
                this.columnBottleVolume = new global::System.Data.DataColumn("BottleVolume", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBottleVolume);
                this.columnBottleReserve = new global::System.Data.DataColumn("BottleReserve", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBottleReserve);
                this.columnBottleSalesPrice = new global::System.Data.DataColumn("BottleSalesPrice", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBottleSalesPrice);
                this.columnTestPrice = new global::System.Data.DataColumn("TestPrice", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTestPrice);
                this.columnHalfGlassPrice = new global::System.Data.DataColumn("HalfGlassPrice", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnHalfGlassPrice);
                this.columnFullGlassPrice = new global::System.Data.DataColumn("FullGlassPrice", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFullGlassPrice);
                this.columnHappyHourOffer = new global::System.Data.DataColumn("HappyHourOffer", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnHappyHourOffer);
                this.columnHappyHourTestPrice = new global::System.Data.DataColumn("HappyHourTestPrice", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnHappyHourTestPrice);
                this.columnHappyHourHalfGlassPrice = new global::System.Data.DataColumn("HappyHourHalfGlassPrice", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnHappyHourHalfGlassPrice);
                this.columnHappyHourFullGlassPrice = new global::System.Data.DataColumn("HappyHourFullGlassPrice", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnHappyHourFullGlassPrice);
                this.columnNote = new global::System.Data.DataColumn("Note", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNote);
                this.columnProducerID = new global::System.Data.DataColumn("ProducerID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnProducerID);
                this.columnSupplierID = new global::System.Data.DataColumn("SupplierID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnSupplierID);
                this.columnEnabled = new global::System.Data.DataColumn("Enabled", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnEnabled);
                // LabelNameAndYearOfWine is created here as a plain string column. Below it is
                // made read-only, and InitExpressions gives it an expression, so its values come
                // from LabelName and YearOfWine rather than from callers.
                this.columnLabelNameAndYearOfWine = new global::System.Data.DataColumn("LabelNameAndYearOfWine", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLabelNameAndYearOfWine);
                this.columnTax = new global::System.Data.DataColumn("Tax", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTax);
                this.columnDensityTypologyID = new global::System.Data.DataColumn("DensityTypologyID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDensityTypologyID);
                this.columnBottleTypologyID = new global::System.Data.DataColumn("BottleTypologyID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBottleTypologyID);
                this.columnToReplicate = new global::System.Data.DataColumn("ToReplicate", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnToReplicate);
                this.columnExternalID = new global::System.Data.DataColumn("ExternalID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnExternalID);
                this.columnZone = new global::System.Data.DataColumn("Zone", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnZone);
                this.columnProducerDesc = new global::System.Data.DataColumn("ProducerDesc", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnProducerDesc);
                this.columnWineTypologyDesc = new global::System.Data.DataColumn("WineTypologyDesc", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineTypologyDesc);
                this.columnWineSubTypologyDesc = new global::System.Data.DataColumn("WineSubTypologyDesc", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSubTypologyDesc);
                this.columnBottleMeasuredPressure = new global::System.Data.DataColumn("BottleMeasuredPressure", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBottleMeasuredPressure);
                this.columnProducerDeclaredPressure = new global::System.Data.DataColumn("ProducerDeclaredPressure", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnProducerDeclaredPressure);
                this.columnBottleMeasuredPressureDate = new global::System.Data.DataColumn("BottleMeasuredPressureDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBottleMeasuredPressureDate);
                this.columnSupplierDesc = new global::System.Data.DataColumn("SupplierDesc", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnSupplierDesc);
                this.columnLongDescription = new global::System.Data.DataColumn("LongDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLongDescription);
                this.columnBlend = new global::System.Data.DataColumn("Blend", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBlend);
                this.columnAlcool = new global::System.Data.DataColumn("Alcool", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnAlcool);
                this.columnEye = new global::System.Data.DataColumn("Eye", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnEye);
                this.columnNose = new global::System.Data.DataColumn("Nose", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNose);
                this.columnMouth = new global::System.Data.DataColumn("Mouth", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnMouth);
                this.columnFoodPairings = new global::System.Data.DataColumn("FoodPairings", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFoodPairings);
                this.columnZoneLatitude = new global::System.Data.DataColumn("ZoneLatitude", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnZoneLatitude);
                this.columnZoneLongitude = new global::System.Data.DataColumn("ZoneLongitude", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnZoneLongitude);
                this.columnMapZoomFactor = new global::System.Data.DataColumn("MapZoomFactor", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnMapZoomFactor);
                this.columnInDispenser = new global::System.Data.DataColumn("InDispenser", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnInDispenser);
                this.columnDecanterWineCode = new global::System.Data.DataColumn("DecanterWineCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDecanterWineCode);
                this.columnTastingNotes = new global::System.Data.DataColumn("TastingNotes", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTastingNotes);
                this.columnProducerName = new global::System.Data.DataColumn("ProducerName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnProducerName);
                this.columnOfferID = new global::System.Data.DataColumn("OfferID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnOfferID);
                this.columnTestPriceOffer = new global::System.Data.DataColumn("TestPriceOffer", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTestPriceOffer);
                this.columnHalfGlassPriceOffer = new global::System.Data.DataColumn("HalfGlassPriceOffer", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnHalfGlassPriceOffer);
                this.columnFullGlassPriceOffer = new global::System.Data.DataColumn("FullGlassPriceOffer", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFullGlassPriceOffer);
                this.columnHappyHourTestPriceOffer = new global::System.Data.DataColumn("HappyHourTestPriceOffer", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnHappyHourTestPriceOffer);
                this.columnHappyHourHalfGlassPriceOffer = new global::System.Data.DataColumn("HappyHourHalfGlassPriceOffer", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnHappyHourHalfGlassPriceOffer);
                this.columnHappyHourFullGlassPriceOffer = new global::System.Data.DataColumn("HappyHourFullGlassPriceOffer", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnHappyHourFullGlassPriceOffer);
                this.columnHappyHourOfferOffer = new global::System.Data.DataColumn("HappyHourOfferOffer", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnHappyHourOfferOffer);
                this.columnTasted = new global::System.Data.DataColumn("Tasted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTasted);
                // DispenserCode and PositionTap are short, like YearOfWine. The getters in
                // MyTastesRow unbox them to short, so each column type and its getter type must
                // stay the same.
                this.columnDispenserCode = new global::System.Data.DataColumn("DispenserCode", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDispenserCode);
                this.columnPositionTap = new global::System.Data.DataColumn("PositionTap", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPositionTap);
                this.columnDispenserDescription = new global::System.Data.DataColumn("DispenserDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDispenserDescription);
                this.columnZenderixAppDispenserDescription = new global::System.Data.DataColumn("ZenderixAppDispenserDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnZenderixAppDispenserDescription);
                this.columnIsNewWine = new global::System.Data.DataColumn("IsNewWine", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnIsNewWine);
                this.columnDispenserProductCode = new global::System.Data.DataColumn("DispenserProductCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDispenserProductCode);
                this.columnDispenserTypologyCode = new global::System.Data.DataColumn("DispenserTypologyCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDispenserTypologyCode);
                this.columnDispenserPicture = new global::System.Data.DataColumn("DispenserPicture", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDispenserPicture);
                // From here on the columns describe a movement: date, card, the card's plant
                // value, amount, volume and vote. Each one can be empty, and each has an Is...Null
                // and Set...Null pair in MyTastesRow.
                this.columnMovementDate = new global::System.Data.DataColumn("MovementDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnMovementDate);
                this.columnCardID = new global::System.Data.DataColumn("CardID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCardID);
                this.columnCardPlantFinal = new global::System.Data.DataColumn("CardPlantFinal", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCardPlantFinal);
                this.columnAmount = new global::System.Data.DataColumn("Amount", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnAmount);
                // Volume is short in this table, so MyTastesRow.Volume unboxes a short. A volume
                // above 32767 cannot be stored here, although the int Volume column in MovementsDS
                // can hold it.
                this.columnVolume = new global::System.Data.DataColumn("Volume", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnVolume);
                // Vote is decimal, so a fractional score such as 3.5 is stored exactly rather than
                // rounded as a binary fraction.
                this.columnVote = new global::System.Data.DataColumn("Vote", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnVote);
                // The last argument, true, makes this unique constraint the primary key. Once it
                // is added, PrimaryKey is AmountsMovementID alone, a repeated ID throws
                // ConstraintException while constraints are enforced, and Rows.Find locates rows
                // by movement ID.
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint1", new global::System.Data.DataColumn[] {
                                this.columnAmountsMovementID}, true));
                // A row with an empty AmountsMovementID is refused with NoNullAllowedException.
                // Nothing generates this value, so callers must set it on every new row.
                this.columnAmountsMovementID.AllowDBNull = false;
                this.columnAmountsMovementID.Unique = true;
                // WineID counts down from -1 in steps of -1. Three rows made with NewMyTastesRow
                // get -1, -2 and -3 unless the caller sets WineID, so locally generated IDs stay
                // negative.
                this.columnWineID.AutoIncrement = true;
                this.columnWineID.AutoIncrementSeed = -1;
                this.columnWineID.AutoIncrementStep = -1;
                // Read-only, because the value comes from the expression installed by
                // InitExpressions and not from callers.
                this.columnLabelNameAndYearOfWine.ReadOnly = true;
            }
            /// <summary>
            /// Installs the computed column. It must run after InitClass, because the expression
            /// names LabelName and YearOfWine, and those columns must already exist in the table.
            /// </summary>
            private void InitExpressions() {
                // IIF returns the label alone when YearOfWine is 0, and otherwise the label, a
                // space and the year. Example: LabelName "Rosso" with YearOfWine 0 gives "Rosso",
                // and with YearOfWine 12 it gives "Rosso 12". The value is recomputed whenever
                // either source column changes.
                this.LabelNameAndYearOfWineColumn.Expression = "IIF(YearOfWine=0, LabelName , LabelName + \' \' + YearOfWine)";
            }
        }
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class MyTastesRow : global::System.Data.DataRow {
            private MyTastesDataTable tableMyTastes;
            /// <summary>
            /// The cast holds because the row is built by MyTastesDataTable's NewRowFromBuilder.
            /// The cached table then supplies the column object for every property below.
            /// </summary>
            internal MyTastesRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableMyTastes = ((MyTastesDataTable)(this.Table)); }
            /// <summary>
            /// AmountsMovementID is the key and cannot be empty once the row is in the table, so
            /// this getter does not throw for a row that AddMyTastesRow accepted. On a fresh row
            /// from NewMyTastesRow it throws InvalidCastException until the ID is set.
            /// </summary>
            public int AmountsMovementID { get { return ((int)(this[this.tableMyTastes.AmountsMovementIDColumn])); } set { this[this.tableMyTastes.AmountsMovementIDColumn] = value; } }
            public int WineID { get { return ((int)(this[this.tableMyTastes.WineIDColumn])); } set { this[this.tableMyTastes.WineIDColumn] = value; } }
            public string BarCode { get { return ((string)(this[this.tableMyTastes.BarCodeColumn])); } set { this[this.tableMyTastes.BarCodeColumn] = value; } }
            public string LabelName { get { return ((string)(this[this.tableMyTastes.LabelNameColumn])); } set { this[this.tableMyTastes.LabelNameColumn] = value; } }
            public string LabelOnDispenser { get { return ((string)(this[this.tableMyTastes.LabelOnDispenserColumn])); } set { this[this.tableMyTastes.LabelOnDispenserColumn] = value; } }
            /// <summary>
            /// The short cast matches the column type. A row whose YearOfWine is 0 produces a
            /// LabelNameAndYearOfWine without a year, as traced at InitExpressions.
            /// </summary>
            public short YearOfWine { get { return ((short)(this[this.tableMyTastes.YearOfWineColumn])); } set { this[this.tableMyTastes.YearOfWineColumn] = value; } }
            public int WineTypologyID { get { return ((int)(this[this.tableMyTastes.WineTypologyIDColumn])); } set { this[this.tableMyTastes.WineTypologyIDColumn] = value; } }
            public string WineTypologyDescription { get { return ((string)(this[this.tableMyTastes.WineTypologyDescriptionColumn])); } set { this[this.tableMyTastes.WineTypologyDescriptionColumn] = value; } }
            public int WineSubTypologyID { get { return ((int)(this[this.tableMyTastes.WineSubTypologyIDColumn])); } set { this[this.tableMyTastes.WineSubTypologyIDColumn] = value; } }
            public string WineSubTypologyDescription { get { return ((string)(this[this.tableMyTastes.WineSubTypologyDescriptionColumn])); } set { this[this.tableMyTastes.WineSubTypologyDescriptionColumn] = value; } }
            public decimal PurchasePrice { get { return ((decimal)(this[this.tableMyTastes.PurchasePriceColumn])); } set { this[this.tableMyTastes.PurchasePriceColumn] = value; } }
            public int BottleVolume { get { return ((int)(this[this.tableMyTastes.BottleVolumeColumn])); } set { this[this.tableMyTastes.BottleVolumeColumn] = value; } }
            public int BottleReserve { get { return ((int)(this[this.tableMyTastes.BottleReserveColumn])); } set { this[this.tableMyTastes.BottleReserveColumn] = value; } }
            public decimal BottleSalesPrice { get { return ((decimal)(this[this.tableMyTastes.BottleSalesPriceColumn])); } set { this[this.tableMyTastes.BottleSalesPriceColumn] = value; } }
            public decimal TestPrice { get { return ((decimal)(this[this.tableMyTastes.TestPriceColumn])); } set { this[this.tableMyTastes.TestPriceColumn] = value; } }
            public decimal HalfGlassPrice { get { return ((decimal)(this[this.tableMyTastes.HalfGlassPriceColumn])); } set { this[this.tableMyTastes.HalfGlassPriceColumn] = value; } }
            public decimal FullGlassPrice { get { return ((decimal)(this[this.tableMyTastes.FullGlassPriceColumn])); } set { this[this.tableMyTastes.FullGlassPriceColumn] = value; } }
            public bool HappyHourOffer { get { return ((bool)(this[this.tableMyTastes.HappyHourOfferColumn])); } set { this[this.tableMyTastes.HappyHourOfferColumn] = value; } }
            public decimal HappyHourTestPrice { get { return ((decimal)(this[this.tableMyTastes.HappyHourTestPriceColumn])); } set { this[this.tableMyTastes.HappyHourTestPriceColumn] = value; } }
            public decimal HappyHourHalfGlassPrice { get { return ((decimal)(this[this.tableMyTastes.HappyHourHalfGlassPriceColumn])); } set { this[this.tableMyTastes.HappyHourHalfGlassPriceColumn] = value; } }
            public decimal HappyHourFullGlassPrice { get { return ((decimal)(this[this.tableMyTastes.HappyHourFullGlassPriceColumn])); } set { this[this.tableMyTastes.HappyHourFullGlassPriceColumn] = value; } }
            public string Note { get { return ((string)(this[this.tableMyTastes.NoteColumn])); } set { this[this.tableMyTastes.NoteColumn] = value; } }
            public int ProducerID { get { return ((int)(this[this.tableMyTastes.ProducerIDColumn])); } set { this[this.tableMyTastes.ProducerIDColumn] = value; } }
            public int SupplierID { get { return ((int)(this[this.tableMyTastes.SupplierIDColumn])); } set { this[this.tableMyTastes.SupplierIDColumn] = value; } }
            public bool Enabled { get { return ((bool)(this[this.tableMyTastes.EnabledColumn])); } set { this[this.tableMyTastes.EnabledColumn] = value; } }
            /// <summary>
            /// Reading returns the computed label. For a row whose YearOfWine is 0, it equals
            /// LabelName.
            /// </summary>
            public string LabelNameAndYearOfWine { get { return ((string)(this[this.tableMyTastes.LabelNameAndYearOfWineColumn])); } set { this[this.tableMyTastes.LabelNameAndYearOfWineColumn] = value; } }
            public int Tax { get { return ((int)(this[this.tableMyTastes.TaxColumn])); } set { this[this.tableMyTastes.TaxColumn] = value; } }
            public int DensityTypologyID { get { return ((int)(this[this.tableMyTastes.DensityTypologyIDColumn])); } set { this[this.tableMyTastes.DensityTypologyIDColumn] = value; } }
            public int BottleTypologyID { get { return ((int)(this[this.tableMyTastes.BottleTypologyIDColumn])); } set { this[this.tableMyTastes.BottleTypologyIDColumn] = value; } }
            public bool ToReplicate { get { return ((bool)(this[this.tableMyTastes.ToReplicateColumn])); } set { this[this.tableMyTastes.ToReplicateColumn] = value; } }
            public int ExternalID { get { return ((int)(this[this.tableMyTastes.ExternalIDColumn])); } set { this[this.tableMyTastes.ExternalIDColumn] = value; } }
            public string Zone { get { return ((string)(this[this.tableMyTastes.ZoneColumn])); } set { this[this.tableMyTastes.ZoneColumn] = value; } }
            public string ProducerDesc { get { return ((string)(this[this.tableMyTastes.ProducerDescColumn])); } set { this[this.tableMyTastes.ProducerDescColumn] = value; } }
            public string WineTypologyDesc { get { return ((string)(this[this.tableMyTastes.WineTypologyDescColumn])); } set { this[this.tableMyTastes.WineTypologyDescColumn] = value; } }
            public string WineSubTypologyDesc { get { return ((string)(this[this.tableMyTastes.WineSubTypologyDescColumn])); } set { this[this.tableMyTastes.WineSubTypologyDescColumn] = value; } }
            public short BottleMeasuredPressure { get { return ((short)(this[this.tableMyTastes.BottleMeasuredPressureColumn])); } set { this[this.tableMyTastes.BottleMeasuredPressureColumn] = value; } }
            public short ProducerDeclaredPressure { get { return ((short)(this[this.tableMyTastes.ProducerDeclaredPressureColumn])); } set { this[this.tableMyTastes.ProducerDeclaredPressureColumn] = value; } }
            public global::System.DateTime BottleMeasuredPressureDate { get { return ((global::System.DateTime)(this[this.tableMyTastes.BottleMeasuredPressureDateColumn])); } set { this[this.tableMyTastes.BottleMeasuredPressureDateColumn] = value; } }
            public string SupplierDesc { get { return ((string)(this[this.tableMyTastes.SupplierDescColumn])); } set { this[this.tableMyTastes.SupplierDescColumn] = value; } }
            public string LongDescription { get { return ((string)(this[this.tableMyTastes.LongDescriptionColumn])); } set { this[this.tableMyTastes.LongDescriptionColumn] = value; } }
            public string Blend { get { return ((string)(this[this.tableMyTastes.BlendColumn])); } set { this[this.tableMyTastes.BlendColumn] = value; } }
            public string Alcool { get { return ((string)(this[this.tableMyTastes.AlcoolColumn])); } set { this[this.tableMyTastes.AlcoolColumn] = value; } }
            public string Eye { get { return ((string)(this[this.tableMyTastes.EyeColumn])); } set { this[this.tableMyTastes.EyeColumn] = value; } }
            public string Nose { get { return ((string)(this[this.tableMyTastes.NoseColumn])); } set { this[this.tableMyTastes.NoseColumn] = value; } }
            public string Mouth { get { return ((string)(this[this.tableMyTastes.MouthColumn])); } set { this[this.tableMyTastes.MouthColumn] = value; } }
            public string FoodPairings { get { return ((string)(this[this.tableMyTastes.FoodPairingsColumn])); } set { this[this.tableMyTastes.FoodPairingsColumn] = value; } }
            public double ZoneLatitude { get { return ((double)(this[this.tableMyTastes.ZoneLatitudeColumn])); } set { this[this.tableMyTastes.ZoneLatitudeColumn] = value; } }
            public double ZoneLongitude { get { return ((double)(this[this.tableMyTastes.ZoneLongitudeColumn])); } set { this[this.tableMyTastes.ZoneLongitudeColumn] = value; } }
            public int MapZoomFactor { get { return ((int)(this[this.tableMyTastes.MapZoomFactorColumn])); } set { this[this.tableMyTastes.MapZoomFactorColumn] = value; } }
            public bool InDispenser { get { return ((bool)(this[this.tableMyTastes.InDispenserColumn])); } set { this[this.tableMyTastes.InDispenserColumn] = value; } }
            public string DecanterWineCode { get { return ((string)(this[this.tableMyTastes.DecanterWineCodeColumn])); } set { this[this.tableMyTastes.DecanterWineCodeColumn] = value; } }
            public string TastingNotes { get { return ((string)(this[this.tableMyTastes.TastingNotesColumn])); } set { this[this.tableMyTastes.TastingNotesColumn] = value; } }
            public string ProducerName { get { return ((string)(this[this.tableMyTastes.ProducerNameColumn])); } set { this[this.tableMyTastes.ProducerNameColumn] = value; } }
            public int OfferID { get { return ((int)(this[this.tableMyTastes.OfferIDColumn])); } set { this[this.tableMyTastes.OfferIDColumn] = value; } }
            public decimal TestPriceOffer { get { return ((decimal)(this[this.tableMyTastes.TestPriceOfferColumn])); } set { this[this.tableMyTastes.TestPriceOfferColumn] = value; } }
            public decimal HalfGlassPriceOffer { get { return ((decimal)(this[this.tableMyTastes.HalfGlassPriceOfferColumn])); } set { this[this.tableMyTastes.HalfGlassPriceOfferColumn] = value; } }
            public decimal FullGlassPriceOffer { get { return ((decimal)(this[this.tableMyTastes.FullGlassPriceOfferColumn])); } set { this[this.tableMyTastes.FullGlassPriceOfferColumn] = value; } }
            public decimal HappyHourTestPriceOffer { get { return ((decimal)(this[this.tableMyTastes.HappyHourTestPriceOfferColumn])); } set { this[this.tableMyTastes.HappyHourTestPriceOfferColumn] = value; } }
            public decimal HappyHourHalfGlassPriceOffer { get { return ((decimal)(this[this.tableMyTastes.HappyHourHalfGlassPriceOfferColumn])); } set { this[this.tableMyTastes.HappyHourHalfGlassPriceOfferColumn] = value; } }
            public decimal HappyHourFullGlassPriceOffer { get { return ((decimal)(this[this.tableMyTastes.HappyHourFullGlassPriceOfferColumn])); } set { this[this.tableMyTastes.HappyHourFullGlassPriceOfferColumn] = value; } }
            public bool HappyHourOfferOffer { get { return ((bool)(this[this.tableMyTastes.HappyHourOfferOfferColumn])); } set { this[this.tableMyTastes.HappyHourOfferOfferColumn] = value; } }
            public bool Tasted { get { return ((bool)(this[this.tableMyTastes.TastedColumn])); } set { this[this.tableMyTastes.TastedColumn] = value; } }
            public short DispenserCode { get { return ((short)(this[this.tableMyTastes.DispenserCodeColumn])); } set { this[this.tableMyTastes.DispenserCodeColumn] = value; } }
            public short PositionTap { get { return ((short)(this[this.tableMyTastes.PositionTapColumn])); } set { this[this.tableMyTastes.PositionTapColumn] = value; } }
            public string DispenserDescription { get { return ((string)(this[this.tableMyTastes.DispenserDescriptionColumn])); } set { this[this.tableMyTastes.DispenserDescriptionColumn] = value; } }
            public string ZenderixAppDispenserDescription { get { return ((string)(this[this.tableMyTastes.ZenderixAppDispenserDescriptionColumn])); } set { this[this.tableMyTastes.ZenderixAppDispenserDescriptionColumn] = value; } }
            public bool IsNewWine { get { return ((bool)(this[this.tableMyTastes.IsNewWineColumn])); } set { this[this.tableMyTastes.IsNewWineColumn] = value; } }
            public string DispenserProductCode { get { return ((string)(this[this.tableMyTastes.DispenserProductCodeColumn])); } set { this[this.tableMyTastes.DispenserProductCodeColumn] = value; } }
            public string DispenserTypologyCode { get { return ((string)(this[this.tableMyTastes.DispenserTypologyCodeColumn])); } set { this[this.tableMyTastes.DispenserTypologyCodeColumn] = value; } }
            public string DispenserPicture { get { return ((string)(this[this.tableMyTastes.DispenserPictureColumn])); } set { this[this.tableMyTastes.DispenserPictureColumn] = value; } }
            /// <summary>
            /// MovementDate unboxes to DateTime and cannot return null, so an empty movement date
            /// has to be detected with IsMovementDateNull before reading it.
            /// </summary>
            public global::System.DateTime MovementDate { get { return ((global::System.DateTime)(this[this.tableMyTastes.MovementDateColumn])); } set { this[this.tableMyTastes.MovementDateColumn] = value; } }
            public int CardID { get { return ((int)(this[this.tableMyTastes.CardIDColumn])); } set { this[this.tableMyTastes.CardIDColumn] = value; } }
            public string CardPlantFinal { get { return ((string)(this[this.tableMyTastes.CardPlantFinalColumn])); } set { this[this.tableMyTastes.CardPlantFinalColumn] = value; } }
            public decimal Amount { get { return ((decimal)(this[this.tableMyTastes.AmountColumn])); } set { this[this.tableMyTastes.AmountColumn] = value; } }
            /// <summary>
            /// Volume is short here, while AmountsMovementsRow.Volume in MovementsDS is int, so
            /// values copied between them need an explicit conversion and must fit in a short.
            /// </summary>
            public short Volume { get { return ((short)(this[this.tableMyTastes.VolumeColumn])); } set { this[this.tableMyTastes.VolumeColumn] = value; } }
            /// <summary>
            /// Vote unboxes to decimal. An empty vote throws, so test IsVoteNull before reading it.
            /// </summary>
            public decimal Vote { get { return ((decimal)(this[this.tableMyTastes.VoteColumn])); } set { this[this.tableMyTastes.VoteColumn] = value; } }
            /// <summary>
            /// Every MyTastes column, from AmountsMovementID to Vote, has an Is...Null and
            /// Set...Null pair, so any cell can be tested or cleared through the typed row.
            /// Is...Null checks the current value with DataRow.IsNull and does not throw.
            /// </summary>
            public bool IsAmountsMovementIDNull() { return this.IsNull(this.tableMyTastes.AmountsMovementIDColumn); }
            /// <summary>
            /// A row in the table cannot hold an empty key: AllowDBNull false on AmountsMovementID
            /// makes the table refuse it with NoNullAllowedException.
            /// </summary>
            public void SetAmountsMovementIDNull() { this[this.tableMyTastes.AmountsMovementIDColumn] = global::System.Convert.DBNull; }
            public bool IsWineIDNull() { return this.IsNull(this.tableMyTastes.WineIDColumn); }
            /// <summary>
            /// Clearing WineID replaces the value the auto-increment counter gave the row. The
            /// column has no non-null rule, so the table accepts the empty cell.
            /// </summary>
            public void SetWineIDNull() { this[this.tableMyTastes.WineIDColumn] = global::System.Convert.DBNull; }
            public bool IsBarCodeNull() { return this.IsNull(this.tableMyTastes.BarCodeColumn); }
            public void SetBarCodeNull() { this[this.tableMyTastes.BarCodeColumn] = global::System.Convert.DBNull; }
            public bool IsLabelNameNull() { return this.IsNull(this.tableMyTastes.LabelNameColumn); }
            public void SetLabelNameNull() { this[this.tableMyTastes.LabelNameColumn] = global::System.Convert.DBNull; }
            public bool IsLabelOnDispenserNull() { return this.IsNull(this.tableMyTastes.LabelOnDispenserColumn); }
            public void SetLabelOnDispenserNull() { this[this.tableMyTastes.LabelOnDispenserColumn] = global::System.Convert.DBNull; }
            public bool IsYearOfWineNull() { return this.IsNull(this.tableMyTastes.YearOfWineColumn); }
            public void SetYearOfWineNull() { this[this.tableMyTastes.YearOfWineColumn] = global::System.Convert.DBNull; }
            public bool IsWineTypologyIDNull() { return this.IsNull(this.tableMyTastes.WineTypologyIDColumn); }
            public void SetWineTypologyIDNull() { this[this.tableMyTastes.WineTypologyIDColumn] = global::System.Convert.DBNull; }
            public bool IsWineTypologyDescriptionNull() { return this.IsNull(this.tableMyTastes.WineTypologyDescriptionColumn); }
            public void SetWineTypologyDescriptionNull() { this[this.tableMyTastes.WineTypologyDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsWineSubTypologyIDNull() { return this.IsNull(this.tableMyTastes.WineSubTypologyIDColumn); }
            public void SetWineSubTypologyIDNull() { this[this.tableMyTastes.WineSubTypologyIDColumn] = global::System.Convert.DBNull; }
            public bool IsWineSubTypologyDescriptionNull() { return this.IsNull(this.tableMyTastes.WineSubTypologyDescriptionColumn); }
            public void SetWineSubTypologyDescriptionNull() { this[this.tableMyTastes.WineSubTypologyDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsPurchasePriceNull() { return this.IsNull(this.tableMyTastes.PurchasePriceColumn); }
            public void SetPurchasePriceNull() { this[this.tableMyTastes.PurchasePriceColumn] = global::System.Convert.DBNull; }
            public bool IsBottleVolumeNull() { return this.IsNull(this.tableMyTastes.BottleVolumeColumn); }
            public void SetBottleVolumeNull() { this[this.tableMyTastes.BottleVolumeColumn] = global::System.Convert.DBNull; }
            public bool IsBottleReserveNull() { return this.IsNull(this.tableMyTastes.BottleReserveColumn); }
            public void SetBottleReserveNull() { this[this.tableMyTastes.BottleReserveColumn] = global::System.Convert.DBNull; }
            public bool IsBottleSalesPriceNull() { return this.IsNull(this.tableMyTastes.BottleSalesPriceColumn); }
            public void SetBottleSalesPriceNull() { this[this.tableMyTastes.BottleSalesPriceColumn] = global::System.Convert.DBNull; }
            public bool IsTestPriceNull() { return this.IsNull(this.tableMyTastes.TestPriceColumn); }
            public void SetTestPriceNull() { this[this.tableMyTastes.TestPriceColumn] = global::System.Convert.DBNull; }
            public bool IsHalfGlassPriceNull() { return this.IsNull(this.tableMyTastes.HalfGlassPriceColumn); }
            public void SetHalfGlassPriceNull() { this[this.tableMyTastes.HalfGlassPriceColumn] = global::System.Convert.DBNull; }
            public bool IsFullGlassPriceNull() { return this.IsNull(this.tableMyTastes.FullGlassPriceColumn); }
            public void SetFullGlassPriceNull() { this[this.tableMyTastes.FullGlassPriceColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourOfferNull() { return this.IsNull(this.tableMyTastes.HappyHourOfferColumn); }
            public void SetHappyHourOfferNull() { this[this.tableMyTastes.HappyHourOfferColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourTestPriceNull() { return this.IsNull(this.tableMyTastes.HappyHourTestPriceColumn); }
            public void SetHappyHourTestPriceNull() { this[this.tableMyTastes.HappyHourTestPriceColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourHalfGlassPriceNull() { return this.IsNull(this.tableMyTastes.HappyHourHalfGlassPriceColumn); }
            public void SetHappyHourHalfGlassPriceNull() { this[this.tableMyTastes.HappyHourHalfGlassPriceColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourFullGlassPriceNull() { return this.IsNull(this.tableMyTastes.HappyHourFullGlassPriceColumn); }
            public void SetHappyHourFullGlassPriceNull() { this[this.tableMyTastes.HappyHourFullGlassPriceColumn] = global::System.Convert.DBNull; }
            public bool IsNoteNull() { return this.IsNull(this.tableMyTastes.NoteColumn); }
            public void SetNoteNull() { this[this.tableMyTastes.NoteColumn] = global::System.Convert.DBNull; }
            public bool IsProducerIDNull() { return this.IsNull(this.tableMyTastes.ProducerIDColumn); }
            public void SetProducerIDNull() { this[this.tableMyTastes.ProducerIDColumn] = global::System.Convert.DBNull; }
            public bool IsSupplierIDNull() { return this.IsNull(this.tableMyTastes.SupplierIDColumn); }
            public void SetSupplierIDNull() { this[this.tableMyTastes.SupplierIDColumn] = global::System.Convert.DBNull; }
            public bool IsEnabledNull() { return this.IsNull(this.tableMyTastes.EnabledColumn); }
            public void SetEnabledNull() { this[this.tableMyTastes.EnabledColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// The computed label can be tested for emptiness like any stored column, through the
            /// same DataRow.IsNull call.
            /// </summary>
            public bool IsLabelNameAndYearOfWineNull() { return this.IsNull(this.tableMyTastes.LabelNameAndYearOfWineColumn); }
            /// <summary>
            /// This writes through the same indexer as the other Set...Null methods, so it meets
            /// the column's ReadOnly setting from InitClass.
            /// </summary>
            public void SetLabelNameAndYearOfWineNull() { this[this.tableMyTastes.LabelNameAndYearOfWineColumn] = global::System.Convert.DBNull; }
            public bool IsTaxNull() { return this.IsNull(this.tableMyTastes.TaxColumn); }
            public void SetTaxNull() { this[this.tableMyTastes.TaxColumn] = global::System.Convert.DBNull; }
            public bool IsDensityTypologyIDNull() { return this.IsNull(this.tableMyTastes.DensityTypologyIDColumn); }
            public void SetDensityTypologyIDNull() { this[this.tableMyTastes.DensityTypologyIDColumn] = global::System.Convert.DBNull; }
            public bool IsBottleTypologyIDNull() { return this.IsNull(this.tableMyTastes.BottleTypologyIDColumn); }
            public void SetBottleTypologyIDNull() { this[this.tableMyTastes.BottleTypologyIDColumn] = global::System.Convert.DBNull; }
            public bool IsToReplicateNull() { return this.IsNull(this.tableMyTastes.ToReplicateColumn); }
            public void SetToReplicateNull() { this[this.tableMyTastes.ToReplicateColumn] = global::System.Convert.DBNull; }
            public bool IsExternalIDNull() { return this.IsNull(this.tableMyTastes.ExternalIDColumn); }
            public void SetExternalIDNull() { this[this.tableMyTastes.ExternalIDColumn] = global::System.Convert.DBNull; }
            public bool IsZoneNull() { return this.IsNull(this.tableMyTastes.ZoneColumn); }
            public void SetZoneNull() { this[this.tableMyTastes.ZoneColumn] = global::System.Convert.DBNull; }
            public bool IsProducerDescNull() { return this.IsNull(this.tableMyTastes.ProducerDescColumn); }
            public void SetProducerDescNull() { this[this.tableMyTastes.ProducerDescColumn] = global::System.Convert.DBNull; }
            public bool IsWineTypologyDescNull() { return this.IsNull(this.tableMyTastes.WineTypologyDescColumn); }
            public void SetWineTypologyDescNull() { this[this.tableMyTastes.WineTypologyDescColumn] = global::System.Convert.DBNull; }
            public bool IsWineSubTypologyDescNull() { return this.IsNull(this.tableMyTastes.WineSubTypologyDescColumn); }
            public void SetWineSubTypologyDescNull() { this[this.tableMyTastes.WineSubTypologyDescColumn] = global::System.Convert.DBNull; }
            public bool IsBottleMeasuredPressureNull() { return this.IsNull(this.tableMyTastes.BottleMeasuredPressureColumn); }
            public void SetBottleMeasuredPressureNull() { this[this.tableMyTastes.BottleMeasuredPressureColumn] = global::System.Convert.DBNull; }
            public bool IsProducerDeclaredPressureNull() { return this.IsNull(this.tableMyTastes.ProducerDeclaredPressureColumn); }
            public void SetProducerDeclaredPressureNull() { this[this.tableMyTastes.ProducerDeclaredPressureColumn] = global::System.Convert.DBNull; }
            public bool IsBottleMeasuredPressureDateNull() { return this.IsNull(this.tableMyTastes.BottleMeasuredPressureDateColumn); }
            public void SetBottleMeasuredPressureDateNull() { this[this.tableMyTastes.BottleMeasuredPressureDateColumn] = global::System.Convert.DBNull; }
            public bool IsSupplierDescNull() { return this.IsNull(this.tableMyTastes.SupplierDescColumn); }
            public void SetSupplierDescNull() { this[this.tableMyTastes.SupplierDescColumn] = global::System.Convert.DBNull; }
            public bool IsLongDescriptionNull() { return this.IsNull(this.tableMyTastes.LongDescriptionColumn); }
            public void SetLongDescriptionNull() { this[this.tableMyTastes.LongDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsBlendNull() { return this.IsNull(this.tableMyTastes.BlendColumn); }
            public void SetBlendNull() { this[this.tableMyTastes.BlendColumn] = global::System.Convert.DBNull; }
            public bool IsAlcoolNull() { return this.IsNull(this.tableMyTastes.AlcoolColumn); }
            public void SetAlcoolNull() { this[this.tableMyTastes.AlcoolColumn] = global::System.Convert.DBNull; }
            public bool IsEyeNull() { return this.IsNull(this.tableMyTastes.EyeColumn); }
            public void SetEyeNull() { this[this.tableMyTastes.EyeColumn] = global::System.Convert.DBNull; }
            public bool IsNoseNull() { return this.IsNull(this.tableMyTastes.NoseColumn); }
            public void SetNoseNull() { this[this.tableMyTastes.NoseColumn] = global::System.Convert.DBNull; }
            public bool IsMouthNull() { return this.IsNull(this.tableMyTastes.MouthColumn); }
            public void SetMouthNull() { this[this.tableMyTastes.MouthColumn] = global::System.Convert.DBNull; }
            public bool IsFoodPairingsNull() { return this.IsNull(this.tableMyTastes.FoodPairingsColumn); }
            public void SetFoodPairingsNull() { this[this.tableMyTastes.FoodPairingsColumn] = global::System.Convert.DBNull; }
            public bool IsZoneLatitudeNull() { return this.IsNull(this.tableMyTastes.ZoneLatitudeColumn); }
            public void SetZoneLatitudeNull() { this[this.tableMyTastes.ZoneLatitudeColumn] = global::System.Convert.DBNull; }
            public bool IsZoneLongitudeNull() { return this.IsNull(this.tableMyTastes.ZoneLongitudeColumn); }
            public void SetZoneLongitudeNull() { this[this.tableMyTastes.ZoneLongitudeColumn] = global::System.Convert.DBNull; }
            public bool IsMapZoomFactorNull() { return this.IsNull(this.tableMyTastes.MapZoomFactorColumn); }
            public void SetMapZoomFactorNull() { this[this.tableMyTastes.MapZoomFactorColumn] = global::System.Convert.DBNull; }
            public bool IsInDispenserNull() { return this.IsNull(this.tableMyTastes.InDispenserColumn); }
            public void SetInDispenserNull() { this[this.tableMyTastes.InDispenserColumn] = global::System.Convert.DBNull; }
            public bool IsDecanterWineCodeNull() { return this.IsNull(this.tableMyTastes.DecanterWineCodeColumn); }
            public void SetDecanterWineCodeNull() { this[this.tableMyTastes.DecanterWineCodeColumn] = global::System.Convert.DBNull; }
            public bool IsTastingNotesNull() { return this.IsNull(this.tableMyTastes.TastingNotesColumn); }
            public void SetTastingNotesNull() { this[this.tableMyTastes.TastingNotesColumn] = global::System.Convert.DBNull; }
            public bool IsProducerNameNull() { return this.IsNull(this.tableMyTastes.ProducerNameColumn); }
            public void SetProducerNameNull() { this[this.tableMyTastes.ProducerNameColumn] = global::System.Convert.DBNull; }
            public bool IsOfferIDNull() { return this.IsNull(this.tableMyTastes.OfferIDColumn); }
            public void SetOfferIDNull() { this[this.tableMyTastes.OfferIDColumn] = global::System.Convert.DBNull; }
            public bool IsTestPriceOfferNull() { return this.IsNull(this.tableMyTastes.TestPriceOfferColumn); }
            public void SetTestPriceOfferNull() { this[this.tableMyTastes.TestPriceOfferColumn] = global::System.Convert.DBNull; }
            public bool IsHalfGlassPriceOfferNull() { return this.IsNull(this.tableMyTastes.HalfGlassPriceOfferColumn); }
            public void SetHalfGlassPriceOfferNull() { this[this.tableMyTastes.HalfGlassPriceOfferColumn] = global::System.Convert.DBNull; }
            public bool IsFullGlassPriceOfferNull() { return this.IsNull(this.tableMyTastes.FullGlassPriceOfferColumn); }
            public void SetFullGlassPriceOfferNull() { this[this.tableMyTastes.FullGlassPriceOfferColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourTestPriceOfferNull() { return this.IsNull(this.tableMyTastes.HappyHourTestPriceOfferColumn); }
            public void SetHappyHourTestPriceOfferNull() { this[this.tableMyTastes.HappyHourTestPriceOfferColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourHalfGlassPriceOfferNull() { return this.IsNull(this.tableMyTastes.HappyHourHalfGlassPriceOfferColumn); }
            public void SetHappyHourHalfGlassPriceOfferNull() { this[this.tableMyTastes.HappyHourHalfGlassPriceOfferColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourFullGlassPriceOfferNull() { return this.IsNull(this.tableMyTastes.HappyHourFullGlassPriceOfferColumn); }
            public void SetHappyHourFullGlassPriceOfferNull() { this[this.tableMyTastes.HappyHourFullGlassPriceOfferColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourOfferOfferNull() { return this.IsNull(this.tableMyTastes.HappyHourOfferOfferColumn); }
            public void SetHappyHourOfferOfferNull() { this[this.tableMyTastes.HappyHourOfferOfferColumn] = global::System.Convert.DBNull; }
            public bool IsTastedNull() { return this.IsNull(this.tableMyTastes.TastedColumn); }
            public void SetTastedNull() { this[this.tableMyTastes.TastedColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserCodeNull() { return this.IsNull(this.tableMyTastes.DispenserCodeColumn); }
            public void SetDispenserCodeNull() { this[this.tableMyTastes.DispenserCodeColumn] = global::System.Convert.DBNull; }
            public bool IsPositionTapNull() { return this.IsNull(this.tableMyTastes.PositionTapColumn); }
            public void SetPositionTapNull() { this[this.tableMyTastes.PositionTapColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserDescriptionNull() { return this.IsNull(this.tableMyTastes.DispenserDescriptionColumn); }
            public void SetDispenserDescriptionNull() { this[this.tableMyTastes.DispenserDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsZenderixAppDispenserDescriptionNull() { return this.IsNull(this.tableMyTastes.ZenderixAppDispenserDescriptionColumn); }
            public void SetZenderixAppDispenserDescriptionNull() { this[this.tableMyTastes.ZenderixAppDispenserDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsIsNewWineNull() { return this.IsNull(this.tableMyTastes.IsNewWineColumn); }
            public void SetIsNewWineNull() { this[this.tableMyTastes.IsNewWineColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserProductCodeNull() { return this.IsNull(this.tableMyTastes.DispenserProductCodeColumn); }
            public void SetDispenserProductCodeNull() { this[this.tableMyTastes.DispenserProductCodeColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserTypologyCodeNull() { return this.IsNull(this.tableMyTastes.DispenserTypologyCodeColumn); }
            public void SetDispenserTypologyCodeNull() { this[this.tableMyTastes.DispenserTypologyCodeColumn] = global::System.Convert.DBNull; }
            public bool IsDispenserPictureNull() { return this.IsNull(this.tableMyTastes.DispenserPictureColumn); }
            public void SetDispenserPictureNull() { this[this.tableMyTastes.DispenserPictureColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// MovementDate is the first of the movement columns covered here. Each of their pairs
            /// follows the same IsNull and DBNull pattern as the wine columns above.
            /// </summary>
            public bool IsMovementDateNull() { return this.IsNull(this.tableMyTastes.MovementDateColumn); }
            public void SetMovementDateNull() { this[this.tableMyTastes.MovementDateColumn] = global::System.Convert.DBNull; }
            public bool IsCardIDNull() { return this.IsNull(this.tableMyTastes.CardIDColumn); }
            public void SetCardIDNull() { this[this.tableMyTastes.CardIDColumn] = global::System.Convert.DBNull; }
            public bool IsCardPlantFinalNull() { return this.IsNull(this.tableMyTastes.CardPlantFinalColumn); }
            public void SetCardPlantFinalNull() { this[this.tableMyTastes.CardPlantFinalColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Amount is decimal, so IsAmountNull is the way to tell an empty amount from an amount
            /// of 0 before reading it.
            /// </summary>
            public bool IsAmountNull() { return this.IsNull(this.tableMyTastes.AmountColumn); }
            public void SetAmountNull() { this[this.tableMyTastes.AmountColumn] = global::System.Convert.DBNull; }
            public bool IsVolumeNull() { return this.IsNull(this.tableMyTastes.VolumeColumn); }
            public void SetVolumeNull() { this[this.tableMyTastes.VolumeColumn] = global::System.Convert.DBNull; }
            public bool IsVoteNull() { return this.IsNull(this.tableMyTastes.VoteColumn); }
            /// <summary>
            /// Clearing Vote leaves the row valid in the table, because only AmountsMovementID
            /// carries a non-null rule in MyTastes.
            /// </summary>
            public void SetVoteNull() { this[this.tableMyTastes.VoteColumn] = global::System.Convert.DBNull; }
        }
        /// <summary>
        ///Row event argument class
        ///</summary>
        public class MyTastesRowChangeEvent : global::System.EventArgs {
            /// <summary>
            /// The row and the action are set once in the constructor and exposed read-only, so
            /// every handler sees the same pair.
            /// </summary>
            private MyTastesRow eventRow;
            private global::System.Data.DataRowAction eventAction;
            /// <summary>
            /// Handlers receive the typed MyTastesRow and a DataRowAction such as Add, Change or
            /// Delete, and need no cast to reach the row's typed properties.
            /// </summary>
            public MyTastesRowChangeEvent(MyTastesRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }
            public MyTastesRow Row { get { return this.eventRow; } }
            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
        /// <summary>
        /// Handler signature for MyTastes row-change notifications, in the usual (sender, event
        /// args) form, so a handler reads the typed row from e.Row.
        /// </summary>
        public delegate void MyTastesRowChangeEventHandler(object sender, MyTastesRowChangeEvent e);
    }
}
