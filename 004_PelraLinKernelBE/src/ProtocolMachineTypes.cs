/*
 * Protocol family codes: the Zenderix families run 0x01 to 0x08, and the others are 0x42, 0x43 and
 * 0x45, with gaps between.
 */
namespace PelraLin.Kernel.BE
{
    /// <summary>
    /// Describes the protocol type of the dispenser
    /// </summary>
    public enum ProtocolMachineTypes
    {
        /// <summary>
        /// Zero marks an unknown protocol and is also the default value.
        /// </summary>
        Unknown = 0,
        ZenderixLine = 0x01,
        ZenderixRound = 0x02,
        ZenderixModule = 0x03,
        ZenderixMove = 0x04,
        ZenderixRoundHC = 0x05,
        ZenderixKiosk = 0x06,
        ZenderixFive = 0x07,
        ZenderixPoint = 0x08,
        NorthPole = 0x42,
        NorthPoleLight = 0x43,
        ZenderixMoveLight = 0x45
    }
}
