/*
 * Keys for entries in the setting table, each a public string constant whose value is the key
 * text, while the member name is only how code refers to it. Because these are const, each value
 * is copied into every assembly that uses it at compile time, so a changed value reaches those
 * assemblies only once they are rebuilt. Several member names differ from their values in wording
 * or prefix, so stored keys must be matched by value, not by member name. The class holds no state
 * and no lookup logic.
 */
namespace PelraLin.Kernel.BE
{
    /// <summary>
    /// Identifies all possible entries in setting table
    /// </summary>
    public static class SettingEntries
    {
        /// <summary>
        /// Prices can have a maximum number of integer digits. This setting indicates this value
        /// </summary>
		public const string SettingMaxNumberOfIntsInPrices = "MaxNumberOfIntsInPrices";
        /// <summary>
        /// Prices can have a specified number of decimal digits
        /// </summary>
		public const string SettingNumberOfDecimalsInPrices = "NumberOfDecimalsInPrices";
        /// <summary>
        /// The code of the plant included in the cards
        /// </summary>
		public const string SettingPlantCode = "PlantCode";
        /// <summary>
        /// The plant final included in the cards
        /// </summary>
		public const string SettingPlantFinal = "PlantFinal";
        /// <summary>
        /// The name of the shop displayed to the customers
        /// </summary>
		public const string SettingShopName = "ShopName";
        /// <summary>
        /// A system setting that express if  the system works on prepaid  or credit system
        /// </summary>
		public const string SettingIsCredit = "IsCredit";
        /// <summary>
        /// A system setting that express if any single bottle can be used multiple time or not (Filled with the same wine)
        /// </summary>
		public const string SettingOnceLimitation = "OnceLimitation";
        /// <summary>
        /// A system setting that express if any single bottle retrieved from tagbase must be used multiple time or not (Filled with the same wine)
        /// </summary>
		public const string SettingOnceLimitationDefault = "OnceLimitationDefault";
        /// <summary>
        /// The temperature unit of measure used on the wine dispensers
        /// </summary>
		public const string SettingTemperatureUnitOfMeasure = "TemperatureUnitOfMeasure";
        /// <summary>
        /// A system setting that express if the bottle change will have influence on the card management
        /// </summary>
		public const string SettingNotifySameWineBottleChange = "NotifySameWineBottleChange";
        /// <summary>
        /// A system setting that express if a Nitrogen generator is present or not
        /// </summary>
		public const string SettingNitrogenGeneratorPresence = "NitrogenGeneratorPresence";
        /// <summary>
        /// A system setting that express the number of buttons on all machines
        /// </summary>
		public const string SettingGlobalNumberOfButtons = "GlobalNumberOfButtons";


        /// <summary>
        /// The progressive number used for card temporary barcode for customer creation. 
        /// it is not used after  customer creation , this configuration  was used in v2.0 at the shop
        /// </summary>
		public const string SettingCounterForCreateCustomerBarCode = "CounterForCreateCustomerBarcode";
        /// <summary>
        /// The progressive number used for card temporary barcode for producer creation. 
        /// it is not used after producer creation
        /// </summary>
		public const string SettingCounterForCreateProducerBarcode = "CounterForCreateProducerBarcode";         
        /// <summary>
        /// The progressive number used for card temporary barcode for supplier creation.  
        /// it is not used after supplier creation
        /// </summary>
		public const string SettingCounterForCreateSupplierBarcode = "CounterForCreateSupplierBarcode";
        /// <summary>
        /// The progressive number used for card temporary barcode for wine creation.  
        /// it is not used after wine creation
        /// </summary>
		public const string SettingCounterForCreateWineBarcode = "CounterForCreateWineBarcode";
        /// <summary>
        /// The incremental number used for card creation.
        /// </summary>
        public const string SettingCounterCards = "CardsCounter"; 
        /// <summary>
        /// The incremental number used for basic assistance.
        /// </summary>
        public const string SettingCounterBasicAssistance ="BasicAssistanceCounter"; 
        /// <summary>
        /// The progressive number used for card temporary barcode for WineSubTypology creation.  
        /// it is not used after producer creation
        /// </summary>
		public const string SettingCounterForCreateWineSubTypologyBarcode = "CounterForCreateWineSubTypologyBarcode";

