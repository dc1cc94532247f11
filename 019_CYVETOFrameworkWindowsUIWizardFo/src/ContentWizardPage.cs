/*
 * Paints a 100-pixel header band holding a title, a description, a logo and a header image, and
 * sets whether the host form can be resized while the page is shown. Text is drawn with GDI's
 * DrawText through NativeMethods: the Paint handler takes the device context, selects a font it
 * created, draws, then restores the old font before releasing the context. Overridable hooks run
 * on load, entry and Next/Back clicks, and their elapsed time is summed into timeTaken and
 * reported to the host WizardForm. Time measured during a Next or Back click is credited to the
 * target page, and leaving a page resets its total.
 */
#region usings
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing.Drawing2D;
using System.Runtime.InteropServices;
using CYVETO.Framework.WindowsUI.Controls;
using FuelAdvance.Components.Windows.Wizards;
#endregion
namespace CYVETO.Framework.WindowsUI.WizardForms
{
	/// <summary>
	/// A reusable wizard page with a painted header.
	/// </summary>
	public class ContentWizardPage : WizardPage
	{
		#region objects
		/// <summary>
		/// Backing fields for the header properties; each setter except Resizable repaints only
		/// when the value actually changes.
		/// </summary>
		private string title;
		private string description;
		private Image applicationLogo;
		private Image headerImage;
		private bool resizable;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;
		/// <summary>
		/// The width of description text.
		/// </summary>
		private int m_descriptionTextWidth = 324;
		/// <summary>
		/// Set after the first Load; it decides whether Load or a later PageEntered pushes the
		/// caption to the form.
		/// </summary>
		bool hasLoaded = false;
		/// <summary>
		/// Time accumulated in the hook methods since the page was last left; Load, Enter and
		/// another page's Next/Back handler add to it, and PageLeaving clears it.
		/// </summary>
		TimeSpan timeTaken = TimeSpan.Zero;
		#endregion
		public ContentWizardPage()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			// The timing handlers are attached only outside the designer.
			if (!base.DesignMode)
			{
				Load += new EventHandler(ContentWizardPage_Load);
				PageEntered += new EventHandler(ContentWizardPage_PageEntered);
				NextClicked += new FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventHandler(ContentWizardPage_NextClicked);
				BackClicked += new FuelAdvance.Components.Windows.Wizards.WizardButtonClickedEventHandler(ContentWizardPage_BackClicked);
				PageLeaving += new CancelEventHandler(ContentWizardPage_PageLeaving);
			}
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if (disposing)
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region design time properties
		/// <summary>
		/// The title displayed in the header of the page.
		/// </summary>
		[Category("Appearance")]
		[DefaultValue(null)]
		[Description("The title displayed in the header of the page.")]
		public string Title
		{
			get
			{
				return title;
			}
			set
			{
				if (title != value)
				{
					title = value;
					// Passing false repaints this control without invalidating its child controls.
					Invalidate(false);
				}
			}
		}

		[Category("Appearance")]
		[DefaultValue(null)]
		[Description("The description which describes the purpose of the page.")]
		public string Description
		{
			get
			{
				return description;
			}
			set
			{
				if (description != value)
				{
					description = value;
					Invalidate(false);
				}
			}
		}
		/// <summary>
		/// Gets or sets the application logo.
		/// </summary>
		/// <value>The application logo.</value>
		public Image ApplicationLogo
		{
			get
			{
				return applicationLogo;
			}
			set
			{
				if (applicationLogo != value)
				{
					applicationLogo = value;
					Invalidate(false);
				}
			}
		}
		/// <summary>
		/// The unique image representing the purpose of the page.
		/// </summary>
		[Category("Appearance")]
		[DefaultValue(null)]
		[Description("The unique image representing the purpose of the page.")]
		public Image HeaderImage
		{
			get
			{
				return headerImage;
			}
			set
			{
				if (headerImage != value)
				{
					headerImage = value;
					Invalidate(false);
				}
			}
		}

		[Category("Appearance")]
		[DefaultValue(false)]
		[Description("Indicates whether the host form should be resizable when this page is active.")]
		public bool Resizable
		{
			get
			{
				return this.resizable;
			}
			set
			{
				// No repaint here; the value takes effect the next time fixSizableForm runs, on a
				// visibility change or on load.
				this.resizable = value;
			}
		}
		/// <summary>
		/// The width of description text.
		/// </summary>
		[Category("Appearance")]
		[DefaultValue(324)]
		[Description("The width of description text.")]
		public int DescriptionTextWidth
		{
			get
			{
				return m_descriptionTextWidth;
			}
			set
			{
				if (m_descriptionTextWidth != value)
				{
					m_descriptionTextWidth = value;
					Invalidate(false);
				}
			}
		}
		#endregion
		/// <summary>
		/// Wires Resize and Paint unconditionally, so the header is painted in the designer as
		/// well.
		/// </summary>
		private void InitializeComponent()
		{
			this.BackColor = SystemColors.ControlLightLight;
			this.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.Name = "ContentWizardPage";
			this.Size = new System.Drawing.Size(632, 448);
			this.Resize += new EventHandler(ContentWizardPage_Resize);
			this.Paint += new PaintEventHandler(WizardPage_Paint);
		}

