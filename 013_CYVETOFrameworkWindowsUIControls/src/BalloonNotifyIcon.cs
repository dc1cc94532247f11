/*
 * Puts an icon in the Windows notification area through Shell_NotifyIcon and turns the shell's
 * callback messages into .NET events. A hidden native window receives those messages and hands
 * each one to the owner's WndProc. WndProc maps mouse codes to the mouse, click and balloon
 * events, and routes menu messages to the ContextMenu. UpdateIcon adds, modifies or deletes the
 * tray entry as Icon, Text and Visible change, and the added flag records whether the shell
 * currently holds that entry. ShowBalloon modifies the same entry, so it relies on UpdateIcon
 * having added it first.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Security.Permissions;
using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI.Controls
{
    [ToolboxBitmap(typeof(NotifyIcon))]
    public class BalloonNotifyIcon : Component
    {
        #region ---- Native API declare(Nested Class) ----

        /// <summary>
        /// Hidden window whose handle, together with the owner's id, identifies the tray entry to
        /// the shell. Every message it receives goes first to the owner's WndProc and then to
        /// default processing.
        /// </summary>
        private class NotifyIconNativeWindow : NativeWindow
        {
            private BalloonNotifyIcon owner;

            internal NotifyIconNativeWindow(BalloonNotifyIcon owner)
            {
                this.owner = owner;
            }

            /// <summary>
            /// If the handle still exists when this object is collected, posts message 16
            /// (WM_CLOSE) to it. The window is then closed on its own thread rather than destroyed
            /// from the finalizer thread.
            /// </summary>
            ~NotifyIconNativeWindow()
            {
                if (this.Handle != IntPtr.Zero)
                {
                    NativeMethods.PostMessage(new HandleRef(this, this.Handle), 16, 0, 0);
                }
            }

            [SecurityPermission(SecurityAction.LinkDemand, Flags=SecurityPermissionFlag.UnmanagedCode)]
            protected override void WndProc(ref Message msg)
            {
                this.owner.WndProc(ref msg);
                base.WndProc(ref msg);
            }

            /// <summary>
            /// Exceptions thrown while a message is handled are passed to the application's
            /// thread-exception handling.
            /// </summary>
            protected override void OnThreadException(Exception e)
            {
                Application.OnThreadException(e);
            }
        }

        #endregion

        /// <summary>
        /// These are the backing delegate lists. The PascalCase events below only add to and remove
        /// from them, so both names reach the same handlers.
        /// </summary>
        public event EventHandler click;

        public event EventHandler doubleClick;

        public event MouseEventHandler mouseDown;

        public event MouseEventHandler mouseMove;

        public event MouseEventHandler mouseUp;

        public event EventHandler balloonClick;

        public event EventHandler Click
        {
            add
            {
                this.click += value;
            }
            remove
            {
                this.click -= value;
            }
        }

        public event EventHandler DoubleClick
        {
            add
            {
                this.doubleClick += value;
            }
            remove
            {
                this.doubleClick -= value;
            }
        }

        public event MouseEventHandler MouseDown
        {
            add
            {
                this.mouseDown += value;
            }
            remove
            {
                this.mouseDown -= value;
            }
        }

        public event MouseEventHandler MouseMove
        {
            add
            {
                this.mouseMove += value;
            }
            remove
            {
                this.mouseMove -= value;
            }
        }

        public event MouseEventHandler MouseUp
        {
            add
            {
                this.mouseUp += value;
            }
            remove
            {
                this.mouseUp -= value;
            }
        }

        public event EventHandler BalloonClick
        {
            add
            {
                this.balloonClick += value;
            }
            remove
            {
                this.balloonClick -= value;
            }
        }

        [Description("The popup menu to show when the user right-clicks the icon."), Category("Behavior"), DefaultValue(null)]
        public ContextMenu ContextMenu
        {
            get
            {
                return this.contextMenu;
            }
            set
            {
                this.contextMenu = value;
            }
        }

        [Browsable(false)]
        public IntPtr Handle
        {
            get
            {
                return this.window.Handle;
            }
        }

        [Description("The icon to display in the notification area."), Category("Appearance"), DefaultValue(null)]
        public Icon Icon
        {
            get
            {
                return this.icon;
            }
            set
            {
                // Re-sends the entry with the current visibility. Setting null while the icon is
                // shown removes the tray entry, and setting the first icon while Visible is true
                // adds it.
                if (this.icon != value)
                {
                    this.icon = value;
                    this.UpdateIcon(this.visible);
                }
            }
        }

        [Browsable(false)]
        public bool IsSupported
        {
            get
            {
                return this.IsPlatformSupported();
            }
        }

        [DefaultValue(null), Category("Appearance"), Description("The text that will be displayed when the mouse hovers over the icon.")]
        public string Text
        {
            get
            {
                return this.text;
            }
            set
            {
                // Null is stored as empty, so the field holds a string after any set and an empty
                // tooltip is sent.
                if (value == null)
                {
                    value = string.Empty;
                }
                if (!value.Equals(this.text))
                {
                    // At most 63 characters are accepted; a 64-character string throws before any
                    // state changes.
                    if (value.Length > 0x3f)
                    {
                        throw new ArgumentException("Text length must be less than 64 characters long.");
                    }
                    this.text = value;
                    // The shell is refreshed only when the entry exists; otherwise the new text is
                    // sent on the next add.
                    if (this.added)
                    {
                        this.UpdateIcon(this.visible);
                    }
                }
            }
        }

        public int Timeout
        {
            get
            {
                return this.timeout;
            }
            set
            {
                // Clamps to 10000..30000, so 5000 becomes 10000, 45000 becomes 30000 and 15000
                // stays. The field starts at 0 until this setter runs.
                if (value < 0x2710)
                {
                    this.timeout = 0x2710;
                }
                else if (value > 0x7530)
                {
                    this.timeout = 0x7530;
                }
                else
                {
                    this.timeout = value;
                }
            }
        }

        [Description("Determines whether the control is visible or hidden."), Category("Behavior"), DefaultValue(true)]
        public bool Visible
        {
            get
            {
                return this.visible;
            }
            set
            {
                if (this.visible != value)
                {
                    // UpdateIcon takes the new state as its argument, so it runs before the field
                    // changes. Hiding deletes the entry; showing adds it only if an icon is set.
                    this.UpdateIcon(value);
                    this.visible = value;
                }
            }
        }

        public BalloonNotifyIcon()
        {
            this.InitializeComponent();
            // The window must exist before UpdateIcon, which creates its handle when the icon is
            // to be shown. With no icon yet, nothing is added to the tray.
            this.window = new NotifyIconNativeWindow(this);
            this.UpdateIcon(this.visible);
            // Registers the shell's TaskbarCreated message and stores its id in a static field
            // shared by all instances.
            WM_TASKBARCREATED = NativeMethods.RegisterWindowMessage("TaskbarCreated");
        }

        private bool IsPlatformSupported()
        {
            // True when the running OS version is at least 5.0.2195.
            Version version = new Version("5.0.2195");
            return (Environment.OSVersion.Version >= version);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (this.components != null)
                {
                    this.components.Dispose();
                }
                if (this.window != null)
                {
                    // Clearing the icon first means that any update that follows sends no icon,
                    // which deletes an added entry before the window handle is destroyed.
                    this.icon = null;
                    // Assigning through the property means that, if the entry is still added, the
                    // setter's update already deletes it. The UpdateIcon(false) call that follows
                    // then finds nothing to remove.
                    this.Text = "";  
                    this.UpdateIcon(false);
                    this.window.DestroyHandle();
                    this.window = null;
                    this.contextMenu = null;
                }
            }
            else if ((this.window != null) && (this.window.Handle != IntPtr.Zero))
            {
                // From a finalizer the handle's window cannot be destroyed on this thread. So
                // message 16 is posted to it and the handle is released without destroying it.
                NativeMethods.PostMessage(new HandleRef(this.window, this.window.Handle), 16, 0, 0);
                this.window.ReleaseHandle();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new Container();
        }

        [SecurityPermission(SecurityAction.LinkDemand, Flags=SecurityPermissionFlag.UnmanagedCode)]
        protected virtual void WndProc(ref Message msg)
        {
            // 0x800 is the callback message that UpdateIcon registers with the shell, which puts
            // the mouse message for the icon in LParam.
            if (msg.Msg == 0x800)
            {
                // Subtracting 0x200 (WM_MOUSEMOVE) gives 0 for a move, 1 to 3 for left down, up
                // and double-click, and 4 to 6 for the same right-button messages. For example,
                // LParam 0x204 becomes 4, a right-button press.
                switch ((msg.LParam.ToInt32() - 0x200))
                {
                    case 0:
                        this.WmMouseMove(ref msg);
                        return;

                    case 1:
                        this.WmMouseDown(ref msg, MouseButtons.Left, 1);
                        return;

                    case 2:
                        this.WmMouseUp(ref msg, MouseButtons.Left, 1);
                        return;

                    case 3:
                        this.WmMouseDown(ref msg, MouseButtons.Left, 2);
                        // A left double-click raises MouseDown with two clicks and then raises
                        // DoubleClick directly.
                        this.OnDoubleClick(EventArgs.Empty);
                        return;

                    case 4:
                        this.WmMouseDown(ref msg, MouseButtons.Right, 1);
                        return;

                    case 5:
                        // The menu is shown before MouseUp is raised. TrackPopupMenuEx returns
                        // only when the menu closes, so MouseUp handlers run after that.
                        if (this.contextMenu != null)
                        {
                            this.ShowContextMenu();
                        }
                        this.WmMouseUp(ref msg, MouseButtons.Right, 1);
                        return;

                    case 6:
                        this.WmMouseDown(ref msg, MouseButtons.Right, 2);
                        return;

                    // LParam 0x405, which the shell sends when the user clicks a balloon, is
                    // raised as BalloonClick.
                    case 0x205:
                        this.WmBalloonClick();
                        return;
                }
            }
            else if (msg.Msg == 0x111)
            {
                // A menu command carries the item id in the low word of WParam and a zero LParam.
                if (msg.LParam == IntPtr.Zero)
                {
                    // Passes the id to the internal WinForms Command.DispatchID through
                    // reflection, so the menu item registered under that id is run.
                    typeof(Control).Assembly.GetType("System.Windows.Forms.Command").InvokeMember("DispatchID", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Static | BindingFlags.InvokeMethod, null, null, new object[] { msg.WParam.ToInt32() & 0xffff });
                }
            }
            else if ((msg.Msg == 0x117) && (this.contextMenu != null))
            {
                // Message 0x117 (WM_INITMENUPOPUP) lets the ContextMenu's non-public
                // ProcessInitMenuPopup prepare the menu whose handle is in WParam.
                this.contextMenu.GetType().InvokeMember("ProcessInitMenuPopup", BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.InvokeMethod, null, this.contextMenu, new object[] { msg.WParam });
            }
        }

        public void ShowBalloon(string title, string text, BalloonIcon icon)
        {
            NOTIFYICONDATA iconData = new NOTIFYICONDATA();
            // The shell reads cbSize to tell which layout of the structure it received.
            iconData.cbSize = Marshal.SizeOf(iconData);
            iconData.hWnd = this.window.Handle;
            iconData.uID = this.id;
            // NIF_INFO marks only the balloon fields as valid, so this NIM_MODIFY call leaves the
            // icon and tooltip unchanged; it expects the icon to have already been added with the
            // same window handle and id.
            iconData.uFlags = NativeMethods.NIF_INFO;
            iconData.szInfoTitle = title;
            iconData.szInfo = text;
            // The BalloonIcon value goes straight into dwInfoFlags, which selects the icon shown
            // in the balloon.
            iconData.dwInfoFlags = icon;
            NativeMethods.Shell_NotifyIcon(NativeMethods.NIM_MODIFY, ref iconData);
        }

        private void UpdateIcon(bool showIconInTray)
        {
            // Locking the instance keeps two threads from both seeing added as false and both
            // sending NIM_ADD.
            lock (this)
            {
                // In the designer, no tray entry is created or removed.
                if (!this.DesignMode)
                {
                    NOTIFYICONDATA iconData = new NOTIFYICONDATA();
                    iconData.cbSize = Marshal.SizeOf(iconData);
                    iconData.uCallbackMessage = 0x800;
                    // NIF_MESSAGE and NIF_TIP make the callback message and tooltip valid; NIF_ICON is added
                    // below only when there is an icon handle to send.
                    iconData.uFlags = NativeMethods.NIF_MESSAGE | NativeMethods.NIF_TIP;
                    // A handle is created only when showing. When hiding an icon that was never
                    // shown, hWnd stays zero, and nothing is sent because added is false.
                    if (showIconInTray && (this.window.Handle == IntPtr.Zero))
                    {
                        this.window.CreateHandle(new CreateParams());
                    }
                    iconData.hWnd = this.window.Handle;
                    iconData.uID = this.id;
                    iconData.hIcon = IntPtr.Zero;
                    if (this.icon != null)
                    {
                        iconData.uFlags |= NativeMethods.NIF_ICON;
                        iconData.hIcon = this.icon.Handle;
                    }
                    iconData.szTip = this.text;
                    // NIM_ADD runs on first show and NIM_MODIFY after that; hiding or a null icon
                    // sends NIM_DELETE, but only if the icon was added, which keeps 'added' in
                    // step with the shell.
                    if (showIconInTray && (this.icon != null))
                    {
                        if (this.added)
                        {
                            NativeMethods.Shell_NotifyIcon(NativeMethods.NIM_MODIFY, ref iconData);
                        }
                        else
                        {
                            NativeMethods.Shell_NotifyIcon(NativeMethods.NIM_ADD, ref iconData);
                            this.added = true;
                        }
                    }
                    else if (this.added)
                    {
                        NativeMethods.Shell_NotifyIcon(NativeMethods.NIM_DELETE, ref iconData);
                        this.added = false;
                    }
                }
            }
        }

        private void ShowContextMenu()
        {
            if (this.contextMenu != null)
            {
                POINT lpPoint = new POINT();
                NativeMethods.GetCursorPos(ref lpPoint);
                // The window must be in the foreground for the popup menu to close when the user
                // clicks elsewhere.
                NativeMethods.SetForegroundWindow(new HandleRef(this.window, this.window.Handle));
                // Raises the menu's Popup event through its non-public OnPopup, so handlers can
                // adjust items before the menu is displayed.
                this.contextMenu.GetType().InvokeMember("OnPopup", BindingFlags.NonPublic | BindingFlags.InvokeMethod | BindingFlags.Instance, null, this.contextMenu, new object[] { EventArgs.Empty });
                // Opens at the cursor with flag 0x40 (TPM_RIGHTBUTTON) so right clicks can pick
                // items. Chosen commands come back to this window as WM_COMMAND.
                NativeMethods.TrackPopupMenuEx(new HandleRef(this.contextMenu, this.contextMenu.Handle), 0x40, lpPoint.x, lpPoint.y, new HandleRef(this.window, this.window.Handle), new TPMPARAMS());
                // Posting message 0 (WM_NULL) after the menu closes makes the window process a
                // message, so the next popup opens and dismisses properly.
                NativeMethods.PostMessage(new HandleRef(this.window, this.window.Handle), 0, IntPtr.Zero, IntPtr.Zero);
            }
        }

        private void WmMouseDown(ref Message m, MouseButtons button, int clicks)
        {
            // The coordinates are taken from the current cursor position.
            this.OnMouseDown(new MouseEventArgs(button, clicks, Control.MousePosition.X, Control.MousePosition.Y, 0)); 
        }

        private void WmMouseUp(ref Message m, MouseButtons button, int clicks)
        {
            // Only left-button releases raise Click or DoubleClick; right-button releases raise
            // just MouseUp.
            if (button == MouseButtons.Left)
            {
                if (clicks == 1)
                {
                    this.OnClick(EventArgs.Empty);
                }
                else if (clicks == 2)
                {
                    this.OnDoubleClick(EventArgs.Empty);
                }
            }
            this.OnMouseUp(new MouseEventArgs(button, clicks, Control.MousePosition.X, Control.MousePosition.Y, 0));
        }

        private void WmMouseMove(ref Message m)
        {
            // Reports whichever buttons are currently held, with a click count of 0.
            this.OnMouseMove(new MouseEventArgs(Control.MouseButtons, 0, Control.MousePosition.X, Control.MousePosition.Y, 0));
        }

        private void WmBalloonClick()
        {
            this.OnBalloonClick(EventArgs.Empty);
        }

        /// <summary>
        /// This is the only overridable raiser. Each raiser checks for null, so events with no
        /// subscribers are skipped.
        /// </summary>
        protected virtual void OnMouseDown(MouseEventArgs e)
        {
            if (this.mouseDown != null)
            {
                this.mouseDown(this, e);
            }
        }

        private void OnMouseUp(MouseEventArgs e)
        {
            if (this.mouseUp != null)
            {
                this.mouseUp(this, e);
            }
        }

        private void OnMouseMove(MouseEventArgs e)
        {
            if (this.mouseMove != null)
            {
                this.mouseMove(this, e);
            }
        }

        private void OnClick(EventArgs e)
        {
            if (this.click != null)
            {
                this.click(this, e);
            }
        }

        private void OnDoubleClick(EventArgs e)
        {
            if (this.doubleClick != null)
            {
                this.doubleClick(this, e);
            }
        }

        private void OnBalloonClick(EventArgs e)
        {
            if (this.balloonClick != null)
            {
                this.balloonClick(this, e);
            }
        }

        private IContainer components;
        private Icon icon;
        /// <summary>
        /// Together with the window handle, this identifies the entry to the shell. Each instance
        /// has its own window, so the shared id does not clash.
        /// </summary>
        private int id = 1;
        private string text;
        /// <summary>
        /// Starts true, so the icon appears as soon as an Icon is assigned.
        /// </summary>
        private bool visible = true;
        /// <summary>
        /// True between a NIM_ADD and the matching NIM_DELETE.
        /// </summary>
        private bool added;
        private NotifyIconNativeWindow window;
        private ContextMenu contextMenu;
        private static int WM_TASKBARCREATED;
        private int timeout;
    }
}
