using System;
using System.Reflection;

namespace EasyRaster {
	/// <summary>
	/// Produktname und Version, gelesen aus den Attributen der Assembly.
	/// </summary>
	static class AssemblyInfo {

		private static readonly Assembly assembly = typeof(AssemblyInfo).Assembly;

		internal static string Product {
			get { return ((AssemblyProductAttribute)Attribute.GetCustomAttribute(assembly, typeof(AssemblyProductAttribute))).Product; }
		}

		internal static int VersionMajor {
			get { return assembly.GetName().Version.Major; }
		}

		internal static int VersionMinor {
			get { return assembly.GetName().Version.Minor; }
		}
	}
}
