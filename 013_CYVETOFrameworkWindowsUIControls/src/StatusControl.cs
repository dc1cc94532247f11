/*
 * Shows a status strip: a circle in the state's colour on the left, a message label in the middle,
 * and an optional button on the right that raises ConfigureClicked. OnLayout places the button
 * from the right edge and gives the label the space between the icon and the button, while OnPaint
 * draws the circle. Setters that change geometry call PerformLayout, and those that change only
 * drawing call Invalidate. SetStatus sets the state and the message in one call.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI
{
	/// <summary>
	/// The states a StatusControl shows, each with its own icon colour.
	/// </summary>
	public enum StatusControlStates
	{
		Normal,
		Pass,
		Warning,
		Error,
		Critical,
		Skipped,
		Reloading
	}

	/// <summary>
	/// Where an icon or a button stands in the height of its control; Center is Middle.
	/// </summary>
	public enum VerticalAlignment
	{
		Top,
		Middle,
		Bottom,
		/// <summary>
		/// Center has the same value as Middle, so AlignTop's default branch handles both.
		/// </summary>
		Center = Middle
	}

	/// <summary>
	/// Shows a state icon, a status message and an optional button (Configure by default).
	/// </summary>
	public class StatusControl : UserControl
	{
		/// <summary>
		/// Only Medium (24 px) and Large (32 px) change the icon side; Small, Icon16x16 and
		/// Large16x16 all give 16 px.
		/// </summary>
		public enum StatusIconSizes
		{
			Small,
			Icon16x16,
			Large16x16,
			Medium,
			Large
		}

		private const int Gap = 6;
		private Label m_messageLabel;
		private Button m_button;
		private StatusControlStates m_state = StatusControlStates.Normal;
		private StatusIconSizes m_iconSize = StatusIconSizes.Small;
		private VerticalAlignment m_iconAlign = VerticalAlignment.Middle;
		private VerticalAlignment m_buttonAlign = VerticalAlignment.Middle;
		private bool m_isBorderVisible = true;
		/// <summary>
		/// Layout reads this field rather than m_button.Visible, because in WinForms the latter
		/// reports false while a parent is hidden.
		/// </summary>
		private bool m_buttonVisible;

		public event EventHandler ConfigureClicked;

		public StatusControl()
		{
			m_messageLabel = new Label();
			m_messageLabel.TextAlign = ContentAlignment.MiddleLeft;
			m_button = new Button();
			m_button.Size = new Size(75, 23);
			m_button.Text = "&Configure";
			m_button.Visible = false;
			m_button.Click += new EventHandler(button_Click);
			Controls.Add(m_messageLabel);
			Controls.Add(m_button);
			SetStyle(ControlStyles.ResizeRedraw, true);
			// FixedSingle matches the default of m_isBorderVisible, which is true.
			BorderStyle = BorderStyle.FixedSingle;
		}

		public StatusControlStates State
		{
			get { return m_state; }
			set
			{
				m_state = value;
				Invalidate();
			}
		}

		/// <summary>
		/// True shows the Pass state, false the Error state.
		/// </summary>
		public bool StatusIsPass
		{
			get { return m_state == StatusControlStates.Pass; }
			// Setting false picks Error. The getter returns true only for Pass, so Normal or
			// Warning also read as false.
			set { State = value ? StatusControlStates.Pass : StatusControlStates.Error; }
		}

		public string StatusMessage
		{
			get { return m_messageLabel.Text; }
			set { m_messageLabel.Text = value; }
		}

		[DefaultValue(ContentAlignment.MiddleLeft)]
		public ContentAlignment StatusMessageAlign
		{
			get { return m_messageLabel.TextAlign; }
			set { m_messageLabel.TextAlign = value; }
		}

		[DefaultValue(StatusIconSizes.Small)]
		public StatusIconSizes StatusIconSize
		{
			get { return m_iconSize; }
			set
			{
				m_iconSize = value;
				// The icon side moves the label's left edge as well as the drawn circle, so this
				// setter needs both layout and repaint.
				PerformLayout();
				Invalidate();
			}
		}

		[DefaultValue(VerticalAlignment.Middle)]
		public VerticalAlignment StatusIconAlign
		{
			get { return m_iconAlign; }
			set
			{
				m_iconAlign = value;
				// The icon is only painted and has no child control, so a repaint is enough.
				Invalidate();
			}
		}

		[DefaultValue(VerticalAlignment.Middle)]
		public VerticalAlignment ButtonAlign
		{
			get { return m_buttonAlign; }
			set
			{
				m_buttonAlign = value;
				// Only the button's position depends on this value, so a layout pass is enough.
				PerformLayout();
			}
		}

		public string ButtonText
		{
			get { return m_button.Text; }
			set { m_button.Text = value; }
		}

		[DefaultValue(false)]
		public bool ButtonVisible
		{
			get { return m_buttonVisible; }
			set
			{
				m_buttonVisible = value;
				m_button.Visible = value;
				PerformLayout();
			}
		}

		[DefaultValue(true)]
		public bool IsBorderVisible
		{
			get { return m_isBorderVisible; }
			set
			{
				m_isBorderVisible = value;
				BorderStyle = value ? BorderStyle.FixedSingle : BorderStyle.None;
			}
		}

		public void SetStatus(StatusControlStates state, string message)
		{
			State = state;
			StatusMessage = message;
		}

		/// <summary>
		/// The icon's side in pixels.
		/// </summary>
		private int IconSide
		{
			get
			{
				switch (m_iconSize)
				{
					case StatusIconSizes.Medium:
						return 24;
					case StatusIconSizes.Large:
						return 32;
					default:
						return 16;
				}
			}
		}

		/// <summary>
		/// Example with height 40 and an item 23 px tall: Middle gives (40 - 23) / 2 = 8, and
		/// Bottom with zero padding gives 17. Only Top and Bottom use the padding.
		/// </summary>
		private static int AlignTop(VerticalAlignment align, int height, int itemHeight, Padding padding)
		{
			switch (align)
			{
				case VerticalAlignment.Top:
					return padding.Top;
				case VerticalAlignment.Bottom:
					return height - padding.Bottom - itemHeight;
				default:
					return (height - itemHeight) / 2;
			}
		}

		private static Color StateColor(StatusControlStates state)
		{
			// Normal shares green with Pass, and Error shares red with Critical; Skipped falls
			// through to gray.
			switch (state)
			{
				case StatusControlStates.Pass:
				case StatusControlStates.Normal:
					return Color.ForestGreen;
				case StatusControlStates.Warning:
					return Color.Orange;
				case StatusControlStates.Error:
				case StatusControlStates.Critical:
					return Color.Firebrick;
				case StatusControlStates.Reloading:
					return Color.SteelBlue;
				default:
					return Color.Gray;
			}
		}

		protected override void OnLayout(LayoutEventArgs e)
		{
			base.OnLayout(e);
			Rectangle area = ClientRectangle;
			// With zero padding and a 16 px icon, the label starts at 0 + 16 + 6 = 22.
			int left = Padding.Left + IconSide + Gap;
			int right = area.Width - Padding.Right;
			if (m_buttonVisible)
			{
				// Example with width 300 and zero padding: the 75 px button sits at x 225, and the
				// label's right limit becomes 219.
				m_button.Location = new Point(right - m_button.Width, AlignTop(m_buttonAlign, area.Height, m_button.Height, Padding));
				right = m_button.Left - Gap;
			}
			// Math.Max keeps the label's size non-negative when the control is narrower or shorter
			// than the icon, button and padding need.
			m_messageLabel.Bounds = new Rectangle(left, Padding.Top, Math.Max(0, right - left), Math.Max(0, area.Height - Padding.Vertical));
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			int side = IconSide;
			// The rectangle's width and height are side - 1, so the filled circle stays inside a
			// side-by-side pixel box.
			Rectangle icon = new Rectangle(Padding.Left, AlignTop(m_iconAlign, ClientSize.Height, side, Padding), side - 1, side - 1);
			using (Brush brush = new SolidBrush(StateColor(m_state)))
			{
				e.Graphics.FillEllipse(brush, icon);
			}
		}

		private void button_Click(object sender, EventArgs e)
		{
			// Copying the event to a local first means a handler removed between the null check
			// and the call cannot cause a null invocation.
			EventHandler handler = ConfigureClicked;
			if (handler != null)
			{
				handler(this, e);
			}
		}
	}
}
