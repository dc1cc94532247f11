// Stands in for the FuelAdvance wizard controls (outside code that no registry serves): written from its callers.
using System.Windows.Forms;

namespace FuelAdvance.Components.Windows.Wizards
{
	/// <summary>
	/// What a page wants of one host button. While the page is active its host's button follows it.
	/// </summary>
	public class WizardButtonState
	{
		private bool enabled = true;
		private bool visible = true;
		private string text;
		private Button button;

		internal WizardButtonState(string text)
		{
			this.text = text;
		}

		public bool Enabled
		{
			get { return enabled; }
			set { enabled = value; Apply(); }
		}

		public bool Visible
		{
			get { return visible; }
			set { visible = value; Apply(); }
		}

		public string Text
		{
			get { return text; }
			set { text = value; Apply(); }
		}

		internal void Bind(Button button)
		{
			this.button = button;
			Apply();
		}

		private void Apply()
		{
			if (button == null)
				return;
			button.Enabled = enabled;
			button.Visible = visible;
			button.Text = text;
		}
	}
}
