using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI
{
	/// <summary>
	/// The base of the framework's and the program's forms.
	/// </summary>
	public class BaseForm : Form
	{
	}
}
