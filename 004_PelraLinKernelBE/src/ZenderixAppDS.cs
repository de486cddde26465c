/*
 * Defines a typed DataSet with two wine tables, WinesEx and MyTastes, whose columns, key,
 * expression, typed rows and typed row events are built on the standard ADO.NET DataTable
 * machinery. A MyTastes constructor names the table and wraps InitClass, and for the bool overload
 * InitExpressions, between BeginInit and EndInit. In WinesEx, InitClass creates and configures the
 * columns and the composite key, and NewRowFromBuilder makes every row a WinesExRow. Each row
 * event is raised first by the base table and then re-raised as a typed event. GetTypedTableSchema
 * describes the table for XML serialization and adds the dataset schema to the caller's schema set
 * at most once per matching copy.
 */
#pragma warning disable 1591

namespace PelraLin.Kernel.BE {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("ZenderixAppDS")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    public partial class ZenderixAppDS : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class WinesExDataTable : global::System.Data.TypedTableBase<WinesExRow> {

            /// <summary>
            /// Builds every WinesEx column, then the unique key, then the per-column rules; a
            /// column's ordinal is the order in which it is added here, so moving an Add pair
            /// changes every later column index.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            private void InitClass() {
                // The field is assigned before the Add so that the constraint and the
                // AutoIncrement settings further down configure this same column object.
                this.columnWineID = new global::System.Data.DataColumn("WineID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineID);
                this.columnBarCode = new global::System.Data.DataColumn("BarCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBarCode);
                this.columnLabelName = new global::System.Data.DataColumn("LabelName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLabelName);
                this.columnLabelOnDispenser = new global::System.Data.DataColumn("LabelOnDispenser", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLabelOnDispenser);
                // YearOfWine is a short; InitExpressions treats a value of 0 as "no year" when
                // building LabelNameAndYearOfWine.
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
                // Price columns are decimal, so amounts keep exact decimal digits rather than
                // binary floating point.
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
                // LabelNameAndYearOfWine holds no stored data of its own: it is made ReadOnly
                // below and gets its value only from the expression set in InitExpressions.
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
                // The only DateTime column in this table; like most columns here it accepts DBNull
                // because no AllowDBNull rule is set for it.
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
                // Latitude and longitude are double and nullable, so rows without a map position
                // can still be added.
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
                // OfferID and the *Offer price columns that follow carry a second set of prices
                // beside the base ones; below they are given the base columns' captions while
                // keeping their own distinct ColumnNames, which must be unique within the table.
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
                // DispenserCode and PositionTap are shorts and, with WineID, form the table's key,
                // so one wine can appear in several rows that differ only in dispenser or tap.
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
                // The final true makes this constraint the primary key over (WineID,
                // DispenserCode, PositionTap). Rows (5,1,3) and (5,1,4) can coexist, but adding a
                // second (5,1,3) throws a ConstraintException.
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint1", new global::System.Data.DataColumn[] {
                                this.columnWineID,
                                this.columnDispenserCode,
                                this.columnPositionTap}, true));
                // New rows receive WineID values -1, -2, -3 and so on, counting down from the seed
                // by the step, so locally created rows get negative keys that differ from any
                // non-negative WineID present in the table.
                this.columnWineID.AutoIncrement = true;
                this.columnWineID.AutoIncrementSeed = -1;
                this.columnWineID.AutoIncrementStep = -1;
                this.columnWineID.AllowDBNull = false;
                // BarCode must be set before the row is added to the table, and values longer than
                // 20 characters are rejected with an exception when assigned.
                this.columnBarCode.AllowDBNull = false;
                this.columnBarCode.MaxLength = 20;
                this.columnLabelName.AllowDBNull = false;
                this.columnLabelName.MaxLength = 35;
                this.columnLabelOnDispenser.AllowDBNull = false;
                this.columnLabelOnDispenser.MaxLength = 20;
                this.columnYearOfWine.AllowDBNull = false;
                this.columnWineTypologyID.AllowDBNull = false;
                this.columnWineTypologyDescription.AllowDBNull = false;
                this.columnWineTypologyDescription.MaxLength = 50;
                // Unlike WineTypologyDescription, the sub-typology description keeps its
                // 50-character cap but may be DBNull.
                this.columnWineSubTypologyDescription.MaxLength = 50;
                this.columnPurchasePrice.AllowDBNull = false;
                this.columnBottleVolume.AllowDBNull = false;
                this.columnBottleReserve.AllowDBNull = false;
                this.columnBottleSalesPrice.AllowDBNull = false;
                this.columnTestPrice.AllowDBNull = false;
                this.columnHalfGlassPrice.AllowDBNull = false;
                this.columnFullGlassPrice.AllowDBNull = false;
                this.columnHappyHourOffer.AllowDBNull = false;
                // A Caption changes only the display label; lookups by name and XML element names
                // still use the ColumnName HappyHourFullGlassPrice.
                this.columnHappyHourFullGlassPrice.Caption = "HappyHourFillGlassPrice";
                this.columnProducerID.AllowDBNull = false;
                this.columnSupplierID.AllowDBNull = false;
                this.columnEnabled.AllowDBNull = false;
                // The column is marked ReadOnly, so assigning it through a row throws; its value
                // comes only from the expression.
                this.columnLabelNameAndYearOfWine.ReadOnly = true;
                this.columnDensityTypologyID.AllowDBNull = false;
                this.columnBottleTypologyID.AllowDBNull = false;
                this.columnToReplicate.AllowDBNull = false;
                // ToReplicate defaults to false, so a fresh row already satisfies its AllowDBNull
                // rule; non-null columns without a default, such as BarCode or LabelName, must be
                // filled in, or adding the row throws a NoNullAllowedException.
                this.columnToReplicate.DefaultValue = ((object)(false));
                this.columnLongDescription.MaxLength = 255;
                this.columnBlend.MaxLength = 100;
                this.columnAlcool.MaxLength = 100;
                this.columnEye.MaxLength = 255;
                this.columnNose.MaxLength = 255;
                this.columnMouth.MaxLength = 255;
                this.columnFoodPairings.MaxLength = 255;
                this.columnDecanterWineCode.MaxLength = 20;
                // These captions give each *Offer column the label of its base price column, while
                // the ColumnNames stay distinct.
                this.columnTestPriceOffer.Caption = "TestPrice";
                this.columnHalfGlassPriceOffer.Caption = "HalfGlassPrice";
                this.columnFullGlassPriceOffer.Caption = "FullGlassPrice";
                this.columnHappyHourTestPriceOffer.Caption = "HappyHourTestPrice";
                this.columnHappyHourHalfGlassPriceOffer.Caption = "HappyHourHalfGlassPrice";
                this.columnHappyHourFullGlassPriceOffer.Caption = "HappyHourFillGlassPrice";
                this.columnHappyHourOfferOffer.Caption = "HappyHourOffer";
                // Both key parts besides WineID are non-null, so every row names a dispenser and a
                // tap position.
                this.columnDispenserCode.AllowDBNull = false;
                this.columnPositionTap.AllowDBNull = false;
                this.columnDispenserDescription.MaxLength = 50;
                this.columnZenderixAppDispenserDescription.MaxLength = 255;
            }
            
