/*
 * Reads version strings of the entry assembly: the informational (product) version, the file
 * version, and the assembly version from its name.
 */
using System;
using System.Reflection;

namespace EvraRia.Util
{
	public class VersionUtilJN
	{
		public static string getApplicationProduktversion()
		{
			AssemblyInformationalVersionAttribute[] atts = (AssemblyInformationalVersionAttribute[]) System.Reflection.Assembly.GetEntryAssembly().GetCustomAttributes(typeof(AssemblyInformationalVersionAttribute),false);
			// Takes the first attribute; if the assembly has no such attribute, the array is empty
			// and indexing throws.
			return atts[0].InformationalVersion;
		}
		
		public static string getApplicationFileversion()
		{
			AssemblyFileVersionAttribute[] atts = (AssemblyFileVersionAttribute[]) System.Reflection.Assembly.GetEntryAssembly().GetCustomAttributes(typeof(AssemblyFileVersionAttribute),false);
			return atts[0].Version;
		}
		
		public static string getApplicationAssemblyversion()
		{
			Version ver = Assembly.GetEntryAssembly().GetName().Version;
			return ver.ToString();
		}
	}
}
