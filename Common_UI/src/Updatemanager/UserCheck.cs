using System.Security.Principal;

namespace Common_UI.Updatemanager
{
	/// <summary>
	/// Whether the current user may download and install an update: only with administrative rights.
	/// </summary>
	public static class UserCheck
	{
		public static bool isUpdateBerechtigt()
		{
			WindowsPrincipal principal = new WindowsPrincipal(WindowsIdentity.GetCurrent());
			return principal.IsInRole(WindowsBuiltInRole.Administrator);
		}
	}
}
