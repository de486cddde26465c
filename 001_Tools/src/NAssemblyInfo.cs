using System;
using System.Reflection;
using System.Runtime.InteropServices;

[assembly : AssemblyTitle(NAssemblyInfo.TitleBase)]
[assembly : AssemblyProduct(NComponentInfo.Name)]
[assembly : AssemblyCompany(NComponentInfo.Company)]
[assembly : AssemblyVersion("4.1.0.0")]

[assembly : ComVisible(false)]

internal static class NAssemblyInfo
{
	public const string TitleBase = "Briradex Biometric Tools";
	public const string Variant = null;
	public const string VersionBuildRevision = "0.0";
	public const string CopyrightYears = "2007-2012";
}

internal static class NComponentInfo
{
	public const string Company = "Briradex";
	public const string Name = "Briradex Biometric Tools";
	public const string Version = "4.1";
}

internal static class NVersionInfo
{
	public const string Company = NComponentInfo.Company;
	public const string DotNetVersion = NComponentInfo.Version + ".NET";
}
