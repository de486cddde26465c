using System;
using System.Runtime.InteropServices;


namespace EldeRa
{
	/// <summary>
	/// Class that represents event arguments for a removed smart card.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("B2764FCD-1F54-4978-9E7D-CF31D094B938")]
	public class SmartCardRemovedEventArgs : EventArgs, ISmartCardRemovedEventArgs
	{
		/// <summary>
		/// Carries no data; listeners only learn that a card was removed, not which card.
		/// </summary>
		public SmartCardRemovedEventArgs()
		{
		}
	}
}
