using System.Diagnostics;
using System.Reflection;
using System.Runtime.CompilerServices;

namespace CYVETO.Framework.Utilities
{
	/// <summary>
	/// Product name and version from an assembly's version resource. With no entry assembly (a
	/// test host), or none in its version resource, they are empty. GetExecutingAssemblyProductVersion
	/// gives null when the calling assembly has no product version.
	/// </summary>
	public class AssemblyHelper
	{
		public static string GetEntryAssemblyProductName()
		{
			Assembly entry = Assembly.GetEntryAssembly();
			return entry == null ? string.Empty : FileVersionInfo.GetVersionInfo(entry.Location).ProductName ?? string.Empty;
		}

		public static string GetEntryAssemblyProductVersion()
		{
			Assembly entry = Assembly.GetEntryAssembly();
			return entry == null ? string.Empty : FileVersionInfo.GetVersionInfo(entry.Location).ProductVersion ?? string.Empty;
		}

		/// <summary>
		/// The version of the assembly whose code calls this method.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public static string GetExecutingAssemblyProductVersion()
		{
			return FileVersionInfo.GetVersionInfo(Assembly.GetCallingAssembly().Location).ProductVersion;
		}
	}
}
