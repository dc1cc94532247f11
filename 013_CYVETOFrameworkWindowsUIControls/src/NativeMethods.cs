/*
 * Declares P/Invoke entry points into gdi32, user32, uxtheme, comctl32 and shell32, together with
 * message codes, flag bits and theme part/state ids, so the controls can measure and paint text,
 * draw themed parts, show tooltips and balloon tips, and send window messages. Some wrappers take
 * a System.Drawing.Rectangle, copy it into the edge-based RECT and call the extern overload of the
 * same name. The static constructor runs once before any static member is used. It picks the ANSI
 * or wide code of several messages into readonly fields, and callers read those fields rather than
 * the suffixed constants. The class cannot be instantiated and holds only static members.
 */
using System;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.Versioning;
using System.Security;
using System.Text;

namespace CYVETO.Framework.WindowsUI.Controls
{
    /// <summary>
    /// Provides access to unmanaged code.
    /// </summary>
    internal sealed class NativeMethods
    {
        #region GDI32
        /// <summary>
        /// The Boolean return is marshalled as a 4-byte Win32 BOOL. cbString is the number of
        /// characters read from lpString. The measured width and height are written back into
        /// lpSize.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Bool)]
        [DllImport("gdi32.dll", CharSet = CharSet.Auto)]
        public static extern Boolean GetTextExtentPoint32(
            HandleRef hdc,
            String lpString,
            Int32 cbString,
            ref Size lpSize);

        /// <summary>
        /// Removes the given edge rectangle from the clipping region of hdc, so later drawing
        /// leaves that area untouched. The int result is the resulting region type.
        /// </summary>
        [DllImport("gdi32.dll", CharSet = CharSet.Auto)]
        public static extern int ExcludeClipRect(
            HandleRef hdc,
            int nLeftRect,
            int nTopRect,
            int nRightRect,
            int nBottomRect);

        // !!! Drawing
        [DllImport("gdi32.dll", CharSet = CharSet.Auto)]
        public static extern IntPtr SelectObject(HandleRef hdc, HandleRef hgdiobj);

        /// <summary>
        /// Frees a GDI object handle. SelectObject returns the object it replaced, and a caller can
        /// select that one back into the DC before deleting an object it created.
        /// </summary>
        [DllImport("gdi32.dll", CharSet = CharSet.Auto)]
        public static extern IntPtr DeleteObject(HandleRef hObject);

        /// <summary>
        /// Returns the text colour that was in effect before, so it can be restored after drawing.
        /// </summary>
        [DllImport("gdi32.dll", CharSet = CharSet.Auto)]
        public static extern COLORREF SetTextColor(HandleRef hdc, COLORREF crColor);

        /// <summary>
        /// Pass TRANSPARENT (defined below as 1) to draw text without filling its background.
        /// </summary>
        [DllImport("gdi32.dll", CharSet = CharSet.Auto)]
        public static extern int SetBkMode(HandleRef hdc, int nBkMode);
        #endregion

        #region Kernel32
        // !!! Miscelleaneous
        [DllImport("comctl32.dll", CharSet = CharSet.Auto)]
        public static extern int DllGetVersion(ref DLLVERSIONINFO pdvi);

        /// <summary>
        /// dwMessage takes NIM_ADD, NIM_MODIFY or NIM_DELETE from below. The caller sets
        /// lpdata.cbSize to the marshalled size of NOTIFYICONDATA.
        /// </summary>
        [DllImport("shell32.dll", CharSet = CharSet.Auto)]
        public static extern bool Shell_NotifyIcon(int dwMessage, ref NOTIFYICONDATA lpdata);
        #endregion

        #region User32
        /// <summary>
        /// Win32 ClientToScreen.
        /// </summary>
        /// <param name="hwnd">The interal specifying the handle to the window.</param>
        /// <param name="lpPoint">A non-null POINT structure.</param>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern int ClientToScreen(IntPtr hwnd, ref POINT lpPoint);

        // ErrorCode are documented here: http://msdn.microsoft.com/library/default.asp?url=/library/en-us/winui/winui/windowsuserinterface/windowing/windows/windowreference/windowfunctions/setwindowpos.asp
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern bool SetWindowPos(HandleRef hWnd, IntPtr hWndInsertAfter, int x, int y, int cx, int cy, int flags);

        // !!! Window Function
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern bool GetClientRect(HandleRef hWnd, ref RECT lpRect);

