/*
 * Uses the same 0 to 2 scale as PressureAlarmLevels, with its own description resource keys.
 */
using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	public enum TemperatureAlarmLevels
	{
		[Description("TALResourceNormal")]
		Normal = 0,
		[Description("TALResourcePreAlarm")]
		Warning = 1,
		[Description("TALResourceAlarm")]
		Alert = 2
	}
}
