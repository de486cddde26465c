namespace PelraLin.Kernel.BE {
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("MovementsDS")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    public partial class MovementsDS : global::System.Data.DataSet {
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class AmountsMovementsForUlyssesDataTable : global::System.Data.TypedTableBase<AmountsMovementsForUlyssesRow> {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            private void InitClass() {
                this.columnAmountsMovementID = new global::System.Data.DataColumn("AmountsMovementID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnAmountsMovementID);
                this.columnPlantFinal = new global::System.Data.DataColumn("PlantFinal", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlantFinal);
                this.columnMovementDate = new global::System.Data.DataColumn("MovementDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnMovementDate);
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
                this.columnCustomerID = new global::System.Data.DataColumn("CustomerID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerID);
                this.columnCustomerCode = new global::System.Data.DataColumn("CustomerCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerCode);
                this.columnCustomerSurname = new global::System.Data.DataColumn("CustomerSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerSurname);
                this.columnCustomerFirstName = new global::System.Data.DataColumn("CustomerFirstName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerFirstName);
                this.columnCustomerGender = new global::System.Data.DataColumn("CustomerGender", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerGender);
                this.columnCustomerBirthDate = new global::System.Data.DataColumn("CustomerBirthDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerBirthDate);
                this.columnCustomerAddress = new global::System.Data.DataColumn("CustomerAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerAddress);
                this.columnCustomerCity = new global::System.Data.DataColumn("CustomerCity", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerCity);
                this.columnCustomerState = new global::System.Data.DataColumn("CustomerState", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerState);
                this.columnCustomerStateCode = new global::System.Data.DataColumn("CustomerStateCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerStateCode);
                this.columnCustomerPhone = new global::System.Data.DataColumn("CustomerPhone", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerPhone);
                this.columnCustomerFax = new global::System.Data.DataColumn("CustomerFax", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerFax);
                this.columnCustomerMobile = new global::System.Data.DataColumn("CustomerMobile", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerMobile);
                this.columnCustomerEmail = new global::System.Data.DataColumn("CustomerEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerEmail);
                this.columnCustomerWebSite = new global::System.Data.DataColumn("CustomerWebSite", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerWebSite);
                this.columnCustomerNote = new global::System.Data.DataColumn("CustomerNote", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCustomerNote);
                this.columnCardID = new global::System.Data.DataColumn("CardID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCardID);
                this.columnCardTypology = new global::System.Data.DataColumn("CardTypology", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCardTypology);
                this.columnCardPlantFinal = new global::System.Data.DataColumn("CardPlantFinal", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCardPlantFinal);
                this.columnCost = new global::System.Data.DataColumn("Cost", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnCost);
                this.columnAmount = new global::System.Data.DataColumn("Amount", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnAmount);
                this.columnVolume = new global::System.Data.DataColumn("Volume", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnVolume);
                this.columnReason = new global::System.Data.DataColumn("Reason", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnReason);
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
                this.columnNote = new global::System.Data.DataColumn("Note", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNote);
                this.columnExternalID = new global::System.Data.DataColumn("ExternalID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnExternalID);
                this.columnBlend = new global::System.Data.DataColumn("Blend", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBlend);
                this.columnAlcool = new global::System.Data.DataColumn("Alcool", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnAlcool);
                this.columnDecanderWineCode = new global::System.Data.DataColumn("DecanderWineCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDecanderWineCode);
                this.columnAmountsMovementID.AllowDBNull = false;
                this.columnAmountsMovementID.ReadOnly = true;
                this.columnPlantFinal.MaxLength = 4;
                this.columnCustomerCode.MaxLength = 50;
                this.columnCustomerSurname.Caption = "Surname";
                this.columnCustomerSurname.MaxLength = 100;
                this.columnCustomerFirstName.Caption = "FirstName";
                this.columnCustomerFirstName.MaxLength = 100;
                this.columnCustomerGender.Caption = "Gender";
                this.columnCustomerGender.MaxLength = 1;
                this.columnCustomerBirthDate.Caption = "BirthDate";
                this.columnCustomerAddress.Caption = "Address";
                this.columnCustomerAddress.MaxLength = 100;
                this.columnCustomerCity.Caption = "City";
                this.columnCustomerCity.MaxLength = 100;
                this.columnCustomerState.Caption = "State";
                this.columnCustomerState.MaxLength = 100;
                this.columnCustomerStateCode.Caption = "StateCode";
                this.columnCustomerStateCode.MaxLength = 2;
                this.columnCustomerPhone.Caption = "Phone";
                this.columnCustomerPhone.MaxLength = 50;
                this.columnCustomerFax.Caption = "Fax";
                this.columnCustomerFax.MaxLength = 50;
                this.columnCustomerMobile.Caption = "Mobile";
                this.columnCustomerMobile.MaxLength = 50;
                this.columnCustomerEmail.Caption = "Email";
                this.columnCustomerEmail.MaxLength = 100;
                this.columnCustomerWebSite.Caption = "WebSite";
                this.columnCustomerWebSite.MaxLength = 100;
                this.columnCustomerNote.Caption = "Note";
                this.columnCustomerNote.MaxLength = 1000;
                this.columnCardID.AutoIncrement = true;
                this.columnCardID.AutoIncrementSeed = -1;
                this.columnCardID.AutoIncrementStep = -1;
                this.columnCardPlantFinal.Caption = "PlantFinal";
                this.columnCardPlantFinal.MaxLength = 4;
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
                this.columnBlend.MaxLength = 100;
                this.columnAlcool.MaxLength = 100;
                this.columnDecanderWineCode.MaxLength = 20;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public AmountsMovementsForUlyssesRow NewAmountsMovementsForUlyssesRow() {
                return ((AmountsMovementsForUlyssesRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new AmountsMovementsForUlyssesRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Type GetRowType() {
                return typeof(AmountsMovementsForUlyssesRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.ex != null)) {
                    this.ex(this, new AmountsMovementsForUlyssesRowChangeEvent(((AmountsMovementsForUlyssesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.ew != null)) {
                    this.ew(this, new AmountsMovementsForUlyssesRowChangeEvent(((AmountsMovementsForUlyssesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.ez != null)) {
                    this.ez(this, new AmountsMovementsForUlyssesRowChangeEvent(((AmountsMovementsForUlyssesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.ey != null)) {
                    this.ey(this, new AmountsMovementsForUlyssesRowChangeEvent(((AmountsMovementsForUlyssesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public void RemoveAmountsMovementsForUlyssesRow(AmountsMovementsForUlyssesRow row) {
                this.Rows.Remove(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedTableSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
                global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
                global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
                MovementsDS ds = new MovementsDS();
                global::System.Xml.Schema.XmlSchemaAny any1 = new global::System.Xml.Schema.XmlSchemaAny();
                any1.Namespace = "http://www.w3.org/2001/XMLSchema";
                any1.MinOccurs = new decimal(0);
                any1.MaxOccurs = decimal.MaxValue;
                any1.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any1);
                global::System.Xml.Schema.XmlSchemaAny any2 = new global::System.Xml.Schema.XmlSchemaAny();
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1";
                any2.MinOccurs = new decimal(1);
                any2.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any2);
                global::System.Xml.Schema.XmlSchemaAttribute attribute1 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute1.Name = "namespace";
                attribute1.FixedValue = ds.Namespace;
                type.Attributes.Add(attribute1);
                global::System.Xml.Schema.XmlSchemaAttribute attribute2 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute2.Name = "tableTypeName";
                attribute2.FixedValue = "AmountsMovementsForUlyssesDataTable";
                type.Attributes.Add(attribute2);
                type.Particle = sequence;
                global::System.Xml.Schema.XmlSchema dsSchema = ds.GetSchemaSerializable();
                if (xs.Contains(dsSchema.TargetNamespace)) {
                    global::System.IO.MemoryStream s1 = new global::System.IO.MemoryStream();
                    global::System.IO.MemoryStream s2 = new global::System.IO.MemoryStream();
                    try {
                        global::System.Xml.Schema.XmlSchema schema = null;
                        dsSchema.Write(s1);
                        for (global::System.Collections.IEnumerator schemas = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator(); schemas.MoveNext(); ) {
                            schema = ((global::System.Xml.Schema.XmlSchema)(schemas.Current));
                            s2.SetLength(0);
                            schema.Write(s2);
                            if ((s1.Length == s2.Length)) {
                                s1.Position = 0;
                                s2.Position = 0;
                                for (; ((s1.Position != s1.Length) 
                                            && (s1.ReadByte() == s2.ReadByte())); ) {
                                    ;
                                }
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
                xs.Add(dsSchema);
                return type;
            }
        }
        
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class BottleTransactionsForUlyssesDataTable : global::System.Data.TypedTableBase<BottleTransactionsForUlyssesRow> {
            private global::System.Data.DataColumn columnBottleTransactionID;
            private global::System.Data.DataColumn columnPlantFinal;
            private global::System.Data.DataColumn columnDispenserCode;
            private global::System.Data.DataColumn columnDispenserTypologyCode;
            private global::System.Data.DataColumn columnDispenserFirmwareVersion;
            private global::System.Data.DataColumn columnProductCode;
            private global::System.Data.DataColumn columnSerialNumber;
            private global::System.Data.DataColumn columnTapPosition;
            private global::System.Data.DataColumn columnInsertionWorkCardID;
            private global::System.Data.DataColumn columnInsertionTime;
            private global::System.Data.DataColumn columnWineID;
            private global::System.Data.DataColumn columnWineBarCode;
            private global::System.Data.DataColumn columnWineLabelName;
            private global::System.Data.DataColumn columnWineYear;
            private global::System.Data.DataColumn columnWineTypologyID;
            private global::System.Data.DataColumn columnWineTypologyDescription;
            private global::System.Data.DataColumn columnWineSubTypologyID;
            private global::System.Data.DataColumn columnWineSubTypologyCode;
            private global::System.Data.DataColumn columnWineSubTypologyDescription;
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
            private global::System.Data.DataColumn columnWineZone;
            private global::System.Data.DataColumn columnWinePurchasePrice;
            private global::System.Data.DataColumn columnWineBottleVolume;
            private global::System.Data.DataColumn columnWineBottleSalesPrice;
            private global::System.Data.DataColumn columnVolumeAtInsertionTime;
            private global::System.Data.DataColumn columnRemovingWorkCardID;
            private global::System.Data.DataColumn columnRemovingTime;
            private global::System.Data.DataColumn columnVolumeAtRemovingTime;
            private global::System.Data.DataColumn columnExternalID;
            private global::System.Data.DataColumn columnOfferID;
            private global::System.Data.DataColumn columnOffertDescription;
            private global::System.Data.DataColumn columnOfferStartDate;
            private global::System.Data.DataColumn columnOfferEndDate;
            private global::System.Data.DataColumn columnCleaningDate;
            private global::System.Data.DataColumn columnSanificationDate;
            private global::System.Data.DataColumn columnBlend;
            private global::System.Data.DataColumn columnAlcool;
            private global::System.Data.DataColumn columnDecanderWineCode;

            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event BottleTransactionsForUlyssesRowChangeEventHandler BottleTransactionsForUlyssesRowChanging;

            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event BottleTransactionsForUlyssesRowChangeEventHandler BottleTransactionsForUlyssesRowChanged;

            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event BottleTransactionsForUlyssesRowChangeEventHandler BottleTransactionsForUlyssesRowDeleting;

            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event BottleTransactionsForUlyssesRowChangeEventHandler BottleTransactionsForUlyssesRowDeleted;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public BottleTransactionsForUlyssesDataTable() {
                this.TableName = "BottleTransactionsForUlysses";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
        }
    }
}
