<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CharacterColumnRuleOptionsControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CharacterColumnRuleOptionsControl))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.rdbCaption = New System.Windows.Forms.RadioButton
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(19, 34)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 13)
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(41, 33)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(390, 44)
        Me.lblDescription.TabIndex = 11
        Me.lblDescription.Text = "Recommended - Use NOT NULL constraint and allow empty strings instead of allowing" & _
            " null values + Fix Data"
        '
        'rdbCaption
        '
        Me.rdbCaption.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbCaption.Checked = True
        Me.rdbCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdbCaption.Location = New System.Drawing.Point(0, 0)
        Me.rdbCaption.Name = "rdbCaption"
        Me.rdbCaption.Size = New System.Drawing.Size(434, 39)
        Me.rdbCaption.TabIndex = 10
        Me.rdbCaption.TabStop = True
        Me.rdbCaption.Tag = "7"
        Me.rdbCaption.Text = "07. Columns (character) – Do not allow Nulls in character fields (recommended) + F" & _
            "ix Data"
        Me.rdbCaption.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbCaption.UseVisualStyleBackColor = True
        '
        'CharacterColumnRuleOptionsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.rdbCaption)
        Me.Name = "CharacterColumnRuleOptionsControl"
        Me.Size = New System.Drawing.Size(434, 77)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents rdbCaption As System.Windows.Forms.RadioButton

End Class
