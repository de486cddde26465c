/*
 * Each unit's value is its length in seconds, so a count times the value gives seconds: 5 Minutes
 * is 300.
 */
using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
    public enum OccursEveryUnits
    {
        [Description("Seconds")]
        Seconds = 1,
        [Description("Minutes")]
        Minutes = 60,
        [Description ("Hours")]
        Hours = 3600
    }
}
