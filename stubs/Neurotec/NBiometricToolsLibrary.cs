// Stand-in for the native side of the fingerprint SDK, which is not to be had. Its objects are plain
// .NET objects reached through handles (GCHandles); the entry points that 001_Tools imports from
// "NBiometricTools" reach the functions below through the small C library in native/, which this
// class fills on first use.
using System;
using System.IO;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using Neurotec.Biometrics;
using Neurotec.Images;

namespace Neurotec.Interop
{
	internal static class NativeObjects
	{
		/// <summary>
		/// A new reference to value; each one is released on its own.
		/// </summary>
		public static IntPtr NewHandle(object value)
		{
			return GCHandle.ToIntPtr(GCHandle.Alloc(value));
		}

		public static T Get<T>(IntPtr handle) where T : class
		{
			if (handle == IntPtr.Zero)
				throw new ArgumentNullException("handle");
			T value = GCHandle.FromIntPtr(handle).Target as T;
			if (value == null)
				throw new ArgumentException(string.Format("The handle is not a {0}.", typeof(T).Name), "handle");
			return value;
		}

		public static T Get<T>(HNObject handle) where T : class
		{
			return Get<T>(handle.DangerousGetHandle());
		}

		public static void Release(IntPtr handle)
		{
			GCHandle.FromIntPtr(handle).Free();
		}
	}

	internal abstract class NativeObject
	{
		public abstract NativeType Type { get; }
	}

	internal sealed class NativeType : NativeObject
	{
		public static readonly NativeType NType = new NativeType("NType");
		public static readonly NativeType NModule = new NativeType("NModule");
		public static readonly NativeType NGrayscaleImage = new NativeType("NGrayscaleImage");
		public static readonly NativeType Nfiq = new NativeType("Nfiq");
		public static readonly NativeType NFClassifier = new NativeType("NFClassifier");

		public readonly string Name;

		private NativeType(string name)
		{
			Name = name;
		}

		public override NativeType Type
		{
			get { return NType; }
		}

		public int HandleOf(out HNObject handle)
		{
			handle = new HNObject(NativeObjects.NewHandle(this));
			return NResult.Ok;
		}
	}

	internal sealed class NativeModule : NativeObject
	{
		public static readonly NativeModule BiometricTools = new NativeModule();

		public override NativeType Type
		{
			get { return NativeType.NModule; }
		}
	}

	internal sealed class NativeImage : NativeObject
	{
		public readonly int Width;
		public readonly int Height;
		public readonly byte[] Pixels;

		public NativeImage(int width, int height, byte[] pixels)
		{
			if (width <= 0 || height <= 0 || pixels == null || pixels.Length != width * height)
				throw new ArgumentException("The image size does not fit its pixels.");
			Width = width;
			Height = height;
			Pixels = pixels;
		}

		public override NativeType Type
		{
			get { return NativeType.NGrayscaleImage; }
		}
	}

	internal sealed class NativeClassifier : NativeObject
	{
		public override NativeType Type
		{
			get { return NativeType.NFClassifier; }
		}
	}

	/// <summary>
	/// The functions behind the entry points of the native NBiometricTools library.
	/// </summary>
	internal static class NBiometricToolsLibrary
	{
		public const string DllName = "NBiometricTools";

		[UnmanagedFunctionPointer(CallingConvention.Cdecl)]
		private delegate int HandleOut(out IntPtr handle);

		[UnmanagedFunctionPointer(CallingConvention.Cdecl)]
		private delegate int InfoOut(IntPtr info);

		[UnmanagedFunctionPointer(CallingConvention.Cdecl)]
		private delegate int QualityOut(IntPtr image, out int quality);

		[UnmanagedFunctionPointer(CallingConvention.Cdecl)]
		private delegate int ClassifyOut(IntPtr classifier, IntPtr image, out int patternClass, out double confidence);

		// In the order of the C library's entry table; kept here so that they are never collected.
		private static readonly Delegate[] entries =
		{
			new HandleOut(ModuleOf),
			new InfoOut(GetInfo),
			new HandleOut(NfiqTypeOf),
			new QualityOut(NfiqCompute),
			new HandleOut(NFClassifierTypeOf),
			new HandleOut(NfcCreate),
			new ClassifyOut(NfcClassify),
		};