        /// <summary>
        /// pcbi.cbSize must be set before the call. On success the structure receives the item and
        /// button rectangles and the edit and list window handles.
        /// </summary>
        [DllImport("user32.dll", CharSet=CharSet.Auto) ]
        public static extern bool GetComboBoxInfo(HandleRef hWndCombo, ref COMBOBOXINFO pcbi);

        /// <summary>
        /// Writes the cursor position into lpPoint, in screen coordinates.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern Boolean GetCursorPos(ref POINT lpPoint);

        /// <summary>
        /// nMaxCount counts characters including the terminator, so the StringBuilder needs at
        /// least that capacity. The return value is the number of characters copied.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern int GetWindowText(HandleRef hWnd, StringBuilder lpString, int nMaxCount);

        /// <summary>
        /// Passing MB_SIMPLE (defined below) plays the simple beep.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern Boolean MessageBeep(UInt32 uType);        

        /// <summary>
        /// Every SendMessage overload binds to the same export. The lParam type only chooses how
        /// the argument is marshalled: here the structure is passed by address, for
        /// EM_SHOWBALLOONTIP.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern int SendMessage(HandleRef hWnd, int msg, int wParam, ref EDITBALLOONTIP lParam);

        /// <summary>
        /// The string is marshalled as a pointer to a temporary null-terminated copy. SendMessage
        /// returns only after the window has handled the message, so the copy lives long enough.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern int SendMessage(HandleRef hWnd, int msg, int wParam, String lParam);

        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern int SendMessage(HandleRef hWnd, int msg, int wParam, int lParam);

        /// <summary>
        /// Used with TTM_ADDTOOL, TTM_DELTOOL, TTM_SETTOOLINFO and TTM_UPDATETIPTEXT, whose A or W
        /// code the static constructor chooses to match how TOOLINFO strings are marshalled.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern int SendMessage(HandleRef hWnd, int msg, int wParam, ref TOOLINFO lParam);

        /// <summary>
        /// The Boolean wParam suits TTM_TRACKACTIVATE, where true shows the tracked tip and false
        /// hides it.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern int SendMessage(HandleRef hWnd, int msg, Boolean wParam, ref TOOLINFO lParam);

        /// <summary>
        /// The Boolean wParam suits TTM_ACTIVATE, which turns the tooltip control on or off.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern int SendMessage(HandleRef hWnd, int msg, Boolean wParam, int lParam);

        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern int SendMessage(HandleRef hWnd, int msg, int wParam, IntPtr lParam);

        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern int SendMessage(HandleRef hWnd, int msg, Boolean wParam, IntPtr lParam);

        /// <summary>
        /// The Boolean is passed as lParam here, for messages that take their flag in that
        /// argument.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern int SendMessage(HandleRef hWnd, int msg, int wParam, Boolean lParam);

        // To fix the issue of the TextBox to enable and disable itself when the KeyDown event is raised,
        // we have to do use unmanaged EnableWindow 
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern Boolean EnableWindow(HandleRef hWnd, Boolean bEnable);

        /// <summary>
        /// With HDM_SETITEM, lParam.mask (HDI_* bits) tells the header which HDITEM fields to read.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern IntPtr SendMessage(HandleRef hWnd, int msg, int wParam, ref HDITEM lParam);

        /// <summary>
        /// The pointer-sized result suits messages that return a handle, such as LVM_GETHEADER,
        /// which returns the list view's header window.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern IntPtr SendMessage(HandleRef hWnd, int msg, IntPtr wParam, IntPtr lParam);

        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern Boolean SetForegroundWindow(HandleRef hWnd);

        /// <summary>
        /// x and y are screen coordinates. fuFlags selects alignment and return behaviour.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern int TrackPopupMenuEx(HandleRef hmenu, UInt32 fuFlags, int x, int y, HandleRef hwnd, TPMPARAMS ignore);

        /// <summary>
        /// Unlike SendMessage, PostMessage queues the message and returns at once, so these
        /// overloads take only value arguments. Any pointer passed in lparam must stay valid until
        /// the target window processes the message.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern IntPtr PostMessage(HandleRef hwnd, int msg, int wparam, int lparam);

        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern bool PostMessage(HandleRef hwnd, int msg, IntPtr wparam, IntPtr lparam);

