' Fills the form's visible texts from MDIALOG dialog 35 and sizes and places the window on the
' work area. FormBeschriftung sets the title, three buttons, six labels and the headers of LV1
' columns 0 to 121, then gives six labels tooltips that repeat their own text. FormPosition caps
' the window at 1024 by 768, centers it on Utility_Arbeitsflaeche, centers Panel1 in the space
' below ToolStrip1 and then hands the form to UTILITYLeseSetze_FormPosition. Each method starts by
' storing a position string in Utility_ErrPos.
Partial Public Class FormExcelAusgang
    Inherits System.Windows.Forms.Form

#Region "Formatierung"
    ''' <summary>
    ''' This method has no On Error Resume Next, so a failing statement, such as a column index LV1
    ''' does not have, stops it at that point and the remaining texts and tooltips stay unset.
    ''' </summary>
    Public Sub FormBeschriftung()
        Utility_ErrPos = "01:FormBeschriftung"
        Me.Text = MDIALOG(35, 1)
        Button1.Text = MDIALOG(35, 202)
        Button4.Text = MDIALOG(35, 200)
        Button5.Text = MDIALOG(35, 201)

        Label1_0.Text = MDIALOG(35, 205)
        Label1_1.Text = MDIALOG(35, 206)
        Label1_2.Text = MDIALOG(35, 207)
        Label1_3.Text = MDIALOG(35, 208)
        Label1_4.Text = MDIALOG(35, 209)
        Label1_5.Text = MDIALOG(35, 210)

        ' Column i takes entry i + 10 of dialog 35, so column 0 reads entry 10 and column 121
        ' reads entry 131. LV1 needs at least 122 columns when this runs, and adding a column
        ' means adding a line that keeps this offset.
        LV1.Columns(0).Text = MDIALOG(35, 10)
        LV1.Columns(1).Text = MDIALOG(35, 11)
        LV1.Columns(2).Text = MDIALOG(35, 12)
        LV1.Columns(3).Text = MDIALOG(35, 13)
        LV1.Columns(4).Text = MDIALOG(35, 14)
        LV1.Columns(5).Text = MDIALOG(35, 15)
        LV1.Columns(6).Text = MDIALOG(35, 16)
        LV1.Columns(7).Text = MDIALOG(35, 17)
        LV1.Columns(8).Text = MDIALOG(35, 18)
        LV1.Columns(9).Text = MDIALOG(35, 19)
        LV1.Columns(10).Text = MDIALOG(35, 20)
        LV1.Columns(11).Text = MDIALOG(35, 21)
        LV1.Columns(12).Text = MDIALOG(35, 22)
        LV1.Columns(13).Text = MDIALOG(35, 23)
        LV1.Columns(14).Text = MDIALOG(35, 24)
        LV1.Columns(15).Text = MDIALOG(35, 25)
        LV1.Columns(16).Text = MDIALOG(35, 26)
        LV1.Columns(17).Text = MDIALOG(35, 27)
        LV1.Columns(18).Text = MDIALOG(35, 28)
        LV1.Columns(19).Text = MDIALOG(35, 29)
        LV1.Columns(20).Text = MDIALOG(35, 30)
        LV1.Columns(21).Text = MDIALOG(35, 31)
        LV1.Columns(22).Text = MDIALOG(35, 32)
        LV1.Columns(23).Text = MDIALOG(35, 33)
        LV1.Columns(24).Text = MDIALOG(35, 34)
        LV1.Columns(25).Text = MDIALOG(35, 35)
        LV1.Columns(26).Text = MDIALOG(35, 36)
        LV1.Columns(27).Text = MDIALOG(35, 37)
        LV1.Columns(28).Text = MDIALOG(35, 38)
        LV1.Columns(29).Text = MDIALOG(35, 39)
        LV1.Columns(30).Text = MDIALOG(35, 40)
        LV1.Columns(31).Text = MDIALOG(35, 41)
        LV1.Columns(32).Text = MDIALOG(35, 42)
        LV1.Columns(33).Text = MDIALOG(35, 43)
        LV1.Columns(34).Text = MDIALOG(35, 44)
        LV1.Columns(35).Text = MDIALOG(35, 45)
        LV1.Columns(36).Text = MDIALOG(35, 46)
        LV1.Columns(37).Text = MDIALOG(35, 47)
        LV1.Columns(38).Text = MDIALOG(35, 48)
        LV1.Columns(39).Text = MDIALOG(35, 49)
        LV1.Columns(40).Text = MDIALOG(35, 50)
        LV1.Columns(41).Text = MDIALOG(35, 51)
        LV1.Columns(42).Text = MDIALOG(35, 52)
        LV1.Columns(43).Text = MDIALOG(35, 53)
        LV1.Columns(44).Text = MDIALOG(35, 54)
        LV1.Columns(45).Text = MDIALOG(35, 55)
        LV1.Columns(46).Text = MDIALOG(35, 56)
        LV1.Columns(47).Text = MDIALOG(35, 57)
        LV1.Columns(48).Text = MDIALOG(35, 58)
        LV1.Columns(49).Text = MDIALOG(35, 59)
        LV1.Columns(50).Text = MDIALOG(35, 60)
        LV1.Columns(51).Text = MDIALOG(35, 61)
        LV1.Columns(52).Text = MDIALOG(35, 62)
        LV1.Columns(53).Text = MDIALOG(35, 63)
        LV1.Columns(54).Text = MDIALOG(35, 64)
        LV1.Columns(55).Text = MDIALOG(35, 65)
        LV1.Columns(56).Text = MDIALOG(35, 66)
        LV1.Columns(57).Text = MDIALOG(35, 67)
        LV1.Columns(58).Text = MDIALOG(35, 68)
        LV1.Columns(59).Text = MDIALOG(35, 69)
        LV1.Columns(60).Text = MDIALOG(35, 70)
        LV1.Columns(61).Text = MDIALOG(35, 71)
        LV1.Columns(62).Text = MDIALOG(35, 72)
        LV1.Columns(63).Text = MDIALOG(35, 73)
        LV1.Columns(64).Text = MDIALOG(35, 74)
        LV1.Columns(65).Text = MDIALOG(35, 75)
        LV1.Columns(66).Text = MDIALOG(35, 76)
        LV1.Columns(67).Text = MDIALOG(35, 77)
        LV1.Columns(68).Text = MDIALOG(35, 78)
        LV1.Columns(69).Text = MDIALOG(35, 79)
        LV1.Columns(70).Text = MDIALOG(35, 80)
        LV1.Columns(71).Text = MDIALOG(35, 81)
        LV1.Columns(72).Text = MDIALOG(35, 82)
        LV1.Columns(73).Text = MDIALOG(35, 83)
        LV1.Columns(74).Text = MDIALOG(35, 84)
        LV1.Columns(75).Text = MDIALOG(35, 85)
        LV1.Columns(76).Text = MDIALOG(35, 86)
        LV1.Columns(77).Text = MDIALOG(35, 87)
        LV1.Columns(78).Text = MDIALOG(35, 88)
        LV1.Columns(79).Text = MDIALOG(35, 89)
        LV1.Columns(80).Text = MDIALOG(35, 90)
        LV1.Columns(81).Text = MDIALOG(35, 91)
        LV1.Columns(82).Text = MDIALOG(35, 92)
        LV1.Columns(83).Text = MDIALOG(35, 93)
        LV1.Columns(84).Text = MDIALOG(35, 94)
        LV1.Columns(85).Text = MDIALOG(35, 95)
        LV1.Columns(86).Text = MDIALOG(35, 96)
        LV1.Columns(87).Text = MDIALOG(35, 97)
        LV1.Columns(88).Text = MDIALOG(35, 98)
        LV1.Columns(89).Text = MDIALOG(35, 99)
        LV1.Columns(90).Text = MDIALOG(35, 100)
        LV1.Columns(91).Text = MDIALOG(35, 101)
        LV1.Columns(92).Text = MDIALOG(35, 102)
        LV1.Columns(93).Text = MDIALOG(35, 103)
        LV1.Columns(94).Text = MDIALOG(35, 104)
        LV1.Columns(95).Text = MDIALOG(35, 105)
        LV1.Columns(96).Text = MDIALOG(35, 106)
        LV1.Columns(97).Text = MDIALOG(35, 107)
        LV1.Columns(98).Text = MDIALOG(35, 108)
        LV1.Columns(99).Text = MDIALOG(35, 109)
        LV1.Columns(100).Text = MDIALOG(35, 110)
        LV1.Columns(101).Text = MDIALOG(35, 111)
        LV1.Columns(102).Text = MDIALOG(35, 112)
        LV1.Columns(103).Text = MDIALOG(35, 113)
        LV1.Columns(104).Text = MDIALOG(35, 114)
        LV1.Columns(105).Text = MDIALOG(35, 115)
        LV1.Columns(106).Text = MDIALOG(35, 116)
        LV1.Columns(107).Text = MDIALOG(35, 117)
        LV1.Columns(108).Text = MDIALOG(35, 118)
        LV1.Columns(109).Text = MDIALOG(35, 119)
        LV1.Columns(110).Text = MDIALOG(35, 120)
        LV1.Columns(111).Text = MDIALOG(35, 121)
        LV1.Columns(112).Text = MDIALOG(35, 122)
        LV1.Columns(113).Text = MDIALOG(35, 123)
        LV1.Columns(114).Text = MDIALOG(35, 124)
        LV1.Columns(115).Text = MDIALOG(35, 125)
        LV1.Columns(116).Text = MDIALOG(35, 126)
        LV1.Columns(117).Text = MDIALOG(35, 127)
        LV1.Columns(118).Text = MDIALOG(35, 128)
        LV1.Columns(119).Text = MDIALOG(35, 129)
        LV1.Columns(120).Text = MDIALOG(35, 130)
        LV1.Columns(121).Text = MDIALOG(35, 131)


        ' The exit tooltip comes from dialog 0, not 35.
        ToolStripEXIT.ToolTipText = MDIALOG(0, 50)
        ' Each tooltip copies the label's text at the moment of this call. If a label's text is
        ' changed later, its tooltip keeps the old text until this method runs again.
        ToolTip1.SetToolTip(LabelAngebotKommission, LabelAngebotKommission.Text)
        ToolTip1.SetToolTip(LabelAnlageProjekt, LabelAnlageProjekt.Text)
        ToolTip1.SetToolTip(LabelKunde, LabelKunde.Text)
        ToolTip1.SetToolTip(LabelAnfrageBestellNr, LabelAnfrageBestellNr.Text)
        ToolTip1.SetToolTip(LabelAbnahme, LabelAbnahme.Text)
        ToolTip1.SetToolTip(LabelAuslieferungstermin, LabelAuslieferungstermin.Text)

    End Sub
    Private Sub FormPosition()

        ' Any failing statement below is skipped and the next one runs, so a failed step leaves
        ' the earlier values in place while the panel placement and the final call are still
        ' attempted.
        On Error Resume Next
        Utility_ErrPos = "01:FormPosition"
        StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation

        Dim MySize As System.Drawing.Size
        ' Each dimension is capped separately. With a 1280 by 720 work area, MySize becomes 1024
        ' by 720.
        If Utility_Arbeitsflaeche.Width > 1024 Then
            MySize.Width = 1024
        Else
            MySize.Width = Utility_Arbeitsflaeche.Width
        End If
        If Utility_Arbeitsflaeche.Height > 768 Then
            MySize.Height = 768
        Else
            MySize.Height = Utility_Arbeitsflaeche.Height
        End If
        ' MaximumSize is set before Size, so the form cannot later be enlarged past MySize, and
        ' Size then applies that same value.
        MaximumSize = MySize
        Size = MySize


        Dim LC As System.Drawing.Rectangle
        ' X and Y use Width and Height after the resize above, which centers the capped window.
        ' CInt rounds halves to even: with a 1025-wide work area, the width is 1024 and (1025 -
        ' 1024) / 2 = 0.5 becomes 0. With a 1280-wide area, X is 128.
        LC.X = CInt((Utility_Arbeitsflaeche.Width - Width) / 2)
        LC.Y = CInt((Utility_Arbeitsflaeche.Height - Height) / 2)
        ' The rectangle asks for the full work area, but the MaximumSize set above limits the form
        ' to MySize, so only the centered X and Y take effect beyond that limit.
        LC.Width = Utility_Arbeitsflaeche.Width
        LC.Height = Utility_Arbeitsflaeche.Height
        DesktopBounds = LC
        ' Scrollbars let the user reach content that does not fit when the work area is smaller
        ' than 1024 by 768.
        AutoScroll = True



        Panel1.BorderStyle = System.Windows.Forms.BorderStyle.None

        ' Panel1 is centered horizontally in the client area and vertically within the part below
        ' ToolStrip1. With a client height of 700, a toolbar of 25 and a panel of 600, Top =
        ' CInt(75 / 2) + 25 = 38 + 25 = 63. A panel larger than that space gets a Top above the
        ' toolbar's bottom edge, or a negative Left.
        Panel1.Left = CInt((ClientSize.Width - Panel1.Width) / 2)
        Panel1.Top = CInt((ClientSize.Height - ToolStrip1.Height - Panel1.Height) / 2 + ToolStrip1.Height)

        ' Receives the form only after its size, position and panel placement have been set above.
        UTILITYLeseSetze_FormPosition(Me)

    End Sub
#End Region

End Class
