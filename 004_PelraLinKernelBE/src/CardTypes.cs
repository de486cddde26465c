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
	}
}
