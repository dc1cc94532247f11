// Stands in for the FuelAdvance wizard controls (outside code that no registry serves): written from its callers.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace FuelAdvance.Components.Windows.Wizards
{
	/// <summary>
	/// Shows the active page above a row of Back, Next and Cancel buttons. The buttons raise the
	/// active page's events and move to the page its handlers name.
	/// </summary>
	public class WizardHostControl : UserControl
	{
		private readonly Panel buttonPanel = new Panel();
		private readonly Button backButton = new Button();
		private readonly Button nextButton = new Button();
		private readonly Button cancelButton = new Button();
		private WizardPage activePage;

		/// <summary>
		/// Raised when the active page lets a Cancel click through.
		/// </summary>
		public event EventHandler CancelClicked;

		public WizardHostControl()
		{
			Button[] buttons = new Button[] { backButton, nextButton, cancelButton };
			for (int i = 0; i < buttons.Length; i++)
			{
				buttons[i].Size = new Size(75, 23);
				buttons[i].Location = new Point(buttonPanel.Width - (3 - i) * 83, 8);
				buttons[i].Anchor = AnchorStyles.Top | AnchorStyles.Right;
				buttonPanel.Controls.Add(buttons[i]);
			}
			backButton.Text = "< &Back";
			nextButton.Text = "&Next >";
			cancelButton.Text = "Cancel";
			backButton.Click += new EventHandler(BackButton_Click);
			nextButton.Click += new EventHandler(NextButton_Click);
			cancelButton.Click += new EventHandler(CancelButton_Click);

			// A form that places the buttons elsewhere takes them out; the empty row is then hidden.
			buttonPanel.ControlRemoved += new ControlEventHandler(ButtonPanel_ControlRemoved);
			buttonPanel.Height = 40;
			buttonPanel.Dock = DockStyle.Bottom;
			Controls.Add(buttonPanel);
		}

		public Button BackButton
		{
			get { return backButton; }
		}

		public Button NextButton
		{
			get { return nextButton; }
		}

		public Button CancelButton
		{
			get { return cancelButton; }
		}

		/// <summary>
		/// The page shown. Setting it raises PageLeaving on the old page (which may cancel the
		/// move) and PageEntered on the new one, also when it sets the page already shown.
		/// </summary>
		public WizardPage ActivePage
		{
			get { return activePage; }
			set
			{
				if (activePage != null)
				{
					if (!activePage.Leave(this))
						return;
					if (activePage.Parent == this)
						Controls.Remove(activePage);
				}
				activePage = value;
				if (value == null)
					return;
				value.Dock = DockStyle.Fill;
				// The page knows its host before Controls.Add raises its Load.
				value.activeHost = this;
				Controls.Add(value);
				value.BringToFront();
				value.Visible = true;
				value.Enter(this);
			}
		}

		internal void RaiseCancelClicked()
		{
			if (CancelClicked != null)
				CancelClicked(this, EventArgs.Empty);
		}

		private void NextButton_Click(object sender, EventArgs e)
		{
			if (activePage == null)
				return;
			WizardButtonClickedEventArgs args = new WizardButtonClickedEventArgs();
			activePage.ClickNext(args);
			if (args.TargetPage != null)
				ActivePage = args.TargetPage;
		}

		private void BackButton_Click(object sender, EventArgs e)
		{
			if (activePage == null)
				return;
			WizardButtonClickedEventArgs args = new WizardButtonClickedEventArgs();
			activePage.ClickBack(args);
			if (args.TargetPage != null)
				ActivePage = args.TargetPage;
		}

		private void CancelButton_Click(object sender, EventArgs e)
		{
			if (activePage != null)
				activePage.ClickCancel();
		}

		private void ButtonPanel_ControlRemoved(object sender, ControlEventArgs e)
		{
			if (buttonPanel.Controls.Count == 0)
				buttonPanel.Visible = false;
		}
	}
}
