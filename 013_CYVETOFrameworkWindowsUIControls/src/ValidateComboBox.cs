/*
 * A combo box that checks whether the user has entered or chosen a value, and marks a failure with
 * an ErrorProvider icon. Verify runs ValidateMyself, which sets the pass flag and then shows or
 * clears the error. ShowError creates the provider on first use and adds it to components, so it
 * is disposed with the control.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using CYVETO.Framework.WindowsUI.Controls.Interface;

namespace CYVETO.Framework.WindowsUI.Controls
{
    public class ValidateComboBox : System.Windows.Forms.ComboBox, IValidatable
	{
		/// <summary> 
		/// 必需的设计器变量。
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// When false, every check passes.
		/// </summary>
		private bool m_mustEntry;
		private const string m_defaultFailedMessage = "Please input a valid value.";
		private System.Windows.Forms.ErrorProvider m_errorProvider;
		private bool m_isPassValidating;
		private bool m_trimWhiteSpace = true;
        private string m_validateFailedMessage = m_defaultFailedMessage;
		public ValidateComboBox()
		{
			// 该调用是 Windows.Forms 窗体设计器所必需的。
			InitializeComponent();
		}

		/// <summary> 
		/// 清理所有正在使用的资源。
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

		#region 组件设计器生成的代码
		/// <summary> 
		/// 设计器支持所需的方法 - 不要使用代码编辑器修改
		/// 此方法的内容。
		/// </summary>
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
		}
		#endregion

		protected override void OnPaint(PaintEventArgs pe)
		{
			base.OnPaint (pe);
		}

		#region --- IValidatable 接口方法及属性 ----
		
		[Category("Validating"), EditorBrowsable(EditorBrowsableState.Always),
		Bindable(true), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
		Browsable(true),	DefaultValue(false)]
		public bool MustEntry
		{
			get
			{	
				return m_mustEntry;
			}
			set
			{
				m_mustEntry = value;
				// Turning the requirement off removes any error icon already shown.
				if (!m_mustEntry)
					ClearError();
			}
		}

		[Browsable(true), Bindable(true), Category("Validating"), EditorBrowsable(EditorBrowsableState.Always),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),DefaultValue(m_defaultFailedMessage)]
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

		[Category("Validating"), EditorBrowsable(EditorBrowsableState.Always),
		Bindable(true), DefaultValue(true), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
		Browsable(true)]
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
		
		public bool Verify()
		{
			ValidateMyself();
			return m_isPassValidating;
		}

		public void ShowError()
		{
			if (m_errorProvider == null)
			{
				// Created lazily, so a control that never fails never allocates a provider.
				m_errorProvider = new ErrorProvider();
				m_errorProvider.BlinkStyle = ErrorBlinkStyle.BlinkIfDifferentError;
				this.components.Add(m_errorProvider);
			}

			// An empty message falls back to the default text.
			m_errorProvider.SetError(this, ValidateFailedMessage==string.Empty? m_defaultFailedMessage:ValidateFailedMessage);
		}

		public void ClearError()
		{
			if (m_errorProvider != null)
				m_errorProvider.SetError(this, string.Empty);
		}

		#endregion

		private void ValidateComboBox_Validating(object sender, CancelEventArgs e)
		{
			ValidateMyself();
		}

		private void ValidateMyself()
		{
			if (MustEntry)
			{
				// A drop-down list passes only when an item is selected. Editable styles check
				// Text instead: with TrimWhiteSpace true the text "  " fails, and with it false
				// the same text passes.
				if (this.DropDownStyle == ComboBoxStyle.DropDownList)
					m_isPassValidating =  this.SelectedIndex >= 0;
				else
					m_isPassValidating =  TrimWhiteSpace? this.Text.Trim().Length > 0: this.Text.Length > 0;
			}
			else
			{
				m_isPassValidating = true;
			}
			
			// Clears first so each run starts with no error; a failure then sets the current
			// message.
			ClearError();
			if (!m_isPassValidating)
				ShowError();
			else
				ClearError();
		}
    }

}
