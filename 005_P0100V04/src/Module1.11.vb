' Builds pieces of a valve printout in a Word document: it picks and places dimension drawings and
' photos, writes a thread label into a text box, and fills material-code strings from the sm_wcode
' table. Every routine reads the shared valve configuration in bau and first sets Utility_ErrPos
' so that an error can be traced to the routine that raised it. The image routines rely on a
' Kontrolle_*_ZubehoerAufSchweissende call to fill the code wo before they choose a picture file.
' Ausgabe_SM_Gewinde runs Aufbereiten_SM_Gewinde to expand the thread text before it draws the
' box.
Imports WordFormatCode
Partial Module Module1


  '########################################################################
  Private Sub Ausgabe_SDIN_Massbild(ByVal DOCVentil)
    Dim wo As String = ""
    Dim Bildname As String = ""
    '
    Dim BildHorizontal As Single
    Dim BildVertical As Single
    Dim BildBreite As Single
    Dim BildHoehe As Single
    '
    Utility_ErrPos = "01:Ausgabe_SDIN_Massbild"
    Dim i1 As Integer = bau.EndAus_SpezialVentilAktiviert

    ' Fills wo with a two-character weld-end accessory code, which picks the drawing below.
    Kontrolle_SDIN_ZubehoerAufSchweissende(wo)

    ' The default drawing is BILD11. The codes "++", "-+" and "+-" switch to BILD12, BILD13 or
    ' BILD14. Any other code, including an empty one, keeps BILD11.
    Bildname = Utility_ProgPfadSystemBilder & "P0100_BILD11_DRUCKER.PNG"
    If wo = "++" Then Bildname = Utility_ProgPfadSystemBilder & "P0100_BILD12_DRUCKER.PNG"
    If wo = "-+" Then Bildname = Utility_ProgPfadSystemBilder & "P0100_BILD13_DRUCKER.PNG"
    If wo = "+-" Then Bildname = Utility_ProgPfadSystemBilder & "P0100_BILD14_DRUCKER.PNG"

    If i1 = True Then
    End If
    ' A special print suppresses the dimension drawing completely. Because this check comes after
    ' the file name is built, that work is simply discarded.
    If bau.druopt_sonderdruck0 = True Then Exit Sub

    ' The image is inserted only if the file is found. A missing file is skipped silently, with no
    ' error.
    If UTILITYFindeDatei(Bildname, "") = True Then
      BildHorizontal = 160
      BildVertical = 196
      BildBreite = 30
      BildHoehe = 38
      ' Screen updating is turned off only around the insert and is turned back on right after it.
      ' An exception inside WORDGrafikBoxBild would leave it off.
      DOCVentil.ScreenUpdating = False
      ' The trailing 0 is passed unchanged to the graphic helper, together with the fixed position
      ' (160, 196) and size (30 x 38).
      Call WordUtility.WORDGrafikBoxBild(DOCVentil, Bildname, BildHorizontal, BildVertical, BildBreite, BildHoehe, 0)
      DOCVentil.ScreenUpdating = True

    End If
  End Sub

  '########################################################################
  Private Sub Ausgabe_SEP_Massbild(ByVal DOCVentil)
    Dim wo As String = ""
    Dim Bildname As String = ""
    '
    Dim wx1 As String = ""
    '
    Dim BildHorizontal As Single
    Dim BildVertical As Single
    Dim BildBreite As Single
    Dim BildHoehe As Single
    '
    Utility_ErrPos = "01:Ausgabe_SEP_Massbild"
    Dim i1 As Integer = bau.EndAus_SpezialVentilAktiviert

    ' Works like the SDIN version, but the drawings are BILD16 to BILD19 for the default, "++",
    ' "-+" and "+-" codes.
    Kontrolle_SEP_ZubehoerAufSchweissende(wo)

    Bildname = Utility_ProgPfadSystemBilder & "P0100_BILD16_DRUCKER.PNG"
    If wo = "++" Then Bildname = Utility_ProgPfadSystemBilder & "P0100_BILD17_DRUCKER.PNG"
    If wo = "-+" Then Bildname = Utility_ProgPfadSystemBilder & "P0100_BILD18_DRUCKER.PNG"
    If wo = "+-" Then Bildname = Utility_ProgPfadSystemBilder & "P0100_BILD19_DRUCKER.PNG"

    If i1 = True Then
    End If
    ' The weld-end photo is placed before the special-print check, so it still appears when the
    ' dimension drawing is suppressed. "SE" and "SEE" are compared after trimming and
    ' upper-casing, so " se " also matches. Any other value places no photo.
    If Trim(UCase(bau.form1_VentilSchweissende)) = "SE" Then
      wx1 = Utility_ProgPfadSystemBilder & "Foto_SEP.png"
      If UTILITYFindeDatei(wx1, "") = True Then
        BildHorizontal = 130
        BildVertical = 179
        BildBreite = 17
        BildHoehe = 61
        DOCVentil.ScreenUpdating = False
        Call WordUtility.WORDGrafikBoxBild(DOCVentil, wx1, BildHorizontal, BildVertical, BildBreite, BildHoehe, 0)
        DOCVentil.ScreenUpdating = True
      End If
    ElseIf Trim(UCase(bau.form1_VentilSchweissende)) = "SEE" Then
      ' The "SEE" variant uses the same position and size as "SE" and differs only in the photo
      ' file.
      wx1 = Utility_ProgPfadSystemBilder & "Foto_SEP_01.png"
      If UTILITYFindeDatei(wx1, "") = True Then
        BildHorizontal = 130
        BildVertical = 179
        BildBreite = 17
        BildHoehe = 61
        DOCVentil.ScreenUpdating = False
        Call WordUtility.WORDGrafikBoxBild(DOCVentil, wx1, BildHorizontal, BildVertical, BildBreite, BildHoehe, 0)
        DOCVentil.ScreenUpdating = True
      End If
    End If

    If bau.druopt_sonderdruck0 = True Then Exit Sub

    If UTILITYFindeDatei(Bildname, "") = True Then
      BildHorizontal = 160
      BildVertical = 196
      BildBreite = 30
      ' This drawing is 41 high, not the 38 used for SDIN, at the same top-left position.
      BildHoehe = 41
      DOCVentil.ScreenUpdating = False
      Call WordUtility.WORDGrafikBoxBild(DOCVentil, Bildname, BildHorizontal, BildVertical, BildBreite, BildHoehe, 0)
      DOCVentil.ScreenUpdating = True
    End If

  End Sub


  '########################################################################
  Private Sub Ausgabe_VSE_Massbild(ByVal DOCVentil)
    Dim wo As String = ""
    Dim Bildname As String = ""
    Dim Bildname_VKOEINS As String = ""
    Dim Bildname_VKODOPPELT As String = ""
    Dim VentilMassbild As String = ""
    '
    Dim wx1 As String = ""
    Dim wx2 As String = ""
    Dim wx3 As String = ""
    Dim wx4 As String = ""
    Dim wx5 As String = ""
    '
    Dim BildHorizontal As Single
    Dim BildVertical As Single
    Dim BildBreite As Single
    Dim BildHoehe As Single
    Dim BildHorizontal_VKOEINS As Single = 0
    Dim BildVertical_VKOEINS As Single = 0
    Dim BildBreite_VKOEINS As Single = 0
    Dim BildHoehe_VKOEINS As Single = 0
    Dim BildHorizontal_VKODOPPELT As Single = 0
    Dim BildVertical_VKODOPPELT As Single = 0
    Dim BildBreite_VKODOPPELT As Single = 0
    Dim BildHoehe_VKODOPPELT As Single = 0
    '
    Dim GefundenVKOEINS As Boolean = False
    Dim GefundenVKODOPPELT As Boolean = False
    Dim GefundenVSEWAR As Boolean = False
    Dim GefundenWS01 As Boolean = False
    Dim GefundenWS02 As Boolean = False
    Dim GefundenWS03 As Boolean = False
    Dim GefundenWS04 As Boolean = False
    Dim GefundenWS05 As Boolean = False
    Dim GefundenWS06 As Boolean = False
    Dim GefundenWS07 As Boolean = False
    Dim GefundenWS08 As Boolean = False
    Dim GefundenWS09 As Boolean = False
    Dim GefundenWS10 As Boolean = False
    Dim GefundenWS11 As Boolean = False
    Dim GefundenWS12 As Boolean = False
    Dim GefundenWS13 As Boolean = False
    Dim GefundenWS14 As Boolean = False
    Dim GefundenWS15 As Boolean = False
    Dim GefundenWS16 As Boolean = False
    Dim GefundenWS17 As Boolean = False
    Dim GefundenWS18 As Boolean = False
    Dim GefundenWS19 As Boolean = False
    Dim GefundenWS20 As Boolean = False

    Utility_ErrPos = "01:Ausgabe_VSE_Massbild"
    Dim i1 As Integer = bau.EndAus_SpezialVentilAktiviert

    ' Here only the accessory check runs to fill wo. No image or text is inserted into the
    ' document.
    Kontrolle_VSE_ZubehoerAufSchweissende(wo)

  End Sub

  '#######################################################################
  Public Sub Ausgabe_SM_Gewinde(ByVal DOCVentil As Object, ByVal Gewinde As String, ByVal was As String)

    Dim Gewinde_top As Single
    Dim Gewinde_left As Single
    Dim Gewinde_breite As Single
    Dim Gewinde_hoehe As Single
    '
    Dim lf As String = ""
    Dim ventildnea_pos2 As String = ""
    Dim ventildnee_pos2 As String = ""


    Utility_ErrPos = "01:Ausgabe_SM_Gewinde"

    Dim i1 As Integer = bau.EndAus_SpezialVentilAktiviert

    ' i1 holds the special-valve flag as an Integer, and comparing it to True tests for -1, which
    ' is the value a Boolean True converts to. In this branch was is compared exactly as given, so
    ' a lower-case "e" selects no text.
    If i1 = True Then
      If was = "E" Then lf = bau.SP_GewindeTextEintritt
      If was = "A" Then lf = bau.SP_GewindeTextAustritt

      ' A single "-" in the special thread text means no thread, and it prints as an empty box.
      If lf = "-" Then lf = ""
    Else
      ' Characters 6 and 7 of the internal series code describe the inlet and the outlet. A label
      ' is drawn only where the matching character is "G". For example, "E" with character 6 equal
      ' to "F" exits without drawing.
      was = UCase(was)
      ventildnee_pos2 = UCase(Mid(bau.form1_VentilSerieIntern, 6, 1))
      ventildnea_pos2 = UCase(Mid(bau.form1_VentilSerieIntern, 7, 1))
      If was = "E" And ventildnee_pos2 <> "G" Then
        Exit Sub
      End If
      If was = "A" And ventildnea_pos2 <> "G" Then
        Exit Sub
      End If
      ' Gewinde is passed ByRef and comes back expanded. If no known thread code matched, it comes
      ' back empty.
      Call Aufbereiten_SM_Gewinde(Gewinde)

      lf = Gewinde
    End If

    DOCVentil.ScreenUpdating = False

    ' The inlet box is placed at 227 and the outlet box at 230. If was is neither "E" nor "A",
    ' Gewinde_left stays 0.
    If was = "E" Then Gewinde_left = 227
    If was = "A" Then Gewinde_left = 230
    Gewinde_top = 120
    Gewinde_breite = 45
    Gewinde_hoehe = 6

    Call WordUtility.WORDTextBox(DOCVentil, Gewinde_top, Gewinde_left, Gewinde_breite, Gewinde_hoehe, lf, "Arial", 0, 7, 0, 0, "")

    DOCVentil.ScreenUpdating = True

  End Sub
  '########################################################################
  Public Sub Aufbereiten_SM_Materialcode(ByVal woher As String, ByVal mc As String, Optional ByRef w0 As String = "", Optional ByRef w1 As String = "", Optional ByRef w2 As String = "", Optional ByRef w3 As String = "", Optional ByRef w4 As String = "", Optional ByRef w5 As String = "", Optional ByRef w6 As String = "", Optional ByRef w7 As String = "", Optional ByRef w8 As String = "", Optional ByRef w9 As String = "", Optional ByRef w10 As String = "")
    Dim ventilserie_volleinintern_pos34 As String = ""
    Dim ventilhaube As String = ""
    Dim ventilendausl As String = ""
    Dim ventilseat As String = ""
    Dim ventilds As String = ""
    Dim ventildne As String = ""
    Dim ventildna As String = ""
    Dim za1 As String = ""
    Dim za2 As String = ""
    Dim za3 As String = ""
    Dim za4 As String = ""
    Dim za5 As String = ""
    Dim za6 As String = ""
    Dim za7 As String = ""
    Dim za8 As String = ""
    '
    Dim w1_info As String = ""
    Dim w2_info As String = ""

    Utility_ErrPos = "01:Aufbereiten_SN_Materialcode"

    ' woher is normalised here, so callers may pass "anschluss_sp" with spaces.
    woher = UCase(Trim(woher))

    ' Characters 6 and 7 of the series code together ("FF", "GG" and so on) decide which outputs
    ' are blanked below.
    ventilserie_volleinintern_pos34 = UCase(Mid(bau.form1_VentilSerieIntern, 6, 2))
    ventilhaube = bau.form1_VentilHaube
    ventilendausl = UCase(Trim(bau.form1_VentilBezEndauslegung))
    ventilseat = bau.EndAus_Seat
    ventilds = Trim(bau.form1_VentilDS)
    ventildne = Trim(bau.form1_VentilDNE)
    Call UTILITYStringReplace(".", " ", ventildne)
    Call UTILITYStringReplace(" ", "", ventildne)
    Call UTILITYStringReplace(".", " ", ventildne)
    ventildna = Trim(bau.form1_VentilDNA)
    Call UTILITYStringReplace(" ", "", ventildna)
    Call UTILITYStringReplace(".", " ", ventildna)
    za1 = Trim(bau.EndAus_ZubehoerNummer1)
    za2 = Trim(bau.EndAus_ZubehoerNummer2)
    za3 = Trim(bau.EndAus_ZubehoerNummer3)
    za4 = Trim(bau.EndAus_ZubehoerNummer4)
    za5 = Trim(bau.EndAus_ZubehoerNummer5)
    za6 = Trim(bau.EndAus_ZubehoerNummer6)
    za7 = Trim(bau.EndAus_ZubehoerNummer7)
    za8 = Trim(bau.EndAus_ZubehoerNummer8)

    ' For "ANSCHLUSS_SP" the seat and the sizes come from the SP_ fields. Only ventilseat from
    ' this block feeds the checks below.
    If woher = "ANSCHLUSS_SP" Then
      ventilseat = bau.SP_Seat
      ventilds = Trim(bau.SP_VentilDS)
      ventildne = Trim(bau.SP_VentilDNE)
      Call UTILITYStringReplace(".", " ", ventildne)
      Call UTILITYStringReplace(" ", "", ventildne)
      Call UTILITYStringReplace(".", " ", ventildne)
      ventildna = Trim(bau.SP_VentilDNA)
      Call UTILITYStringReplace(" ", "", ventildna)
      Call UTILITYStringReplace(".", " ", ventildna)
    End If

    ' Val(mc) selects the table row, and a non-numeric mc gives row 0. Each output takes a fixed
    ' column, for example w1 takes column 11 and w10 takes column 14. w3, w4, w8 and w9 start
    ' empty and are set by the rules below.
    w0 = sm_wcode(Val(mc), 0)
    w1 = sm_wcode(Val(mc), 11)
    w2 = sm_wcode(Val(mc), 4)
    w3 = ""
    w4 = ""
    w5 = sm_wcode(Val(mc), 12)
    w6 = sm_wcode(Val(mc), 6)
    w7 = sm_wcode(Val(mc), 5)
    w8 = ""
    w9 = ""
    w10 = sm_wcode(Val(mc), 14)

    ' For "FF", w7 and w9 are blanked. For "GG", w2, w6 and w8 are blanked. Any other pair keeps
    ' all of them.
    If ventilserie_volleinintern_pos34 = "FF" Then
      w7 = ""
      w9 = ""
    ElseIf ventilserie_volleinintern_pos34 = "GG" Then
      w2 = ""
      w6 = ""
      w8 = ""
    End If

    ' k uses -1 as its true value, so that "k = True" below matches. Seats "1" to "4" take w3 from
    ' column 8, and any other seat, including an empty one, takes column 7.
    Dim k As Integer = 0
    If ventilseat = "1" Then k = -1
    If ventilseat = "2" Then k = -1
    If ventilseat = "3" Then k = -1
    If ventilseat = "4" Then k = -1

    w3 = sm_wcode(Val(mc), 7)
    If k = True Then w3 = sm_wcode(Val(mc), 8)


    ' Only hood "B" sets w4, taking it from column 9. If any of the eight accessory numbers is
    ' exactly "140.0" or "141.0" after trimming, column 10 is used instead. For example, za5 =
    ' "141.0" gives column 10, while "141" does not.
    If ventilhaube = "B" Then
      w4 = sm_wcode(Val(mc), 9)
      k = 0
      If za1 = "140.0" Then k = -1
      If za2 = "140.0" Then k = -1
      If za3 = "140.0" Then k = -1
      If za4 = "140.0" Then k = -1
      If za5 = "140.0" Then k = -1
      If za6 = "140.0" Then k = -1
      If za7 = "140.0" Then k = -1
      If za8 = "140.0" Then k = -1
      '
      If za1 = "141.0" Then k = -1
      If za2 = "141.0" Then k = -1
      If za3 = "141.0" Then k = -1
      If za4 = "141.0" Then k = -1
      If za5 = "141.0" Then k = -1
      If za6 = "141.0" Then k = -1
      If za7 = "141.0" Then k = -1
      If za8 = "141.0" Then k = -1
      If k = True Then w4 = sm_wcode(Val(mc), 10)
    End If

    If UCase(Mid(bau.form1_VentilSerieIntern, 3, 3)) = "API" Then ' API
    ElseIf UCase(Mid(bau.form1_VentilSerieIntern, 3, 3)) = "DIN" Then ' DIN
    End If

    ' When the special bellows flag is set, it replaces the w4 value from the table with
    ' sm_wcode_special. This check runs last, so it wins over column 9 or 10.
    If ventilhaube = "B" Then
      If bau.EndAus_sm_special_faltenbalg = True Then
        w4 = sm_wcode_special
      End If
    End If

    ' For both connection sources, w0 and w1 are overwritten with w1_info and w2_info, which this
    ' routine leaves as empty strings.
    If woher = "ANSCHLUSS" Or woher = "ANSCHLUSS_SP" Then
      w0 = UCase(Trim(w1_info))
      w1 = UCase(Trim(w2_info))
    End If

  End Sub

  Public Sub Aufbereiten_SM_Gewinde(ByRef Gewinde As String)
    Dim wx1 As String = ""

    Utility_ErrPos = "01:Aufbereiten_SM_Gewinde"

    ' Each matching check overwrites wx1, so the last check that matches decides the result.
    ' Because "IR1/2" also contains "IR1", the 1/2 and 3/4 checks come after the plain "1" check
    ' so that they can override it. For example, "IR1/2" first matches IR1 and takes entry 103,
    ' then matches IR1/2 and ends with "IR1/2 " followed by DRUCKDIALOG(101).
    If InStr(Gewinde, "AM30") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(99)
    If InStr(Gewinde, "AM36") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(100)
    '
    If InStr(Gewinde, "IR1") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(103)
    If InStr(Gewinde, "IR1/2") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(101)
    If InStr(Gewinde, "IR3/4") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(102)
    If InStr(Gewinde, "AR1") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(106)
    If InStr(Gewinde, "AR1/2") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(104)
    If InStr(Gewinde, "AR3/4") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(105)
    '
    If InStr(Gewinde, "IN1") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(109)
    If InStr(Gewinde, "IN1/2") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(107)
    If InStr(Gewinde, "IN3/4") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(108)
    If InStr(Gewinde, "AN1") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(112)
    If InStr(Gewinde, "AN1/2") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(110)
    If InStr(Gewinde, "AN3/4") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(111)
    '
    If InStr(Gewinde, "IG1") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(115)
    If InStr(Gewinde, "IG1/2") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(113)
    If InStr(Gewinde, "IG3/4") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(114)
    If InStr(Gewinde, "AG1") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(118)
    If InStr(Gewinde, "AG1/2") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(116)
    If InStr(Gewinde, "AG3/4") > 0 Then wx1 = Gewinde & " " & DRUCKDIALOG(117)
    '
    Gewinde = wx1
  End Sub

End Module
