using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
    /// <summary>
    /// Identifies the serie the machine belongs to
    /// </summary>
	public enum MachineSerie
	{
        /// <summary>
        /// Identifies the serie of boxed cold machines
        /// </summary>
         [Description("MachineSerieBasic")]
		Basic   = 0,
        /// <summary>
        /// Identifies the serie of open cold machines
        /// </summary>
        [Description("MachineSerieClassic")]
         Classic = 1,
        /// <summary>
        /// Identifies the serie of statuary monocolumn cold machines
        /// </summary>
         [Description("MachineSerieElite")]
         Elite   = 2,
        /// <summary>
        /// Identifies the serie of open normal machines
        /// </summary>
         [Description("MachineSerieFlute")]
         Flute = 4
    }
}
