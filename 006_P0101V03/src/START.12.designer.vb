Partial Public Class START
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(START))
        '
        'Label116
        '
        Me.Label116.Text = "G"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_16
        '
        Me.Text5_16.Location = New System.Drawing.Point(352, 93)
        Me.Text5_16.MaxLength = 10
        Me.Text5_16.Name = "Text5_16"
        Me.Text5_16.Size = New System.Drawing.Size(84, 20)
        Me.Text5_16.TabIndex = 16
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Location = New System.Drawing.Point(436, 93)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(30, 20)
        Me.Label117.TabIndex = 203
        Me.Label117.Text = "mm"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label118
        '
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        Me.Label118.Location = New System.Drawing.Point(313, 73)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(38, 20)
        Me.Label118.TabIndex = 201
        Me.Label118.Text = "E1"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_15
        '
        Me.Text5_15.Location = New System.Drawing.Point(352, 73)
        Me.Text5_15.MaxLength = 10
        Me.Text5_15.Name = "Text5_15"
        Me.Text5_15.Size = New System.Drawing.Size(84, 20)
        Me.Text5_15.TabIndex = 15
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Location = New System.Drawing.Point(436, 73)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(30, 20)
        Me.Label119.TabIndex = 200
        Me.Label119.Text = "mm"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label120
        '
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Location = New System.Drawing.Point(313, 53)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(38, 20)
        Me.Label120.TabIndex = 198
        Me.Label120.Text = "E"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_14
        '
        Me.Text5_14.Location = New System.Drawing.Point(352, 53)
        Me.Text5_14.MaxLength = 10
        Me.Text5_14.Name = "Text5_14"
        Me.Text5_14.Size = New System.Drawing.Size(84, 20)
        Me.Text5_14.TabIndex = 14
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Location = New System.Drawing.Point(436, 53)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(30, 20)
        Me.Label121.TabIndex = 197
        Me.Label121.Text = "mm"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label122
        '
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Location = New System.Drawing.Point(313, 33)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(38, 20)
        Me.Label122.TabIndex = 195
        Me.Label122.Text = "D"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_13
        '
        Me.Text5_13.Location = New System.Drawing.Point(352, 33)
        Me.Text5_13.MaxLength = 10
        Me.Text5_13.Name = "Text5_13"
        Me.Text5_13.Size = New System.Drawing.Size(84, 20)
        Me.Text5_13.TabIndex = 13
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Location = New System.Drawing.Point(436, 33)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(30, 20)
        Me.Label123.TabIndex = 194
        Me.Label123.Text = "mm"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label124
        '
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        Me.Label124.Location = New System.Drawing.Point(313, 13)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(38, 20)
        Me.Label124.TabIndex = 192
        Me.Label124.Text = "C1"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_12
        '
        Me.Text5_12.Location = New System.Drawing.Point(352, 13)
        Me.Text5_12.MaxLength = 10
        Me.Text5_12.Name = "Text5_12"
        Me.Text5_12.Size = New System.Drawing.Size(84, 20)
        Me.Text5_12.TabIndex = 12
        '
        'Label125
        '
        Me.Label125.BackColor = System.Drawing.Color.Transparent
        Me.Label125.Location = New System.Drawing.Point(436, 13)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(30, 20)
        Me.Label125.TabIndex = 191
        Me.Label125.Text = "mm"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label126
        '
        Me.Label126.BackColor = System.Drawing.Color.Transparent
        Me.Label126.Location = New System.Drawing.Point(160, 113)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(38, 20)
        Me.Label126.TabIndex = 189
        Me.Label126.Text = "C"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_11
        '
        Me.Text5_11.Location = New System.Drawing.Point(198, 113)
        Me.Text5_11.MaxLength = 10
        Me.Text5_11.Name = "Text5_11"
        Me.Text5_11.Size = New System.Drawing.Size(84, 20)
        Me.Text5_11.TabIndex = 11
        '
        'Label127
        '
        Me.Label127.BackColor = System.Drawing.Color.Transparent
        Me.Label127.Location = New System.Drawing.Point(282, 113)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(30, 20)
        Me.Label127.TabIndex = 188
        Me.Label127.Text = "mm"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label128
        '
        Me.Label128.BackColor = System.Drawing.Color.Transparent
        Me.Label128.Location = New System.Drawing.Point(160, 93)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(38, 20)
        Me.Label128.TabIndex = 186
        Me.Label128.Text = "B2"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_10
        '
        Me.Text5_10.Location = New System.Drawing.Point(198, 93)
        Me.Text5_10.MaxLength = 10
        Me.Text5_10.Name = "Text5_10"
        Me.Text5_10.Size = New System.Drawing.Size(84, 20)
        Me.Text5_10.TabIndex = 10
        '
        'Label129
        '
        Me.Label129.BackColor = System.Drawing.Color.Transparent
        Me.Label129.Location = New System.Drawing.Point(282, 93)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(30, 20)
        Me.Label129.TabIndex = 185
        Me.Label129.Text = "mm"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label130
        '
        Me.Label130.BackColor = System.Drawing.Color.Transparent
        Me.Label130.Location = New System.Drawing.Point(160, 73)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(38, 20)
        Me.Label130.TabIndex = 183
        Me.Label130.Text = "B1"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_9
        '
        Me.Text5_9.Location = New System.Drawing.Point(198, 73)
        Me.Text5_9.MaxLength = 10
        Me.Text5_9.Name = "Text5_9"
        Me.Text5_9.Size = New System.Drawing.Size(84, 20)
        Me.Text5_9.TabIndex = 9
        '
        'Label131
        '
        Me.Label131.BackColor = System.Drawing.Color.Transparent
        Me.Label131.Location = New System.Drawing.Point(282, 73)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(30, 20)
        Me.Label131.TabIndex = 182
        Me.Label131.Text = "mm"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label132
        '
        Me.Label132.BackColor = System.Drawing.Color.Transparent
        Me.Label132.Location = New System.Drawing.Point(160, 53)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(38, 20)
        Me.Label132.TabIndex = 180
        Me.Label132.Text = "B"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_8
        '
        Me.Text5_8.Location = New System.Drawing.Point(198, 53)
        Me.Text5_8.MaxLength = 10
        Me.Text5_8.Name = "Text5_8"
        Me.Text5_8.Size = New System.Drawing.Size(84, 20)
        Me.Text5_8.TabIndex = 8
        '
        'Label133
        '
        Me.Label133.BackColor = System.Drawing.Color.Transparent
        Me.Label133.Location = New System.Drawing.Point(282, 53)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(30, 20)
        Me.Label133.TabIndex = 179
        Me.Label133.Text = "mm"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label134
        '
        Me.Label134.BackColor = System.Drawing.Color.Transparent
        Me.Label134.Location = New System.Drawing.Point(160, 33)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(38, 20)
        Me.Label134.TabIndex = 177
        Me.Label134.Text = "A1"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_7
        '
        Me.Text5_7.Location = New System.Drawing.Point(198, 33)
        Me.Text5_7.MaxLength = 10
        Me.Text5_7.Name = "Text5_7"
        Me.Text5_7.Size = New System.Drawing.Size(84, 20)
        Me.Text5_7.TabIndex = 7
        '
        'Label135
        '
        Me.Label135.BackColor = System.Drawing.Color.Transparent
        Me.Label135.Location = New System.Drawing.Point(282, 33)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(30, 20)
        Me.Label135.TabIndex = 176
        Me.Label135.Text = "mm"
        Me.Label135.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label136
        '
        Me.Label136.BackColor = System.Drawing.Color.Transparent
        Me.Label136.Location = New System.Drawing.Point(160, 13)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(38, 20)
        Me.Label136.TabIndex = 174
        Me.Label136.Text = "A"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_6
        '
        Me.Text5_6.Location = New System.Drawing.Point(198, 13)
        Me.Text5_6.MaxLength = 10
        Me.Text5_6.Name = "Text5_6"
        Me.Text5_6.Size = New System.Drawing.Size(84, 20)
        Me.Text5_6.TabIndex = 6
        '
        'Label137
        '
        Me.Label137.BackColor = System.Drawing.Color.Transparent
        Me.Label137.Location = New System.Drawing.Point(282, 13)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(30, 20)
        Me.Label137.TabIndex = 173
        Me.Label137.Text = "mm"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label138
        '
        Me.Label138.BackColor = System.Drawing.Color.Transparent
        Me.Label138.Location = New System.Drawing.Point(8, 113)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(38, 20)
        Me.Label138.TabIndex = 171
        Me.Label138.Text = "H1"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_5
        '
        Me.Text5_5.Location = New System.Drawing.Point(46, 113)
        Me.Text5_5.MaxLength = 10
        Me.Text5_5.Name = "Text5_5"
        Me.Text5_5.Size = New System.Drawing.Size(84, 20)
        Me.Text5_5.TabIndex = 5
        '
        'Label139
        '
        Me.Label139.BackColor = System.Drawing.Color.Transparent
        Me.Label139.Location = New System.Drawing.Point(130, 113)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(30, 20)
        Me.Label139.TabIndex = 170
        Me.Label139.Text = "mm"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label140
        '
        Me.Label140.BackColor = System.Drawing.Color.Transparent
        Me.Label140.Location = New System.Drawing.Point(8, 93)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(38, 20)
        Me.Label140.TabIndex = 168
        Me.Label140.Text = "H"
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_4
        '
        Me.Text5_4.Location = New System.Drawing.Point(46, 93)
        Me.Text5_4.MaxLength = 10
        Me.Text5_4.Name = "Text5_4"
        Me.Text5_4.Size = New System.Drawing.Size(84, 20)
        Me.Text5_4.TabIndex = 4
        '
        'Label141
        '
        Me.Label141.BackColor = System.Drawing.Color.Transparent
        Me.Label141.Location = New System.Drawing.Point(130, 93)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(30, 20)
        Me.Label141.TabIndex = 167
        Me.Label141.Text = "mm"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label142
        '
        Me.Label142.BackColor = System.Drawing.Color.Transparent
        Me.Label142.Enabled = False
        Me.Label142.Location = New System.Drawing.Point(8, 73)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(38, 20)
        Me.Label142.TabIndex = 165
        Me.Label142.Text = "L1"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_3
        '
        Me.Text5_3.Enabled = False
        Me.Text5_3.Location = New System.Drawing.Point(46, 73)
        Me.Text5_3.MaxLength = 10
        Me.Text5_3.Name = "Text5_3"
        Me.Text5_3.Size = New System.Drawing.Size(84, 20)
        Me.Text5_3.TabIndex = 3
        '
        'Label143
        '
        Me.Label143.BackColor = System.Drawing.Color.Transparent
        Me.Label143.Enabled = False
        Me.Label143.Location = New System.Drawing.Point(130, 73)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(30, 20)
        Me.Label143.TabIndex = 164
        Me.Label143.Text = "mm"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label144
        '
        Me.Label144.BackColor = System.Drawing.Color.Transparent
        Me.Label144.Location = New System.Drawing.Point(8, 53)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(38, 20)
        Me.Label144.TabIndex = 162
        Me.Label144.Text = "L"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_2
        '
        Me.Text5_2.Location = New System.Drawing.Point(46, 53)
        Me.Text5_2.MaxLength = 10
        Me.Text5_2.Name = "Text5_2"
        Me.Text5_2.Size = New System.Drawing.Size(84, 20)
        Me.Text5_2.TabIndex = 2
        '
        'Label145
        '
        Me.Label145.BackColor = System.Drawing.Color.Transparent
        Me.Label145.Location = New System.Drawing.Point(130, 53)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(30, 20)
        Me.Label145.TabIndex = 161
        Me.Label145.Text = "mm"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label146
        '
        Me.Label146.BackColor = System.Drawing.Color.Transparent
        Me.Label146.Location = New System.Drawing.Point(8, 33)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(38, 20)
        Me.Label146.TabIndex = 159
        Me.Label146.Text = "DN1"
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_1
        '
        Me.Text5_1.Location = New System.Drawing.Point(46, 33)
        Me.Text5_1.MaxLength = 10
        Me.Text5_1.Name = "Text5_1"
        Me.Text5_1.Size = New System.Drawing.Size(84, 20)
        Me.Text5_1.TabIndex = 1
        '
        'Label147
        '
        Me.Label147.BackColor = System.Drawing.Color.Transparent
        Me.Label147.Location = New System.Drawing.Point(130, 33)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(30, 20)
        Me.Label147.TabIndex = 158
        Me.Label147.Text = "mm"
        Me.Label147.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label148
        '
        Me.Label148.BackColor = System.Drawing.Color.Transparent
        Me.Label148.Location = New System.Drawing.Point(8, 13)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(38, 20)
        Me.Label148.TabIndex = 156
        Me.Label148.Text = "DN"
        Me.Label148.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text5_0
        '
        Me.Text5_0.Location = New System.Drawing.Point(46, 13)
        Me.Text5_0.MaxLength = 10
        Me.Text5_0.Name = "Text5_0"
        Me.Text5_0.Size = New System.Drawing.Size(84, 20)
        Me.Text5_0.TabIndex = 0
        '
        'Label149
        '
        Me.Label149.BackColor = System.Drawing.Color.Transparent
        Me.Label149.Location = New System.Drawing.Point(130, 13)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(30, 20)
        Me.Label149.TabIndex = 155
        Me.Label149.Text = "mm"
        Me.Label149.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBAbmessung802
        '
        Me.CBAbmessung802.ForeColor = System.Drawing.Color.Blue
        Me.CBAbmessung802.Location = New System.Drawing.Point(8, 8)
        Me.CBAbmessung802.Name = "CBAbmessung802"
        Me.CBAbmessung802.Size = New System.Drawing.Size(396, 16)
        Me.CBAbmessung802.TabIndex = 1
        Me.CBAbmessung802.Text = "~Abmessungen und Gewichte ändern"
        '
        'TabAbmessung801
        '
        Me.TabAbmessung801.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabAbmessung801.Controls.Add(Me.GBAbmessung801)
        Me.TabAbmessung801.Controls.Add(Me.CBAbmessung801)
        Me.TabAbmessung801.Location = New System.Drawing.Point(4, 22)
        Me.TabAbmessung801.Name = "TabAbmessung801"
        Me.TabAbmessung801.Size = New System.Drawing.Size(490, 256)
        Me.TabAbmessung801.TabIndex = 1
        Me.TabAbmessung801.Text = "~Typ 801"
        '
        'GBAbmessung801
        '
        Me.GBAbmessung801.BackColor = System.Drawing.Color.Transparent
        Me.GBAbmessung801.Controls.Add(Me.Text4_20)
        Me.GBAbmessung801.Controls.Add(Me.Label47)
        Me.GBAbmessung801.Controls.Add(Me.Text4_21)
        Me.GBAbmessung801.Controls.Add(Me.Label48)
        Me.GBAbmessung801.Controls.Add(Me.Label49)
        Me.GBAbmessung801.Controls.Add(Me.Label50)
        Me.GBAbmessung801.Controls.Add(Me.Label51)
        Me.GBAbmessung801.Controls.Add(Me.Text4_19)
        Me.GBAbmessung801.Controls.Add(Me.Label52)
        Me.GBAbmessung801.Controls.Add(Me.Label53)
        Me.GBAbmessung801.Controls.Add(Me.Text4_18)
        Me.GBAbmessung801.Controls.Add(Me.Label54)
        Me.GBAbmessung801.Controls.Add(Me.Label55)
        Me.GBAbmessung801.Controls.Add(Me.Text4_17)
        Me.GBAbmessung801.Controls.Add(Me.Label56)
        Me.GBAbmessung801.Controls.Add(Me.Label57)
        Me.GBAbmessung801.Controls.Add(Me.Text4_16)
        Me.GBAbmessung801.Controls.Add(Me.Label58)
        Me.GBAbmessung801.Controls.Add(Me.Label59)
        Me.GBAbmessung801.Controls.Add(Me.Text4_15)
        Me.GBAbmessung801.Controls.Add(Me.Label60)
        Me.GBAbmessung801.Controls.Add(Me.Label61)
        Me.GBAbmessung801.Controls.Add(Me.Text4_14)
        Me.GBAbmessung801.Controls.Add(Me.Label62)
        Me.GBAbmessung801.Controls.Add(Me.Label63)
        Me.GBAbmessung801.Controls.Add(Me.Text4_13)
        Me.GBAbmessung801.Controls.Add(Me.Label64)
        Me.GBAbmessung801.Controls.Add(Me.Label65)
        Me.GBAbmessung801.Controls.Add(Me.Text4_12)
        Me.GBAbmessung801.Controls.Add(Me.Label66)
        Me.GBAbmessung801.Controls.Add(Me.Label67)
        Me.GBAbmessung801.Controls.Add(Me.Text4_11)
        Me.GBAbmessung801.Controls.Add(Me.Label68)
        Me.GBAbmessung801.Controls.Add(Me.Label69)
        Me.GBAbmessung801.Controls.Add(Me.Text4_10)
        Me.GBAbmessung801.Controls.Add(Me.Label70)
        Me.GBAbmessung801.Controls.Add(Me.Label71)
        Me.GBAbmessung801.Controls.Add(Me.Text4_9)
        Me.GBAbmessung801.Controls.Add(Me.Label72)
        Me.GBAbmessung801.Controls.Add(Me.Label73)
        Me.GBAbmessung801.Controls.Add(Me.Text4_8)
        Me.GBAbmessung801.Controls.Add(Me.Label74)
        Me.GBAbmessung801.Controls.Add(Me.Label75)
        Me.GBAbmessung801.Controls.Add(Me.Text4_7)
        Me.GBAbmessung801.Controls.Add(Me.Label76)
        Me.GBAbmessung801.Controls.Add(Me.Label77)
        Me.GBAbmessung801.Controls.Add(Me.Text4_6)
        Me.GBAbmessung801.Controls.Add(Me.Label78)
        Me.GBAbmessung801.Controls.Add(Me.Label79)
        Me.GBAbmessung801.Controls.Add(Me.Text4_5)
        Me.GBAbmessung801.Controls.Add(Me.Label80)
        Me.GBAbmessung801.Controls.Add(Me.Label81)
        Me.GBAbmessung801.Controls.Add(Me.Text4_4)
        Me.GBAbmessung801.Controls.Add(Me.Label82)
        Me.GBAbmessung801.Controls.Add(Me.Label83)
        Me.GBAbmessung801.Controls.Add(Me.Text4_3)
        Me.GBAbmessung801.Controls.Add(Me.Label84)
        Me.GBAbmessung801.Controls.Add(Me.Label85)
        Me.GBAbmessung801.Controls.Add(Me.Text4_2)
        Me.GBAbmessung801.Controls.Add(Me.Label86)
        Me.GBAbmessung801.Controls.Add(Me.Label87)
        Me.GBAbmessung801.Controls.Add(Me.Text4_1)
        Me.GBAbmessung801.Controls.Add(Me.Label88)
        Me.GBAbmessung801.Controls.Add(Me.Label89)
        Me.GBAbmessung801.Controls.Add(Me.Text4_0)
        Me.GBAbmessung801.Controls.Add(Me.Label90)
        Me.GBAbmessung801.Location = New System.Drawing.Point(8, 24)
        Me.GBAbmessung801.Name = "GBAbmessung801"
        Me.GBAbmessung801.Size = New System.Drawing.Size(493, 207)
        Me.GBAbmessung801.TabIndex = 1
        Me.GBAbmessung801.TabStop = False
        '
        'Text4_20
        '
        Me.Text4_20.Location = New System.Drawing.Point(198, 157)
        Me.Text4_20.MaxLength = 10
        Me.Text4_20.Name = "Text4_20"
        Me.Text4_20.Size = New System.Drawing.Size(84, 20)
        Me.Text4_20.TabIndex = 20
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label47.Location = New System.Drawing.Point(8, 177)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(190, 20)
        Me.Label47.TabIndex = 219
        Me.Label47.Text = "~Gewicht ohne Antrieb"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_21
        '
        Me.Text4_21.Location = New System.Drawing.Point(198, 177)
        Me.Text4_21.MaxLength = 10
        Me.Text4_21.Name = "Text4_21"
        Me.Text4_21.Size = New System.Drawing.Size(84, 20)
        Me.Text4_21.TabIndex = 21
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(282, 177)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(30, 20)
        Me.Label48.TabIndex = 218
        Me.Label48.Text = "kg"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label49.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label49.Location = New System.Drawing.Point(8, 157)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(190, 20)
        Me.Label49.TabIndex = 216
        Me.Label49.Text = "~Gewicht mit Antrieb"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(282, 157)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(30, 20)
        Me.Label50.TabIndex = 215
        Me.Label50.Text = "kg"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(160, 133)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(38, 20)
        Me.Label51.TabIndex = 213
        Me.Label51.Text = "M"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_19
        '
        Me.Text4_19.Location = New System.Drawing.Point(198, 133)
        Me.Text4_19.MaxLength = 10
        Me.Text4_19.Name = "Text4_19"
        Me.Text4_19.Size = New System.Drawing.Size(84, 20)
        Me.Text4_19.TabIndex = 19
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(282, 133)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(30, 20)
        Me.Label52.TabIndex = 212
        Me.Label52.Text = "mm"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Location = New System.Drawing.Point(8, 133)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(38, 20)
        Me.Label53.TabIndex = 210
        Me.Label53.Text = "K"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_18
        '
        Me.Text4_18.Location = New System.Drawing.Point(46, 133)
        Me.Text4_18.MaxLength = 10
        Me.Text4_18.Name = "Text4_18"
        Me.Text4_18.Size = New System.Drawing.Size(84, 20)
        Me.Text4_18.TabIndex = 18
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Location = New System.Drawing.Point(130, 133)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(30, 20)
        Me.Label54.TabIndex = 209
        Me.Label54.Text = "mm"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Location = New System.Drawing.Point(313, 113)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(38, 20)
        Me.Label55.TabIndex = 207
        Me.Label55.Text = "J"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_17
        '
        Me.Text4_17.Location = New System.Drawing.Point(352, 113)
        Me.Text4_17.MaxLength = 10
        Me.Text4_17.Name = "Text4_17"
        Me.Text4_17.Size = New System.Drawing.Size(84, 20)
        Me.Text4_17.TabIndex = 17
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(436, 113)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(30, 20)
        Me.Label56.TabIndex = 206
        Me.Label56.Text = "mm"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Location = New System.Drawing.Point(313, 93)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(38, 20)
        Me.Label57.TabIndex = 204
        Me.Label57.Text = "G"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_16
        '
        Me.Text4_16.Location = New System.Drawing.Point(352, 93)
        Me.Text4_16.MaxLength = 10
        Me.Text4_16.Name = "Text4_16"
        Me.Text4_16.Size = New System.Drawing.Size(84, 20)
        Me.Text4_16.TabIndex = 16
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Location = New System.Drawing.Point(436, 93)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(30, 20)
        Me.Label58.TabIndex = 203
        Me.Label58.Text = "mm"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Location = New System.Drawing.Point(313, 73)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(38, 20)
        Me.Label59.TabIndex = 201
        Me.Label59.Text = "E1"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_15
        '
        Me.Text4_15.Location = New System.Drawing.Point(352, 73)
        Me.Text4_15.MaxLength = 10
        Me.Text4_15.Name = "Text4_15"
        Me.Text4_15.Size = New System.Drawing.Size(84, 20)
        Me.Text4_15.TabIndex = 15
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Location = New System.Drawing.Point(436, 73)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(30, 20)
        Me.Label60.TabIndex = 200
        Me.Label60.Text = "mm"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Location = New System.Drawing.Point(313, 53)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(38, 20)
        Me.Label61.TabIndex = 198
        Me.Label61.Text = "E"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_14
        '
        Me.Text4_14.Location = New System.Drawing.Point(352, 53)
        Me.Text4_14.MaxLength = 10
        Me.Text4_14.Name = "Text4_14"
        Me.Text4_14.Size = New System.Drawing.Size(84, 20)
        Me.Text4_14.TabIndex = 14
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Location = New System.Drawing.Point(436, 53)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(30, 20)
        Me.Label62.TabIndex = 197
        Me.Label62.Text = "mm"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Location = New System.Drawing.Point(313, 33)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(38, 20)
        Me.Label63.TabIndex = 195
        Me.Label63.Text = "D"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_13
        '
        Me.Text4_13.Location = New System.Drawing.Point(352, 33)
        Me.Text4_13.MaxLength = 10
        Me.Text4_13.Name = "Text4_13"
        Me.Text4_13.Size = New System.Drawing.Size(84, 20)
        Me.Text4_13.TabIndex = 13
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Location = New System.Drawing.Point(436, 33)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(30, 20)
        Me.Label64.TabIndex = 194
        Me.Label64.Text = "mm"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Location = New System.Drawing.Point(313, 13)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(38, 20)
        Me.Label65.TabIndex = 192
        Me.Label65.Text = "C1"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_12
        '
        Me.Text4_12.Location = New System.Drawing.Point(352, 13)
        Me.Text4_12.MaxLength = 10
        Me.Text4_12.Name = "Text4_12"
        Me.Text4_12.Size = New System.Drawing.Size(84, 20)
        Me.Text4_12.TabIndex = 12
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Location = New System.Drawing.Point(436, 13)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(30, 20)
        Me.Label66.TabIndex = 191
        Me.Label66.Text = "mm"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Location = New System.Drawing.Point(160, 113)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(38, 20)
        Me.Label67.TabIndex = 189
        Me.Label67.Text = "C"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_11
        '
        Me.Text4_11.Location = New System.Drawing.Point(198, 113)
        Me.Text4_11.MaxLength = 10
        Me.Text4_11.Name = "Text4_11"
        Me.Text4_11.Size = New System.Drawing.Size(84, 20)
        Me.Text4_11.TabIndex = 11
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Location = New System.Drawing.Point(282, 113)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(30, 20)
        Me.Label68.TabIndex = 188
        Me.Label68.Text = "mm"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Location = New System.Drawing.Point(160, 93)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(38, 20)
        Me.Label69.TabIndex = 186
        Me.Label69.Text = "B2"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_10
        '
        Me.Text4_10.Location = New System.Drawing.Point(198, 93)
        Me.Text4_10.MaxLength = 10
        Me.Text4_10.Name = "Text4_10"
        Me.Text4_10.Size = New System.Drawing.Size(84, 20)
        Me.Text4_10.TabIndex = 10
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Location = New System.Drawing.Point(282, 93)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(30, 20)
        Me.Label70.TabIndex = 185
        Me.Label70.Text = "mm"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Location = New System.Drawing.Point(160, 73)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(38, 20)
        Me.Label71.TabIndex = 183
        Me.Label71.Text = "B1"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_9
        '
        Me.Text4_9.Location = New System.Drawing.Point(198, 73)
        Me.Text4_9.MaxLength = 10
        Me.Text4_9.Name = "Text4_9"
        Me.Text4_9.Size = New System.Drawing.Size(84, 20)
        Me.Text4_9.TabIndex = 9
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Location = New System.Drawing.Point(282, 73)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(30, 20)
        Me.Label72.TabIndex = 182
        Me.Label72.Text = "mm"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Location = New System.Drawing.Point(160, 53)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(38, 20)
        Me.Label73.TabIndex = 180
        Me.Label73.Text = "B"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_8
        '
        Me.Text4_8.Location = New System.Drawing.Point(198, 53)
        Me.Text4_8.MaxLength = 10
        Me.Text4_8.Name = "Text4_8"
        Me.Text4_8.Size = New System.Drawing.Size(84, 20)
        Me.Text4_8.TabIndex = 8
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Location = New System.Drawing.Point(282, 53)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(30, 20)
        Me.Label74.TabIndex = 179
        Me.Label74.Text = "mm"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Location = New System.Drawing.Point(160, 33)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(38, 20)
        Me.Label75.TabIndex = 177
        Me.Label75.Text = "A1"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_7
        '
        Me.Text4_7.Location = New System.Drawing.Point(198, 33)
        Me.Text4_7.MaxLength = 10
        Me.Text4_7.Name = "Text4_7"
        Me.Text4_7.Size = New System.Drawing.Size(84, 20)
        Me.Text4_7.TabIndex = 7
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Location = New System.Drawing.Point(282, 33)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(30, 20)
        Me.Label76.TabIndex = 176
        Me.Label76.Text = "mm"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Location = New System.Drawing.Point(160, 13)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(38, 20)
        Me.Label77.TabIndex = 174
        Me.Label77.Text = "A"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_6
        '
        Me.Text4_6.Location = New System.Drawing.Point(198, 13)
        Me.Text4_6.MaxLength = 10
        Me.Text4_6.Name = "Text4_6"
        Me.Text4_6.Size = New System.Drawing.Size(84, 20)
        Me.Text4_6.TabIndex = 6
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Location = New System.Drawing.Point(282, 13)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(30, 20)
        Me.Label78.TabIndex = 173
        Me.Label78.Text = "mm"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Location = New System.Drawing.Point(8, 113)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(38, 20)
        Me.Label79.TabIndex = 171
        Me.Label79.Text = "H1"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_5
        '
        Me.Text4_5.Location = New System.Drawing.Point(46, 113)
        Me.Text4_5.MaxLength = 10
        Me.Text4_5.Name = "Text4_5"
        Me.Text4_5.Size = New System.Drawing.Size(84, 20)
        Me.Text4_5.TabIndex = 5
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Location = New System.Drawing.Point(130, 113)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(30, 20)
        Me.Label80.TabIndex = 170
        Me.Label80.Text = "mm"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Location = New System.Drawing.Point(8, 93)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(38, 20)
        Me.Label81.TabIndex = 168
        Me.Label81.Text = "H"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_4
        '
        Me.Text4_4.Location = New System.Drawing.Point(46, 93)
        Me.Text4_4.MaxLength = 10
        Me.Text4_4.Name = "Text4_4"
        Me.Text4_4.Size = New System.Drawing.Size(84, 20)
        Me.Text4_4.TabIndex = 4
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Location = New System.Drawing.Point(130, 93)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(30, 20)
        Me.Label82.TabIndex = 167
        Me.Label82.Text = "mm"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Location = New System.Drawing.Point(8, 73)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(38, 20)
        Me.Label83.TabIndex = 165
        Me.Label83.Text = "L1"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_3
        '
        Me.Text4_3.Location = New System.Drawing.Point(46, 73)
        Me.Text4_3.MaxLength = 10
        Me.Text4_3.Name = "Text4_3"
        Me.Text4_3.Size = New System.Drawing.Size(84, 20)
        Me.Text4_3.TabIndex = 3
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Location = New System.Drawing.Point(130, 73)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(30, 20)
        Me.Label84.TabIndex = 164
        Me.Label84.Text = "mm"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Location = New System.Drawing.Point(8, 53)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(38, 20)
        Me.Label85.TabIndex = 162
        Me.Label85.Text = "L"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_2
        '
        Me.Text4_2.Location = New System.Drawing.Point(46, 53)
        Me.Text4_2.MaxLength = 10
        Me.Text4_2.Name = "Text4_2"
        Me.Text4_2.Size = New System.Drawing.Size(84, 20)
        Me.Text4_2.TabIndex = 2
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Location = New System.Drawing.Point(130, 53)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(30, 20)
        Me.Label86.TabIndex = 161
        Me.Label86.Text = "mm"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Location = New System.Drawing.Point(8, 33)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(38, 20)
        Me.Label87.TabIndex = 159
        Me.Label87.Text = "DN1"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_1
        '
        Me.Text4_1.Location = New System.Drawing.Point(46, 33)
        Me.Text4_1.MaxLength = 10
        Me.Text4_1.Name = "Text4_1"
        Me.Text4_1.Size = New System.Drawing.Size(84, 20)
        Me.Text4_1.TabIndex = 1
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Location = New System.Drawing.Point(130, 33)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(30, 20)
        Me.Label88.TabIndex = 158
        Me.Label88.Text = "mm"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Location = New System.Drawing.Point(8, 13)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(38, 20)
        Me.Label89.TabIndex = 156
        Me.Label89.Text = "DN"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_0
        '
        Me.Text4_0.Location = New System.Drawing.Point(46, 13)
        Me.Text4_0.MaxLength = 10
        Me.Text4_0.Name = "Text4_0"
        Me.Text4_0.Size = New System.Drawing.Size(84, 20)
        Me.Text4_0.TabIndex = 0
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Location = New System.Drawing.Point(130, 13)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(30, 20)
        Me.Label90.TabIndex = 155
        Me.Label90.Text = "mm"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBAbmessung801
        '
        Me.CBAbmessung801.BackColor = System.Drawing.Color.Transparent
        Me.CBAbmessung801.ForeColor = System.Drawing.Color.Blue
        Me.CBAbmessung801.Location = New System.Drawing.Point(8, 8)
        Me.CBAbmessung801.Name = "CBAbmessung801"
        Me.CBAbmessung801.Size = New System.Drawing.Size(396, 16)
        Me.CBAbmessung801.TabIndex = 0
        Me.CBAbmessung801.Text = "~Abmessungen und Gewichte ändern"
        Me.CBAbmessung801.UseVisualStyleBackColor = False
        '
        'PBSkizze1
        '
        Me.PBSkizze1.BackColor = System.Drawing.Color.White
        Me.PBSkizze1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBSkizze1.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PBSkizze1.Location = New System.Drawing.Point(511, 26)
        Me.PBSkizze1.Name = "PBSkizze1"
        Me.PBSkizze1.Size = New System.Drawing.Size(413, 500)
        Me.PBSkizze1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBSkizze1.TabIndex = 172
        Me.PBSkizze1.TabStop = False
        '
        'GroupBoxAbmessung
        '
        Me.GroupBoxAbmessung.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxAbmessung.Controls.Add(Me.LabelTypBezeichnung5)
        Me.GroupBoxAbmessung.Controls.Add(Me.LabelTypBezeichnung4)
        Me.GroupBoxAbmessung.Controls.Add(Me.RTBInfo)
        Me.GroupBoxAbmessung.Location = New System.Drawing.Point(7, 14)
        Me.GroupBoxAbmessung.Name = "GroupBoxAbmessung"
        Me.GroupBoxAbmessung.Size = New System.Drawing.Size(498, 224)
        Me.GroupBoxAbmessung.TabIndex = 0
        Me.GroupBoxAbmessung.TabStop = False
        '
        'LabelTypBezeichnung5
        '
        Me.LabelTypBezeichnung5.BackColor = System.Drawing.SystemColors.Info
        Me.LabelTypBezeichnung5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTypBezeichnung5.Location = New System.Drawing.Point(250, 196)
        Me.LabelTypBezeichnung5.Name = "LabelTypBezeichnung5"
        Me.LabelTypBezeichnung5.Size = New System.Drawing.Size(243, 20)
        Me.LabelTypBezeichnung5.TabIndex = 170
        Me.LabelTypBezeichnung5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTypBezeichnung4
        '
        Me.LabelTypBezeichnung4.BackColor = System.Drawing.SystemColors.Info
        Me.LabelTypBezeichnung4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTypBezeichnung4.Location = New System.Drawing.Point(8, 196)
        Me.LabelTypBezeichnung4.Name = "LabelTypBezeichnung4"
        Me.LabelTypBezeichnung4.Size = New System.Drawing.Size(243, 20)
        Me.LabelTypBezeichnung4.TabIndex = 168
        Me.LabelTypBezeichnung4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RTBInfo
        '
        Me.RTBInfo.BackColor = System.Drawing.SystemColors.Info
        Me.RTBInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RTBInfo.Location = New System.Drawing.Point(8, 12)
        Me.RTBInfo.Name = "RTBInfo"
        Me.RTBInfo.ReadOnly = True
        Me.RTBInfo.Size = New System.Drawing.Size(486, 180)
        Me.RTBInfo.TabIndex = 107
        Me.RTBInfo.TabStop = False
        Me.RTBInfo.Text = ""
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(936, 562)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "~Zusätzliche Lasten/ Thermische Dehnung"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.GroupBoxZusatzlast)
        Me.Panel4.Location = New System.Drawing.Point(4, 8)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(932, 548)
        Me.Panel4.TabIndex = 0
        '
        'GroupBoxZusatzlast
        '
        Me.GroupBoxZusatzlast.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxZusatzlast.Controls.Add(Me.PBSkizze2)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Button1)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Label92)
        Me.GroupBoxZusatzlast.Controls.Add(Me.RTBInfo1)
        Me.GroupBoxZusatzlast.Controls.Add(Me.PictureBox10)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Label106)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Label105)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_18)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_20)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_19)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_15)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_17)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_16)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_12)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Label104)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Label107)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_14)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_13)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Label103)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Label102)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Label101)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_8)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Label95)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_11)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_10)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_9)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_4)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Label94)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_7)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_6)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_5)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_0)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Label93)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Label100)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Label7)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_3)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_2)
        Me.GroupBoxZusatzlast.Controls.Add(Me.Text6_1)
        Me.GroupBoxZusatzlast.Controls.Add(Me.LabelTypBezeichnung7)
        Me.GroupBoxZusatzlast.Controls.Add(Me.LabelTypBezeichnung6)
        Me.GroupBoxZusatzlast.Location = New System.Drawing.Point(22, 28)
        Me.GroupBoxZusatzlast.Name = "GroupBoxZusatzlast"
        Me.GroupBoxZusatzlast.Size = New System.Drawing.Size(813, 386)
        Me.GroupBoxZusatzlast.TabIndex = 0
        Me.GroupBoxZusatzlast.TabStop = False
        '
        'PBSkizze2
        '
        Me.PBSkizze2.BackColor = System.Drawing.Color.White
        Me.PBSkizze2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBSkizze2.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PBSkizze2.Location = New System.Drawing.Point(476, 16)
        Me.PBSkizze2.Name = "PBSkizze2"
        Me.PBSkizze2.Size = New System.Drawing.Size(187, 204)
        Me.PBSkizze2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBSkizze2.TabIndex = 218
        Me.PBSkizze2.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 359)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(501, 20)
        Me.Button1.TabIndex = 217
        Me.Button1.Text = "~Zulässige Rohrlasten"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label92.Location = New System.Drawing.Point(522, 359)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(276, 20)
        Me.Label92.TabIndex = 216
        Me.Label92.Text = "~Bezogen auf Auslegungstemperatur (Langzeit)"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RTBInfo1
        '
        Me.RTBInfo1.BackColor = System.Drawing.SystemColors.Info
        Me.RTBInfo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RTBInfo1.Location = New System.Drawing.Point(12, 16)
        Me.RTBInfo1.Name = "RTBInfo1"
        Me.RTBInfo1.ReadOnly = True
        Me.RTBInfo1.Size = New System.Drawing.Size(460, 180)
        Me.RTBInfo1.TabIndex = 214
        Me.RTBInfo1.TabStop = False
        Me.RTBInfo1.Text = ""
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.White
        Me.PictureBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(662, 16)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(136, 204)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox10.TabIndex = 213
        Me.PictureBox10.TabStop = False
        '
        'Label106
        '
        Me.Label106.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label106.Location = New System.Drawing.Point(706, 260)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(92, 36)
        Me.Label106.TabIndex = 212
        Me.Label106.Text = "~dZ [mm]"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label105
        '
        Me.Label105.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label105.Location = New System.Drawing.Point(614, 260)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(92, 36)
        Me.Label105.TabIndex = 211
        Me.Label105.Text = "~dY[mm]"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text6_18
        '
        Me.Text6_18.Enabled = False
        Me.Text6_18.Location = New System.Drawing.Point(522, 336)
        Me.Text6_18.MaxLength = 10
        Me.Text6_18.Name = "Text6_18"
        Me.Text6_18.Size = New System.Drawing.Size(92, 20)
        Me.Text6_18.TabIndex = 18
        '
        'Text6_20
        '
        Me.Text6_20.Enabled = False
        Me.Text6_20.Location = New System.Drawing.Point(706, 336)
        Me.Text6_20.MaxLength = 10
        Me.Text6_20.Name = "Text6_20"
        Me.Text6_20.Size = New System.Drawing.Size(92, 20)
        Me.Text6_20.TabIndex = 20
        '
        'Text6_19
        '
        Me.Text6_19.Enabled = False
        Me.Text6_19.Location = New System.Drawing.Point(614, 336)
        Me.Text6_19.MaxLength = 10
        Me.Text6_19.Name = "Text6_19"
        Me.Text6_19.Size = New System.Drawing.Size(92, 20)
        Me.Text6_19.TabIndex = 19
        '
        'Text6_15
        '
        Me.Text6_15.Enabled = False
        Me.Text6_15.Location = New System.Drawing.Point(522, 316)
        Me.Text6_15.MaxLength = 10
        Me.Text6_15.Name = "Text6_15"
        Me.Text6_15.Size = New System.Drawing.Size(92, 20)
        Me.Text6_15.TabIndex = 15
        '
        'Text6_17
        '
        Me.Text6_17.Enabled = False
        Me.Text6_17.Location = New System.Drawing.Point(706, 316)
        Me.Text6_17.MaxLength = 10
        Me.Text6_17.Name = "Text6_17"
        Me.Text6_17.Size = New System.Drawing.Size(92, 20)
        Me.Text6_17.TabIndex = 17
        '
        'Text6_16
        '
        Me.Text6_16.Enabled = False
        Me.Text6_16.Location = New System.Drawing.Point(614, 316)
        Me.Text6_16.MaxLength = 10
        Me.Text6_16.Name = "Text6_16"
        Me.Text6_16.Size = New System.Drawing.Size(92, 20)
        Me.Text6_16.TabIndex = 16
        '
        'Text6_12
        '
        Me.Text6_12.Enabled = False
        Me.Text6_12.Location = New System.Drawing.Point(522, 296)
        Me.Text6_12.MaxLength = 10
        Me.Text6_12.Name = "Text6_12"
        Me.Text6_12.Size = New System.Drawing.Size(92, 20)
        Me.Text6_12.TabIndex = 12
        '
        'Label104
        '
        Me.Label104.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label104.Location = New System.Drawing.Point(522, 260)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(92, 36)
        Me.Label104.TabIndex = 201
        Me.Label104.Text = "~dX [mm]"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label107
        '
        Me.Label107.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label107.Location = New System.Drawing.Point(522, 228)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(276, 32)
        Me.Label107.TabIndex = 200
        Me.Label107.Text = "~Thermische Dehnung der Anschlusspunkte bezogen auf das Koordinatensystem"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text6_14
        '
        Me.Text6_14.Enabled = False
        Me.Text6_14.Location = New System.Drawing.Point(706, 296)
        Me.Text6_14.MaxLength = 10
        Me.Text6_14.Name = "Text6_14"
        Me.Text6_14.Size = New System.Drawing.Size(92, 20)
        Me.Text6_14.TabIndex = 14
        '
        'Text6_13
        '
        Me.Text6_13.Enabled = False
        Me.Text6_13.Location = New System.Drawing.Point(614, 296)
        Me.Text6_13.MaxLength = 10
        Me.Text6_13.Name = "Text6_13"
        Me.Text6_13.Size = New System.Drawing.Size(92, 20)
        Me.Text6_13.TabIndex = 13
        '
        'Label103
        '
        Me.Label103.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label103.Location = New System.Drawing.Point(314, 260)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(100, 36)
        Me.Label103.TabIndex = 196
        Me.Label103.Text = "~Torsionsmoment Md [Nm]"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label102
        '
        Me.Label102.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label102.Location = New System.Drawing.Point(414, 260)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(100, 36)
        Me.Label102.TabIndex = 195
        Me.Label102.Text = "~Biegemoment Mb [Nm]"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label101
        '
        Me.Label101.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label101.Location = New System.Drawing.Point(214, 260)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(100, 36)
        Me.Label101.TabIndex = 194
        Me.Label101.Text = "~Radialkraft Q [kN]"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text6_8
        '
        Me.Text6_8.Location = New System.Drawing.Point(114, 336)
        Me.Text6_8.MaxLength = 10
        Me.Text6_8.Name = "Text6_8"
        Me.Text6_8.Size = New System.Drawing.Size(100, 20)
        Me.Text6_8.TabIndex = 8
        '
        'Label95
        '
        Me.Label95.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label95.Location = New System.Drawing.Point(12, 336)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(102, 20)
        Me.Label95.TabIndex = 193
        Me.Label95.Text = "~Entwässerung"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text6_11
        '
        Me.Text6_11.Location = New System.Drawing.Point(314, 336)
        Me.Text6_11.MaxLength = 10
        Me.Text6_11.Name = "Text6_11"
        Me.Text6_11.Size = New System.Drawing.Size(100, 20)
        Me.Text6_11.TabIndex = 10
        '
        'Text6_10
        '
        Me.Text6_10.Location = New System.Drawing.Point(414, 336)
        Me.Text6_10.MaxLength = 10
        Me.Text6_10.Name = "Text6_10"
        Me.Text6_10.Size = New System.Drawing.Size(100, 20)
        Me.Text6_10.TabIndex = 11
        '
        'Text6_9
        '
        Me.Text6_9.Location = New System.Drawing.Point(214, 336)
        Me.Text6_9.MaxLength = 10
        Me.Text6_9.Name = "Text6_9"
        Me.Text6_9.Size = New System.Drawing.Size(100, 20)
        Me.Text6_9.TabIndex = 9
        '
        'Text6_4
        '
        Me.Text6_4.Location = New System.Drawing.Point(114, 316)
        Me.Text6_4.MaxLength = 10
        Me.Text6_4.Name = "Text6_4"
        Me.Text6_4.Size = New System.Drawing.Size(100, 20)
        Me.Text6_4.TabIndex = 4
        '
        'Label94
        '
        Me.Label94.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label94.Location = New System.Drawing.Point(12, 316)
    End Sub

End Class
