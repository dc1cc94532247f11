using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI
{
	/// <summary>
	/// A label, usually a small image, that shows a tip while the mouse rests on it.
	/// </summary>
	public class TipLabel : Label
	{
		private ToolTip m_toolTip = new ToolTip();
		private string m_tip = string.Empty;

		public string Tip
		{
			get { return m_tip; }
			set
			{
				m_tip = value;
				m_toolTip.SetToolTip(this, value);
			}
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				m_toolTip.Dispose();
			}
			base.Dispose(disposing);
		}
	}
}
