/*
 * Who wrote a ticket message: FromAssistance is 0 and FromUser is 1.
 */
namespace PelraLin.Kernel.BE
{
	public enum TicketDialogDirection
	{
		FromAssistance,
		FromUser
	}
}
