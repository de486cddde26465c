namespace PelraLin.Kernel.BE
{
	/// <summary>
	/// Level for events reported by the system
	/// </summary>
	public enum ZenderixLogLevel
	{
		/// <summary>
		/// Normal event
		/// </summary>
		Happening,
		/// <summary>	
		/// Warning event
		/// </summary>
		Warning,
		/// <summary>
		/// Critical error
		/// </summary>
		Error
	}
}
