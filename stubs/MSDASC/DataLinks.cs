// Plain stand-in for the OLE DB data-link dialog (MSDASC.DataLinks): a small dialog in which the user
// edits the connection string of an ADODB connection (PromptEdit) or types a new one (PromptNew).
using System.Drawing;
using System.Windows.Forms;

namespace MSDASC
{
	public class DataLinks
	{
		public int hWnd { get; set; }

		// A new connection with the string the user typed, or null when the dialog is cancelled.
		public object PromptNew()
		{
			string connectionString = Prompt(string.Empty);
			if (connectionString == null) return null;
			ADODB.Connection connection = new ADODB.ConnectionClass();
			connection.ConnectionString = connectionString;
			return connection;
		}

		// Edits the connection's string in place; false when the dialog is cancelled.
		public bool PromptEdit(ref object connection)
		{
			ADODB.Connection adoConnection = (ADODB.Connection)connection;
			string connectionString = Prompt(adoConnection.ConnectionString);
			if (connectionString == null) return false;
			adoConnection.ConnectionString = connectionString;
			return true;
		}

		private string Prompt(string connectionString)
		{
			using (Form form = new Form())
			{
				TextBox text = new TextBox();
				Button ok = new Button(), cancel = new Button();
				form.Text = "Data Link Properties";
				form.FormBorderStyle = FormBorderStyle.FixedDialog;
				form.StartPosition = FormStartPosition.CenterParent;
				form.MinimizeBox = form.MaximizeBox = false;
				form.ClientSize = new Size(480, 130);
				text.Multiline = true;
				text.Text = connectionString;
				text.SetBounds(10, 10, 460, 75);
				ok.Text = "OK";
				ok.DialogResult = DialogResult.OK;
				ok.SetBounds(310, 95, 75, 25);
				cancel.Text = "Cancel";
				cancel.DialogResult = DialogResult.Cancel;
				cancel.SetBounds(395, 95, 75, 25);
				form.Controls.AddRange(new Control[] { text, ok, cancel });
				form.AcceptButton = ok;
				form.CancelButton = cancel;
				Control owner = Control.FromHandle(new System.IntPtr(hWnd));
				return form.ShowDialog(owner) == DialogResult.OK ? text.Text : null;
			}
		}
	}

	public class DataLinksClass : DataLinks
	{
	}
}
