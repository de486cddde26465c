using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	/// <summary>
	/// This represent the reason of an amount movement.
	/// </summary>
	public enum AmountMovementReason
	{
		/// <summary>
		/// This amount movement is for a delivery
		/// </summary>
		[Description("AmountMovementDelivery")]
		Delivery = 1,
		/// <summary>
		/// This amount movement is for the loading of the card by cashier
		/// </summary>
		[Description("AmountMovementLoad")]
		Loading = 2,
		/// <summary>
		/// This amount movement is for the refund
		/// </summary>
		[Description("AmountMovementRefund")]
		Refund = 3,
		/// <summary>
		/// This amount movement is for the administrative recovery
		/// </summary>
		[Description("AmountMovementAdministrativeRecovery")]
		AdministrativeRecovery = 4,
		/// <summary>
		/// This amount movement is for a deposit
		/// </summary>
		[Description("AmountMovementDeposit")]
		Deposit = 5,
		/// <summary>
		/// This amount movement is for a deposit refund(internal usage)
		/// </summary>
		[Description("AmountMovementDepositRefund")]
		DepositRefund = 6,
		/// <summary>
		/// This amount movement is for a delivery refund(internal usage)
		/// </summary>
		[Description("AmountMovementDeliveryRefund")]
		DeliveryRefund = 7,
		/// <summary>
		/// This amount movement is for a deposit for resale
		/// </summary>
		[Description("AmountMovementDepositForSale")]
		Sale = 8,

		// Other names of the same reasons, as the money-card manager (EldeRa) names them: writing
		// a card loads it, its caution is a deposit, a card refund is a refund, and a sale charged
		// to a card is a sale.
		WriteCard = Loading,
		Caution = Deposit,
		CardRefund = Refund,
		VipCardSaleRecharge = Sale
	}
}
