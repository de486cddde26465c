namespace PelraLin.Kernel.BE
{
	/// <summary>
	/// Describes the kind of the dispenser
	/// </summary>
	public enum MachineTypes
	{
		/// <summary>
		/// The values are explicit and continuous from 0 to 26. Code may keep or compare them as
		/// raw numbers, so new types go at the end.
		/// </summary>
		Unknown = 0,
		ZenderixLine4 = 1,
		ZenderixLine8 = 2,
		ZenderixLine4Freezer = 3,
		ZenderixLine8Freezer = 4,
		ZenderixModule5 = 5,
		ZenderixModule5Freezer = 6,
		ZenderixModule8 = 7,
		ZenderixModule8Freezer = 8,
		ZenderixRound8A = 9,
		ZenderixRound8B = 10,
		ZenderixRound8AFreezer = 11,
		ZenderixRound8BFreezer = 12,
		ZenderixLine44Freezer = 13,
		ZenderixRoundHCA = 14,
		ZenderixRoundHCB = 15,
		ZenderixKiosk8A = 16,
		ZenderixKiosk8B = 17,
		ZenderixPoint5 = 18,
		ZenderixFive = 19,
		ZenderixMove4A = 20,
		ZenderixMove4B = 21,
		ZenderixMove4AFreezer = 22,
		ZenderixMove4BFreezer = 23,
		ZenderixMove8 = 24,
        /// <summary>
        /// Flute and NorthPole follow the Zenderix family in numbering.
        /// </summary>
        Flute = 25,
        NorthPole = 26
	}
}