            /// <summary>
            /// Returns a detached row; it joins the table only when added to Rows, which is when
            /// the null and key rules are checked.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public WinesExRow NewWinesExRow() {
                // The cast cannot fail because NewRow builds its rows through NewRowFromBuilder,
                // which always creates a WinesExRow.
                return ((WinesExRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The DataTable factory hook: every row this table creates, whether from NewRow or
            /// from loading data, comes through here as a WinesExRow.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new WinesExRow(builder);
            }
            
            /// <summary>
            /// Tells the base DataTable which row type to use when it builds typed row arrays for
            /// this table.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Type GetRowType() {
                return typeof(WinesExRow);
            }
            
            /// <summary>
            /// The expression is set only here, so LabelNameAndYearOfWine is computed only after
            /// this method has run.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            private void InitExpressions() {
                // For LabelName "Rosso", a YearOfWine of 0 yields "Rosso", while a YearOfWine of
                // 12 takes the other branch and yields "Rosso 12", a space and the number appended
                // to the label.
                this.LabelNameAndYearOfWineColumn.Expression = "IIF(YearOfWine=0, LabelName , LabelName + \' \' + YearOfWine)";
            }
            
            /// <summary>
            /// The base call comes first, so handlers of the untyped RowChanged event run before
            /// the typed WinesExRowChanged handlers.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                // The null check skips the typed event when no handler is attached; the cast of
                // e.Row holds because every row is created through NewRowFromBuilder.
                if ((this.WinesExRowChanged != null)) {
                    this.WinesExRowChanged(this, new WinesExRowChangeEvent(((WinesExRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Raised before a change is applied; handlers receive the row and the DataRowAction of
            /// the pending change, wrapped in a WinesExRowChangeEvent.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.WinesExRowChanging != null)) {
                    this.WinesExRowChanging(this, new WinesExRowChangeEvent(((WinesExRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Raised after deletion; the row is then in the Deleted state, so reading its current
            /// values throws a DeletedRowInaccessibleException, though its original version can
            /// still be read if it had one.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.WinesExRowDeleted != null)) {
                    this.WinesExRowDeleted(this, new WinesExRowChangeEvent(((WinesExRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Raised before deletion, while the row's current values can still be read.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.WinesExRowDeleting != null)) {
                    this.WinesExRowDeleting(this, new WinesExRowChangeEvent(((WinesExRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Rows.Remove takes the row out of the collection entirely instead of marking it
            /// Deleted, so no deleted row is left behind for later change tracking to report.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public void RemoveWinesExRow(WinesExRow row) {
                this.Rows.Remove(row);
            }
            
            /// <summary>
            /// Hook named by XmlSchemaProviderAttribute. It returns a complex type made of a
            /// sequence of any XML Schema elements followed by one diffgram element, with fixed
            /// namespace and tableTypeName attributes. It also ensures the dataset schema is in xs.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedTableSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
                global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
                global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
                // A throwaway dataset instance, used only to read its Namespace and to produce its
                // schema.
                ZenderixAppDS ds = new ZenderixAppDS();
                global::System.Xml.Schema.XmlSchemaAny any1 = new global::System.Xml.Schema.XmlSchemaAny();
                // First wildcard: elements from the XML Schema namespace, zero to unbounded,
                // validated laxly.
                any1.Namespace = "http://www.w3.org/2001/XMLSchema";
                any1.MinOccurs = new decimal(0);
                any1.MaxOccurs = decimal.MaxValue;
                any1.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any1);
                global::System.Xml.Schema.XmlSchemaAny any2 = new global::System.Xml.Schema.XmlSchemaAny();
                // Second wildcard: exactly one element from the diffgram namespace, since
                // MinOccurs is 1 and MaxOccurs keeps its default of 1.
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1";
                any2.MinOccurs = new decimal(1);
                any2.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any2);
                global::System.Xml.Schema.XmlSchemaAttribute attribute1 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute1.Name = "namespace";
                // Fixing these attributes lets a reader of the schema recover the dataset
                // namespace and the table class name WinesExDataTable.
                attribute1.FixedValue = ds.Namespace;
                type.Attributes.Add(attribute1);
                global::System.Xml.Schema.XmlSchemaAttribute attribute2 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute2.Name = "tableTypeName";
                attribute2.FixedValue = "WinesExDataTable";
                type.Attributes.Add(attribute2);
                type.Particle = sequence;
                // Only when xs already holds schemas with the same target namespace is a byte
                // comparison needed; otherwise the schema is simply added.
                global::System.Xml.Schema.XmlSchema dsSchema = ds.GetSchemaSerializable();
                if (xs.Contains(dsSchema.TargetNamespace)) {
                    global::System.IO.MemoryStream s1 = new global::System.IO.MemoryStream();
                    global::System.IO.MemoryStream s2 = new global::System.IO.MemoryStream();
                    try {
                        global::System.Xml.Schema.XmlSchema schema = null;
                        // The candidate schema is written once into s1; each existing schema in
                        // that namespace is then written into s2, which SetLength(0) empties
                        // before each write.
                        dsSchema.Write(s1);
                        for (global::System.Collections.IEnumerator schemas = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator(); schemas.MoveNext(); ) {
                            schema = ((global::System.Xml.Schema.XmlSchema)(schemas.Current));
                            s2.SetLength(0);
                            schema.Write(s2);
                            // Only same-length serializations are compared: with lengths 10 and 12
                            // the schema is skipped at once. With equal lengths both streams are
                            // rewound and read in step.
                            if ((s1.Length == s2.Length)) {
                                s1.Position = 0;
                                s2.Position = 0;
                                // The empty loop body is deliberate: the condition itself reads
                                // one byte from each stream and keeps going while they match and
                                // s1 has bytes left.
                                for (; ((s1.Position != s1.Length) 
                                            && (s1.ReadByte() == s2.ReadByte())); ) {
                                    ;
                                }
                                // When s1 has been read to its end, the existing schema counts as
                                // a match and the method returns without adding a copy.
                                if ((s1.Position == s1.Length)) {
                                    return type;
                                }
                            }
                        }
                    }
                    finally {
                        if ((s1 != null)) {
                            s1.Close();
                        }
                        if ((s2 != null)) {
                            s2.Close();
                        }
                    }
                }
                // Reached when no schema in xs shares the target namespace or none matched, so the
                // dataset schema is added once here.
                xs.Add(dsSchema);
                return type;
            }
        }
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class MyTastesDataTable : global::System.Data.TypedTableBase<MyTastesRow> {
            
            /// <summary>
            /// MyTastes column fields begin with AmountsMovementID, then repeat the WinesEx
            /// columns, and end with the movement columns from MovementDate through Vote.
            /// </summary>
            private global::System.Data.DataColumn columnAmountsMovementID;
            
            private global::System.Data.DataColumn columnWineID;
            
            private global::System.Data.DataColumn columnBarCode;
            
            private global::System.Data.DataColumn columnLabelName;
            
            private global::System.Data.DataColumn columnLabelOnDispenser;
            
            private global::System.Data.DataColumn columnYearOfWine;
            
            private global::System.Data.DataColumn columnWineTypologyID;
            
            private global::System.Data.DataColumn columnWineTypologyDescription;
            
            private global::System.Data.DataColumn columnWineSubTypologyID;
            
            private global::System.Data.DataColumn columnWineSubTypologyDescription;
            
            private global::System.Data.DataColumn columnPurchasePrice;
            
            private global::System.Data.DataColumn columnBottleVolume;
            
            private global::System.Data.DataColumn columnBottleReserve;
            
            private global::System.Data.DataColumn columnBottleSalesPrice;
            
            private global::System.Data.DataColumn columnTestPrice;
            
            private global::System.Data.DataColumn columnHalfGlassPrice;
            
            private global::System.Data.DataColumn columnFullGlassPrice;
            
            private global::System.Data.DataColumn columnHappyHourOffer;
            
            private global::System.Data.DataColumn columnHappyHourTestPrice;
            
            private global::System.Data.DataColumn columnHappyHourHalfGlassPrice;
            
            private global::System.Data.DataColumn columnHappyHourFullGlassPrice;
            
            private global::System.Data.DataColumn columnNote;
            
            private global::System.Data.DataColumn columnProducerID;
            
            private global::System.Data.DataColumn columnSupplierID;
            
            private global::System.Data.DataColumn columnEnabled;
            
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
            
            private global::System.Data.DataColumn columnBottleMeasuredPressure;
            
            private global::System.Data.DataColumn columnProducerDeclaredPressure;
            
            private global::System.Data.DataColumn columnBottleMeasuredPressureDate;
            
            private global::System.Data.DataColumn columnSupplierDesc;
            
            private global::System.Data.DataColumn columnLongDescription;
            
            private global::System.Data.DataColumn columnBlend;
            
            private global::System.Data.DataColumn columnAlcool;
            
            private global::System.Data.DataColumn columnEye;
            
            private global::System.Data.DataColumn columnNose;
            
            private global::System.Data.DataColumn columnMouth;
            
            private global::System.Data.DataColumn columnFoodPairings;
            
            private global::System.Data.DataColumn columnZoneLatitude;
            
            private global::System.Data.DataColumn columnZoneLongitude;
            
            private global::System.Data.DataColumn columnMapZoomFactor;
            
            private global::System.Data.DataColumn columnInDispenser;
            
            private global::System.Data.DataColumn columnDecanterWineCode;
            
            private global::System.Data.DataColumn columnTastingNotes;
            
            private global::System.Data.DataColumn columnProducerName;
            
            private global::System.Data.DataColumn columnOfferID;
            
            private global::System.Data.DataColumn columnTestPriceOffer;
            
            private global::System.Data.DataColumn columnHalfGlassPriceOffer;
            
            private global::System.Data.DataColumn columnFullGlassPriceOffer;
            
            private global::System.Data.DataColumn columnHappyHourTestPriceOffer;
            
            private global::System.Data.DataColumn columnHappyHourHalfGlassPriceOffer;
            
            private global::System.Data.DataColumn columnHappyHourFullGlassPriceOffer;
            
            private global::System.Data.DataColumn columnHappyHourOfferOffer;
            
            private global::System.Data.DataColumn columnTasted;
            
            private global::System.Data.DataColumn columnDispenserCode;
            
            private global::System.Data.DataColumn columnPositionTap;
            
            private global::System.Data.DataColumn columnDispenserDescription;
            
            private global::System.Data.DataColumn columnZenderixAppDispenserDescription;
            
            private global::System.Data.DataColumn columnIsNewWine;
            
            private global::System.Data.DataColumn columnDispenserProductCode;
            
            private global::System.Data.DataColumn columnDispenserTypologyCode;
            
            private global::System.Data.DataColumn columnDispenserPicture;
            
            /// <summary>
            /// These last six fields are the columns MyTastes has beyond the WinesEx set.
            /// </summary>
            private global::System.Data.DataColumn columnMovementDate;
            
            private global::System.Data.DataColumn columnCardID;
            
            private global::System.Data.DataColumn columnCardPlantFinal;
            
            private global::System.Data.DataColumn columnAmount;
            
            private global::System.Data.DataColumn columnVolume;
            
            private global::System.Data.DataColumn columnVote;

            /// <summary>
            /// Private delegate fields for the typed row events; each is null until a handler is
            /// attached.
            /// </summary>
            private MyTastesRowChangeEventHandler MyTastesRowChanging;
            
            private MyTastesRowChangeEventHandler MyTastesRowChanged;
            
            private MyTastesRowChangeEventHandler MyTastesRowDeleting;
            
            private MyTastesRowChangeEventHandler MyTastesRowDeleted;

            /// <summary>
            /// Names the table and builds its columns between BeginInit and EndInit; this overload
            /// does not call InitExpressions.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public MyTastesDataTable() {
                this.TableName = "MyTastes";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public MyTastesDataTable(bool initExpressions) {
                this.TableName = "MyTastes";
                this.BeginInit();
                this.InitClass();
                // Only a true argument installs the column expressions, still inside the
                // BeginInit/EndInit bracket.
                if ((initExpressions == true)) {
                    this.InitExpressions();
                }
                this.EndInit();
            }
            
            /// <summary>
            /// Copies naming and settings from an existing table without building columns.
            /// table.DataSet must be non-null, because each comparison reads it.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal MyTastesDataTable(global::System.Data.DataTable table) {
                this.TableName = table.TableName;
                // CaseSensitive, Locale and Namespace are copied only when the source table
                // differs from its dataset, so a table that inherits these values keeps inheriting
                // them.
                if ((table.CaseSensitive != table.DataSet.CaseSensitive)) {
                    this.CaseSensitive = table.CaseSensitive;
                }
                // Locales are compared by culture name through ToString.
                if ((table.Locale.ToString() != table.DataSet.Locale.ToString())) {
                    this.Locale = table.Locale;
                }
                if ((table.Namespace != table.DataSet.Namespace)) {
                    this.Namespace = table.Namespace;
                }
                // Prefix and MinimumCapacity are copied unconditionally.
                this.Prefix = table.Prefix;
                this.MinimumCapacity = table.MinimumCapacity;
            }
            
            /// <summary>
            /// Serialization constructor: the base restores the table from info, then InitVars
            /// runs.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected MyTastesDataTable(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) : 
                    base(info, context) {
                this.InitVars();
            }
            
            /// <summary>
            /// Each column property returns its field as it stands, which is null until that field
            /// has been assigned.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn AmountsMovementIDColumn {
                get {
                    return this.columnAmountsMovementID;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn WineIDColumn {
                get {
                    return this.columnWineID;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn BarCodeColumn {
                get {
                    return this.columnBarCode;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn LabelNameColumn {
                get {
                    return this.columnLabelName;
                }
            }
        }
    }
}

#pragma warning restore 1591
