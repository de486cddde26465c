namespace PelraLin.Kernel.BE {
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class ZenderixAppDS : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class MyTastesDataTable : global::System.Data.TypedTableBase<MyTastesRow> {

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public MyTastesRow AddMyTastesRow(int AmountsMovementID, string BarCode, string LabelName, string LabelOnDispenser, short YearOfWine, int WineTypologyID, string WineTypologyDescription, int WineSubTypologyID, string WineSubTypologyDescription, decimal PurchasePrice, int BottleVolume, int BottleReserve, decimal BottleSalesPrice, decimal TestPrice, decimal HalfGlassPrice, decimal FullGlassPrice, bool HappyHourOffer, decimal HappyHourTestPrice, decimal HappyHourHalfGlassPrice, decimal HappyHourFullGlassPrice, string Note, int ProducerID, int SupplierID, bool Enabled, string LabelNameAndYearOfWine, int Tax, int DensityTypologyID, int BottleTypologyID, bool ToReplicate, int ExternalID, string Zone, string ProducerDesc, string WineTypologyDesc, string WineSubTypologyDesc, short BottleMeasuredPressure, short ProducerDeclaredPressure, System.DateTime BottleMeasuredPressureDate, string SupplierDesc, string LongDescription, string Blend, string Alcool, string Eye, string Nose, string Mouth, string FoodPairings, double ZoneLatitude, double ZoneLongitude, int MapZoomFactor, bool InDispenser, string DecanterWineCode, string TastingNotes, string ProducerName, int OfferID, decimal TestPriceOffer, decimal HalfGlassPriceOffer, decimal FullGlassPriceOffer, decimal HappyHourTestPriceOffer, decimal HappyHourHalfGlassPriceOffer, decimal HappyHourFullGlassPriceOffer, bool HappyHourOfferOffer, bool Tasted, short DispenserCode, short PositionTap, string DispenserDescription, string ZenderixAppDispenserDescription, bool IsNewWine, string DispenserProductCode, string DispenserTypologyCode, string DispenserPicture, System.DateTime MovementDate, int CardID, string CardPlantFinal, decimal Amount, short Volume, decimal Vote) {
                MyTastesRow rowMyTastesRow = ((MyTastesRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        AmountsMovementID,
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
                        DispenserPicture,
                        MovementDate,
                        CardID,
                        CardPlantFinal,
                        Amount,
                        Volume,
                        Vote};
                rowMyTastesRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowMyTastesRow);
                return rowMyTastesRow;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public MyTastesRow AddMyTastesRow(int AmountsMovementID, string BarCode, string LabelName, string LabelOnDispenser, short YearOfWine, int WineTypologyID, string WineTypologyDescription, int WineSubTypologyID, string WineSubTypologyDescription, decimal PurchasePrice, int BottleVolume, int BottleReserve, decimal BottleSalesPrice, decimal TestPrice, decimal HalfGlassPrice, decimal FullGlassPrice, bool HappyHourOffer, decimal HappyHourTestPrice, decimal HappyHourHalfGlassPrice, decimal HappyHourFullGlassPrice, string Note, int ProducerID, int SupplierID, bool Enabled, int Tax, int DensityTypologyID, int BottleTypologyID, bool ToReplicate, int ExternalID, string Zone, string ProducerDesc, string WineTypologyDesc, string WineSubTypologyDesc, short BottleMeasuredPressure, short ProducerDeclaredPressure, System.DateTime BottleMeasuredPressureDate, string SupplierDesc, string LongDescription, string Blend, string Alcool, string Eye, string Nose, string Mouth, string FoodPairings, double ZoneLatitude, double ZoneLongitude, int MapZoomFactor, bool InDispenser, string DecanterWineCode, string TastingNotes, string ProducerName, int OfferID, decimal TestPriceOffer, decimal HalfGlassPriceOffer, decimal FullGlassPriceOffer, decimal HappyHourTestPriceOffer, decimal HappyHourHalfGlassPriceOffer, decimal HappyHourFullGlassPriceOffer, bool HappyHourOfferOffer, bool Tasted, short DispenserCode, short PositionTap, string DispenserDescription, string ZenderixAppDispenserDescription, bool IsNewWine, string DispenserProductCode, string DispenserTypologyCode, string DispenserPicture, System.DateTime MovementDate, int CardID, string CardPlantFinal, decimal Amount, short Volume, decimal Vote) {
                MyTastesRow rowMyTastesRow = ((MyTastesRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        AmountsMovementID,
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
                        DispenserPicture,
                        MovementDate,
                        CardID,
                        CardPlantFinal,
                        Amount,
                        Volume,
                        Vote};
                rowMyTastesRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowMyTastesRow);
                return rowMyTastesRow;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public MyTastesRow FindByAmountsMovementID(int AmountsMovementID) {
                return ((MyTastesRow)(this.Rows.Find(new object[] {
                            AmountsMovementID})));
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public override global::System.Data.DataTable Clone() {
                MyTastesDataTable cln = ((MyTastesDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataTable CreateInstance() {
                return new MyTastesDataTable();
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal void InitVars() {
                this.columnAmountsMovementID = base.Columns["AmountsMovementID"];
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
                this.columnMovementDate = base.Columns["MovementDate"];
                this.columnCardID = base.Columns["CardID"];
                this.columnCardPlantFinal = base.Columns["CardPlantFinal"];
                this.columnAmount = base.Columns["Amount"];
                this.columnVolume = base.Columns["Volume"];
                this.columnVote = base.Columns["Vote"];
            }
        }
    }
}
#pragma warning restore 1591
