using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	/// <summary>
	/// Identifies the mode the machine is currently operating
	/// </summary>
	public enum DispenserWorkingMode
	{
		/// <summary>
		/// The machine is running in Enograph mode
		/// </summary>
		[Description("DispenserWorkingModeNormal")]
	    N = 0,
		/// <summary>
		/// The machine is running in Revue mode (offering pouring to low integrity bottles)
		/// </summary>
	    [Description("DispenserWorkingModeRevue")]
        R = 1,
		/// <summary>
		/// The machine is running in Fidelity mode (first 'free' pouring then enograph)
		/// </summary>
	    [Description("DispenserWorkingModeFidelity")]
		F = 2,
	}
}
