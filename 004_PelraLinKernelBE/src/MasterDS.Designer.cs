namespace PelraLin.Kernel.BE {
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class MasterDS : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class WinesDataTable : global::System.Data.TypedTableBase<WinesRow> {
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public WinesRow AddWinesRow(string BarCode, string LabelName, string LabelOnDispenser, short YearOfWine, int WineTypologyID, int WineSubTypologyID, decimal PurchasePrice, int BottleVolume, int BottleReserve, decimal BottleSalesPrice, decimal TestPrice, decimal HalfGlassPrice, decimal FullGlassPrice, bool HappyHourOffer, decimal HappyHourTestPrice, decimal HappyHourHalfGlassPrice, decimal HappyHourFillGlassPrice, string Note, int ProducerID, int SupplierID, bool Enabled, string LabelNameAndYearOfWine, int Tax, int DensityTypologyID, int BottleTypologyID, bool ToReplicate, int ExternalID, string Zone, string ProducerDesc, string WineTypologyDesc, string WineSubTypologyDesc, short BottleMeasuredPressure, short ProducerDeclaredPressure, System.DateTime BottleMeasuredPressureDate, string SupplierDesc, string LongDescription, double Alcool, string Eye, string Nose, string Mouth, string FoodPairings, double ZoneLatitude, double ZoneLongitude, int MapZoomFactor, bool InDispenser, string DecanterWineCode, string TastingNotes, string ProducerName, int ProductionAreaID, int Grapevine1ID, int Grapevine2ID, int Grapevine3ID, int Grapevine4ID, int Grapevine1Percentage, int Grapevine2Percentage, int Grapevine3Percentage, int Grapevine4Percentage, bool WineList) {
                WinesRow rowWinesRow = ((WinesRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        null,
                        BarCode,
                        LabelName,
                        LabelOnDispenser,
                        YearOfWine,
                        WineTypologyID,
                        WineSubTypologyID,
                        PurchasePrice,
                        BottleVolume,
                        BottleReserve,
                        BottleSalesPrice,
                        TestPrice,
                        HalfGlassPrice,
                        FullGlassPrice,
                        HappyHourOffer,
                        HappyHourTestPrice,
                        HappyHourHalfGlassPrice,
                        HappyHourFillGlassPrice,
                        Note,
                        ProducerID,
                        SupplierID,
                        Enabled,
                        LabelNameAndYearOfWine,
                        Tax,
                        DensityTypologyID,
                        BottleTypologyID,
                        ToReplicate,
                        ExternalID,
                        Zone,
                        ProducerDesc,
                        WineTypologyDesc,
                        WineSubTypologyDesc,
                        BottleMeasuredPressure,
                        ProducerDeclaredPressure,
                        BottleMeasuredPressureDate,
                        SupplierDesc,
                        LongDescription,
                        Alcool,
                        Eye,
                        Nose,
                        Mouth,
                        FoodPairings,
                        ZoneLatitude,
                        ZoneLongitude,
                        MapZoomFactor,
                        InDispenser,
                        DecanterWineCode,
                        TastingNotes,
                        ProducerName,
                        ProductionAreaID,
                        Grapevine1ID,
                        Grapevine2ID,
                        Grapevine3ID,
                        Grapevine4ID,
                        Grapevine1Percentage,
                        Grapevine2Percentage,
                        Grapevine3Percentage,
                        Grapevine4Percentage,
                        WineList};
                rowWinesRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowWinesRow);
                return rowWinesRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public WinesRow AddWinesRow(string BarCode, string LabelName, string LabelOnDispenser, short YearOfWine, int WineTypologyID, int WineSubTypologyID, decimal PurchasePrice, int BottleVolume, int BottleReserve, decimal BottleSalesPrice, decimal TestPrice, decimal HalfGlassPrice, decimal FullGlassPrice, bool HappyHourOffer, decimal HappyHourTestPrice, decimal HappyHourHalfGlassPrice, decimal HappyHourFillGlassPrice, string Note, int ProducerID, int SupplierID, bool Enabled, int Tax, int DensityTypologyID, int BottleTypologyID, bool ToReplicate, int ExternalID, string Zone, string ProducerDesc, string WineTypologyDesc, string WineSubTypologyDesc, short BottleMeasuredPressure, short ProducerDeclaredPressure, System.DateTime BottleMeasuredPressureDate, string SupplierDesc, string LongDescription, double Alcool, string Eye, string Nose, string Mouth, string FoodPairings, double ZoneLatitude, double ZoneLongitude, int MapZoomFactor, bool InDispenser, string DecanterWineCode, string TastingNotes, string ProducerName, int ProductionAreaID, int Grapevine1ID, int Grapevine2ID, int Grapevine3ID, int Grapevine4ID, int Grapevine1Percentage, int Grapevine2Percentage, int Grapevine3Percentage, int Grapevine4Percentage, bool WineList) {
                WinesRow rowWinesRow = ((WinesRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        null,
                        BarCode,
                        LabelName,
                        LabelOnDispenser,
                        YearOfWine,
                        WineTypologyID,
                        WineSubTypologyID,
                        PurchasePrice,
                        BottleVolume,
                        BottleReserve,
                        BottleSalesPrice,
                        TestPrice,
                        HalfGlassPrice,
                        FullGlassPrice,
                        HappyHourOffer,
                        HappyHourTestPrice,
                        HappyHourHalfGlassPrice,
                        HappyHourFillGlassPrice,
                        Note,
                        ProducerID,
                        SupplierID,
                        Enabled,
                        null,
                        Tax,
                        DensityTypologyID,
                        BottleTypologyID,
                        ToReplicate,
                        ExternalID,
                        Zone,
                        ProducerDesc,
                        WineTypologyDesc,
                        WineSubTypologyDesc,
                        BottleMeasuredPressure,
                        ProducerDeclaredPressure,
                        BottleMeasuredPressureDate,
                        SupplierDesc,
                        LongDescription,
                        Alcool,
                        Eye,
                        Nose,
                        Mouth,
                        FoodPairings,
                        ZoneLatitude,
                        ZoneLongitude,
                        MapZoomFactor,
                        InDispenser,
                        DecanterWineCode,
                        TastingNotes,
                        ProducerName,
                        ProductionAreaID,
                        Grapevine1ID,
                        Grapevine2ID,
                        Grapevine3ID,
                        Grapevine4ID,
                        Grapevine1Percentage,
                        Grapevine2Percentage,
                        Grapevine3Percentage,
                        Grapevine4Percentage,
                        WineList};
                rowWinesRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowWinesRow);
                return rowWinesRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public WinesRow FindByWineID(int WineID) {
                return ((WinesRow)(this.Rows.Find(new object[] {
                            WineID})));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public override global::System.Data.DataTable Clone() {
                WinesDataTable cln = ((WinesDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataTable CreateInstance() {
                return new WinesDataTable();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal void InitVars() {
                this.columnWineID = base.Columns["WineID"];
                this.columnBarCode = base.Columns["BarCode"];
                this.columnLabelName = base.Columns["LabelName"];
                this.columnLabelOnDispenser = base.Columns["LabelOnDispenser"];
                this.columnYearOfWine = base.Columns["YearOfWine"];
                this.columnWineTypologyID = base.Columns["WineTypologyID"];
                this.columnWineSubTypologyID = base.Columns["WineSubTypologyID"];
                this.columnPurchasePrice = base.Columns["PurchasePrice"];
                this.columnBottleVolume = base.Columns["BottleVolume"];
                this.columnBottleReserve = base.Columns["BottleReserve"];
                this.columnBottleSalesPrice = base.Columns["BottleSalesPrice"];
                this.columnTestPrice = base.Columns["TestPrice"];
                this.columnHalfGlassPrice = base.Columns["HalfGlassPrice"];
                this.columnFullGlassPrice = base.Columns["FullGlassPrice"];
                this.columnHappyHourOffer = base.Columns["HappyHourOffer"];
                this.columnHappyHourTestPrice = base.Columns["HappyHourTestPrice"];
                this.columnHappyHourHalfGlassPrice = base.Columns["HappyHourHalfGlassPrice"];
                this.columnHappyHourFillGlassPrice = base.Columns["HappyHourFillGlassPrice"];
                this.columnNote = base.Columns["Note"];
                this.columnProducerID = base.Columns["ProducerID"];
                this.columnSupplierID = base.Columns["SupplierID"];
                this.columnEnabled = base.Columns["Enabled"];
                this.columnLabelNameAndYearOfWine = base.Columns["LabelNameAndYearOfWine"];
                this.columnTax = base.Columns["Tax"];
                this.columnDensityTypologyID = base.Columns["DensityTypologyID"];
                this.columnBottleTypologyID = base.Columns["BottleTypologyID"];
                this.columnToReplicate = base.Columns["ToReplicate"];
                this.columnExternalID = base.Columns["ExternalID"];
                this.columnZone = base.Columns["Zone"];
                this.columnProducerDesc = base.Columns["ProducerDesc"];
                this.columnWineTypologyDesc = base.Columns["WineTypologyDesc"];
                this.columnWineSubTypologyDesc = base.Columns["WineSubTypologyDesc"];
                this.columnBottleMeasuredPressure = base.Columns["BottleMeasuredPressure"];
                this.columnProducerDeclaredPressure = base.Columns["ProducerDeclaredPressure"];
                this.columnBottleMeasuredPressureDate = base.Columns["BottleMeasuredPressureDate"];
                this.columnSupplierDesc = base.Columns["SupplierDesc"];
                this.columnLongDescription = base.Columns["LongDescription"];
                this.columnAlcool = base.Columns["Alcool"];
                this.columnEye = base.Columns["Eye"];
                this.columnNose = base.Columns["Nose"];
                this.columnMouth = base.Columns["Mouth"];
                this.columnFoodPairings = base.Columns["FoodPairings"];
                this.columnZoneLatitude = base.Columns["ZoneLatitude"];
                this.columnZoneLongitude = base.Columns["ZoneLongitude"];
                this.columnMapZoomFactor = base.Columns["MapZoomFactor"];
                this.columnInDispenser = base.Columns["InDispenser"];
                this.columnDecanterWineCode = base.Columns["DecanterWineCode"];
                this.columnTastingNotes = base.Columns["TastingNotes"];
                this.columnProducerName = base.Columns["ProducerName"];
                this.columnProductionAreaID = base.Columns["ProductionAreaID"];
                this.columnGrapevine1ID = base.Columns["Grapevine1ID"];
                this.columnGrapevine2ID = base.Columns["Grapevine2ID"];
                this.columnGrapevine3ID = base.Columns["Grapevine3ID"];
                this.columnGrapevine4ID = base.Columns["Grapevine4ID"];
                this.columnGrapevine1Percentage = base.Columns["Grapevine1Percentage"];
                this.columnGrapevine2Percentage = base.Columns["Grapevine2Percentage"];
                this.columnGrapevine3Percentage = base.Columns["Grapevine3Percentage"];
                this.columnGrapevine4Percentage = base.Columns["Grapevine4Percentage"];
                this.columnWineList = base.Columns["WineList"];
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            private void InitClass() {
                this.columnWineID = new global::System.Data.DataColumn("WineID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineID);
                this.columnBarCode = new global::System.Data.DataColumn("BarCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBarCode);
                this.columnLabelName = new global::System.Data.DataColumn("LabelName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLabelName);
                this.columnLabelOnDispenser = new global::System.Data.DataColumn("LabelOnDispenser", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLabelOnDispenser);
                this.columnYearOfWine = new global::System.Data.DataColumn("YearOfWine", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnYearOfWine);
                this.columnWineTypologyID = new global::System.Data.DataColumn("WineTypologyID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineTypologyID);
                this.columnWineSubTypologyID = new global::System.Data.DataColumn("WineSubTypologyID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSubTypologyID);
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
                this.columnHappyHourFillGlassPrice = new global::System.Data.DataColumn("HappyHourFillGlassPrice", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnHappyHourFillGlassPrice);
                this.columnNote = new global::System.Data.DataColumn("Note", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNote);
                this.columnProducerID = new global::System.Data.DataColumn("ProducerID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnProducerID);
                this.columnSupplierID = new global::System.Data.DataColumn("SupplierID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnSupplierID);
                this.columnEnabled = new global::System.Data.DataColumn("Enabled", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnEnabled);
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
                this.columnAlcool = new global::System.Data.DataColumn("Alcool", typeof(double), null, global::System.Data.MappingType.Element);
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
                this.columnProductionAreaID = new global::System.Data.DataColumn("ProductionAreaID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnProductionAreaID);
                this.columnGrapevine1ID = new global::System.Data.DataColumn("Grapevine1ID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnGrapevine1ID);
                this.columnGrapevine2ID = new global::System.Data.DataColumn("Grapevine2ID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnGrapevine2ID);
                this.columnGrapevine3ID = new global::System.Data.DataColumn("Grapevine3ID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnGrapevine3ID);
                this.columnGrapevine4ID = new global::System.Data.DataColumn("Grapevine4ID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnGrapevine4ID);
                this.columnGrapevine1Percentage = new global::System.Data.DataColumn("Grapevine1Percentage", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnGrapevine1Percentage);
                this.columnGrapevine2Percentage = new global::System.Data.DataColumn("Grapevine2Percentage", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnGrapevine2Percentage);
                this.columnGrapevine3Percentage = new global::System.Data.DataColumn("Grapevine3Percentage", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnGrapevine3Percentage);
                this.columnGrapevine4Percentage = new global::System.Data.DataColumn("Grapevine4Percentage", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnGrapevine4Percentage);
                this.columnWineList = new global::System.Data.DataColumn("WineList", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineList);
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint11", new global::System.Data.DataColumn[] {
                                this.columnBarCode}, false));
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint1", new global::System.Data.DataColumn[] {
                                this.columnWineID}, true));
                this.columnWineID.AutoIncrement = true;
                this.columnWineID.AutoIncrementSeed = -1;
                this.columnWineID.AutoIncrementStep = -1;
                this.columnWineID.AllowDBNull = false;
                this.columnWineID.Unique = true;
                this.columnBarCode.AllowDBNull = false;
                this.columnBarCode.Unique = true;
                this.columnBarCode.MaxLength = 20;
                this.columnLabelName.AllowDBNull = false;
                this.columnLabelName.MaxLength = 35;
                this.columnLabelOnDispenser.AllowDBNull = false;
                this.columnLabelOnDispenser.MaxLength = 20;
                this.columnYearOfWine.AllowDBNull = false;
                this.columnWineTypologyID.AllowDBNull = false;
                this.columnPurchasePrice.AllowDBNull = false;
                this.columnBottleVolume.AllowDBNull = false;
                this.columnBottleReserve.AllowDBNull = false;
                this.columnBottleSalesPrice.AllowDBNull = false;
                this.columnTestPrice.AllowDBNull = false;
                this.columnHalfGlassPrice.AllowDBNull = false;
                this.columnFullGlassPrice.AllowDBNull = false;
                this.columnHappyHourOffer.AllowDBNull = false;
                this.columnProducerID.AllowDBNull = false;
                this.columnSupplierID.AllowDBNull = false;
                this.columnEnabled.AllowDBNull = false;
                this.columnLabelNameAndYearOfWine.ReadOnly = true;
                this.columnDensityTypologyID.AllowDBNull = false;
                this.columnBottleTypologyID.AllowDBNull = false;
                this.columnToReplicate.AllowDBNull = false;
                this.columnToReplicate.DefaultValue = false;
                this.columnLongDescription.MaxLength = 255;
                this.columnEye.MaxLength = 255;
                this.columnNose.MaxLength = 255;
                this.columnMouth.MaxLength = 255;
                this.columnFoodPairings.MaxLength = 255;
                this.columnDecanterWineCode.MaxLength = 20;
                this.columnWineList.AllowDBNull = false;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public WinesRow NewWinesRow() {
                return ((WinesRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new WinesRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Type GetRowType() {
                return typeof(WinesRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            private void InitExpressions() {
                this.LabelNameAndYearOfWineColumn.Expression = "IIF(YearOfWine=0, LabelName , LabelName + \' \' + YearOfWine)";
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.WinesRowChanged != null)) {
                    this.WinesRowChanged(this, new WinesRowChangeEvent(((WinesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.WinesRowChanging != null)) {
                    this.WinesRowChanging(this, new WinesRowChangeEvent(((WinesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.WinesRowDeleted != null)) {
                    this.WinesRowDeleted(this, new WinesRowChangeEvent(((WinesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.WinesRowDeleting != null)) {
                    this.WinesRowDeleting(this, new WinesRowChangeEvent(((WinesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public void RemoveWinesRow(WinesRow row) {
                this.Rows.Remove(row);
            }
        }
    }
}

#pragma warning restore 1591
