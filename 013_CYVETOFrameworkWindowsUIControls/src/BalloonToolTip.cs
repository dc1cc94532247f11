using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using System.Collections;
using System.ComponentModel;
using System.Drawing;

namespace CYVETO.Framework.WindowsUI.Controls
{
	/// <summary>
	/// The designer shows a ToolTip property on every control, backed by GetToolTip and SetToolTip;
	/// CanExtend accepts any Control.
	/// </summary>
	[ProvideProperty("ToolTip", typeof (Control))]
	[ToolboxBitmap(typeof(BalloonToolTip), "BalloonToolTip.bmp")]
	public class BalloonToolTip : System.ComponentModel.Component, IExtenderProvider
	{
		#region NativeWindow

		/// <summary>
		/// A helper class for showing the tool tip.
		/// </summary>
		private sealed class ToolTipNativeWindow : NativeWindow
		{
			/// <summary>
			/// The associated parent Tooltip which background is drawn for.
			/// </summary>
			private BalloonToolTip owner;

			/// <summary>
			/// Creates for class for the specified Tooltip.
			/// </summary>
			/// <param name="owner">The tool tip associated to this new instance.</param>
			public ToolTipNativeWindow(BalloonToolTip owner)
			{
				// The parent tooltip is kept but never read here; all state stays on the
				// BalloonToolTip.
				this.owner = owner;
			}
			/// <summary>
			/// Gets a value indicating whether a handle has been created for this window.
			/// </summary>
			/// <returns>true if a handle has been created for this window; otherwise, false.</returns>
			public bool IsHandleCreated
			{
				get
				{
					return this.Handle != IntPtr.Zero;
				}
			}

			/// <summary>
			/// Creates the native window.
			/// </summary>
			/// <param name="topLevelControl">The parentt control to this class.</param>
			public void CreateHandle(IWin32Window topLevelControl)
			{
				// The window is created as a child popup of the top-level control, so it is
				// destroyed with it and must be recreated when that control changes.
				CreateHandle(GetCreateParams(topLevelControl));
				HandleRef hRef = new HandleRef(this, Handle);
				// Always show tool tip on top of everything
				NativeMethods.SetWindowPos(hRef, NativeMethods.HWND_TOPMOST, 0, 0, 0, 0, NativeMethods.SWP_NOMOVE | NativeMethods.SWP_NOSIZE | NativeMethods.SWP_NOACTIVATE);
			}

			/// <summary>
			/// Gets the required creation parameters when the control handle is created.
			/// </summary>
			/// <returns>A CreateParams that includes the required creation parameters when the handle to the control is created.</returns>
			public CreateParams GetCreateParams(IWin32Window topLevelControl)
			{     
				CreateParams createParams = new CreateParams();            

				// Requires a top-level control with a handle; a null argument throws here before
				// any window exists.
				createParams.Parent = topLevelControl.Handle;

				createParams.ClassName = NativeMethods.TOOLTIPS_CLASS;

				// It is pertinent to use -MININT for defining WS_POPUP for being able to
				// create window with no border
				createParams.Style   =  NativeMethods.WS_POPUP | NativeMethods.TTS_BALLOON;
				// No extended styles; topmost placement is applied afterwards by SetWindowPos in
				// CreateHandle.
				createParams.ExStyle =	0;
            
				// We must explicity set this to null as we're registered as a custom class. passing Caption = GetType().Name;  
				// would come out as a caption on the tooltip which we dont want       
				createParams.Caption = null;            

				return createParams;
			}
		}
		#endregion

