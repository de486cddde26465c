// Completes the typed DataSet MasterDS: the parts its designer files in this folder leave out
// (DataSet body, missing table members, row classes, row-change event types), in plain form.
namespace PelraLin.Kernel.BE {
    public partial class MasterDS : global::System.Data.DataSet {
        /// <summary>
        /// Holds the table that the Wines property returns; InitClass creates and adds it, and the
        /// InitVars call in Clone re-reads it from Tables by name.
        /// </summary>
        private WinesDataTable tableWines;
        public MasterDS() {
            // BeginInit and EndInit bracket InitClass, so the DataSet name, the constraint setting
            // and the Wines table are all set up inside one initialization block.
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }
        /// <summary>
        /// Content visibility makes designer serialization write out what the table holds instead
        /// of assigning the property, which has no setter.
        /// </summary>
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        public WinesDataTable Wines { get { return this.tableWines; } }
        public override global::System.Data.DataSet Clone() {
            // base.Clone copies the schema without the rows. InitVars then rebinds the typed field
            // to the table found in the copy, so the clone's Wines property does not reach this
            // instance's table.
            MasterDS cln = ((MasterDS)(base.Clone()));
            cln.InitVars();
            return cln;
        }
        internal void InitVars() {
            // A missing Wines table leaves the field null, and the guard below skips the table's
            // own InitVars. A table under that name that is not a WinesDataTable makes this cast
            // throw InvalidCastException.
            this.tableWines = ((WinesDataTable)(base.Tables["Wines"]));
            if ((this.tableWines != null)) {
                this.tableWines.InitVars();
            }
        }
        private void InitClass() {
            this.DataSetName = "MasterDS";
            // With EnforceConstraints on, any constraint defined on the tables is checked as rows
            // are added or changed, and a violating change raises ConstraintException instead of
            // being stored.
            this.EnforceConstraints = true;
            // Passing true makes the table run InitExpressions between its InitClass and EndInit.
            // The parameterless table constructor leaves that step out.
            this.tableWines = new WinesDataTable(true);
            base.Tables.Add(this.tableWines);
        }
        public partial class WinesDataTable {
            /// <summary>
            /// Each field caches one DataColumn of the table. The Column properties hand these out,
            /// and every WinesRow accessor indexes its row through them, so they must be set before
            /// any row value is read or written.
            /// </summary>
            private global::System.Data.DataColumn columnWineID;
            private global::System.Data.DataColumn columnBarCode;
            private global::System.Data.DataColumn columnLabelName;
            private global::System.Data.DataColumn columnLabelOnDispenser;
            private global::System.Data.DataColumn columnYearOfWine;
            private global::System.Data.DataColumn columnWineTypologyID;
            private global::System.Data.DataColumn columnWineSubTypologyID;
            /// <summary>
            /// PurchasePrice, BottleSalesPrice, TestPrice, HalfGlassPrice and FullGlassPrice are
            /// read as decimal, and BottleVolume and BottleReserve as int. None of the seven has a
            /// null helper on WinesRow, so each needs a value before its accessor is read.
            /// </summary>
            private global::System.Data.DataColumn columnPurchasePrice;
            private global::System.Data.DataColumn columnBottleVolume;
            private global::System.Data.DataColumn columnBottleReserve;
            private global::System.Data.DataColumn columnBottleSalesPrice;
            private global::System.Data.DataColumn columnTestPrice;
            private global::System.Data.DataColumn columnHalfGlassPrice;
            private global::System.Data.DataColumn columnFullGlassPrice;
            /// <summary>
            /// HappyHourOffer is a bool with no null helper, while the three happy hour price
            /// columns below each have an IsNull/SetNull pair. A row can therefore carry the flag
            /// with any of those prices left as DBNull.
            /// </summary>
            private global::System.Data.DataColumn columnHappyHourOffer;
            private global::System.Data.DataColumn columnHappyHourTestPrice;
            private global::System.Data.DataColumn columnHappyHourHalfGlassPrice;
            private global::System.Data.DataColumn columnHappyHourFillGlassPrice;
            private global::System.Data.DataColumn columnNote;
            private global::System.Data.DataColumn columnProducerID;
            private global::System.Data.DataColumn columnSupplierID;
            private global::System.Data.DataColumn columnEnabled;
            /// <summary>
            /// LabelNameAndYearOfWine is read as a string and, unlike LabelName and YearOfWine, has
            /// a null helper. It can stay DBNull on a row where both of those are set.
            /// </summary>
            private global::System.Data.DataColumn columnLabelNameAndYearOfWine;
            private global::System.Data.DataColumn columnTax;
            private global::System.Data.DataColumn columnDensityTypologyID;
            private global::System.Data.DataColumn columnBottleTypologyID;
            private global::System.Data.DataColumn columnToReplicate;
            private global::System.Data.DataColumn columnExternalID;
            private global::System.Data.DataColumn columnZone;
            private global::System.Data.DataColumn columnProducerDesc;
            private global::System.Data.DataColumn columnWineTypologyDesc;
            private global::System.Data.DataColumn columnWineSubTypologyDesc;
            /// <summary>
            /// The two pressure columns are read as short and the date column as DateTime, and all
            /// three are nullable on their own. Setting one of them leaves the others as they were.
            /// </summary>
            private global::System.Data.DataColumn columnBottleMeasuredPressure;
            private global::System.Data.DataColumn columnProducerDeclaredPressure;
            private global::System.Data.DataColumn columnBottleMeasuredPressureDate;
            private global::System.Data.DataColumn columnSupplierDesc;
            private global::System.Data.DataColumn columnLongDescription;
            /// <summary>
            /// Alcool is read as double; it and the four string columns after it each have a null
            /// helper.
            /// </summary>
            private global::System.Data.DataColumn columnAlcool;
            private global::System.Data.DataColumn columnEye;
            private global::System.Data.DataColumn columnNose;
            private global::System.Data.DataColumn columnMouth;
            private global::System.Data.DataColumn columnFoodPairings;
            /// <summary>
            /// ZoneLatitude and ZoneLongitude are read as double and MapZoomFactor as int, and each
            /// can be DBNull independently of the Zone string.
            /// </summary>
            private global::System.Data.DataColumn columnZoneLatitude;
            private global::System.Data.DataColumn columnZoneLongitude;
            private global::System.Data.DataColumn columnMapZoomFactor;
            /// <summary>
            /// InDispenser is the only bool column with a null helper; Enabled, HappyHourOffer,
            /// ToReplicate and WineList have none.
            /// </summary>
            private global::System.Data.DataColumn columnInDispenser;
            private global::System.Data.DataColumn columnDecanterWineCode;
            private global::System.Data.DataColumn columnTastingNotes;
            private global::System.Data.DataColumn columnProducerName;
            private global::System.Data.DataColumn columnProductionAreaID;
            /// <summary>
            /// The four numbered ID columns and the four numbered percentage columns are all read
            /// as int, and each of the eight has its own null helper. Slots 1 to 4 can be filled or
            /// left DBNull one by one, and no sum across the percentages is checked here.
            /// </summary>
            private global::System.Data.DataColumn columnGrapevine1ID;
            private global::System.Data.DataColumn columnGrapevine2ID;
            private global::System.Data.DataColumn columnGrapevine3ID;
            private global::System.Data.DataColumn columnGrapevine4ID;
            private global::System.Data.DataColumn columnGrapevine1Percentage;
            private global::System.Data.DataColumn columnGrapevine2Percentage;
            private global::System.Data.DataColumn columnGrapevine3Percentage;
            private global::System.Data.DataColumn columnGrapevine4Percentage;
            private global::System.Data.DataColumn columnWineList;
            /// <summary>
            /// All four events use WinesRowChangeEventHandler, so a handler receives the typed
            /// WinesRow and its DataRowAction without casting.
            /// </summary>
            public event WinesRowChangeEventHandler WinesRowChanging;
            public event WinesRowChangeEventHandler WinesRowChanged;
            public event WinesRowChangeEventHandler WinesRowDeleting;
            public event WinesRowChangeEventHandler WinesRowDeleted;
            /// <summary>
            /// Builds the schema without InitExpressions; MasterDS's own InitClass uses the other
            /// constructor with true instead.
            /// </summary>
            public WinesDataTable() {
                this.TableName = "Wines";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            /// <summary>
            /// InitExpressions runs only when initExpressions is true, after InitClass has built
            /// the table and before EndInit completes initialization. With false, this constructor
            /// behaves like the parameterless one.
            /// </summary>
            public WinesDataTable(bool initExpressions) {
                this.TableName = "Wines";
                this.BeginInit();
                this.InitClass();
                if ((initExpressions == true)) {
                    this.InitExpressions();
                }
                this.EndInit();
            }
            /// <summary>
            /// Each property returns the cached column object, for callers to index rows, bind or
            /// build views by column. Each returns null while its field is unset.
            /// </summary>
            public global::System.Data.DataColumn WineIDColumn { get { return this.columnWineID; } }
            public global::System.Data.DataColumn BarCodeColumn { get { return this.columnBarCode; } }
            public global::System.Data.DataColumn LabelNameColumn { get { return this.columnLabelName; } }
            public global::System.Data.DataColumn LabelOnDispenserColumn { get { return this.columnLabelOnDispenser; } }
            public global::System.Data.DataColumn YearOfWineColumn { get { return this.columnYearOfWine; } }
            public global::System.Data.DataColumn WineTypologyIDColumn { get { return this.columnWineTypologyID; } }
            public global::System.Data.DataColumn WineSubTypologyIDColumn { get { return this.columnWineSubTypologyID; } }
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
            public global::System.Data.DataColumn HappyHourFillGlassPriceColumn { get { return this.columnHappyHourFillGlassPrice; } }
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
            public global::System.Data.DataColumn ProductionAreaIDColumn { get { return this.columnProductionAreaID; } }
            public global::System.Data.DataColumn Grapevine1IDColumn { get { return this.columnGrapevine1ID; } }
            public global::System.Data.DataColumn Grapevine2IDColumn { get { return this.columnGrapevine2ID; } }
            public global::System.Data.DataColumn Grapevine3IDColumn { get { return this.columnGrapevine3ID; } }
            public global::System.Data.DataColumn Grapevine4IDColumn { get { return this.columnGrapevine4ID; } }
            public global::System.Data.DataColumn Grapevine1PercentageColumn { get { return this.columnGrapevine1Percentage; } }
            public global::System.Data.DataColumn Grapevine2PercentageColumn { get { return this.columnGrapevine2Percentage; } }
            public global::System.Data.DataColumn Grapevine3PercentageColumn { get { return this.columnGrapevine3Percentage; } }
            public global::System.Data.DataColumn Grapevine4PercentageColumn { get { return this.columnGrapevine4Percentage; } }
            public global::System.Data.DataColumn WineListColumn { get { return this.columnWineList; } }
            /// <summary>
            /// Browsable(false) keeps Count out of property-grid listings of the table.
            /// </summary>
            [global::System.ComponentModel.Browsable(false)]
            public int Count { get { return this.Rows.Count; } }
            /// <summary>
            /// The index follows the order of Rows: with three rows, this[2] is the last one and
            /// this[3] throws IndexOutOfRangeException. A row that is not a WinesRow would make the
            /// cast throw InvalidCastException.
            /// </summary>
            public WinesRow this[int index] { get { return ((WinesRow)(this.Rows[index])); } }
            /// <summary>
            /// Rows.Add throws ArgumentException for a row that already belongs to a table and,
            /// with constraints enforced, ConstraintException for a violating row. On success the
            /// row is appended, so this[Count - 1] returns it.
            /// </summary>
            public void AddWinesRow(WinesRow row) { this.Rows.Add(row); }
        }
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class WinesRow : global::System.Data.DataRow {
            /// <summary>
            /// The owning table, cached so each accessor can reach the column object it indexes by.
            /// </summary>
            private WinesDataTable tableWines;
            /// <summary>
            /// Casts Table once in the constructor, so a WinesRow attached to any other table type
            /// fails here instead of at its first property access.
            /// </summary>
            internal WinesRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableWines = ((WinesDataTable)(this.Table)); }
            /// <summary>
            /// Each getter unboxes the stored object straight to the property type, so DBNull, or a
            /// value boxed as another type, throws InvalidCastException. Each setter passes the
            /// value to the DataRow indexer, which converts it to the column type and applies the
            /// table's constraints.
            /// </summary>
            public int WineID { get { return ((int)(this[this.tableWines.WineIDColumn])); } set { this[this.tableWines.WineIDColumn] = value; } }
            /// <summary>
            /// BarCode, LabelName and LabelOnDispenser are strings without null helpers, so a row
            /// that has never had them set holds DBNull and their getters throw.
            /// </summary>
            public string BarCode { get { return ((string)(this[this.tableWines.BarCodeColumn])); } set { this[this.tableWines.BarCodeColumn] = value; } }
            public string LabelName { get { return ((string)(this[this.tableWines.LabelNameColumn])); } set { this[this.tableWines.LabelNameColumn] = value; } }
            public string LabelOnDispenser { get { return ((string)(this[this.tableWines.LabelOnDispenserColumn])); } set { this[this.tableWines.LabelOnDispenserColumn] = value; } }
            /// <summary>
            /// YearOfWine is exposed as short and has no null helper, so it must be set before it
            /// is read.
            /// </summary>
            public short YearOfWine { get { return ((short)(this[this.tableWines.YearOfWineColumn])); } set { this[this.tableWines.YearOfWineColumn] = value; } }
            public int WineTypologyID { get { return ((int)(this[this.tableWines.WineTypologyIDColumn])); } set { this[this.tableWines.WineTypologyIDColumn] = value; } }
            /// <summary>
            /// WineSubTypologyID has a null helper but WineTypologyID does not. A row can carry a
            /// typology with no subtypology, so check IsWineSubTypologyIDNull before reading this
            /// property.
            /// </summary>
            public int WineSubTypologyID { get { return ((int)(this[this.tableWines.WineSubTypologyIDColumn])); } set { this[this.tableWines.WineSubTypologyIDColumn] = value; } }
            public decimal PurchasePrice { get { return ((decimal)(this[this.tableWines.PurchasePriceColumn])); } set { this[this.tableWines.PurchasePriceColumn] = value; } }
            public int BottleVolume { get { return ((int)(this[this.tableWines.BottleVolumeColumn])); } set { this[this.tableWines.BottleVolumeColumn] = value; } }
            public int BottleReserve { get { return ((int)(this[this.tableWines.BottleReserveColumn])); } set { this[this.tableWines.BottleReserveColumn] = value; } }
            public decimal BottleSalesPrice { get { return ((decimal)(this[this.tableWines.BottleSalesPriceColumn])); } set { this[this.tableWines.BottleSalesPriceColumn] = value; } }
            public decimal TestPrice { get { return ((decimal)(this[this.tableWines.TestPriceColumn])); } set { this[this.tableWines.TestPriceColumn] = value; } }
            public decimal HalfGlassPrice { get { return ((decimal)(this[this.tableWines.HalfGlassPriceColumn])); } set { this[this.tableWines.HalfGlassPriceColumn] = value; } }
            public decimal FullGlassPrice { get { return ((decimal)(this[this.tableWines.FullGlassPriceColumn])); } set { this[this.tableWines.FullGlassPriceColumn] = value; } }
            /// <summary>
            /// The flag has no null helper, while the happy hour prices do. Code reading those
            /// prices should test IsHappyHourTestPriceNull and its two siblings first, whatever
            /// this flag holds.
            /// </summary>
            public bool HappyHourOffer { get { return ((bool)(this[this.tableWines.HappyHourOfferColumn])); } set { this[this.tableWines.HappyHourOfferColumn] = value; } }
            public decimal HappyHourTestPrice { get { return ((decimal)(this[this.tableWines.HappyHourTestPriceColumn])); } set { this[this.tableWines.HappyHourTestPriceColumn] = value; } }
            public decimal HappyHourHalfGlassPrice { get { return ((decimal)(this[this.tableWines.HappyHourHalfGlassPriceColumn])); } set { this[this.tableWines.HappyHourHalfGlassPriceColumn] = value; } }
            public decimal HappyHourFillGlassPrice { get { return ((decimal)(this[this.tableWines.HappyHourFillGlassPriceColumn])); } set { this[this.tableWines.HappyHourFillGlassPriceColumn] = value; } }
            public string Note { get { return ((string)(this[this.tableWines.NoteColumn])); } set { this[this.tableWines.NoteColumn] = value; } }
            public int ProducerID { get { return ((int)(this[this.tableWines.ProducerIDColumn])); } set { this[this.tableWines.ProducerIDColumn] = value; } }
            public int SupplierID { get { return ((int)(this[this.tableWines.SupplierIDColumn])); } set { this[this.tableWines.SupplierIDColumn] = value; } }
            /// <summary>
            /// Enabled, like ToReplicate and WineList, is a bool that must hold a value before it
            /// is read.
            /// </summary>
            public bool Enabled { get { return ((bool)(this[this.tableWines.EnabledColumn])); } set { this[this.tableWines.EnabledColumn] = value; } }
            public string LabelNameAndYearOfWine { get { return ((string)(this[this.tableWines.LabelNameAndYearOfWineColumn])); } set { this[this.tableWines.LabelNameAndYearOfWineColumn] = value; } }
            public int Tax { get { return ((int)(this[this.tableWines.TaxColumn])); } set { this[this.tableWines.TaxColumn] = value; } }
            public int DensityTypologyID { get { return ((int)(this[this.tableWines.DensityTypologyIDColumn])); } set { this[this.tableWines.DensityTypologyIDColumn] = value; } }
            public int BottleTypologyID { get { return ((int)(this[this.tableWines.BottleTypologyIDColumn])); } set { this[this.tableWines.BottleTypologyIDColumn] = value; } }
            public bool ToReplicate { get { return ((bool)(this[this.tableWines.ToReplicateColumn])); } set { this[this.tableWines.ToReplicateColumn] = value; } }
            public int ExternalID { get { return ((int)(this[this.tableWines.ExternalIDColumn])); } set { this[this.tableWines.ExternalIDColumn] = value; } }
            public string Zone { get { return ((string)(this[this.tableWines.ZoneColumn])); } set { this[this.tableWines.ZoneColumn] = value; } }
            public string ProducerDesc { get { return ((string)(this[this.tableWines.ProducerDescColumn])); } set { this[this.tableWines.ProducerDescColumn] = value; } }
            public string WineTypologyDesc { get { return ((string)(this[this.tableWines.WineTypologyDescColumn])); } set { this[this.tableWines.WineTypologyDescColumn] = value; } }
            public string WineSubTypologyDesc { get { return ((string)(this[this.tableWines.WineSubTypologyDescColumn])); } set { this[this.tableWines.WineSubTypologyDescColumn] = value; } }
            /// <summary>
            /// Both pressure values and BottleMeasuredPressureDate are stored separately. Setting
            /// the measured pressure leaves its date DBNull unless that date is set too.
            /// </summary>
            public short BottleMeasuredPressure { get { return ((short)(this[this.tableWines.BottleMeasuredPressureColumn])); } set { this[this.tableWines.BottleMeasuredPressureColumn] = value; } }
            public short ProducerDeclaredPressure { get { return ((short)(this[this.tableWines.ProducerDeclaredPressureColumn])); } set { this[this.tableWines.ProducerDeclaredPressureColumn] = value; } }
            public global::System.DateTime BottleMeasuredPressureDate { get { return ((global::System.DateTime)(this[this.tableWines.BottleMeasuredPressureDateColumn])); } set { this[this.tableWines.BottleMeasuredPressureDateColumn] = value; } }
            public string SupplierDesc { get { return ((string)(this[this.tableWines.SupplierDescColumn])); } set { this[this.tableWines.SupplierDescColumn] = value; } }
            public string LongDescription { get { return ((string)(this[this.tableWines.LongDescriptionColumn])); } set { this[this.tableWines.LongDescriptionColumn] = value; } }
            /// <summary>
            /// Alcool unboxes as double. The setter passes a double, so values written through it
            /// read back without a cast failure.
            /// </summary>
            public double Alcool { get { return ((double)(this[this.tableWines.AlcoolColumn])); } set { this[this.tableWines.AlcoolColumn] = value; } }
            public string Eye { get { return ((string)(this[this.tableWines.EyeColumn])); } set { this[this.tableWines.EyeColumn] = value; } }
            public string Nose { get { return ((string)(this[this.tableWines.NoseColumn])); } set { this[this.tableWines.NoseColumn] = value; } }
            public string Mouth { get { return ((string)(this[this.tableWines.MouthColumn])); } set { this[this.tableWines.MouthColumn] = value; } }
            public string FoodPairings { get { return ((string)(this[this.tableWines.FoodPairingsColumn])); } set { this[this.tableWines.FoodPairingsColumn] = value; } }
            public double ZoneLatitude { get { return ((double)(this[this.tableWines.ZoneLatitudeColumn])); } set { this[this.tableWines.ZoneLatitudeColumn] = value; } }
            public double ZoneLongitude { get { return ((double)(this[this.tableWines.ZoneLongitudeColumn])); } set { this[this.tableWines.ZoneLongitudeColumn] = value; } }
            public int MapZoomFactor { get { return ((int)(this[this.tableWines.MapZoomFactorColumn])); } set { this[this.tableWines.MapZoomFactorColumn] = value; } }
            /// <summary>
            /// InDispenser can be true, false or DBNull; test IsInDispenserNull before reading it.
            /// </summary>
            public bool InDispenser { get { return ((bool)(this[this.tableWines.InDispenserColumn])); } set { this[this.tableWines.InDispenserColumn] = value; } }
            public string DecanterWineCode { get { return ((string)(this[this.tableWines.DecanterWineCodeColumn])); } set { this[this.tableWines.DecanterWineCodeColumn] = value; } }
            public string TastingNotes { get { return ((string)(this[this.tableWines.TastingNotesColumn])); } set { this[this.tableWines.TastingNotesColumn] = value; } }
            public string ProducerName { get { return ((string)(this[this.tableWines.ProducerNameColumn])); } set { this[this.tableWines.ProducerNameColumn] = value; } }
            public int ProductionAreaID { get { return ((int)(this[this.tableWines.ProductionAreaIDColumn])); } set { this[this.tableWines.ProductionAreaIDColumn] = value; } }
            /// <summary>
            /// Each numbered slot is read on its own. A row with two slots filled can leave the ID
            /// and percentage of slots 3 and 4 as DBNull through their SetNull helpers.
            /// </summary>
            public int Grapevine1ID { get { return ((int)(this[this.tableWines.Grapevine1IDColumn])); } set { this[this.tableWines.Grapevine1IDColumn] = value; } }
            public int Grapevine2ID { get { return ((int)(this[this.tableWines.Grapevine2IDColumn])); } set { this[this.tableWines.Grapevine2IDColumn] = value; } }
            public int Grapevine3ID { get { return ((int)(this[this.tableWines.Grapevine3IDColumn])); } set { this[this.tableWines.Grapevine3IDColumn] = value; } }
            public int Grapevine4ID { get { return ((int)(this[this.tableWines.Grapevine4IDColumn])); } set { this[this.tableWines.Grapevine4IDColumn] = value; } }
            public int Grapevine1Percentage { get { return ((int)(this[this.tableWines.Grapevine1PercentageColumn])); } set { this[this.tableWines.Grapevine1PercentageColumn] = value; } }
            public int Grapevine2Percentage { get { return ((int)(this[this.tableWines.Grapevine2PercentageColumn])); } set { this[this.tableWines.Grapevine2PercentageColumn] = value; } }
            public int Grapevine3Percentage { get { return ((int)(this[this.tableWines.Grapevine3PercentageColumn])); } set { this[this.tableWines.Grapevine3PercentageColumn] = value; } }
            public int Grapevine4Percentage { get { return ((int)(this[this.tableWines.Grapevine4PercentageColumn])); } set { this[this.tableWines.Grapevine4PercentageColumn] = value; } }
            public bool WineList { get { return ((bool)(this[this.tableWines.WineListColumn])); } set { this[this.tableWines.WineListColumn] = value; } }
            /// <summary>
            /// Each IsNull/SetNull pair lets code test or clear one column without an exception.
            /// Reading the property while its value is DBNull throws, so test it first: if
            /// WineSubTypologyID was never set, IsWineSubTypologyIDNull returns true and the getter
            /// throws.
            /// </summary>
            public bool IsWineSubTypologyIDNull() { return this.IsNull(this.tableWines.WineSubTypologyIDColumn); }
            /// <summary>
            /// Convert.DBNull is DBNull.Value, the marker IsNull tests for. After this call
            /// IsWineSubTypologyIDNull returns true until a new int is assigned.
            /// </summary>
            public void SetWineSubTypologyIDNull() { this[this.tableWines.WineSubTypologyIDColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourTestPriceNull() { return this.IsNull(this.tableWines.HappyHourTestPriceColumn); }
            public void SetHappyHourTestPriceNull() { this[this.tableWines.HappyHourTestPriceColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourHalfGlassPriceNull() { return this.IsNull(this.tableWines.HappyHourHalfGlassPriceColumn); }
            public void SetHappyHourHalfGlassPriceNull() { this[this.tableWines.HappyHourHalfGlassPriceColumn] = global::System.Convert.DBNull; }
            public bool IsHappyHourFillGlassPriceNull() { return this.IsNull(this.tableWines.HappyHourFillGlassPriceColumn); }
            public void SetHappyHourFillGlassPriceNull() { this[this.tableWines.HappyHourFillGlassPriceColumn] = global::System.Convert.DBNull; }
            public bool IsNoteNull() { return this.IsNull(this.tableWines.NoteColumn); }
            public void SetNoteNull() { this[this.tableWines.NoteColumn] = global::System.Convert.DBNull; }
            public bool IsLabelNameAndYearOfWineNull() { return this.IsNull(this.tableWines.LabelNameAndYearOfWineColumn); }
            public void SetLabelNameAndYearOfWineNull() { this[this.tableWines.LabelNameAndYearOfWineColumn] = global::System.Convert.DBNull; }
            public bool IsTaxNull() { return this.IsNull(this.tableWines.TaxColumn); }
            public void SetTaxNull() { this[this.tableWines.TaxColumn] = global::System.Convert.DBNull; }
            public bool IsExternalIDNull() { return this.IsNull(this.tableWines.ExternalIDColumn); }
            public void SetExternalIDNull() { this[this.tableWines.ExternalIDColumn] = global::System.Convert.DBNull; }
            public bool IsZoneNull() { return this.IsNull(this.tableWines.ZoneColumn); }
            public void SetZoneNull() { this[this.tableWines.ZoneColumn] = global::System.Convert.DBNull; }
            public bool IsProducerDescNull() { return this.IsNull(this.tableWines.ProducerDescColumn); }
            public void SetProducerDescNull() { this[this.tableWines.ProducerDescColumn] = global::System.Convert.DBNull; }
            public bool IsWineTypologyDescNull() { return this.IsNull(this.tableWines.WineTypologyDescColumn); }
            public void SetWineTypologyDescNull() { this[this.tableWines.WineTypologyDescColumn] = global::System.Convert.DBNull; }
            public bool IsWineSubTypologyDescNull() { return this.IsNull(this.tableWines.WineSubTypologyDescColumn); }
            public void SetWineSubTypologyDescNull() { this[this.tableWines.WineSubTypologyDescColumn] = global::System.Convert.DBNull; }
            public bool IsBottleMeasuredPressureNull() { return this.IsNull(this.tableWines.BottleMeasuredPressureColumn); }
            public void SetBottleMeasuredPressureNull() { this[this.tableWines.BottleMeasuredPressureColumn] = global::System.Convert.DBNull; }
            public bool IsProducerDeclaredPressureNull() { return this.IsNull(this.tableWines.ProducerDeclaredPressureColumn); }
            public void SetProducerDeclaredPressureNull() { this[this.tableWines.ProducerDeclaredPressureColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Clearing the date does not clear BottleMeasuredPressure; each has its own helper.
            /// </summary>
            public bool IsBottleMeasuredPressureDateNull() { return this.IsNull(this.tableWines.BottleMeasuredPressureDateColumn); }
            public void SetBottleMeasuredPressureDateNull() { this[this.tableWines.BottleMeasuredPressureDateColumn] = global::System.Convert.DBNull; }
            public bool IsSupplierDescNull() { return this.IsNull(this.tableWines.SupplierDescColumn); }
            public void SetSupplierDescNull() { this[this.tableWines.SupplierDescColumn] = global::System.Convert.DBNull; }
            public bool IsLongDescriptionNull() { return this.IsNull(this.tableWines.LongDescriptionColumn); }
            public void SetLongDescriptionNull() { this[this.tableWines.LongDescriptionColumn] = global::System.Convert.DBNull; }
            public bool IsAlcoolNull() { return this.IsNull(this.tableWines.AlcoolColumn); }
            public void SetAlcoolNull() { this[this.tableWines.AlcoolColumn] = global::System.Convert.DBNull; }
            public bool IsEyeNull() { return this.IsNull(this.tableWines.EyeColumn); }
            public void SetEyeNull() { this[this.tableWines.EyeColumn] = global::System.Convert.DBNull; }
            public bool IsNoseNull() { return this.IsNull(this.tableWines.NoseColumn); }
            public void SetNoseNull() { this[this.tableWines.NoseColumn] = global::System.Convert.DBNull; }
            public bool IsMouthNull() { return this.IsNull(this.tableWines.MouthColumn); }
            public void SetMouthNull() { this[this.tableWines.MouthColumn] = global::System.Convert.DBNull; }
            public bool IsFoodPairingsNull() { return this.IsNull(this.tableWines.FoodPairingsColumn); }
            public void SetFoodPairingsNull() { this[this.tableWines.FoodPairingsColumn] = global::System.Convert.DBNull; }
            public bool IsZoneLatitudeNull() { return this.IsNull(this.tableWines.ZoneLatitudeColumn); }
            public void SetZoneLatitudeNull() { this[this.tableWines.ZoneLatitudeColumn] = global::System.Convert.DBNull; }
            public bool IsZoneLongitudeNull() { return this.IsNull(this.tableWines.ZoneLongitudeColumn); }
            public void SetZoneLongitudeNull() { this[this.tableWines.ZoneLongitudeColumn] = global::System.Convert.DBNull; }
            public bool IsMapZoomFactorNull() { return this.IsNull(this.tableWines.MapZoomFactorColumn); }
            public void SetMapZoomFactorNull() { this[this.tableWines.MapZoomFactorColumn] = global::System.Convert.DBNull; }
            public bool IsInDispenserNull() { return this.IsNull(this.tableWines.InDispenserColumn); }
            public void SetInDispenserNull() { this[this.tableWines.InDispenserColumn] = global::System.Convert.DBNull; }
            public bool IsDecanterWineCodeNull() { return this.IsNull(this.tableWines.DecanterWineCodeColumn); }
            public void SetDecanterWineCodeNull() { this[this.tableWines.DecanterWineCodeColumn] = global::System.Convert.DBNull; }
            public bool IsTastingNotesNull() { return this.IsNull(this.tableWines.TastingNotesColumn); }
            public void SetTastingNotesNull() { this[this.tableWines.TastingNotesColumn] = global::System.Convert.DBNull; }
            public bool IsProducerNameNull() { return this.IsNull(this.tableWines.ProducerNameColumn); }
            public void SetProducerNameNull() { this[this.tableWines.ProducerNameColumn] = global::System.Convert.DBNull; }
            public bool IsProductionAreaIDNull() { return this.IsNull(this.tableWines.ProductionAreaIDColumn); }
            public void SetProductionAreaIDNull() { this[this.tableWines.ProductionAreaIDColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// After SetGrapevine1IDNull, IsGrapevine1IDNull returns true while the slot's
            /// percentage keeps its value; clear both to empty the slot.
            /// </summary>
            public bool IsGrapevine1IDNull() { return this.IsNull(this.tableWines.Grapevine1IDColumn); }
            public void SetGrapevine1IDNull() { this[this.tableWines.Grapevine1IDColumn] = global::System.Convert.DBNull; }
            public bool IsGrapevine2IDNull() { return this.IsNull(this.tableWines.Grapevine2IDColumn); }
            public void SetGrapevine2IDNull() { this[this.tableWines.Grapevine2IDColumn] = global::System.Convert.DBNull; }
            public bool IsGrapevine3IDNull() { return this.IsNull(this.tableWines.Grapevine3IDColumn); }
            public void SetGrapevine3IDNull() { this[this.tableWines.Grapevine3IDColumn] = global::System.Convert.DBNull; }
            public bool IsGrapevine4IDNull() { return this.IsNull(this.tableWines.Grapevine4IDColumn); }
            public void SetGrapevine4IDNull() { this[this.tableWines.Grapevine4IDColumn] = global::System.Convert.DBNull; }
            public bool IsGrapevine1PercentageNull() { return this.IsNull(this.tableWines.Grapevine1PercentageColumn); }
            public void SetGrapevine1PercentageNull() { this[this.tableWines.Grapevine1PercentageColumn] = global::System.Convert.DBNull; }
            public bool IsGrapevine2PercentageNull() { return this.IsNull(this.tableWines.Grapevine2PercentageColumn); }
            public void SetGrapevine2PercentageNull() { this[this.tableWines.Grapevine2PercentageColumn] = global::System.Convert.DBNull; }
            public bool IsGrapevine3PercentageNull() { return this.IsNull(this.tableWines.Grapevine3PercentageColumn); }
            public void SetGrapevine3PercentageNull() { this[this.tableWines.Grapevine3PercentageColumn] = global::System.Convert.DBNull; }
            public bool IsGrapevine4PercentageNull() { return this.IsNull(this.tableWines.Grapevine4PercentageColumn); }
            public void SetGrapevine4PercentageNull() { this[this.tableWines.Grapevine4PercentageColumn] = global::System.Convert.DBNull; }
        }
        /// <summary>
        ///Row event argument class
        ///</summary>
        public class WinesRowChangeEvent : global::System.EventArgs {
            /// <summary>
            /// Row and action are stored once at construction and exposed without setters, so a
            /// handler cannot replace the row it was given.
            /// </summary>
            private WinesRow eventRow;
            private global::System.Data.DataRowAction eventAction;
            public WinesRowChangeEvent(WinesRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }
            public WinesRow Row { get { return this.eventRow; } }
            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
        /// <summary>
        /// The shared handler signature for WinesRowChanging, WinesRowChanged, WinesRowDeleting and
        /// WinesRowDeleted; sender is passed as object.
        /// </summary>
        public delegate void WinesRowChangeEventHandler(object sender, WinesRowChangeEvent e);
    }
}
