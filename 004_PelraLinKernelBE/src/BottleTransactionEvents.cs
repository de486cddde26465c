using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	/// <summary>
	/// Represents the events that can occur on a bottle transaction
	/// </summary>
	public enum BottleTransactionEvents
	{
		/// <summary>
		/// This event represent the cleaning of the own-bottle
		/// </summary>
		[Description("BottleTransactionEventCleaning")]
		Cleaning = 0,
		/// <summary>
		/// This event represent the sanification of the own-bottle
		/// </summary>
		[Description("BottleTransactionEventSanification")]
		Sanification = 1,
		/// <summary>
		/// This event represent the insertion of the bottle in the dispenser
		/// </summary>
		[Description("BottleTransactionEventBottleInsertion")]
		BottleInsertion = 2,
		/// <summary>
		/// This event represent the removal of the bottle from the dispenser
		/// </summary>
		[Description("BottleTransactionEventBottleRemoval")]
		BottleRemoval = 3,
	}
}
