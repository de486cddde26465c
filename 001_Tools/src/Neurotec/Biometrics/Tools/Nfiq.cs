/*
 * Computes a quality grade for a grayscale image by passing its handle to a native function,
 * checking the result code with NResult.Check, and returning the grade that function wrote.
 */
using System;
using System.Runtime.InteropServices;
using Neurotec.Images;
using Neurotec.Interop;

namespace Neurotec.Biometrics.Tools
{
	#region Enums

	/// <summary>
	/// Lower numbers mean better quality: Excellent is 1 and Poor is 5.
	/// </summary>
	[Serializable]
	public enum NfiqQuality
	{
		Poor            = 5,
		Fair            = 4,
		Good            = 3,
		VeryGood        = 2,
		Excellent       = 1
	}

	#endregion

	public static class Nfiq
	{
		public static NType NativeType
		{
			get { return NObject.GetObject<NType>(NfiqTypeOf, true); }
		}

		public static NfiqQuality Compute(NGrayscaleImage image)
		{
			// A null image is rejected before the native call.
			if (image == null)
				throw new ArgumentNullException("image");
			NfiqQuality quality;
			NResult.Check(NfiqCompute(image.SafeHandle, out quality));
			return quality;
		}

		#region Private methods

		[DllImport(NBiometricTools.DllName)]
		private static extern int NfiqTypeOf(out HNObject hValue);

		[DllImport(NBiometricTools.DllName)]
		private static extern int NfiqCompute(HNObject hImage, out NfiqQuality quality);

		#endregion
	}
}