        /// <summary>
        /// Returns a message id that is the same for the same string in every process of the
        /// session, or 0 on failure.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Ansi)]
        public static extern int RegisterWindowMessage([MarshalAs(UnmanagedType.LPStr)]string lpString);

        // !!! Text and Fonts
        public static int DrawText(HandleRef hdc, String lpString, int nCount, ref Rectangle lpRect, UInt32 uFormat)
        {
            // Example: Rectangle X=10, Y=20, Width=100, Height=30 becomes RECT 10,20,110,50.
            RECT rect = new RECT(lpRect.Left, lpRect.Top, lpRect.Right, lpRect.Bottom);
            // With DT_CALCRECT in uFormat, the call does not draw. It widens or shrinks right and
            // bottom of rect to fit the text.
            int result = DrawText(hdc, lpString, nCount, ref rect, uFormat);
            // Copies the possibly changed edges back, so the caller's Rectangle reflects a
            // DT_CALCRECT result. The return value is the height of the text.
            lpRect = Rectangle.FromLTRB(rect.left, rect.top, rect.right, rect.bottom);
            return result;
        }

        /// <summary>
        /// An nCount of -1 makes the call treat lpString as null-terminated.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        public static extern int DrawText(HandleRef hdc, String lpString, int nCount, ref RECT lpRect, UInt32 uFormat);
        #endregion

        #region UxTheme
        /// <summary>
        /// Reports whether visual styles are on for the system. IsAppThemed below reports whether
        /// this application uses them. Themed drawing needs both to be true.
        /// </summary>
        [DllImport("uxtheme.dll")]
        public static extern bool IsThemeActive();

        [DllImport("uxtheme.dll")]
        public static extern bool IsAppThemed();

        /// <summary>
        /// Returns IntPtr.Zero when no theme matches pszClassList. A non-zero handle is released
        /// with CloseThemeData.
        /// </summary>
        [DllImport("uxtheme.dll", CharSet = CharSet.Unicode)]
        public static extern IntPtr OpenThemeData(HandleRef hWnd, [MarshalAs(UnmanagedType.LPWStr)] String pszClassList);

        [DllImport("uxtheme.dll")]
        public static extern void CloseThemeData(HandleRef hTheme);

        /// <summary>
        /// iPartId and iStateId come in pairs from the constants below, for example BP_PUSHBUTTON
        /// with PBS_HOT. Nothing is drawn outside pClipRect.
        /// </summary>
        [DllImport("uxtheme.dll", CallingConvention = CallingConvention.StdCall)]
        public static extern void DrawThemeBackground(
                HandleRef hTheme,   // handle to theme data
                HandleRef hdc,      // handle to device context
                int iPartId,        // part to draw
                int iStateId,       // state to draw
                ref RECT pRect,    // rectangle to draw in
                ref RECT pClipRect // clip rectangle
                );

        /// <summary>
        /// Overload taking System.Drawing.Rectangle; Rectangle stores x, y, width, height, whereas
        /// RECT stores edges, so both are converted to RECT for the call.
        /// </summary>
        public static void DrawThemeBackground(
                HandleRef hTheme,   // handle to theme data
                HandleRef hdc,      // handle to device context
                int iPartId,        // part to draw
                int iStateId,       // state to draw
                ref Rectangle pRect,    // rectangle to draw in
                ref Rectangle pClipRect // clip rectangle
                )
        {
            // Example: Rectangle X=5, Y=5, Width=75, Height=23 becomes RECT 5,5,80,28. Unlike the
            // DrawText wrapper, the converted rectangles are not copied back to pRect or
            // pClipRect.
            RECT rect = new RECT(pRect.Left, pRect.Top, pRect.Right, pRect.Bottom);
            RECT clipRect = new RECT(pClipRect.Left, pClipRect.Top, pClipRect.Right, pClipRect.Bottom);
            DrawThemeBackground(hTheme, hdc, iPartId, iStateId, ref rect, ref clipRect);
        }

        /// <summary>
        /// Paints the parent window's background into hdc behind the child hWnd. This lets a themed
        /// control with transparent parts blend with what lies under it.
        /// </summary>
        [DllImport("uxtheme.dll", CallingConvention = CallingConvention.StdCall)]
        public static extern int DrawThemeParentBackground(HandleRef hWnd, HandleRef hdc, ref RECT rect);

