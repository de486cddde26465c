/*
 * Plant actions carried as single-byte values rather than counted from zero, so the default 0
 * matches no member.
 */
using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
    public enum PlantManagmentActions
    {
        [Description("PlantManagementActionDown")]
        Down = 0x44,
        [Description("PlantManagementActionUp")]
        Up = 0x55,
        [Description("PlantManagementActionReset")]
        Reset = 0x52,
        [Description("PlantManagementActionMaintenance")]
        Maintenance = 0x4d
    }
}
