namespace PelraLin.Kernel.BE
{
    /// <summary>
    /// Contains all constants known to the entire system
    /// </summary>
    public static class ZenderixConstants
    {
        /// <summary>
        /// Model name strings. Unlike the enum members, these are plain text and are matched by
        /// exact spelling. ZenderixRoundHC16 maps to "ZenderixRound16HC", so the member name and its value
        /// differ in word order.
        /// </summary>
        public const string ZenderixRound16 = "ZenderixRound16";
        public const string ZenderixRound16Freezer = "ZenderixRound16Freezer";
        public const string ZenderixKiosk16 = "ZenderixKiosk16";
        public const string ZenderixRoundHC16 = "ZenderixRound16HC";
        public const string ZenderixMove8 = "ZenderixMove8";
        public const string ZenderixMove8Freezer = "ZenderixMove8Freezer";



		/// <summary>
		/// Extension of the xml files used to import the plant structure
		/// </summary>
		public const string PLANT_FILE_EXTENSION = "xml";
		/// <summary>
		/// Length of the used string describing the plant identifier 
		/// </summary>
		public const int CARD_PLANT_CODE_LENGTH = 7;
		/// <summary>
		/// Length of the used string describing the plant finality
		/// </summary>
		public const int CARD_PLANT_FINAL_LENGTH = 4;
		/// <summary>
		/// Length of the used string describing the card number
		/// </summary>
		public const int CARD_NUMBER_LENGTH = 8;
		/// <summary>
		/// Length of the used string describing the card expiration date
		/// </summary>
		public const int CARD_DATE_EXPIRE_LENGTH = 8;
		/// <summary>
		/// Length of the used string describing the card action
		/// </summary>
		public const int ACTION_LENGTH = 1;

		/// <summary>
		/// Queue length threshold. Its unit is whatever the calling code counts.
		/// </summary>
		public const int ResidualQueueLengthThreshold = 5;




        /// <summary>
        /// One-letter status codes. D, U, M and X line up with members of DispenserStatusCode; "O"
        /// for Off has no member there.
        /// </summary>
        public const string StatusCodeDown = "D";
        public const string StatusCodeUp = "U";
        public const string StatusCodeMaintenance = "M";
        public const string StatusCodeOff = "O";
        public const string StatusCodeOutOfShop = "X";




        /// <summary>
        /// Default descriptions and codes for reference data. Producer and supplier both default to
        /// "---".
        /// </summary>
        public const string BottleTypologyDescriptionDefaultValue = "Standard";
        public const string DensityDescriptionDefaultValue = "Standard";
        public const string ProducerCodeDefaultValue = "---";
        public const string SupplierCodeDefaultValue = "---";
        public const string WineTypologyDescriptionDefaultValue1 = "Red";
		public const string WineTypologyDescriptionDefaultValue2 = "White";		
        public const string WineTypologyDescriptionDefaultValue3 = "Rose";



        /// <summary>
        /// Format strings for String.Format. For example, (LOG_SYNC_METHOD_ENTERED, "PopWines",
        /// "0001") gives "PopWines was called with PlantFinal 0001.". The later texts take only a
        /// row count in {0}.
        /// </summary>
        public const string LOG_SYNC_METHOD_ENTERED =  "{0} was called with PlantFinal {1}.";
        public const string LOG_SYNC_METHOD_RETUREND = "{0} returned {1} row(s).";
        public const string LOG_SYNC_METHOD_PUSHED = "{0} pushed {1} row(s).";
        public const string LOG_SYNC_METHOD_PUSH_ATTEMPTED = "{0} row(s) received for pushing.";
        public const string LOG_SYNC_METHOD_PUSH_UPDATED = "{0} row(s) updated.";
        public const string LOG_SYNC_METHOD_ROWS_DISCARDED = "{0} row(s) discarded.";
        public const string LOG_SYNC_METHOD_PUSH_ADDED = "{0} row(s) added.";
        public const string LOG_SYNC_METHOD_POPPED = "{0} row(s) popped.";
        public const string LOG_SYNC_METHOD_MATCHED = "{0} row(s) were matched.";
	}
}
