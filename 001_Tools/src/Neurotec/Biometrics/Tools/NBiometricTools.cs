/*
 * Exposes the native library that the other tool classes bind to through DllName, and gives access
 * to its module object and, through an obsolete method, its library information.
 */
using System;
using System.Runtime.InteropServices;
using Neurotec.Images;
using Neurotec.Interop;

namespace Neurotec.Biometrics.Tools
{
	public static class NBiometricTools
	{
		/// <summary>
		/// Every DllImport in NFClassifier and Nfiq names this constant, so changing it retargets
		/// all of them.
		/// </summary>
		public const string DllName = "NBiometricTools";

		[DllImport(DllName)]
		private static extern int NBiometricToolsModuleOf(out HNObject hValue);

		[DllImport(DllName, CharSet = CharSet.Auto)]
		private static extern int NBiometricToolsGetInfo(IntPtr pValue);

		public static NModule NativeModule
		{
			get { return NObject.GetObject<NModule>(NBiometricToolsModuleOf, true); }
		}

		[Obsolete("Use NBiometricTools.NativeModule instead.")]
		public static NLibraryInfo GetInfo()
		{
			return NLibraryInfo.Retrieve(NBiometricToolsGetInfo);
		}
	}
}
