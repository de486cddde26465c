namespace PelraLin.Kernel.BE {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class MovementsDS : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class AmountsMovementsForUlyssesDataTable : global::System.Data.TypedTableBase<AmountsMovementsForUlyssesRow> {
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event AmountsMovementsForUlyssesRowChangeEventHandler AmountsMovementsForUlyssesRowChanging {
                add {
                    this.ew += value;
                }
                remove {
                    this.ew -= value;
                }
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event AmountsMovementsForUlyssesRowChangeEventHandler AmountsMovementsForUlyssesRowChanged {
                add {
                    this.ex += value;
                }
                remove {
                    this.ex -= value;
                }
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event AmountsMovementsForUlyssesRowChangeEventHandler AmountsMovementsForUlyssesRowDeleting {
                add {
                    this.ey += value;
                }
                remove {
                    this.ey -= value;
                }
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event AmountsMovementsForUlyssesRowChangeEventHandler AmountsMovementsForUlyssesRowDeleted {
                add {
                    this.ez += value;
                }
                remove {
                    this.ez -= value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public void AddAmountsMovementsForUlyssesRow(AmountsMovementsForUlyssesRow row) {
                this.Rows.Add(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public AmountsMovementsForUlyssesRow AddAmountsMovementsForUlyssesRow(int AmountsMovementID, string PlantFinal, System.DateTime MovementDate, short DispenserCode, string DispenserTypologyCode, string DispenserFirmwareVersion, string ProductCode, string SerialNumber, string TapPosition, int CustomerID, string CustomerCode, string CustomerSurname, string CustomerFirstName, string CustomerGender, System.DateTime CustomerBirthDate, string CustomerAddress, string CustomerCity, string CustomerState, string CustomerStateCode, string CustomerPhone, string CustomerFax, string CustomerMobile, string CustomerEmail, string CustomerWebSite, string CustomerNote, int CardTypology, string CardPlantFinal, decimal Cost, decimal Amount, int Volume, int Reason, int WineID, string WineBarCode, string WineLabelName, short WineYear, int WineTypologyID, string WineTypologyDescription, int WineSubTypologyID, string WineSubTypologyCode, string WineSubTypologyDescription, string WineProducerCode, string WineProducerName, string WineProducerResponsible, string WineProducerAddress, string WineProducerCity, string WineProducerState, string WineProducerStateCode, string WineProducerPhone, string WineProducerFax, string WineProducerMobile, string WineProducerEmail, string WineProducerWebSite, string WineProducerNote, string WineSupplierCode, string WineSupplierName, string WineSupplierResponsible, string WineSupplierAddress, string WineSupplierCity, string WineSupplierState, string WineSupplierStateCode, string WineSupplierPhone, string WineSupplierFax, string WineSupplierMobile, string WineSupplierEmail, string WineSupplierWebSite, string WineSupplierNote, string WineZone, decimal WinePurchasePrice, int WineBottleVolume, decimal WineBottleSalesPrice, string Note, int ExternalID, string Blend, string Alcool, string DecanderWineCode) {
                AmountsMovementsForUlyssesRow rowAmountsMovementsForUlyssesRow = ((AmountsMovementsForUlyssesRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        AmountsMovementID,
                        PlantFinal,
                        MovementDate,
                        DispenserCode,
                        DispenserTypologyCode,
                        DispenserFirmwareVersion,
                        ProductCode,
                        SerialNumber,
                        TapPosition,
                        CustomerID,
                        CustomerCode,
                        CustomerSurname,
                        CustomerFirstName,
                        CustomerGender,
                        CustomerBirthDate,
                        CustomerAddress,
                        CustomerCity,
                        CustomerState,
                        CustomerStateCode,
                        CustomerPhone,
                        CustomerFax,
                        CustomerMobile,
                        CustomerEmail,
                        CustomerWebSite,
                        CustomerNote,
                        null,
                        CardTypology,
                        CardPlantFinal,
                        Cost,
                        Amount,
                        Volume,
                        Reason,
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
                        Note,
                        ExternalID,
                        Blend,
                        Alcool,
                        DecanderWineCode};
                rowAmountsMovementsForUlyssesRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowAmountsMovementsForUlyssesRow);
                return rowAmountsMovementsForUlyssesRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public override global::System.Data.DataTable Clone() {
                AmountsMovementsForUlyssesDataTable cln = ((AmountsMovementsForUlyssesDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataTable CreateInstance() {
                return new AmountsMovementsForUlyssesDataTable();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal void InitVars() {
                this.columnAmountsMovementID = base.Columns["AmountsMovementID"];
                this.columnPlantFinal = base.Columns["PlantFinal"];
                this.columnMovementDate = base.Columns["MovementDate"];
                this.columnDispenserCode = base.Columns["DispenserCode"];
                this.columnDispenserTypologyCode = base.Columns["DispenserTypologyCode"];
                this.columnDispenserFirmwareVersion = base.Columns["DispenserFirmwareVersion"];
                this.columnProductCode = base.Columns["ProductCode"];
                this.columnSerialNumber = base.Columns["SerialNumber"];
                this.columnTapPosition = base.Columns["TapPosition"];
                this.columnCustomerID = base.Columns["CustomerID"];
                this.columnCustomerCode = base.Columns["CustomerCode"];
                this.columnCustomerSurname = base.Columns["CustomerSurname"];
                this.columnCustomerFirstName = base.Columns["CustomerFirstName"];
                this.columnCustomerGender = base.Columns["CustomerGender"];
                this.columnCustomerBirthDate = base.Columns["CustomerBirthDate"];
                this.columnCustomerAddress = base.Columns["CustomerAddress"];
                this.columnCustomerCity = base.Columns["CustomerCity"];
                this.columnCustomerState = base.Columns["CustomerState"];
                this.columnCustomerStateCode = base.Columns["CustomerStateCode"];
                this.columnCustomerPhone = base.Columns["CustomerPhone"];
                this.columnCustomerFax = base.Columns["CustomerFax"];
                this.columnCustomerMobile = base.Columns["CustomerMobile"];
                this.columnCustomerEmail = base.Columns["CustomerEmail"];
                this.columnCustomerWebSite = base.Columns["CustomerWebSite"];
                this.columnCustomerNote = base.Columns["CustomerNote"];
                this.columnCardID = base.Columns["CardID"];
                this.columnCardTypology = base.Columns["CardTypology"];
                this.columnCardPlantFinal = base.Columns["CardPlantFinal"];
                this.columnCost = base.Columns["Cost"];
                this.columnAmount = base.Columns["Amount"];
                this.columnVolume = base.Columns["Volume"];
                this.columnReason = base.Columns["Reason"];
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
                this.columnNote = base.Columns["Note"];
                this.columnExternalID = base.Columns["ExternalID"];
                this.columnBlend = base.Columns["Blend"];
                this.columnAlcool = base.Columns["Alcool"];
                this.columnDecanderWineCode = base.Columns["DecanderWineCode"];
            }
        }
    }
}

#pragma warning restore 1591
