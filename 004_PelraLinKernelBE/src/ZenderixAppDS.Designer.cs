namespace PelraLin.Kernel.BE {
    /// <summary>
    ///Rappresenta un insieme 
    ///fortemente tipizzato di dati.
    ///</summary>
    public partial class ZenderixAppDS : global::System.Data.DataSet
    {
        /// <summary>
        ///Rappresenta la tabella fortemente tipizzata di dati di 'WinesExDataTable'.
        ///</summary>
        public partial class WinesExDataTable : global::System.Data.TypedTableBase<WinesExRow> {
            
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
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn DispenserDescriptionColumn {
                get {
                    return this.columnDispenserDescription;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn ZenderixAppDispenserDescriptionColumn {
                get {
                    return this.columnZenderixAppDispenserDescription;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn IsNewWineColumn {
                get {
                    return this.columnIsNewWine;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn DispenserProductCodeColumn {
                get {
                    return this.columnDispenserProductCode;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn DispenserTypologyCodeColumn {
                get {
                    return this.columnDispenserTypologyCode;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn DispenserPictureColumn {
                get {
                    return this.columnDispenserPicture;
                }
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.ComponentModel.Browsable(false)]
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public WinesExRow this[int index] {
                get {
                    return ((WinesExRow)(this.Rows[index]));
                }
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event WinesExRowChangeEventHandler WinesExRowChanging;
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event WinesExRowChangeEventHandler WinesExRowChanged;
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event WinesExRowChangeEventHandler WinesExRowDeleting;
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event WinesExRowChangeEventHandler WinesExRowDeleted;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public void AddWinesExRow(WinesExRow row) {
                this.Rows.Add(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public WinesExRow AddWinesExRow(string BarCode, string LabelName, string LabelOnDispenser, short YearOfWine, int WineTypologyID, string WineTypologyDescription, int WineSubTypologyID, string WineSubTypologyDescription, decimal PurchasePrice, int BottleVolume, int BottleReserve, decimal BottleSalesPrice, decimal TestPrice, decimal HalfGlassPrice, decimal FullGlassPrice, bool HappyHourOffer, decimal HappyHourTestPrice, decimal HappyHourHalfGlassPrice, decimal HappyHourFullGlassPrice, string Note, int ProducerID, int SupplierID, bool Enabled, string LabelNameAndYearOfWine, int Tax, int DensityTypologyID, int BottleTypologyID, bool ToReplicate, int ExternalID, string Zone, string ProducerDesc, string WineTypologyDesc, string WineSubTypologyDesc, short BottleMeasuredPressure, short ProducerDeclaredPressure, System.DateTime BottleMeasuredPressureDate, string SupplierDesc, string LongDescription, string Blend, string Alcool, string Eye, string Nose, string Mouth, string FoodPairings, double ZoneLatitude, double ZoneLongitude, int MapZoomFactor, bool InDispenser, string DecanterWineCode, string TastingNotes, string ProducerName, int OfferID, decimal TestPriceOffer, decimal HalfGlassPriceOffer, decimal FullGlassPriceOffer, decimal HappyHourTestPriceOffer, decimal HappyHourHalfGlassPriceOffer, decimal HappyHourFullGlassPriceOffer, bool HappyHourOfferOffer, bool Tasted, short DispenserCode, short PositionTap, string DispenserDescription, string ZenderixAppDispenserDescription, bool IsNewWine, string DispenserProductCode, string DispenserTypologyCode, string DispenserPicture) {
                WinesExRow rowWinesExRow = ((WinesExRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        null,
                        BarCode,
                        LabelName,
                        LabelOnDispenser,
                        YearOfWine,
                        WineTypologyID,
                        WineTypologyDescription,
                        WineSubTypologyID,
                        WineSubTypologyDescription,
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
                        HappyHourFullGlassPrice,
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
                        Blend,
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
                        OfferID,
                        TestPriceOffer,
                        HalfGlassPriceOffer,
                        FullGlassPriceOffer,
                        HappyHourTestPriceOffer,
                        HappyHourHalfGlassPriceOffer,
                        HappyHourFullGlassPriceOffer,
                        HappyHourOfferOffer,
                        Tasted,
                        DispenserCode,
                        PositionTap,
                        DispenserDescription,
                        ZenderixAppDispenserDescription,
                        IsNewWine,
                        DispenserProductCode,
                        DispenserTypologyCode,
                        DispenserPicture};
                rowWinesExRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowWinesExRow);
                return rowWinesExRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public WinesExRow AddWinesExRow(string BarCode, string LabelName, string LabelOnDispenser, short YearOfWine, int WineTypologyID, string WineTypologyDescription, int WineSubTypologyID, string WineSubTypologyDescription, decimal PurchasePrice, int BottleVolume, int BottleReserve, decimal BottleSalesPrice, decimal TestPrice, decimal HalfGlassPrice, decimal FullGlassPrice, bool HappyHourOffer, decimal HappyHourTestPrice, decimal HappyHourHalfGlassPrice, decimal HappyHourFullGlassPrice, string Note, int ProducerID, int SupplierID, bool Enabled, int Tax, int DensityTypologyID, int BottleTypologyID, bool ToReplicate, int ExternalID, string Zone, string ProducerDesc, string WineTypologyDesc, string WineSubTypologyDesc, short BottleMeasuredPressure, short ProducerDeclaredPressure, System.DateTime BottleMeasuredPressureDate, string SupplierDesc, string LongDescription, string Blend, string Alcool, string Eye, string Nose, string Mouth, string FoodPairings, double ZoneLatitude, double ZoneLongitude, int MapZoomFactor, bool InDispenser, string DecanterWineCode, string TastingNotes, string ProducerName, int OfferID, decimal TestPriceOffer, decimal HalfGlassPriceOffer, decimal FullGlassPriceOffer, decimal HappyHourTestPriceOffer, decimal HappyHourHalfGlassPriceOffer, decimal HappyHourFullGlassPriceOffer, bool HappyHourOfferOffer, bool Tasted, short DispenserCode, short PositionTap, string DispenserDescription, string ZenderixAppDispenserDescription, bool IsNewWine, string DispenserProductCode, string DispenserTypologyCode, string DispenserPicture) {
                WinesExRow rowWinesExRow = ((WinesExRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        null,
                        BarCode,
                        LabelName,
                        LabelOnDispenser,
                        YearOfWine,
                        WineTypologyID,
                        WineTypologyDescription,
                        WineSubTypologyID,
                        WineSubTypologyDescription,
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
                        HappyHourFullGlassPrice,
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
                        Blend,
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
                        OfferID,
                        TestPriceOffer,
                        HalfGlassPriceOffer,
                        FullGlassPriceOffer,
                        HappyHourTestPriceOffer,
                        HappyHourHalfGlassPriceOffer,
                        HappyHourFullGlassPriceOffer,
                        HappyHourOfferOffer,
                        Tasted,
                        DispenserCode,
                        PositionTap,
                        DispenserDescription,
                        ZenderixAppDispenserDescription,
                        IsNewWine,
                        DispenserProductCode,
                        DispenserTypologyCode,
                        DispenserPicture};
                rowWinesExRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowWinesExRow);
                return rowWinesExRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public WinesExRow FindByWineIDDispenserCodePositionTap(int WineID, short DispenserCode, short PositionTap) {
                return ((WinesExRow)(this.Rows.Find(new object[] {
                            WineID,
                            DispenserCode,
                            PositionTap})));
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public override global::System.Data.DataTable Clone() {
                WinesExDataTable cln = ((WinesExDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataTable CreateInstance() {
                return new WinesExDataTable();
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
                this.columnWineTypologyDescription = base.Columns["WineTypologyDescription"];
                this.columnWineSubTypologyID = base.Columns["WineSubTypologyID"];
                this.columnWineSubTypologyDescription = base.Columns["WineSubTypologyDescription"];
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
                this.columnHappyHourFullGlassPrice = base.Columns["HappyHourFullGlassPrice"];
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
                this.columnBlend = base.Columns["Blend"];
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
                this.columnOfferID = base.Columns["OfferID"];
                this.columnTestPriceOffer = base.Columns["TestPriceOffer"];
                this.columnHalfGlassPriceOffer = base.Columns["HalfGlassPriceOffer"];
                this.columnFullGlassPriceOffer = base.Columns["FullGlassPriceOffer"];
                this.columnHappyHourTestPriceOffer = base.Columns["HappyHourTestPriceOffer"];
                this.columnHappyHourHalfGlassPriceOffer = base.Columns["HappyHourHalfGlassPriceOffer"];
                this.columnHappyHourFullGlassPriceOffer = base.Columns["HappyHourFullGlassPriceOffer"];
                this.columnHappyHourOfferOffer = base.Columns["HappyHourOfferOffer"];
                this.columnTasted = base.Columns["Tasted"];
                this.columnDispenserCode = base.Columns["DispenserCode"];
                this.columnPositionTap = base.Columns["PositionTap"];
                this.columnDispenserDescription = base.Columns["DispenserDescription"];
                this.columnZenderixAppDispenserDescription = base.Columns["ZenderixAppDispenserDescription"];
                this.columnIsNewWine = base.Columns["IsNewWine"];
                this.columnDispenserProductCode = base.Columns["DispenserProductCode"];
                this.columnDispenserTypologyCode = base.Columns["DispenserTypologyCode"];
                this.columnDispenserPicture = base.Columns["DispenserPicture"];
            }
        }
    }
}

#pragma warning restore 1591
