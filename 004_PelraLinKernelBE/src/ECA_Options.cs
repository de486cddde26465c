/*
 * Bit flags that combine with bitwise OR; None, which is 0, means no option is set.
 */
using System;

namespace PelraLin.Kernel.BE
{
	[Flags]
	public enum ECA_Options
	{
		None = 0x00,
		CountDown = 0x01
	}
}
