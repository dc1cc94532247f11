using System;
using System.Runtime.InteropServices;
using System.Text;
using System.Drawing;

namespace CYVETO.Framework.WindowsUI.Threading
{
    /// <summary>
    /// Static class encapsulating Native Windows API (some internal methods)
    /// </summary>
    internal sealed class NativeMethods
    {
        /// <summary>
        /// Only static members are used, so the private constructor stops anyone creating an
        /// instance.
        /// </summary>
        private NativeMethods() { }

        /// <summary>
        /// Windows API method used to paint an objet on the screen
        /// </summary>
        /// <param name="hdc"></param>
        /// <param name="hgdiobj"></param>
        /// <returns>IntPtr</returns>
        [DllImport("gdi32.dll")]
        static extern IntPtr SelectObject(HandleRef hdc, HandleRef hgdiobj);

        [DllImport("gdi32.dll")]
        static extern bool DeleteObject(HandleRef hObject);

        /// <summary>
        /// Windows API method used to determine what is the text length 
        /// that can fit on the “hortizontal” space of the control
        /// </summary>
        /// <param name="hdc"></param>
        /// <param name="lpString"></param>
        /// <param name="cbString"></param>
        /// <param name="lpSize"></param>
        /// <returns>bool</returns>
        [DllImport("gdi32.dll")]
        static extern bool GetTextExtentPoint32(HandleRef hdc, string lpString, int cbString, ref Size lpSize);

        /// <summary>
        /// Gets the size required to draw the indicated text with the specified font.
        /// </summary>
        /// <see cref="! http://www.codeproject.com/cs/miscctrl/enhlistkit.asp">enhanced list kit</see>.
        /// <param name="font">The font used in the string.</param>
        /// <param name="text">The string to measure.</param>
        /// <returns>The width of the string if rendered with the specified font.</returns>
        public static Size GetTextExtent(Font font, string text)
        {
            bool valid = false;
            Size size = new Size();

            // A 10 by 10 bitmap is needed only to get a device context to measure against; nothing
            // is drawn on it.
            using (Bitmap bitmap = new Bitmap(10, 10))
            using (Graphics g = Graphics.FromImage(bitmap))
            {
                // get g's hdc (non-managed resource)
                IntPtr hdcPointer = g.GetHdc();

                try
                {
                    // get handles for windows
                    HandleRef hdc = new HandleRef(g, hdcPointer);

                    // ToHfont creates a GDI font handle, which is deleted once the text is measured.
                    HandleRef hFont = new HandleRef(font, font.ToHfont());

                    // select object into device (g)
                    IntPtr oldFont = SelectObject(hdc, hFont);

                    // call extern function
                    valid = GetTextExtentPoint32(hdc, text, text.Length, ref size);

                    // restore the previous font and delete the one created above
                    SelectObject(hdc, new HandleRef(null, oldFont));
                    DeleteObject(hFont);
                }
                finally
                {
                    // release g's hdc (non-managed resource)
                    g.ReleaseHdc(hdcPointer);
                }
            }
            // A failed measurement is reported by throwing rather than returning an empty size.
            if (valid)
                return size;
            else
                throw new InvalidOperationException("The GetTextExtentPoint32 method failed.");
        }
    }
}