        /// <summary>
        /// Declared void, so the HRESULT is never seen. If the lookup fails, pColor keeps the value
        /// it had before the call.
        /// </summary>
        [DllImport("uxtheme.dll", CallingConvention = CallingConvention.StdCall)]
        public static extern void GetThemeColor(
                HandleRef hTheme,
                int partId,
                int stateId,
                int propId,
                ref COLORREF pColor);

        /// <summary>
        /// An iCharCount of -1 draws up to the terminator. dwTextFlag takes DT_* bits, and
        /// dwTextFlags2 is passed as zero. The result is an HRESULT.
        /// </summary>
        [DllImport("uxtheme.dll", CallingConvention = CallingConvention.StdCall, CharSet = CharSet.Unicode)]
        public static extern int DrawThemeText(
                HandleRef hTheme,
                HandleRef hdc,
                int iPartId,
                int iStateId,
                [MarshalAs(UnmanagedType.LPWStr)] String pszText,
                int iCharCount,
                int dwTextFlag,
                int dwTextFlags2,
                ref RECT rect
                );
        /// <summary>
        /// Converts the Rectangle to RECT edges and forwards the call. The caller's Rectangle is
        /// not updated.
        /// </summary>
        public static int DrawThemeText(
                HandleRef hTheme,
                HandleRef hdc,
                int iPartId,
                int iStateId,
                [MarshalAs(UnmanagedType.LPWStr)] String pszText,
                int iCharCount,
                int dwTextFlag,
                int dwTextFlags2,
                ref Rectangle rect
                )
        {
            RECT r = new RECT(rect.Left, rect.Top, rect.Right, rect.Bottom);
            return DrawThemeText(hTheme, hdc, iPartId, iStateId, pszText, iCharCount, dwTextFlag, dwTextFlags2, ref r);
        }

        /// <summary>
        /// Returns an HRESULT. The size the text would occupy is written into pExtentRect.
        /// </summary>
        [DllImport("uxtheme.dll", CallingConvention = CallingConvention.StdCall)]
        public static extern int GetThemeTextExtent(
                HandleRef hTheme,
                HandleRef hdc,
                int iPartId,
                int iStateId,
                [MarshalAs(UnmanagedType.LPWStr)] String pszText,
                int iCharCount,
                int dwTextFlags,
                ref RECT pBoundingRect,
                ref RECT pExtentRect);
        #endregion

        // !!! Constants()
        public static readonly int TCM_INSERTITEM;
        /// <summary>
        /// Assigned once in the static constructor to the A or W message code; read these rather
        /// than the suffixed constants.
        /// </summary>
        public static readonly int TTM_ADDTOOL;
        public static readonly int TTM_DELTOOL;
        public static readonly int TTM_SETTOOLINFO;
        public static readonly int TTM_UPDATETIPTEXT;

        /// <summary>
        /// As hWndInsertAfter for SetWindowPos, -1 places the window above every non-topmost window
        /// and keeps it there.
        /// </summary>
        public static readonly IntPtr HWND_TOPMOST = new IntPtr(-1);

        /// <summary>
        /// Values derived from a base: EM_SHOWBALLOONTIP = 0x1500 + 3 = 0x1503, LVM_GETHEADER =
        /// 0x1000 + 31 = 0x101F, HDM_SETITEM = 0x1200 + 12 = 0x120C. HDF_* and DT_* are bits
        /// combined with |; for example DT_CENTER | DT_VCENTER | DT_SINGLELINE = 0x25. DT_TOP and
        /// DT_LEFT are 0, so they add nothing. Part ids (BP_*, HP_*, EP_*) pair with the state ids
        /// listed under them. TTM_* codes use WM_USER, which is declared further down; C# constants
        /// do not depend on declaration order.
        /// </summary>
        public const int BCM_SETIMAGELIST = 0x1602,

        BUTTON_IMAGELIST_ALIGN_LEFT = 0x0000,
        BUTTON_IMAGELIST_ALIGN_RIGHT = 0x0001,
        BUTTON_IMAGELIST_ALIGN_TOP = 0x0002,
        BUTTON_IMAGELIST_ALIGN_BOTTOM = 0x0003,
        BUTTON_IMAGELIST_ALIGN_CENTER = 0x0004,


        ECM_FIRST = 0x1500,
        EM_SHOWBALLOONTIP = ECM_FIRST + 3,

        EM_SETMARGINS = 0x00d3,
        EM_SETREADONLY = 0xCF,
        EC_LEFTMARGIN = 0x0001,

