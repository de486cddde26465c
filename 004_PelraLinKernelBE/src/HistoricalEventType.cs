/*
 * Two kinds of historical event, and both carry the same description resource key.
 */
using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	public enum HistoricalEventType
	{
		[Description("HistoricalCleaningTitle")]
		Sanification = 1,
		[Description("HistoricalCleaningTitle")]
		Cleaning = 2
	}
}
