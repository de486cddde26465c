/*
 * Pressure alarm levels rising from Normal at 0 to Alert at 2; Warning's resource key reads
 * PreAlarm.
 */
using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
    public enum PressureAlarmLevels
    {
        [Description("PressureAlarmLevels_Normal")]
        Normal = 0,
        [Description("PressureAlarmLevels_PreAlarm")]
        Warning = 1,
        [Description("PressureAlarmLevels_Alarm")]
        Alert = 2
    }
}
