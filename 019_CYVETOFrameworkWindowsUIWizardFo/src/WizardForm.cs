using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using FuelAdvance.Components.Windows.Wizards;

namespace CYVETO.Framework.WindowsUI.WizardForms
{
	/// <summary>
	/// A window that shows wizard pages in its WizardHost, with menus, a footer holding the
	/// host's buttons, a version label and a small logo, and a status bar for the time taken.
	/// </summary>
	public class WizardForm : BaseForm
	{
		/// <summary>
		/// Standard shows the form's MainMenu; Customized shows menuStrip1 instead.
		/// </summary>
		public enum MenuStyle
		{
			Standard,
			Customized
		}

		private IContainer components;
		private MainMenu mainMenu;
		private PictureBox footerLogo;
		private WizardHostControl wizardHost;
		private int footerButtonsRightBlankSpace = 12;
		private MenuStyle formMenuStyle = MenuStyle.Standard;
		protected MenuItem fileMenuItem;
		protected MenuItem toolsMenuItem;
		protected MenuItem helpMenuItem;
		protected MenuStrip menuStrip1;
		protected Panel bottomPanel;
		protected StatusBar ctlStatusBar;
		protected VersionStatusControl versionStatusCtrl;
		protected MenuFunctionProvider menuFuncProvider;

		/// <summary>
		/// Raised when the active page lets a click of the host's Cancel button through.
		/// </summary>
		public event EventHandler CancelClicked;

		public WizardForm()
		{
			InitializeComponent();
			LayoutFooterButtons();
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
				components.Dispose();
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			components = new Container();
			fileMenuItem = new MenuItem("&File");
			toolsMenuItem = new MenuItem("&Tools");
			helpMenuItem = new MenuItem("&Help");
			mainMenu = new MainMenu(new MenuItem[] { fileMenuItem, toolsMenuItem, helpMenuItem });
			menuStrip1 = new MenuStrip();
			menuFuncProvider = new MenuFunctionProvider(components);
			wizardHost = new WizardHostControl();
			bottomPanel = new Panel();
			footerLogo = new PictureBox();
			versionStatusCtrl = new VersionStatusControl();
			ctlStatusBar = new StatusBar();
			bottomPanel.SuspendLayout();
			SuspendLayout();

			menuStrip1.Visible = false;
			wizardHost.Dock = DockStyle.Fill;

			footerLogo.Image = Properties.Resources.CYVETOLogo2;
			footerLogo.Location = new Point(12, 8);
			footerLogo.Size = new Size(80, 32);
			versionStatusCtrl.Location = new Point(100, 17);

			// The host's buttons move into the footer, right-aligned by LayoutFooterButtons.
			bottomPanel.Controls.Add(footerLogo);
			bottomPanel.Controls.Add(versionStatusCtrl);
			bottomPanel.Controls.Add(wizardHost.BackButton);
			bottomPanel.Controls.Add(wizardHost.NextButton);
			bottomPanel.Controls.Add(wizardHost.CancelButton);
			bottomPanel.Dock = DockStyle.Bottom;
			bottomPanel.Size = new Size(632, 48);
			wizardHost.CancelClicked += new EventHandler(WizardHost_CancelClicked);
			// Each layout of the footer places its buttons again, hidden ones too, so a button that
			// a page hid while the form was scaled comes back in its place when shown.
			bottomPanel.Layout += new LayoutEventHandler(BottomPanel_Layout);

			ctlStatusBar.Dock = DockStyle.Bottom;
			ctlStatusBar.Visible = false;

			ClientSize = new Size(632, 489);
			// Docking runs from the last control added, so the host fills what the others leave.
			Controls.Add(wizardHost);
			Controls.Add(bottomPanel);
			Controls.Add(ctlStatusBar);
			Controls.Add(menuStrip1);
			Menu = mainMenu;
			bottomPanel.ResumeLayout(false);
			ResumeLayout(false);
			PerformLayout();
		}

		public WizardHostControl WizardHost
		{
			get { return wizardHost; }
		}

		/// <summary>
		/// The width left blank to the right of the footer's Cancel button.
		/// </summary>
		[DefaultValue(12)]
		public int FooterButtonsRightBlankSpace
		{
			get { return footerButtonsRightBlankSpace; }
			set
			{
				footerButtonsRightBlankSpace = value;
				LayoutFooterButtons();
			}
		}

		[DefaultValue(MenuStyle.Standard)]
		public MenuStyle FormMenuStyle
		{
			get { return formMenuStyle; }
			set
			{
				formMenuStyle = value;
				bool customized = value == MenuStyle.Customized;
				Menu = customized ? null : mainMenu;
				menuStrip1.Visible = customized;
			}
		}

		public bool SmallFooterLogoVisible
		{
			get { return footerLogo.Visible; }
			set { footerLogo.Visible = value; }
		}

		public bool VersionPanelVisible
		{
			get { return versionStatusCtrl.Visible; }
			set { versionStatusCtrl.Visible = value; }
		}

		/// <summary>
		/// Shows the time the last step took in the status bar.
		/// </summary>
		public void SetTimeTakenCaption(TimeSpan timeTaken)
		{
			ctlStatusBar.Text = string.Format("Time taken: {0:0.00} seconds", timeTaken.TotalSeconds);
		}

		private void LayoutFooterButtons()
		{
			Button cancel = wizardHost.CancelButton;
			int x = bottomPanel.ClientSize.Width - footerButtonsRightBlankSpace - cancel.Width;
			cancel.Location = new Point(x, 13);
			x -= wizardHost.NextButton.Width + 8;
			wizardHost.NextButton.Location = new Point(x, 13);
			x -= wizardHost.BackButton.Width;
			wizardHost.BackButton.Location = new Point(x, 13);
			cancel.Anchor = wizardHost.NextButton.Anchor = wizardHost.BackButton.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
		}

		private void BottomPanel_Layout(object sender, LayoutEventArgs e)
		{
			LayoutFooterButtons();
		}

		private void WizardHost_CancelClicked(object sender, EventArgs e)
		{
			if (CancelClicked != null)
				CancelClicked(this, e);
		}
	}
}
