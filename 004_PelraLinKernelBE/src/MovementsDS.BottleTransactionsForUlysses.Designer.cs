#pragma warning disable 1591

namespace PelraLin.Kernel.BE {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class MovementsDS : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class BottleTransactionsForUlyssesDataTable : global::System.Data.TypedTableBase<BottleTransactionsForUlyssesRow> {

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public BottleTransactionsForUlyssesRow AddBottleTransactionsForUlyssesRow(int BottleTransactionID, string PlantFinal, short DispenserCode, string DispenserTypologyCode, string DispenserFirmwareVersion, string ProductCode, string SerialNumber, string TapPosition, int InsertionWorkCardID, System.DateTime InsertionTime, int WineID, string WineBarCode, string WineLabelName, short WineYear, int WineTypologyID, string WineTypologyDescription, int WineSubTypologyID, string WineSubTypologyCode, string WineSubTypologyDescription, string WineProducerCode, string WineProducerName, string WineProducerResponsible, string WineProducerAddress, string WineProducerCity, string WineProducerState, string WineProducerStateCode, string WineProducerPhone, string WineProducerFax, string WineProducerMobile, string WineProducerEmail, string WineProducerWebSite, string WineProducerNote, string WineSupplierCode, string WineSupplierName, string WineSupplierResponsible, string WineSupplierAddress, string WineSupplierCity, string WineSupplierState, string WineSupplierStateCode, string WineSupplierPhone, string WineSupplierFax, string WineSupplierMobile, string WineSupplierEmail, string WineSupplierWebSite, string WineSupplierNote, string WineZone, decimal WinePurchasePrice, int WineBottleVolume, decimal WineBottleSalesPrice, int VolumeAtInsertionTime, int RemovingWorkCardID, System.DateTime RemovingTime, int VolumeAtRemovingTime, int ExternalID, int OfferID, string OffertDescription, System.DateTime OfferStartDate, System.DateTime OfferEndDate, System.DateTime CleaningDate, System.DateTime SanificationDate, string Blend, string Alcool, string DecanderWineCode) {
                BottleTransactionsForUlyssesRow rowBottleTransactionsForUlyssesRow = ((BottleTransactionsForUlyssesRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        BottleTransactionID,
                        PlantFinal,
                        DispenserCode,
                        DispenserTypologyCode,
                        DispenserFirmwareVersion,
                        ProductCode,
                        SerialNumber,
                        TapPosition,
                        InsertionWorkCardID,
                        InsertionTime,
                        WineID,
                        WineBarCode,
                        WineLabelName,
                        WineYear,
                        WineTypologyID,
                        WineTypologyDescription,
                        WineSubTypologyID,
                        WineSubTypologyCode,
                        WineSubTypologyDescription,
                        WineProducerCode,
                        WineProducerName,
                        WineProducerResponsible,
                        WineProducerAddress,
                        WineProducerCity,
                        WineProducerState,
                        WineProducerStateCode,
                        WineProducerPhone,
                        WineProducerFax,
                        WineProducerMobile,
                        WineProducerEmail,
                        WineProducerWebSite,
                        WineProducerNote,
                        WineSupplierCode,
                        WineSupplierName,
                        WineSupplierResponsible,
                        WineSupplierAddress,
                        WineSupplierCity,
                        WineSupplierState,
                        WineSupplierStateCode,
                        WineSupplierPhone,
                        WineSupplierFax,
                        WineSupplierMobile,
                        WineSupplierEmail,
                        WineSupplierWebSite,
                        WineSupplierNote,
                        WineZone,
                        WinePurchasePrice,
                        WineBottleVolume,
                        WineBottleSalesPrice,
                        VolumeAtInsertionTime,
                        RemovingWorkCardID,
                        RemovingTime,
                        VolumeAtRemovingTime,
                        ExternalID,
                        OfferID,
                        OffertDescription,
                        OfferStartDate,
                        OfferEndDate,
                        CleaningDate,
                        SanificationDate,
                        Blend,
                        Alcool,
                        DecanderWineCode};
                rowBottleTransactionsForUlyssesRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowBottleTransactionsForUlyssesRow);
                return rowBottleTransactionsForUlyssesRow;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public override global::System.Data.DataTable Clone() {
                BottleTransactionsForUlyssesDataTable cln = ((BottleTransactionsForUlyssesDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataTable CreateInstance() {
                return new BottleTransactionsForUlyssesDataTable();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal void InitVars() {
                this.columnBottleTransactionID = base.Columns["BottleTransactionID"];
                this.columnPlantFinal = base.Columns["PlantFinal"];
                this.columnDispenserCode = base.Columns["DispenserCode"];
                this.columnDispenserTypologyCode = base.Columns["DispenserTypologyCode"];
                this.columnDispenserFirmwareVersion = base.Columns["DispenserFirmwareVersion"];
                this.columnProductCode = base.Columns["ProductCode"];
                this.columnSerialNumber = base.Columns["SerialNumber"];
                this.columnTapPosition = base.Columns["TapPosition"];
                this.columnInsertionWorkCardID = base.Columns["InsertionWorkCardID"];
                this.columnInsertionTime = base.Columns["InsertionTime"];
                this.columnWineID = base.Columns["WineID"];
                this.columnWineBarCode = base.Columns["WineBarCode"];
                this.columnWineLabelName = base.Columns["WineLabelName"];
                this.columnWineYear = base.Columns["WineYear"];
                this.columnWineTypologyID = base.Columns["WineTypologyID"];
                this.columnWineTypologyDescription = base.Columns["WineTypologyDescription"];
                this.columnWineSubTypologyID = base.Columns["WineSubTypologyID"];
                this.columnWineSubTypologyCode = base.Columns["WineSubTypologyCode"];
                this.columnWineSubTypologyDescription = base.Columns["WineSubTypologyDescription"];
                this.columnWineProducerCode = base.Columns["WineProducerCode"];
                this.columnWineProducerName = base.Columns["WineProducerName"];
                this.columnWineProducerResponsible = base.Columns["WineProducerResponsible"];
                this.columnWineProducerAddress = base.Columns["WineProducerAddress"];
                this.columnWineProducerCity = base.Columns["WineProducerCity"];
                this.columnWineProducerState = base.Columns["WineProducerState"];
                this.columnWineProducerStateCode = base.Columns["WineProducerStateCode"];
                this.columnWineProducerPhone = base.Columns["WineProducerPhone"];
                this.columnWineProducerFax = base.Columns["WineProducerFax"];
                this.columnWineProducerMobile = base.Columns["WineProducerMobile"];
                this.columnWineProducerEmail = base.Columns["WineProducerEmail"];
                this.columnWineProducerWebSite = base.Columns["WineProducerWebSite"];
                this.columnWineProducerNote = base.Columns["WineProducerNote"];
                this.columnWineSupplierCode = base.Columns["WineSupplierCode"];
                this.columnWineSupplierName = base.Columns["WineSupplierName"];
                this.columnWineSupplierResponsible = base.Columns["WineSupplierResponsible"];
                this.columnWineSupplierAddress = base.Columns["WineSupplierAddress"];
                this.columnWineSupplierCity = base.Columns["WineSupplierCity"];
                this.columnWineSupplierState = base.Columns["WineSupplierState"];
                this.columnWineSupplierStateCode = base.Columns["WineSupplierStateCode"];
                this.columnWineSupplierPhone = base.Columns["WineSupplierPhone"];
                this.columnWineSupplierFax = base.Columns["WineSupplierFax"];
                this.columnWineSupplierMobile = base.Columns["WineSupplierMobile"];
                this.columnWineSupplierEmail = base.Columns["WineSupplierEmail"];
                this.columnWineSupplierWebSite = base.Columns["WineSupplierWebSite"];
                this.columnWineSupplierNote = base.Columns["WineSupplierNote"];
                this.columnWineZone = base.Columns["WineZone"];
                this.columnWinePurchasePrice = base.Columns["WinePurchasePrice"];
                this.columnWineBottleVolume = base.Columns["WineBottleVolume"];
                this.columnWineBottleSalesPrice = base.Columns["WineBottleSalesPrice"];
                this.columnVolumeAtInsertionTime = base.Columns["VolumeAtInsertionTime"];
                this.columnRemovingWorkCardID = base.Columns["RemovingWorkCardID"];
                this.columnRemovingTime = base.Columns["RemovingTime"];
                this.columnVolumeAtRemovingTime = base.Columns["VolumeAtRemovingTime"];
                this.columnExternalID = base.Columns["ExternalID"];
                this.columnOfferID = base.Columns["OfferID"];
                this.columnOffertDescription = base.Columns["OffertDescription"];
                this.columnOfferStartDate = base.Columns["OfferStartDate"];
                this.columnOfferEndDate = base.Columns["OfferEndDate"];
                this.columnCleaningDate = base.Columns["CleaningDate"];
                this.columnSanificationDate = base.Columns["SanificationDate"];
                this.columnBlend = base.Columns["Blend"];
                this.columnAlcool = base.Columns["Alcool"];
                this.columnDecanderWineCode = base.Columns["DecanderWineCode"];
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            private void InitClass() {
                this.columnBottleTransactionID = new global::System.Data.DataColumn("BottleTransactionID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBottleTransactionID);
                this.columnPlantFinal = new global::System.Data.DataColumn("PlantFinal", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlantFinal);
                this.columnDispenserCode = new global::System.Data.DataColumn("DispenserCode", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDispenserCode);
                this.columnDispenserTypologyCode = new global::System.Data.DataColumn("DispenserTypologyCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDispenserTypologyCode);
                this.columnDispenserFirmwareVersion = new global::System.Data.DataColumn("DispenserFirmwareVersion", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDispenserFirmwareVersion);
                this.columnProductCode = new global::System.Data.DataColumn("ProductCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnProductCode);
                this.columnSerialNumber = new global::System.Data.DataColumn("SerialNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnSerialNumber);
                this.columnTapPosition = new global::System.Data.DataColumn("TapPosition", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnTapPosition);
                this.columnInsertionWorkCardID = new global::System.Data.DataColumn("InsertionWorkCardID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnInsertionWorkCardID);
                this.columnInsertionTime = new global::System.Data.DataColumn("InsertionTime", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnInsertionTime);
                this.columnWineID = new global::System.Data.DataColumn("WineID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineID);
                this.columnWineBarCode = new global::System.Data.DataColumn("WineBarCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineBarCode);
                this.columnWineLabelName = new global::System.Data.DataColumn("WineLabelName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineLabelName);
                this.columnWineYear = new global::System.Data.DataColumn("WineYear", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineYear);
                this.columnWineTypologyID = new global::System.Data.DataColumn("WineTypologyID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineTypologyID);
                this.columnWineTypologyDescription = new global::System.Data.DataColumn("WineTypologyDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineTypologyDescription);
                this.columnWineSubTypologyID = new global::System.Data.DataColumn("WineSubTypologyID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSubTypologyID);
                this.columnWineSubTypologyCode = new global::System.Data.DataColumn("WineSubTypologyCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSubTypologyCode);
                this.columnWineSubTypologyDescription = new global::System.Data.DataColumn("WineSubTypologyDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSubTypologyDescription);
                this.columnWineProducerCode = new global::System.Data.DataColumn("WineProducerCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineProducerCode);
                this.columnWineProducerName = new global::System.Data.DataColumn("WineProducerName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineProducerName);
                this.columnWineProducerResponsible = new global::System.Data.DataColumn("WineProducerResponsible", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineProducerResponsible);
                this.columnWineProducerAddress = new global::System.Data.DataColumn("WineProducerAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineProducerAddress);
                this.columnWineProducerCity = new global::System.Data.DataColumn("WineProducerCity", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineProducerCity);
                this.columnWineProducerState = new global::System.Data.DataColumn("WineProducerState", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineProducerState);
                this.columnWineProducerStateCode = new global::System.Data.DataColumn("WineProducerStateCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineProducerStateCode);
                this.columnWineProducerPhone = new global::System.Data.DataColumn("WineProducerPhone", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineProducerPhone);
                this.columnWineProducerFax = new global::System.Data.DataColumn("WineProducerFax", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineProducerFax);
                this.columnWineProducerMobile = new global::System.Data.DataColumn("WineProducerMobile", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineProducerMobile);
                this.columnWineProducerEmail = new global::System.Data.DataColumn("WineProducerEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineProducerEmail);
                this.columnWineProducerWebSite = new global::System.Data.DataColumn("WineProducerWebSite", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineProducerWebSite);
                this.columnWineProducerNote = new global::System.Data.DataColumn("WineProducerNote", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineProducerNote);
                this.columnWineSupplierCode = new global::System.Data.DataColumn("WineSupplierCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSupplierCode);
                this.columnWineSupplierName = new global::System.Data.DataColumn("WineSupplierName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSupplierName);
                this.columnWineSupplierResponsible = new global::System.Data.DataColumn("WineSupplierResponsible", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSupplierResponsible);
                this.columnWineSupplierAddress = new global::System.Data.DataColumn("WineSupplierAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSupplierAddress);
                this.columnWineSupplierCity = new global::System.Data.DataColumn("WineSupplierCity", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSupplierCity);
                this.columnWineSupplierState = new global::System.Data.DataColumn("WineSupplierState", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSupplierState);
                this.columnWineSupplierStateCode = new global::System.Data.DataColumn("WineSupplierStateCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSupplierStateCode);
                this.columnWineSupplierPhone = new global::System.Data.DataColumn("WineSupplierPhone", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSupplierPhone);
                this.columnWineSupplierFax = new global::System.Data.DataColumn("WineSupplierFax", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSupplierFax);
                this.columnWineSupplierMobile = new global::System.Data.DataColumn("WineSupplierMobile", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSupplierMobile);
                this.columnWineSupplierEmail = new global::System.Data.DataColumn("WineSupplierEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSupplierEmail);
                this.columnWineSupplierWebSite = new global::System.Data.DataColumn("WineSupplierWebSite", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSupplierWebSite);
                this.columnWineSupplierNote = new global::System.Data.DataColumn("WineSupplierNote", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineSupplierNote);
                this.columnWineZone = new global::System.Data.DataColumn("WineZone", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineZone);
                this.columnWinePurchasePrice = new global::System.Data.DataColumn("WinePurchasePrice", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWinePurchasePrice);
                this.columnWineBottleVolume = new global::System.Data.DataColumn("WineBottleVolume", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineBottleVolume);
                this.columnWineBottleSalesPrice = new global::System.Data.DataColumn("WineBottleSalesPrice", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnWineBottleSalesPrice);
                this.columnVolumeAtInsertionTime = new global::System.Data.DataColumn("VolumeAtInsertionTime", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnVolumeAtInsertionTime);
                this.columnRemovingWorkCardID = new global::System.Data.DataColumn("RemovingWorkCardID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnRemovingWorkCardID);
                this.columnRemovingTime = new global::System.Data.DataColumn("RemovingTime", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnRemovingTime);
                this.columnVolumeAtRemovingTime = new global::System.Data.DataColumn("VolumeAtRemovingTime", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnVolumeAtRemovingTime);
                this.columnExternalID = new global::System.Data.DataColumn("ExternalID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnExternalID);
                this.columnOfferID = new global::System.Data.DataColumn("OfferID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnOfferID);
                this.columnOffertDescription = new global::System.Data.DataColumn("OffertDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnOffertDescription);
                this.columnOfferStartDate = new global::System.Data.DataColumn("OfferStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnOfferStartDate);
                this.columnOfferEndDate = new global::System.Data.DataColumn("OfferEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnOfferEndDate);
                this.columnCleaningDate = new global::System.Data.DataColumn("CleaningDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCleaningDate);
                this.columnSanificationDate = new global::System.Data.DataColumn("SanificationDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnSanificationDate);
                this.columnBlend = new global::System.Data.DataColumn("Blend", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBlend);
                this.columnAlcool = new global::System.Data.DataColumn("Alcool", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnAlcool);
                this.columnDecanderWineCode = new global::System.Data.DataColumn("DecanderWineCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDecanderWineCode);
                this.columnBottleTransactionID.AllowDBNull = false;
                this.columnBottleTransactionID.ReadOnly = true;
                this.columnPlantFinal.MaxLength = 4;
                this.columnWineBarCode.Caption = "BarCode";
                this.columnWineBarCode.MaxLength = 13;
                this.columnWineLabelName.Caption = "LabelName";
                this.columnWineLabelName.MaxLength = 35;
                this.columnWineYear.Caption = "YearOfWine";
                this.columnWineTypologyDescription.MaxLength = 50;
                this.columnWineSubTypologyCode.MaxLength = 20;
                this.columnWineSubTypologyDescription.MaxLength = 50;
                this.columnWineProducerCode.Caption = "ProducerCode";
                this.columnWineProducerCode.MaxLength = 15;
                this.columnWineProducerName.Caption = "ProducerName";
                this.columnWineProducerName.MaxLength = 100;
                this.columnWineProducerResponsible.Caption = "Responsible";
                this.columnWineProducerResponsible.MaxLength = 100;
                this.columnWineProducerAddress.Caption = "Address";
                this.columnWineProducerAddress.MaxLength = 100;
                this.columnWineProducerCity.Caption = "City";
                this.columnWineProducerCity.MaxLength = 100;
                this.columnWineProducerState.Caption = "State";
                this.columnWineProducerState.MaxLength = 100;
                this.columnWineProducerStateCode.Caption = "StateCode";
                this.columnWineProducerStateCode.MaxLength = 2;
                this.columnWineProducerPhone.Caption = "Phone";
                this.columnWineProducerPhone.MaxLength = 50;
                this.columnWineProducerFax.Caption = "Fax";
                this.columnWineProducerFax.MaxLength = 50;
                this.columnWineProducerMobile.Caption = "Mobile";
                this.columnWineProducerMobile.MaxLength = 50;
                this.columnWineProducerEmail.Caption = "Email";
                this.columnWineProducerEmail.MaxLength = 100;
                this.columnWineProducerWebSite.Caption = "WebSite";
                this.columnWineProducerWebSite.MaxLength = 100;
                this.columnWineProducerNote.Caption = "Note";
                this.columnWineProducerNote.MaxLength = 1000;
                this.columnWineSupplierCode.Caption = "SupplierCode";
                this.columnWineSupplierCode.MaxLength = 15;
                this.columnWineSupplierName.Caption = "SupplierName";
                this.columnWineSupplierName.MaxLength = 100;
                this.columnWineSupplierResponsible.Caption = "Responsible";
                this.columnWineSupplierResponsible.MaxLength = 100;
                this.columnWineSupplierAddress.Caption = "Address";
                this.columnWineSupplierAddress.MaxLength = 100;
                this.columnWineSupplierCity.Caption = "City";
                this.columnWineSupplierCity.MaxLength = 100;
                this.columnWineSupplierState.Caption = "State";
                this.columnWineSupplierState.MaxLength = 100;
                this.columnWineSupplierStateCode.Caption = "StateCode";
                this.columnWineSupplierStateCode.MaxLength = 2;
                this.columnWineSupplierPhone.Caption = "Phone";
                this.columnWineSupplierPhone.MaxLength = 50;
                this.columnWineSupplierFax.Caption = "Fax";
                this.columnWineSupplierFax.MaxLength = 50;
                this.columnWineSupplierMobile.Caption = "Mobile";
                this.columnWineSupplierMobile.MaxLength = 50;
                this.columnWineSupplierEmail.Caption = "Email";
                this.columnWineSupplierEmail.MaxLength = 100;
                this.columnWineSupplierWebSite.Caption = "WebSite";
                this.columnWineSupplierWebSite.MaxLength = 100;
                this.columnWineSupplierNote.Caption = "Note";
                this.columnWineSupplierNote.MaxLength = 1000;
                this.columnWineZone.Caption = "Zone";
                this.columnWinePurchasePrice.Caption = "PurchasePrice";
                this.columnWineBottleVolume.Caption = "BottleVolume";
                this.columnWineBottleSalesPrice.Caption = "BottleSalesPrice";
                this.columnOffertDescription.MaxLength = 50;
                this.columnBlend.MaxLength = 100;
                this.columnAlcool.MaxLength = 100;
                this.columnDecanderWineCode.MaxLength = 20;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public BottleTransactionsForUlyssesRow NewBottleTransactionsForUlyssesRow() {
                return ((BottleTransactionsForUlyssesRow)(this.NewRow()));
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new BottleTransactionsForUlyssesRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Type GetRowType() {
                return typeof(BottleTransactionsForUlyssesRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.BottleTransactionsForUlyssesRowChanged != null)) {
                    this.BottleTransactionsForUlyssesRowChanged(this, new BottleTransactionsForUlyssesRowChangeEvent(((BottleTransactionsForUlyssesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.BottleTransactionsForUlyssesRowChanging != null)) {
                    this.BottleTransactionsForUlyssesRowChanging(this, new BottleTransactionsForUlyssesRowChangeEvent(((BottleTransactionsForUlyssesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.BottleTransactionsForUlyssesRowDeleted != null)) {
                    this.BottleTransactionsForUlyssesRowDeleted(this, new BottleTransactionsForUlyssesRowChangeEvent(((BottleTransactionsForUlyssesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.BottleTransactionsForUlyssesRowDeleting != null)) {
                    this.BottleTransactionsForUlyssesRowDeleting(this, new BottleTransactionsForUlyssesRowChangeEvent(((BottleTransactionsForUlyssesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public void RemoveBottleTransactionsForUlyssesRow(BottleTransactionsForUlyssesRow row) {
                this.Rows.Remove(row);
            }
        }
    }
}

#pragma warning restore 1591
