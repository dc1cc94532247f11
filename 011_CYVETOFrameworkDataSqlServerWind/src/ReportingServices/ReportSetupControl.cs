/*
 * Shows three labelled text boxes for an RSConfig. Setting Configuration copies its three values
 * into the boxes, edits stay only in the boxes, and SaveData writes them back. Configuration must
 * therefore be set before SaveData is called, or SaveData throws NullReferenceException.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace CYVETO.Framework.ReportingServices.WindowsUI
{
	/// <summary>
	/// Edits the publication folder and the data source of an RSConfig.
	/// </summary>
	public class ReportSetupControl : UserControl
	{
		private TextBox m_txtPublication = new TextBox();
		private TextBox m_txtDataSourceName = new TextBox();
		private TextBox m_txtConnectionString = new TextBox();
		private RSConfig m_configuration;

		public ReportSetupControl()
		{
			AddField("Report &folder:", m_txtPublication, 12);
			AddField("&Data source:", m_txtDataSourceName, 40);
			// Rows sit 28 pixels apart, and each label is placed 3 pixels lower than its box so
			// that its text lines up with the box's text.
			AddField("&Connection string:", m_txtConnectionString, 68);
			Size = new Size(400, 100);
		}

		internal RSConfig Configuration
		{
			get { return m_configuration; }
			set
			{
				// A null value throws NullReferenceException on the next line, after the field has
				// already been replaced.
				m_configuration = value;
				m_txtPublication.Text = value.ReportPublication;
				m_txtDataSourceName.Text = value.DataSourceName;
				m_txtConnectionString.Text = value.DataSourceConnectionString;
			}
		}

		/// <summary>
		/// Copies the boxes back into the configuration.
		/// </summary>
		internal void SaveData()
		{
			m_configuration.ReportPublication = m_txtPublication.Text;
			m_configuration.DataSourceName = m_txtDataSourceName.Text;
			m_configuration.DataSourceConnectionString = m_txtConnectionString.Text;
		}

		private void AddField(string caption, TextBox box, int top)
		{
			Label label = new Label();
			label.Text = caption;
			label.Bounds = new Rectangle(8, top + 3, 112, 17);
			box.Bounds = new Rectangle(124, top, 268, 21);
			// The right anchor makes the box grow and shrink with the control's width when the
			// control is resized.
			box.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			Controls.Add(label);
			Controls.Add(box);
		}
	}
}
