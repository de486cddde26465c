/*
 * Wraps a native classifier object that sorts a grayscale image into an NFPatternClass with a
 * confidence value. The public constructor asks the native library for a new handle, and the
 * private constructor passes that handle to the NObject base. Classify sends this handle and the
 * image's handle to the native call. Each native result code goes through NResult.Check.
 */
using System;
using System.Runtime.InteropServices;
using Neurotec.Images;
using Neurotec.Interop;

namespace Neurotec.Biometrics.Tools
{
	public sealed class NFClassifier : NObject
	{
		static NFClassifier()
		{
			// Registers the native type with a factory that wraps an existing handle through the
			// private constructor.
			NTypeMap.Add(NFClassifierTypeOf, typeof(NFClassifier), h => new NFClassifier(h), new Type[0]);
		}

		public static NType NativeType
		{
			get { return GetObject<NType>(NFClassifierTypeOf, true); }
		}

		private static HNObject Create()
		{
			HNObject hClassifier;
			NResult.Check(NfcCreate(out hClassifier));
			return hClassifier;
		}

		private NFClassifier(HNObject handle)
			: base(handle)
		{

		}

		public NFClassifier()
			: this(Create())
		{
		}

		public NFPatternClass Classify(NGrayscaleImage image, out double confidence)
		{
			// A null image is rejected before any native call is made.
			if (image == null)
				throw new ArgumentNullException("image");
			NFPatternClass patternClass;
			NResult.Check(NfcClassify(SafeHandle, image.SafeHandle, out patternClass, out confidence));
			return patternClass;
		}

		public NFPatternClass Classify(NGrayscaleImage image)
		{
			double confidence;
			// Discards the confidence returned by the two-argument overload.
			return Classify(image, out confidence);
		}

		#region Private methods

		[DllImport(NBiometricTools.DllName)]
		private static extern int NFClassifierTypeOf(out HNObject hValue);

		[DllImport(NBiometricTools.DllName)]
		private static extern int NfcCreate(out HNObject hClassifier);

		[DllImport(NBiometricTools.DllName)]
		private static extern int NfcClassify(HNObject hClassifier, HNObject hImage, 
			out NFPatternClass pPatternClass, out double pConfidence);

		#endregion
	}
}