        /// <summary>
        /// Members from here down have no doc comments; each value is the member name without its
        /// leading Setting, except where a comment notes a different spelling.
        /// </summary>
        public const string SettingSendBroadcastToDispensers = "SendBroadcastToDispensers";
		public const string SettingSendAlsoGenericBroadcast = "SendAlsoGenericBroadcast";
        public const string SettingUseMadOnRFIDCards = "UseMadOnRFIDCards";
        public const string SettingOnlyFullDoses = "OnlyFullDoses";
        public const string SettingCreateWineDefaultOffer = "CreateWineDefaultOffer";
        public const string SettingUseNewManagementCards = "UseNewManagementCards";
        public const string SettingAnonymousUserPassword = "AnonymousUserPassword";
        public const string SettingAnonymousZeroAmount = "AnonymousZeroAmount";
        public const string SettingMaxWineBarcodeLength = "MaxWineBarcodeLength";
        /// <summary>
        /// Light keys come in two sets of four, a plain set and a HappyHour-prefixed set, each with
        /// default level, effect, level on and level off; the LightEffect value shares its name
        /// with the LightEffect enum in this namespace, but here it is only key text.
        /// </summary>
        public const string SettingLightDefaultLevel = "LightDefaultLevel";
        public const string SettingLightEffect = "LightEffect";
        public const string SettingLightLevelOn = "LightLevelOn";
        public const string SettingLightLevelOff = "LightLevelOff";
        public const string SettingUseBuiltInLightEffects = "UseBuiltInLightEffects";
        public const string SettingHappyHourLightDefaultLevel = "HappyHourLightDefaultLevel";
        public const string SettingHappyHourLightEffect = "HappyHourLightEffect";
        public const string SettingHappyHourLightLevelOn = "HappyHourLightLevelOn";
        public const string SettingHappyHourLightLevelOff = "HappyHourLightLevelOff";
        /// <summary>
        /// Happy hour times are keyed per weekday, with a start key and an end key for each of the
        /// seven days from Sun to Sat; each is a separate entry.
        /// </summary>
        public const string SettingHappyHourTimeRangeDayByDay = "HappyHourTimeRangeDayByDay";
        public const string SettingHappyHourSunTimeStart = "HappyHourSunTimeStart";
        public const string SettingHappyHourSunTimeEnd = "HappyHourSunTimeEnd";
        public const string SettingHappyHourMonTimeStart = "HappyHourMonTimeStart";
        public const string SettingHappyHourMonTimeEnd = "HappyHourMonTimeEnd";
        public const string SettingHappyHourTueTimeStart = "HappyHourTueTimeStart";
        public const string SettingHappyHourTueTimeEnd = "HappyHourTueTimeEnd";
        public const string SettingHappyHourWedTimeStart = "HappyHourWedTimeStart";
        public const string SettingHappyHourWedTimeEnd = "HappyHourWedTimeEnd";
        public const string SettingHappyHourThuTimeStart = "HappyHourThuTimeStart";
        public const string SettingHappyHourThuTimeEnd = "HappyHourThuTimeEnd";
        public const string SettingHappyHourFriTimeStart = "HappyHourFriTimeStart";
        public const string SettingHappyHourFriTimeEnd = "HappyHourFriTimeEnd";
        public const string SettingHappyHourSatTimeStart = "HappyHourSatTimeStart";
        public const string SettingHappyHourSatTimeEnd = "HappyHourSatTimeEnd";
        /// <summary>
        /// EnableHappyHour, HappyHourBeginTime and HappyHourEndTime are separate keys from the
        /// per-day pairs above, and the happy hour percentage key sits further down.
        /// </summary>
        public const string SettingEnableHappyHour = "EnableHappyHour";
        public const string SettingHappyHourBeginTime = "HappyHourBeginTime";
        public const string SettingHappyHourEndTime = "HappyHourEndTime";
        public const string SettingPlantTimeOn = "PlantTimeOn";
        public const string SettingPlantTimeOff = "PlantTimeOff";
        /// <summary>
        /// Three dose keys in centilitres: test, half glass and full glass.
        /// </summary>
        public const string SettingTestCentilitres = "TestCentilitres";
        public const string SettingHalfGlassCentilitres = "HalfGlassCentilitres";
        public const string SettingFullGlassCentilitres = "FullGlassCentilitres";
        public const string SettingTax = "Tax";
        public const string SettingCurrency = "Currency";
        public const string SettingCardExpirationDays = "CardExpirationDays";
        /// <summary>
        /// Four keypad keys numbered 1 to 4 with no gaps, so a key built as CardNumericKeypadAdd
        /// followed by a number from 1 to 4 matches a member, and any other number matches none.
        /// </summary>
        public const string SettingCardNumericKeypadAdd1 = "CardNumericKeypadAdd1";
        public const string SettingCardNumericKeypadAdd2 = "CardNumericKeypadAdd2";
        public const string SettingCardNumericKeypadAdd3 = "CardNumericKeypadAdd3";
		public const string SettingCardNumericKeypadAdd4 = "CardNumericKeypadAdd4";		
        /// <summary>
        /// The member name says Enabled, but the stored key is CardEnableRefund, without the d, so
        /// matching must use this value.
        /// </summary>
        public const string SettingCardEnabledRefund = "CardEnableRefund";
        public const string SettingCardEnableDailyAvailability = "CardEnableDailyAvailability";
        /// <summary>
        /// Caution keys exist for anonymous and fidelity cards, and preloaded amount keys exist for
        /// fidelity and VIP cards; these words match members of CardTypes.
        /// </summary>
        public const string SettingCardAnonymousUserCaution = "CardAnonymousUserCaution";
        public const string SettingCardFidelityCaution = "CardFidelityCaution";
        public const string SettingCardFidelityPreloadedAmount = "CardFidelityPreloadedAmount";
		public const string SettingCardVipPreloadedAmount = "CardVipPreloadedAmount";
		public const string SettingRestaurantExpiryHour = "RestaurantExpiryHour";
        /// <summary>
        /// The word order is reversed: SettingCounterFloors stores under FloorsCounter, in the same
        /// way that SettingCounterCards above stores under CardsCounter.
        /// </summary>
        public const string SettingCounterFloors = "FloorsCounter";
        public const string SettingDataBaseBackupExecutionTime = "DataBaseBackupExecutionTime";
        public const string SettingDataBaseVersion = "DataBaseVersion";
        public const string SettingThereIsANewVersionAvailable = "ThereIsANewVersionAvailable";
        public const string SettingThereIsANewVersionToDownload = "ThereIsANewVersionToDownload";
        public const string SettingThereIsAnUpdateScheduledOn = "ThereIsAnUpdateScheduledOn";
        public const string SettingNewVersionToDownloadLastCheckedDate = "NewVersionToDownloadLastCheckedDate";
        public const string SettingCleanAnyLogOlderThanDays = "CleanAnyLogOlderThanDays";
        public const string SettingCleanAnyInvalidThirdPartsOlderThanDays = "CleanAnyInvalidThirdPartsOlderThanDays";
        public const string SettingAutoLogoutAfterMinutes = "AutoLogoutAfterMinutes";
		public const string SettingMacAddress = "MacAddress";
        public const string SettingEnableLogHappeningLevelMessages = "EnableLogHappeningLevelMessages";
        public const string SettingEnableLogWarningLevelMessages = "EnableLogWarningLevelMessages";
        public const string SettingDatabaseSizeThreshold = "DatabaseSizeThreshold";
        public const string SettingThereIsANewOrder = "ThereIsANewOrder";
        /// <summary>
        /// The member name contains Callania, but the value is ContingentantCounter; its sibling on
        /// the next line keeps its name and value aligned.
        /// </summary>
        public const string SettingContingentantCallaniaCounter = "ContingentantCounter";
        public const string SettingContingentantFactoryCounter = "ContingentantFactoryCounter";
        public const string SettingPelralinLicense = "PelralinLicense";
        public const string SettingPscOfPlant = "PscOfPlant";
        public const string SettingMaxNumberOfShops = "MaxNumberOfShops";
		public const string SettingLicensingDate = "LicensingDate";
		public const string SettingActivationDate = "ActivationDate";
		public const string SettingLicenseConfirmationRequestID= "LicenseConfirmationRequestID";
        public const string SettingOriginalLicense = "OriginalLicense";
        public const string SettingTraceContingentantCounterMovements = "TraceContingentantCounterMovements";
        /// <summary>
        /// Cash register keys come as four PLU keys and four Code keys numbered 1 to 4, followed by
        /// separate baud rate, data bits, parity and stop bits keys for the Ecr port and for the
        /// TorCom port.
        /// </summary>
        public const string SettingCashRegisterIntegration = "CashRegisterIntegration";
        public const string SettingCashRegisterPortName = "CashRegisterPortName";
        public const string SettingCashRegisterPLU1 = "CashRegisterPLU1";
        public const string SettingCashRegisterPLU2 = "CashRegisterPLU2";
        public const string SettingCashRegisterPLU3 = "CashRegisterPLU3";
        public const string SettingCashRegisterPLU4 = "CashRegisterPLU4";
        public const string SettingCashRegisterCode1 = "CashRegisterCode1";
        public const string SettingCashRegisterCode2 = "CashRegisterCode2";
        public const string SettingCashRegisterCode3 = "CashRegisterCode3";
        public const string SettingCashRegisterCode4 = "CashRegisterCode4";
        public const string SettingCashRegisterCommunicationError = "CashRegisterCommunicationError";
        public const string SettingCashRegisterNumberOfPluBytes = "CashRegisterNumberOfPluBytes";
        public const string SettingCashRegisterTorComAddress = "CashRegisterTorComAddress";
        public const string SettingCashRegisterEcrType = "CashRegisterEcrType";
        public const string SettingCashRegisterWorkMode = "CashRegisterWorkMode";
		public const string SettingCashRegisterEcrPortBaudRate = "CashRegisterEcrPortBaudRate";
		public const string SettingCashRegisterEcrPortDataBits = "CashRegisterEcrPortDataBits";
		public const string SettingCashRegisterEcrPortParity = "CashRegisterEcrPortParity";
		public const string SettingCashRegisterEcrPortStopBits = "CashRegisterEcrPortStopBits";
        public const string SettingCashRegisterTorComPortBaudRate = "CashRegisterTorComPortBaudRate";
        public const string SettingCashRegisterTorComPortDataBits = "CashRegisterTorComPortDataBits";
        public const string SettingCashRegisterTorComPortParity = "CashRegisterTorComPortParity";
        public const string SettingCashRegisterTorComPortStopBits = "CashRegisterTorComPortStopBits";
        public const string SettingCryptoKeySeedByPhysicalNetworkCard = "CryptoKeySeedByPhysicalNetworkCard";
        public const string SettingZenderixAssistanceViaUlysses = "ZenderixAssistanceViaUlysses";
        /// <summary>
        /// The Uploaded keys spell Id, while the Synced keys below spell ID, so the upload and sync
        /// keys for diagnostics and meteo are different strings and cannot be swapped.
        /// </summary>
        public const string SettingLastZenderixDispenserDiagnosticsIdUploaded = "LastZenderixDispenserDiagnosticsIdUploaded";
        public const string SettingLastZenderixDispenserMeteoIdUploaded = "LastZenderixDispenserMeteoIdUploaded";
        public const string SettingLastBackupTimeUploaded = "LastBackupTimeUploaded";
		public const string SettingZenderixAssistanceUlyssesAddress = "ZenderixAssistanceUlyssesAddress";
        public const string SettingZenderixCentralAddress = "ZenderixCentralAddress";
		/// <summary>
		/// Each LastXIDSynced key is a separate entry for one kind of data: bottle measures,
		/// diagnostics, meteo, log, amount movements, closed and open bottle transactions, offers
		/// and range offers.
		/// </summary>
		public const string SettingLastBottleMeasuresIDSynced = "LastBottleMeasuresIDSynced";
		public const string SettingLastZenderixDispenserDiagnosticsIDSynced = "LastZenderixDispenserDiagnosticsIDSynced";
        public const string SettingLastZenderixDispenserMeteoIDSynced = "LastZenderixDispenserMeteoIDSynced";
        public const string SettingLastZenderixLogIDSynced = "LastZenderixLogIDSynced";
		public const string SettingLastAmountsMovementsIDSynced = "LastAmountsMovementsIDSynced";
		public const string SettingLastClosedBottleTransactionsIDSynced = "LastClosedBottleTransactionsIDSynced";
		public const string SettingLastOpenBottleTransactionsIDSynced = "LastOpenBottleTransactionsIDSynced";
        public const string SettingLastOffersIDSynced = "LastOffersIDSynced";
        public const string SettingLastRangeOffersIDSynced = "LastRangeOffersIDSynced";
		public const string SettingEnablePopWinesCurrentOffer = "EnablePopWinesCurrentOffer";
        public const string SettingEnablePushLogDiagnosticAndMeteo = "EnablePushLogDiagnosticAndMeteo";
		public const string SettingEnableCardsRecoverOnCentral = "EnableCardsRecoverOnCentral";
		/// <summary>
		/// These four member names begin with Settings rather than Setting, while their values have
		/// no prefix at all.
		/// </summary>
		public const string SettingsZenderixUpdatingURL = "ZenderixUpdatingURL";
		public const string SettingsZenderixUpdatingUserName = "ZenderixUpdatingUserName";
		public const string SettingsZenderixUpdatingPassword = "ZenderixUpdatingPassword";
        public const string SettingsZenderixUpdatingSourceFolder = "ZenderixUpdatingSourceFolder";
        /// <summary>
        /// Finger card keys; CardTypes gives FingerCard as another name for FingerPrinter.
        /// </summary>
        public const string SettingAllowFingerCard = "AllowFingerCard";
        public const string SettingSkipFingerCardCreation = "SkipFingerCardCreation";
        /// <summary>
        /// This member name has no Setting prefix, and its value equals the name.
        /// </summary>
        public const string LogoShop = "LogoShop";
		public const string SettingUseStatisticsTable = "UseStatisticsTable";
		public const string SettingStatisticsComputationExecutionTime = "StatisticsComputationExecutionTime";
		public const string SettingAutoRefreshLastDaysOnStatistics = "AutoRefreshLastDaysOnStatistics";

