using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	/// <summary>
	/// Identifies the types of cards used by the PELRALIN system
	/// </summary>
	public enum CardTypes
	{
		/// <summary>
		/// No value is given, so this member is 0 and every later member is numbered by position.
		/// Inserting or reordering members changes the stored numbers of all cards after that
		/// point.
		/// </summary>
		UnknownType,
		/// <summary>
		/// Identifies the cards of anonymous users
		/// </summary>
		[Description("CardTypeAnonymousUser")]
		AnonymousUser,
		/// <summary>
		/// Identifies the cards of fidelity users
		/// </summary>
		[Description("CardTypeFidelity")]
		Fidelity,
		/// <summary>
		/// Identifies the cards of the VIP users
		/// </summary>
		[Description("CardTypeVip")]
		Vip,
		/// <summary>
		/// Identifies the cards of the restaurant users
		/// </summary>
		[Description("CardTypeRestaurant")]
		Restaurant,
		/// <summary>
		/// Identifies the cards of enograpohical   service. 
		/// </summary>
		[Description("CardTypeService")]
		Service,
		/// <summary>
		/// Technical through Configuration carry only a resource key and no summary. Their numbers
		/// also come from their position in the list.
		/// </summary>
		[Description("CardTypeTechnical")]
		Technical,
		[Description("CardTypeContingentant")]
		Contingentant,
		[Description("CardTypeLicense")]
		License,
		[Description("CardTypeModule")]
		Module,
		[Description("CardTypeConfiguration")]
		Configuration,
		/// <summary>
		/// Card identifying the Finger printer registration
		/// </summary>
		[Description("CardTypeFingerPrinter")]
		FingerPrinter,
		/// <summary>
		/// This is a special card whose job is only to assign another card. It does not go into any real table,
		/// all the data that normally would go into the Card table, are hosted on a AssignmentCard object
		/// </summary>
		[Description("CardTypeAssignment")]
		Assignment,
		/// <summary>
		/// Card kinds that only the chip-card layer (NormeNo) and the money-card manager (EldeRa)
		/// name. Their numbers follow the ones above.
		/// </summary>
		ForTowelConfig = 13,
		ForBarConfig = 14,
		ForSTDInformation = 15,
		ForSTDConfig = 16,
		ForAPKeller = 17,
		CardMedium = 18,
		CardLarge = 19,

		// Other names of the same kinds. The chip-card layer and the money-card manager name each
		// kind after the one-letter code it carries on the card (U, F, V, R, S, T, D, C, L, M, N).
		Invalid = UnknownType,
		None = UnknownType,
		ForUser = AnonymousUser,
		ForFilling = Fidelity,
		VIP = Vip,
		ForVerification = Vip,
		ForRefund = Restaurant,
		Special = Service,
		TransportableData = Technical,
		FingerCard = FingerPrinter,
		ForDiscount = FingerPrinter,
		Manager = ForTowelConfig,
		Maintenance = ForBarConfig,
		PlantMaintenance = ForSTDInformation,
		PlantAdministration = ForSTDConfig,
	}
}
