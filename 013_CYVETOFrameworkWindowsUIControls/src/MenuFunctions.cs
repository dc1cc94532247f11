namespace CYVETO.Framework.WindowsUI
{
	/// <summary>
	/// The standard function that a menu item performs; None leaves the item to its own handlers.
	/// </summary>
	public enum MenuFunctions
	{
		None
	}
}
