using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI.WizardForms
{
	/// <summary>
	/// The footer's version label: the running program's version.
	/// </summary>
	public class VersionStatusControl : Label
	{
		private string productDownloadID;

		public VersionStatusControl()
		{
			AutoSize = true;
			Text = "Version " + Application.ProductVersion;
		}

		/// <summary>
		/// The product's short code, as the exception block's ApplicationDownloadID.
		/// </summary>
		public string ProductDownloadID
		{
			get { return productDownloadID; }
			set { productDownloadID = value; }
		}
	}
}