		/// <summary>
		/// The old plant code and final sit beside PlantCode and PlantFinal at the top of the
		/// class; ZenderixConstants gives a card 7 characters for a plant code and 4 for a plant
		/// final.
		/// </summary>
		public const string SettingOldPlantCode = "OldPlantCode";
		public const string SettingOldPlantFinal = "OldPlantFinal";

		/// <summary>
		/// This member name has no Setting prefix, and its value equals the name.
		/// </summary>
		public const string UseCardsSideMenu = "UseCardsSideMenu";


        /// <summary>
        /// Four keys for the app home screen: title, long description, logo kind and shop
        /// presentation kind.
        /// </summary>
        public const string SettingZenderixAppHomeTitle = "ZenderixAppHomeTitle";
        public const string SettingZenderixAppHomeLongDescription = "ZenderixAppHomeLongDescription";
        public const string SettingZenderixAppHomeLogoKind = "ZenderixAppHomeLogoKind";
        public const string SettingZenderixAppHomeShopPresentationKind = "ZenderixAppHomeShopPresentationKind";

        /// <summary>
        /// This is the key for the app path; the constant on the next line is a default value, not
        /// a key.
        /// </summary>
        public const string SettingZenderixAppPath = "ZenderixAppPath";
        /// <summary>
        /// This is a default path rather than a setting key; it is a verbatim string, so its
        /// backslashes are taken literally without escaping.
        /// </summary>
        public const string ZenderixAppPathDefaultValue = @"c:\PelraLin\ZenderixApp";


