/*
 * One sync state, IMPORTED, valued 0, which is also the default.
 */
namespace PelraLin.Kernel.BE
{
	public enum SyncState
	{
		IMPORTED=0,
	
	}
}
