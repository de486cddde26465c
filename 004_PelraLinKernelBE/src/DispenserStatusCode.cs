using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	/// <summary>
	/// Represents the status of dispenser
	/// </summary>
	public enum DispenserStatusCode
	{
		/// <summary>
		/// Dispenser status IN USE
		/// </summary>
		[Description("DispenserStatusCodeUp")]
		Up = 0,
		/// <summary>
		/// Dispenser status NOT IN USE
		/// </summary>
		[Description("DispenserStatusCodeDown")]
		Down = 1,
		/// <summary>
		/// Dispenser status NOT IN USE for MAINTENANCE
		/// </summary>
		[Description("DispenserStatusCodeMaintenance")]
		Maintenance = 2,
		/// <summary>
		/// Dispenser status NOT IN USE for WINTERING
		/// </summary>
		[Description("DispenserStatusCodeOutOfShop")]
		OutOfShop = 3
	}
}