		#region event listeners
		void WizardPage_Paint(object sender, PaintEventArgs e)
		{
			// The header band is full width and 100 pixels tall; every other header element is
			// placed inside it.
			SolidBrush brush = new SolidBrush(Color.FromArgb(240, 241, 243));
			Rectangle rectHeader = new Rectangle(0, 0, Width, 100);
			e.Graphics.FillRectangle(brush, rectHeader);

			// While the HDC is held, GDI+ drawing on e.Graphics must wait, so the logo, image and
			// borders are drawn only after ReleaseHdc.
			IntPtr dc = e.Graphics.GetHdc();
			HandleRef hdc = new HandleRef(e.Graphics, dc);

			// Left aligned, wrapped at word boundaries, with tabs expanded.
			uint nFormat = NativeMethods.DT_LEFT 
						 | NativeMethods.DT_WORDBREAK
						 | NativeMethods.DT_EXPANDTABS;

			// Transparent background mode lets the text sit on the band colour instead of an
			// opaque box.
			NativeMethods.SetBkMode(
				hdc, 
				NativeMethods.TRANSPARENT);

			// Draw header title
			if (title != null)
			{
				// Title box spans x 100 to 460 and y 24 to 72.
				NativeMethods.RECT rectTitle = new NativeMethods.RECT(
					100, 
					24, 
					100 + 360, 
					24+48);

				Font font = new Font("Tahoma", 13.25f);
				// ToHfont makes a GDI font handle that is selected into the DC, used, then
				// deselected and deleted.
				HandleRef hFont = new HandleRef(font, font.ToHfont());

				IntPtr hOldFont = NativeMethods.SelectObject(hdc, hFont);

				NativeMethods.DrawText(
					hdc,
					title,
					title.Length,
					ref rectTitle,
					nFormat);

				font.Dispose();

				HandleRef hOldFontRef = new HandleRef(
					Font, 
					hOldFont);

				// The old font is put back before DeleteObject so the handle being deleted is no
				// longer selected in the DC.
				NativeMethods.SelectObject(hdc, hOldFontRef);
				NativeMethods.DeleteObject(hFont);
			}

            // Draw description
            if (description != null)
            {
                // Description box starts at x 102 and y 54; with the default width of 324 it ends
                // at x 426 and y 96, overlapping the lower part of the title box.
                NativeMethods.RECT rectDescription = new NativeMethods.RECT(102,
                        54,
                        102 + DescriptionTextWidth,
                        54 + 42);

                Font font = new Font("Tahoma", 8.75f);
                HandleRef hFont = new HandleRef(font, font.ToHfont());

                IntPtr hOldFont = NativeMethods.SelectObject(hdc, hFont);

                NativeMethods.DrawText(
                    hdc,
                    description,
                    description.Length,
                    ref rectDescription,
                    nFormat);

                HandleRef hOldFontRef = new HandleRef(
                    Font,
                    hOldFont);

                NativeMethods.SelectObject(hdc, hOldFontRef);
                NativeMethods.DeleteObject(hFont);
            }
			e.Graphics.ReleaseHdc(dc);
			//Draw logo
			if (applicationLogo!=null)
			{
				// Centres the logo vertically in the band and uses the same offset horizontally; a
				// 64-pixel logo gives (100 - 64) / 2 = 18, so it is drawn at (18, 18).
				int logoAlignTop=(100-applicationLogo.Height)/2;
				e.Graphics.DrawImage(
					applicationLogo,
					logoAlignTop,
					logoAlignTop);

			}
			// Draw the image
			if (headerImage != null)
			{
				// Right-aligned and stretched to 96 pixels high, so it fills the space between the
				// 2-pixel border strips.
				e.Graphics.DrawImage(
					headerImage, 
					Width - headerImage.Width, 
					2, 
					headerImage.Width, 
					96);
			}

			// Draw the border
			LinearGradientBrush borderTop2 = new LinearGradientBrush(
				new Point(0, 0), 
				new Point(Width, 2), 
				Color.FromArgb(153, 153, 153), 
				Color.FromArgb(115, 115, 115));

			// Each brush's Rectangle is the box spanned by its two points, so filling it gives a
			// 2-pixel strip at y 0 to 2 and y 98 to 100.
			LinearGradientBrush borderBottom2 = new LinearGradientBrush(
				new Point(0, 98), 
				new Point(Width, 100), 
				Color.FromArgb(255, 0, 0), 
				Color.FromArgb(188, 3, 1));

			e.Graphics.FillRectangle(borderTop2, borderTop2.Rectangle);
			e.Graphics.FillRectangle(borderBottom2, borderBottom2.Rectangle);

			if (DesignMode)
			{
				Pen pen = new Pen(Color.Red);
				e.Graphics.DrawLine(pen, 23, 100, 23, Height);
				e.Graphics.DrawLine(pen, Width - 23, 100, Width - 23, Height);
			}
		}


