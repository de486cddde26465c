/*
 * Mail tasting run states valued 0 to 3 in declaration order; Initialized is 0, so a default value
 * reads as Initialized.
 */
using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	public enum MailTastingsStatus
	{
		[Description("Mail_Tastings_Status_Initialized")]
        Initialized = 0,
		[Description("Mail_Tastings_Status_Scheduled")]
        Scheduled = 1,
        [Description("Mail_Tastings_Status_Running")]
		Running = 2,
        [Description("Mail_Tastings_Status_Executed")]
        Executed = 3,
	}
}
