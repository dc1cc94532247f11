/*
 * Wraps MessageBox.Show with overloads for warnings, information, errors and questions, each of
 * which fixes its own icon. Shorter overloads chain to longer ones and fill in
 * Application.ProductName as the caption and OK as the buttons.
 */
using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI
{
	/// <summary>
	/// Shows the framework's message boxes: one icon for each kind, and the product name as the
	/// caption when none is given.
	/// </summary>
	public sealed class MessageBoxHelper
	{
		/// <summary>
		/// The private constructor leaves the static methods as the only way to use the class.
		/// </summary>
		private MessageBoxHelper()
		{
		}

		public static DialogResult ShowWarning(IWin32Window owner, string text)
		{
			return ShowWarning(owner, text, Application.ProductName);
		}

		public static DialogResult ShowWarning(IWin32Window owner, string text, string caption)
		{
			return ShowWarning(owner, text, caption, MessageBoxButtons.OK);
		}

		public static DialogResult ShowWarning(IWin32Window owner, string text, string caption, MessageBoxButtons buttons)
		{
			return MessageBox.Show(owner, text, caption, buttons, MessageBoxIcon.Warning);
		}

		public static DialogResult ShowInformation(IWin32Window owner, string text)
		{
			return ShowInformation(owner, text, Application.ProductName);
		}

		public static DialogResult ShowInformation(IWin32Window owner, string text, string caption)
		{
			return MessageBox.Show(owner, text, caption, MessageBoxButtons.OK, MessageBoxIcon.Information);
		}

		public static DialogResult ShowError(IWin32Window owner, string text)
		{
			return ShowError(owner, text, MessageBoxButtons.OK);
		}

		/// <summary>
		/// Errors always take Application.ProductName as their caption, because no ShowError
		/// overload accepts a caption.
		/// </summary>
		public static DialogResult ShowError(IWin32Window owner, string text, MessageBoxButtons buttons)
		{
			return MessageBox.Show(owner, text, Application.ProductName, buttons, MessageBoxIcon.Error);
		}

		/// <summary>
		/// Both question overloads require the buttons, so there is no OK-only default for
		/// questions.
		/// </summary>
		public static DialogResult ShowQuestion(IWin32Window owner, string text, MessageBoxButtons buttons)
		{
			return ShowQuestion(owner, text, Application.ProductName, buttons);
		}

		public static DialogResult ShowQuestion(IWin32Window owner, string text, string caption, MessageBoxButtons buttons)
		{
			return MessageBox.Show(owner, text, caption, buttons, MessageBoxIcon.Question);
		}
	}
}
