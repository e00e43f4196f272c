Partial Public Class START
    Inherits System.Windows.Forms.Form

#Region "Vom Windows Form Designer generierter Code"

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(START))
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(102, 20)
        Me.Label94.TabIndex = 188
        Me.Label94.Text = "~Austritt"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Text6_7.Location = New System.Drawing.Point(314, 316)
        Me.Text6_7.MaxLength = 10
        Me.Text6_7.Name = "Text6_7"
        Me.Text6_7.Size = New System.Drawing.Size(100, 20)
        Me.Text6_7.TabIndex = 6
        Me.Text6_6.Location = New System.Drawing.Point(414, 316)
        Me.Text6_6.MaxLength = 10
        Me.Text6_6.Name = "Text6_6"
        Me.Text6_6.Size = New System.Drawing.Size(100, 20)
        Me.Text6_6.TabIndex = 7
        Me.Text6_5.Location = New System.Drawing.Point(214, 316)
        Me.Text6_5.MaxLength = 10
        Me.Text6_5.Name = "Text6_5"
        Me.Text6_5.Size = New System.Drawing.Size(100, 20)
        Me.Text6_5.TabIndex = 5
        Me.Text6_0.Location = New System.Drawing.Point(114, 296)
        Me.Text6_0.MaxLength = 10
        Me.Text6_0.Name = "Text6_0"
        Me.Text6_0.Size = New System.Drawing.Size(100, 20)
        Me.Text6_0.TabIndex = 0
        Me.Label93.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label93.Location = New System.Drawing.Point(12, 296)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(102, 20)
        Me.Label93.TabIndex = 183
        Me.Label93.Text = "~Eintritt"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label100.Location = New System.Drawing.Point(114, 260)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(100, 36)
        Me.Label100.TabIndex = 182
        Me.Label100.Text = "~Axialkraft Fax [kN]"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(114, 228)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(400, 32)
        Me.Label7.TabIndex = 181
        Me.Label7.Text = "~Zulässige Lasten"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Text6_3.Location = New System.Drawing.Point(314, 296)
        Me.Text6_3.MaxLength = 10
        Me.Text6_3.Name = "Text6_3"
        Me.Text6_3.Size = New System.Drawing.Size(100, 20)
        Me.Text6_3.TabIndex = 2
        Me.Text6_2.Location = New System.Drawing.Point(414, 296)
        Me.Text6_2.MaxLength = 10
        Me.Text6_2.Name = "Text6_2"
        Me.Text6_2.Size = New System.Drawing.Size(100, 20)
        Me.Text6_2.TabIndex = 3
        Me.Text6_1.Location = New System.Drawing.Point(214, 296)
        Me.Text6_1.MaxLength = 10
        Me.Text6_1.Name = "Text6_1"
        Me.Text6_1.Size = New System.Drawing.Size(100, 20)
        Me.Text6_1.TabIndex = 1
        Me.LabelTypBezeichnung7.BackColor = System.Drawing.SystemColors.Info
        Me.LabelTypBezeichnung7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTypBezeichnung7.Location = New System.Drawing.Point(242, 200)
        Me.LabelTypBezeichnung7.Name = "LabelTypBezeichnung7"
        Me.LabelTypBezeichnung7.Size = New System.Drawing.Size(230, 20)
        Me.LabelTypBezeichnung7.TabIndex = 175
        Me.LabelTypBezeichnung7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelTypBezeichnung6.BackColor = System.Drawing.SystemColors.Info
        Me.LabelTypBezeichnung6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTypBezeichnung6.Location = New System.Drawing.Point(12, 200)
        Me.LabelTypBezeichnung6.Name = "LabelTypBezeichnung6"
        Me.LabelTypBezeichnung6.Size = New System.Drawing.Size(231, 20)
        Me.LabelTypBezeichnung6.TabIndex = 173
        Me.LabelTypBezeichnung6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.Panel10)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(936, 562)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "~Diagramm 1"
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.Label159)
        Me.Panel10.Controls.Add(Me.Label158)
        Me.Panel10.Controls.Add(Me.Label157)
        Me.Panel10.Controls.Add(Me.Label156)
        Me.Panel10.Controls.Add(Me.Label155)
        Me.Panel10.Controls.Add(Me.Label154)
        Me.Panel10.Controls.Add(Me.Label152)
        Me.Panel10.Controls.Add(Me.Label151)
        Me.Panel10.Controls.Add(Me.Label150)
        Me.Panel10.Controls.Add(Me.LabelY)
        Me.Panel10.Controls.Add(Me.PanelDiagramm_OpenAngle)
        Me.Panel10.Controls.Add(Me.LabelX)
        Me.Panel10.Location = New System.Drawing.Point(4, 8)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(932, 548)
        Me.Panel10.TabIndex = 0
        Me.Label159.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label159.Location = New System.Drawing.Point(847, 520)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(78, 18)
        Me.Label159.TabIndex = 11
        Me.Label158.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label158.Location = New System.Drawing.Point(763, 520)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(78, 18)
        Me.Label158.TabIndex = 10
        Me.Label157.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label157.Location = New System.Drawing.Point(679, 520)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(78, 18)
        Me.Label157.TabIndex = 9
        Me.Label156.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label156.Location = New System.Drawing.Point(595, 520)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(78, 18)
        Me.Label156.TabIndex = 8
        Me.Label155.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label155.Location = New System.Drawing.Point(511, 520)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(78, 18)
        Me.Label155.TabIndex = 7
        Me.Label154.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label154.Location = New System.Drawing.Point(427, 520)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(78, 18)
        Me.Label154.TabIndex = 6
        Me.Label152.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label152.Location = New System.Drawing.Point(343, 520)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(78, 18)
        Me.Label152.TabIndex = 5
        Me.Label151.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label151.Location = New System.Drawing.Point(259, 520)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(78, 18)
        Me.Label151.TabIndex = 4
        Me.Label150.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label150.Location = New System.Drawing.Point(175, 520)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(78, 18)
        Me.Label150.TabIndex = 3
        Me.LabelY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelY.Location = New System.Drawing.Point(91, 520)
        Me.LabelY.Name = "LabelY"
        Me.LabelY.Size = New System.Drawing.Size(78, 18)
        Me.LabelY.TabIndex = 2
        Me.LabelY.Text = "Y="
        Me.PanelDiagramm_OpenAngle.AutoScroll = True
        Me.PanelDiagramm_OpenAngle.BackColor = System.Drawing.Color.White
        Me.PanelDiagramm_OpenAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDiagramm_OpenAngle.Controls.Add(Me.PanelDiagramm_OpenAngle1)
        Me.PanelDiagramm_OpenAngle.Controls.Add(Me.Chart1)
        Me.PanelDiagramm_OpenAngle.Location = New System.Drawing.Point(7, 6)
        Me.PanelDiagramm_OpenAngle.Name = "PanelDiagramm_OpenAngle"
        Me.PanelDiagramm_OpenAngle.Size = New System.Drawing.Size(917, 511)
        Me.PanelDiagramm_OpenAngle.TabIndex = 1
        Me.PanelDiagramm_OpenAngle1.BackColor = System.Drawing.Color.White
        Me.PanelDiagramm_OpenAngle1.Controls.Add(Me.LabelBezF1)
        Me.PanelDiagramm_OpenAngle1.Controls.Add(Me.LabelBezF)
        Me.PanelDiagramm_OpenAngle1.Controls.Add(Me.LabelBezE1)
        Me.PanelDiagramm_OpenAngle1.Controls.Add(Me.LabelBezE)
        Me.PanelDiagramm_OpenAngle1.Controls.Add(Me.LabelBezD1)
        Me.PanelDiagramm_OpenAngle1.Controls.Add(Me.LabelBezD)
        Me.PanelDiagramm_OpenAngle1.Controls.Add(Me.LabelBezC1)
        Me.PanelDiagramm_OpenAngle1.Controls.Add(Me.LabelBezC)
        Me.PanelDiagramm_OpenAngle1.Controls.Add(Me.LabelBezB1)
        Me.PanelDiagramm_OpenAngle1.Controls.Add(Me.LabelBezB)
        Me.PanelDiagramm_OpenAngle1.Controls.Add(Me.LabelBezA1)
        Me.PanelDiagramm_OpenAngle1.Controls.Add(Me.LabelBezA)
        Me.PanelDiagramm_OpenAngle1.Location = New System.Drawing.Point(748, 666)
        Me.PanelDiagramm_OpenAngle1.Name = "PanelDiagramm_OpenAngle1"
        Me.PanelDiagramm_OpenAngle1.Size = New System.Drawing.Size(148, 131)
        Me.PanelDiagramm_OpenAngle1.TabIndex = 1
        Me.LabelBezF1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezF1.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBezF1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezF1.Location = New System.Drawing.Point(92, 106)
        Me.LabelBezF1.Name = "LabelBezF1"
        Me.LabelBezF1.Size = New System.Drawing.Size(53, 20)
        Me.LabelBezF1.TabIndex = 32
        Me.LabelBezF1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezF.Location = New System.Drawing.Point(3, 106)
        Me.LabelBezF.Name = "LabelBezF"
        Me.LabelBezF.Size = New System.Drawing.Size(83, 20)
        Me.LabelBezF.TabIndex = 31
        Me.LabelBezF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezE1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezE1.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBezE1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezE1.Location = New System.Drawing.Point(92, 86)
        Me.LabelBezE1.Name = "LabelBezE1"
        Me.LabelBezE1.Size = New System.Drawing.Size(53, 20)
        Me.LabelBezE1.TabIndex = 30
        Me.LabelBezE1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezE.Location = New System.Drawing.Point(3, 86)
        Me.LabelBezE.Name = "LabelBezE"
        Me.LabelBezE.Size = New System.Drawing.Size(83, 20)
        Me.LabelBezE.TabIndex = 29
        Me.LabelBezE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezD1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezD1.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBezD1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezD1.Location = New System.Drawing.Point(92, 66)
        Me.LabelBezD1.Name = "LabelBezD1"
        Me.LabelBezD1.Size = New System.Drawing.Size(53, 20)
        Me.LabelBezD1.TabIndex = 28
        Me.LabelBezD1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezD.Location = New System.Drawing.Point(3, 66)
        Me.LabelBezD.Name = "LabelBezD"
        Me.LabelBezD.Size = New System.Drawing.Size(83, 20)
        Me.LabelBezD.TabIndex = 27
        Me.LabelBezD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezC1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezC1.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBezC1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezC1.Location = New System.Drawing.Point(92, 46)
        Me.LabelBezC1.Name = "LabelBezC1"
        Me.LabelBezC1.Size = New System.Drawing.Size(53, 20)
        Me.LabelBezC1.TabIndex = 26
        Me.LabelBezC1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezC.Location = New System.Drawing.Point(3, 46)
        Me.LabelBezC.Name = "LabelBezC"
        Me.LabelBezC.Size = New System.Drawing.Size(83, 20)
        Me.LabelBezC.TabIndex = 25
        Me.LabelBezC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezB1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezB1.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBezB1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezB1.Location = New System.Drawing.Point(92, 26)
        Me.LabelBezB1.Name = "LabelBezB1"
        Me.LabelBezB1.Size = New System.Drawing.Size(53, 20)
        Me.LabelBezB1.TabIndex = 24
        Me.LabelBezB1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezB.Location = New System.Drawing.Point(3, 26)
        Me.LabelBezB.Name = "LabelBezB"
        Me.LabelBezB.Size = New System.Drawing.Size(83, 20)
        Me.LabelBezB.TabIndex = 23
        Me.LabelBezB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezA1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezA1.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBezA1.Location = New System.Drawing.Point(92, 6)
        Me.LabelBezA1.Name = "LabelBezA1"
        Me.LabelBezA1.Size = New System.Drawing.Size(53, 20)
        Me.LabelBezA1.TabIndex = 22
        Me.LabelBezA1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezA.Location = New System.Drawing.Point(3, 6)
        Me.LabelBezA.Name = "LabelBezA"
        Me.LabelBezA.Size = New System.Drawing.Size(83, 20)
        Me.LabelBezA.TabIndex = 21
        Me.LabelBezA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ChartArea2.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend2)
        Me.Chart1.Location = New System.Drawing.Point(0, 0)
        Me.Chart1.Name = "Chart1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Size = New System.Drawing.Size(893, 800)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        Me.LabelX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelX.Location = New System.Drawing.Point(7, 520)
        Me.LabelX.Name = "LabelX"
        Me.LabelX.Size = New System.Drawing.Size(78, 18)
        Me.LabelX.TabIndex = 1
        Me.LabelX.Text = "X="
        Me.TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage7.Controls.Add(Me.Panel11)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(936, 562)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "~Diagramm 2"
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.PanelDiagramm_Zeta)
        Me.Panel11.Controls.Add(Me.Label160)
        Me.Panel11.Controls.Add(Me.Label161)
        Me.Panel11.Controls.Add(Me.Label162)
        Me.Panel11.Controls.Add(Me.Label163)
        Me.Panel11.Controls.Add(Me.Label164)
        Me.Panel11.Controls.Add(Me.Label165)
        Me.Panel11.Controls.Add(Me.Label166)
        Me.Panel11.Controls.Add(Me.Label167)
        Me.Panel11.Controls.Add(Me.Label168)
        Me.Panel11.Controls.Add(Me.LabelY1)
        Me.Panel11.Controls.Add(Me.LabelX1)
        Me.Panel11.Location = New System.Drawing.Point(4, 8)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(932, 548)
        Me.Panel11.TabIndex = 0
        Me.PanelDiagramm_Zeta.AutoScroll = True
        Me.PanelDiagramm_Zeta.BackColor = System.Drawing.Color.White
        Me.PanelDiagramm_Zeta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDiagramm_Zeta.Controls.Add(Me.PanelDiagramm_Zeta1)
        Me.PanelDiagramm_Zeta.Controls.Add(Me.Chart2)
        Me.PanelDiagramm_Zeta.Location = New System.Drawing.Point(7, 6)
        Me.PanelDiagramm_Zeta.Name = "PanelDiagramm_Zeta"
        Me.PanelDiagramm_Zeta.Size = New System.Drawing.Size(917, 511)
        Me.PanelDiagramm_Zeta.TabIndex = 2
        Me.PanelDiagramm_Zeta1.BackColor = System.Drawing.Color.White
        Me.PanelDiagramm_Zeta1.Controls.Add(Me.LabelBezF3)
        Me.PanelDiagramm_Zeta1.Controls.Add(Me.LabelBezF2)
        Me.PanelDiagramm_Zeta1.Controls.Add(Me.LabelBezE3)
        Me.PanelDiagramm_Zeta1.Controls.Add(Me.LabelBezE2)
        Me.PanelDiagramm_Zeta1.Controls.Add(Me.LabelBezD3)
        Me.PanelDiagramm_Zeta1.Controls.Add(Me.LabelBezD2)
        Me.PanelDiagramm_Zeta1.Controls.Add(Me.LabelBezC3)
        Me.PanelDiagramm_Zeta1.Controls.Add(Me.LabelBezC2)
        Me.PanelDiagramm_Zeta1.Controls.Add(Me.LabelBezB3)
        Me.PanelDiagramm_Zeta1.Controls.Add(Me.LabelBezB2)
        Me.PanelDiagramm_Zeta1.Controls.Add(Me.LabelBezA3)
        Me.PanelDiagramm_Zeta1.Controls.Add(Me.LabelBezA2)
        Me.PanelDiagramm_Zeta1.Location = New System.Drawing.Point(748, 666)
        Me.PanelDiagramm_Zeta1.Name = "PanelDiagramm_Zeta1"
        Me.PanelDiagramm_Zeta1.Size = New System.Drawing.Size(148, 131)
        Me.PanelDiagramm_Zeta1.TabIndex = 2
        Me.LabelBezF3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezF3.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBezF3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezF3.Location = New System.Drawing.Point(92, 106)
        Me.LabelBezF3.Name = "LabelBezF3"
        Me.LabelBezF3.Size = New System.Drawing.Size(53, 20)
        Me.LabelBezF3.TabIndex = 32
        Me.LabelBezF3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezF2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezF2.Location = New System.Drawing.Point(3, 106)
        Me.LabelBezF2.Name = "LabelBezF2"
        Me.LabelBezF2.Size = New System.Drawing.Size(83, 20)
        Me.LabelBezF2.TabIndex = 31
        Me.LabelBezF2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezE3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezE3.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBezE3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezE3.Location = New System.Drawing.Point(92, 86)
        Me.LabelBezE3.Name = "LabelBezE3"
        Me.LabelBezE3.Size = New System.Drawing.Size(53, 20)
        Me.LabelBezE3.TabIndex = 30
        Me.LabelBezE3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezE2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezE2.Location = New System.Drawing.Point(3, 86)
        Me.LabelBezE2.Name = "LabelBezE2"
        Me.LabelBezE2.Size = New System.Drawing.Size(83, 20)
        Me.LabelBezE2.TabIndex = 29
        Me.LabelBezE2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezD3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezD3.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBezD3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezD3.Location = New System.Drawing.Point(92, 66)
        Me.LabelBezD3.Name = "LabelBezD3"
        Me.LabelBezD3.Size = New System.Drawing.Size(53, 20)
        Me.LabelBezD3.TabIndex = 28
        Me.LabelBezD3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezD2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezD2.Location = New System.Drawing.Point(3, 66)
        Me.LabelBezD2.Name = "LabelBezD2"
        Me.LabelBezD2.Size = New System.Drawing.Size(83, 20)
        Me.LabelBezD2.TabIndex = 27
        Me.LabelBezD2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezC3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezC3.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBezC3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezC3.Location = New System.Drawing.Point(92, 46)
        Me.LabelBezC3.Name = "LabelBezC3"
        Me.LabelBezC3.Size = New System.Drawing.Size(53, 20)
        Me.LabelBezC3.TabIndex = 26
        Me.LabelBezC3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezC2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezC2.Location = New System.Drawing.Point(3, 46)
        Me.LabelBezC2.Name = "LabelBezC2"
        Me.LabelBezC2.Size = New System.Drawing.Size(83, 20)
        Me.LabelBezC2.TabIndex = 25
        Me.LabelBezC2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezB3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezB3.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBezB3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezB3.Location = New System.Drawing.Point(92, 26)
        Me.LabelBezB3.Name = "LabelBezB3"
        Me.LabelBezB3.Size = New System.Drawing.Size(53, 20)
        Me.LabelBezB3.TabIndex = 24
        Me.LabelBezB3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezB2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezB2.Location = New System.Drawing.Point(3, 26)
        Me.LabelBezB2.Name = "LabelBezB2"
        Me.LabelBezB2.Size = New System.Drawing.Size(83, 20)
        Me.LabelBezB2.TabIndex = 23
        Me.LabelBezB2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezA3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezA3.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBezA3.Location = New System.Drawing.Point(92, 6)
        Me.LabelBezA3.Name = "LabelBezA3"
        Me.LabelBezA3.Size = New System.Drawing.Size(53, 20)
        Me.LabelBezA3.TabIndex = 22
        Me.LabelBezA3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBezA2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBezA2.Location = New System.Drawing.Point(3, 6)
        Me.LabelBezA2.Name = "LabelBezA2"
        Me.LabelBezA2.Size = New System.Drawing.Size(83, 20)
        Me.LabelBezA2.TabIndex = 21
        Me.LabelBezA2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ChartArea3.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend3)
        Me.Chart2.Location = New System.Drawing.Point(0, 0)
        Me.Chart2.Name = "Chart2"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.Chart2.Series.Add(Series3)
        Me.Chart2.Size = New System.Drawing.Size(893, 800)
        Me.Chart2.TabIndex = 1
        Me.Chart2.Text = "Chart2"
        Me.Label160.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label160.Location = New System.Drawing.Point(850, 520)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(78, 18)
        Me.Label160.TabIndex = 22
        Me.Label161.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label161.Location = New System.Drawing.Point(766, 520)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(78, 18)
        Me.Label161.TabIndex = 21
        Me.Label162.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label162.Location = New System.Drawing.Point(682, 520)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(78, 18)
        Me.Label162.TabIndex = 20
        Me.Label163.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label163.Location = New System.Drawing.Point(598, 520)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(78, 18)
        Me.Label163.TabIndex = 19
        Me.Label164.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label164.Location = New System.Drawing.Point(514, 520)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(78, 18)
        Me.Label164.TabIndex = 18
        Me.Label165.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label165.Location = New System.Drawing.Point(430, 520)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(78, 18)
        Me.Label165.TabIndex = 17
        Me.Label166.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label166.Location = New System.Drawing.Point(346, 520)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(78, 18)
        Me.Label166.TabIndex = 16
        Me.Label167.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label167.Location = New System.Drawing.Point(262, 520)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(78, 18)
        Me.Label167.TabIndex = 15
        Me.Label168.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label168.Location = New System.Drawing.Point(178, 520)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(78, 18)
        Me.Label168.TabIndex = 14
        Me.LabelY1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelY1.Location = New System.Drawing.Point(94, 520)
        Me.LabelY1.Name = "LabelY1"
        Me.LabelY1.Size = New System.Drawing.Size(78, 18)
        Me.LabelY1.TabIndex = 13
        Me.LabelY1.Text = "Y="
        Me.LabelX1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelX1.Location = New System.Drawing.Point(10, 520)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(78, 18)
        Me.LabelX1.TabIndex = 12
        Me.LabelX1.Text = "X="
        Me.PanelGlobal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelGlobal.Controls.Add(Me.GroupBoxErgebnis)
        Me.PanelGlobal.Controls.Add(Me.TabControl1)
        Me.PanelGlobal.Location = New System.Drawing.Point(24, 52)
        Me.PanelGlobal.Name = "PanelGlobal"
        Me.PanelGlobal.Size = New System.Drawing.Size(952, 604)
        Me.PanelGlobal.TabIndex = 48
        Me.PanelWord1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelWord1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelWord1.Controls.Add(Me.LabelWord)
        Me.PanelWord1.Controls.Add(Me.PBWord)
        Me.PanelWord1.Controls.Add(Me.GBWord)
        Me.PanelWord1.Location = New System.Drawing.Point(3, 3)
        Me.PanelWord1.Name = "PanelWord1"
        Me.PanelWord1.Size = New System.Drawing.Size(626, 366)
        Me.PanelWord1.TabIndex = 189
        Me.LabelWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWord.Location = New System.Drawing.Point(66, 11)
        Me.LabelWord.Name = "LabelWord"
        Me.LabelWord.Size = New System.Drawing.Size(530, 20)
        Me.LabelWord.TabIndex = 186
        Me.LabelWord.Text = "~WORD-Dokument Erstellung läuft ..."
        Me.LabelWord.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PBWord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBWord.Image = CType(resources.GetObject("PBWord.Image"), System.Drawing.Image)
        Me.PBWord.Location = New System.Drawing.Point(6, 3)
        Me.PBWord.Name = "PBWord"
        Me.PBWord.Size = New System.Drawing.Size(36, 36)
        Me.PBWord.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PBWord.TabIndex = 185
        Me.PBWord.TabStop = False
        Me.GBWord.BackColor = System.Drawing.Color.Transparent
        Me.GBWord.Controls.Add(Me.GBWordBlatt5)
        Me.GBWord.Controls.Add(Me.GBWordBlatt4)
        Me.GBWord.Controls.Add(Me.GBWordBlatt3)
        Me.GBWord.Controls.Add(Me.GBWordBlatt2)
        Me.GBWord.Controls.Add(Me.GBWordBlatt1)
        Me.GBWord.Location = New System.Drawing.Point(63, 76)
        Me.GBWord.Name = "GBWord"
        Me.GBWord.Size = New System.Drawing.Size(556, 244)
        Me.GBWord.TabIndex = 184
        Me.GBWord.TabStop = False
        Me.GBWord.Text = "~Aktonen"
        Me.GBWordBlatt5.Controls.Add(Me.PBWord5)
        Me.GBWordBlatt5.Location = New System.Drawing.Point(7, 195)
        Me.GBWordBlatt5.Name = "GBWordBlatt5"
        Me.GBWordBlatt5.Size = New System.Drawing.Size(537, 38)
        Me.GBWordBlatt5.TabIndex = 223
        Me.GBWordBlatt5.TabStop = False
        Me.PBWord5.Location = New System.Drawing.Point(6, 16)
        Me.PBWord5.Name = "PBWord5"
        Me.PBWord5.Size = New System.Drawing.Size(526, 16)
        Me.PBWord5.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBWord5.TabIndex = 214
        Me.PBWord5.Visible = False
        Me.GBWordBlatt4.Controls.Add(Me.PBWord4)
        Me.GBWordBlatt4.Location = New System.Drawing.Point(6, 151)
        Me.GBWordBlatt4.Name = "GBWordBlatt4"
        Me.GBWordBlatt4.Size = New System.Drawing.Size(538, 38)
        Me.GBWordBlatt4.TabIndex = 222
        Me.GBWordBlatt4.TabStop = False
        Me.GBWordBlatt4.Text = "~Diagramm 2"
        Me.PBWord4.Location = New System.Drawing.Point(6, 16)
        Me.PBWord4.Name = "PBWord4"
        Me.PBWord4.Size = New System.Drawing.Size(526, 16)
        Me.PBWord4.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBWord4.TabIndex = 214
        Me.PBWord4.Visible = False
        Me.GBWordBlatt3.Controls.Add(Me.PBWord3)
        Me.GBWordBlatt3.Location = New System.Drawing.Point(6, 107)
        Me.GBWordBlatt3.Name = "GBWordBlatt3"
        Me.GBWordBlatt3.Size = New System.Drawing.Size(538, 38)
        Me.GBWordBlatt3.TabIndex = 221
        Me.GBWordBlatt3.TabStop = False
        Me.GBWordBlatt3.Text = "~Diagramm 1"
        Me.PBWord3.Location = New System.Drawing.Point(6, 16)
        Me.PBWord3.Name = "PBWord3"
        Me.PBWord3.Size = New System.Drawing.Size(526, 16)
        Me.PBWord3.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBWord3.TabIndex = 214
        Me.PBWord3.Visible = False
        Me.GBWordBlatt2.Controls.Add(Me.PBWord2)
        Me.GBWordBlatt2.Location = New System.Drawing.Point(6, 63)
        Me.GBWordBlatt2.Name = "GBWordBlatt2"
        Me.GBWordBlatt2.Size = New System.Drawing.Size(538, 38)
        Me.GBWordBlatt2.TabIndex = 220
        Me.GBWordBlatt2.TabStop = False
        Me.GBWordBlatt2.Text = "~Datenblat 2"
        Me.PBWord2.Location = New System.Drawing.Point(6, 16)
        Me.PBWord2.Name = "PBWord2"
        Me.PBWord2.Size = New System.Drawing.Size(526, 16)
        Me.PBWord2.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBWord2.TabIndex = 214
        Me.PBWord2.Visible = False
        Me.GBWordBlatt1.Controls.Add(Me.PBWord1)
        Me.GBWordBlatt1.Location = New System.Drawing.Point(6, 19)
        Me.GBWordBlatt1.Name = "GBWordBlatt1"
        Me.GBWordBlatt1.Size = New System.Drawing.Size(538, 38)
        Me.GBWordBlatt1.TabIndex = 219
        Me.GBWordBlatt1.TabStop = False
        Me.GBWordBlatt1.Text = "~Datenblatt 1"
        Me.PBWord1.Location = New System.Drawing.Point(6, 16)
        Me.PBWord1.Name = "PBWord1"
        Me.PBWord1.Size = New System.Drawing.Size(526, 16)
        Me.PBWord1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBWord1.TabIndex = 214
        Me.PBWord1.Visible = False
        Me.LabelModulStarten01.BackColor = System.Drawing.Color.Yellow
        Me.LabelModulStarten01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelModulStarten01.Location = New System.Drawing.Point(1078, 627)
        Me.LabelModulStarten01.Name = "LabelModulStarten01"
        Me.LabelModulStarten01.Size = New System.Drawing.Size(160, 20)
        Me.LabelModulStarten01.TabIndex = 190
        Me.LabelModulStarten01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelModulStarten01.Visible = False
        Me.PanelWord.BackColor = System.Drawing.Color.Blue
        Me.PanelWord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelWord.Controls.Add(Me.PanelWord1)
        Me.PanelWord.Location = New System.Drawing.Point(994, 84)
        Me.PanelWord.Name = "PanelWord"
        Me.PanelWord.Size = New System.Drawing.Size(634, 374)
        Me.PanelWord.TabIndex = 191
        Me.LabelBerechnenNichtMoeglich.AutoSize = True
        Me.LabelBerechnenNichtMoeglich.BackColor = System.Drawing.Color.Yellow
        Me.LabelBerechnenNichtMoeglich.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBerechnenNichtMoeglich.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBerechnenNichtMoeglich.ForeColor = System.Drawing.Color.Red
        Me.LabelBerechnenNichtMoeglich.Location = New System.Drawing.Point(994, 54)
        Me.LabelBerechnenNichtMoeglich.Name = "LabelBerechnenNichtMoeglich"
        Me.LabelBerechnenNichtMoeglich.Size = New System.Drawing.Size(346, 20)
        Me.LabelBerechnenNichtMoeglich.TabIndex = 192
        Me.LabelBerechnenNichtMoeglich.Text = "~Ohne EXCEL ist eine Auslegung nicht möglich !"
        Me.LabelBerechnenNichtMoeglich.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelBerechnenNichtMoeglich.Visible = False
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripEXIT, Me.ToolStripSeparator1, Me.ToolStripOPTIONEN, Me.ToolStripMODULGRUNDLAGEN, Me.ToolStripINFO, Me.ToolStripSeparator2, Me.ToolStripLOAD, Me.ToolStripSAVE, Me.ToolStripSeparator3, Me.ToolStripWORDNEU1, Me.ToolStripWORDNEU, Me.ToolStripWORDDRUCKEN, Me.ToolStripWORDANZEIGEN, Me.ToolStripSeparator4, Me.ToolStripMATERIALANZEIGEN, Me.ToolStripSPEZIFIKATIONANZEIGEN, Me.ToolStripSeparator5, Me.ToolStripBERECHNEN, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1168, 39)
        Me.ToolStrip1.TabIndex = 193
        Me.ToolStripEXIT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripEXIT.Image = CType(resources.GetObject("ToolStripEXIT.Image"), System.Drawing.Image)
        Me.ToolStripEXIT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripEXIT.Name = "ToolStripEXIT"
        Me.ToolStripEXIT.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        Me.ToolStripOPTIONEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripOPTIONEN.Image = CType(resources.GetObject("ToolStripOPTIONEN.Image"), System.Drawing.Image)
        Me.ToolStripOPTIONEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripOPTIONEN.Name = "ToolStripOPTIONEN"
        Me.ToolStripOPTIONEN.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripMODULGRUNDLAGEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMODULGRUNDLAGEN.Image = CType(resources.GetObject("ToolStripMODULGRUNDLAGEN.Image"), System.Drawing.Image)
        Me.ToolStripMODULGRUNDLAGEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMODULGRUNDLAGEN.Name = "ToolStripMODULGRUNDLAGEN"
        Me.ToolStripMODULGRUNDLAGEN.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripINFO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripINFO.Image = CType(resources.GetObject("ToolStripINFO.Image"), System.Drawing.Image)
        Me.ToolStripINFO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripINFO.Name = "ToolStripINFO"
        Me.ToolStripINFO.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        Me.ToolStripLOAD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLOAD.Image = CType(resources.GetObject("ToolStripLOAD.Image"), System.Drawing.Image)
        Me.ToolStripLOAD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripLOAD.Name = "ToolStripLOAD"
        Me.ToolStripLOAD.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripSAVE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSAVE.Image = CType(resources.GetObject("ToolStripSAVE.Image"), System.Drawing.Image)
        Me.ToolStripSAVE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSAVE.Name = "ToolStripSAVE"
        Me.ToolStripSAVE.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        Me.ToolStripWORDNEU1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWORDNEU1.Image = CType(resources.GetObject("ToolStripWORDNEU1.Image"), System.Drawing.Image)
        Me.ToolStripWORDNEU1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripWORDNEU1.Name = "ToolStripWORDNEU1"
        Me.ToolStripWORDNEU1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripWORDNEU.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWORDNEU.Image = CType(resources.GetObject("ToolStripWORDNEU.Image"), System.Drawing.Image)
        Me.ToolStripWORDNEU.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripWORDNEU.Name = "ToolStripWORDNEU"
        Me.ToolStripWORDNEU.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripWORDDRUCKEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWORDDRUCKEN.Image = CType(resources.GetObject("ToolStripWORDDRUCKEN.Image"), System.Drawing.Image)
        Me.ToolStripWORDDRUCKEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripWORDDRUCKEN.Name = "ToolStripWORDDRUCKEN"
        Me.ToolStripWORDDRUCKEN.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripWORDANZEIGEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWORDANZEIGEN.Image = CType(resources.GetObject("ToolStripWORDANZEIGEN.Image"), System.Drawing.Image)
        Me.ToolStripWORDANZEIGEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripWORDANZEIGEN.Name = "ToolStripWORDANZEIGEN"
        Me.ToolStripWORDANZEIGEN.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        Me.ToolStripMATERIALANZEIGEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMATERIALANZEIGEN.Image = CType(resources.GetObject("ToolStripMATERIALANZEIGEN.Image"), System.Drawing.Image)
        Me.ToolStripMATERIALANZEIGEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMATERIALANZEIGEN.Name = "ToolStripMATERIALANZEIGEN"
        Me.ToolStripMATERIALANZEIGEN.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripSPEZIFIKATIONANZEIGEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSPEZIFIKATIONANZEIGEN.Image = CType(resources.GetObject("ToolStripSPEZIFIKATIONANZEIGEN.Image"), System.Drawing.Image)
        Me.ToolStripSPEZIFIKATIONANZEIGEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSPEZIFIKATIONANZEIGEN.Name = "ToolStripSPEZIFIKATIONANZEIGEN"
        Me.ToolStripSPEZIFIKATIONANZEIGEN.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        Me.ToolStripBERECHNEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBERECHNEN.Image = CType(resources.GetObject("ToolStripBERECHNEN.Image"), System.Drawing.Image)
        Me.ToolStripBERECHNEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBERECHNEN.Name = "ToolStripBERECHNEN"
        Me.ToolStripBERECHNEN.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel1.Image = CType(resources.GetObject("ToolStripLabel1.Image"), System.Drawing.Image)
        Me.ToolStripLabel1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel1.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(66, 36)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBarPanelDateinamen, Me.StatusBarPanelSpeicherstatus, Me.StatusBarPanelBerechnungsstatus, Me.StatusBarPanelModulversion})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 678)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(1168, 24)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 194
        Me.StatusBarPanelDateinamen.AutoSize = False
        Me.StatusBarPanelDateinamen.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusBarPanelDateinamen.Name = "StatusBarPanelDateinamen"
        Me.StatusBarPanelDateinamen.Size = New System.Drawing.Size(948, 19)
        Me.StatusBarPanelDateinamen.Spring = True
        Me.StatusBarPanelDateinamen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusBarPanelSpeicherstatus.AutoSize = False
        Me.StatusBarPanelSpeicherstatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusBarPanelSpeicherstatus.Name = "StatusBarPanelSpeicherstatus"
        Me.StatusBarPanelSpeicherstatus.Size = New System.Drawing.Size(15, 19)
        Me.StatusBarPanelBerechnungsstatus.AutoSize = False
        Me.StatusBarPanelBerechnungsstatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusBarPanelBerechnungsstatus.Name = "StatusBarPanelBerechnungsstatus"
        Me.StatusBarPanelBerechnungsstatus.Size = New System.Drawing.Size(40, 19)
        Me.StatusBarPanelModulversion.AutoSize = False
        Me.StatusBarPanelModulversion.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusBarPanelModulversion.Name = "StatusBarPanelModulversion"
        Me.StatusBarPanelModulversion.Size = New System.Drawing.Size(150, 19)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1168, 702)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.LabelBerechnenNichtMoeglich)
        Me.Controls.Add(Me.LabelNichtFreiInfo)
        Me.Controls.Add(Me.LabelVeraltet)
        Me.Controls.Add(Me.LabelRevision)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PanelWord)
        Me.Controls.Add(Me.LabelModulStarten01)
        Me.Controls.Add(Me.PanelGlobal)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(2000, 740)
        Me.Name = "START"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~Start"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB801, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB802, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB803alt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB803neu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.Typ1.ResumeLayout(False)
        Me.Typ2.ResumeLayout(False)
        Me.Typ4.ResumeLayout(False)
        Me.Typ3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxErgebnis.ResumeLayout(False)
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.Panel_BerechnungsMethode.ResumeLayout(False)
        Me.GB_BerechnungsMethode.ResumeLayout(False)
        Me.Paneldaten.ResumeLayout(False)
        Me.Paneldaten.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        CType(Me.PBSkizze, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabAbmessung803neu.ResumeLayout(False)
        Me.GBAbmessung803neu.ResumeLayout(False)
        Me.GBAbmessung803neu.PerformLayout()
        Me.TabAbmessung803alt.ResumeLayout(False)
        Me.TabAbmessung802.ResumeLayout(False)
        Me.GBAbmessung802.ResumeLayout(False)
        Me.GBAbmessung802.PerformLayout()
        Me.TabAbmessung801.ResumeLayout(False)
        Me.GBAbmessung801.ResumeLayout(False)
        Me.GBAbmessung801.PerformLayout()
        CType(Me.PBSkizze1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxAbmessung.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBoxZusatzlast.ResumeLayout(False)
        Me.GroupBoxZusatzlast.PerformLayout()
        CType(Me.PBSkizze2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.PanelDiagramm_OpenAngle.ResumeLayout(False)
        Me.PanelDiagramm_OpenAngle1.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.PanelDiagramm_Zeta.ResumeLayout(False)
        Me.PanelDiagramm_Zeta1.ResumeLayout(False)
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelGlobal.ResumeLayout(False)
        Me.PanelWord1.ResumeLayout(False)
        Me.PanelWord1.PerformLayout()
        CType(Me.PBWord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBWord.ResumeLayout(False)
        Me.GBWordBlatt5.ResumeLayout(False)
        Me.GBWordBlatt4.ResumeLayout(False)
        Me.GBWordBlatt3.ResumeLayout(False)
        Me.GBWordBlatt2.ResumeLayout(False)
        Me.GBWordBlatt1.ResumeLayout(False)
        Me.PanelWord.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