        /// <summary>
        /// Two percentage keys, one named for an increase on tasting bottle sale prices and one for
        /// a decrease on happy hour prices.
        /// </summary>
        public const string SettingTastingBottleSalePricePercentageIncrease = "TastingBottleSalePricePercentageIncrease";
        public const string SettingHappyHourPricesPercentageDecrease = "HappyHourPricesPercentageDecrease";
		/// <summary>
		/// The precision used when computing  the calculation of prices. Full precision or 2 decimal digits
		/// </summary>
		public const string SettingNumberOfDecimalsInPricesCalculation = "NumberOfDecimalsInPricesCalculation";
        
		/// <summary>
		/// Seven mail server values carry an underscore after Mail (Server, User, Password, Port,
		/// UseSSL, SenderAddress, SenderName), though the member names drop it; the
		/// MailBottleVolume and MailTastings values further down have no underscore.
		/// </summary>
		public const string SettingMailServer = "Mail_Server";
        public const string SettingMailUser = "Mail_User";
        public const string SettingMailPassword = "Mail_Password";
        public const string SettingMailPort = "Mail_Port";
        public const string SettingMailUseSSL = "Mail_UseSSL";
        public const string SettingMailSenderAddress = "Mail_SenderAddress";
        public const string SettingMailSenderName = "Mail_SenderName";
        public const string SettingMailBottleVolumeReceivers = "MailBottleVolumeReceivers";
        public const string SettingMailBottleVolumeSubject = "MailBottleVolumeSubject";
        public const string SettingMailBottleVolumeMessage = "MailBottleVolumeMessage";
        public const string SettingCardsReservationPath = "CardsReservationPath";
		/// <summary>
		/// These tasting mail keys are aligned with tabs; the MailTastingsStatus key shares its
		/// name with the MailTastingsStatus enum in this namespace.
		/// </summary>
		public const string SettingMailTimerPeriod		= "MailTimerPeriod";		
		public const string SettingMailTastingsSenderAddress	= "MailTastingsSenderAddress";
		public const string SettingMailTastingsSenderName		= "MailTastingsSenderName";
		public const string SettingMailTastingsSubject			= "MailTastingsSubject";
		/// <summary>
		/// The logo image and the back image each have their own extension key, so an image and its
		/// extension are stored as two entries.
		/// </summary>
		public const string SettingMailTastingsLogoImage		= "MailTastingsLogoImage";
		public const string SettingMailTastingsLogoExt			= "MailTastingsLogoExt";
		public const string SettingMailTastingsBackImage		= "MailTastingsBackImage";
		public const string SettingMailTastingsBackExt			= "MailTastingsBackExt";
		/// <summary>
		/// Start and end time keys exist for tasting mail here and, two lines below, for mail in
		/// general.
		/// </summary>
		public const string SettingMailTastingsStartTime		= "MailTastingsStartTime";
		public const string SettingMailTastingsEndTime			= "MailTastingsEndTime";
		public const string SettingMailTastingsStatus			= "MailTastingsStatus";
		public const string SettingMailTastingsCardType         = "MailTastingsCardType";
		public const string SettingMailStartTime                = "MailStartTime";
		public const string SettingMailEndTime                  = "MailEndTime";


