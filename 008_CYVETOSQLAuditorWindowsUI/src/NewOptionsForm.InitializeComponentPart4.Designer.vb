Option Compare Text

Partial Public Class NewOptionsForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewOptionsForm))
        '
        'tpgInvalidCharInData
        '
        Me.tpgInvalidCharInData.Text = "Data - Invalid"
        Me.tpgInvalidCharInData.UseVisualStyleBackColor = True
        '
        'PictureBox21
        '
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(15, 14)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox21.TabIndex = 44
        Me.PictureBox21.TabStop = False
        '
        'linkInvalidCharInData
        '
        Me.linkInvalidCharInData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkInvalidCharInData.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.linkInvalidCharInData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkInvalidCharInData.LinkArea = New System.Windows.Forms.LinkArea(75, 4)
        Me.linkInvalidCharInData.Location = New System.Drawing.Point(56, 14)
        Me.linkInvalidCharInData.Name = "linkInvalidCharInData"
        Me.linkInvalidCharInData.Size = New System.Drawing.Size(553, 35)
        Me.linkInvalidCharInData.TabIndex = 43
        Me.linkInvalidCharInData.TabStop = True
        Me.linkInvalidCharInData.Tag = "http://www.rules.example/Standards/Rules/RulesToBetterSQLServerDatabases.aspx#Inv" & _
            "alidCharInData"
        Me.linkInvalidCharInData.Text = "Check the invalid characters (or special words) in character column data.  more"
        Me.linkInvalidCharInData.UseCompatibleTextRendering = True
        '
        'btnResetInvalidCharInData
        '
        Me.btnResetInvalidCharInData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetInvalidCharInData.Location = New System.Drawing.Point(529, 411)
        Me.btnResetInvalidCharInData.Name = "btnResetInvalidCharInData"
        Me.btnResetInvalidCharInData.Size = New System.Drawing.Size(75, 23)
        Me.btnResetInvalidCharInData.TabIndex = 42
        Me.btnResetInvalidCharInData.Text = "&Reset"
        Me.btnResetInvalidCharInData.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pnlInvalidCharInDataCheckInvalidChars)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.rdbInvalidCharInDataCheckWords)
        Me.GroupBox2.Controls.Add(Me.rdbInvalidCharInDataCheckChars)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtInvalidCharInDataSpecialWords)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(589, 339)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Check Options"
        '
        'pnlInvalidCharInDataCheckInvalidChars
        '
        Me.pnlInvalidCharInDataCheckInvalidChars.Controls.Add(Me.Label7)
        Me.pnlInvalidCharInDataCheckInvalidChars.Controls.Add(Me.Label10)
        Me.pnlInvalidCharInDataCheckInvalidChars.Controls.Add(Me.chkInvalidCharInDataChr9)
        Me.pnlInvalidCharInDataCheckInvalidChars.Controls.Add(Me.chkInvalidCharInDataChr10)
        Me.pnlInvalidCharInDataCheckInvalidChars.Controls.Add(Me.chkInvalidCharInDataChr13)
        Me.pnlInvalidCharInDataCheckInvalidChars.Controls.Add(Me.chkInvalidCharInDataUnrecognizedChar)
        Me.pnlInvalidCharInDataCheckInvalidChars.Controls.Add(Me.chkInvalidCharInDataSelectAllDefaultChar)
        Me.pnlInvalidCharInDataCheckInvalidChars.Controls.Add(Me.txtInvalidCharInDataInvalidCharString)
        Me.pnlInvalidCharInDataCheckInvalidChars.Controls.Add(Me.txtInvalidCharInDataOtherChar)
        Me.pnlInvalidCharInDataCheckInvalidChars.Controls.Add(Me.Label12)
        Me.pnlInvalidCharInDataCheckInvalidChars.Location = New System.Drawing.Point(18, 42)
        Me.pnlInvalidCharInDataCheckInvalidChars.Name = "pnlInvalidCharInDataCheckInvalidChars"
        Me.pnlInvalidCharInDataCheckInvalidChars.Size = New System.Drawing.Size(568, 148)
        Me.pnlInvalidCharInDataCheckInvalidChars.TabIndex = 55
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Selected:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(27, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Others:"
        '
        'chkInvalidCharInDataChr9
        '
        Me.chkInvalidCharInDataChr9.AutoSize = True
        Me.chkInvalidCharInDataChr9.Checked = True
        Me.chkInvalidCharInDataChr9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvalidCharInDataChr9.Location = New System.Drawing.Point(465, 34)
        Me.chkInvalidCharInDataChr9.Name = "chkInvalidCharInDataChr9"
        Me.chkInvalidCharInDataChr9.Size = New System.Drawing.Size(80, 17)
        Me.chkInvalidCharInDataChr9.TabIndex = 32
        Me.chkInvalidCharInDataChr9.Text = "(\t) char(9)"
        Me.chkInvalidCharInDataChr9.UseVisualStyleBackColor = True
        '
        'chkInvalidCharInDataChr10
        '
        Me.chkInvalidCharInDataChr10.AutoSize = True
        Me.chkInvalidCharInDataChr10.Checked = True
        Me.chkInvalidCharInDataChr10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvalidCharInDataChr10.Location = New System.Drawing.Point(335, 34)
        Me.chkInvalidCharInDataChr10.Name = "chkInvalidCharInDataChr10"
        Me.chkInvalidCharInDataChr10.Size = New System.Drawing.Size(86, 17)
        Me.chkInvalidCharInDataChr10.TabIndex = 33
        Me.chkInvalidCharInDataChr10.Text = "(\n) char(10)"
        Me.chkInvalidCharInDataChr10.UseVisualStyleBackColor = True
        '
        'chkInvalidCharInDataChr13
        '
        Me.chkInvalidCharInDataChr13.AutoSize = True
        Me.chkInvalidCharInDataChr13.Checked = True
        Me.chkInvalidCharInDataChr13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvalidCharInDataChr13.Location = New System.Drawing.Point(195, 34)
        Me.chkInvalidCharInDataChr13.Name = "chkInvalidCharInDataChr13"
        Me.chkInvalidCharInDataChr13.Size = New System.Drawing.Size(88, 17)
        Me.chkInvalidCharInDataChr13.TabIndex = 34
        Me.chkInvalidCharInDataChr13.Text = "(\r) char(13)"
        Me.chkInvalidCharInDataChr13.UseVisualStyleBackColor = True
        '
        'chkInvalidCharInDataUnrecognizedChar
        '
        Me.chkInvalidCharInDataUnrecognizedChar.AutoSize = True
        Me.chkInvalidCharInDataUnrecognizedChar.Checked = True
        Me.chkInvalidCharInDataUnrecognizedChar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvalidCharInDataUnrecognizedChar.Location = New System.Drawing.Point(40, 34)
        Me.chkInvalidCharInDataUnrecognizedChar.Name = "chkInvalidCharInDataUnrecognizedChar"
        Me.chkInvalidCharInDataUnrecognizedChar.Size = New System.Drawing.Size(136, 17)
        Me.chkInvalidCharInDataUnrecognizedChar.TabIndex = 30
        Me.chkInvalidCharInDataUnrecognizedChar.Tag = "口"
        Me.chkInvalidCharInDataUnrecognizedChar.Text = "(口) unrecognized char"
        Me.chkInvalidCharInDataUnrecognizedChar.UseVisualStyleBackColor = True
        '
        'chkInvalidCharInDataSelectAllDefaultChar
        '
        Me.chkInvalidCharInDataSelectAllDefaultChar.AutoSize = True
        Me.chkInvalidCharInDataSelectAllDefaultChar.Checked = True
        Me.chkInvalidCharInDataSelectAllDefaultChar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvalidCharInDataSelectAllDefaultChar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkInvalidCharInDataSelectAllDefaultChar.Location = New System.Drawing.Point(28, 11)
        Me.chkInvalidCharInDataSelectAllDefaultChar.Name = "chkInvalidCharInDataSelectAllDefaultChar"
        Me.chkInvalidCharInDataSelectAllDefaultChar.Size = New System.Drawing.Size(297, 18)
        Me.chkInvalidCharInDataSelectAllDefaultChar.TabIndex = 31
        Me.chkInvalidCharInDataSelectAllDefaultChar.Tag = "ALL"
        Me.chkInvalidCharInDataSelectAllDefaultChar.Text = "Select &all pre defined invalid characters (recommended)"
        Me.chkInvalidCharInDataSelectAllDefaultChar.UseVisualStyleBackColor = True
        '
        'txtInvalidCharInDataInvalidCharString
        '
        Me.txtInvalidCharInDataInvalidCharString.AcceptsReturn = True
        Me.txtInvalidCharInDataInvalidCharString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInvalidCharInDataInvalidCharString.Location = New System.Drawing.Point(77, 99)
        Me.txtInvalidCharInDataInvalidCharString.Multiline = True
        Me.txtInvalidCharInDataInvalidCharString.Name = "txtInvalidCharInDataInvalidCharString"
        Me.txtInvalidCharInDataInvalidCharString.ReadOnly = True
        Me.txtInvalidCharInDataInvalidCharString.Size = New System.Drawing.Size(471, 38)
        Me.txtInvalidCharInDataInvalidCharString.TabIndex = 28
        '
        'txtInvalidCharInDataOtherChar
        '
        Me.txtInvalidCharInDataOtherChar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInvalidCharInDataOtherChar.Location = New System.Drawing.Point(77, 63)
        Me.txtInvalidCharInDataOtherChar.Name = "txtInvalidCharInDataOtherChar"
        Me.txtInvalidCharInDataOtherChar.Size = New System.Drawing.Size(290, 21)
        Me.txtInvalidCharInDataOtherChar.TabIndex = 27
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(373, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(176, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Note: Allow multiples, e.g. +=@#$"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(91, 315)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(368, 15)
        Me.Label17.TabIndex = 54
        Me.Label17.Text = "Note: you can use commas to allow multiples, e.g.  Magic,Tax"
        '
        'rdbInvalidCharInDataCheckWords
        '
        Me.rdbInvalidCharInDataCheckWords.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbInvalidCharInDataCheckWords.Location = New System.Drawing.Point(18, 196)
        Me.rdbInvalidCharInDataCheckWords.Name = "rdbInvalidCharInDataCheckWords"
        Me.rdbInvalidCharInDataCheckWords.Size = New System.Drawing.Size(391, 24)
        Me.rdbInvalidCharInDataCheckWords.TabIndex = 53
        Me.rdbInvalidCharInDataCheckWords.Text = "Check &special words"
        Me.rdbInvalidCharInDataCheckWords.UseVisualStyleBackColor = True
        '
        'rdbInvalidCharInDataCheckChars
        '
        Me.rdbInvalidCharInDataCheckChars.Checked = True
        Me.rdbInvalidCharInDataCheckChars.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbInvalidCharInDataCheckChars.Location = New System.Drawing.Point(18, 20)
        Me.rdbInvalidCharInDataCheckChars.Name = "rdbInvalidCharInDataCheckChars"
        Me.rdbInvalidCharInDataCheckChars.Size = New System.Drawing.Size(391, 24)
        Me.rdbInvalidCharInDataCheckChars.TabIndex = 53
        Me.rdbInvalidCharInDataCheckChars.TabStop = True
        Me.rdbInvalidCharInDataCheckChars.Text = "Check &invalid characters"
        Me.rdbInvalidCharInDataCheckChars.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(43, 226)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Words:"
        '
        'txtInvalidCharInDataSpecialWords
        '
        Me.txtInvalidCharInDataSpecialWords.AcceptsReturn = True
        Me.txtInvalidCharInDataSpecialWords.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInvalidCharInDataSpecialWords.Location = New System.Drawing.Point(93, 226)
        Me.txtInvalidCharInDataSpecialWords.Multiline = True
        Me.txtInvalidCharInDataSpecialWords.Name = "txtInvalidCharInDataSpecialWords"
        Me.txtInvalidCharInDataSpecialWords.Size = New System.Drawing.Size(469, 84)
        Me.txtInvalidCharInDataSpecialWords.TabIndex = 4
        '
        'tpgRelationships
        '
        Me.tpgRelationships.Controls.Add(Me.btnResetRelationships)
        Me.tpgRelationships.Controls.Add(Me.LinkNotForReplication)
        Me.tpgRelationships.Controls.Add(Me.LinkDeleteCascade)
        Me.tpgRelationships.Controls.Add(Me.LinkUpdateCascade)
        Me.tpgRelationships.Controls.Add(Me.Panel3)
        Me.tpgRelationships.Controls.Add(Me.Panel2)
        Me.tpgRelationships.Controls.Add(Me.Panel1)
        Me.tpgRelationships.Controls.Add(Me.Label13)
        Me.tpgRelationships.Controls.Add(Me.Label9)
        Me.tpgRelationships.Controls.Add(Me.Label11)
        Me.tpgRelationships.Controls.Add(Me.PictureBox5)
        Me.tpgRelationships.Controls.Add(Me.PictureBox4)
        Me.tpgRelationships.Controls.Add(Me.PictureBox6)
        Me.tpgRelationships.Location = New System.Drawing.Point(4, 58)
        Me.tpgRelationships.Name = "tpgRelationships"
        Me.tpgRelationships.Size = New System.Drawing.Size(623, 447)
        Me.tpgRelationships.TabIndex = 9
        Me.tpgRelationships.Tag = "27,28,29,30,31,32"
        Me.tpgRelationships.Text = "Relationships"
        Me.tpgRelationships.UseVisualStyleBackColor = True
        '
        'btnResetRelationships
        '
        Me.btnResetRelationships.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetRelationships.Location = New System.Drawing.Point(529, 411)
        Me.btnResetRelationships.Name = "btnResetRelationships"
        Me.btnResetRelationships.Size = New System.Drawing.Size(75, 23)
        Me.btnResetRelationships.TabIndex = 46
        Me.btnResetRelationships.Text = "&Reset"
        Me.btnResetRelationships.UseVisualStyleBackColor = True
        '
        'LinkNotForReplication
        '
        Me.LinkNotForReplication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkNotForReplication.AutoEllipsis = True
        Me.LinkNotForReplication.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkNotForReplication.LinkArea = New System.Windows.Forms.LinkArea(280, 4)
        Me.LinkNotForReplication.Location = New System.Drawing.Point(64, 294)
        Me.LinkNotForReplication.Name = "LinkNotForReplication"
        Me.LinkNotForReplication.Size = New System.Drawing.Size(544, 45)
        Me.LinkNotForReplication.TabIndex = 45
        Me.LinkNotForReplication.TabStop = True
        Me.LinkNotForReplication.Tag = "31"
        Me.LinkNotForReplication.Text = resources.GetString("LinkNotForReplication.Text")
        Me.LinkNotForReplication.UseCompatibleTextRendering = True
        '
        'LinkDeleteCascade
        '
        Me.LinkDeleteCascade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkDeleteCascade.AutoEllipsis = True
        Me.LinkDeleteCascade.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkDeleteCascade.LinkArea = New System.Windows.Forms.LinkArea(207, 4)
        Me.LinkDeleteCascade.Location = New System.Drawing.Point(64, 163)
        Me.LinkDeleteCascade.Name = "LinkDeleteCascade"
        Me.LinkDeleteCascade.Size = New System.Drawing.Size(539, 47)
        Me.LinkDeleteCascade.TabIndex = 39
        Me.LinkDeleteCascade.TabStop = True
        Me.LinkDeleteCascade.Tag = "29"
        Me.LinkDeleteCascade.Text = resources.GetString("LinkDeleteCascade.Text")
        Me.LinkDeleteCascade.UseCompatibleTextRendering = True
        '
        'LinkUpdateCascade
        '
        Me.LinkUpdateCascade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkUpdateCascade.AutoEllipsis = True
        Me.LinkUpdateCascade.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkUpdateCascade.LinkArea = New System.Windows.Forms.LinkArea(82, 4)
        Me.LinkUpdateCascade.Location = New System.Drawing.Point(64, 32)
        Me.LinkUpdateCascade.Name = "LinkUpdateCascade"
        Me.LinkUpdateCascade.Size = New System.Drawing.Size(542, 32)
        Me.LinkUpdateCascade.TabIndex = 33
        Me.LinkUpdateCascade.TabStop = True
        Me.LinkUpdateCascade.Tag = "27"
        Me.LinkUpdateCascade.Text = "Take advantage of ON UPDATE CASCADE to save application or stored procedure code." & _
            " more"
        Me.LinkUpdateCascade.UseCompatibleTextRendering = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.rdbNotUseNotForReplication)
        Me.Panel3.Controls.Add(Me.rdbUseNotForReplication)
        Me.Panel3.Location = New System.Drawing.Point(56, 341)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(553, 45)
        Me.Panel3.TabIndex = 43
        '
        'rdbNotUseNotForReplication
        '
        Me.rdbNotUseNotForReplication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbNotUseNotForReplication.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbNotUseNotForReplication.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbNotUseNotForReplication.Location = New System.Drawing.Point(8, 26)
        Me.rdbNotUseNotForReplication.Name = "rdbNotUseNotForReplication"
        Me.rdbNotUseNotForReplication.Size = New System.Drawing.Size(538, 18)
        Me.rdbNotUseNotForReplication.TabIndex = 44
        Me.rdbNotUseNotForReplication.Tag = "32"
        Me.rdbNotUseNotForReplication.Text = "Don't specify in relationships"
        Me.rdbNotUseNotForReplication.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbNotUseNotForReplication.UseVisualStyleBackColor = True
        '
        'rdbUseNotForReplication
        '
        Me.rdbUseNotForReplication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbUseNotForReplication.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbUseNotForReplication.Checked = True
        Me.rdbUseNotForReplication.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbUseNotForReplication.Location = New System.Drawing.Point(8, 3)
        Me.rdbUseNotForReplication.Name = "rdbUseNotForReplication"
        Me.rdbUseNotForReplication.Size = New System.Drawing.Size(539, 17)
        Me.rdbUseNotForReplication.TabIndex = 41
        Me.rdbUseNotForReplication.TabStop = True
        Me.rdbUseNotForReplication.Tag = "31"
        Me.rdbUseNotForReplication.Text = "Use NOT FOR &REPLICATION clause for relationships (recommended)"
        Me.rdbUseNotForReplication.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbUseNotForReplication.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdbDeleteCascade)
        Me.Panel2.Controls.Add(Me.rdbNotDeleteCascade)
        Me.Panel2.Location = New System.Drawing.Point(56, 211)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(553, 44)
        Me.Panel2.TabIndex = 42
        '
        'rdbDeleteCascade
        '
        Me.rdbDeleteCascade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbDeleteCascade.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbDeleteCascade.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbDeleteCascade.Location = New System.Drawing.Point(8, 3)
        Me.rdbDeleteCascade.Name = "rdbDeleteCascade"
        Me.rdbDeleteCascade.Size = New System.Drawing.Size(538, 18)
        Me.rdbDeleteCascade.TabIndex = 38
        Me.rdbDeleteCascade.Tag = "30"
        Me.rdbDeleteCascade.Text = "Use ON &DELETE CASCADE clause for relationships"
        Me.rdbDeleteCascade.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbDeleteCascade.UseVisualStyleBackColor = True
        '
        'rdbNotDeleteCascade
        '
        Me.rdbNotDeleteCascade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbNotDeleteCascade.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbNotDeleteCascade.Checked = True
        Me.rdbNotDeleteCascade.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbNotDeleteCascade.Location = New System.Drawing.Point(8, 24)
        Me.rdbNotDeleteCascade.Name = "rdbNotDeleteCascade"
        Me.rdbNotDeleteCascade.Size = New System.Drawing.Size(538, 17)
        Me.rdbNotDeleteCascade.TabIndex = 35
        Me.rdbNotDeleteCascade.TabStop = True
        Me.rdbNotDeleteCascade.Tag = "29"
        Me.rdbNotDeleteCascade.Text = "Don’t specify in relationships (recommended)"
        Me.rdbNotDeleteCascade.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbNotDeleteCascade.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdbNotUpdateCascade)
        Me.Panel1.Controls.Add(Me.rdbUpdateCascade)
        Me.Panel1.Location = New System.Drawing.Point(56, 78)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(553, 49)
        Me.Panel1.TabIndex = 41
        '
        'rdbNotUpdateCascade
        '
        Me.rdbNotUpdateCascade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbNotUpdateCascade.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbNotUpdateCascade.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbNotUpdateCascade.Location = New System.Drawing.Point(8, 24)
        Me.rdbNotUpdateCascade.Name = "rdbNotUpdateCascade"
        Me.rdbNotUpdateCascade.Size = New System.Drawing.Size(541, 21)
        Me.rdbNotUpdateCascade.TabIndex = 32
        Me.rdbNotUpdateCascade.Tag = "28"
        Me.rdbNotUpdateCascade.Text = "Don’t specify in relationships"
        Me.rdbNotUpdateCascade.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbNotUpdateCascade.UseVisualStyleBackColor = True
        '
        'rdbUpdateCascade
        '
        Me.rdbUpdateCascade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbUpdateCascade.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbUpdateCascade.Checked = True
        Me.rdbUpdateCascade.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbUpdateCascade.Location = New System.Drawing.Point(8, 2)
        Me.rdbUpdateCascade.Name = "rdbUpdateCascade"
        Me.rdbUpdateCascade.Size = New System.Drawing.Size(530, 17)
        Me.rdbUpdateCascade.TabIndex = 29
        Me.rdbUpdateCascade.TabStop = True
        Me.rdbUpdateCascade.Tag = "27"
        Me.rdbUpdateCascade.Text = "Use the ON &UPDATE CASCADE clause for relationships (recommended)"
        Me.rdbUpdateCascade.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdbUpdateCascade.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(15, 279)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(572, 15)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Relationships - NOT FOR REPLICATION"
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 147)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(572, 15)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Relationships - ON DELETE CASCADE"
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(572, 15)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Relationships - ON UPDATE CASCADE"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(16, 294)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.TabIndex = 44
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(19, 163)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.TabIndex = 44
        Me.PictureBox4.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(16, 32)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.TabIndex = 44
        Me.PictureBox6.TabStop = False
        '
        'tpgDatabaseCollation
        '
        Me.tpgDatabaseCollation.Controls.Add(Me.pnlCollationCheckOption)
        Me.tpgDatabaseCollation.Controls.Add(Me.pnlCollation)
        Me.tpgDatabaseCollation.Controls.Add(Me.Label14)
        Me.tpgDatabaseCollation.Controls.Add(Me.linkCollation)
        Me.tpgDatabaseCollation.Controls.Add(Me.btnResetCollation)
        Me.tpgDatabaseCollation.Controls.Add(Me.PictureBox13)
        Me.tpgDatabaseCollation.Location = New System.Drawing.Point(4, 58)
        Me.tpgDatabaseCollation.Name = "tpgDatabaseCollation"
        Me.tpgDatabaseCollation.Size = New System.Drawing.Size(623, 447)
        Me.tpgDatabaseCollation.TabIndex = 4
        Me.tpgDatabaseCollation.Tag = "42,43"
        Me.tpgDatabaseCollation.Text = "Database Collation"
        Me.tpgDatabaseCollation.UseVisualStyleBackColor = True
        Me.tpgDatabaseCollation.Visible = False
        '
        'pnlCollationCheckOption
        '
        Me.pnlCollationCheckOption.Controls.Add(Me.chkCollationAllColumns)
        Me.pnlCollationCheckOption.Controls.Add(Me.radCheckCollationAllDatabase)
        Me.pnlCollationCheckOption.Controls.Add(Me.radCheckCollationCurrentDatabase)
        Me.pnlCollationCheckOption.Location = New System.Drawing.Point(67, 310)
        Me.pnlCollationCheckOption.Name = "pnlCollationCheckOption"
        Me.pnlCollationCheckOption.Size = New System.Drawing.Size(537, 93)
        Me.pnlCollationCheckOption.TabIndex = 45
        Me.pnlCollationCheckOption.TabStop = False
        Me.pnlCollationCheckOption.Text = "Scope"
        '
        'chkCollationAllColumns
        '
        Me.chkCollationAllColumns.AutoSize = True
        Me.chkCollationAllColumns.Location = New System.Drawing.Point(40, 41)
        Me.chkCollationAllColumns.Name = "chkCollationAllColumns"
        Me.chkCollationAllColumns.Size = New System.Drawing.Size(212, 17)
        Me.chkCollationAllColumns.TabIndex = 2
        Me.chkCollationAllColumns.Text = "Include all columns in current database"
        Me.chkCollationAllColumns.UseVisualStyleBackColor = True
        '
        'radCheckCollationAllDatabase
        '
        Me.radCheckCollationAllDatabase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radCheckCollationAllDatabase.Location = New System.Drawing.Point(22, 63)
        Me.radCheckCollationAllDatabase.Name = "radCheckCollationAllDatabase"
        Me.radCheckCollationAllDatabase.Size = New System.Drawing.Size(304, 24)
        Me.radCheckCollationAllDatabase.TabIndex = 1
        Me.radCheckCollationAllDatabase.Text = "&All databases"
        '
        'radCheckCollationCurrentDatabase
        '
        Me.radCheckCollationCurrentDatabase.Checked = True
        Me.radCheckCollationCurrentDatabase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radCheckCollationCurrentDatabase.Location = New System.Drawing.Point(22, 18)
        Me.radCheckCollationCurrentDatabase.Name = "radCheckCollationCurrentDatabase"
        Me.radCheckCollationCurrentDatabase.Size = New System.Drawing.Size(384, 24)
        Me.radCheckCollationCurrentDatabase.TabIndex = 0
        Me.radCheckCollationCurrentDatabase.TabStop = True
        Me.radCheckCollationCurrentDatabase.Text = "Cu&rrent database (recommended)"
        '
        'pnlCollation
        '
        Me.pnlCollation.Controls.Add(Me.cboCollation)
        Me.pnlCollation.Controls.Add(Me.txtUSADefaultCollation)
        Me.pnlCollation.Controls.Add(Me.radDefaultUSA)
        Me.pnlCollation.Controls.Add(Me.txtNonUSACollation)
        Me.pnlCollation.Controls.Add(Me.radOtherCollation)
        Me.pnlCollation.Controls.Add(Me.radDefaultNonUSAEnglish)
        Me.pnlCollation.Location = New System.Drawing.Point(67, 179)
        Me.pnlCollation.Name = "pnlCollation"
        Me.pnlCollation.Size = New System.Drawing.Size(537, 120)
        Me.pnlCollation.TabIndex = 44
        Me.pnlCollation.TabStop = False
        Me.pnlCollation.Text = "Collation"
        '
        'cboCollation
        '
        Me.cboCollation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCollation.Enabled = False
        Me.cboCollation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboCollation.FormattingEnabled = True
        Me.cboCollation.Location = New System.Drawing.Point(134, 84)
        Me.cboCollation.Name = "cboCollation"
        Me.cboCollation.Size = New System.Drawing.Size(379, 21)
        Me.cboCollation.TabIndex = 16
        '
        'txtUSADefaultCollation
        '
        Me.txtUSADefaultCollation.Location = New System.Drawing.Point(134, 23)
        Me.txtUSADefaultCollation.Name = "txtUSADefaultCollation"
        Me.txtUSADefaultCollation.ReadOnly = True
        Me.txtUSADefaultCollation.Size = New System.Drawing.Size(379, 21)
        Me.txtUSADefaultCollation.TabIndex = 15
        Me.txtUSADefaultCollation.Text = "SQL_Latin1_General_CP1_CI_AS"
        '
        'radDefaultUSA
        '
        Me.radDefaultUSA.Checked = True
        Me.radDefaultUSA.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radDefaultUSA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDefaultUSA.Location = New System.Drawing.Point(22, 24)
        Me.radDefaultUSA.Name = "radDefaultUSA"
        Me.radDefaultUSA.Size = New System.Drawing.Size(167, 19)
        Me.radDefaultUSA.TabIndex = 13
        Me.radDefaultUSA.TabStop = True
        Me.radDefaultUSA.Tag = "SQL_Latin1_General_CP1_CI_AS"
        Me.radDefaultUSA.Text = "&USA Default"
        '
        'txtNonUSACollation
        '
        Me.txtNonUSACollation.Location = New System.Drawing.Point(134, 53)
        Me.txtNonUSACollation.Name = "txtNonUSACollation"
        Me.txtNonUSACollation.ReadOnly = True
        Me.txtNonUSACollation.Size = New System.Drawing.Size(379, 21)
        Me.txtNonUSACollation.TabIndex = 15
        Me.txtNonUSACollation.Text = "Latin1_General_CI_AS"
        '
        'radOtherCollation
        '
        Me.radOtherCollation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOtherCollation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radOtherCollation.Location = New System.Drawing.Point(22, 84)
        Me.radOtherCollation.Name = "radOtherCollation"
        Me.radOtherCollation.Size = New System.Drawing.Size(56, 20)
        Me.radOtherCollation.TabIndex = 14
        Me.radOtherCollation.Tag = ""
        Me.radOtherCollation.Text = "&Other"
        '
        'radDefaultNonUSAEnglish
        '
        Me.radDefaultNonUSAEnglish.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radDefaultNonUSAEnglish.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDefaultNonUSAEnglish.Location = New System.Drawing.Point(22, 54)
        Me.radDefaultNonUSAEnglish.Name = "radDefaultNonUSAEnglish"
        Me.radDefaultNonUSAEnglish.Size = New System.Drawing.Size(153, 20)
        Me.radDefaultNonUSAEnglish.TabIndex = 14
        Me.radDefaultNonUSAEnglish.Tag = "Latin1_General_CI_AS"
        Me.radDefaultNonUSAEnglish.Text = "&Non-USA Default"
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(16, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(587, 15)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "Database Collation - Collation of your database will be checked against..."
        '
        'linkCollation
        '
        Me.linkCollation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkCollation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.linkCollation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkCollation.LinkArea = New System.Windows.Forms.LinkArea(852, 4)
        Me.linkCollation.Location = New System.Drawing.Point(64, 33)
        Me.linkCollation.Name = "linkCollation"
        Me.linkCollation.Size = New System.Drawing.Size(539, 137)
        Me.linkCollation.TabIndex = 19
        Me.linkCollation.TabStop = True
        Me.linkCollation.Tag = "http://www.rules.example/Standards/Rules/RulesToBetterSQLServerDatabases.aspx#Col" & _
            "lation"
        Me.linkCollation.Text = resources.GetString("linkCollation.Text")
        Me.linkCollation.UseCompatibleTextRendering = True
        '
        'btnResetCollation
        '
        Me.btnResetCollation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetCollation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetCollation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetCollation.Location = New System.Drawing.Point(529, 411)
        Me.btnResetCollation.Name = "btnResetCollation"
        Me.btnResetCollation.Size = New System.Drawing.Size(75, 23)
        Me.btnResetCollation.TabIndex = 18
        Me.btnResetCollation.Text = "&Reset"
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(17, 34)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox13.TabIndex = 37
        Me.PictureBox13.TabStop = False
        '
        'dataEntryControl1
        '
        Me.dataEntryControl1.AcceptButton = CYVETO.Framework.WindowsUI.DataEntryButtons.OK
        Me.dataEntryControl1.ApplyButtonEnabled = True
        Me.dataEntryControl1.ApplyButtonVisible = True
        Me.dataEntryControl1.CancelButton = CYVETO.Framework.WindowsUI.DataEntryButtons.Cancel
        Me.dataEntryControl1.CancelButtonEnabled = True
        Me.dataEntryControl1.CancelButtonVisible = True
        Me.dataEntryControl1.Controls.Add(Me.Label20)
        Me.dataEntryControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dataEntryControl1.Location = New System.Drawing.Point(0, 515)
        Me.dataEntryControl1.Name = "dataEntryControl1"
        Me.dataEntryControl1.OKButtonEnabled = True
        Me.dataEntryControl1.OKButtonText = "OK"
        Me.dataEntryControl1.OKButtonVisible = True
        Me.dataEntryControl1.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.dataEntryControl1.RightMargin = 12
        Me.dataEntryControl1.Size = New System.Drawing.Size(647, 40)
        Me.dataEntryControl1.TabIndex = 15
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(13, -3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(371, 34)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Important: Make sure tab.tag = ruleIntID! for getting to the proper tab while cli" & _
            "ck Options on Rule page."
        Me.Label20.Visible = False
        '
        'ofdBrowse
        '
        Me.ofdBrowse.Filter = "Query Analyzer (isqlw.exe)|isqlw.exe|Programs (*.exe)|*.exe|All Files (*.*)|*.*"
        Me.ofdBrowse.Title = "Browse for Query Analyzer"
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.MinimumWidth = 32
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.Width = 32
        '
        'colDataTypeChangeImage
        '
        Me.colDataTypeChangeImage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colDataTypeChangeImage.HeaderText = ""
        Me.colDataTypeChangeImage.Image = CType(resources.GetObject("colDataTypeChangeImage.Image"), System.Drawing.Image)
        Me.colDataTypeChangeImage.MinimumWidth = 32
        Me.colDataTypeChangeImage.Name = "colDataTypeChangeImage"
        Me.colDataTypeChangeImage.ReadOnly = True
        Me.colDataTypeChangeImage.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDataTypeChangeImage.Width = 32
        '
        'NewOptionsForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(647, 555)
        Me.Controls.Add(Me.dataEntryControl1)
        Me.Controls.Add(Me.dgdUserDefinedNamingConvention)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewOptionsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.dgdUserDefinedNamingConvention.ResumeLayout(False)
        Me.tpgProgramLocations.ResumeLayout(False)
        Me.tpgProgramLocations.PerformLayout()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgStandardColumn.ResumeLayout(False)
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStandardColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgConsistentColumn.ResumeLayout(False)
        Me.tpgConsistentColumn.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgNamingConventions.ResumeLayout(False)
        Me.tpgNamingConventions.PerformLayout()
        CType(Me.dgvNamingConvetions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgInfoForNamingConventions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTableNameOption.ResumeLayout(False)
        Me.pnlTableNameOption.PerformLayout()
        Me.tpgNamingReservedWords.ResumeLayout(False)
        Me.tpgNamingReservedWords.PerformLayout()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgInvalidCharacter.ResumeLayout(False)
        Me.tpgInvalidCharacter.PerformLayout()
        Me.ctlCheckWith.ResumeLayout(False)
        Me.grpInvalidCharacters.ResumeLayout(False)
        Me.grpInvalidCharacters.PerformLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgStandardProcDescription.ResumeLayout(False)
        Me.tpgStandardProcDescription.PerformLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgColumnDataTypeNumeric.ResumeLayout(False)
        Me.tpgColumnDataTypeNumeric.PerformLayout()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgColumnDataTypeDate.ResumeLayout(False)
        Me.tpgColumnDataTypeDate.PerformLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgColumnDataTypeText.ResumeLayout(False)
        Me.pnlDataTypeText.ResumeLayout(False)
        CType(Me.dgvRuleDataTypeCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgPrimaryKeyDataType.ResumeLayout(False)
        Me.tpgPrimaryKeyDataType.PerformLayout()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgCharacterColumns.ResumeLayout(False)
        Me.tpgCharacterColumns.PerformLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgInvalidCharInData.ResumeLayout(False)
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnlInvalidCharInDataCheckInvalidChars.ResumeLayout(False)
        Me.pnlInvalidCharInDataCheckInvalidChars.PerformLayout()
        Me.tpgRelationships.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgDatabaseCollation.ResumeLayout(False)
        Me.pnlCollationCheckOption.ResumeLayout(False)
        Me.pnlCollationCheckOption.PerformLayout()
        Me.pnlCollation.ResumeLayout(False)
        Me.pnlCollation.PerformLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dataEntryControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
