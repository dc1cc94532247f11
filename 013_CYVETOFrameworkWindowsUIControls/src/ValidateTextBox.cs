/*
 * A TextBox that checks for required input and marks a failure with an ErrorProvider icon. Verify
 * runs ValidateMyself, which stores the pass or fail result and then shows or clears the error.
 * The ErrorProvider is created on the first failure and added to components, so Dispose releases
 * it together with the control.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using CYVETO.Framework.WindowsUI.Controls.Interface;

namespace CYVETO.Framework.WindowsUI.Controls
{
	public class ValidateTextBox : System.Windows.Forms.TextBox, IValidatable
	{
		#region Private fields
		/// <summary>
		/// Also serves as the designer default for ValidateFailedMessage and as the fallback when
		/// that message is an empty string.
		/// </summary>
		private const string m_defaultFailedMessage = "Please input a valid value.";
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
		private bool m_mustEntry = false;
		private ErrorProvider m_errorProvider;
		/// <summary>
		/// Result of the most recent ValidateMyself run; it stays false until the first validation.
		/// </summary>
		private bool m_isPassValidating = false;
		private bool m_trimWhiteSpace = true;
		private string m_validateFailedMessage = m_defaultFailedMessage;
		#endregion

		public ValidateTextBox()
		{
			// This call is required by the Windows.Forms Form Designer.
			InitializeComponent();
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
		}
		#endregion

		protected override void OnPaint(PaintEventArgs pe)
		{
			// Calling the base class OnPaint
			base.OnPaint(pe);
		}

		#region Public properties
		[DefaultValue(false)]
		[Category("Validating")]
		[Browsable(true)]
		[EditorBrowsable(EditorBrowsableState.Always)]
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public bool MustEntry
		{
			get
			{
				return m_mustEntry;
			}
			set
			{
				// Turning MustEntry off removes any error already shown, because an optional box
				// can never fail.
				m_mustEntry = value;
				if (!m_mustEntry)
				{
					ClearError();
				}
			}
		}

		[Browsable(true)]
		[DefaultValue(m_defaultFailedMessage)]
		[Category("Validating")]
		[EditorBrowsable(EditorBrowsableState.Always)]
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public string ValidateFailedMessage
		{
			get
			{
				return m_validateFailedMessage;
			}
			set
			{
				m_validateFailedMessage = value;
			}
		}

		[Browsable(true)]
		[Bindable(true)]
		[EditorBrowsable(EditorBrowsableState.Always)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[Category("Validating")]
		[DefaultValue(true)]
		public bool TrimWhiteSpace
		{
			get
			{
				return m_trimWhiteSpace;
			}
			set
			{
				m_trimWhiteSpace = value;
			}
		}
		#endregion

		#region Public methods

		/// <summary>
		/// The result is recomputed from the current text on every call, never taken from an
		/// earlier run.
		/// </summary>
		public bool Verify()
		{
			ValidateMyself();
			return m_isPassValidating;
		}

		public void ShowError()
		{
			// The ErrorProvider is created lazily on the first error and added to components, so
			// disposing the control disposes it too.
			if (m_errorProvider == null)
			{
				m_errorProvider = new ErrorProvider();
				m_errorProvider.BlinkStyle = ErrorBlinkStyle.BlinkIfDifferentError;
				components.Add(m_errorProvider);
			}		
			m_errorProvider.SetError(this, ValidateFailedMessage == string.Empty ? m_defaultFailedMessage : ValidateFailedMessage);

		}

		/// <summary>
		/// Does nothing if no error has ever been shown, since the provider does not exist yet.
		/// </summary>
		public void ClearError()
		{
			if (m_errorProvider != null)
			{
				m_errorProvider.SetError(this, string.Empty);
			}					
		}
		#endregion

		#region Events Handler
		private void ValidateTextBox_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			ValidateMyself();
		}				
		#endregion

		private void ValidateMyself()
		{
			// For example, with MustEntry on and Text "  ", trimming leaves length 0, so
			// validation fails; with TrimWhiteSpace off the length is 2, so it passes. With
			// MustEntry off it always passes.
			m_isPassValidating = (!MustEntry || (TrimWhiteSpace ? Text.Trim().Length > 0: Text.Length > 0));
			ClearError();

			if (!m_isPassValidating)
			{
				ShowError();
			}
            else
            {
                ClearError();
            }
		}
	}
}
