using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
    /// <summary>
    /// Represents the different types of schedulation
    /// </summary>
    public enum SchedulationTypes
    {
        /// <summary>
        /// Schedulation will occur one time, then it will be permanently disabled
        /// </summary>
        [Description("OneTime")]
        OneTime = 0,
        /// <summary>
        /// Schedulation will occur once daily until user suspends it
        /// </summary>
        [Description("RecurringDailyOnce")]
        RecurringDailyOnce = 1,
        /// <summary>
        /// Schedulation will occur many times daily according to a given interval
        /// </summary>
        [Description("RecurringDailyMany")]
        RecurringDailyMany = 2
    }
}
