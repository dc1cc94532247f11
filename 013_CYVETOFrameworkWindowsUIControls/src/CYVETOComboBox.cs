/*
 * Lays a borderless TextBox over a DropDownList ComboBox so they act as one control: the inner
 * ComboBox holds the items and data binding, while the TextBox holds the text the user sees and
 * edits. Picking an item copies its text into the TextBox, moves focus there and raises
 * SelectedIndexChanged, and every TextBox change is raised again as this control's TextChanged.
 * Layout keeps the list at full size with the TextBox covering all of it but the arrow, and
 * DropDownStyle decides whether the TextBox accepts typing.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI.Controls
{
	public class CYVETOComboBox : System.Windows.Forms.Control
	{
		public event EventHandler SelectedIndexChanged;

		/// <summary>
		/// Inset of the TextBox from the top-left corner, so it sits inside the ComboBox's border.
		/// </summary>
		private const int Textbox_Border = 2;
		/// <summary>
		/// Width left uncovered on the right, so the ComboBox's drop-down arrow stays visible and
		/// clickable.
		/// </summary>
		private const int Combo_Arrow_Width = 24;

		/// <summary>
		/// Only governs whether keystrokes reach the TextBox; the inner ComboBox always stays
		/// DropDownList.
		/// </summary>
		private ComboBoxStyle m_ComboBoxStyle = ComboBoxStyle.DropDown;
		private TextBox m_TextBox;
		private ComboBox m_ComboBox;
		
		public CYVETOComboBox() : base()
		{
			this.Layout += new LayoutEventHandler(this.CYVETOComboBox_Layout);

			m_TextBox = new TextBox();
			m_ComboBox = new ComboBox();
			
			SuspendLayout();
			
			m_TextBox.Text = "";
			m_TextBox.BorderStyle = BorderStyle.None;
			this.Controls.Add(m_TextBox);
			m_TextBox.KeyPress += new KeyPressEventHandler(this.TextBox_KeyPress);
			m_TextBox.Validating +=new System.ComponentModel.CancelEventHandler(TextBox_Validating);
			m_TextBox.Validated +=new EventHandler(TextBox_Validated);
			m_TextBox.TextChanged +=new EventHandler(TextBox_TextChanged);

			// DropDownList gives the inner ComboBox no edit box of its own, and with TabStop off,
			// Tab moves focus to the TextBox only.
			m_ComboBox.DropDownStyle = ComboBoxStyle.DropDownList;
			m_ComboBox.TabStop = false;
			this.Controls.Add(m_ComboBox);
			m_ComboBox.KeyDown += new KeyEventHandler(this.ComboBox_KeyDown);
			m_ComboBox.SelectedIndexChanged += new EventHandler(this.ComboBox_SelectedIndexChanged);
			
			ResumeLayout();

			// The children are separate controls, so this handler copies the Enabled state onto
			// both of them.
			EnabledChanged += new EventHandler(CYVETOComboBox_EnabledChanged);
		}

		#region Event handlers

		private void OnSelectedIndexChanged()
		{
			if (SelectedIndexChanged != null)
			{
				SelectedIndexChanged(this, new EventArgs());	
			}
		}

		#endregion
		#region Properties

		[Browsable(false)]
		public TextBox TextBox
		{
			get
			{
				return m_TextBox;
			}
		}

		[Browsable(false)]
		public ComboBox ComboBox
		{
			get
			{
				return m_ComboBox;
			}
		}

		[Category("Appearance")]
		[DefaultValue(ComboBoxStyle.DropDown)]
		public ComboBoxStyle DropDownStyle
		{
			get 
			{
				return m_ComboBoxStyle;
			}
			set 
			{
				// Simple is rejected with NotSupportedException and the current style is kept.
				if (value == ComboBoxStyle.Simple)
				{
					throw new NotSupportedException("ComboBoxStyle.Simple is not supported");
				}

				m_ComboBoxStyle = value; 
			}
		}

		/// <summary>
		/// Text is read and written through the TextBox, not the inner ComboBox, so it may differ
		/// from the selected item's display text.
		/// </summary>
		[DefaultValue("")]
		public override string Text
		{
			
			get
			{
				return m_TextBox.Text;
			}
			set
			{
				m_TextBox.Text = value;
			}
		}

		[Category("Appearance")]
		[DefaultValue(HorizontalAlignment.Left)]
		public HorizontalAlignment TextAlign
		{
			get
			{
				return m_TextBox.TextAlign;
			}
			set
			{
				m_TextBox.TextAlign = value;
			}
		}

		#region ComboBox Databinding

		[DefaultValue("")]
		[Editor("System.Windows.Forms.Design.DataMemberFieldEditor, System.Design, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", typeof(System.Drawing.Design.UITypeEditor))]
		[TypeConverterAttribute("System.Windows.Forms.Design.DataMemberFieldConverter, System.Design, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[Category("Data")]
		public string DisplayMember
		{
			get
			{
				return m_ComboBox.DisplayMember;
			}
			set
			{
				m_ComboBox.DisplayMember = value;
			}
		}

		[Editor("System.Windows.Forms.Design.DataMemberFieldEditor, System.Design, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", typeof(System.Drawing.Design.UITypeEditor))]
		[DefaultValue("")]
		[Category("Data")]
		public string ValueMember
		{
			get
			{
				return m_ComboBox.ValueMember;
			}
			set
			{
				m_ComboBox.ValueMember = value;
			}
		}

		[Category("Data")]
		[RefreshProperties(RefreshProperties.Repaint)]
		[TypeConverterAttribute("System.Windows.Forms.Design.DataSourceConverter, System.Design, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[DefaultValue(null)]
		public object DataSource
		{
			get
			{
				return m_ComboBox.DataSource;
			}
			set
			{
				m_ComboBox.DataSource = value;
			}
		}

		[DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)]
		[DefaultValue(null)]
		[Category("Data")]
		[RefreshProperties(RefreshProperties.Repaint)]
		[Editor("System.Windows.Forms.Design.ListControlStringCollectionEditor, System.Design, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", typeof(System.Drawing.Design.UITypeEditor))]
		public ComboBox.ObjectCollection Items
		{
			// Returns the inner ComboBox's own collection, so adding or removing items changes the
			// list directly.
			get
			{
				return m_ComboBox.Items;
			}
		}

		#endregion
		#endregion
		#region Event Handler

		private void CYVETOComboBox_Layout(object sender, LayoutEventArgs e)
		{
			// For a client size of 120x21, the ComboBox fills 120x21 at (0,0) and the TextBox sits
			// at (2,2) with size 96x21, leaving the 24-pixel arrow uncovered.
			m_ComboBox.Location = new Point(0, 0);
			m_ComboBox.Size = this.ClientSize;
			m_TextBox.Location = new Point(Textbox_Border , Textbox_Border);
			m_TextBox.Size = new Size(ClientSize.Width - Combo_Arrow_Width, ClientSize.Height);
		}

		private void TextBox_KeyPress(object sender, KeyPressEventArgs e)
		{
			switch (m_ComboBoxStyle)
			{
				case ComboBoxStyle.DropDown:
					break;

				case ComboBoxStyle.DropDownList:
					// In DropDownList mode every typed character is discarded, so the text changes
					// only when an item is picked; in DropDown mode typing passes through.
					e.Handled = true;
					break;
			}
		}

		private void CYVETOComboBox_EnabledChanged(object sender, EventArgs e)
		{
			m_TextBox.Enabled = Enabled;
			m_ComboBox.Enabled = Enabled;
		}

		private void ComboBox_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (m_ComboBox.SelectedItem == null)
			{
				m_TextBox.Text = string.Empty;
			}
			else if (m_ComboBox.SelectedItem.GetType() == typeof(string))
			{
				m_TextBox.Text = m_ComboBox.SelectedItem.ToString();
			}
			else
			{
				// For non-string items the text shows the value, not the display text;
				// without a value (no DataSource) the item itself is shown.
				m_TextBox.Text = (m_ComboBox.SelectedValue != null ? m_ComboBox.SelectedValue : m_ComboBox.SelectedItem).ToString();
			}
			// Focus goes back to the TextBox, and the event is raised only after the text has been
			// updated, so handlers read the new text.
			m_TextBox.Select();
			OnSelectedIndexChanged();
		}

		private void ComboBox_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Escape)
			{
				// Escape while the list has focus sends focus back to the TextBox.
				m_TextBox.Select();
			}
		}

		private void TextBox_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{
		}

		private void TextBox_Validated(object sender, EventArgs e)				
		{
		}

		private void TextBox_TextChanged(object sender, EventArgs e)
		{
			// Without this forwarding, this control's TextChanged would never fire, because its
			// own Text property is the TextBox's text.
			OnTextChanged(e);
		}

		#endregion
	}
}
