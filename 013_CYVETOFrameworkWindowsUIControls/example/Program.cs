/*
 * Builds a demo window with a required name box, a required kind list and a free-text server combo
 * box, each in a labelled row, plus a StatusControl and a Check button. Clicking Check runs Verify
 * on both required fields and reports the outcome in the status box, echoing the three entries
 * when both pass.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI.Controls.Example
{
	/// <summary>
	/// Shows the validating text and combo boxes and the editable combo box; Check verifies the two
	/// required entries and shows the result in a StatusControl.
	/// </summary>
	public class ExampleForm : BaseForm
	{
		private ValidateTextBox nameTextBox = new ValidateTextBox();
		private ValidateComboBox kindComboBox = new ValidateComboBox();
		private CYVETOComboBox serverComboBox = new CYVETOComboBox();
		private StatusControl status = new StatusControl();

		public ExampleForm()
		{
			Text = "CYVETO controls";
			ClientSize = new Size(360, 200);
			nameTextBox.MustEntry = true;
			nameTextBox.ValidateFailedMessage = "Enter a name.";
			kindComboBox.MustEntry = true;
			kindComboBox.Items.AddRange(new object[] { "Table", "View", "Procedure" });
			serverComboBox.Items.AddRange(new object[] { "(local)", "127.0.0.1" });
			serverComboBox.Text = "type or pick a server";
			// Row tops are 12, 44 and 76, which puts rows 32 px apart; the status box at 110 sits
			// below the last 21 px control, which ends at 97.
			AddRow("Name (required):", nameTextBox, 12);
			AddRow("Kind (required):", kindComboBox, 44);
			AddRow("Server:", serverComboBox, 76);
			status.Bounds = new Rectangle(12, 110, 336, 40);
			status.SetStatus(StatusControlStates.Normal, "Fill in the fields and press Check.");
			Controls.Add(status);
			Button check = new Button();
			check.Text = "&Check";
			check.Location = new Point(273, 164);
			check.Click += new EventHandler(check_Click);
			Controls.Add(check);
		}

		/// <summary>
		/// The label goes at x 12 and is 110 px wide, and the control starts at x 128. The label is
		/// moved 3 px down so its text lines up with the text of the 21 px control.
		/// </summary>
		private void AddRow(string caption, Control control, int top)
		{
			Label label = new Label();
			label.Text = caption;
			label.Bounds = new Rectangle(12, top + 3, 110, 20);
			control.Bounds = new Rectangle(128, top, 200, 21);
			Controls.Add(label);
			Controls.Add(control);
		}

		private void check_Click(object sender, EventArgs e)
		{
			// The non-short-circuit & makes both Verify calls run even when the first one returns
			// false.
			bool valid = nameTextBox.Verify() & kindComboBox.Verify();
			status.SetStatus(valid ? StatusControlStates.Pass : StatusControlStates.Error,
				valid ? "Valid: " + nameTextBox.Text + ", " + kindComboBox.Text + " on " + serverComboBox.Text : "The marked fields need a value.");
		}

		/// <summary>
		/// WinForms needs a single-threaded apartment for its message loop, which Application.Run
		/// starts on this form.
		/// </summary>
		[STAThread]
		public static void Main()
		{
			Application.Run(new ExampleForm());
		}
	}
}
