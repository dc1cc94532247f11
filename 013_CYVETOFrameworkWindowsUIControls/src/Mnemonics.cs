using System.Collections;
using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI
{
	/// <summary>
	/// Gives the buttons and labels of a control tree access keys that differ from each other and
	/// from the keys already taken.
	/// </summary>
	public sealed class Mnemonics
	{
		private Mnemonics()
		{
		}

		/// <summary>
		/// The keys of usedKeys are the lower-case characters already taken; the keys that the
		/// texts hold already, and those given here, are added to it.
		/// </summary>
		public static void Apply(Control control, Hashtable usedKeys)
		{
			CollectKeys(control, usedKeys);
			AssignKeys(control, usedKeys);
		}

		private static bool TakesMnemonic(Control control)
		{
			Label label = control as Label;
			ButtonBase button = control as ButtonBase;
			return control.Text.Length > 0 && (label != null ? label.UseMnemonic : button != null && button.UseMnemonic);
		}

		/// <summary>
		/// The index of the character after a single ampersand, or -1.
		/// </summary>
		private static int MnemonicIndex(string text)
		{
			for (int i = 0; i < text.Length - 1; i++)
			{
				if (text[i] != '&') continue;
				if (text[i + 1] != '&') return i + 1;
				i++;
			}
			return -1;
		}

		private static void CollectKeys(Control parent, Hashtable usedKeys)
		{
			foreach (Control control in parent.Controls)
			{
				int index = TakesMnemonic(control) ? MnemonicIndex(control.Text) : -1;
				if (index >= 0)
				{
					usedKeys[char.ToLower(control.Text[index])] = control;
				}
				CollectKeys(control, usedKeys);
			}
		}

		private static void AssignKeys(Control parent, Hashtable usedKeys)
		{
			foreach (Control control in parent.Controls)
			{
				if (TakesMnemonic(control) && MnemonicIndex(control.Text) < 0)
				{
					string text = control.Text;
					for (int i = 0; i < text.Length; i++)
					{
						char key = char.ToLower(text[i]);
						if (char.IsLetterOrDigit(key) && !usedKeys.ContainsKey(key))
						{
							usedKeys[key] = control;
							control.Text = text.Insert(i, "&");
							break;
						}
					}
				}
				AssignKeys(control, usedKeys);
			}
		}
	}
}
