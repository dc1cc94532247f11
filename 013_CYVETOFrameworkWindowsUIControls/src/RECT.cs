/*
 * Holds a rectangle as four sequential ints, so its memory layout matches a Win32 RECT (left, top,
 * right, bottom).
 */
using System.Runtime.InteropServices;

namespace CYVETO.Framework.WindowsUI.Controls
{
	[StructLayout(LayoutKind.Sequential)]
	internal struct RECT
	{
		public int left;
		public int top;
		public int right;
		public int bottom;

		public RECT(int left, int top, int right, int bottom)
		{
			this.left = left;
			this.top = top;
			this.right = right;
			this.bottom = bottom;
		}
	}
}
