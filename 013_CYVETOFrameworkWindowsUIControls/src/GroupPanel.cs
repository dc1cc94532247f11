/*
 * Paints a panel header: an optional icon in the top-left corner, then the title in bold, then a
 * horizontal rule at the title's mid-height running to the right edge. Every appearance property
 * calls Invalidate so the header is repainted. ResizeRedraw repaints it on resize, so the rule
 * keeps reaching the edge.
 */
using System.Drawing;
using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI
{
	/// <summary>
	/// A panel headed by an icon and a bold title with a rule after it.
	/// </summary>
	public class GroupPanel : Panel
	{
		public enum IconAlignments
		{
			TopLeft
		}

		public enum IconSizes
		{
			Small,
			Large
		}

		private string m_title = string.Empty;
		private Icon m_icon;
		private IconAlignments m_iconAlignment = IconAlignments.TopLeft;
		private int m_iconPadding;
		private IconSizes m_iconSize = IconSizes.Small;

		public GroupPanel()
		{
			// Without ResizeRedraw only the newly exposed area would repaint, and the rule would
			// keep its old length.
			SetStyle(ControlStyles.ResizeRedraw, true);
		}

		public string Title
		{
			get { return m_title; }
			set
			{
				m_title = value;
				Invalidate();
			}
		}

		public Icon Icon
		{
			get { return m_icon; }
			set
			{
				m_icon = value;
				Invalidate();
			}
		}

		public IconAlignments IconAlignment
		{
			get { return m_iconAlignment; }
			set
			{
				m_iconAlignment = value;
				Invalidate();
			}
		}

		/// <summary>
		/// The space in pixels between the icon and the title.
		/// </summary>
		public int IconPadding
		{
			get { return m_iconPadding; }
			set
			{
				m_iconPadding = value;
				Invalidate();
			}
		}

		public IconSizes IconSize
		{
			get { return m_iconSize; }
			set
			{
				m_iconSize = value;
				Invalidate();
			}
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			int left = 0;
			if (m_icon != null)
			{
				// Large gives a 32 px icon and Small a 16 px one; for example, Large with
				// IconPadding 4 starts the title at x 36.
				int side = m_iconSize == IconSizes.Large ? 32 : 16;
				e.Graphics.DrawIcon(m_icon, new Rectangle(0, 0, side, side));
				left = side + m_iconPadding;
			}
			// The bold font is derived from the panel's Font on each paint and disposed when the
			// block ends.
			using (Font titleFont = new Font(Font, FontStyle.Bold))
			{
				Size size = TextRenderer.MeasureText(e.Graphics, m_title, titleFont);
				TextRenderer.DrawText(e.Graphics, m_title, titleFont, new Point(left, 0), ForeColor);
				int y = size.Height / 2;
				// Example: a 16 px icon, padding 0 and a title 80 px wide give start = 16 + 80 + 4
				// = 100. An empty title starts the rule right after the icon.
				int start = left + (m_title.Length > 0 ? size.Width + 4 : 0);
				// When the title already reaches the right edge, no rule is drawn.
				if (start < Width)
				{
					e.Graphics.DrawLine(SystemPens.ControlDark, start, y, Width - 1, y);
				}
			}
		}
	}
}
