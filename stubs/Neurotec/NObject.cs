// Stand-in for the fingerprint SDK's core object model (NObject, NModule, NType, NTypeMap,
// NLibraryInfo, NResult): the SDK is not to be had. Objects live on the "native" side of the
// stand-in (NativeObjects) and are reached through HNObject handles.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using Neurotec.Interop;

namespace Neurotec
{
	/// <summary>
	/// A native call that hands back a new handle (for example a TypeOf or ModuleOf entry point).
	/// </summary>
	public delegate int NObjectGetter(out HNObject handle);

	public abstract class NObject : IDisposable
	{
		private readonly HNObject handle;
		private bool ownsHandle = true;

		static NObject()
		{
			NBiometricToolsLibrary.Register();
		}

		protected NObject(HNObject handle)
		{
			if (handle == null || handle.IsInvalid)
				throw new ArgumentException("The handle is not valid.", "handle");
			this.handle = handle;
		}

		public HNObject SafeHandle
		{
			get
			{
				if (handle.IsClosed)
					throw new ObjectDisposedException(GetType().Name);
				return handle;
			}
		}

		/// <summary>
		/// Calls getter and wraps the handle it returns in the .NET type registered for the
		/// object's native type (NTypeMap); null when the call returns no object.
		/// </summary>
		public static T GetObject<T>(NObjectGetter getter, bool ownsHandle) where T : NObject
		{
			if (getter == null)
				throw new ArgumentNullException("getter");
			HNObject h;
			NResult.Check(getter(out h));
			if (h == null || h.IsInvalid)
				return null;
			T value = (T)NTypeMap.CreateObject(h);
			value.ownsHandle = ownsHandle;
			return value;
		}

		public void Dispose()
		{
			if (ownsHandle)
				handle.Dispose();
			else
				handle.SetHandleAsInvalid();
		}
	}

	public sealed class NModule : NObject
	{
		internal NModule(HNObject handle) : base(handle) { }
	}

	public sealed class NType : NObject
	{
		internal NType(HNObject handle) : base(handle) { }
	}

	/// <summary>
	/// Maps native types to the .NET types that wrap their handles.
	/// </summary>
	public static class NTypeMap
	{
		private sealed class Entry
		{
			public Type Type;
			public Func<HNObject, NObject> Create;
			public Type[] Interfaces;
		}

		private static readonly Dictionary<NativeType, Entry> entries = new Dictionary<NativeType, Entry>();

		static NTypeMap()
		{
			NBiometricToolsLibrary.Register();
			Add(NativeType.NType.HandleOf, typeof(NType), h => new NType(h), new Type[0]);
			Add(NativeType.NModule.HandleOf, typeof(NModule), h => new NModule(h), new Type[0]);
		}

		public static void Add(NObjectGetter typeOf, Type type, Func<HNObject, NObject> create, Type[] interfaces)
		{
			if (typeOf == null) throw new ArgumentNullException("typeOf");
			if (type == null) throw new ArgumentNullException("type");
			if (create == null) throw new ArgumentNullException("create");
			HNObject h;
			NResult.Check(typeOf(out h));
			using (h)
			{
				NativeType nativeType = NativeObjects.Get<NativeType>(h);
				lock (entries)
					entries[nativeType] = new Entry { Type = type, Create = create, Interfaces = interfaces ?? new Type[0] };
			}
		}

		internal static NObject CreateObject(HNObject handle)
		{
			NativeType nativeType = NativeObjects.Get<NativeObject>(handle).Type;
			Entry entry;
			lock (entries)
				entries.TryGetValue(nativeType, out entry);
			if (entry == null)
				throw new NotSupportedException(string.Format("No .NET type is registered for native type {0}.", nativeType.Name));
			return entry.Create(handle);
		}
	}

	/// <summary>
	/// What a native library tells about itself.
	/// </summary>
	public sealed class NLibraryInfo
	{
		public string Title { get; private set; }
		public string Product { get; private set; }
		public string Company { get; private set; }
		public string Copyright { get; private set; }
		public Version Version { get; private set; }

		/// <summary>
		/// Calls getInfo with a buffer of the native layout and reads it back.
		/// </summary>
		public static NLibraryInfo Retrieve(Func<IntPtr, int> getInfo)
		{
			if (getInfo == null)
				throw new ArgumentNullException("getInfo");
			NBiometricToolsLibrary.Register();
			IntPtr buffer = Marshal.AllocHGlobal(Marshal.SizeOf(typeof(NLibraryInfoData)));
			try
			{
				NResult.Check(getInfo(buffer));
				NLibraryInfoData data = (NLibraryInfoData)Marshal.PtrToStructure(buffer, typeof(NLibraryInfoData));
				return new NLibraryInfo
				{
					Title = data.Title,
					Product = data.Product,
					Company = data.Company,
					Copyright = data.Copyright,
					Version = new Version(data.VersionMajor, data.VersionMinor, data.VersionBuild, data.VersionRevision)
				};
			}
			finally
			{
				Marshal.FreeHGlobal(buffer);
			}
		}
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Unicode)]
	internal struct NLibraryInfoData
	{
		[MarshalAs(UnmanagedType.ByValTStr, SizeConst = 64)] public string Title;
		[MarshalAs(UnmanagedType.ByValTStr, SizeConst = 64)] public string Product;
		[MarshalAs(UnmanagedType.ByValTStr, SizeConst = 64)] public string Company;
		[MarshalAs(UnmanagedType.ByValTStr, SizeConst = 64)] public string Copyright;
		public int VersionMajor;
		public int VersionMinor;
		public int VersionBuild;
		public int VersionRevision;
	}

	/// <summary>
	/// Result codes of the native calls: zero or more is success, a negative code is an error.
	/// </summary>
	public static class NResult
	{
		public const int Ok = 0;
		public const int Failed = -1;
		public const int InvalidArgument = -2;
		public const int NotInitialized = -3;

		public static void Check(int result)
		{
			if (result >= 0)
				return;
			switch (result)
			{
				case InvalidArgument:
					throw new ArgumentException("A native call was given an invalid argument or handle.");
				case NotInitialized:
					throw new InvalidOperationException("The native library has not been initialized.");
				default:
					throw new ExternalException(string.Format("A native call failed ({0}).", result), result);
			}
		}
	}
}

namespace Neurotec.Interop
{
	/// <summary>
	/// Handle to an object on the native side; releasing it drops that reference.
	/// </summary>
	public sealed class HNObject : SafeHandle
	{
		public HNObject() : base(IntPtr.Zero, true) { }

		internal HNObject(IntPtr value) : this()
		{
			SetHandle(value);
		}

		public override bool IsInvalid
		{
			get { return handle == IntPtr.Zero; }
		}

		protected override bool ReleaseHandle()
		{
			NativeObjects.Release(handle);
			return true;
		}
	}
}