		protected override void OnVisibleChanged(EventArgs e)
		{
			// Applied before the base call, so the form style is set before Visible handlers run.
			fixSizableForm();

			base.OnVisibleChanged(e);
		}

		protected override void OnLoad(EventArgs e)
		{
			fixSizableForm();

			base.OnLoad(e);
		}


		/// <summary>
		/// Does nothing in the designer or before the page sits on a form; a non-resizable page
		/// also shrinks the form to its MinimumSize and restores it from maximized.
		/// </summary>
		private void fixSizableForm()
		{
			if (base.DesignMode)
			{
				return;
			}

			if (ParentForm == null)
			{
				return;
			}

			if (this.resizable)
			{
				ParentForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable;
				ParentForm.MaximizeBox = true;
			}
			else
			{
				ParentForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
				ParentForm.MaximizeBox = false;
				ParentForm.Size = ParentForm.MinimumSize;
				ParentForm.WindowState = FormWindowState.Normal;
			}
		}

		void ContentWizardPage_Resize(object sender, EventArgs e)
		{
			Invalidate(false);
		}

		/// <summary>
		/// Times the Page_Load hook; the caption is pushed only on the first load, and later loads
		/// just add time.
		/// </summary>
		void ContentWizardPage_Load(object sender, EventArgs e)
		{
			DateTime start = DateTime.Now;
			Page_Load();
			AddTimeTaken(DateTime.Now.Subtract(start));

			if (!hasLoaded)
				SetTimeTakenCaption();

			hasLoaded = true;
		}

		void ContentWizardPage_PageEntered(object sender, EventArgs e)
		{
			DateTime start = DateTime.Now;
			Page_Enter();
			AddTimeTaken(DateTime.Now.Subtract(start));

			// Skipped until the page has loaded, so the first caption comes from Load.
			if (hasLoaded)
				SetTimeTakenCaption();
		}

		public void SetTimeTakenCaption()
		{
			if (WizardForm != null)
				WizardForm.SetTimeTakenCaption(timeTaken);
		}
		/// <summary>
		/// The Next hook's duration is added to the target page, which must be a ContentWizardPage
		/// for the cast to succeed.
		/// </summary>
		void ContentWizardPage_NextClicked(object sender, WizardButtonClickedEventArgs e)
		{
			DateTime start = DateTime.Now;
			Page_NextClick(sender, e);
			if (e.TargetPage != null)
				((ContentWizardPage) (e.TargetPage)).AddTimeTaken(DateTime.Now.Subtract(start));
		}

		void ContentWizardPage_BackClicked(object sender, WizardButtonClickedEventArgs e)
		{
			DateTime start = DateTime.Now;
			Page_BackClick(sender, e);
			if (e.TargetPage != null)
				((ContentWizardPage)(e.TargetPage)).AddTimeTaken(DateTime.Now.Subtract(start));
		}

		void ContentWizardPage_PageLeaving(object sender, CancelEventArgs e)
		{
			ResetTimeTaken();
		}

		public void AddTimeTaken(TimeSpan added)
		{
			timeTaken += added;
		}

		public void ResetTimeTaken()
		{
			timeTaken = TimeSpan.Zero;
		}

		/// <summary>
		/// Empty hooks for derived pages; each is timed by the handler that calls it.
		/// </summary>
		protected virtual void Page_Load()
		{

		}

		protected virtual void Page_Enter()
		{

		}

		protected virtual void Page_NextClick(object sender, WizardButtonClickedEventArgs e)
		{

		}

		protected virtual void Page_BackClick(object sender, WizardButtonClickedEventArgs e)
		{

		}

		protected virtual WizardForm WizardForm
		{
			get
			{
				// Null when the page is not on a form; otherwise the host form is cast to
				// WizardForm.
				return FindForm() == null ? null : (WizardForm)FindForm();
			}
		}
		#endregion

    }
}
