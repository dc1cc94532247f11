/*
 * Run modes, parsed and saved by name in settings files and switches.
 */
namespace CYVETO.Framework.Data.SqlServer
{
	public enum UserModeEnum
	{
		AutomaticMode,
		SingleFileMode,
		ReconcileMode
	}
}