		#region Fields
		/// <summary>
		/// Hash with all controls and their tool tips
		/// </summary>
		private Hashtable tools = new Hashtable();
		/// <summary>
		/// Hash with all the controls with created regions.
		/// </summary>
		private Hashtable created = new Hashtable();
		/// <summary>
		/// The container holding all components
		/// </summary>
		private System.ComponentModel.Container components;
		/// <summary>
		/// The helper class for contolling the tool tip window.
		/// </summary>
		private ToolTipNativeWindow nativeWindow;
		/// <summary>
		/// The alignment of the tool tip.
		/// </summary>
		private ContentAlignment alignment = System.Drawing.ContentAlignment.BottomLeft;	
		/// <summary>
		/// The control which is the parent of all the other controls.
		/// </summary>
		private Control topLevelControl;
		/// <summary>
		/// Indicates whether the ToolTip has been deactivated.
		/// </summary>
		private bool active = true;
		/// <summary>
		/// Indicates whether absolute positioning should be used.
		/// </summary>
		private bool absolute;
		/// <summary>
		/// If true the tip will always be displayed.
		/// </summary>
		private bool showAlways;
		/// <summary>
		/// The icon displayed in the balloon.
		/// </summary>
		private BalloonIcon icon;
		/// <summary>
		/// The title displayed in the balloon.
		/// </summary>
		private string title;
		#endregion

		#region Properties
		/// <summary>
		/// Gets and sets the alignment of the tooltip.
		/// </summary>
		/// <returns>The alignment of the balloon related to its parent control.</returns>
		[ DefaultValue( ContentAlignment.BottomLeft )]
		[ Category( "Appearance" )]
		[ Description( "The alignment of the balloon relative to the parent control." )]
		public ContentAlignment Alignment	
		{
			get
			{
				return this.alignment;
			}
			set
			{
				this.alignment = value;
			}
		}

		/// <summary>
		/// Gets or sets whether absolute positioning should be used.
		/// </summary>
		/// <returns>True indicates that absolute positioning should be used.</returns>
		[ Category( "Appearance" )]
		[ Description( "Indicates whether absolute positioning should be used." )]
		[ DefaultValue( false )]
		public bool Absolute
		{
			get
			{
				return this.absolute;
			}
			set
			{
				this.absolute = value;
			}
		}

		/// <summary>
		/// Gets or sets if the tool tip is active.
		/// </summary>
		/// <returns>True indicates that the tool tip is active.</returns>
		[ Category( "Behavior" )]
		[ DefaultValue( true )]
		[ Description( "Determines if the tool tip is active. A tip will only appear if the tool tip has been activated.")]
		public bool Active
		{
			get 
			{
				return this.active;
			}
			set 
			{
				if (this.active != value)
				{
					this.active = value;
				
					// In design mode, or before the native window exists, only the field changes;
					// CreateHandle sends the stored state once the window is made.
					if (!this.DesignMode && this.nativeWindow.IsHandleCreated)
					{
						// Send a message to change the state
						HandleRef hRef = new HandleRef(this.nativeWindow, this.nativeWindow.Handle);
						NativeMethods.SendMessage(hRef, NativeMethods.TTM_ACTIVATE, value ? 1 : 0, 0);
					}
				}
			}
		}


		/// <summary>
		/// Gets and sets whether or not tool tips are shown if the mouse is not over the parent control.
		/// </summary>
		/// <returns>True indicator that the tips are always to be shown.</returns>
		[ Description( "Indicates whether tooltips should always be displayed, even if the mouse is not over the control." )]
		[ Category( "Behavior" )]
		[ DefaultValue( false )]
		public bool ShowAlways
		{
			get
			{
				return this.showAlways;
			}
			set
			{
				if (value != this.showAlways) 
				{
					this.showAlways = value;
					if (this.nativeWindow.IsHandleCreated) 
					{
						// The track or subclass flags are chosen per tool in GetTOOLINFO, so every
						// tool must be added again; RecreateHandle clears the created set and
						// re-adds all regions.
						this.RecreateHandle();
					}
				}
			}
		}