		private static readonly object sync = new object();
		private static bool registered;

		[DllImport(DllName)]
		private static extern int NBiometricToolsStandInRegister(int index, IntPtr function);

		[DllImport("libdl.so.2")]
		private static extern IntPtr dlopen(string fileName, int flags);

		private const int RTLD_NOW = 2, RTLD_GLOBAL = 0x100;

		/// <summary>
		/// Hands the functions to the C library once. Without the library nothing is registered, and
		/// the imports of 001_Tools fail as they would without the SDK.
		/// </summary>
		public static void Register()
		{
			lock (sync)
			{
				if (registered)
					return;
				registered = true;
				try
				{
					// A shadow copy of the assemblies (as test runners make) has no library beside
					// it: load it from where the assembly came from, so that the imports find it by
					// its name.
					string library = Path.Combine(Path.GetDirectoryName(new Uri(typeof(NBiometricToolsLibrary).Assembly.CodeBase).LocalPath), "lib" + DllName + ".so");
					if (Environment.OSVersion.Platform == PlatformID.Unix && File.Exists(library))
						dlopen(library, RTLD_NOW | RTLD_GLOBAL);
					RegisterEntries();
				}
				catch (DllNotFoundException) { }
				catch (EntryPointNotFoundException) { }
			}
		}

		// Apart from Register: Mono binds an import when it compiles the method that calls it, which
		// must come after the library is loaded.
		[MethodImpl(MethodImplOptions.NoInlining)]
		private static void RegisterEntries()
		{
			for (int i = 0; i < entries.Length; i++)
				NResult.Check(NBiometricToolsStandInRegister(i, Marshal.GetFunctionPointerForDelegate(entries[i])));
		}

		private static int Run(Func<int> call)
		{
			try
			{
				return call();
			}
			catch (ArgumentException)
			{
				return NResult.InvalidArgument;
			}
			catch (Exception)
			{
				return NResult.Failed;
			}
		}

		private static int ModuleOf(out IntPtr handle)
		{
			handle = NativeObjects.NewHandle(NativeModule.BiometricTools);
			return NResult.Ok;
		}

		private static int NfiqTypeOf(out IntPtr handle)
		{
			handle = NativeObjects.NewHandle(NativeType.Nfiq);
			return NResult.Ok;
		}

		private static int NFClassifierTypeOf(out IntPtr handle)
		{
			handle = NativeObjects.NewHandle(NativeType.NFClassifier);
			return NResult.Ok;
		}

		private static int GetInfo(IntPtr info)
		{
			return Run(() =>
			{
				if (info == IntPtr.Zero)
					throw new ArgumentNullException("info");
				Version version = typeof(NBiometricToolsLibrary).Assembly.GetName().Version;
				NLibraryInfoData data = new NLibraryInfoData
				{
					Title = "NBiometricTools (stand-in)",
					Product = "Fingerprint tools stand-in",
					Company = "",
					Copyright = "",
					VersionMajor = version.Major,
					VersionMinor = version.Minor,
					VersionBuild = version.Build,
					VersionRevision = version.Revision
				};
				Marshal.StructureToPtr(data, info, false);
				return NResult.Ok;
			});
		}

		private static int NfiqCompute(IntPtr image, out int quality)
		{
			int result = 0;
			int code = Run(() =>
			{
				result = RidgeField.Of(NativeObjects.Get<NativeImage>(image)).Quality;
				return NResult.Ok;
			});
			quality = result;
			return code;
		}

		private static int NfcCreate(out IntPtr classifier)
		{
			classifier = NativeObjects.NewHandle(new NativeClassifier());
			return NResult.Ok;
		}

		private static int NfcClassify(IntPtr classifier, IntPtr image, out int patternClass, out double confidence)
		{
			NFPatternClass found = NFPatternClass.Unknown;
			double value = 0;
			int code = Run(() =>
			{
				NativeObjects.Get<NativeClassifier>(classifier);
				found = RidgeField.Of(NativeObjects.Get<NativeImage>(image)).Classify(out value);
				return NResult.Ok;
			});
			patternClass = (int)found;
			confidence = value;
			return code;
		}
	}
}
