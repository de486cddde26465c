/*
 * The only member, Map, is 1, so the default 0 matches no member.
 */
namespace PelraLin.Kernel.BE
{
	public enum WineImageType
	{
		Map = 1
	}
}
