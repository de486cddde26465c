namespace PelraLin.Kernel.BE
{
	/// <summary>
	/// Describes the requested operation of module read/write
	/// </summary>
	public enum SendModuleRequestAction
	{
		/// <summary>
		/// No values are given, so Read is 0 and Write is 1.
		/// </summary>
		Read,
		Write
	}
}
