using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	/// <summary>
	/// Describes the operation of unblock / block dispenser tap
	/// </summary>
	public enum BlockDispenserTapAction
	{
		/// <summary>
		/// Usa  questa action per sbloccare il rubinetto.
		/// </summary>
		[Description("BlockDispenserTapAction_Unblock")]
		Unblock = 0x55,
		/// <summary>
		/// Usa questa action per bloccare il rubinetto
		/// </summary>
		[Description("BlockDispenserTapAction_Block")]
		Block = 0x42
	}
}
