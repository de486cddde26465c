/*
 * Basket states valued 0 to 4 in declaration order, each with a Description resource key; Wish is
 * 0 and so is the default.
 */
using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	public enum WineBottleBasketType
	{
		[Description("WineBottleBasketWish")]
		Wish = 0,
		[Description("WineBottleBasketOrdering")]		
		Ordering = 1,
		[Description("WineBottleBasketOrdered")]
		Ordered = 2,
		[Description("WineBottleBasketDelivered")]
		Delivered = 3,
        [Description("WineBottleBasketProcessing")]
        Processing = 4
	}
}
