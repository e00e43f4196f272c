Partial Public Class START
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.LabelInfo4.Text = "~Im Störfall bis zum Ansprechen der Sicherheitsventile zulässig bei Einzelereignissen bis zu 1 Min. während 1% der Lebensdauer"
        Me.Label2_11.BackColor = System.Drawing.Color.Transparent
        Me.Label2_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_11.Location = New System.Drawing.Point(8, 76)
        Me.Label2_11.Name = "Label2_11"
        Me.Label2_11.Size = New System.Drawing.Size(180, 20)
        Me.Label2_11.TabIndex = 185
        Me.Label2_11.Text = "~Auslegungstemperatur [ta]"
        Me.Label2_11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_11
        '
        Me.Text2_11.Location = New System.Drawing.Point(188, 76)
        Me.Text2_11.MaxLength = 10
        Me.Text2_11.Name = "Text2_11"
        Me.Text2_11.Size = New System.Drawing.Size(84, 20)
        Me.Text2_11.TabIndex = 1
        '
        'LabelUnit2_11
        '
        Me.LabelUnit2_11.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_11.Location = New System.Drawing.Point(272, 76)
        Me.LabelUnit2_11.Name = "LabelUnit2_11"
        Me.LabelUnit2_11.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit2_11.TabIndex = 184
        Me.LabelUnit2_11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_11
        '
        Me.ButtonUnit2_11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_11.Location = New System.Drawing.Point(356, 76)
        Me.ButtonUnit2_11.Name = "ButtonUnit2_11"
        Me.ButtonUnit2_11.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_11.TabIndex = 183
        Me.ButtonUnit2_11.TabStop = False
        Me.ButtonUnit2_11.Text = "..."
        '
        'Label2_10
        '
        Me.Label2_10.BackColor = System.Drawing.Color.Transparent
        Me.Label2_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_10.Location = New System.Drawing.Point(8, 52)
        Me.Label2_10.Name = "Label2_10"
        Me.Label2_10.Size = New System.Drawing.Size(180, 20)
        Me.Label2_10.TabIndex = 182
        Me.Label2_10.Text = "~Auslegungsdruck [pa]"
        Me.Label2_10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_10
        '
        Me.Text2_10.Location = New System.Drawing.Point(188, 52)
        Me.Text2_10.MaxLength = 10
        Me.Text2_10.Name = "Text2_10"
        Me.Text2_10.Size = New System.Drawing.Size(84, 20)
        Me.Text2_10.TabIndex = 0
        '
        'LabelUnit2_10
        '
        Me.LabelUnit2_10.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_10.Location = New System.Drawing.Point(272, 52)
        Me.LabelUnit2_10.Name = "LabelUnit2_10"
        Me.LabelUnit2_10.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit2_10.TabIndex = 181
        Me.LabelUnit2_10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_10
        '
        Me.ButtonUnit2_10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_10.Location = New System.Drawing.Point(356, 52)
        Me.ButtonUnit2_10.Name = "ButtonUnit2_10"
        Me.ButtonUnit2_10.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_10.TabIndex = 180
        Me.ButtonUnit2_10.TabStop = False
        Me.ButtonUnit2_10.Text = "..."
        '
        'LabelInfo2
        '
        Me.LabelInfo2.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo2.ForeColor = System.Drawing.Color.Blue
        Me.LabelInfo2.Location = New System.Drawing.Point(8, 16)
        Me.LabelInfo2.Name = "LabelInfo2"
        Me.LabelInfo2.Size = New System.Drawing.Size(368, 32)
        Me.LabelInfo2.TabIndex = 175
        Me.LabelInfo2.Text = "~Bei Leerlauf zulässig für max. 15 Stunden pro Ereignis. Ma. 80 h/Jahr und max. 1" & _
            "0000 Stunden in der Lebenszeit der Turbine"
        '
        'Label2_12
        '
        Me.Label2_12.BackColor = System.Drawing.Color.Transparent
        Me.Label2_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_12.Location = New System.Drawing.Point(8, 136)
        Me.Label2_12.Name = "Label2_12"
        Me.Label2_12.Size = New System.Drawing.Size(180, 20)
        Me.Label2_12.TabIndex = 191
        Me.Label2_12.Text = "~Auslegungsdruck [pa]"
        Me.Label2_12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_12
        '
        Me.Text2_12.Location = New System.Drawing.Point(188, 136)
        Me.Text2_12.MaxLength = 10
        Me.Text2_12.Name = "Text2_12"
        Me.Text2_12.Size = New System.Drawing.Size(84, 20)
        Me.Text2_12.TabIndex = 2
        '
        'LabelUnit2_12
        '
        Me.LabelUnit2_12.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_12.Location = New System.Drawing.Point(272, 136)
        Me.LabelUnit2_12.Name = "LabelUnit2_12"
        Me.LabelUnit2_12.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit2_12.TabIndex = 190
        Me.LabelUnit2_12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_12
        '
        Me.ButtonUnit2_12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_12.Location = New System.Drawing.Point(356, 136)
        Me.ButtonUnit2_12.Name = "ButtonUnit2_12"
        Me.ButtonUnit2_12.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_12.TabIndex = 189
        Me.ButtonUnit2_12.TabStop = False
        Me.ButtonUnit2_12.Text = "..."
        '
        'LabelInfo3
        '
        Me.LabelInfo3.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo3.ForeColor = System.Drawing.Color.Blue
        Me.LabelInfo3.Location = New System.Drawing.Point(8, 116)
        Me.LabelInfo3.Name = "LabelInfo3"
        Me.LabelInfo3.Size = New System.Drawing.Size(368, 16)
        Me.LabelInfo3.TabIndex = 186
        Me.LabelInfo3.Text = "~1000 Stunden"
        '
        'Label2_13
        '
        Me.Label2_13.BackColor = System.Drawing.Color.Transparent
        Me.Label2_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_13.Location = New System.Drawing.Point(8, 160)
        Me.Label2_13.Name = "Label2_13"
        Me.Label2_13.Size = New System.Drawing.Size(180, 20)
        Me.Label2_13.TabIndex = 194
        Me.Label2_13.Text = "~Auslegungstemperatur [ta]"
        Me.Label2_13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_13
        '
        Me.Text2_13.Location = New System.Drawing.Point(188, 160)
        Me.Text2_13.MaxLength = 10
        Me.Text2_13.Name = "Text2_13"
        Me.Text2_13.Size = New System.Drawing.Size(84, 20)
        Me.Text2_13.TabIndex = 3
        '
        'LabelUnit2_13
        '
        Me.LabelUnit2_13.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_13.Location = New System.Drawing.Point(272, 160)
        Me.LabelUnit2_13.Name = "LabelUnit2_13"
        Me.LabelUnit2_13.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit2_13.TabIndex = 193
        Me.LabelUnit2_13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_13
        '
        Me.ButtonUnit2_13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_13.Location = New System.Drawing.Point(356, 160)
        Me.ButtonUnit2_13.Name = "ButtonUnit2_13"
        Me.ButtonUnit2_13.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_13.TabIndex = 192
        Me.ButtonUnit2_13.TabStop = False
        Me.ButtonUnit2_13.Text = "..."
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.Label2_5)
        Me.GroupBox6.Controls.Add(Me.Text2_5)
        Me.GroupBox6.Controls.Add(Me.LabelUnit2_5)
        Me.GroupBox6.Controls.Add(Me.ButtonUnit2_5)
        Me.GroupBox6.Controls.Add(Me.Label2_4)
        Me.GroupBox6.Controls.Add(Me.Text2_4)
        Me.GroupBox6.Controls.Add(Me.LabelUnit2_4)
        Me.GroupBox6.Controls.Add(Me.ButtonUnit2_4)
        Me.GroupBox6.Location = New System.Drawing.Point(264, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(384, 72)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "~Auslegungsdaten (Langzeit)"
        '
        'Label2_5
        '
        Me.Label2_5.BackColor = System.Drawing.Color.Transparent
        Me.Label2_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_5.Location = New System.Drawing.Point(8, 44)
        Me.Label2_5.Name = "Label2_5"
        Me.Label2_5.Size = New System.Drawing.Size(180, 20)
        Me.Label2_5.TabIndex = 161
        Me.Label2_5.Text = "~Auslegungstemperatur [ta]"
        Me.Label2_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_5
        '
        Me.Text2_5.Location = New System.Drawing.Point(188, 44)
        Me.Text2_5.MaxLength = 10
        Me.Text2_5.Name = "Text2_5"
        Me.Text2_5.Size = New System.Drawing.Size(84, 20)
        Me.Text2_5.TabIndex = 1
        '
        'LabelUnit2_5
        '
        Me.LabelUnit2_5.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_5.Location = New System.Drawing.Point(272, 44)
        Me.LabelUnit2_5.Name = "LabelUnit2_5"
        Me.LabelUnit2_5.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit2_5.TabIndex = 160
        Me.LabelUnit2_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_5
        '
        Me.ButtonUnit2_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_5.Location = New System.Drawing.Point(356, 44)
        Me.ButtonUnit2_5.Name = "ButtonUnit2_5"
        Me.ButtonUnit2_5.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_5.TabIndex = 159
        Me.ButtonUnit2_5.TabStop = False
        Me.ButtonUnit2_5.Text = "..."
        '
        'Label2_4
        '
        Me.Label2_4.BackColor = System.Drawing.Color.Transparent
        Me.Label2_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_4.Location = New System.Drawing.Point(8, 20)
        Me.Label2_4.Name = "Label2_4"
        Me.Label2_4.Size = New System.Drawing.Size(180, 20)
        Me.Label2_4.TabIndex = 157
        Me.Label2_4.Text = "~Auslegungsdruck [pa]"
        Me.Label2_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_4
        '
        Me.Text2_4.Location = New System.Drawing.Point(188, 20)
        Me.Text2_4.MaxLength = 10
        Me.Text2_4.Name = "Text2_4"
        Me.Text2_4.Size = New System.Drawing.Size(84, 20)
        Me.Text2_4.TabIndex = 0
        '
        'LabelUnit2_4
        '
        Me.LabelUnit2_4.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_4.Location = New System.Drawing.Point(272, 20)
        Me.LabelUnit2_4.Name = "LabelUnit2_4"
        Me.LabelUnit2_4.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit2_4.TabIndex = 156
        Me.LabelUnit2_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_4
        '
        Me.ButtonUnit2_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_4.Location = New System.Drawing.Point(356, 20)
        Me.ButtonUnit2_4.Name = "ButtonUnit2_4"
        Me.ButtonUnit2_4.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_4.TabIndex = 155
        Me.ButtonUnit2_4.TabStop = False
        Me.ButtonUnit2_4.Text = "..."
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.Label2_9)
        Me.GroupBox8.Controls.Add(Me.Text2_9)
        Me.GroupBox8.Controls.Add(Me.LabelUnit2_9)
        Me.GroupBox8.Controls.Add(Me.ButtonUnit2_9)
        Me.GroupBox8.Controls.Add(Me.Label2_8)
        Me.GroupBox8.Controls.Add(Me.Text2_8)
        Me.GroupBox8.Controls.Add(Me.LabelUnit2_8)
        Me.GroupBox8.Controls.Add(Me.ButtonUnit2_8)
        Me.GroupBox8.Location = New System.Drawing.Point(264, 163)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(384, 72)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "~Mit Überlasteinleitung"
        '
        'Label2_9
        '
        Me.Label2_9.BackColor = System.Drawing.Color.Transparent
        Me.Label2_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_9.Location = New System.Drawing.Point(8, 44)
        Me.Label2_9.Name = "Label2_9"
        Me.Label2_9.Size = New System.Drawing.Size(180, 20)
        Me.Label2_9.TabIndex = 177
        Me.Label2_9.Text = "~Auslegungstemperatur [ta]"
        Me.Label2_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_9
        '
        Me.Text2_9.Location = New System.Drawing.Point(188, 44)
        Me.Text2_9.MaxLength = 10
        Me.Text2_9.Name = "Text2_9"
        Me.Text2_9.Size = New System.Drawing.Size(84, 20)
        Me.Text2_9.TabIndex = 1
        '
        'LabelUnit2_9
        '
        Me.LabelUnit2_9.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_9.Location = New System.Drawing.Point(272, 44)
        Me.LabelUnit2_9.Name = "LabelUnit2_9"
        Me.LabelUnit2_9.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit2_9.TabIndex = 176
        Me.LabelUnit2_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_9
        '
        Me.ButtonUnit2_9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_9.Location = New System.Drawing.Point(356, 44)
        Me.ButtonUnit2_9.Name = "ButtonUnit2_9"
        Me.ButtonUnit2_9.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_9.TabIndex = 175
        Me.ButtonUnit2_9.TabStop = False
        Me.ButtonUnit2_9.Text = "..."
        '
        'Label2_8
        '
        Me.Label2_8.BackColor = System.Drawing.Color.Transparent
        Me.Label2_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_8.Location = New System.Drawing.Point(8, 20)
        Me.Label2_8.Name = "Label2_8"
        Me.Label2_8.Size = New System.Drawing.Size(180, 20)
        Me.Label2_8.TabIndex = 174
        Me.Label2_8.Text = "~Auslegungsdruck [pa]"
        Me.Label2_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_8
        '
        Me.Text2_8.Location = New System.Drawing.Point(188, 20)
        Me.Text2_8.MaxLength = 10
        Me.Text2_8.Name = "Text2_8"
        Me.Text2_8.Size = New System.Drawing.Size(84, 20)
        Me.Text2_8.TabIndex = 0
        '
        'LabelUnit2_8
        '
        Me.LabelUnit2_8.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_8.Location = New System.Drawing.Point(272, 20)
        Me.LabelUnit2_8.Name = "LabelUnit2_8"
        Me.LabelUnit2_8.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit2_8.TabIndex = 173
        Me.LabelUnit2_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_8
        '
        Me.ButtonUnit2_8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_8.Location = New System.Drawing.Point(356, 20)
        Me.ButtonUnit2_8.Name = "ButtonUnit2_8"
        Me.ButtonUnit2_8.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_8.TabIndex = 172
        Me.ButtonUnit2_8.TabStop = False
        Me.ButtonUnit2_8.Text = "..."
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.Label2_7)
        Me.GroupBox7.Controls.Add(Me.Text2_7)
        Me.GroupBox7.Controls.Add(Me.LabelUnit2_7)
        Me.GroupBox7.Controls.Add(Me.ButtonUnit2_7)
        Me.GroupBox7.Controls.Add(Me.Label2_6)
        Me.GroupBox7.Controls.Add(Me.Text2_6)
        Me.GroupBox7.Controls.Add(Me.LabelUnit2_6)
        Me.GroupBox7.Controls.Add(Me.ButtonUnit2_6)
        Me.GroupBox7.Location = New System.Drawing.Point(264, 83)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(384, 72)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "~Auslegungsdaten (Kurzzeit)"
        '
        'Label2_7
        '
        Me.Label2_7.BackColor = System.Drawing.Color.Transparent
        Me.Label2_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_7.Location = New System.Drawing.Point(8, 44)
        Me.Label2_7.Name = "Label2_7"
        Me.Label2_7.Size = New System.Drawing.Size(180, 20)
        Me.Label2_7.TabIndex = 169
        Me.Label2_7.Text = "~Auslegungstemperatur [ta]"
        Me.Label2_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_7
        '
        Me.Text2_7.Location = New System.Drawing.Point(188, 44)
        Me.Text2_7.MaxLength = 10
        Me.Text2_7.Name = "Text2_7"
        Me.Text2_7.Size = New System.Drawing.Size(84, 20)
        Me.Text2_7.TabIndex = 1
        '
        'LabelUnit2_7
        '
        Me.LabelUnit2_7.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_7.Location = New System.Drawing.Point(272, 44)
        Me.LabelUnit2_7.Name = "LabelUnit2_7"
        Me.LabelUnit2_7.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit2_7.TabIndex = 168
        Me.LabelUnit2_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_7
        '
        Me.ButtonUnit2_7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_7.Location = New System.Drawing.Point(356, 44)
        Me.ButtonUnit2_7.Name = "ButtonUnit2_7"
        Me.ButtonUnit2_7.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_7.TabIndex = 167
        Me.ButtonUnit2_7.TabStop = False
        Me.ButtonUnit2_7.Text = "..."
        '
        'Label2_6
        '
        Me.Label2_6.BackColor = System.Drawing.Color.Transparent
        Me.Label2_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_6.Location = New System.Drawing.Point(8, 20)
        Me.Label2_6.Name = "Label2_6"
        Me.Label2_6.Size = New System.Drawing.Size(180, 20)
        Me.Label2_6.TabIndex = 165
        Me.Label2_6.Text = "~Auslegungsdruck [pa]"
        Me.Label2_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_6
        '
        Me.Text2_6.Location = New System.Drawing.Point(188, 20)
        Me.Text2_6.MaxLength = 10
        Me.Text2_6.Name = "Text2_6"
        Me.Text2_6.Size = New System.Drawing.Size(84, 20)
        Me.Text2_6.TabIndex = 0
        '
        'LabelUnit2_6
        '
        Me.LabelUnit2_6.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_6.Location = New System.Drawing.Point(272, 20)
        Me.LabelUnit2_6.Name = "LabelUnit2_6"
        Me.LabelUnit2_6.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit2_6.TabIndex = 164
        Me.LabelUnit2_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit2_6
        '
        Me.ButtonUnit2_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit2_6.Location = New System.Drawing.Point(356, 20)
        Me.ButtonUnit2_6.Name = "ButtonUnit2_6"
        Me.ButtonUnit2_6.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit2_6.TabIndex = 163
        Me.ButtonUnit2_6.TabStop = False
        Me.ButtonUnit2_6.Text = "..."
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.Panel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(936, 562)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "~Abmessungen/Gewichte"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.TabControl3)
        Me.Panel3.Controls.Add(Me.PBSkizze1)
        Me.Panel3.Controls.Add(Me.GroupBoxAbmessung)
        Me.Panel3.Location = New System.Drawing.Point(4, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(932, 548)
        Me.Panel3.TabIndex = 1
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabAbmessung803neu)
        Me.TabControl3.Controls.Add(Me.TabAbmessung803alt)
        Me.TabControl3.Controls.Add(Me.TabAbmessung802)
        Me.TabControl3.Controls.Add(Me.TabAbmessung801)
        Me.TabControl3.ItemSize = New System.Drawing.Size(165, 18)
        Me.TabControl3.Location = New System.Drawing.Point(7, 244)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(498, 282)
        Me.TabControl3.TabIndex = 1
        Me.TabControl3.TabStop = False
        '
        'TabAbmessung803neu
        '
        Me.TabAbmessung803neu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabAbmessung803neu.Controls.Add(Me.GBAbmessung803neu)
        Me.TabAbmessung803neu.Controls.Add(Me.CBAbmessung803neu)
        Me.TabAbmessung803neu.Location = New System.Drawing.Point(4, 22)
        Me.TabAbmessung803neu.Name = "TabAbmessung803neu"
        Me.TabAbmessung803neu.Size = New System.Drawing.Size(490, 256)
        Me.TabAbmessung803neu.TabIndex = 0
        Me.TabAbmessung803neu.Text = "~Typ 803"
        '
        'GBAbmessung803neu
        '
        Me.GBAbmessung803neu.Controls.Add(Me.Label11)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_4)
        Me.GBAbmessung803neu.Controls.Add(Me.Label12)
        Me.GBAbmessung803neu.Controls.Add(Me.Label6)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_2)
        Me.GBAbmessung803neu.Controls.Add(Me.Label8)
        Me.GBAbmessung803neu.Controls.Add(Me.Label45)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_21)
        Me.GBAbmessung803neu.Controls.Add(Me.Label46)
        Me.GBAbmessung803neu.Controls.Add(Me.Label43)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_20)
        Me.GBAbmessung803neu.Controls.Add(Me.Label44)
        Me.GBAbmessung803neu.Controls.Add(Me.Label41)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_19)
        Me.GBAbmessung803neu.Controls.Add(Me.Label42)
        Me.GBAbmessung803neu.Controls.Add(Me.Label39)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_18)
        Me.GBAbmessung803neu.Controls.Add(Me.Label40)
        Me.GBAbmessung803neu.Controls.Add(Me.Label37)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_17)
        Me.GBAbmessung803neu.Controls.Add(Me.Label38)
        Me.GBAbmessung803neu.Controls.Add(Me.Label35)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_16)
        Me.GBAbmessung803neu.Controls.Add(Me.Label36)
        Me.GBAbmessung803neu.Controls.Add(Me.Label33)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_15)
        Me.GBAbmessung803neu.Controls.Add(Me.Label34)
        Me.GBAbmessung803neu.Controls.Add(Me.Label31)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_14)
        Me.GBAbmessung803neu.Controls.Add(Me.Label32)
        Me.GBAbmessung803neu.Controls.Add(Me.Label29)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_13)
        Me.GBAbmessung803neu.Controls.Add(Me.Label30)
        Me.GBAbmessung803neu.Controls.Add(Me.Label27)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_12)
        Me.GBAbmessung803neu.Controls.Add(Me.Label28)
        Me.GBAbmessung803neu.Controls.Add(Me.Label25)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_11)
        Me.GBAbmessung803neu.Controls.Add(Me.Label26)
        Me.GBAbmessung803neu.Controls.Add(Me.Label23)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_10)
        Me.GBAbmessung803neu.Controls.Add(Me.Label24)
        Me.GBAbmessung803neu.Controls.Add(Me.Label21)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_9)
        Me.GBAbmessung803neu.Controls.Add(Me.Label22)
        Me.GBAbmessung803neu.Controls.Add(Me.Label19)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_8)
        Me.GBAbmessung803neu.Controls.Add(Me.Label20)
        Me.GBAbmessung803neu.Controls.Add(Me.Label17)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_7)
        Me.GBAbmessung803neu.Controls.Add(Me.Label18)
        Me.GBAbmessung803neu.Controls.Add(Me.Label15)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_6)
        Me.GBAbmessung803neu.Controls.Add(Me.Label16)
        Me.GBAbmessung803neu.Controls.Add(Me.Label13)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_5)
        Me.GBAbmessung803neu.Controls.Add(Me.Label14)
        Me.GBAbmessung803neu.Controls.Add(Me.Label9)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_3)
        Me.GBAbmessung803neu.Controls.Add(Me.Label10)
        Me.GBAbmessung803neu.Controls.Add(Me.Label4)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_1)
        Me.GBAbmessung803neu.Controls.Add(Me.Label5)
        Me.GBAbmessung803neu.Controls.Add(Me.Label2)
        Me.GBAbmessung803neu.Controls.Add(Me.Text3_0)
        Me.GBAbmessung803neu.Controls.Add(Me.Label3)
        Me.GBAbmessung803neu.Location = New System.Drawing.Point(8, 24)
        Me.GBAbmessung803neu.Name = "GBAbmessung803neu"
        Me.GBAbmessung803neu.Size = New System.Drawing.Size(475, 204)
        Me.GBAbmessung803neu.TabIndex = 1
        Me.GBAbmessung803neu.TabStop = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(8, 93)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 20)
        Me.Label11.TabIndex = 168
        Me.Label11.Text = "H"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_4
        '
        Me.Text3_4.Location = New System.Drawing.Point(46, 93)
        Me.Text3_4.MaxLength = 10
        Me.Text3_4.Name = "Text3_4"
        Me.Text3_4.Size = New System.Drawing.Size(84, 20)
        Me.Text3_4.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(130, 93)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 20)
        Me.Label12.TabIndex = 167
        Me.Label12.Text = "mm"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(8, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 20)
        Me.Label6.TabIndex = 162
        Me.Label6.Text = "L"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_2
        '
        Me.Text3_2.Location = New System.Drawing.Point(46, 53)
        Me.Text3_2.MaxLength = 10
        Me.Text3_2.Name = "Text3_2"
        Me.Text3_2.Size = New System.Drawing.Size(84, 20)
        Me.Text3_2.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(130, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 20)
        Me.Label8.TabIndex = 161
        Me.Label8.Text = "mm"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label45.Location = New System.Drawing.Point(8, 177)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(190, 20)
        Me.Label45.TabIndex = 219
        Me.Label45.Text = "~Gewicht ohne Antrieb"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_21
        '
        Me.Text3_21.Location = New System.Drawing.Point(198, 177)
        Me.Text3_21.MaxLength = 10
        Me.Text3_21.Name = "Text3_21"
        Me.Text3_21.Size = New System.Drawing.Size(84, 20)
        Me.Text3_21.TabIndex = 21
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(282, 177)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(30, 20)
        Me.Label46.TabIndex = 218
        Me.Label46.Text = "kg"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label43.Location = New System.Drawing.Point(8, 157)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(190, 20)
        Me.Label43.TabIndex = 216
        Me.Label43.Text = "~Gewicht mit Antrieb"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_20
        '
        Me.Text3_20.Location = New System.Drawing.Point(198, 156)
        Me.Text3_20.MaxLength = 10
        Me.Text3_20.Name = "Text3_20"
        Me.Text3_20.Size = New System.Drawing.Size(84, 20)
        Me.Text3_20.TabIndex = 20
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(282, 156)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(30, 20)
        Me.Label44.TabIndex = 215
        Me.Label44.Text = "kg"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(160, 133)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(38, 20)
        Me.Label41.TabIndex = 213
        Me.Label41.Text = "M"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_19
        '
        Me.Text3_19.Location = New System.Drawing.Point(198, 133)
        Me.Text3_19.MaxLength = 10
        Me.Text3_19.Name = "Text3_19"
        Me.Text3_19.Size = New System.Drawing.Size(84, 20)
        Me.Text3_19.TabIndex = 19
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(282, 133)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(30, 20)
        Me.Label42.TabIndex = 212
        Me.Label42.Text = "mm"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(8, 133)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(38, 20)
        Me.Label39.TabIndex = 210
        Me.Label39.Text = "K"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_18
        '
        Me.Text3_18.Location = New System.Drawing.Point(46, 133)
        Me.Text3_18.MaxLength = 10
        Me.Text3_18.Name = "Text3_18"
        Me.Text3_18.Size = New System.Drawing.Size(84, 20)
        Me.Text3_18.TabIndex = 18
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(130, 133)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(30, 20)
        Me.Label40.TabIndex = 209
        Me.Label40.Text = "mm"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(313, 113)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(38, 20)
        Me.Label37.TabIndex = 207
        Me.Label37.Text = "J"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_17
        '
        Me.Text3_17.Location = New System.Drawing.Point(352, 113)
        Me.Text3_17.MaxLength = 10
        Me.Text3_17.Name = "Text3_17"
        Me.Text3_17.Size = New System.Drawing.Size(84, 20)
        Me.Text3_17.TabIndex = 17
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(436, 113)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(30, 20)
        Me.Label38.TabIndex = 206
        Me.Label38.Text = "mm"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(313, 93)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(38, 20)
        Me.Label35.TabIndex = 204
        Me.Label35.Text = "G"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_16
        '
        Me.Text3_16.Location = New System.Drawing.Point(352, 93)
        Me.Text3_16.MaxLength = 10
        Me.Text3_16.Name = "Text3_16"
        Me.Text3_16.Size = New System.Drawing.Size(84, 20)
        Me.Text3_16.TabIndex = 16
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(436, 93)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 20)
        Me.Label36.TabIndex = 203
        Me.Label36.Text = "mm"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(313, 73)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(38, 20)
        Me.Label33.TabIndex = 201
        Me.Label33.Text = "E1"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_15
        '
        Me.Text3_15.Location = New System.Drawing.Point(352, 73)
        Me.Text3_15.MaxLength = 10
        Me.Text3_15.Name = "Text3_15"
        Me.Text3_15.Size = New System.Drawing.Size(84, 20)
        Me.Text3_15.TabIndex = 15
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(436, 73)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(30, 20)
        Me.Label34.TabIndex = 200
        Me.Label34.Text = "mm"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(313, 53)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(38, 20)
        Me.Label31.TabIndex = 198
        Me.Label31.Text = "E"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_14
        '
        Me.Text3_14.Location = New System.Drawing.Point(352, 53)
        Me.Text3_14.MaxLength = 10
        Me.Text3_14.Name = "Text3_14"
        Me.Text3_14.Size = New System.Drawing.Size(84, 20)
        Me.Text3_14.TabIndex = 14
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(436, 53)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(30, 20)
        Me.Label32.TabIndex = 197
        Me.Label32.Text = "mm"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(313, 33)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(38, 20)
        Me.Label29.TabIndex = 195
        Me.Label29.Text = "D"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_13
        '
        Me.Text3_13.Location = New System.Drawing.Point(352, 33)
        Me.Text3_13.MaxLength = 10
        Me.Text3_13.Name = "Text3_13"
        Me.Text3_13.Size = New System.Drawing.Size(84, 20)
        Me.Text3_13.TabIndex = 13
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(436, 33)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(30, 20)
        Me.Label30.TabIndex = 194
        Me.Label30.Text = "mm"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(313, 13)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 20)
        Me.Label27.TabIndex = 192
        Me.Label27.Text = "C1"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_12
        '
        Me.Text3_12.Location = New System.Drawing.Point(352, 13)
        Me.Text3_12.MaxLength = 10
        Me.Text3_12.Name = "Text3_12"
        Me.Text3_12.Size = New System.Drawing.Size(84, 20)
        Me.Text3_12.TabIndex = 12
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(436, 13)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 20)
        Me.Label28.TabIndex = 191
        Me.Label28.Text = "mm"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(160, 113)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(38, 20)
        Me.Label25.TabIndex = 189
        Me.Label25.Text = "C"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_11
        '
        Me.Text3_11.Location = New System.Drawing.Point(198, 113)
        Me.Text3_11.MaxLength = 10
        Me.Text3_11.Name = "Text3_11"
        Me.Text3_11.Size = New System.Drawing.Size(84, 20)
        Me.Text3_11.TabIndex = 11
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(282, 113)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(30, 20)
        Me.Label26.TabIndex = 188
        Me.Label26.Text = "mm"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(160, 93)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(38, 20)
        Me.Label23.TabIndex = 186
        Me.Label23.Text = "B2"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_10
        '
        Me.Text3_10.Location = New System.Drawing.Point(198, 93)
        Me.Text3_10.MaxLength = 10
        Me.Text3_10.Name = "Text3_10"
        Me.Text3_10.Size = New System.Drawing.Size(84, 20)
        Me.Text3_10.TabIndex = 10
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(282, 93)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 20)
        Me.Label24.TabIndex = 185
        Me.Label24.Text = "mm"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(160, 73)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 20)
        Me.Label21.TabIndex = 183
        Me.Label21.Text = "B1"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_9
        '
        Me.Text3_9.Location = New System.Drawing.Point(198, 73)
        Me.Text3_9.MaxLength = 10
        Me.Text3_9.Name = "Text3_9"
        Me.Text3_9.Size = New System.Drawing.Size(84, 20)
        Me.Text3_9.TabIndex = 9
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(282, 73)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 20)
        Me.Label22.TabIndex = 182
        Me.Label22.Text = "mm"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(160, 53)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(38, 20)
        Me.Label19.TabIndex = 180
        Me.Label19.Text = "B"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_8
        '
        Me.Text3_8.Location = New System.Drawing.Point(198, 53)
        Me.Text3_8.MaxLength = 10
        Me.Text3_8.Name = "Text3_8"
        Me.Text3_8.Size = New System.Drawing.Size(84, 20)
        Me.Text3_8.TabIndex = 8
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(282, 53)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 20)
        Me.Label20.TabIndex = 179
        Me.Label20.Text = "mm"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(160, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 20)
        Me.Label17.TabIndex = 177
        Me.Label17.Text = "A1"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_7
        '
        Me.Text3_7.Location = New System.Drawing.Point(198, 33)
        Me.Text3_7.MaxLength = 10
        Me.Text3_7.Name = "Text3_7"
        Me.Text3_7.Size = New System.Drawing.Size(84, 20)
        Me.Text3_7.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(282, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 20)
        Me.Label18.TabIndex = 176
        Me.Label18.Text = "mm"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(160, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 20)
        Me.Label15.TabIndex = 174
        Me.Label15.Text = "A"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_6
        '
        Me.Text3_6.Location = New System.Drawing.Point(198, 13)
        Me.Text3_6.MaxLength = 10
        Me.Text3_6.Name = "Text3_6"
        Me.Text3_6.Size = New System.Drawing.Size(84, 20)
        Me.Text3_6.TabIndex = 6
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(282, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 20)
        Me.Label16.TabIndex = 173
        Me.Label16.Text = "mm"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(8, 113)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 20)
        Me.Label13.TabIndex = 171
        Me.Label13.Text = "H1"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_5
        '
        Me.Text3_5.Location = New System.Drawing.Point(46, 113)
        Me.Text3_5.MaxLength = 10
        Me.Text3_5.Name = "Text3_5"
        Me.Text3_5.Size = New System.Drawing.Size(84, 20)
        Me.Text3_5.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(130, 113)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 20)
        Me.Label14.TabIndex = 170
        Me.Label14.Text = "mm"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Enabled = False
        Me.Label9.Location = New System.Drawing.Point(8, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 20)
        Me.Label9.TabIndex = 165
        Me.Label9.Text = "L1"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_3
        '
        Me.Text3_3.Enabled = False
        Me.Text3_3.Location = New System.Drawing.Point(46, 73)
        Me.Text3_3.MaxLength = 10
        Me.Text3_3.Name = "Text3_3"
        Me.Text3_3.Size = New System.Drawing.Size(84, 20)
        Me.Text3_3.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Enabled = False
        Me.Label10.Location = New System.Drawing.Point(130, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 20)
        Me.Label10.TabIndex = 164
        Me.Label10.Text = "mm"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(8, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 20)
        Me.Label4.TabIndex = 159
        Me.Label4.Text = "DN1"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_1
        '
        Me.Text3_1.Location = New System.Drawing.Point(46, 33)
        Me.Text3_1.MaxLength = 10
        Me.Text3_1.Name = "Text3_1"
        Me.Text3_1.Size = New System.Drawing.Size(84, 20)
        Me.Text3_1.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(130, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 20)
        Me.Label5.TabIndex = 158
        Me.Label5.Text = "mm"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 20)
        Me.Label2.TabIndex = 156
        Me.Label2.Text = "DN"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text3_0
        '
        Me.Text3_0.Location = New System.Drawing.Point(46, 13)
        Me.Text3_0.MaxLength = 10
        Me.Text3_0.Name = "Text3_0"
        Me.Text3_0.Size = New System.Drawing.Size(84, 20)
        Me.Text3_0.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(130, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 20)
        Me.Label3.TabIndex = 155
        Me.Label3.Text = "mm"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBAbmessung803neu
        '
        Me.CBAbmessung803neu.ForeColor = System.Drawing.Color.Blue
        Me.CBAbmessung803neu.Location = New System.Drawing.Point(8, 8)
        Me.CBAbmessung803neu.Name = "CBAbmessung803neu"
        Me.CBAbmessung803neu.Size = New System.Drawing.Size(396, 16)
        Me.CBAbmessung803neu.TabIndex = 0
        Me.CBAbmessung803neu.Text = "~Abmessungen und Gewichte ändern"
        '
        'TabAbmessung803alt
        '
        Me.TabAbmessung803alt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabAbmessung803alt.Controls.Add(Me.Label91)
        Me.TabAbmessung803alt.Location = New System.Drawing.Point(4, 22)
        Me.TabAbmessung803alt.Name = "TabAbmessung803alt"
        Me.TabAbmessung803alt.Size = New System.Drawing.Size(490, 256)
        Me.TabAbmessung803alt.TabIndex = 3
        Me.TabAbmessung803alt.Text = "~Typ 803 (Alte Serie)"
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(12, 36)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(458, 40)
        Me.Label91.TabIndex = 0
        Me.Label91.Text = "~Änderungen von Abmessungen und Gewichte stehen für die Serie 803 Alt nicht zur V" & _
            "erfügung"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabAbmessung802
        '
        Me.TabAbmessung802.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabAbmessung802.Controls.Add(Me.GBAbmessung802)
        Me.TabAbmessung802.Controls.Add(Me.CBAbmessung802)
        Me.TabAbmessung802.Location = New System.Drawing.Point(4, 22)
        Me.TabAbmessung802.Name = "TabAbmessung802"
        Me.TabAbmessung802.Size = New System.Drawing.Size(490, 256)
        Me.TabAbmessung802.TabIndex = 2
        Me.TabAbmessung802.Text = "~Typ 802"
        '
        'GBAbmessung802
        '
        Me.GBAbmessung802.Controls.Add(Me.Label96)
        Me.GBAbmessung802.Controls.Add(Me.Text5_21)
        Me.GBAbmessung802.Controls.Add(Me.Label97)
        Me.GBAbmessung802.Controls.Add(Me.Label98)
        Me.GBAbmessung802.Controls.Add(Me.Text5_20)
        Me.GBAbmessung802.Controls.Add(Me.Label99)
        Me.GBAbmessung802.Controls.Add(Me.Label108)
        Me.GBAbmessung802.Controls.Add(Me.Text5_19)
        Me.GBAbmessung802.Controls.Add(Me.Label111)
        Me.GBAbmessung802.Controls.Add(Me.Label112)
        Me.GBAbmessung802.Controls.Add(Me.Text5_18)
        Me.GBAbmessung802.Controls.Add(Me.Label113)
        Me.GBAbmessung802.Controls.Add(Me.Label114)
        Me.GBAbmessung802.Controls.Add(Me.Text5_17)
        Me.GBAbmessung802.Controls.Add(Me.Label115)
        Me.GBAbmessung802.Controls.Add(Me.Label116)
        Me.GBAbmessung802.Controls.Add(Me.Text5_16)
        Me.GBAbmessung802.Controls.Add(Me.Label117)
        Me.GBAbmessung802.Controls.Add(Me.Label118)
        Me.GBAbmessung802.Controls.Add(Me.Text5_15)
        Me.GBAbmessung802.Controls.Add(Me.Label119)
        Me.GBAbmessung802.Controls.Add(Me.Label120)
        Me.GBAbmessung802.Controls.Add(Me.Text5_14)
        Me.GBAbmessung802.Controls.Add(Me.Label121)
        Me.GBAbmessung802.Controls.Add(Me.Label122)
        Me.GBAbmessung802.Controls.Add(Me.Text5_13)
        Me.GBAbmessung802.Controls.Add(Me.Label123)
        Me.GBAbmessung802.Controls.Add(Me.Label124)
        Me.GBAbmessung802.Controls.Add(Me.Text5_12)
        Me.GBAbmessung802.Controls.Add(Me.Label125)
        Me.GBAbmessung802.Controls.Add(Me.Label126)
        Me.GBAbmessung802.Controls.Add(Me.Text5_11)
        Me.GBAbmessung802.Controls.Add(Me.Label127)
        Me.GBAbmessung802.Controls.Add(Me.Label128)
        Me.GBAbmessung802.Controls.Add(Me.Text5_10)
        Me.GBAbmessung802.Controls.Add(Me.Label129)
        Me.GBAbmessung802.Controls.Add(Me.Label130)
        Me.GBAbmessung802.Controls.Add(Me.Text5_9)
        Me.GBAbmessung802.Controls.Add(Me.Label131)
        Me.GBAbmessung802.Controls.Add(Me.Label132)
        Me.GBAbmessung802.Controls.Add(Me.Text5_8)
        Me.GBAbmessung802.Controls.Add(Me.Label133)
        Me.GBAbmessung802.Controls.Add(Me.Label134)
        Me.GBAbmessung802.Controls.Add(Me.Text5_7)
        Me.GBAbmessung802.Controls.Add(Me.Label135)
        Me.GBAbmessung802.Controls.Add(Me.Label136)
        Me.GBAbmessung802.Controls.Add(Me.Text5_6)
        Me.GBAbmessung802.Controls.Add(Me.Label137)
        Me.GBAbmessung802.Controls.Add(Me.Label138)
        Me.GBAbmessung802.Controls.Add(Me.Text5_5)
        Me.GBAbmessung802.Controls.Add(Me.Label139)
        Me.GBAbmessung802.Controls.Add(Me.Label140)
        Me.GBAbmessung802.Controls.Add(Me.Text5_4)
        Me.GBAbmessung802.Controls.Add(Me.Label141)
        Me.GBAbmessung802.Controls.Add(Me.Label142)
        Me.GBAbmessung802.Controls.Add(Me.Text5_3)
        Me.GBAbmessung802.Controls.Add(Me.Label143)
        Me.GBAbmessung802.Controls.Add(Me.Label144)
        Me.GBAbmessung802.Controls.Add(Me.Text5_2)
        Me.GBAbmessung802.Controls.Add(Me.Label145)
        Me.GBAbmessung802.Controls.Add(Me.Label146)
        Me.GBAbmessung802.Controls.Add(Me.Text5_1)
        Me.GBAbmessung802.Controls.Add(Me.Label147)
        Me.GBAbmessung802.Controls.Add(Me.Label148)
        Me.GBAbmessung802.Controls.Add(Me.Text5_0)
        Me.GBAbmessung802.Controls.Add(Me.Label149)
        Me.GBAbmessung802.Location = New System.Drawing.Point(8, 24)
        Me.GBAbmessung802.Name = "GBAbmessung802"
        Me.GBAbmessung802.Size = New System.Drawing.Size(494, 204)
        Me.GBAbmessung802.TabIndex = 2
        Me.GBAbmessung802.TabStop = False
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label96.Location = New System.Drawing.Point(8, 177)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(190, 20)
        Me.Label96.TabIndex = 219
        Me.Label96.Text = "~Gewicht ohne Antrieb"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_21
        '
        Me.Text5_21.Location = New System.Drawing.Point(198, 177)
        Me.Text5_21.MaxLength = 10
        Me.Text5_21.Name = "Text5_21"
        Me.Text5_21.Size = New System.Drawing.Size(84, 20)
        Me.Text5_21.TabIndex = 21
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Location = New System.Drawing.Point(282, 177)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(30, 20)
        Me.Label97.TabIndex = 218
        Me.Label97.Text = "kg"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label98.Location = New System.Drawing.Point(8, 157)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(190, 20)
        Me.Label98.TabIndex = 216
        Me.Label98.Text = "~Gewicht mit Antrieb"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_20
        '
        Me.Text5_20.Location = New System.Drawing.Point(198, 157)
        Me.Text5_20.MaxLength = 10
        Me.Text5_20.Name = "Text5_20"
        Me.Text5_20.Size = New System.Drawing.Size(84, 20)
        Me.Text5_20.TabIndex = 20
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Location = New System.Drawing.Point(282, 157)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(30, 20)
        Me.Label99.TabIndex = 215
        Me.Label99.Text = "kg"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Location = New System.Drawing.Point(160, 133)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(38, 20)
        Me.Label108.TabIndex = 213
        Me.Label108.Text = "M"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_19
        '
        Me.Text5_19.Location = New System.Drawing.Point(198, 133)
        Me.Text5_19.MaxLength = 10
        Me.Text5_19.Name = "Text5_19"
        Me.Text5_19.Size = New System.Drawing.Size(84, 20)
        Me.Text5_19.TabIndex = 19
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Location = New System.Drawing.Point(282, 133)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(30, 20)
        Me.Label111.TabIndex = 212
        Me.Label111.Text = "mm"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.Color.Transparent
        Me.Label112.Location = New System.Drawing.Point(8, 133)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(38, 20)
        Me.Label112.TabIndex = 210
        Me.Label112.Text = "K"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_18
        '
        Me.Text5_18.Location = New System.Drawing.Point(46, 133)
        Me.Text5_18.MaxLength = 10
        Me.Text5_18.Name = "Text5_18"
        Me.Text5_18.Size = New System.Drawing.Size(84, 20)
        Me.Text5_18.TabIndex = 18
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Location = New System.Drawing.Point(130, 133)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(30, 20)
        Me.Label113.TabIndex = 209
        Me.Label113.Text = "mm"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Location = New System.Drawing.Point(313, 113)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(38, 20)
        Me.Label114.TabIndex = 207
        Me.Label114.Text = "J"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_17
        '
        Me.Text5_17.Location = New System.Drawing.Point(352, 113)
        Me.Text5_17.MaxLength = 10
        Me.Text5_17.Name = "Text5_17"
        Me.Text5_17.Size = New System.Drawing.Size(84, 20)
        Me.Text5_17.TabIndex = 17
        '
        'Label115
        '
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        Me.Label115.Location = New System.Drawing.Point(436, 113)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(30, 20)
        Me.Label115.TabIndex = 206
        Me.Label115.Text = "mm"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label116
        '
        Me.Label116.BackColor = System.Drawing.Color.Transparent
        Me.Label116.Location = New System.Drawing.Point(313, 93)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(38, 20)
        Me.Label116.TabIndex = 204
    End Sub
End Class
