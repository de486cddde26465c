/*
 * Tests check how DispenserHelper derives a dispenser's protocol machine type, serie and machine
 * type from its product code, and how TemperatureHelper converts temperatures both ways. Each
 * dispenser test builds a row that has only ProductCode set.
 */
using System.Collections.Generic;
using PelraLin.Kernel.BE;
using Xunit;

namespace CSharp.Tests
{
	/// <summary>
	/// 004_PelraLinKernelBE's helpers: a dispenser's machine type and series from its product code,
	/// and the temperature conversions.
	/// </summary>
	public class KernelTests
	{
		/// <summary>
		/// The row comes from a fresh DispensersDS and is never added to its table, so the helpers
		/// can read only ProductCode.
		/// </summary>
		private static DispensersDS.DispensersRow Dispenser(string productCode)
		{
			DispensersDS ds = new DispensersDS();
			DispensersDS.DispensersRow row = ds.Dispensers.NewDispensersRow();
			row.ProductCode = productCode;
			return row;
		}

		[Fact]
		public void DispenserHelper_MachineTypeAndSerieFromProductCode()
		{
			DispensersDS.DispensersRow row = Dispenser("B4HG");
			Assert.Equal(ProtocolMachineTypes.NorthPole, DispenserHelper.WhatIsProtocolMachineType(row));
			Assert.Equal(MachineSerie.Elite, DispenserHelper.WhatIsTheSerie(row));
			Assert.Equal(MachineTypes.NorthPole, DispenserHelper.ExtractTypeOfMachine(row.ProductCode, 1));

			// The same code "2010" gives different types for 6 and 7, so the second argument
			// changes the result.
			Assert.Equal(MachineTypes.ZenderixRound8A, DispenserHelper.ExtractTypeOfMachine("2010", 6));
			Assert.Equal(MachineTypes.ZenderixRound8B, DispenserHelper.ExtractTypeOfMachine("2010", 7));
		}

		[Fact]
		public void DispenserHelper_SeriesSevenAndEightAreEliteAndFlute()
		{
			// "147" and "148" differ only in their last digit, which alone separates Elite from
			// Flute.
			Assert.Equal(MachineSerie.Elite, DispenserHelper.GetMachineSerie("147"));
			Assert.Equal(MachineSerie.Flute, DispenserHelper.GetMachineSerie("148"));
			Assert.Equal(MachineTypes.Flute, DispenserHelper.ExtractTypeOfMachine("148G", 1));
			// A freezer ("F") or plain ("B" counts as "0") Zenderix Line of four taps.
			Assert.Equal(MachineTypes.ZenderixLine4Freezer, DispenserHelper.ExtractTypeOfMachine("141F", 1));
			Assert.Equal(MachineTypes.ZenderixLine4, DispenserHelper.ExtractTypeOfMachine("141B", 1));
		}

		[Fact]
		public void TemperatureHelper_ConvertsBothWays()
		{
			// 98 °F is 36.67 °C, which comes back as 37, and -40 is the same in both scales.
			Assert.Equal(68, TemperatureHelper.Celsius2Fahrenheit(20));
			Assert.Equal(-40, TemperatureHelper.Celsius2Fahrenheit(-40));
			Assert.Equal(37, TemperatureHelper.Fahrenheit2Celsius(98));
			Assert.Equal(-40, TemperatureHelper.Fahrenheit2Celsius(-40));
			// Values past the supported range, such as 61 °C and 141 °F, throw
			// KeyNotFoundException.
			Assert.Throws<KeyNotFoundException>(() => TemperatureHelper.Celsius2Fahrenheit(61));
			Assert.Throws<KeyNotFoundException>(() => TemperatureHelper.Fahrenheit2Celsius(141));
		}
	}
}
