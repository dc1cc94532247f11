/*
 * Win32 declarations used to draw the header text: DrawText with its format flags, SetBkMode, and
 * SelectObject/DeleteObject for swapping and freeing a GDI font.
 */
using System;
using System.Runtime.InteropServices;

namespace CYVETO.Framework.WindowsUI.WizardForms
{
	sealed class NativeMethods
	{
		// simple call to Win32 api...
		[DllImport("user32.dll")]
		public static extern int DrawText(
			HandleRef hdc, 
			string lpString, 
			int nCount, 
			ref RECT lpRect, 
			uint uFormat);

		[DllImport("gdi32.dll")]
		public static extern int SetBkMode(
			HandleRef hdc,
			int nBkMode);

		[DllImport("gdi32.dll")]
		public static extern IntPtr SelectObject(
			HandleRef hdc,
			HandleRef hgdiobj);

		[DllImport("gdi32.dll")]
		public static extern IntPtr DeleteObject(
			HandleRef hObject);

		#region DrawText Constants

		public const int DT_LEFT = 0x00000000;
		public const int DT_WORDBREAK = 0x00000010;
		public const int DT_EXPANDTABS = 0x00000040;

		#endregion
		#region general

		/// <summary>
		/// Field order left, top, right, bottom matches the Win32 RECT, and it is passed by ref
		/// because DrawText takes a pointer.
		/// </summary>
		internal struct RECT 
		{
			public int left;
			public int top;
			public int right;
			public int bottom;

			public RECT( int left, int top, int right, int bottom )
			{
				this.left = left;
				this.top = top;
				this.right = right;
				this.bottom = bottom;
			}
		}

		#endregion

		#region SetBkMode Constants

		public const int TRANSPARENT = 1;

		#endregion

		/// <summary>
		/// Private constructor; only the static members are used.
		/// </summary>
		private NativeMethods() 
		{
		}
	}
}
