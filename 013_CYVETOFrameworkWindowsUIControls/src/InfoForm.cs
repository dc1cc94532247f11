using System.Drawing;
using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI
{
	/// <summary>
	/// Shows a long message, such as an error and its stack trace, in a box that can be scrolled
	/// and copied, with the title as the caption.
	/// </summary>
	public class InfoForm : BaseForm
	{
		private TextBox m_messageTextBox;

		public InfoForm()
		{
			Button okButton = new Button();
			okButton.Text = "OK";
			okButton.DialogResult = DialogResult.OK;
			okButton.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			okButton.Location = new Point(377, 238);
			m_messageTextBox = new TextBox();
			m_messageTextBox.Multiline = true;
			m_messageTextBox.ReadOnly = true;
			m_messageTextBox.ScrollBars = ScrollBars.Vertical;
			m_messageTextBox.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			m_messageTextBox.Bounds = new Rectangle(12, 12, 440, 214);
			ClientSize = new Size(464, 273);
			Controls.Add(m_messageTextBox);
			Controls.Add(okButton);
			AcceptButton = okButton;
			CancelButton = okButton;
			MinimizeBox = false;
			MaximizeBox = false;
			ShowInTaskbar = false;
			StartPosition = FormStartPosition.CenterParent;
		}

		public string Title
		{
			get { return Text; }
			set { Text = value; }
		}

		public string Message
		{
			get { return m_messageTextBox.Text; }
			set { m_messageTextBox.Text = value; }
		}
	}
}
