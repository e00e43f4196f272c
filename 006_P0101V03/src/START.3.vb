Partial Public Class START
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Me.LV801.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV801.HideSelection = False
        Me.LV801.Location = New System.Drawing.Point(4, 4)
        Me.LV801.MultiSelect = False
        Me.LV801.Name = "LV801"
        Me.HelpProvider1.SetShowHelp(Me.LV801, True)
        Me.LV801.Size = New System.Drawing.Size(392, 120)
        Me.LV801.TabIndex = 0
        Me.LV801.UseCompatibleStateImageBehavior = False
        Me.LV801.View = System.Windows.Forms.View.Details
        Me.CH101.Text = "~Typ"
        Me.CH102.Text = "~Antrieb"
        Me.CH102.Width = 110
        Me.CH103.Text = "~Anschluss"
        Me.CH103.Width = 100
        Me.CH104.Text = "~Wegmessumformer"
        Me.CH104.Width = 100
        Me.CH105.Text = ""
        Me.CH105.Width = 0
        Me.CH106.Text = ""
        Me.CH106.Width = 0
        Me.CH107.Text = ""
        Me.CH107.Width = 0
        Me.CH108.Text = ""
        Me.CH108.Width = 0
        Me.CH109.Text = ""
        Me.CH109.Width = 0
        Me.CH110.Text = ""
        Me.CH110.Width = 0
        Me.CH111.Text = ""
        Me.CH111.Width = 0
        Me.CH112.Text = ""
        Me.CH112.Width = 0
        Me.CH113.Width = 0
        Me.CH114.Width = 0
        Me.CH115.Width = 0
        Me.CH116.Width = 0
        Me.CH117.Width = 0
        Me.CH118.Width = 0
        Me.CH119.Width = 0
        Me.LabelTypBezeichnung1.BackColor = System.Drawing.SystemColors.Info
        Me.LabelTypBezeichnung1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelTypBezeichnung1.Location = New System.Drawing.Point(8, 256)
        Me.LabelTypBezeichnung1.Name = "LabelTypBezeichnung1"
        Me.LabelTypBezeichnung1.Size = New System.Drawing.Size(174, 20)
        Me.LabelTypBezeichnung1.TabIndex = 114
        Me.LabelTypBezeichnung1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelInfo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelInfo1.Location = New System.Drawing.Point(8, 208)
        Me.LabelInfo1.Name = "LabelInfo1"
        Me.LabelInfo1.Size = New System.Drawing.Size(408, 20)
        Me.LabelInfo1.TabIndex = 108
        Me.LabelInfo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelTypBezeichnung.BackColor = System.Drawing.SystemColors.Info
        Me.LabelTypBezeichnung.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelTypBezeichnung.Location = New System.Drawing.Point(8, 232)
        Me.LabelTypBezeichnung.Name = "LabelTypBezeichnung"
        Me.LabelTypBezeichnung.Size = New System.Drawing.Size(174, 20)
        Me.LabelTypBezeichnung.TabIndex = 107
        Me.LabelTypBezeichnung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Text1_12)
        Me.GroupBox3.Controls.Add(Me.Label1_12)
        Me.GroupBox3.Controls.Add(Me.Text1_11)
        Me.GroupBox3.Controls.Add(Me.Label1_11)
        Me.GroupBox3.Controls.Add(Me.Text1_10)
        Me.GroupBox3.Controls.Add(Me.Label1_10)
        Me.GroupBox3.Controls.Add(Me.Text1_9)
        Me.GroupBox3.Controls.Add(Me.Label1_9)
        Me.GroupBox3.Location = New System.Drawing.Point(440, 368)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(484, 100)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "~Anschlüsse"
        '
        'Text1_12
        '
        Me.Text1_12.Location = New System.Drawing.Point(168, 76)
        Me.Text1_12.MaxLength = 80
        Me.Text1_12.Name = "Text1_12"
        Me.Text1_12.Size = New System.Drawing.Size(308, 20)
        Me.Text1_12.TabIndex = 3
        '
        'Label1_12
        '
        Me.Label1_12.BackColor = System.Drawing.Color.Transparent
        Me.Label1_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_12.Location = New System.Drawing.Point(8, 76)
        Me.Label1_12.Name = "Label1_12"
        Me.Label1_12.Size = New System.Drawing.Size(160, 20)
        Me.Label1_12.TabIndex = 135
        Me.Label1_12.Text = "~Flansch"
        Me.Label1_12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_11
        '
        Me.Text1_11.Location = New System.Drawing.Point(168, 56)
        Me.Text1_11.MaxLength = 80
        Me.Text1_11.Name = "Text1_11"
        Me.Text1_11.Size = New System.Drawing.Size(308, 20)
        Me.Text1_11.TabIndex = 2
        '
        'Label1_11
        '
        Me.Label1_11.BackColor = System.Drawing.Color.Transparent
        Me.Label1_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_11.Location = New System.Drawing.Point(8, 56)
        Me.Label1_11.Name = "Label1_11"
        Me.Label1_11.Size = New System.Drawing.Size(160, 20)
        Me.Label1_11.TabIndex = 133
        Me.Label1_11.Text = "~Entwässerungsstutzen [NxO]"
        Me.Label1_11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_10
        '
        Me.Text1_10.Location = New System.Drawing.Point(168, 36)
        Me.Text1_10.MaxLength = 80
        Me.Text1_10.Name = "Text1_10"
        Me.Text1_10.Size = New System.Drawing.Size(308, 20)
        Me.Text1_10.TabIndex = 1
        '
        'Label1_10
        '
        Me.Label1_10.BackColor = System.Drawing.Color.Transparent
        Me.Label1_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_10.Location = New System.Drawing.Point(8, 36)
        Me.Label1_10.Name = "Label1_10"
        Me.Label1_10.Size = New System.Drawing.Size(160, 20)
        Me.Label1_10.TabIndex = 131
        Me.Label1_10.Text = "~Fugenform"
        Me.Label1_10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_9
        '
        Me.Text1_9.Location = New System.Drawing.Point(168, 16)
        Me.Text1_9.MaxLength = 80
        Me.Text1_9.Name = "Text1_9"
        Me.Text1_9.Size = New System.Drawing.Size(308, 20)
        Me.Text1_9.TabIndex = 0
        '
        'Label1_9
        '
        Me.Label1_9.BackColor = System.Drawing.Color.Transparent
        Me.Label1_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_9.Location = New System.Drawing.Point(8, 16)
        Me.Label1_9.Name = "Label1_9"
        Me.Label1_9.Size = New System.Drawing.Size(160, 20)
        Me.Label1_9.TabIndex = 129
        Me.Label1_9.Text = "~Schweissende"
        Me.Label1_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1_3)
        Me.GroupBox1.Controls.Add(Me.Text1_3)
        Me.GroupBox1.Controls.Add(Me.Label1_6)
        Me.GroupBox1.Controls.Add(Me.Text1_6)
        Me.GroupBox1.Controls.Add(Me.Label1_2)
        Me.GroupBox1.Controls.Add(Me.Text1_2)
        Me.GroupBox1.Controls.Add(Me.Label1_5)
        Me.GroupBox1.Controls.Add(Me.Text1_5)
        Me.GroupBox1.Controls.Add(Me.Label1_1)
        Me.GroupBox1.Controls.Add(Me.Label1_4)
        Me.GroupBox1.Controls.Add(Me.Text1_0)
        Me.GroupBox1.Controls.Add(Me.Label1_0)
        Me.GroupBox1.Controls.Add(Me.Text1_1)
        Me.GroupBox1.Controls.Add(Me.Text1_4)
        Me.GroupBox1.Location = New System.Drawing.Point(440, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(484, 164)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "~Projekt"
        '
        'Label1_3
        '
        Me.Label1_3.BackColor = System.Drawing.Color.Transparent
        Me.Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_3.Location = New System.Drawing.Point(8, 76)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(160, 20)
        Me.Label1_3.TabIndex = 137
        Me.Label1_3.Text = "~Bestellnummer"
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(168, 76)
        Me.Text1_3.MaxLength = 80
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(308, 20)
        Me.Text1_3.TabIndex = 3
        '
        'Label1_6
        '
        Me.Label1_6.BackColor = System.Drawing.Color.Transparent
        Me.Label1_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_6.Location = New System.Drawing.Point(8, 136)
        Me.Label1_6.Name = "Label1_6"
        Me.Label1_6.Size = New System.Drawing.Size(160, 20)
        Me.Label1_6.TabIndex = 135
        Me.Label1_6.Text = "~Kommissionsposition"
        Me.Label1_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_6
        '
        Me.Text1_6.Location = New System.Drawing.Point(168, 136)
        Me.Text1_6.MaxLength = 80
        Me.Text1_6.Name = "Text1_6"
        Me.Text1_6.Size = New System.Drawing.Size(308, 20)
        Me.Text1_6.TabIndex = 6
        '
        'Label1_2
        '
        Me.Label1_2.BackColor = System.Drawing.Color.Transparent
        Me.Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_2.Location = New System.Drawing.Point(8, 56)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(160, 20)
        Me.Label1_2.TabIndex = 133
        Me.Label1_2.Text = "~Kommissionsnummer"
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_2
        '
        Me.Text1_2.Location = New System.Drawing.Point(168, 56)
        Me.Text1_2.MaxLength = 80
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(308, 20)
        Me.Text1_2.TabIndex = 2
        '
        'Label1_5
        '
        Me.Label1_5.BackColor = System.Drawing.Color.Transparent
        Me.Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_5.Location = New System.Drawing.Point(8, 116)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.Size = New System.Drawing.Size(160, 20)
        Me.Label1_5.TabIndex = 131
        Me.Label1_5.Text = "~Angebotsposition"
        Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_5
        '
        Me.Text1_5.Location = New System.Drawing.Point(168, 116)
        Me.Text1_5.MaxLength = 80
        Me.Text1_5.Name = "Text1_5"
        Me.Text1_5.Size = New System.Drawing.Size(308, 20)
        Me.Text1_5.TabIndex = 5
        '
        'Label1_1
        '
        Me.Label1_1.BackColor = System.Drawing.Color.Transparent
        Me.Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_1.Location = New System.Drawing.Point(8, 36)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(160, 20)
        Me.Label1_1.TabIndex = 129
        Me.Label1_1.Text = "~Angebotsnummer"
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_4
        '
        Me.Label1_4.BackColor = System.Drawing.Color.Transparent
        Me.Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_4.Location = New System.Drawing.Point(8, 96)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.Size = New System.Drawing.Size(160, 20)
        Me.Label1_4.TabIndex = 128
        Me.Label1_4.Text = "~Turbinennummer"
        Me.Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(168, 16)
        Me.Text1_0.MaxLength = 80
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(308, 20)
        Me.Text1_0.TabIndex = 0
        '
        'Label1_0
        '
        Me.Label1_0.BackColor = System.Drawing.Color.Transparent
        Me.Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_0.Location = New System.Drawing.Point(8, 16)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(160, 20)
        Me.Label1_0.TabIndex = 127
        Me.Label1_0.Text = "~Anlage"
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(168, 36)
        Me.Text1_1.MaxLength = 80
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(308, 20)
        Me.Text1_1.TabIndex = 1
        '
        'Text1_4
        '
        Me.Text1_4.Location = New System.Drawing.Point(168, 96)
        Me.Text1_4.MaxLength = 80
        Me.Text1_4.Name = "Text1_4"
        Me.Text1_4.Size = New System.Drawing.Size(308, 20)
        Me.Text1_4.TabIndex = 4
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Combo1_2)
        Me.GroupBox2.Controls.Add(Me.Label1_13)
        Me.GroupBox2.Controls.Add(Me.Text1_13)
        Me.GroupBox2.Controls.Add(Me.Combo1_1)
        Me.GroupBox2.Controls.Add(Me.Label1_8)
        Me.GroupBox2.Controls.Add(Me.Text1_8)
        Me.GroupBox2.Controls.Add(Me.Combo1_0)
        Me.GroupBox2.Controls.Add(Me.Label1_7)
        Me.GroupBox2.Controls.Add(Me.Text1_7)
        Me.GroupBox2.Location = New System.Drawing.Point(440, 200)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(484, 164)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "~Werkstoffe"
        '
        'Combo1_2
        '
        Me.Combo1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Combo1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1_2.Location = New System.Drawing.Point(168, 132)
        Me.Combo1_2.Name = "Combo1_2"
        Me.Combo1_2.Size = New System.Drawing.Size(308, 22)
        Me.Combo1_2.TabIndex = 5
        Me.Combo1_2.TabStop = False
        '
        'Label1_13
        '
        Me.Label1_13.BackColor = System.Drawing.Color.Transparent
        Me.Label1_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_13.Location = New System.Drawing.Point(8, 112)
        Me.Label1_13.Name = "Label1_13"
        Me.Label1_13.Size = New System.Drawing.Size(160, 20)
        Me.Label1_13.TabIndex = 145
        Me.Label1_13.Text = "~Werkstoff Entwässerung"
        Me.Label1_13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_13
        '
        Me.Text1_13.Location = New System.Drawing.Point(168, 112)
        Me.Text1_13.MaxLength = 80
        Me.Text1_13.Name = "Text1_13"
        Me.Text1_13.Size = New System.Drawing.Size(308, 20)
        Me.Text1_13.TabIndex = 4
        '
        'Combo1_1
        '
        Me.Combo1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Combo1_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1_1.Location = New System.Drawing.Point(168, 84)
        Me.Combo1_1.Name = "Combo1_1"
        Me.Combo1_1.Size = New System.Drawing.Size(308, 22)
        Me.Combo1_1.TabIndex = 3
        Me.Combo1_1.TabStop = False
        '
        'Label1_8
        '
        Me.Label1_8.BackColor = System.Drawing.Color.Transparent
        Me.Label1_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_8.Location = New System.Drawing.Point(8, 64)
        Me.Label1_8.Name = "Label1_8"
        Me.Label1_8.Size = New System.Drawing.Size(160, 20)
        Me.Label1_8.TabIndex = 142
        Me.Label1_8.Text = "~Gehäusewerkstoff"
        Me.Label1_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_8
        '
        Me.Text1_8.Location = New System.Drawing.Point(168, 64)
        Me.Text1_8.MaxLength = 80
        Me.Text1_8.Name = "Text1_8"
        Me.Text1_8.Size = New System.Drawing.Size(308, 20)
        Me.Text1_8.TabIndex = 2
        '
        'Combo1_0
        '
        Me.Combo1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Combo1_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1_0.Location = New System.Drawing.Point(168, 36)
        Me.Combo1_0.Name = "Combo1_0"
        Me.Combo1_0.Size = New System.Drawing.Size(308, 22)
        Me.Combo1_0.TabIndex = 1
        Me.Combo1_0.TabStop = False
        '
        'Label1_7
        '
        Me.Label1_7.BackColor = System.Drawing.Color.Transparent
        Me.Label1_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_7.Location = New System.Drawing.Point(8, 16)
        Me.Label1_7.Name = "Label1_7"
        Me.Label1_7.Size = New System.Drawing.Size(160, 20)
        Me.Label1_7.TabIndex = 139
        Me.Label1_7.Text = "~Anschlusswerkstoff"
        Me.Label1_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_7
        '
        Me.Text1_7.Location = New System.Drawing.Point(168, 16)
        Me.Text1_7.MaxLength = 80
        Me.Text1_7.Name = "Text1_7"
        Me.Text1_7.Size = New System.Drawing.Size(308, 20)
        Me.Text1_7.TabIndex = 0
        '
        'Label0_0
        '
        Me.Label0_0.BackColor = System.Drawing.Color.Transparent
        Me.Label0_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label0_0.Location = New System.Drawing.Point(8, 4)
        Me.Label0_0.Name = "Label0_0"
        Me.Label0_0.Size = New System.Drawing.Size(102, 20)
        Me.Label0_0.TabIndex = 126
        Me.Label0_0.Text = "~Bezeichnung"
        Me.Label0_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text0_0
        '
        Me.Text0_0.Location = New System.Drawing.Point(116, 4)
        Me.Text0_0.MaxLength = 80
        Me.Text0_0.Name = "Text0_0"
        Me.Text0_0.Size = New System.Drawing.Size(788, 20)
        Me.Text0_0.TabIndex = 0
        '
        'GroupBoxErgebnis
        '
        Me.GroupBoxErgebnis.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxErgebnis.Controls.Add(Me.Label153)
        Me.GroupBoxErgebnis.Controls.Add(Me.ButtonErgGross)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelAusgabesprache1)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisNO)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisOK)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisWARN)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBergebnisWARN)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisOK)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisINFO)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisINFO)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisNO)
        Me.GroupBoxErgebnis.Location = New System.Drawing.Point(13, 564)
        Me.GroupBoxErgebnis.Name = "GroupBoxErgebnis"
        Me.GroupBoxErgebnis.Size = New System.Drawing.Size(922, 31)
        Me.GroupBoxErgebnis.TabIndex = 125
        Me.GroupBoxErgebnis.TabStop = False
        '
        'Label153
        '
        Me.Label153.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label153.Location = New System.Drawing.Point(425, -12)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(78, 18)
        Me.Label153.TabIndex = 6
        '
        'ButtonErgGross
        '
        Me.ButtonErgGross.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonErgGross.Location = New System.Drawing.Point(713, 9)
        Me.ButtonErgGross.Name = "ButtonErgGross"
        Me.ButtonErgGross.Size = New System.Drawing.Size(24, 20)
        Me.ButtonErgGross.TabIndex = 127
        Me.ButtonErgGross.TabStop = False
        Me.ButtonErgGross.Text = "..."
        '
        'LabelAusgabesprache1
        '
        Me.LabelAusgabesprache1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAusgabesprache1.ForeColor = System.Drawing.Color.Blue
        Me.LabelAusgabesprache1.Location = New System.Drawing.Point(740, 9)
        Me.LabelAusgabesprache1.Name = "LabelAusgabesprache1"
        Me.LabelAusgabesprache1.Size = New System.Drawing.Size(174, 20)
        Me.LabelAusgabesprache1.TabIndex = 124
        Me.LabelAusgabesprache1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PBErgebnisNO
        '
        Me.PBErgebnisNO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBErgebnisNO.Location = New System.Drawing.Point(58, 9)
        Me.PBErgebnisNO.Name = "PBErgebnisNO"
        Me.PBErgebnisNO.Size = New System.Drawing.Size(19, 19)
        Me.PBErgebnisNO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBErgebnisNO.TabIndex = 87
        Me.PBErgebnisNO.TabStop = False
        '
        'LabelErgebnisOK
        '
        Me.LabelErgebnisOK.Location = New System.Drawing.Point(25, 13)
        Me.LabelErgebnisOK.Name = "LabelErgebnisOK"
        Me.LabelErgebnisOK.Size = New System.Drawing.Size(32, 16)
        Me.LabelErgebnisOK.TabIndex = 86
        Me.LabelErgebnisOK.Text = "~OK"
        '
        'LabelErgebnisWARN
        '
        Me.LabelErgebnisWARN.Location = New System.Drawing.Point(207, 13)
        Me.LabelErgebnisWARN.Name = "LabelErgebnisWARN"
        Me.LabelErgebnisWARN.Size = New System.Drawing.Size(60, 16)
        Me.LabelErgebnisWARN.TabIndex = 94
        Me.LabelErgebnisWARN.Text = "~Warnung"
        '
        'PBergebnisWARN
        '
        Me.PBergebnisWARN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBergebnisWARN.Location = New System.Drawing.Point(187, 9)
        Me.PBergebnisWARN.Name = "PBergebnisWARN"
        Me.PBergebnisWARN.Size = New System.Drawing.Size(19, 19)
        Me.PBergebnisWARN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBergebnisWARN.TabIndex = 93
        Me.PBergebnisWARN.TabStop = False
        '
        'PBErgebnisOK
        '
        Me.PBErgebnisOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBErgebnisOK.Location = New System.Drawing.Point(5, 9)
        Me.PBErgebnisOK.Name = "PBErgebnisOK"
        Me.PBErgebnisOK.Size = New System.Drawing.Size(19, 19)
        Me.PBErgebnisOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBErgebnisOK.TabIndex = 85
        Me.PBErgebnisOK.TabStop = False
        '
        'LabelErgebnisINFO
        '
        Me.LabelErgebnisINFO.Location = New System.Drawing.Point(146, 13)
        Me.LabelErgebnisINFO.Name = "LabelErgebnisINFO"
        Me.LabelErgebnisINFO.Size = New System.Drawing.Size(52, 16)
        Me.LabelErgebnisINFO.TabIndex = 90
        Me.LabelErgebnisINFO.Text = "~Info"
        '
        'PBErgebnisINFO
        '
        Me.PBErgebnisINFO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBErgebnisINFO.Location = New System.Drawing.Point(126, 9)
        Me.PBErgebnisINFO.Name = "PBErgebnisINFO"
        Me.PBErgebnisINFO.Size = New System.Drawing.Size(19, 19)
        Me.PBErgebnisINFO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBErgebnisINFO.TabIndex = 89
        Me.PBErgebnisINFO.TabStop = False
        '
        'LabelErgebnisNO
        '
        Me.LabelErgebnisNO.Location = New System.Drawing.Point(78, 13)
        Me.LabelErgebnisNO.Name = "LabelErgebnisNO"
        Me.LabelErgebnisNO.Size = New System.Drawing.Size(48, 16)
        Me.LabelErgebnisNO.TabIndex = 88
        Me.LabelErgebnisNO.Text = "~Fehler"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'LabelVeraltet
        '
        Me.LabelVeraltet.AutoSize = True
        Me.LabelVeraltet.BackColor = System.Drawing.Color.Yellow
        Me.LabelVeraltet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVeraltet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVeraltet.ForeColor = System.Drawing.Color.Red
        Me.LabelVeraltet.Location = New System.Drawing.Point(709, 12)
        Me.LabelVeraltet.Name = "LabelVeraltet"
        Me.LabelVeraltet.Size = New System.Drawing.Size(24, 16)
        Me.LabelVeraltet.TabIndex = 42
        Me.LabelVeraltet.Text = "~..."
        Me.LabelVeraltet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelVeraltet.Visible = False
        '
        'LabelRevision
        '
        Me.LabelRevision.AutoSize = True
        Me.LabelRevision.BackColor = System.Drawing.Color.Yellow
        Me.LabelRevision.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRevision.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRevision.ForeColor = System.Drawing.Color.Red
        Me.LabelRevision.Location = New System.Drawing.Point(673, 12)
        Me.LabelRevision.Name = "LabelRevision"
        Me.LabelRevision.Size = New System.Drawing.Size(24, 16)
        Me.LabelRevision.TabIndex = 41
        Me.LabelRevision.Text = "~..."
        Me.LabelRevision.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelRevision.Visible = False
        '
        'LabelNichtFreiInfo
        '
        Me.LabelNichtFreiInfo.AutoHeight = True
        Me.LabelNichtFreiInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelNichtFreiInfo.Flash = True
        Me.LabelNichtFreiInfo.FlashForeColor = System.Drawing.Color.Blue
        Me.LabelNichtFreiInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNichtFreiInfo.ForeColor = System.Drawing.Color.Red
        Me.LabelNichtFreiInfo.Location = New System.Drawing.Point(540, 12)
        Me.LabelNichtFreiInfo.Name = "LabelNichtFreiInfo"
        Me.LabelNichtFreiInfo.Size = New System.Drawing.Size(104, 19)
        Me.LabelNichtFreiInfo.TabIndex = 46
        Me.LabelNichtFreiInfo.Text = "~Meldungstext"
        Me.LabelNichtFreiInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelNichtFreiInfo.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(1, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(944, 588)
        Me.TabControl1.TabIndex = 47
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(936, 562)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "~Projektdaten"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(936, 562)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "~Betriebsdaten"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.RTB2)
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Location = New System.Drawing.Point(4, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(932, 548)
        Me.Panel2.TabIndex = 0
        '
        'RTB2
        '
        Me.RTB2.BackColor = System.Drawing.Color.White
        Me.RTB2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB2.Location = New System.Drawing.Point(8, 380)
        Me.RTB2.Name = "RTB2"
        Me.RTB2.Size = New System.Drawing.Size(913, 155)
        Me.RTB2.TabIndex = 44
        Me.RTB2.TabStop = False
        Me.RTB2.Text = ""
        Me.RTB2.WordWrap = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Panel_BerechnungsMethode)
        Me.GroupBox5.Controls.Add(Me.Paneldaten)
        Me.GroupBox5.Controls.Add(Me.Panel8)
        Me.GroupBox5.Controls.Add(Me.Panel7)
        Me.GroupBox5.Controls.Add(Me.LabelTypBezeichnung3)
        Me.GroupBox5.Controls.Add(Me.LabelTypBezeichnung2)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.PBSkizze)
        Me.GroupBox5.Controls.Add(Me.LB1)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(747, 370)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "~Betriebsdaten"
        '
        'Panel_BerechnungsMethode
        '
        Me.Panel_BerechnungsMethode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_BerechnungsMethode.Controls.Add(Me.GB_BerechnungsMethode)
        Me.Panel_BerechnungsMethode.Location = New System.Drawing.Point(416, 179)
        Me.Panel_BerechnungsMethode.Name = "Panel_BerechnungsMethode"
        Me.Panel_BerechnungsMethode.Size = New System.Drawing.Size(144, 60)
        Me.Panel_BerechnungsMethode.TabIndex = 172
        '
        'GB_BerechnungsMethode
        '
        Me.GB_BerechnungsMethode.Controls.Add(Me.RB1)
        Me.GB_BerechnungsMethode.Controls.Add(Me.RB0)
        Me.GB_BerechnungsMethode.Location = New System.Drawing.Point(0, 0)
        Me.GB_BerechnungsMethode.Name = "GB_BerechnungsMethode"
        Me.GB_BerechnungsMethode.Size = New System.Drawing.Size(140, 55)
        Me.GB_BerechnungsMethode.TabIndex = 171
        Me.GB_BerechnungsMethode.TabStop = False
        Me.GB_BerechnungsMethode.Text = "~Berechnungsmethode"
        '
        'RB1
        '
        Me.RB1.Location = New System.Drawing.Point(6, 35)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(128, 16)
        Me.RB1.TabIndex = 1
        Me.RB1.Text = "~Welvenor Messdaten"
        Me.RB1.UseVisualStyleBackColor = True
        '
        'RB0
        '
        Me.RB0.Location = New System.Drawing.Point(6, 16)
        Me.RB0.Name = "RB0"
        Me.RB0.Size = New System.Drawing.Size(125, 16)
        Me.RB0.TabIndex = 0
        Me.RB0.Text = "~Babcock"
        Me.RB0.UseVisualStyleBackColor = True
        '
        'Paneldaten
        '
        Me.Paneldaten.Controls.Add(Me.CB_F)
        Me.Paneldaten.Controls.Add(Me.CB_E)
        Me.Paneldaten.Controls.Add(Me.CB_D)
        Me.Paneldaten.Controls.Add(Me.CB_C)
        Me.Paneldaten.Controls.Add(Me.CB_B)
        Me.Paneldaten.Controls.Add(Me.CB_A)
        Me.Paneldaten.Controls.Add(Me.Label110)
        Me.Paneldaten.Controls.Add(Me.TextH_qm)
        Me.Paneldaten.Controls.Add(Me.TextH_bez)
        Me.Paneldaten.Controls.Add(Me.TextH_pb)
        Me.Paneldaten.Controls.Add(Me.TextH_tb)
        Me.Paneldaten.Controls.Add(Me.Label109)
        Me.Paneldaten.Controls.Add(Me.TextG_qm)
        Me.Paneldaten.Controls.Add(Me.TextG_bez)
        Me.Paneldaten.Controls.Add(Me.TextG_pb)
        Me.Paneldaten.Controls.Add(Me.TextG_tb)
        Me.Paneldaten.Controls.Add(Me.TextF_qm)
        Me.Paneldaten.Controls.Add(Me.TextF_bez)
        Me.Paneldaten.Controls.Add(Me.TextF_pb)
        Me.Paneldaten.Controls.Add(Me.TextF_tb)
        Me.Paneldaten.Controls.Add(Me.TextE_qm)
        Me.Paneldaten.Controls.Add(Me.TextE_bez)
        Me.Paneldaten.Controls.Add(Me.TextE_pb)
        Me.Paneldaten.Controls.Add(Me.TextE_tb)
        Me.Paneldaten.Controls.Add(Me.TextD_qm)
        Me.Paneldaten.Controls.Add(Me.TextD_bez)
        Me.Paneldaten.Controls.Add(Me.TextD_pb)
        Me.Paneldaten.Controls.Add(Me.TextD_tb)
        Me.Paneldaten.Controls.Add(Me.TextC_qm)
        Me.Paneldaten.Controls.Add(Me.TextC_bez)
        Me.Paneldaten.Controls.Add(Me.TextC_pb)
        Me.Paneldaten.Controls.Add(Me.TextC_tb)
        Me.Paneldaten.Controls.Add(Me.TextB_qm)
        Me.Paneldaten.Controls.Add(Me.TextB_bez)
        Me.Paneldaten.Controls.Add(Me.TextB_pb)
        Me.Paneldaten.Controls.Add(Me.TextB_tb)
        Me.Paneldaten.Controls.Add(Me.TextA_qm)
        Me.Paneldaten.Controls.Add(Me.TextA_bez)
        Me.Paneldaten.Controls.Add(Me.TextA_pb)
        Me.Paneldaten.Controls.Add(Me.TextA_tb)
        Me.Paneldaten.Location = New System.Drawing.Point(137, 240)
        Me.Paneldaten.Name = "Paneldaten"
        Me.Paneldaten.Size = New System.Drawing.Size(504, 122)
        Me.Paneldaten.TabIndex = 168
        '
        'CB_F
        '
        Me.CB_F.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_F.Location = New System.Drawing.Point(421, 3)
        Me.CB_F.Name = "CB_F"
        Me.CB_F.Size = New System.Drawing.Size(84, 17)
        Me.CB_F.TabIndex = 186
        Me.CB_F.TabStop = False
        Me.CB_F.Text = "F"
        Me.CB_F.UseVisualStyleBackColor = True
        '
        'CB_E
        '
        Me.CB_E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_E.Location = New System.Drawing.Point(336, 4)
        Me.CB_E.Name = "CB_E"
        Me.CB_E.Size = New System.Drawing.Size(84, 17)
        Me.CB_E.TabIndex = 185
        Me.CB_E.TabStop = False
        Me.CB_E.Text = "E"
        Me.CB_E.UseVisualStyleBackColor = True
        '
        'CB_D
        '
        Me.CB_D.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_D.Location = New System.Drawing.Point(252, 3)
        Me.CB_D.Name = "CB_D"
        Me.CB_D.Size = New System.Drawing.Size(84, 17)
        Me.CB_D.TabIndex = 184
        Me.CB_D.TabStop = False
        Me.CB_D.Text = "D"
        Me.CB_D.UseVisualStyleBackColor = True
        '
        'CB_C
        '
        Me.CB_C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_C.Location = New System.Drawing.Point(168, 3)
        Me.CB_C.Name = "CB_C"
        Me.CB_C.Size = New System.Drawing.Size(84, 17)
        Me.CB_C.TabIndex = 183
        Me.CB_C.TabStop = False
        Me.CB_C.Text = "C"
        Me.CB_C.UseVisualStyleBackColor = True
        '
        'CB_B
        '
        Me.CB_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_B.Location = New System.Drawing.Point(84, 3)
        Me.CB_B.Name = "CB_B"
        Me.CB_B.Size = New System.Drawing.Size(84, 17)
        Me.CB_B.TabIndex = 182
        Me.CB_B.TabStop = False
        Me.CB_B.Text = "B"
        Me.CB_B.UseVisualStyleBackColor = True
        '
        'CB_A
        '
        Me.CB_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_A.Location = New System.Drawing.Point(0, 4)
        Me.CB_A.Name = "CB_A"
        Me.CB_A.Size = New System.Drawing.Size(84, 17)
        Me.CB_A.TabIndex = 181
        Me.CB_A.TabStop = False
        Me.CB_A.Text = "A"
        Me.CB_A.UseVisualStyleBackColor = True
        '
        'Label110
        '
        Me.Label110.BackColor = System.Drawing.Color.Transparent
        Me.Label110.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(588, 1)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(84, 20)
        Me.Label110.TabIndex = 180
        Me.Label110.Text = "H"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextH_qm
        '
        Me.TextH_qm.Location = New System.Drawing.Point(588, 83)
        Me.TextH_qm.MaxLength = 10
        Me.TextH_qm.Name = "TextH_qm"
        Me.TextH_qm.Size = New System.Drawing.Size(84, 20)
        Me.TextH_qm.TabIndex = 32
        '
        'TextH_bez
        '
        Me.TextH_bez.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextH_bez.Location = New System.Drawing.Point(588, 23)
        Me.TextH_bez.MaxLength = 10
        Me.TextH_bez.Name = "TextH_bez"
        Me.TextH_bez.Size = New System.Drawing.Size(84, 20)
        Me.TextH_bez.TabIndex = 29
        '
        'TextH_pb
        '
        Me.TextH_pb.Location = New System.Drawing.Point(588, 43)
        Me.TextH_pb.MaxLength = 10
        Me.TextH_pb.Name = "TextH_pb"
        Me.TextH_pb.Size = New System.Drawing.Size(84, 20)
        Me.TextH_pb.TabIndex = 30
        '
        'TextH_tb
        '
        Me.TextH_tb.Location = New System.Drawing.Point(588, 63)
        Me.TextH_tb.MaxLength = 10
        Me.TextH_tb.Name = "TextH_tb"
        Me.TextH_tb.Size = New System.Drawing.Size(84, 20)
        Me.TextH_tb.TabIndex = 31
        '
        'Label109
        '
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(504, 1)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(84, 20)
        Me.Label109.TabIndex = 175
        Me.Label109.Text = "G"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextG_qm
        '
        Me.TextG_qm.Location = New System.Drawing.Point(504, 83)
        Me.TextG_qm.MaxLength = 10
        Me.TextG_qm.Name = "TextG_qm"
        Me.TextG_qm.Size = New System.Drawing.Size(84, 20)
        Me.TextG_qm.TabIndex = 28
        '
        'TextG_bez
        '
        Me.TextG_bez.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextG_bez.Location = New System.Drawing.Point(504, 23)
        Me.TextG_bez.MaxLength = 10
        Me.TextG_bez.Name = "TextG_bez"
        Me.TextG_bez.Size = New System.Drawing.Size(84, 20)
        Me.TextG_bez.TabIndex = 25
        '
        'TextG_pb
        '
        Me.TextG_pb.Location = New System.Drawing.Point(504, 43)
        Me.TextG_pb.MaxLength = 10
        Me.TextG_pb.Name = "TextG_pb"
        Me.TextG_pb.Size = New System.Drawing.Size(84, 20)
        Me.TextG_pb.TabIndex = 26
        '
        'TextG_tb
        '
        Me.TextG_tb.Location = New System.Drawing.Point(504, 63)
        Me.TextG_tb.MaxLength = 10
        Me.TextG_tb.Name = "TextG_tb"
        Me.TextG_tb.Size = New System.Drawing.Size(84, 20)
        Me.TextG_tb.TabIndex = 27
        '
        'TextF_qm
        '
        Me.TextF_qm.Location = New System.Drawing.Point(420, 83)
        Me.TextF_qm.MaxLength = 10
        Me.TextF_qm.Name = "TextF_qm"
        Me.TextF_qm.Size = New System.Drawing.Size(84, 20)
        Me.TextF_qm.TabIndex = 24
        '
        'TextF_bez
        '
        Me.TextF_bez.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextF_bez.Location = New System.Drawing.Point(420, 23)
        Me.TextF_bez.MaxLength = 10
        Me.TextF_bez.Name = "TextF_bez"
        Me.TextF_bez.Size = New System.Drawing.Size(84, 20)
        Me.TextF_bez.TabIndex = 21
        '
        'TextF_pb
        '
        Me.TextF_pb.Location = New System.Drawing.Point(420, 43)
        Me.TextF_pb.MaxLength = 10
        Me.TextF_pb.Name = "TextF_pb"
        Me.TextF_pb.Size = New System.Drawing.Size(84, 20)
        Me.TextF_pb.TabIndex = 22
        '
        'TextF_tb
        '
        Me.TextF_tb.Location = New System.Drawing.Point(420, 63)
        Me.TextF_tb.MaxLength = 10
        Me.TextF_tb.Name = "TextF_tb"
        Me.TextF_tb.Size = New System.Drawing.Size(84, 20)
        Me.TextF_tb.TabIndex = 23
        '
        'TextE_qm
        '
        Me.TextE_qm.Location = New System.Drawing.Point(336, 83)
        Me.TextE_qm.MaxLength = 10
        Me.TextE_qm.Name = "TextE_qm"
        Me.TextE_qm.Size = New System.Drawing.Size(84, 20)
        Me.TextE_qm.TabIndex = 20
        '
        'TextE_bez
        '
        Me.TextE_bez.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextE_bez.Location = New System.Drawing.Point(336, 23)
        Me.TextE_bez.MaxLength = 10
        Me.TextE_bez.Name = "TextE_bez"
        Me.TextE_bez.Size = New System.Drawing.Size(84, 20)
        Me.TextE_bez.TabIndex = 17
        '
        'TextE_pb
        '
        Me.TextE_pb.Location = New System.Drawing.Point(336, 43)
        Me.TextE_pb.MaxLength = 10
        Me.TextE_pb.Name = "TextE_pb"
        Me.TextE_pb.Size = New System.Drawing.Size(84, 20)
        Me.TextE_pb.TabIndex = 18
        '
        'TextE_tb
        '
        Me.TextE_tb.Location = New System.Drawing.Point(336, 63)
        Me.TextE_tb.MaxLength = 10
        Me.TextE_tb.Name = "TextE_tb"
        Me.TextE_tb.Size = New System.Drawing.Size(84, 20)
        Me.TextE_tb.TabIndex = 19
        '
        'TextD_qm
        '
        Me.TextD_qm.Location = New System.Drawing.Point(252, 83)
        Me.TextD_qm.MaxLength = 10
        Me.TextD_qm.Name = "TextD_qm"
        Me.TextD_qm.Size = New System.Drawing.Size(84, 20)
        Me.TextD_qm.TabIndex = 16
        '
        'TextD_bez
        '
        Me.TextD_bez.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextD_bez.Location = New System.Drawing.Point(252, 23)
        Me.TextD_bez.MaxLength = 10
        Me.TextD_bez.Name = "TextD_bez"
        Me.TextD_bez.Size = New System.Drawing.Size(84, 20)
        Me.TextD_bez.TabIndex = 13
        '
        'TextD_pb
        '
        Me.TextD_pb.Location = New System.Drawing.Point(252, 43)
        Me.TextD_pb.MaxLength = 10
        Me.TextD_pb.Name = "TextD_pb"
        Me.TextD_pb.Size = New System.Drawing.Size(84, 20)
        Me.TextD_pb.TabIndex = 14
        '
        'TextD_tb
        '
        Me.TextD_tb.Location = New System.Drawing.Point(252, 63)
        Me.TextD_tb.MaxLength = 10
        Me.TextD_tb.Name = "TextD_tb"
        Me.TextD_tb.Size = New System.Drawing.Size(84, 20)
        Me.TextD_tb.TabIndex = 15
        '
        'TextC_qm
        '
        Me.TextC_qm.Location = New System.Drawing.Point(168, 83)
        Me.TextC_qm.MaxLength = 10
        Me.TextC_qm.Name = "TextC_qm"
        Me.TextC_qm.Size = New System.Drawing.Size(84, 20)
        Me.TextC_qm.TabIndex = 12
        '
        'TextC_bez
        '
        Me.TextC_bez.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextC_bez.Location = New System.Drawing.Point(168, 23)
        Me.TextC_bez.MaxLength = 10
        Me.TextC_bez.Name = "TextC_bez"
        Me.TextC_bez.Size = New System.Drawing.Size(84, 20)
        Me.TextC_bez.TabIndex = 9
        '
        'TextC_pb
        '
        Me.TextC_pb.Location = New System.Drawing.Point(168, 43)
        Me.TextC_pb.MaxLength = 10
        Me.TextC_pb.Name = "TextC_pb"
        Me.TextC_pb.Size = New System.Drawing.Size(84, 20)
        Me.TextC_pb.TabIndex = 10
        '
        'TextC_tb
        '
        Me.TextC_tb.Location = New System.Drawing.Point(168, 63)
        Me.TextC_tb.MaxLength = 10
        Me.TextC_tb.Name = "TextC_tb"
        Me.TextC_tb.Size = New System.Drawing.Size(84, 20)
        Me.TextC_tb.TabIndex = 11
        '
        'TextB_qm
        '
        Me.TextB_qm.Location = New System.Drawing.Point(84, 83)
        Me.TextB_qm.MaxLength = 10
        Me.TextB_qm.Name = "TextB_qm"
        Me.TextB_qm.Size = New System.Drawing.Size(84, 20)
        Me.TextB_qm.TabIndex = 8
        '
        'TextB_bez
        '
        Me.TextB_bez.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextB_bez.Location = New System.Drawing.Point(84, 23)
        Me.TextB_bez.MaxLength = 10
        Me.TextB_bez.Name = "TextB_bez"
        Me.TextB_bez.Size = New System.Drawing.Size(84, 20)
        Me.TextB_bez.TabIndex = 5
        '
        'TextB_pb
        '
        Me.TextB_pb.Location = New System.Drawing.Point(84, 43)
        Me.TextB_pb.MaxLength = 10
        Me.TextB_pb.Name = "TextB_pb"
        Me.TextB_pb.Size = New System.Drawing.Size(84, 20)
        Me.TextB_pb.TabIndex = 6
        '
        'TextB_tb
        '
        Me.TextB_tb.Location = New System.Drawing.Point(84, 63)
        Me.TextB_tb.MaxLength = 10
        Me.TextB_tb.Name = "TextB_tb"
        Me.TextB_tb.Size = New System.Drawing.Size(84, 20)
        Me.TextB_tb.TabIndex = 7
        '
        'TextA_qm
        '
        Me.TextA_qm.Location = New System.Drawing.Point(0, 83)
        Me.TextA_qm.MaxLength = 10
        Me.TextA_qm.Name = "TextA_qm"
        Me.TextA_qm.Size = New System.Drawing.Size(84, 20)
        Me.TextA_qm.TabIndex = 4
        '
        'TextA_bez
        '
        Me.TextA_bez.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextA_bez.Location = New System.Drawing.Point(0, 23)
        Me.TextA_bez.MaxLength = 10
        Me.TextA_bez.Name = "TextA_bez"
        Me.TextA_bez.Size = New System.Drawing.Size(84, 20)
        Me.TextA_bez.TabIndex = 1
        '
        'TextA_pb
        '
        Me.TextA_pb.Location = New System.Drawing.Point(0, 43)
        Me.TextA_pb.MaxLength = 10
        Me.TextA_pb.Name = "TextA_pb"
        Me.TextA_pb.Size = New System.Drawing.Size(84, 20)
        Me.TextA_pb.TabIndex = 2
        '
        'TextA_tb
        '
        Me.TextA_tb.Location = New System.Drawing.Point(0, 63)
        Me.TextA_tb.MaxLength = 10
        Me.TextA_tb.Name = "TextA_tb"
        Me.TextA_tb.Size = New System.Drawing.Size(84, 20)
        Me.TextA_tb.TabIndex = 3
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.LabelUnit2_3)
        Me.Panel8.Controls.Add(Me.ButtonUnit2_1)
        Me.Panel8.Controls.Add(Me.LabelUnit2_1)
        Me.Panel8.Controls.Add(Me.ButtonUnit2_2)
        Me.Panel8.Controls.Add(Me.LabelUnit2_2)
        Me.Panel8.Controls.Add(Me.ButtonUnit2_3)
        Me.Panel8.Location = New System.Drawing.Point(643, 240)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(100, 122)
        Me.Panel8.TabIndex = 170
        '
        'LabelUnit2_3
        '
        Me.LabelUnit2_3.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_3.Location = New System.Drawing.Point(0, 83)
        Me.LabelUnit2_3.Name = "LabelUnit2_3"
        Me.LabelUnit2_3.Size = New System.Drawing.Size(72, 20)
        Me.LabelUnit2_3.TabIndex = 160
        Me.LabelUnit2_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_1
        '
        Me.ButtonUnit2_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_1.Location = New System.Drawing.Point(72, 43)
        Me.ButtonUnit2_1.Name = "ButtonUnit2_1"
        Me.ButtonUnit2_1.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_1.TabIndex = 151
        Me.ButtonUnit2_1.TabStop = False
        Me.ButtonUnit2_1.Text = "..."
        '
        'LabelUnit2_1
        '
        Me.LabelUnit2_1.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_1.Location = New System.Drawing.Point(0, 43)
        Me.LabelUnit2_1.Name = "LabelUnit2_1"
        Me.LabelUnit2_1.Size = New System.Drawing.Size(72, 20)
        Me.LabelUnit2_1.TabIndex = 152
        Me.LabelUnit2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_2
        '
        Me.ButtonUnit2_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_2.Location = New System.Drawing.Point(72, 63)
        Me.ButtonUnit2_2.Name = "ButtonUnit2_2"
        Me.ButtonUnit2_2.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_2.TabIndex = 155
        Me.ButtonUnit2_2.TabStop = False
        Me.ButtonUnit2_2.Text = "..."
        '
        'LabelUnit2_2
        '
        Me.LabelUnit2_2.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_2.Location = New System.Drawing.Point(0, 63)
        Me.LabelUnit2_2.Name = "LabelUnit2_2"
        Me.LabelUnit2_2.Size = New System.Drawing.Size(72, 20)
        Me.LabelUnit2_2.TabIndex = 156
        Me.LabelUnit2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_3
        '
        Me.ButtonUnit2_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_3.Location = New System.Drawing.Point(72, 83)
        Me.ButtonUnit2_3.Name = "ButtonUnit2_3"
        Me.ButtonUnit2_3.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_3.TabIndex = 159
        Me.ButtonUnit2_3.TabStop = False
        Me.ButtonUnit2_3.Text = "..."
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label2_0)
        Me.Panel7.Controls.Add(Me.Label2_3)
        Me.Panel7.Controls.Add(Me.Label2_1)
        Me.Panel7.Controls.Add(Me.Label2_2)
        Me.Panel7.Location = New System.Drawing.Point(5, 240)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(132, 122)
        Me.Panel7.TabIndex = 169
        '
        'Label2_0
        '
        Me.Label2_0.BackColor = System.Drawing.Color.Transparent
        Me.Label2_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_0.Location = New System.Drawing.Point(3, 23)
        Me.Label2_0.Name = "Label2_0"
        Me.Label2_0.Size = New System.Drawing.Size(126, 20)
        Me.Label2_0.TabIndex = 162
        Me.Label2_0.Text = "~LastfallBezeichnung"
        Me.Label2_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2_3
        '
        Me.Label2_3.BackColor = System.Drawing.Color.Transparent
        Me.Label2_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_3.Location = New System.Drawing.Point(3, 83)
        Me.Label2_3.Name = "Label2_3"
        Me.Label2_3.Size = New System.Drawing.Size(126, 20)
        Me.Label2_3.TabIndex = 161
        Me.Label2_3.Text = "~Massenstrom [qm]"
        Me.Label2_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2_1
        '
        Me.Label2_1.BackColor = System.Drawing.Color.Transparent
        Me.Label2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_1.Location = New System.Drawing.Point(3, 43)
        Me.Label2_1.Name = "Label2_1"
        Me.Label2_1.Size = New System.Drawing.Size(126, 20)
        Me.Label2_1.TabIndex = 153
        Me.Label2_1.Text = "~Betriebsdruck [pb]"
        Me.Label2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2_2
        '
        Me.Label2_2.BackColor = System.Drawing.Color.Transparent
        Me.Label2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_2.Location = New System.Drawing.Point(3, 63)
        Me.Label2_2.Name = "Label2_2"
        Me.Label2_2.Size = New System.Drawing.Size(126, 20)
        Me.Label2_2.TabIndex = 157
        Me.Label2_2.Text = "~Betriebstemperatur [tb]"
        Me.Label2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTypBezeichnung3
        '
        Me.LabelTypBezeichnung3.BackColor = System.Drawing.SystemColors.Info
        Me.LabelTypBezeichnung3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTypBezeichnung3.Location = New System.Drawing.Point(415, 37)
        Me.LabelTypBezeichnung3.Name = "LabelTypBezeichnung3"
        Me.LabelTypBezeichnung3.Size = New System.Drawing.Size(136, 20)
        Me.LabelTypBezeichnung3.TabIndex = 166
        Me.LabelTypBezeichnung3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTypBezeichnung2
        '
        Me.LabelTypBezeichnung2.BackColor = System.Drawing.SystemColors.Info
        Me.LabelTypBezeichnung2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTypBezeichnung2.Location = New System.Drawing.Point(415, 14)
        Me.LabelTypBezeichnung2.Name = "LabelTypBezeichnung2"
        Me.LabelTypBezeichnung2.Size = New System.Drawing.Size(136, 20)
        Me.LabelTypBezeichnung2.TabIndex = 164
        Me.LabelTypBezeichnung2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Eintrittsnennweite [DN]"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PBSkizze
        '
        Me.PBSkizze.BackColor = System.Drawing.Color.White
        Me.PBSkizze.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBSkizze.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PBSkizze.Location = New System.Drawing.Point(216, 14)
        Me.PBSkizze.Name = "PBSkizze"
        Me.PBSkizze.Size = New System.Drawing.Size(197, 220)
        Me.PBSkizze.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBSkizze.TabIndex = 162
        Me.PBSkizze.TabStop = False
        '
        'LB1
        '
        Me.LB1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB1.ItemHeight = 14
        Me.LB1.Location = New System.Drawing.Point(8, 34)
        Me.LB1.Name = "LB1"
        Me.LB1.Size = New System.Drawing.Size(206, 200)
        Me.LB1.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.Panel9)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(936, 562)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "~Auslegungsdaten"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Control
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Controls.Add(Me.GroupBox9)
        Me.Panel9.Controls.Add(Me.GroupBox6)
        Me.Panel9.Controls.Add(Me.GroupBox8)
        Me.Panel9.Controls.Add(Me.GroupBox7)
        Me.Panel9.Location = New System.Drawing.Point(2, 7)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(932, 548)
        Me.Panel9.TabIndex = 1
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.Label2_15)
        Me.GroupBox9.Controls.Add(Me.Text2_15)
        Me.GroupBox9.Controls.Add(Me.LabelUnit2_15)
        Me.GroupBox9.Controls.Add(Me.ButtonUnit2_15)
        Me.GroupBox9.Controls.Add(Me.Label2_14)
        Me.GroupBox9.Controls.Add(Me.Text2_14)
        Me.GroupBox9.Controls.Add(Me.LabelUnit2_14)
        Me.GroupBox9.Controls.Add(Me.ButtonUnit2_14)
        Me.GroupBox9.Controls.Add(Me.LabelInfo4)
        Me.GroupBox9.Controls.Add(Me.Label2_11)
        Me.GroupBox9.Controls.Add(Me.Text2_11)
        Me.GroupBox9.Controls.Add(Me.LabelUnit2_11)
        Me.GroupBox9.Controls.Add(Me.ButtonUnit2_11)
        Me.GroupBox9.Controls.Add(Me.Label2_10)
        Me.GroupBox9.Controls.Add(Me.Text2_10)
        Me.GroupBox9.Controls.Add(Me.LabelUnit2_10)
        Me.GroupBox9.Controls.Add(Me.ButtonUnit2_10)
        Me.GroupBox9.Controls.Add(Me.LabelInfo2)
        Me.GroupBox9.Controls.Add(Me.Label2_12)
        Me.GroupBox9.Controls.Add(Me.Text2_12)
        Me.GroupBox9.Controls.Add(Me.LabelUnit2_12)
        Me.GroupBox9.Controls.Add(Me.ButtonUnit2_12)
        Me.GroupBox9.Controls.Add(Me.LabelInfo3)
        Me.GroupBox9.Controls.Add(Me.Label2_13)
        Me.GroupBox9.Controls.Add(Me.Text2_13)
        Me.GroupBox9.Controls.Add(Me.LabelUnit2_13)
        Me.GroupBox9.Controls.Add(Me.ButtonUnit2_13)
        Me.GroupBox9.Location = New System.Drawing.Point(264, 243)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(384, 284)
        Me.GroupBox9.TabIndex = 4
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "~Auslegungsdaten"
        '
        'Label2_15
        '
        Me.Label2_15.BackColor = System.Drawing.Color.Transparent
        Me.Label2_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_15.Location = New System.Drawing.Point(8, 256)
        Me.Label2_15.Name = "Label2_15"
        Me.Label2_15.Size = New System.Drawing.Size(180, 20)
        Me.Label2_15.TabIndex = 203
        Me.Label2_15.Text = "~Auslegungstemperatur [ta]"
        Me.Label2_15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_15
        '
        Me.Text2_15.Location = New System.Drawing.Point(188, 256)
        Me.Text2_15.MaxLength = 10
        Me.Text2_15.Name = "Text2_15"
        Me.Text2_15.Size = New System.Drawing.Size(84, 20)
        Me.Text2_15.TabIndex = 5
        '
        'LabelUnit2_15
        '
        Me.LabelUnit2_15.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_15.Location = New System.Drawing.Point(272, 256)
        Me.LabelUnit2_15.Name = "LabelUnit2_15"
        Me.LabelUnit2_15.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit2_15.TabIndex = 202
        Me.LabelUnit2_15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_15
        '
        Me.ButtonUnit2_15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_15.Location = New System.Drawing.Point(356, 256)
        Me.ButtonUnit2_15.Name = "ButtonUnit2_15"
        Me.ButtonUnit2_15.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_15.TabIndex = 201
        Me.ButtonUnit2_15.TabStop = False
        Me.ButtonUnit2_15.Text = "..."
        '
        'Label2_14
        '
        Me.Label2_14.BackColor = System.Drawing.Color.Transparent
        Me.Label2_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_14.Location = New System.Drawing.Point(8, 232)
        Me.Label2_14.Name = "Label2_14"
        Me.Label2_14.Size = New System.Drawing.Size(180, 20)
        Me.Label2_14.TabIndex = 200
        Me.Label2_14.Text = "~Auslegungsdruck [pa]"
        Me.Label2_14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_14
        '
        Me.Text2_14.Location = New System.Drawing.Point(188, 232)
        Me.Text2_14.MaxLength = 10
        Me.Text2_14.Name = "Text2_14"
        Me.Text2_14.Size = New System.Drawing.Size(84, 20)
        Me.Text2_14.TabIndex = 4
        '
        'LabelUnit2_14
        '
        Me.LabelUnit2_14.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_14.Location = New System.Drawing.Point(272, 232)
        Me.LabelUnit2_14.Name = "LabelUnit2_14"
        Me.LabelUnit2_14.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit2_14.TabIndex = 199
        Me.LabelUnit2_14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_14
        '
        Me.ButtonUnit2_14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_14.Location = New System.Drawing.Point(356, 232)
        Me.ButtonUnit2_14.Name = "ButtonUnit2_14"
        Me.ButtonUnit2_14.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_14.TabIndex = 198
        Me.ButtonUnit2_14.TabStop = False
        Me.ButtonUnit2_14.Text = "..."
        '
        'LabelInfo4
        '
        Me.LabelInfo4.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo4.ForeColor = System.Drawing.Color.Blue
        Me.LabelInfo4.Location = New System.Drawing.Point(8, 196)
        Me.LabelInfo4.Name = "LabelInfo4"
        Me.LabelInfo4.Size = New System.Drawing.Size(368, 32)
        Me.LabelInfo4.TabIndex = 195
    End Sub

End Class