        LVM_FIRST = 0x1000,
        LVM_GETHEADER = LVM_FIRST + 31,

        LVM_DELETEALLITEMS = LVM_FIRST + 9,

        HDI_IMAGE = 0x0020,
        HDI_FORMAT = 0x0004,


        HDM_FIRST = 0x1200,
        HDM_SETITEM = (HDM_FIRST + 12),
        HDM_SETIMAGELIST = 0x1200 + 8,
        HDF_LEFT = 0x0000,
        HDF_RIGHT = 0x0001,
        HDF_CENTER = 0x0002,
        HDF_SORTDOWN = 0x0200,
        HDF_SORTUP = 0x0400,
        HDF_IMAGE = 0x0800,
        HDF_BITMAP_ON_RIGHT = 0x1000,
        HDF_STRING = 0x4000,
        HP_HEADERITEM = 1,
        HP_HEADERITEMLEFT = 2,
        HIS_NORMAL = 1,
        HIS_HOT = 2,
        HIS_PRESSED = 3,

        HILS_NORMAL = 1,
        HILS_HOT = 2,
        HILS_PRESSED = 3,

        DT_TOP = 0x00000000,
        DT_LEFT = 0x00000000,
        DT_CENTER = 0x00000001,
        DT_RIGHT = 0x00000002,
        DT_VCENTER = 0x00000004,
        DT_BOTTOM = 0x00000008,
        DT_WORDBREAK = 0x00000010,
        DT_SINGLELINE = 0x00000020,
        DT_EXPANDTABS = 0x00000040,
        DT_NOCLIP = 0x00000100,
        DT_CALCRECT = 0x00000400,
        DT_RTLREADING = 0x00020000,
        DT_HIDEPREFIX = 0x00100000,


        TABP_BODY = 10,

        TCM_FIRST = 0x1300,


        TCM_INSERTITEMA = 0x1307,
        TCM_INSERTITEMW = 0x133e,
        TCM_SETIMAGELIST = TCM_FIRST + 3,

        BP_PUSHBUTTON = 1,
        BP_CHECKBOX = 3,
        BP_GROUPBOX = 4,

        PBS_NORMAL = 1,
        PBS_HOT = 2,
        PBS_PRESSED = 3,
        PBS_DISABLED = 4,
        PBS_DEFAULTED = 5,

        GBS_NORMAL = 1,
        GBS_DISABLED = 2,

        CBS_UNCHECKEDNORMAL = 1,
        CBS_UNCHECKEDHOT = 2,
        CBS_UNCHECKEDPRESSED = 3,
        CBS_UNCHECKEDDISABLED = 4,
        CBS_CHECKEDNORMAL = 5,
        CBS_CHECKEDHOT = 6,
        CBS_CHECKEDPRESSED = 7,
        CBS_CHECKEDDISABLED = 8,
        CBS_MIXEDNORMAL = 9,
        CBS_MIXEDHOT = 10,
        CBS_MIXEDPRESSED = 11,
        CBS_MIXEDDISABLED = 12,

        TRANSPARENT = 1;

        /// <summary>
        /// unchecked turns -1 into 0xFFFFFFFF, the uType value for MessageBeep's simple beep.
        /// </summary>
        public const uint MB_SIMPLE = unchecked((uint)(-1));

        /// <summary>
        /// NIM_* go in Shell_NotifyIcon's dwMessage and NIF_* bits in NOTIFYICONDATA.uFlags, so
        /// NIM_DELETE and NIF_ICON can both be 2. Example: TTM_ADDTOOLA = 0x0400 + 4 = 0x0404 and
        /// TTM_ADDTOOLW = 0x0400 + 50 = 0x0432. TTF_* are TOOLINFO.uFlags bits. SWP_NOSIZE |
        /// SWP_NOMOVE | SWP_NOACTIVATE = 0x13 changes only the z-order.
        /// </summary>
        public const int NIM_ADD = 0,
        NIM_MODIFY = 1,

        NIF_MESSAGE = 1,
        NIM_DELETE = 2,
        NIF_ICON = 2,
        NIF_TIP = 4,
        NIF_INFO = 0x10,

        SPNP_UP = 1,
        SPNP_DOWN = 2,

        UPS_NORMAL = 1,
        UPS_HOT = 2,
        UPS_PRESSED = 3,
        UPS_DISABLED = 4,
        DNS_NORMAL = 1,
        DNS_HOT = 2,
        DNS_PRESSED = 3,
        DNS_DISABLED = 4,


