/*
 * Controller values are not contiguous: Environment is 0, and the rest run 4 to 6.
 */
using System;

namespace PelraLin.Kernel.BE
{
    public enum TemperatureControllers
    {
		Environment = 0,
        Ref = 4,
        Clim = 5,
        RefClim = 6
    }
}
