/*
 * Declares the sequential-layout structures that NativeMethods passes to native calls, plus the
 * BalloonIcon enum used in them. Sequential layout keeps fields in declared order, so each field's
 * order and size must follow the matching native structure. Several structures begin with a size
 * field that the caller fills before the call.
 */
using System;
using System.Runtime.InteropServices;

namespace CYVETO.Framework.WindowsUI.Controls
{
    /// <summary>
    /// Stored in NOTIFYICONDATA.dwInfoFlags. The int-backed enum keeps that field 4 bytes wide.
    /// Values 0 to 3 follow the same order as the TTI_* icons used by ttiIcon.
    /// </summary>
    public enum BalloonIcon
    {
        None = 0,
        Information = 1,
        Warning = 2,
        Error = 3
    }
    #region HDITEM struct
    [StructLayout(LayoutKind.Sequential)]
    internal struct HDITEM
    {
        /// <summary>
        /// Holds HDI_* bits naming the fields the header reads; for example, HDI_FORMAT | HDI_IMAGE
        /// = 0x24 uses fmt and iImage.
        /// </summary>
        public Int32 mask;
        public Int32 cxy;
        [MarshalAs(UnmanagedType.LPTStr)]
        public String pszText;
        public IntPtr hbm;
        public Int32 cchTextMax;
        /// <summary>
        /// Holds HDF_* bits; for example, HDF_STRING | HDF_SORTUP = 0x4400.
        /// </summary>
        public Int32 fmt;
        public IntPtr lParam;
        // _WIN32_IE >= 0x0300
        public Int32 iImage;
        public Int32 iOrder;
    }
    #endregion

        #region DLLVERSIONINFO struct
    /*typedef struct _DLLVERSIONINFO
    {
      DWORD cbSize;
      DWORD dwMajorVersion;                 // Major version
      DWORD dwMinorVersion;                 // Minor version
      DWORD dwBuildNumber;                  // Build number
      DWORD dwPlatformID;                   // DLLVER_PLATFORM_*
    } DLLVERSIONINFO;*/
    [StructLayout(LayoutKind.Sequential)]
    internal struct DLLVERSIONINFO
    {
        /// <summary>
        /// Set to the marshalled size, 20 bytes (five 4-byte fields), before DllGetVersion.
        /// </summary>
        public int cbSize;
        public int dwMajorVersion;
        public int dwMinorVersion;
        public int dwBuildNumber;
        public int dwPlatformID;
    };
    #endregion

        #region COLORREF struct
    [StructLayout(LayoutKind.Sequential)]
    internal struct COLORREF
    {
        /// <summary>
        /// In memory the bytes r, g, b, 0 read as the little-endian 32-bit value 0x00BBGGRR that
        /// GDI expects.
        /// </summary>
        public byte r;
        public byte g;
        public byte b;
        private byte unused;
    }
    #endregion

        #region NOTIFYICONDATA struct
    [StructLayout(LayoutKind.Sequential)]
    internal struct NOTIFYICONDATA
    {
        public int cbSize;
        public IntPtr hWnd;
        public int uID;
        public int uFlags;
        public int uCallbackMessage;
        public IntPtr hIcon;
        /// <summary>
        /// ByValTStr embeds a fixed 128-character buffer inline, so longer text is cut to fit.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 128)]
        public string szTip;
        public Int32 dwState;
        public Int32 dwStateMask;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 256)]
        public string szInfo;
        /// <summary>
        /// One field stands in for the native union of the timeout and the version.
        /// </summary>
        public Int32 uTimeoutAndVersion;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 64)]
        public string szInfoTitle;
        public BalloonIcon dwInfoFlags;
    }
    #endregion

        #region POINT struct
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto)]
    internal struct POINT
    {
        public int x;
        public int y;
    }
    #endregion

        #region EDITBALLOONTIP struct
    [CLSCompliant(false)]
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Unicode)]
    internal struct EDITBALLOONTIP
    {
        /// <summary>
        /// Set to the marshalled size before EM_SHOWBALLOONTIP.
        /// </summary>
        public Int32 cbStruct;
        [MarshalAs(UnmanagedType.LPWStr)]
        public String pszTitle;
        [MarshalAs(UnmanagedType.LPWStr)]
        public String pszText;
        public Int32 ttiIcon;
    }
    #endregion

        #region TOOLINFO struct
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto)]
    internal struct TOOLINFO
    {
        /*
        typedef struct tagTOOLINFOA { // ti
            UINT cbSize;
            UINT uFlags;
            HWND hwnd;
            UINT_PTR uId;
            RECT rect;
            HINSTANCE hinst;
            LPSTR lpszText;
            LPARAM lParam;
        } TTTOOLINFOA, FAR *LPTOOLINFOA;
        * */
        public Int32 cbSize;
        /// <summary>
        /// Holds TTF_* bits. With TTF_IDISHWND, uId holds a window handle rather than an id.
        /// </summary>
        public Int32 uFlags;
        public IntPtr hwnd;
        public IntPtr uId;
        public RECT rect;
        public IntPtr hinst;
        /// <summary>
        /// Marshalled as ANSI or Unicode according to CharSet.Auto, which is why the TTM_* code is
        /// chosen at runtime.
        /// </summary>
        public String lpszText;
        public IntPtr lParam;
    }
    #endregion

        #region TPMPARAMS
    /// <summary>
    /// Native layout is cbSize followed by a RECT of left, top, right, bottom; fields here follow
    /// that order, since the positions decide what is passed.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto)]
    internal struct TPMPARAMS
    {
        /// <summary>
        /// Set to the marshalled size, 20 bytes (five 4-byte fields).
        /// </summary>
        public int cbSize;
        public int rcExclude_left;
        public int rcExclude_top;
        public int rcExclude_right;
        public int rcExclude_bottom;
    }
    #endregion

        #region COMBOBOXINFO
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto)]
    internal struct COMBOBOXINFO
    {
        /// <summary>
        /// Must be set to the marshalled size before GetComboBoxInfo, or the call fails.
        /// </summary>
        public Int32 cbSize;
        public RECT rcItem;
        public RECT rcButton;
        public Int32 stateButton;
        public IntPtr hwndCombo;
        public IntPtr hwndEdit;
        public IntPtr hwndList;
    }
    #endregion
}
