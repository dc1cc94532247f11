using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI
{
	/// <summary>
	/// The buttons of a DataEntryControl that its form's Enter and Esc keys can stand for.
	/// </summary>
	public enum DataEntryButtons
	{
		OK,
		Cancel
	}

	/// <summary>
	/// The OK, Cancel and Apply buttons at the foot of a data entry form, set in a row at
	/// RightMargin from the right edge. OK closes a dialog with OK and Cancel with Cancel after
	/// their Clicked events; Apply only raises its event.
	/// </summary>
	public class DataEntryControl : UserControl
	{
		private const int Gap = 6;
		private Button m_okButton;
		private Button m_cancelButton;
		private Button m_applyButton;
		private DataEntryButtons m_acceptButton = DataEntryButtons.OK;
		private DataEntryButtons m_formCancelButton = DataEntryButtons.Cancel;
		private int m_rightMargin = 8;
		private bool m_okVisible = true;
		private bool m_cancelVisible = true;
		private bool m_applyVisible = true;

		public event EventHandler OKClicked;
		public event EventHandler CancelClicked;
		public event EventHandler ApplyClicked;

		public DataEntryControl()
		{
			m_okButton = NewButton("OK");
			m_cancelButton = NewButton("Cancel");
			m_applyButton = NewButton("&Apply");
			Size = new Size(360, 40);
		}

		private Button NewButton(string text)
		{
			Button button = new Button();
			button.Size = new Size(75, 23);
			button.Text = text;
			button.Click += new EventHandler(button_Click);
			Controls.Add(button);
			return button;
		}

		public DataEntryButtons AcceptButton
		{
			get { return m_acceptButton; }
			set { m_acceptButton = value; }
		}

		public DataEntryButtons CancelButton
		{
			get { return m_formCancelButton; }
			set { m_formCancelButton = value; }
		}

		[DefaultValue(8)]
		public int RightMargin
		{
			get { return m_rightMargin; }
			set
			{
				m_rightMargin = value;
				PerformLayout();
			}
		}

		public bool OKButtonEnabled
		{
			get { return m_okButton.Enabled; }
			set { m_okButton.Enabled = value; }
		}

		public bool OKButtonVisible
		{
			get { return m_okVisible; }
			set
			{
				m_okVisible = value;
				m_okButton.Visible = value;
				PerformLayout();
			}
		}

		public string OKButtonText
		{
			get { return m_okButton.Text; }
			set { m_okButton.Text = value; }
		}

		public bool CancelButtonEnabled
		{
			get { return m_cancelButton.Enabled; }
			set { m_cancelButton.Enabled = value; }
		}

		public bool CancelButtonVisible
		{
			get { return m_cancelVisible; }
			set
			{
				m_cancelVisible = value;
				m_cancelButton.Visible = value;
				PerformLayout();
			}
		}

		public bool ApplyButtonEnabled
		{
			get { return m_applyButton.Enabled; }
			set { m_applyButton.Enabled = value; }
		}

		public bool ApplyButtonVisible
		{
			get { return m_applyVisible; }
			set
			{
				m_applyVisible = value;
				m_applyButton.Visible = value;
				PerformLayout();
			}
		}

		private Button ButtonOf(DataEntryButtons which)
		{
			return which == DataEntryButtons.OK ? m_okButton : m_cancelButton;
		}

		/// <summary>
		/// Hands the buttons to the form that holds the control, for its Enter and Esc keys.
		/// </summary>
		protected override void OnLoad(EventArgs e)
		{
			Form form = FindForm();
			if (form != null)
			{
				form.AcceptButton = ButtonOf(m_acceptButton);
				form.CancelButton = ButtonOf(m_formCancelButton);
				// The form's CancelButton takes DialogResult Cancel, which would close the form before CancelClicked.
				ButtonOf(m_formCancelButton).DialogResult = DialogResult.None;
			}
			base.OnLoad(e);
		}

		protected override void OnLayout(LayoutEventArgs e)
		{
			base.OnLayout(e);
			if (m_applyButton == null) return;
			int right = ClientSize.Width - m_rightMargin;
			right = Place(m_applyButton, m_applyVisible, right);
			right = Place(m_cancelButton, m_cancelVisible, right);
			Place(m_okButton, m_okVisible, right);
		}

		/// <summary>
		/// Sets a shown button with its right edge at right, and returns where the next one ends.
		/// </summary>
		private int Place(Button button, bool visible, int right)
		{
			if (!visible) return right;
			button.Location = new Point(right - button.Width, (ClientSize.Height - button.Height) / 2);
			return button.Left - Gap;
		}

		private void button_Click(object sender, EventArgs e)
		{
			EventHandler handler = sender == m_okButton ? OKClicked : sender == m_cancelButton ? CancelClicked : ApplyClicked;
			if (handler != null)
			{
				handler(this, e);
			}
			Form form = FindForm();
			if (form != null && sender != m_applyButton)
			{
				form.DialogResult = sender == m_okButton ? DialogResult.OK : DialogResult.Cancel;
			}
		}
	}
}