        EP_EDITTEXT = 1,
        ETS_NORMAL = 1,
        ETS_HOT = 2,
        ETS_SELECTED = 3,
        ETS_DISABLED = 4,
        ETS_FOCUSED = 5,
        ETS_READONLY = 6,
        ETS_ASSIST = 7,

        TTF_ABSOLUTE = 0x0080,
        TTF_CENTERTIP = 0x0002,
        TTF_IDISHWND = 0x0001,
        TTF_SUBCLASS = 0x0010,
        TTF_TRACK = 0x0020,
        TTF_TRANSPARENT = 0x0100,
        TTM_ADDTOOLA = WM_USER + 4,
        TTM_ADDTOOLW = WM_USER + 50,
        TTM_DELTOOLA = WM_USER + 5,
        TTM_DELTOOLW = WM_USER + 51,
        TTM_SETTOOLINFOA = WM_USER + 9,
        TTM_SETTOOLINFOW = WM_USER + 54,

        TTM_UPDATETIPTEXTA = WM_USER + 12,
        TTM_UPDATETIPTEXTW = WM_USER + 57,

        /// <summary>
        /// Hiden tooltip.
        /// </summary>
        TTM_ACTIVATE = WM_USER + 1,

        /// <summary>
        /// Set the tooltip title.
        /// </summary>
        TTM_SETTITLE = WM_USER + 33,

        /// <summary>
        /// Show the tooltip for a control.
        /// </summary>
        TTM_TRACKACTIVATE = WM_USER + 17,

        /// <summary>
        /// Set the tooltip position.
        /// </summary>
        TTM_TRACKPOSITION = WM_USER + 18,


        SWP_NOSIZE = 0x0001,
        SWP_NOMOVE = 0x0002,
        SWP_NOACTIVATE = 0x0010,

        TTS_BALLOON = 0x40;

        /// <summary>
        /// Window class name of the common-control tooltip window, which is the window that handles
        /// the TTM_* messages.
        /// </summary>
        public const string TOOLTIPS_CLASS = "tooltips_class32";

        /// <summary>
        /// 0x80000000 exceeds int.MaxValue, so unchecked keeps the bit pattern as the negative int
        /// -2147483648. WM_USER is the base that the TTM_* codes add to.
        /// </summary>
        public const int WM_KEYUP = 0x0101,
        WM_LBUTTONDOWN = 0x0201,
        WM_LBUTTONUP = 0x0202,
        WM_PAINT = 0x000F,

        WM_ENABLE = 0x000A,
        WM_ERASEBKGND = 0x0014,
        WM_THEMECHANGED = 0x031A,
        WM_USER = 0x0400,
        WS_POPUP = unchecked((int)0x80000000);
        // !!! Constants()


        private NativeMethods()
        {
        }

        /// <summary>
        /// Marshal.SystemDefaultCharSize is 1 on single-byte systems and 2 otherwise. All five
        /// fields switch together, so TOOLINFO strings marshalled with CharSet.Auto always match
        /// the code that is sent.
        /// </summary>
        static NativeMethods()
        {

            // Calculate TCM_INSERTITEM value, which is contingent
            // on the character set. On ANSI platforms this value is TCM_INSERTITEMA 
            // and on Unicode platforms this value is TCM_INSETITEMW
            //--------
            if (Marshal.SystemDefaultCharSize == 1)
            {
                TCM_INSERTITEM  = TCM_INSERTITEMA;
                TTM_ADDTOOL     = TTM_ADDTOOLA;
                TTM_UPDATETIPTEXT = TTM_UPDATETIPTEXTA;
                TTM_DELTOOL     = TTM_DELTOOLA;
                TTM_SETTOOLINFO = TTM_SETTOOLINFOA;
            }
            else
            {
                // Example for the wide branch: TTM_ADDTOOL becomes 0x0432 and TCM_INSERTITEM
                // becomes 0x133E.
                TCM_INSERTITEM  = TCM_INSERTITEMW;
                TTM_ADDTOOL     = TTM_ADDTOOLW;
                TTM_UPDATETIPTEXT = TTM_UPDATETIPTEXTW;
                TTM_DELTOOL     = TTM_DELTOOLW;
                TTM_SETTOOLINFO = TTM_SETTOOLINFOW;
            }
            //--------
        }

    }
}
