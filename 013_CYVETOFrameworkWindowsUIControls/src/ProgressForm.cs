using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI
{
	/// <summary>
	/// A small window that shows a message and how far a piece of work has come, for work that the
	/// caller runs itself; Cancel closes it.
	/// </summary>
	public class ProgressForm : BaseForm
	{
		private Label m_messageLabel;
		private ProgressBar m_progressBar;
		private Button m_cancelButton;

		public ProgressForm(string title)
		{
			m_messageLabel = new Label();
			m_messageLabel.Bounds = new Rectangle(12, 12, 352, 40);
			m_progressBar = new ProgressBar();
			m_progressBar.Bounds = new Rectangle(12, 58, 352, 23);
			m_cancelButton = new Button();
			m_cancelButton.Text = "Cancel";
			m_cancelButton.Location = new Point(289, 91);
			m_cancelButton.Click += new EventHandler(cancelButton_Click);
			ClientSize = new Size(376, 126);
			Controls.Add(m_messageLabel);
			Controls.Add(m_progressBar);
			Controls.Add(m_cancelButton);
			CancelButton = m_cancelButton;
			FormBorderStyle = FormBorderStyle.FixedDialog;
			MinimizeBox = false;
			MaximizeBox = false;
			Text = title;
		}

		public string Message
		{
			get { return m_messageLabel.Text; }
			set
			{
				m_messageLabel.Text = value;
				m_messageLabel.Update();
			}
		}

		/// <summary>
		/// The percentage done, from 0 to 100.
		/// </summary>
		public int ProgressValue
		{
			get { return m_progressBar.Value; }
			set
			{
				m_progressBar.Value = value;
				m_progressBar.Update();
			}
		}

		public bool CancelEnabled
		{
			get { return m_cancelButton.Enabled; }
			set { m_cancelButton.Enabled = value; }
		}

		/// <summary>
		/// When the work fails: show the error and wait for the user (true), and throw it to the caller
		/// of ShowDialog (ThrowExceptions).
		/// </summary>
		public bool ShowExceptionsAndPause { get; set; }
		public bool ThrowExceptions { get; set; }
		/// <summary>
		/// Closes the form when the work ends without an error.
		/// </summary>
		public bool AutoClose { get; set; }

		private Exception m_error;

		/// <summary>
		/// Runs the worker while the form shows its progress reports (a percentage and a message).
		/// </summary>
		public DialogResult ShowDialog(BackgroundWorker worker, string title, string message)
		{
			Text = title;
			Message = message;
			worker.ProgressChanged += delegate(object sender, ProgressChangedEventArgs e)
			{
				ProgressValue = Math.Max(0, Math.Min(100, e.ProgressPercentage));
				if (e.UserState is string) Message = (string)e.UserState;
			};
			worker.RunWorkerCompleted += delegate(object sender, RunWorkerCompletedEventArgs e)
			{
				m_error = e.Error;
				if (m_error != null && ShowExceptionsAndPause)
					MessageBoxHelper.ShowError(this, m_error.Message);
				// Setting the result closes the dialog; without AutoClose the user closes it.
				if (m_error != null || AutoClose)
					DialogResult = m_error == null ? DialogResult.OK : DialogResult.Abort;
			};
			Shown += delegate { worker.RunWorkerAsync(); };
			DialogResult result = ShowDialog();
			if (m_error != null && ThrowExceptions) throw m_error;
			return result;
		}

		private void cancelButton_Click(object sender, EventArgs e)
		{
			Close();
		}
	}
}