        /// <summary>
        /// EnableSales is followed by 28 article keys, SaleArt1 to SaleArt28 with no gaps, so a key
        /// built as SaleArt followed by a number from 1 to 28 matches a member, while 0 or 29
        /// matches none.
        /// </summary>
        public const string SettingEnableSales			= "EnableSales";
		public const string SettingSaleArt1				= "SaleArt1";
		public const string SettingSaleArt2				= "SaleArt2";
		public const string SettingSaleArt3				= "SaleArt3";
		public const string SettingSaleArt4				= "SaleArt4";
		public const string SettingSaleArt5				= "SaleArt5";
		public const string SettingSaleArt6				= "SaleArt6";
		public const string SettingSaleArt7				= "SaleArt7";
		public const string SettingSaleArt8				= "SaleArt8";
		public const string SettingSaleArt9				= "SaleArt9";
		public const string SettingSaleArt10			= "SaleArt10";
		public const string SettingSaleArt11			= "SaleArt11";
		public const string SettingSaleArt12			= "SaleArt12";
		public const string SettingSaleArt13			= "SaleArt13";
		public const string SettingSaleArt14			= "SaleArt14";
		public const string SettingSaleArt15			= "SaleArt15";
		public const string SettingSaleArt16			= "SaleArt16";
		public const string SettingSaleArt17			= "SaleArt17";
		public const string SettingSaleArt18			= "SaleArt18";
		public const string SettingSaleArt19			= "SaleArt19";
		public const string SettingSaleArt20			= "SaleArt20";
		public const string SettingSaleArt21			= "SaleArt21";
		public const string SettingSaleArt22			= "SaleArt22";
		public const string SettingSaleArt23			= "SaleArt23";
		public const string SettingSaleArt24			= "SaleArt24";
		public const string SettingSaleArt25			= "SaleArt25";
		public const string SettingSaleArt26			= "SaleArt26";
		public const string SettingSaleArt27			= "SaleArt27";
		public const string SettingSaleArt28			= "SaleArt28";
		/// <summary>
		/// This is the last undocumented key; the multimedia key that follows has a member name and
		/// value that differ by one letter, so matching must use the value.
		/// </summary>
		public const string SettingTraceOnlyDispenseAndExternalCardRemovedMessages = "TraceOnlyDispenseAndExternalCardRemovedMessages";

		/// <summary>
		/// Enable or disable multimedia for plants type Flute.
		/// </summary>
		public const string SettingViewMutimediaForFlute = "ViewMultimediaForFlute";
    }
}