		/// <summary>
		/// Gets or sets the title of the balloon.
		/// </summary>
		/// <returns>The title of the balloon.</returns>
		[ Category( "Appearance" )]
		[ DefaultValue( null ),
		Description( "The title displayed in the balloon. This cannot be longer than 100 characters.")]
		public string Title 
		{
			get 
			{
				return this.title;
			}
			set 
			{
				if (value != this.title) 
				{
					this.title = value;
					if (this.nativeWindow.IsHandleCreated)
					{
						foreach (Control control in this.tools.Keys) 
						{
							if (control.IsHandleCreated)
							{
								// Reading Handle creates the native window if it does not exist
								// yet.
								HandleRef hRef = new HandleRef(this, this.Handle);
								// The same message goes to the single tooltip window once per
								// control with a handle, not once per control's own window.
								NativeMethods.SendMessage(hRef, NativeMethods.TTM_SETTITLE, (int)this.icon, this.title);
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Gets or sets the icon of the balloon.
		/// </summary>
		/// <returns>The icon of the balloon.</returns>
		[ Description( "The icon displayed in the balloon.")]
		[ DefaultValue( BalloonIcon.None )]
		[ Category( "Appearance" )]
		public BalloonIcon Icon 
		{
			get 
			{
				return this.icon;
			}
			set 
			{
				if (value != this.icon) 
				{
					this.icon = value;
					if (this.nativeWindow.IsHandleCreated)
					{
						foreach (Control control in this.tools.Keys) 
						{
							if (control.IsHandleCreated)
							{
								HandleRef hRef = new HandleRef(this, this.Handle);
								//Update the tooltip in case our control has changed.
								TOOLINFO toolInfo = this.GetTOOLINFO(control, (string)this.tools[control]);
								NativeMethods.SendMessage(hRef, NativeMethods.TTM_SETTITLE, (int)this.icon, this.title);
							}
						}
					}
				}
			}
		}
		
		/// <summary>
		/// Gets the handle of this window
		/// </summary>
		private IntPtr Handle 
		{
			get 
			{
				// Lazy creation: any read of Handle may create the window, which needs
				// TopLevelControl to be non-null.
				if (!this.nativeWindow.IsHandleCreated) 
				{
					this.CreateHandle();
				}
				return this.nativeWindow.Handle;
			}
		}
		#endregion

		#region Constructors

		/// <summary>
		/// Initializes a new instance of the <see cref="BalloonToolTip"></see> class.
		/// </summary>
		public BalloonToolTip()
		{
			InitializeComponent();
			this.nativeWindow = new ToolTipNativeWindow(this);
		}
		
		/// <summary>
		/// Initializes a new instance of the <see cref="BalloonToolTip"></see> class.
		/// </summary>
		/// <param name="container">The base component class for the ToolTip.</param>
		public BalloonToolTip(System.ComponentModel.IContainer container) 
			: this()
		{
			container.Add(this);
		}

		#endregion

		#region Methods

		/// <summary>
		/// Disposes of the resources, other than memory, used by the ToolTip.
		/// </summary>
		/// <param name="disposing">True to release both managed and unmanaged resources; false to release only unmanaged resources.</param>
		protected override void Dispose( bool disposing )
		{
			if(disposing)
			{
				if(components != null)
				{
					components.Dispose();
				}
				// Reads the NativeWindow handle directly, so disposing never creates a window just
				// to destroy it.
				if (this.nativeWindow.Handle != IntPtr.Zero) 
				{
					this.nativeWindow.DestroyHandle();
				}
			}
			base.Dispose( disposing );
		}

		/// <summary>
		/// <para>
		/// This function initializes the <see cref="BalloonToolTip"></see> control.</para>
		/// </summary>
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
		}

		/// <summary>
		/// Gets the tool tip being shown for this control
		/// </summary>
		/// <param name="control">The control which tool tip you want to have</param>
		/// <returns>Returns the tool tip text shown for this control</returns>
		[ DefaultValue( "" )]
		[ Description( "Determines the tool tip shown when the mouse hovers over the control.")]
		[ Category( "Appearance" )]
		public string GetToolTip(Control control) 
		{
			// Controls never given a caption are absent from the table, so null maps to an empty
			// string.
			string tip = (string) this.tools[control];
			if (tip == null) 
			{
				return string.Empty;
			}
			else 
			{
				return tip;
			}
		}

		/// <summary>
		/// Setting the tooltip for a specific control
		/// </summary>
		/// <param name="control">Which control you want to have the tool tip</param>
		/// <param name="caption">What tool tip it should show</param>
		public void SetToolTip(Control control, string caption) 
		{
			if (control == null) 
			{
				throw new ArgumentNullException("control");
			}

			bool alreadyExists = false;
			bool removed = false;

			if (this.tools.ContainsKey(control)) 
			{
				alreadyExists = true;
			}

			// A null or empty caption means removal; it is never stored, so a tip's presence in
			// tools always implies non-empty text.
			if (caption == null || caption.Length == 0) 
			{
				removed = true;
			}

		
			// Removing a control that has no tip changes nothing.
			if (alreadyExists && removed != false) 
			{
				this.tools.Remove(control);
			}
			else if (!removed) 
			{
				this.tools[control] = caption;
			}

			if (!alreadyExists && !removed) 
			{
				// Add new tooltip
				if (this.nativeWindow.IsHandleCreated)
				{
					//Since we can't modify a created tootlip class style, we recreate the whole tooltip.
					this.DestroyHandle();
					this.created.Clear();
					// Recreate and re-add the existing tips before hooking events; the new control
					// is added to the fresh window as soon as its handles exist.
					this.CreateHandle();
					this.CreateAllRegions();
				}
				
				// Hooking up some events to capture control_HandleCreated & control_HandleDestroyed
				control.HandleCreated += new EventHandler(this.control_HandleCreated);
				control.HandleDestroyed += new EventHandler(this.control_HandleDestroyed);

				if (control.IsHandleCreated)
				{
					// The handle already exists, so HandleCreated will not fire; add the region
					// now.
					this.control_HandleCreated(control, EventArgs.Empty);
				}
			}
			else 
			{
				bool topLevelCreated = control.IsHandleCreated && 
					this.TopLevelControl != null &&
					this.TopLevelControl.IsHandleCreated;

				// Control already has a tooltip.
				if (alreadyExists && !removed && topLevelCreated != false && !DesignMode) 
				{
					// Just an update to the current tooltip
					HandleRef hRef = new HandleRef(this, this.Handle);
					TOOLINFO ti = this.GetTOOLINFO(control, caption);
					int ret = NativeMethods.SendMessage(hRef, NativeMethods.TTM_SETTOOLINFO, 0, ref ti);
					// Only a non-zero result counts as failure here, while TTM_ADDTOOL treats zero
					// as failure.
					if (ret != 0) 
					{
						throw new InvalidOperationException("Failed to add the tip to the native balloon tool tip control.");
					}
					if (this.showAlways)
					{
						this.SetTrackActive(control);
					}
				}
				else if (alreadyExists) 
				{
					// Unhook control from events and remove from tooltip hash if removed
					if (removed && !DesignMode) 
					{
						// Removing a delegate that was never added is harmless, so VisibleChanged
						// can be removed even when showAlways was off.
						control.HandleCreated -= new EventHandler(this.control_HandleCreated);
						control.HandleDestroyed -= new EventHandler(this.control_HandleDestroyed);
						control.VisibleChanged -= new EventHandler(this.control_VisibleChanged);
						if (control.IsHandleCreated) 
						{
							this.control_HandleDestroyed(control, EventArgs.Empty);
						}
					}
				}
			}
		}

		/// <summary>
		/// Creates the handle for the window and makes it a topmost window.
		/// </summary>
		private void CreateHandle() 
		{
			// TopLevelControl may be null here if no attached control has a parent or is a
			// top-level form.
			this.nativeWindow.CreateHandle(this.TopLevelControl);
			HandleRef hRef = new HandleRef(this, this.Handle);
			// A fresh window starts active, so the stored Active state is reapplied.
			NativeMethods.SendMessage(hRef, NativeMethods.TTM_ACTIVATE, this.active ? 1 : 0, 0);
		}

		/// <summary>
		/// If we are hiding all Tooltips, we recreate our handle and remove our control regions
		/// if neccessary.
		/// </summary>
		private void RecreateHandle() 
		{
			if (!this.DesignMode) 
			{
				if (this.nativeWindow.IsHandleCreated) 
				{
					this.nativeWindow.DestroyHandle();
				}
				this.created.Clear();
				this.CreateHandle();
				this.CreateAllRegions();
			}
		}

		/// <summary>
		/// Gets the tool info struct for the specific control and tool tip
		/// </summary>
		/// <param name="control">The control for which you want the tool info struct</param>
		/// <param name="text">The tool tip for the tool info struct</param>
		/// <returns>A tool info struct for the control and the tool tip</returns>
		private TOOLINFO GetTOOLINFO(Control control, string text) 
		{
			TOOLINFO ti = new TOOLINFO();
			ti.cbSize = Marshal.SizeOf(ti);
			// With TTF_IDISHWND, uId holds the control's handle and identifies the tool; reading
			// control.Handle creates that handle if missing.
			ti.uFlags = NativeMethods.TTF_IDISHWND;
			if (this.absolute) 
			{
				ti.uFlags |= NativeMethods.TTF_ABSOLUTE;
			}

			if (this.showAlways) 
			{
				// Tracking tips stay shown until TTM_TRACKACTIVATE turns them off; otherwise the
				// tooltip subclasses the control and follows the mouse.
				ti.uFlags |= NativeMethods.TTF_TRACK;
			}
			else 
			{
				ti.uFlags |= NativeMethods.TTF_TRANSPARENT | NativeMethods.TTF_SUBCLASS;
			}
	
			ti.hwnd = IntPtr.Zero;
			ti.uId = control.Handle;
			ti.lpszText = text;
			
			return ti;
		}

		/// <summary>
		/// Activates and positions the Tip on the control based on the indicated
		/// PopupLocation and offset values.
		/// </summary>
		private void SetTrackActive(Control control)
		{
			TOOLINFO toolInfo = this.GetTOOLINFO(control, null);
			POINT p = new POINT();
			int lParam;
			Form form;
			HandleRef hRef;

			switch (alignment)
			{
				case ContentAlignment.TopLeft:
				case ContentAlignment.MiddleLeft:
				case ContentAlignment.BottomLeft:
					// Points are 5 pixels in from the left or right edge and 8 from the top or
					// bottom; e.g. a 100x20 control with BottomRight gives (95, 12) in client
					// coordinates.
					p.x = 5;
					break;
				case ContentAlignment.TopCenter:
				case ContentAlignment.MiddleCenter:
				case ContentAlignment.BottomCenter:
					p.x = control.Width / 2;
					break;
				case ContentAlignment.TopRight:
				case ContentAlignment.MiddleRight:
				case ContentAlignment.BottomRight:
					p.x = control.Width - 5;
					break;
			}

			switch(alignment)
			{
				case ContentAlignment.TopLeft:
				case ContentAlignment.TopCenter:
				case ContentAlignment.TopRight:
					p.y = 8;
					break;
				case ContentAlignment.MiddleLeft:
				case ContentAlignment.MiddleCenter:
				case ContentAlignment.MiddleRight:
					p.y = control.Height / 2;
					break;
				case ContentAlignment.BottomLeft:
				case ContentAlignment.BottomCenter:
				case ContentAlignment.BottomRight:
					p.y = control.Height - 8;
					break;
			}

			// Point to Screen Coords:_
			NativeMethods.ClientToScreen(control.Handle, ref p);

			// Hook up events on parent control to make sure the Tip is hidden
			// when parent are not visible, moving, loosing focus etc.
			control.VisibleChanged += new EventHandler(this.control_VisibleChanged);
			// Each call adds another handler, so repeated calls stack duplicate Move and
			// Deactivate subscriptions.
			this.topLevelControl.Move += new EventHandler(this.topLevelControl_Move);

			// Check for a parent form and hook additional event to it.
			if (this.topLevelControl is Form) 
			{
				form = (Form) this.topLevelControl;
				form.Deactivate += new EventHandler(this.topLevelForm_Deactivate);
			}

			// Set tool tip position
			lParam = (p.y << 16) + p.x;
			hRef = new HandleRef(this, this.Handle);
			NativeMethods.SendMessage(hRef, NativeMethods.TTM_TRACKPOSITION, 0, lParam);

			// Activate tool tip
			NativeMethods.SendMessage(hRef, NativeMethods.TTM_TRACKACTIVATE, this.showAlways ? 1 : 0, ref toolInfo);
		}
		

		/// <summary>
		/// Removes all tool tips
		/// </summary>
		public void RemoveAll() 
		{
			foreach (Control control in this.tools.Keys) 
			{
				TOOLINFO ti = this.GetTOOLINFO(control, null);
				// Reading the NativeWindow handle does not create a window, unlike the private
				// Handle property.
				HandleRef hRef = new HandleRef(this.nativeWindow, this.nativeWindow.Handle);
				NativeMethods.SendMessage(hRef, NativeMethods.TTM_DELTOOL, 0, ref ti);
				
				control.HandleCreated -= new EventHandler(this.control_HandleCreated);
				control.HandleDestroyed -= new EventHandler(this.control_HandleDestroyed);
				control.VisibleChanged -= new EventHandler(this.control_VisibleChanged);
			}
			// The window is destroyed last, after all tools and event hooks are gone; the next
			// SetToolTip starts from scratch.
			this.created.Clear();
			this.tools.Clear();
			this.ClearTopLevelControlEvents();
			this.topLevelControl = null;
			if (this.nativeWindow.IsHandleCreated) 
			{
				this.nativeWindow.DestroyHandle();
			}
		
		}
		/// <summary>
		/// Creates the region for a specific control
		/// </summary>
		/// <param name="control">The control where the region is created</param>
		private void CreateRegion(Control control) 
		{			
			string tip = this.GetToolTip(control);
			bool haveTip = tip.Length > 0;
			bool topLevelCreated = control.IsHandleCreated && 
				this.TopLevelControl != null &&
				this.TopLevelControl.IsHandleCreated;

			// The created set keeps a control from being added twice to the native window.
			if (!this.created.ContainsKey(control))
			{
				if (haveTip) 
				{
					// Without handles the tool is not added; control_MouseMove or
					// topLevelControl_HandleCreated retries later.
					if (topLevelCreated && !DesignMode) 
					{
						HandleRef hRef = new HandleRef(this, this.Handle);
						TOOLINFO ti = this.GetTOOLINFO(control, tip);
						int ret = NativeMethods.SendMessage(hRef, NativeMethods.TTM_ADDTOOL, 0, ref ti);
						if (ret == 0) 
						{
							throw new InvalidOperationException("Failed to add the tip to the native balloon tool tip control.");
						}
						if( this.title!=null && this.title.Length > 0 && this.icon != BalloonIcon.None)
						{
							NativeMethods.SendMessage(hRef, NativeMethods.TTM_SETTITLE, (int)this.icon, this.title);
						}
						this.created[control] = control;
					}
				}
			}

			// Runs on every call once the tool has been added, and re-hooks events each time.
			if (this.showAlways && this.created.ContainsKey(control)) 
			{
				this.SetTrackActive(control);
			}
			
			if (control.IsHandleCreated && this.topLevelControl == null) 
			{
				// Removing before adding keeps at most one MouseMove handler per control.
				control.MouseMove -= new MouseEventHandler(this.control_MouseMove);
				control.MouseMove += new MouseEventHandler(this.control_MouseMove);
			}
		}

		/// <summary>
		/// Recreates the regions on all controls
		/// </summary>
		private void CreateAllRegions() 
		{
			foreach (Control control in this.tools.Keys) 
			{
				this.CreateRegion(control);
			}
		}

		/// <summary>
		/// Removing a tool tip from a control.
		/// </summary>
		/// <param name="control">Which control you want to remove the tool tip from</param>
		private void DestroyRegion(Control control) 
		{
			// The native window is part of the check so that reading Handle below never creates a
			// window during teardown.
			bool topLevelCreated = control.IsHandleCreated && 
				this.nativeWindow.IsHandleCreated && 
				this.topLevelControl != null && 
				this.topLevelControl.IsHandleCreated;

			if (this.created.ContainsKey(control))
			{
				if (topLevelCreated && !DesignMode) 
				{
					TOOLINFO ti = this.GetTOOLINFO(control, null);
					HandleRef hRef = new HandleRef(this, this.Handle);
					NativeMethods.SendMessage(hRef, NativeMethods.TTM_DELTOOL, 0, ref ti);
					// The entry stays in created when handles are missing, so later calls still
					// see the tool as added.
					this.created.Remove(control);
				}
			}
		}

		/// <summary>
		/// Destroys the handle to the underlying tool tip window
		/// </summary>
		private void DestroyHandle() 
		{
			if (this.nativeWindow.IsHandleCreated) 
			{
				this.nativeWindow.DestroyHandle();
			}		
		}

		/// <summary>
		/// Removes top level control events.
		/// </summary>
		private void ClearTopLevelControlEvents() 
		{		
			if (this.topLevelControl != null) 
			{
				this.topLevelControl.ParentChanged -= new EventHandler(this.topLevelControl_ParentChanged);
				this.topLevelControl.HandleCreated -= new EventHandler(this.topLevelControl_HandleCreated);
				this.topLevelControl.HandleDestroyed -= new EventHandler(this.topLevelControl_HandleDestroyed);
				this.topLevelControl.Move -= new EventHandler(this.topLevelControl_Move);
				if (this.topLevelControl is Form) 
				{
					Form form;
					form = (Form) this.topLevelControl;
					form.Deactivate -= new EventHandler(this.topLevelForm_Deactivate);
				}
			}
		}

		/// <summary>
		/// Hides all tooltips.
		/// </summary>
		private void HideAll() 
		{
			// Only tools actually added to the native window are deactivated.
			foreach (Control control in this.created.Keys) 
			{
				HandleRef hRef = new HandleRef(this, this.Handle);
				TOOLINFO ti = this.GetTOOLINFO(control, (string)this.tools[control]);
				NativeMethods.SendMessage(hRef, NativeMethods.TTM_TRACKACTIVATE, 0, ref ti);
			}
		}
		#endregion

		#region Events
		/// <summary>
		/// Event which indicates that the control has changed its visibility, so that we can update tooltip
		/// </summary>
		/// <param name="sender">Reference to the control which visibility has changed</param>
		/// <param name="e">EventArgs which you should never use</param>
		private void control_VisibleChanged(object sender, EventArgs e) 
		{
			Control control = (Control) sender;
			// Only hiding removes the tool; becoming visible again relies on CreateRegion being
			// called later.
			if (!control.Visible) 
			{							
				this.DestroyRegion(control);
			}
		}

		/// <summary>
		/// Event fired after control gets created, to update the tool tip
		/// </summary>
		/// <param name="sender">Reference to the control which handle has been created</param>
		/// <param name="e">EventArgs which you should never use</param>
		private void control_HandleCreated(object sender, EventArgs e) 
		{           
			CreateRegion((Control)sender);
		}

		/// <summary>
		/// Event fired after control gets destroyed, to update the tool tip
		/// </summary>
		/// <param name="sender">Reference to the control which handle has been destroyed</param>
		/// <param name="e">EventArgs which you should never use</param>
		private void control_HandleDestroyed(object sender, EventArgs e) 
		{			
			DestroyRegion((Control)sender);
		}
	
		/// <summary>
		/// Handle the MouseMove to ensure the logic is applied regarding Mouse entering/leaving controls and displaying the tooltip.
		/// </summary>
		/// <param name="sender">The form</param>
		/// <param name="e">The MouseEventArgs</param>
		private void control_MouseMove(object sender, MouseEventArgs e)    
		{
			Control control = (Control) sender;
			// Retries adding the tool once all handles exist, then unhooks itself so this check
			// stops running on every move.
			if (!this.created.ContainsKey(control) && control.IsHandleCreated && this.TopLevelControl != null) 
			{
				this.CreateRegion(control);
			}
			if (this.created.ContainsKey(control)) 
			{
				control.MouseMove -= new MouseEventHandler(this.control_MouseMove);
			}
		}

		/// <summary>
		/// Event fired after control gets created, to update region positions
		/// </summary>
		/// <param name="sender">Reference to the control which handle has been created</param>
		/// <param name="e">EventArgs which you should never use</param>
		private void topLevelControl_HandleCreated(object sender, EventArgs e) 
		{		
			this.CreateAllRegions();
		}

		/// <summary>
		/// Event fired after control gets destroyed, so we can remove the region
		/// </summary>
		/// <param name="sender">Reference to the control which handle has been destroyed</param>
		/// <param name="e">EventArgs which you should never use</param>
		private void topLevelControl_HandleDestroyed(object sender, EventArgs e) 
		{		
			this.DestroyHandle();
		}

		/// <summary>
		/// Event fired after control gets created, to update region positions
		/// </summary>
		/// <param name="sender">Reference to the control which handle has been created</param>
		/// <param name="e">EventArgs which you should never use</param>
		private void topLevelControl_ParentChanged(object sender, EventArgs e) 
		{
			// Clears the cache so the next read walks the parents again and re-hooks the new
			// top-level control.
			this.ClearTopLevelControlEvents();
			topLevelControl = null;
			topLevelControl = this.TopLevelControl;
		}

		/// <summary>
		/// Event fired whenever the parent control moves. This is to make sure we hide the tooltip.
		/// </summary>
		/// <param name="sender">Reference to the control which handle has been created</param>
		/// <param name="e">EventArgs which you should never use</param>
		private void topLevelControl_Move(object sender, EventArgs e) 
		{
			if (this.showAlways) 
			{
				this.HideAll();
			}
		}

		/// <summary>
		/// Event fired whenever the top level form is deactivated. This is to make sure we hide the tip.
		/// </summary>
		/// <param name="sender">Reference to the control which handle has been created</param>
		/// <param name="e">EventArgs which you should never use</param>
		private void topLevelForm_Deactivate(object sender, EventArgs e) 
		{
			if (this.showAlways) 
			{
				this.HideAll();
			}
		}

		/// <summary>
		/// Gets the top level control from one of the controls which has attached a tool tip.
		/// </summary>
		private Control TopLevelControl 
		{
			get 
			{
				if (this.topLevelControl != null) 
				{
					return this.topLevelControl;
				}

				foreach (Control c in this.tools.Keys) 
				{
                    // A top-level form with a tip is itself the top-level control.
                    if ( c!=null && c is Form )
                    {
                        Form form = (Form) c;
						if (form.TopLevel) 
						{
							this.topLevelControl = c;
							break;
						}
					}

					// Otherwise climb to the outermost parent; the first attached control that has
					// a parent decides the result.
					if (c != null && c.Parent != null) 
					{
						Control control = c;
						while (control.Parent != null) 
						{
							control = control.Parent;
						}
						this.topLevelControl = control;
						if (this.topLevelControl != null) 
						{
							break;
						}
					}
				}
				
				if (this.topLevelControl != null) 
				{
					this.topLevelControl.HandleCreated += new EventHandler(this.topLevelControl_HandleCreated);
					this.topLevelControl.HandleDestroyed += new EventHandler(this.topLevelControl_HandleDestroyed);
				
					// The handle already exists, so HandleCreated will not fire; add all regions
					// now.
					if (this.topLevelControl.IsHandleCreated)
					{
						this.topLevelControl_HandleCreated(this.topLevelControl, EventArgs.Empty);
					}
					this.topLevelControl.ParentChanged += new EventHandler(this.topLevelControl_ParentChanged);
				}
				return this.topLevelControl;
			}
		}
		#endregion

		/// <summary>
		/// Specifies whether this object can provide its extender properties to the specified object.
		/// </summary>
		/// <param name="extendee">The <see cref="T:System.Object"></see> to receive the extender properties.</param>
		/// <returns>
		/// true if this object can provide extender properties to the specified object; otherwise, false.
		/// </returns>
		public bool CanExtend(object extendee)
		{
			return extendee is Control;
		}
	}
}
